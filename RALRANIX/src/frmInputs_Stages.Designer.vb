Partial Class frmInputs
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkIonophores As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbProductionType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
#Region "Stage Inputs"
    Friend WithEvents grpBxStage_BodyWt As System.Windows.Forms.GroupBox
    Friend WithEvents rdBodyWtType_Full As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdBodyWtType_Shrunk As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdBodyWtType_Empty As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents txtBodyWtMature As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblStage_BodyWt_Mature As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBodyWtMean As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblStage_BodyWt_Mean As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtNumAnimals As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblStage_NumAnimals As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtStageDays As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblStage_DaysInStage As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtStageAge As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblStage_Age As ComponentFactory.Krypton.Toolkit.KryptonLabel

    Friend WithEvents lblStage_ProductionType As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents grpPregnancy As System.Windows.Forms.GroupBox
    Friend WithEvents txtLactNum As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtDaysMilk As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblLactatingNum As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDaysPregn As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblDaysMilk As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblDaysPregnant As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents grpRelMilk As System.Windows.Forms.GroupBox
    Friend WithEvents rdStageMilk_10 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdStageMilk_9 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdStageMilk_8 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdStageMilk_7 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdStageMilk_6 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdStageMilk_5 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdStageMilk_4 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdStageMilk_3 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdStageMilk_2 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdStageMilk_1 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents txtCalvingFirstAge As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtBirthWt As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblStage_CalvingBirthWt_Unit As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCalvingInterval As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblStage_FirstCalvingAge As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblStage_CalvingBirthWt As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblStage_CalvingInterval As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents grpCondtlScore As System.Windows.Forms.GroupBox
    Friend WithEvents txtBCSMean As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents rdCondScoreOpt_1_9 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdCondScoreOpt_1_5 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdCondScoreOpt_0_5 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents lblStage_BCS_Mean As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMilkProtein As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtMilkFat As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtMilkProduction As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblMilkProduction_Unit As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblStage_MilkProtein As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblStage_MilkFat As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblStage_MilkProduction As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBactComp_BCP As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtAminoAcid_Composition As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAminoAcid_Requirements As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtGroup_Climate As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblGroup_MudDepth As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtGroup_MudDepth As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblGroup_HairCoat As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbGroup_HairCoat As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents lblGroup_Physical_Activity As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents grpLactation As System.Windows.Forms.GroupBox
    Friend WithEvents rdMilkProtein_True As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdMilkProtein_Crude As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents lblMudDepth_Unit As ComponentFactory.Krypton.Toolkit.KryptonLabel
#End Region
End Class
