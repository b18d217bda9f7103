Partial Class frmFarm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFarm))
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lblGroup_RelHumidity_Curr_Unit = New System.Windows.Forms.Label()
        Me.txtGroup_Humid_Prev = New System.Windows.Forms.TextBox()
        Me.lblGroup_RelHumidity_Prev_Unit = New System.Windows.Forms.Label()
        Me.lblGroup_RelHumidity_Prev = New System.Windows.Forms.Label()
        Me.txtGroup_Humid_Curr = New System.Windows.Forms.TextBox()
        Me.lblGroup_RelHumidity_Curr = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.lblGroup_TempNight_Unit = New System.Windows.Forms.Label()
        Me.txtGroup_Temp_Curr = New System.Windows.Forms.TextBox()
        Me.lblGroup_TempCurr_Unit = New System.Windows.Forms.Label()
        Me.txtGroup_Temp_Prev = New System.Windows.Forms.TextBox()
        Me.lblGroup_TempPrev_Unit = New System.Windows.Forms.Label()
        Me.lblGroup_TempPrev = New System.Windows.Forms.Label()
        Me.lblGroup_TempCurr = New System.Windows.Forms.Label()
        Me.txtGroup_Temp_Night = New System.Windows.Forms.TextBox()
        Me.lblGroup_TempNight = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.C1ComboBox5 = New C1.Win.C1Input.C1ComboBox()
        Me.C1ComboBox4 = New C1.Win.C1Input.C1ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lblGroup_Panting = New System.Windows.Forms.Label()
        Me.lblGroup_Sunlight_Unit = New System.Windows.Forms.Label()
        Me.lblMudDepth_Unit = New System.Windows.Forms.Label()
        Me.lblGroup_HairCoat = New System.Windows.Forms.Label()
        Me.lblGroup_MudDepth = New System.Windows.Forms.Label()
        Me.txtGroup_MudDepth = New System.Windows.Forms.TextBox()
        Me.lblRainfallUnit = New System.Windows.Forms.Label()
        Me.lblGroup_WindSpeed = New System.Windows.Forms.Label()
        Me.lblWindSpeedUnit = New System.Windows.Forms.Label()
        Me.lblGroup_Rainfall = New System.Windows.Forms.Label()
        Me.txtGroup_Wind = New System.Windows.Forms.TextBox()
        Me.txtGroup_Rainfall = New System.Windows.Forms.TextBox()
        Me.txtGroup_Sunlight = New System.Windows.Forms.TextBox()
        Me.lblGroup_Sunlight = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.C1Button4 = New C1.Win.C1Input.C1Button()
        Me.C1ComboBox1 = New C1.Win.C1Input.C1ComboBox()
        Me.lblGroup_BodyPosChanges_Unit = New System.Windows.Forms.Label()
        Me.txtGroup_Walk_Vert = New System.Windows.Forms.TextBox()
        Me.lblGroup_TimeStanding_Unit = New System.Windows.Forms.Label()
        Me.lblGroup_TimeStanding = New System.Windows.Forms.Label()
        Me.txtGroup_Walk_Horz = New System.Windows.Forms.TextBox()
        Me.lblGroup_HorzDistanceWalked = New System.Windows.Forms.Label()
        Me.lblGroup_PhysicalActivityDesc = New System.Windows.Forms.Label()
        Me.lblGroup_VerticalDistanceWalked = New System.Windows.Forms.Label()
        Me.lblGroup_HorzDistanceWalked_Unit = New System.Windows.Forms.Label()
        Me.lblGroup_VerticalDistanceWalked_Unit = New System.Windows.Forms.Label()
        Me.txtGroup_Body_Postn_Changes = New System.Windows.Forms.TextBox()
        Me.lblGroup_BodyPosChanges = New System.Windows.Forms.Label()
        Me.txtGroup_Time_Standing = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txtWoolDepth = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.lblWAUnit = New System.Windows.Forms.Label()
        Me.txtWA = New System.Windows.Forms.TextBox()
        Me.lblWA = New System.Windows.Forms.Label()
        Me.lblWWUnit = New System.Windows.Forms.Label()
        Me.txtWW = New System.Windows.Forms.TextBox()
        Me.lblWW = New System.Windows.Forms.Label()
        Me.lblCleanWoolProduceUnit = New System.Windows.Forms.Label()
        Me.lblCleanWoolProduce = New System.Windows.Forms.Label()
        Me.lblWoolDepthUnit = New System.Windows.Forms.Label()
        Me.lblHairDepthUnit = New System.Windows.Forms.Label()
        Me.lblWoolDepth = New System.Windows.Forms.Label()
        Me.lblSpeciesDescValue = New System.Windows.Forms.Label()
        Me.txtCleanWoolProduce = New System.Windows.Forms.TextBox()
        Me.txtHairDepth = New System.Windows.Forms.TextBox()
        Me.lblSpeciesDesc = New System.Windows.Forms.Label()
        Me.lblHairDepth = New System.Windows.Forms.Label()
        Me.lblHide = New System.Windows.Forms.Label()
        Me.C1ComboBox9 = New C1.Win.C1Input.C1ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.lblNEma1 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.lblBweight = New System.Windows.Forms.Label()
        Me.lblPeakMProt = New System.Windows.Forms.Label()
        Me.lblPeakMfat = New System.Windows.Forms.Label()
        Me.lblPeakMilk = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.txtNEma1 = New System.Windows.Forms.TextBox()
        Me.txtBweight = New System.Windows.Forms.TextBox()
        Me.lblL = New System.Windows.Forms.Label()
        Me.txtPeakMilk = New System.Windows.Forms.TextBox()
        Me.txtFirstConcWeight = New System.Windows.Forms.TextBox()
        Me.txtPeakMFat = New System.Windows.Forms.TextBox()
        Me.lblFirstConcWeight = New System.Windows.Forms.Label()
        Me.txtPeakMProt = New System.Windows.Forms.TextBox()
        Me.C1ComboBox13 = New C1.Win.C1Input.C1ComboBox()
        Me.C1ComboBox12 = New C1.Win.C1Input.C1ComboBox()
        Me.C1Button2 = New C1.Win.C1Input.C1Button()
        Me.C1ComboBox11 = New C1.Win.C1Input.C1ComboBox()
        Me.C1ComboBox10 = New C1.Win.C1Input.C1ComboBox()
        Me.lbBreed3 = New System.Windows.Forms.Label()
        Me.lbBreed2 = New System.Windows.Forms.Label()
        Me.lbBreed1 = New System.Windows.Forms.Label()
        Me.lblBreedType = New System.Windows.Forms.Label()
        Me.lblSex = New System.Windows.Forms.Label()
        Me.lblSpecies = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.RadioButton24 = New System.Windows.Forms.RadioButton()
        Me.txtBCSFinal = New System.Windows.Forms.TextBox()
        Me.lblStage_BCS_Final = New System.Windows.Forms.Label()
        Me.txtBCSInitial = New System.Windows.Forms.TextBox()
        Me.lblStage_BCS_Initial = New System.Windows.Forms.Label()
        Me.txtBCSMean = New System.Windows.Forms.TextBox()
        Me.lblStage_BCS_Mean = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.RadioButton23 = New System.Windows.Forms.RadioButton()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.lblStage_BodyWt_Final = New System.Windows.Forms.Label()
        Me.lblStage_BodyWt_Initial = New System.Windows.Forms.Label()
        Me.txtBodyWtFinal = New System.Windows.Forms.TextBox()
        Me.txtBodyWtMature = New System.Windows.Forms.TextBox()
        Me.txtBodyWtInitial = New System.Windows.Forms.TextBox()
        Me.lblStage_BodyWt_Mean = New System.Windows.Forms.Label()
        Me.txtBodyWtMean = New System.Windows.Forms.TextBox()
        Me.lblStage_BodyWt_Mature = New System.Windows.Forms.Label()
        Me.txtNumAnimals = New System.Windows.Forms.TextBox()
        Me.lblStage_NumAnimals = New System.Windows.Forms.Label()
        Me.txtStageDays = New System.Windows.Forms.TextBox()
        Me.lblStage_DaysInStage = New System.Windows.Forms.Label()
        Me.txtStageAge = New System.Windows.Forms.TextBox()
        Me.lblStage_Age = New System.Windows.Forms.Label()
        Me.lblStage_ProductionType = New System.Windows.Forms.Label()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.lblADG_unit = New System.Windows.Forms.Label()
        Me.txtADG = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.C1Button3 = New C1.Win.C1Input.C1Button()
        Me.lblFirstCalvingAge_Unit = New System.Windows.Forms.Label()
        Me.lblCalvingInterval_Unit = New System.Windows.Forms.Label()
        Me.lblDaysPregnant_Unit = New System.Windows.Forms.Label()
        Me.txtCalvingFirstAge = New System.Windows.Forms.TextBox()
        Me.lblStage_FirstCalvingAge = New System.Windows.Forms.Label()
        Me.txtDaysPregn = New System.Windows.Forms.TextBox()
        Me.txtBirthWt = New System.Windows.Forms.TextBox()
        Me.lblDaysPregnant = New System.Windows.Forms.Label()
        Me.lblStage_CalvingBirthWt_Unit = New System.Windows.Forms.Label()
        Me.lblStage_CalvingInterval = New System.Windows.Forms.Label()
        Me.txtCalvingInterval = New System.Windows.Forms.TextBox()
        Me.lblStage_CalvingBirthWt = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RadioButton35 = New System.Windows.Forms.RadioButton()
        Me.RadioButton34 = New System.Windows.Forms.RadioButton()
        Me.RadioButton33 = New System.Windows.Forms.RadioButton()
        Me.RadioButton32 = New System.Windows.Forms.RadioButton()
        Me.RadioButton31 = New System.Windows.Forms.RadioButton()
        Me.RadioButton30 = New System.Windows.Forms.RadioButton()
        Me.RadioButton29 = New System.Windows.Forms.RadioButton()
        Me.RadioButton28 = New System.Windows.Forms.RadioButton()
        Me.RadioButton27 = New System.Windows.Forms.RadioButton()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.RadioButton20 = New System.Windows.Forms.RadioButton()
        Me.RadioButton19 = New System.Windows.Forms.RadioButton()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.lblSRW_Unit = New System.Windows.Forms.Label()
        Me.lblSRW = New System.Windows.Forms.Label()
        Me.txtGradeOtherSRW = New System.Windows.Forms.TextBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.lblDaysMilk_Unit = New System.Windows.Forms.Label()
        Me.lblStage_MilkProtein_Unit = New System.Windows.Forms.Label()
        Me.lblStage_MilkFat_Unit = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.RadioButton37 = New System.Windows.Forms.RadioButton()
        Me.RadioButton36 = New System.Windows.Forms.RadioButton()
        Me.txtMilkProtein = New System.Windows.Forms.TextBox()
        Me.txtLactatingNum = New System.Windows.Forms.TextBox()
        Me.txtMilkFat = New System.Windows.Forms.TextBox()
        Me.lblStage_MilkProtein = New System.Windows.Forms.Label()
        Me.txtDaysMilk = New System.Windows.Forms.TextBox()
        Me.lblStage_MilkFat = New System.Windows.Forms.Label()
        Me.txtMilkProduction = New System.Windows.Forms.TextBox()
        Me.lblMilkProduction_Unit = New System.Windows.Forms.Label()
        Me.lblLactatingNum = New System.Windows.Forms.Label()
        Me.lblDaysMilk = New System.Windows.Forms.Label()
        Me.lblStage_MilkProduction = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.C1ComboBox3 = New C1.Win.C1Input.C1ComboBox()
        Me.C1Button1 = New C1.Win.C1Input.C1Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.C1TextBox1 = New C1.Win.C1Input.C1TextBox()
        Me.lblDecimals = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblFarmSettings_Ration = New System.Windows.Forms.Label()
        Me.lblFarmName = New System.Windows.Forms.Label()
        Me.lblFarmSettings_Org = New System.Windows.Forms.Label()
        Me.lblFarmSettings_Responsible = New System.Windows.Forms.Label()
        Me.txtSetnRationName = New System.Windows.Forms.TextBox()
        Me.txtSetnFarmName = New System.Windows.Forms.TextBox()
        Me.txtSetnOrgn = New System.Windows.Forms.TextBox()
        Me.txtSetnResponsible = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.grpBxFarmParm_Growth = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpBxFarmParm_Composition = New System.Windows.Forms.GroupBox()
        Me.lblParamBact_ID = New System.Windows.Forms.Label()
        Me.grpBxFarmParm_Other = New System.Windows.Forms.GroupBox()
        Me.lblParmAmino_FC_MaintRate = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblParmAmino_NFC_MaintRate = New System.Windows.Forms.Label()
        Me.lblParmAmino_FC_MaxYield = New System.Windows.Forms.Label()
        Me.lblParmAmino_NFC_MaxYield = New System.Windows.Forms.Label()
        Me.lblParmAmino_FC_MaintRateUnit = New System.Windows.Forms.Label()
        Me.lblParmAmino_NFC_MaintRate_Unit = New System.Windows.Forms.Label()
        Me.lblParmAmino_FC_MaxYield_Unit = New System.Windows.Forms.Label()
        Me.lblParmAmino_NFC_MaxYield_Unit = New System.Windows.Forms.Label()
        Me.lblParamBact_TP_BCP = New System.Windows.Forms.Label()
        Me.lblParamBact_NucleicAcid_BCP = New System.Windows.Forms.Label()
        Me.lblParamBact_BCP = New System.Windows.Forms.Label()
        Me.lblParamBact_fat1 = New System.Windows.Forms.Label()
        Me.lblParamBact_CHO_A = New System.Windows.Forms.Label()
        Me.lblParamBact_CHO_B1 = New System.Windows.Forms.Label()
        Me.lblParamBact_Ash = New System.Windows.Forms.Label()
        Me.lblParamBact_CWP_BCP = New System.Windows.Forms.Label()
        Me.lblParamBact_Carbohydrate1 = New System.Windows.Forms.Label()
        Me.lblParamBact_BCP_Unit = New System.Windows.Forms.Label()
        Me.lblParamBact_NucleicAcid_BCP_Unit = New System.Windows.Forms.Label()
        Me.lblParamBact_TP_BCP_Unit = New System.Windows.Forms.Label()
        Me.lblParamBact_CWP_BCP_Unit = New System.Windows.Forms.Label()
        Me.lblParamBact_Carbohydrate1_Unit = New System.Windows.Forms.Label()
        Me.lblParamBact_CHO_A_Unit = New System.Windows.Forms.Label()
        Me.lblParamBact_CHO_B1_Unit = New System.Windows.Forms.Label()
        Me.lblParamBact_fat1_Unit = New System.Windows.Forms.Label()
        Me.lblParamBact_Ash_Unit = New System.Windows.Forms.Label()
        Me.lblBacteriaEdit = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvAminoAcids_Composition = New System.Windows.Forms.DataGridView()
        Me.txtAminoAcid_Composition = New System.Windows.Forms.Label()
        Me.txtAminoAcid_Requirements = New System.Windows.Forms.Label()
        Me.lblAminoEdit = New System.Windows.Forms.Label()
        Me.C1SplitContainer1 = New C1.Win.C1SplitContainer.C1SplitContainer()
        Me.C1SplitterPanel1 = New C1.Win.C1SplitContainer.C1SplitterPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.C1ComboBox2 = New C1.Win.C1Input.C1ComboBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.C1SplitterPanel2 = New C1.Win.C1SplitContainer.C1SplitterPanel()
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1ComboBox8 = New C1.Win.C1Input.C1ComboBox()
        Me.C1ComboBox7 = New C1.Win.C1Input.C1ComboBox()
        Me.C1ComboBox6 = New C1.Win.C1Input.C1ComboBox()
        Me.C1DockingTabPage4 = New C1.Win.C1Command.C1DockingTabPage()
        Me.lblStage_Age_Unit = New System.Windows.Forms.Label()
        Me.C1ComboBox14 = New C1.Win.C1Input.C1ComboBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.C1ComboBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ComboBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.C1Button4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.C1ComboBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        CType(Me.C1ComboBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ComboBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ComboBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ComboBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.C1Button3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.C1ComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.C1TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvAminoAcids_Composition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1SplitContainer1.SuspendLayout()
        Me.C1SplitterPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.C1ComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1SplitterPanel2.SuspendLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.C1DockingTabPage3.SuspendLayout()
        CType(Me.C1ComboBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ComboBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ComboBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage4.SuspendLayout()
        CType(Me.C1ComboBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox10)
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblGroup_RelHumidity_Curr_Unit)
        Me.GroupBox10.Controls.Add(Me.txtGroup_Humid_Prev)
        Me.GroupBox10.Controls.Add(Me.lblGroup_RelHumidity_Prev_Unit)
        Me.GroupBox10.Controls.Add(Me.lblGroup_RelHumidity_Prev)
        Me.GroupBox10.Controls.Add(Me.txtGroup_Humid_Curr)
        Me.GroupBox10.Controls.Add(Me.lblGroup_RelHumidity_Curr)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'lblGroup_RelHumidity_Curr_Unit
        '
        resources.ApplyResources(Me.lblGroup_RelHumidity_Curr_Unit, "lblGroup_RelHumidity_Curr_Unit")
        Me.lblGroup_RelHumidity_Curr_Unit.Name = "lblGroup_RelHumidity_Curr_Unit"
        '
        'txtGroup_Humid_Prev
        '
        resources.ApplyResources(Me.txtGroup_Humid_Prev, "txtGroup_Humid_Prev")
        Me.txtGroup_Humid_Prev.Name = "txtGroup_Humid_Prev"
        '
        'lblGroup_RelHumidity_Prev_Unit
        '
        resources.ApplyResources(Me.lblGroup_RelHumidity_Prev_Unit, "lblGroup_RelHumidity_Prev_Unit")
        Me.lblGroup_RelHumidity_Prev_Unit.Name = "lblGroup_RelHumidity_Prev_Unit"
        '
        'lblGroup_RelHumidity_Prev
        '
        resources.ApplyResources(Me.lblGroup_RelHumidity_Prev, "lblGroup_RelHumidity_Prev")
        Me.lblGroup_RelHumidity_Prev.Name = "lblGroup_RelHumidity_Prev"
        '
        'txtGroup_Humid_Curr
        '
        resources.ApplyResources(Me.txtGroup_Humid_Curr, "txtGroup_Humid_Curr")
        Me.txtGroup_Humid_Curr.Name = "txtGroup_Humid_Curr"
        '
        'lblGroup_RelHumidity_Curr
        '
        resources.ApplyResources(Me.lblGroup_RelHumidity_Curr, "lblGroup_RelHumidity_Curr")
        Me.lblGroup_RelHumidity_Curr.Name = "lblGroup_RelHumidity_Curr"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblGroup_TempNight_Unit)
        Me.GroupBox9.Controls.Add(Me.txtGroup_Temp_Curr)
        Me.GroupBox9.Controls.Add(Me.lblGroup_TempCurr_Unit)
        Me.GroupBox9.Controls.Add(Me.txtGroup_Temp_Prev)
        Me.GroupBox9.Controls.Add(Me.lblGroup_TempPrev_Unit)
        Me.GroupBox9.Controls.Add(Me.lblGroup_TempPrev)
        Me.GroupBox9.Controls.Add(Me.lblGroup_TempCurr)
        Me.GroupBox9.Controls.Add(Me.txtGroup_Temp_Night)
        Me.GroupBox9.Controls.Add(Me.lblGroup_TempNight)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'lblGroup_TempNight_Unit
        '
        resources.ApplyResources(Me.lblGroup_TempNight_Unit, "lblGroup_TempNight_Unit")
        Me.lblGroup_TempNight_Unit.Name = "lblGroup_TempNight_Unit"
        '
        'txtGroup_Temp_Curr
        '
        resources.ApplyResources(Me.txtGroup_Temp_Curr, "txtGroup_Temp_Curr")
        Me.txtGroup_Temp_Curr.Name = "txtGroup_Temp_Curr"
        '
        'lblGroup_TempCurr_Unit
        '
        resources.ApplyResources(Me.lblGroup_TempCurr_Unit, "lblGroup_TempCurr_Unit")
        Me.lblGroup_TempCurr_Unit.Name = "lblGroup_TempCurr_Unit"
        '
        'txtGroup_Temp_Prev
        '
        resources.ApplyResources(Me.txtGroup_Temp_Prev, "txtGroup_Temp_Prev")
        Me.txtGroup_Temp_Prev.Name = "txtGroup_Temp_Prev"
        '
        'lblGroup_TempPrev_Unit
        '
        resources.ApplyResources(Me.lblGroup_TempPrev_Unit, "lblGroup_TempPrev_Unit")
        Me.lblGroup_TempPrev_Unit.Name = "lblGroup_TempPrev_Unit"
        '
        'lblGroup_TempPrev
        '
        resources.ApplyResources(Me.lblGroup_TempPrev, "lblGroup_TempPrev")
        Me.lblGroup_TempPrev.Name = "lblGroup_TempPrev"
        '
        'lblGroup_TempCurr
        '
        resources.ApplyResources(Me.lblGroup_TempCurr, "lblGroup_TempCurr")
        Me.lblGroup_TempCurr.Name = "lblGroup_TempCurr"
        '
        'txtGroup_Temp_Night
        '
        resources.ApplyResources(Me.txtGroup_Temp_Night, "txtGroup_Temp_Night")
        Me.txtGroup_Temp_Night.Name = "txtGroup_Temp_Night"
        '
        'lblGroup_TempNight
        '
        resources.ApplyResources(Me.lblGroup_TempNight, "lblGroup_TempNight")
        Me.lblGroup_TempNight.Name = "lblGroup_TempNight"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.C1ComboBox5)
        Me.GroupBox11.Controls.Add(Me.C1ComboBox4)
        Me.GroupBox11.Controls.Add(Me.CheckBox1)
        Me.GroupBox11.Controls.Add(Me.lblGroup_Panting)
        Me.GroupBox11.Controls.Add(Me.lblGroup_Sunlight_Unit)
        Me.GroupBox11.Controls.Add(Me.lblMudDepth_Unit)
        Me.GroupBox11.Controls.Add(Me.lblGroup_HairCoat)
        Me.GroupBox11.Controls.Add(Me.lblGroup_MudDepth)
        Me.GroupBox11.Controls.Add(Me.txtGroup_MudDepth)
        Me.GroupBox11.Controls.Add(Me.lblRainfallUnit)
        Me.GroupBox11.Controls.Add(Me.lblGroup_WindSpeed)
        Me.GroupBox11.Controls.Add(Me.lblWindSpeedUnit)
        Me.GroupBox11.Controls.Add(Me.lblGroup_Rainfall)
        Me.GroupBox11.Controls.Add(Me.txtGroup_Wind)
        Me.GroupBox11.Controls.Add(Me.txtGroup_Rainfall)
        Me.GroupBox11.Controls.Add(Me.txtGroup_Sunlight)
        Me.GroupBox11.Controls.Add(Me.lblGroup_Sunlight)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'C1ComboBox5
        '
        Me.C1ComboBox5.AllowSpinLoop = False
        Me.C1ComboBox5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox5.BackColor = System.Drawing.Color.White
        Me.C1ComboBox5.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox5, "C1ComboBox5")
        Me.C1ComboBox5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox5.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox5.InitialSelectedIndex = 0
        Me.C1ComboBox5.Name = "C1ComboBox5"
        Me.C1ComboBox5.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox5.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox5.TextDetached = True
        Me.C1ComboBox5.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1ComboBox4
        '
        Me.C1ComboBox4.AllowSpinLoop = False
        Me.C1ComboBox4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox4.BackColor = System.Drawing.Color.White
        Me.C1ComboBox4.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox4, "C1ComboBox4")
        Me.C1ComboBox4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox4.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox4.InitialSelectedIndex = 0
        Me.C1ComboBox4.Name = "C1ComboBox4"
        Me.C1ComboBox4.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox4.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox4.TextDetached = True
        Me.C1ComboBox4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'lblGroup_Panting
        '
        resources.ApplyResources(Me.lblGroup_Panting, "lblGroup_Panting")
        Me.lblGroup_Panting.Name = "lblGroup_Panting"
        '
        'lblGroup_Sunlight_Unit
        '
        resources.ApplyResources(Me.lblGroup_Sunlight_Unit, "lblGroup_Sunlight_Unit")
        Me.lblGroup_Sunlight_Unit.Name = "lblGroup_Sunlight_Unit"
        '
        'lblMudDepth_Unit
        '
        resources.ApplyResources(Me.lblMudDepth_Unit, "lblMudDepth_Unit")
        Me.lblMudDepth_Unit.Name = "lblMudDepth_Unit"
        '
        'lblGroup_HairCoat
        '
        resources.ApplyResources(Me.lblGroup_HairCoat, "lblGroup_HairCoat")
        Me.lblGroup_HairCoat.Name = "lblGroup_HairCoat"
        '
        'lblGroup_MudDepth
        '
        resources.ApplyResources(Me.lblGroup_MudDepth, "lblGroup_MudDepth")
        Me.lblGroup_MudDepth.Name = "lblGroup_MudDepth"
        '
        'txtGroup_MudDepth
        '
        resources.ApplyResources(Me.txtGroup_MudDepth, "txtGroup_MudDepth")
        Me.txtGroup_MudDepth.Name = "txtGroup_MudDepth"
        '
        'lblRainfallUnit
        '
        resources.ApplyResources(Me.lblRainfallUnit, "lblRainfallUnit")
        Me.lblRainfallUnit.Name = "lblRainfallUnit"
        '
        'lblGroup_WindSpeed
        '
        resources.ApplyResources(Me.lblGroup_WindSpeed, "lblGroup_WindSpeed")
        Me.lblGroup_WindSpeed.Name = "lblGroup_WindSpeed"
        '
        'lblWindSpeedUnit
        '
        resources.ApplyResources(Me.lblWindSpeedUnit, "lblWindSpeedUnit")
        Me.lblWindSpeedUnit.Name = "lblWindSpeedUnit"
        '
        'lblGroup_Rainfall
        '
        resources.ApplyResources(Me.lblGroup_Rainfall, "lblGroup_Rainfall")
        Me.lblGroup_Rainfall.Name = "lblGroup_Rainfall"
        '
        'txtGroup_Wind
        '
        resources.ApplyResources(Me.txtGroup_Wind, "txtGroup_Wind")
        Me.txtGroup_Wind.Name = "txtGroup_Wind"
        '
        'txtGroup_Rainfall
        '
        resources.ApplyResources(Me.txtGroup_Rainfall, "txtGroup_Rainfall")
        Me.txtGroup_Rainfall.Name = "txtGroup_Rainfall"
        '
        'txtGroup_Sunlight
        '
        resources.ApplyResources(Me.txtGroup_Sunlight, "txtGroup_Sunlight")
        Me.txtGroup_Sunlight.Name = "txtGroup_Sunlight"
        '
        'lblGroup_Sunlight
        '
        resources.ApplyResources(Me.lblGroup_Sunlight, "lblGroup_Sunlight")
        Me.lblGroup_Sunlight.Name = "lblGroup_Sunlight"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.C1Button4)
        Me.GroupBox12.Controls.Add(Me.C1ComboBox1)
        Me.GroupBox12.Controls.Add(Me.lblGroup_BodyPosChanges_Unit)
        Me.GroupBox12.Controls.Add(Me.txtGroup_Walk_Vert)
        Me.GroupBox12.Controls.Add(Me.lblGroup_TimeStanding_Unit)
        Me.GroupBox12.Controls.Add(Me.lblGroup_TimeStanding)
        Me.GroupBox12.Controls.Add(Me.txtGroup_Walk_Horz)
        Me.GroupBox12.Controls.Add(Me.lblGroup_HorzDistanceWalked)
        Me.GroupBox12.Controls.Add(Me.lblGroup_PhysicalActivityDesc)
        Me.GroupBox12.Controls.Add(Me.lblGroup_VerticalDistanceWalked)
        Me.GroupBox12.Controls.Add(Me.lblGroup_HorzDistanceWalked_Unit)
        Me.GroupBox12.Controls.Add(Me.lblGroup_VerticalDistanceWalked_Unit)
        Me.GroupBox12.Controls.Add(Me.txtGroup_Body_Postn_Changes)
        Me.GroupBox12.Controls.Add(Me.lblGroup_BodyPosChanges)
        Me.GroupBox12.Controls.Add(Me.txtGroup_Time_Standing)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'C1Button4
        '
        resources.ApplyResources(Me.C1Button4, "C1Button4")
        Me.C1Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button4.Image = My.Resources.Resources.ni0113_32
        Me.C1Button4.Name = "C1Button4"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button4, resources.GetString("C1Button4.ToolTip"))
        Me.C1Button4.UseVisualStyleBackColor = True
        Me.C1Button4.UseVisualStyleForeColor = False
        Me.C1Button4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1ComboBox1
        '
        Me.C1ComboBox1.AllowSpinLoop = False
        Me.C1ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox1.BackColor = System.Drawing.Color.White
        Me.C1ComboBox1.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox1, "C1ComboBox1")
        Me.C1ComboBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox1.InitialSelectedIndex = 0
        Me.C1ComboBox1.Name = "C1ComboBox1"
        Me.C1ComboBox1.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox1.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox1.TextDetached = True
        Me.C1ComboBox1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'lblGroup_BodyPosChanges_Unit
        '
        resources.ApplyResources(Me.lblGroup_BodyPosChanges_Unit, "lblGroup_BodyPosChanges_Unit")
        Me.lblGroup_BodyPosChanges_Unit.Name = "lblGroup_BodyPosChanges_Unit"
        '
        'txtGroup_Walk_Vert
        '
        resources.ApplyResources(Me.txtGroup_Walk_Vert, "txtGroup_Walk_Vert")
        Me.txtGroup_Walk_Vert.Name = "txtGroup_Walk_Vert"
        '
        'lblGroup_TimeStanding_Unit
        '
        resources.ApplyResources(Me.lblGroup_TimeStanding_Unit, "lblGroup_TimeStanding_Unit")
        Me.lblGroup_TimeStanding_Unit.Name = "lblGroup_TimeStanding_Unit"
        '
        'lblGroup_TimeStanding
        '
        resources.ApplyResources(Me.lblGroup_TimeStanding, "lblGroup_TimeStanding")
        Me.lblGroup_TimeStanding.Name = "lblGroup_TimeStanding"
        '
        'txtGroup_Walk_Horz
        '
        resources.ApplyResources(Me.txtGroup_Walk_Horz, "txtGroup_Walk_Horz")
        Me.txtGroup_Walk_Horz.Name = "txtGroup_Walk_Horz"
        '
        'lblGroup_HorzDistanceWalked
        '
        resources.ApplyResources(Me.lblGroup_HorzDistanceWalked, "lblGroup_HorzDistanceWalked")
        Me.lblGroup_HorzDistanceWalked.Name = "lblGroup_HorzDistanceWalked"
        '
        'lblGroup_PhysicalActivityDesc
        '
        resources.ApplyResources(Me.lblGroup_PhysicalActivityDesc, "lblGroup_PhysicalActivityDesc")
        Me.lblGroup_PhysicalActivityDesc.Name = "lblGroup_PhysicalActivityDesc"
        '
        'lblGroup_VerticalDistanceWalked
        '
        resources.ApplyResources(Me.lblGroup_VerticalDistanceWalked, "lblGroup_VerticalDistanceWalked")
        Me.lblGroup_VerticalDistanceWalked.Name = "lblGroup_VerticalDistanceWalked"
        '
        'lblGroup_HorzDistanceWalked_Unit
        '
        resources.ApplyResources(Me.lblGroup_HorzDistanceWalked_Unit, "lblGroup_HorzDistanceWalked_Unit")
        Me.lblGroup_HorzDistanceWalked_Unit.Name = "lblGroup_HorzDistanceWalked_Unit"
        '
        'lblGroup_VerticalDistanceWalked_Unit
        '
        resources.ApplyResources(Me.lblGroup_VerticalDistanceWalked_Unit, "lblGroup_VerticalDistanceWalked_Unit")
        Me.lblGroup_VerticalDistanceWalked_Unit.Name = "lblGroup_VerticalDistanceWalked_Unit"
        '
        'txtGroup_Body_Postn_Changes
        '
        resources.ApplyResources(Me.txtGroup_Body_Postn_Changes, "txtGroup_Body_Postn_Changes")
        Me.txtGroup_Body_Postn_Changes.Name = "txtGroup_Body_Postn_Changes"
        '
        'lblGroup_BodyPosChanges
        '
        resources.ApplyResources(Me.lblGroup_BodyPosChanges, "lblGroup_BodyPosChanges")
        Me.lblGroup_BodyPosChanges.Name = "lblGroup_BodyPosChanges"
        '
        'txtGroup_Time_Standing
        '
        resources.ApplyResources(Me.txtGroup_Time_Standing, "txtGroup_Time_Standing")
        Me.txtGroup_Time_Standing.Name = "txtGroup_Time_Standing"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtWoolDepth)
        Me.GroupBox13.Controls.Add(Me.CheckBox2)
        Me.GroupBox13.Controls.Add(Me.lblWAUnit)
        Me.GroupBox13.Controls.Add(Me.txtWA)
        Me.GroupBox13.Controls.Add(Me.lblWA)
        Me.GroupBox13.Controls.Add(Me.lblWWUnit)
        Me.GroupBox13.Controls.Add(Me.txtWW)
        Me.GroupBox13.Controls.Add(Me.lblWW)
        Me.GroupBox13.Controls.Add(Me.lblCleanWoolProduceUnit)
        Me.GroupBox13.Controls.Add(Me.lblCleanWoolProduce)
        Me.GroupBox13.Controls.Add(Me.lblWoolDepthUnit)
        Me.GroupBox13.Controls.Add(Me.lblHairDepthUnit)
        Me.GroupBox13.Controls.Add(Me.lblWoolDepth)
        Me.GroupBox13.Controls.Add(Me.lblSpeciesDescValue)
        Me.GroupBox13.Controls.Add(Me.txtCleanWoolProduce)
        Me.GroupBox13.Controls.Add(Me.txtHairDepth)
        Me.GroupBox13.Controls.Add(Me.lblSpeciesDesc)
        Me.GroupBox13.Controls.Add(Me.lblHairDepth)
        Me.GroupBox13.Controls.Add(Me.lblHide)
        Me.GroupBox13.Controls.Add(Me.C1ComboBox9)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'txtWoolDepth
        '
        resources.ApplyResources(Me.txtWoolDepth, "txtWoolDepth")
        Me.txtWoolDepth.Name = "txtWoolDepth"
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'lblWAUnit
        '
        resources.ApplyResources(Me.lblWAUnit, "lblWAUnit")
        Me.lblWAUnit.Name = "lblWAUnit"
        '
        'txtWA
        '
        resources.ApplyResources(Me.txtWA, "txtWA")
        Me.txtWA.Name = "txtWA"
        '
        'lblWA
        '
        resources.ApplyResources(Me.lblWA, "lblWA")
        Me.lblWA.Name = "lblWA"
        '
        'lblWWUnit
        '
        resources.ApplyResources(Me.lblWWUnit, "lblWWUnit")
        Me.lblWWUnit.Name = "lblWWUnit"
        '
        'txtWW
        '
        resources.ApplyResources(Me.txtWW, "txtWW")
        Me.txtWW.Name = "txtWW"
        '
        'lblWW
        '
        resources.ApplyResources(Me.lblWW, "lblWW")
        Me.lblWW.Name = "lblWW"
        '
        'lblCleanWoolProduceUnit
        '
        resources.ApplyResources(Me.lblCleanWoolProduceUnit, "lblCleanWoolProduceUnit")
        Me.lblCleanWoolProduceUnit.Name = "lblCleanWoolProduceUnit"
        '
        'lblCleanWoolProduce
        '
        resources.ApplyResources(Me.lblCleanWoolProduce, "lblCleanWoolProduce")
        Me.lblCleanWoolProduce.Name = "lblCleanWoolProduce"
        '
        'lblWoolDepthUnit
        '
        resources.ApplyResources(Me.lblWoolDepthUnit, "lblWoolDepthUnit")
        Me.lblWoolDepthUnit.Name = "lblWoolDepthUnit"
        '
        'lblHairDepthUnit
        '
        resources.ApplyResources(Me.lblHairDepthUnit, "lblHairDepthUnit")
        Me.lblHairDepthUnit.Name = "lblHairDepthUnit"
        '
        'lblWoolDepth
        '
        resources.ApplyResources(Me.lblWoolDepth, "lblWoolDepth")
        Me.lblWoolDepth.Name = "lblWoolDepth"
        '
        'lblSpeciesDescValue
        '
        resources.ApplyResources(Me.lblSpeciesDescValue, "lblSpeciesDescValue")
        Me.lblSpeciesDescValue.Name = "lblSpeciesDescValue"
        '
        'txtCleanWoolProduce
        '
        resources.ApplyResources(Me.txtCleanWoolProduce, "txtCleanWoolProduce")
        Me.txtCleanWoolProduce.Name = "txtCleanWoolProduce"
        '
        'txtHairDepth
        '
        resources.ApplyResources(Me.txtHairDepth, "txtHairDepth")
        Me.txtHairDepth.Name = "txtHairDepth"
        '
        'lblSpeciesDesc
        '
        resources.ApplyResources(Me.lblSpeciesDesc, "lblSpeciesDesc")
        Me.lblSpeciesDesc.Name = "lblSpeciesDesc"
        '
        'lblHairDepth
        '
        resources.ApplyResources(Me.lblHairDepth, "lblHairDepth")
        Me.lblHairDepth.Name = "lblHairDepth"
        '
        'lblHide
        '
        resources.ApplyResources(Me.lblHide, "lblHide")
        Me.lblHide.Name = "lblHide"
        '
        'C1ComboBox9
        '
        Me.C1ComboBox9.AllowSpinLoop = False
        Me.C1ComboBox9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox9.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox9.BackColor = System.Drawing.Color.White
        Me.C1ComboBox9.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox9, "C1ComboBox9")
        Me.C1ComboBox9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox9.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox9.InitialSelectedIndex = 0
        Me.C1ComboBox9.Name = "C1ComboBox9"
        Me.C1ComboBox9.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox9.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox9.TextDetached = True
        Me.C1ComboBox9.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.GroupBox24)
        Me.GroupBox14.Controls.Add(Me.C1ComboBox13)
        Me.GroupBox14.Controls.Add(Me.C1ComboBox12)
        Me.GroupBox14.Controls.Add(Me.C1Button2)
        Me.GroupBox14.Controls.Add(Me.C1ComboBox11)
        Me.GroupBox14.Controls.Add(Me.C1ComboBox10)
        Me.GroupBox14.Controls.Add(Me.lbBreed3)
        Me.GroupBox14.Controls.Add(Me.lbBreed2)
        Me.GroupBox14.Controls.Add(Me.lbBreed1)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.lblNEma1)
        Me.GroupBox24.Controls.Add(Me.CheckBox3)
        Me.GroupBox24.Controls.Add(Me.lblBweight)
        Me.GroupBox24.Controls.Add(Me.lblPeakMProt)
        Me.GroupBox24.Controls.Add(Me.lblPeakMfat)
        Me.GroupBox24.Controls.Add(Me.lblPeakMilk)
        Me.GroupBox24.Controls.Add(Me.txtL)
        Me.GroupBox24.Controls.Add(Me.txtNEma1)
        Me.GroupBox24.Controls.Add(Me.txtBweight)
        Me.GroupBox24.Controls.Add(Me.lblL)
        Me.GroupBox24.Controls.Add(Me.txtPeakMilk)
        Me.GroupBox24.Controls.Add(Me.txtFirstConcWeight)
        Me.GroupBox24.Controls.Add(Me.txtPeakMFat)
        Me.GroupBox24.Controls.Add(Me.lblFirstConcWeight)
        Me.GroupBox24.Controls.Add(Me.txtPeakMProt)
        resources.ApplyResources(Me.GroupBox24, "GroupBox24")
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.TabStop = False
        '
        'lblNEma1
        '
        resources.ApplyResources(Me.lblNEma1, "lblNEma1")
        Me.lblNEma1.Name = "lblNEma1"
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'lblBweight
        '
        resources.ApplyResources(Me.lblBweight, "lblBweight")
        Me.lblBweight.Name = "lblBweight"
        '
        'lblPeakMProt
        '
        resources.ApplyResources(Me.lblPeakMProt, "lblPeakMProt")
        Me.lblPeakMProt.Name = "lblPeakMProt"
        '
        'lblPeakMfat
        '
        resources.ApplyResources(Me.lblPeakMfat, "lblPeakMfat")
        Me.lblPeakMfat.Name = "lblPeakMfat"
        '
        'lblPeakMilk
        '
        resources.ApplyResources(Me.lblPeakMilk, "lblPeakMilk")
        Me.lblPeakMilk.Name = "lblPeakMilk"
        '
        'txtL
        '
        resources.ApplyResources(Me.txtL, "txtL")
        Me.txtL.Name = "txtL"
        '
        'txtNEma1
        '
        resources.ApplyResources(Me.txtNEma1, "txtNEma1")
        Me.txtNEma1.Name = "txtNEma1"
        '
        'txtBweight
        '
        resources.ApplyResources(Me.txtBweight, "txtBweight")
        Me.txtBweight.Name = "txtBweight"
        '
        'lblL
        '
        resources.ApplyResources(Me.lblL, "lblL")
        Me.lblL.Name = "lblL"
        '
        'txtPeakMilk
        '
        resources.ApplyResources(Me.txtPeakMilk, "txtPeakMilk")
        Me.txtPeakMilk.Name = "txtPeakMilk"
        '
        'txtFirstConcWeight
        '
        resources.ApplyResources(Me.txtFirstConcWeight, "txtFirstConcWeight")
        Me.txtFirstConcWeight.Name = "txtFirstConcWeight"
        '
        'txtPeakMFat
        '
        resources.ApplyResources(Me.txtPeakMFat, "txtPeakMFat")
        Me.txtPeakMFat.Name = "txtPeakMFat"
        '
        'lblFirstConcWeight
        '
        resources.ApplyResources(Me.lblFirstConcWeight, "lblFirstConcWeight")
        Me.lblFirstConcWeight.Name = "lblFirstConcWeight"
        '
        'txtPeakMProt
        '
        resources.ApplyResources(Me.txtPeakMProt, "txtPeakMProt")
        Me.txtPeakMProt.Name = "txtPeakMProt"
        '
        'C1ComboBox13
        '
        Me.C1ComboBox13.AllowSpinLoop = False
        Me.C1ComboBox13.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox13.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox13.BackColor = System.Drawing.Color.White
        Me.C1ComboBox13.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox13, "C1ComboBox13")
        Me.C1ComboBox13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox13.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox13.InitialSelectedIndex = 0
        Me.C1ComboBox13.Name = "C1ComboBox13"
        Me.C1ComboBox13.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox13.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox13.TextDetached = True
        Me.C1ComboBox13.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1ComboBox12
        '
        Me.C1ComboBox12.AllowSpinLoop = False
        Me.C1ComboBox12.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox12.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox12.BackColor = System.Drawing.Color.White
        Me.C1ComboBox12.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox12, "C1ComboBox12")
        Me.C1ComboBox12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox12.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox12.InitialSelectedIndex = 0
        Me.C1ComboBox12.Name = "C1ComboBox12"
        Me.C1ComboBox12.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox12.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox12.TextDetached = True
        Me.C1ComboBox12.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1Button2
        '
        resources.ApplyResources(Me.C1Button2, "C1Button2")
        Me.C1Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button2.Image = My.Resources.Resources.ni0113_32
        Me.C1Button2.Name = "C1Button2"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button2, resources.GetString("C1Button2.ToolTip"))
        Me.C1Button2.UseVisualStyleBackColor = True
        Me.C1Button2.UseVisualStyleForeColor = False
        Me.C1Button2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1ComboBox11
        '
        Me.C1ComboBox11.AllowSpinLoop = False
        Me.C1ComboBox11.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox11.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox11.BackColor = System.Drawing.Color.White
        Me.C1ComboBox11.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox11, "C1ComboBox11")
        Me.C1ComboBox11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox11.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox11.InitialSelectedIndex = 0
        Me.C1ComboBox11.Name = "C1ComboBox11"
        Me.C1ComboBox11.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox11.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox11.TextDetached = True
        Me.C1ComboBox11.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1ComboBox10
        '
        Me.C1ComboBox10.AllowSpinLoop = False
        Me.C1ComboBox10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox10.BackColor = System.Drawing.Color.White
        Me.C1ComboBox10.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox10, "C1ComboBox10")
        Me.C1ComboBox10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox10.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox10.InitialSelectedIndex = 0
        Me.C1ComboBox10.Name = "C1ComboBox10"
        Me.C1ComboBox10.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox10.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox10.TextDetached = True
        Me.C1ComboBox10.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'lbBreed3
        '
        resources.ApplyResources(Me.lbBreed3, "lbBreed3")
        Me.lbBreed3.Name = "lbBreed3"
        '
        'lbBreed2
        '
        resources.ApplyResources(Me.lbBreed2, "lbBreed2")
        Me.lbBreed2.Name = "lbBreed2"
        '
        'lbBreed1
        '
        resources.ApplyResources(Me.lbBreed1, "lbBreed1")
        Me.lbBreed1.Name = "lbBreed1"
        '
        'lblBreedType
        '
        resources.ApplyResources(Me.lblBreedType, "lblBreedType")
        Me.lblBreedType.Name = "lblBreedType"
        '
        'lblSex
        '
        resources.ApplyResources(Me.lblSex, "lblSex")
        Me.lblSex.Name = "lblSex"
        '
        'lblSpecies
        '
        resources.ApplyResources(Me.lblSpecies, "lblSpecies")
        Me.lblSpecies.Name = "lblSpecies"
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox15.Controls.Add(Me.RadioButton15)
        Me.GroupBox15.Controls.Add(Me.RadioButton14)
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'RadioButton15
        '
        resources.ApplyResources(Me.RadioButton15, "RadioButton15")
        Me.RadioButton15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        resources.ApplyResources(Me.RadioButton14, "RadioButton14")
        Me.RadioButton14.Checked = True
        Me.RadioButton14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox17.Controls.Add(Me.RadioButton26)
        Me.GroupBox17.Controls.Add(Me.RadioButton25)
        Me.GroupBox17.Controls.Add(Me.RadioButton24)
        Me.GroupBox17.Controls.Add(Me.txtBCSFinal)
        Me.GroupBox17.Controls.Add(Me.lblStage_BCS_Final)
        Me.GroupBox17.Controls.Add(Me.txtBCSInitial)
        Me.GroupBox17.Controls.Add(Me.lblStage_BCS_Initial)
        Me.GroupBox17.Controls.Add(Me.txtBCSMean)
        Me.GroupBox17.Controls.Add(Me.lblStage_BCS_Mean)
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'RadioButton26
        '
        resources.ApplyResources(Me.RadioButton26, "RadioButton26")
        Me.RadioButton26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'RadioButton25
        '
        resources.ApplyResources(Me.RadioButton25, "RadioButton25")
        Me.RadioButton25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'RadioButton24
        '
        resources.ApplyResources(Me.RadioButton24, "RadioButton24")
        Me.RadioButton24.Checked = True
        Me.RadioButton24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'txtBCSFinal
        '
        resources.ApplyResources(Me.txtBCSFinal, "txtBCSFinal")
        Me.txtBCSFinal.Name = "txtBCSFinal"
        '
        'lblStage_BCS_Final
        '
        resources.ApplyResources(Me.lblStage_BCS_Final, "lblStage_BCS_Final")
        Me.lblStage_BCS_Final.Name = "lblStage_BCS_Final"
        '
        'txtBCSInitial
        '
        resources.ApplyResources(Me.txtBCSInitial, "txtBCSInitial")
        Me.txtBCSInitial.Name = "txtBCSInitial"
        '
        'lblStage_BCS_Initial
        '
        resources.ApplyResources(Me.lblStage_BCS_Initial, "lblStage_BCS_Initial")
        Me.lblStage_BCS_Initial.Name = "lblStage_BCS_Initial"
        '
        'txtBCSMean
        '
        resources.ApplyResources(Me.txtBCSMean, "txtBCSMean")
        Me.txtBCSMean.Name = "txtBCSMean"
        '
        'lblStage_BCS_Mean
        '
        resources.ApplyResources(Me.lblStage_BCS_Mean, "lblStage_BCS_Mean")
        Me.lblStage_BCS_Mean.Name = "lblStage_BCS_Mean"
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox16.Controls.Add(Me.RadioButton23)
        Me.GroupBox16.Controls.Add(Me.RadioButton22)
        Me.GroupBox16.Controls.Add(Me.RadioButton21)
        Me.GroupBox16.Controls.Add(Me.lblStage_BodyWt_Final)
        Me.GroupBox16.Controls.Add(Me.lblStage_BodyWt_Initial)
        Me.GroupBox16.Controls.Add(Me.txtBodyWtFinal)
        Me.GroupBox16.Controls.Add(Me.txtBodyWtMature)
        Me.GroupBox16.Controls.Add(Me.txtBodyWtInitial)
        Me.GroupBox16.Controls.Add(Me.lblStage_BodyWt_Mean)
        Me.GroupBox16.Controls.Add(Me.txtBodyWtMean)
        Me.GroupBox16.Controls.Add(Me.lblStage_BodyWt_Mature)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'RadioButton23
        '
        resources.ApplyResources(Me.RadioButton23, "RadioButton23")
        Me.RadioButton23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        resources.ApplyResources(Me.RadioButton22, "RadioButton22")
        Me.RadioButton22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'RadioButton21
        '
        resources.ApplyResources(Me.RadioButton21, "RadioButton21")
        Me.RadioButton21.Checked = True
        Me.RadioButton21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'lblStage_BodyWt_Final
        '
        resources.ApplyResources(Me.lblStage_BodyWt_Final, "lblStage_BodyWt_Final")
        Me.lblStage_BodyWt_Final.Name = "lblStage_BodyWt_Final"
        '
        'lblStage_BodyWt_Initial
        '
        resources.ApplyResources(Me.lblStage_BodyWt_Initial, "lblStage_BodyWt_Initial")
        Me.lblStage_BodyWt_Initial.Name = "lblStage_BodyWt_Initial"
        '
        'txtBodyWtFinal
        '
        resources.ApplyResources(Me.txtBodyWtFinal, "txtBodyWtFinal")
        Me.txtBodyWtFinal.Name = "txtBodyWtFinal"
        '
        'txtBodyWtMature
        '
        resources.ApplyResources(Me.txtBodyWtMature, "txtBodyWtMature")
        Me.txtBodyWtMature.Name = "txtBodyWtMature"
        '
        'txtBodyWtInitial
        '
        resources.ApplyResources(Me.txtBodyWtInitial, "txtBodyWtInitial")
        Me.txtBodyWtInitial.Name = "txtBodyWtInitial"
        '
        'lblStage_BodyWt_Mean
        '
        resources.ApplyResources(Me.lblStage_BodyWt_Mean, "lblStage_BodyWt_Mean")
        Me.lblStage_BodyWt_Mean.Name = "lblStage_BodyWt_Mean"
        '
        'txtBodyWtMean
        '
        resources.ApplyResources(Me.txtBodyWtMean, "txtBodyWtMean")
        Me.txtBodyWtMean.Name = "txtBodyWtMean"
        '
        'lblStage_BodyWt_Mature
        '
        resources.ApplyResources(Me.lblStage_BodyWt_Mature, "lblStage_BodyWt_Mature")
        Me.lblStage_BodyWt_Mature.Name = "lblStage_BodyWt_Mature"
        '
        'txtNumAnimals
        '
        resources.ApplyResources(Me.txtNumAnimals, "txtNumAnimals")
        Me.txtNumAnimals.Name = "txtNumAnimals"
        '
        'lblStage_NumAnimals
        '
        resources.ApplyResources(Me.lblStage_NumAnimals, "lblStage_NumAnimals")
        Me.lblStage_NumAnimals.Name = "lblStage_NumAnimals"
        '
        'txtStageDays
        '
        resources.ApplyResources(Me.txtStageDays, "txtStageDays")
        Me.txtStageDays.Name = "txtStageDays"
        '
        'lblStage_DaysInStage
        '
        resources.ApplyResources(Me.lblStage_DaysInStage, "lblStage_DaysInStage")
        Me.lblStage_DaysInStage.Name = "lblStage_DaysInStage"
        '
        'txtStageAge
        '
        resources.ApplyResources(Me.txtStageAge, "txtStageAge")
        Me.txtStageAge.Name = "txtStageAge"
        '
        'lblStage_Age
        '
        resources.ApplyResources(Me.lblStage_Age, "lblStage_Age")
        Me.lblStage_Age.Name = "lblStage_Age"
        '
        'lblStage_ProductionType
        '
        resources.ApplyResources(Me.lblStage_ProductionType, "lblStage_ProductionType")
        Me.lblStage_ProductionType.Name = "lblStage_ProductionType"
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox23.Controls.Add(Me.lblADG_unit)
        Me.GroupBox23.Controls.Add(Me.txtADG)
        Me.GroupBox23.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.GroupBox23, "GroupBox23")
        Me.GroupBox23.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.TabStop = False
        '
        'lblADG_unit
        '
        resources.ApplyResources(Me.lblADG_unit, "lblADG_unit")
        Me.lblADG_unit.Name = "lblADG_unit"
        '
        'txtADG
        '
        resources.ApplyResources(Me.txtADG, "txtADG")
        Me.txtADG.Name = "txtADG"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox19.Controls.Add(Me.C1Button3)
        Me.GroupBox19.Controls.Add(Me.lblFirstCalvingAge_Unit)
        Me.GroupBox19.Controls.Add(Me.lblCalvingInterval_Unit)
        Me.GroupBox19.Controls.Add(Me.lblDaysPregnant_Unit)
        Me.GroupBox19.Controls.Add(Me.txtCalvingFirstAge)
        Me.GroupBox19.Controls.Add(Me.lblStage_FirstCalvingAge)
        Me.GroupBox19.Controls.Add(Me.txtDaysPregn)
        Me.GroupBox19.Controls.Add(Me.txtBirthWt)
        Me.GroupBox19.Controls.Add(Me.lblDaysPregnant)
        Me.GroupBox19.Controls.Add(Me.lblStage_CalvingBirthWt_Unit)
        Me.GroupBox19.Controls.Add(Me.lblStage_CalvingInterval)
        Me.GroupBox19.Controls.Add(Me.txtCalvingInterval)
        Me.GroupBox19.Controls.Add(Me.lblStage_CalvingBirthWt)
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'C1Button3
        '
        resources.ApplyResources(Me.C1Button3, "C1Button3")
        Me.C1Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button3.Image = My.Resources.Resources.ni0043_32
        Me.C1Button3.Name = "C1Button3"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button3, resources.GetString("C1Button3.ToolTip"))
        Me.C1Button3.UseVisualStyleBackColor = True
        Me.C1Button3.UseVisualStyleForeColor = False
        Me.C1Button3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'lblFirstCalvingAge_Unit
        '
        resources.ApplyResources(Me.lblFirstCalvingAge_Unit, "lblFirstCalvingAge_Unit")
        Me.lblFirstCalvingAge_Unit.Name = "lblFirstCalvingAge_Unit"
        '
        'lblCalvingInterval_Unit
        '
        resources.ApplyResources(Me.lblCalvingInterval_Unit, "lblCalvingInterval_Unit")
        Me.lblCalvingInterval_Unit.Name = "lblCalvingInterval_Unit"
        '
        'lblDaysPregnant_Unit
        '
        resources.ApplyResources(Me.lblDaysPregnant_Unit, "lblDaysPregnant_Unit")
        Me.lblDaysPregnant_Unit.Name = "lblDaysPregnant_Unit"
        '
        'txtCalvingFirstAge
        '
        resources.ApplyResources(Me.txtCalvingFirstAge, "txtCalvingFirstAge")
        Me.txtCalvingFirstAge.Name = "txtCalvingFirstAge"
        '
        'lblStage_FirstCalvingAge
        '
        resources.ApplyResources(Me.lblStage_FirstCalvingAge, "lblStage_FirstCalvingAge")
        Me.lblStage_FirstCalvingAge.Name = "lblStage_FirstCalvingAge"
        '
        'txtDaysPregn
        '
        resources.ApplyResources(Me.txtDaysPregn, "txtDaysPregn")
        Me.txtDaysPregn.Name = "txtDaysPregn"
        '
        'txtBirthWt
        '
        resources.ApplyResources(Me.txtBirthWt, "txtBirthWt")
        Me.txtBirthWt.Name = "txtBirthWt"
        '
        'lblDaysPregnant
        '
        resources.ApplyResources(Me.lblDaysPregnant, "lblDaysPregnant")
        Me.lblDaysPregnant.Name = "lblDaysPregnant"
        '
        'lblStage_CalvingBirthWt_Unit
        '
        resources.ApplyResources(Me.lblStage_CalvingBirthWt_Unit, "lblStage_CalvingBirthWt_Unit")
        Me.lblStage_CalvingBirthWt_Unit.Name = "lblStage_CalvingBirthWt_Unit"
        '
        'lblStage_CalvingInterval
        '
        resources.ApplyResources(Me.lblStage_CalvingInterval, "lblStage_CalvingInterval")
        Me.lblStage_CalvingInterval.Name = "lblStage_CalvingInterval"
        '
        'txtCalvingInterval
        '
        resources.ApplyResources(Me.txtCalvingInterval, "txtCalvingInterval")
        Me.txtCalvingInterval.Name = "txtCalvingInterval"
        '
        'lblStage_CalvingBirthWt
        '
        resources.ApplyResources(Me.lblStage_CalvingBirthWt, "lblStage_CalvingBirthWt")
        Me.lblStage_CalvingBirthWt.Name = "lblStage_CalvingBirthWt"
        '
        'GroupBox21
        '
        resources.ApplyResources(Me.GroupBox21, "GroupBox21")
        Me.GroupBox21.Controls.Add(Me.Label12)
        Me.GroupBox21.Controls.Add(Me.Label11)
        Me.GroupBox21.Controls.Add(Me.Label9)
        Me.GroupBox21.Controls.Add(Me.RadioButton35)
        Me.GroupBox21.Controls.Add(Me.RadioButton34)
        Me.GroupBox21.Controls.Add(Me.RadioButton33)
        Me.GroupBox21.Controls.Add(Me.RadioButton32)
        Me.GroupBox21.Controls.Add(Me.RadioButton31)
        Me.GroupBox21.Controls.Add(Me.RadioButton30)
        Me.GroupBox21.Controls.Add(Me.RadioButton29)
        Me.GroupBox21.Controls.Add(Me.RadioButton28)
        Me.GroupBox21.Controls.Add(Me.RadioButton27)
        Me.GroupBox21.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'RadioButton35
        '
        resources.ApplyResources(Me.RadioButton35, "RadioButton35")
        Me.RadioButton35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.UseVisualStyleBackColor = True
        '
        'RadioButton34
        '
        resources.ApplyResources(Me.RadioButton34, "RadioButton34")
        Me.RadioButton34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'RadioButton33
        '
        resources.ApplyResources(Me.RadioButton33, "RadioButton33")
        Me.RadioButton33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.UseVisualStyleBackColor = True
        '
        'RadioButton32
        '
        resources.ApplyResources(Me.RadioButton32, "RadioButton32")
        Me.RadioButton32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'RadioButton31
        '
        resources.ApplyResources(Me.RadioButton31, "RadioButton31")
        Me.RadioButton31.Checked = True
        Me.RadioButton31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.TabStop = True
        Me.RadioButton31.UseVisualStyleBackColor = True
        '
        'RadioButton30
        '
        resources.ApplyResources(Me.RadioButton30, "RadioButton30")
        Me.RadioButton30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'RadioButton29
        '
        resources.ApplyResources(Me.RadioButton29, "RadioButton29")
        Me.RadioButton29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'RadioButton28
        '
        resources.ApplyResources(Me.RadioButton28, "RadioButton28")
        Me.RadioButton28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'RadioButton27
        '
        resources.ApplyResources(Me.RadioButton27, "RadioButton27")
        Me.RadioButton27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox18.Controls.Add(Me.RadioButton20)
        Me.GroupBox18.Controls.Add(Me.RadioButton19)
        Me.GroupBox18.Controls.Add(Me.RadioButton18)
        Me.GroupBox18.Controls.Add(Me.RadioButton17)
        Me.GroupBox18.Controls.Add(Me.RadioButton16)
        Me.GroupBox18.Controls.Add(Me.lblSRW_Unit)
        Me.GroupBox18.Controls.Add(Me.lblSRW)
        Me.GroupBox18.Controls.Add(Me.txtGradeOtherSRW)
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        '
        'RadioButton20
        '
        resources.ApplyResources(Me.RadioButton20, "RadioButton20")
        Me.RadioButton20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'RadioButton19
        '
        resources.ApplyResources(Me.RadioButton19, "RadioButton19")
        Me.RadioButton19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'RadioButton18
        '
        resources.ApplyResources(Me.RadioButton18, "RadioButton18")
        Me.RadioButton18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'RadioButton17
        '
        resources.ApplyResources(Me.RadioButton17, "RadioButton17")
        Me.RadioButton17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        resources.ApplyResources(Me.RadioButton16, "RadioButton16")
        Me.RadioButton16.Checked = True
        Me.RadioButton16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'lblSRW_Unit
        '
        resources.ApplyResources(Me.lblSRW_Unit, "lblSRW_Unit")
        Me.lblSRW_Unit.Name = "lblSRW_Unit"
        '
        'lblSRW
        '
        resources.ApplyResources(Me.lblSRW, "lblSRW")
        Me.lblSRW.Name = "lblSRW"
        '
        'txtGradeOtherSRW
        '
        resources.ApplyResources(Me.txtGradeOtherSRW, "txtGradeOtherSRW")
        Me.txtGradeOtherSRW.Name = "txtGradeOtherSRW"
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox20.Controls.Add(Me.GroupBox21)
        Me.GroupBox20.Controls.Add(Me.lblDaysMilk_Unit)
        Me.GroupBox20.Controls.Add(Me.lblStage_MilkProtein_Unit)
        Me.GroupBox20.Controls.Add(Me.lblStage_MilkFat_Unit)
        Me.GroupBox20.Controls.Add(Me.GroupBox22)
        Me.GroupBox20.Controls.Add(Me.txtMilkProtein)
        Me.GroupBox20.Controls.Add(Me.txtLactatingNum)
        Me.GroupBox20.Controls.Add(Me.txtMilkFat)
        Me.GroupBox20.Controls.Add(Me.lblStage_MilkProtein)
        Me.GroupBox20.Controls.Add(Me.txtDaysMilk)
        Me.GroupBox20.Controls.Add(Me.lblStage_MilkFat)
        Me.GroupBox20.Controls.Add(Me.txtMilkProduction)
        Me.GroupBox20.Controls.Add(Me.lblMilkProduction_Unit)
        Me.GroupBox20.Controls.Add(Me.lblLactatingNum)
        Me.GroupBox20.Controls.Add(Me.lblDaysMilk)
        Me.GroupBox20.Controls.Add(Me.lblStage_MilkProduction)
        resources.ApplyResources(Me.GroupBox20, "GroupBox20")
        Me.GroupBox20.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.TabStop = False
        '
        'lblDaysMilk_Unit
        '
        resources.ApplyResources(Me.lblDaysMilk_Unit, "lblDaysMilk_Unit")
        Me.lblDaysMilk_Unit.Name = "lblDaysMilk_Unit"
        '
        'lblStage_MilkProtein_Unit
        '
        resources.ApplyResources(Me.lblStage_MilkProtein_Unit, "lblStage_MilkProtein_Unit")
        Me.lblStage_MilkProtein_Unit.Name = "lblStage_MilkProtein_Unit"
        '
        'lblStage_MilkFat_Unit
        '
        resources.ApplyResources(Me.lblStage_MilkFat_Unit, "lblStage_MilkFat_Unit")
        Me.lblStage_MilkFat_Unit.Name = "lblStage_MilkFat_Unit"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.RadioButton37)
        Me.GroupBox22.Controls.Add(Me.RadioButton36)
        resources.ApplyResources(Me.GroupBox22, "GroupBox22")
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.TabStop = False
        '
        'RadioButton37
        '
        resources.ApplyResources(Me.RadioButton37, "RadioButton37")
        Me.RadioButton37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton37.UseVisualStyleBackColor = True
        '
        'RadioButton36
        '
        resources.ApplyResources(Me.RadioButton36, "RadioButton36")
        Me.RadioButton36.Checked = True
        Me.RadioButton36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton36.TabStop = True
        Me.RadioButton36.UseVisualStyleBackColor = True
        '
        'txtMilkProtein
        '
        resources.ApplyResources(Me.txtMilkProtein, "txtMilkProtein")
        Me.txtMilkProtein.Name = "txtMilkProtein"
        '
        'txtLactatingNum
        '
        resources.ApplyResources(Me.txtLactatingNum, "txtLactatingNum")
        Me.txtLactatingNum.Name = "txtLactatingNum"
        '
        'txtMilkFat
        '
        resources.ApplyResources(Me.txtMilkFat, "txtMilkFat")
        Me.txtMilkFat.Name = "txtMilkFat"
        '
        'lblStage_MilkProtein
        '
        resources.ApplyResources(Me.lblStage_MilkProtein, "lblStage_MilkProtein")
        Me.lblStage_MilkProtein.Name = "lblStage_MilkProtein"
        '
        'txtDaysMilk
        '
        resources.ApplyResources(Me.txtDaysMilk, "txtDaysMilk")
        Me.txtDaysMilk.Name = "txtDaysMilk"
        '
        'lblStage_MilkFat
        '
        resources.ApplyResources(Me.lblStage_MilkFat, "lblStage_MilkFat")
        Me.lblStage_MilkFat.Name = "lblStage_MilkFat"
        '
        'txtMilkProduction
        '
        resources.ApplyResources(Me.txtMilkProduction, "txtMilkProduction")
        Me.txtMilkProduction.Name = "txtMilkProduction"
        '
        'lblMilkProduction_Unit
        '
        resources.ApplyResources(Me.lblMilkProduction_Unit, "lblMilkProduction_Unit")
        Me.lblMilkProduction_Unit.Name = "lblMilkProduction_Unit"
        '
        'lblLactatingNum
        '
        resources.ApplyResources(Me.lblLactatingNum, "lblLactatingNum")
        Me.lblLactatingNum.Name = "lblLactatingNum"
        '
        'lblDaysMilk
        '
        resources.ApplyResources(Me.lblDaysMilk, "lblDaysMilk")
        Me.lblDaysMilk.Name = "lblDaysMilk"
        '
        'lblStage_MilkProduction
        '
        resources.ApplyResources(Me.lblStage_MilkProduction, "lblStage_MilkProduction")
        Me.lblStage_MilkProduction.Name = "lblStage_MilkProduction"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.C1ComboBox3)
        Me.GroupBox7.Controls.Add(Me.C1Button1)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'C1ComboBox3
        '
        Me.C1ComboBox3.AllowSpinLoop = False
        Me.C1ComboBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox3.BackColor = System.Drawing.Color.White
        Me.C1ComboBox3.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox3, "C1ComboBox3")
        Me.C1ComboBox3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox3.InitialSelectedIndex = 0
        Me.C1ComboBox3.Name = "C1ComboBox3"
        Me.C1ComboBox3.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox3.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox3.TextDetached = True
        Me.C1ComboBox3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1Button1
        '
        resources.ApplyResources(Me.C1Button1, "C1Button1")
        Me.C1Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button1.Image = My.Resources.Resources.ni0043_32
        Me.C1Button1.Name = "C1Button1"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button1, resources.GetString("C1Button1.ToolTip"))
        Me.C1Button1.UseVisualStyleBackColor = True
        Me.C1Button1.UseVisualStyleForeColor = False
        Me.C1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.C1TextBox1)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'C1TextBox1
        '
        Me.C1TextBox1.BackColor = System.Drawing.Color.White
        Me.C1TextBox1.BorderColor = System.Drawing.SystemColors.WindowFrame
        resources.ApplyResources(Me.C1TextBox1, "C1TextBox1")
        Me.C1TextBox1.Name = "C1TextBox1"
        Me.C1TextBox1.TextDetached = True
        Me.C1TextBox1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'lblDecimals
        '
        resources.ApplyResources(Me.lblDecimals, "lblDecimals")
        Me.lblDecimals.Name = "lblDecimals"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton8)
        Me.GroupBox3.Controls.Add(Me.RadioButton9)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'RadioButton8
        '
        resources.ApplyResources(Me.RadioButton8, "RadioButton8")
        Me.RadioButton8.Checked = True
        Me.RadioButton8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        resources.ApplyResources(Me.RadioButton9, "RadioButton9")
        Me.RadioButton9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Controls.Add(Me.RadioButton7)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RadioButton6
        '
        resources.ApplyResources(Me.RadioButton6, "RadioButton6")
        Me.RadioButton6.Checked = True
        Me.RadioButton6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        resources.ApplyResources(Me.RadioButton7, "RadioButton7")
        Me.RadioButton7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblFarmSettings_Ration)
        Me.GroupBox6.Controls.Add(Me.lblFarmName)
        Me.GroupBox6.Controls.Add(Me.lblFarmSettings_Org)
        Me.GroupBox6.Controls.Add(Me.lblFarmSettings_Responsible)
        Me.GroupBox6.Controls.Add(Me.txtSetnRationName)
        Me.GroupBox6.Controls.Add(Me.txtSetnFarmName)
        Me.GroupBox6.Controls.Add(Me.txtSetnOrgn)
        Me.GroupBox6.Controls.Add(Me.txtSetnResponsible)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'lblFarmSettings_Ration
        '
        resources.ApplyResources(Me.lblFarmSettings_Ration, "lblFarmSettings_Ration")
        Me.lblFarmSettings_Ration.Name = "lblFarmSettings_Ration"
        '
        'lblFarmName
        '
        resources.ApplyResources(Me.lblFarmName, "lblFarmName")
        Me.lblFarmName.Name = "lblFarmName"
        '
        'lblFarmSettings_Org
        '
        resources.ApplyResources(Me.lblFarmSettings_Org, "lblFarmSettings_Org")
        Me.lblFarmSettings_Org.Name = "lblFarmSettings_Org"
        '
        'lblFarmSettings_Responsible
        '
        resources.ApplyResources(Me.lblFarmSettings_Responsible, "lblFarmSettings_Responsible")
        Me.lblFarmSettings_Responsible.Name = "lblFarmSettings_Responsible"
        '
        'txtSetnRationName
        '
        resources.ApplyResources(Me.txtSetnRationName, "txtSetnRationName")
        Me.txtSetnRationName.Name = "txtSetnRationName"
        Me.C1SuperTooltip1.SetToolTip(Me.txtSetnRationName, resources.GetString("txtSetnRationName.ToolTip"))
        '
        'txtSetnFarmName
        '
        resources.ApplyResources(Me.txtSetnFarmName, "txtSetnFarmName")
        Me.txtSetnFarmName.Name = "txtSetnFarmName"
        Me.C1SuperTooltip1.SetToolTip(Me.txtSetnFarmName, resources.GetString("txtSetnFarmName.ToolTip"))
        '
        'txtSetnOrgn
        '
        resources.ApplyResources(Me.txtSetnOrgn, "txtSetnOrgn")
        Me.txtSetnOrgn.Name = "txtSetnOrgn"
        Me.C1SuperTooltip1.SetToolTip(Me.txtSetnOrgn, resources.GetString("txtSetnOrgn.ToolTip"))
        '
        'txtSetnResponsible
        '
        resources.ApplyResources(Me.txtSetnResponsible, "txtSetnResponsible")
        Me.txtSetnResponsible.Name = "txtSetnResponsible"
        Me.C1SuperTooltip1.SetToolTip(Me.txtSetnResponsible, resources.GetString("txtSetnResponsible.ToolTip"))
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton13)
        Me.GroupBox4.Controls.Add(Me.RadioButton10)
        Me.GroupBox4.Controls.Add(Me.RadioButton12)
        Me.GroupBox4.Controls.Add(Me.RadioButton11)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'RadioButton13
        '
        resources.ApplyResources(Me.RadioButton13, "RadioButton13")
        Me.RadioButton13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        resources.ApplyResources(Me.RadioButton10, "RadioButton10")
        Me.RadioButton10.Checked = True
        Me.RadioButton10.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        resources.ApplyResources(Me.RadioButton12, "RadioButton12")
        Me.RadioButton12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        resources.ApplyResources(Me.RadioButton11, "RadioButton11")
        Me.RadioButton11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'grpBxFarmParm_Growth
        '
        resources.ApplyResources(Me.grpBxFarmParm_Growth, "grpBxFarmParm_Growth")
        Me.grpBxFarmParm_Growth.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmParm_Growth.Name = "grpBxFarmParm_Growth"
        Me.grpBxFarmParm_Growth.TabStop = False
        Me.C1SuperTooltip1.SetToolTip(Me.grpBxFarmParm_Growth, resources.GetString("grpBxFarmParm_Growth.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.C1SuperTooltip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'grpBxFarmParm_Composition
        '
        resources.ApplyResources(Me.grpBxFarmParm_Composition, "grpBxFarmParm_Composition")
        Me.grpBxFarmParm_Composition.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmParm_Composition.Name = "grpBxFarmParm_Composition"
        Me.grpBxFarmParm_Composition.TabStop = False
        Me.C1SuperTooltip1.SetToolTip(Me.grpBxFarmParm_Composition, resources.GetString("grpBxFarmParm_Composition.ToolTip"))
        '
        'lblParamBact_ID
        '
        resources.ApplyResources(Me.lblParamBact_ID, "lblParamBact_ID")
        Me.lblParamBact_ID.Name = "lblParamBact_ID"
        Me.C1SuperTooltip1.SetToolTip(Me.lblParamBact_ID, resources.GetString("lblParamBact_ID.ToolTip"))
        '
        'grpBxFarmParm_Other
        '
        resources.ApplyResources(Me.grpBxFarmParm_Other, "grpBxFarmParm_Other")
        Me.grpBxFarmParm_Other.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmParm_Other.Name = "grpBxFarmParm_Other"
        Me.grpBxFarmParm_Other.TabStop = False
        Me.C1SuperTooltip1.SetToolTip(Me.grpBxFarmParm_Other, resources.GetString("grpBxFarmParm_Other.ToolTip"))
        '
        'lblParmAmino_FC_MaintRate
        '
        resources.ApplyResources(Me.lblParmAmino_FC_MaintRate, "lblParmAmino_FC_MaintRate")
        Me.lblParmAmino_FC_MaintRate.Name = "lblParmAmino_FC_MaintRate"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblParmAmino_NFC_MaintRate
        '
        resources.ApplyResources(Me.lblParmAmino_NFC_MaintRate, "lblParmAmino_NFC_MaintRate")
        Me.lblParmAmino_NFC_MaintRate.Name = "lblParmAmino_NFC_MaintRate"
        '
        'lblParmAmino_FC_MaxYield
        '
        resources.ApplyResources(Me.lblParmAmino_FC_MaxYield, "lblParmAmino_FC_MaxYield")
        Me.lblParmAmino_FC_MaxYield.Name = "lblParmAmino_FC_MaxYield"
        '
        'lblParmAmino_NFC_MaxYield
        '
        resources.ApplyResources(Me.lblParmAmino_NFC_MaxYield, "lblParmAmino_NFC_MaxYield")
        Me.lblParmAmino_NFC_MaxYield.Name = "lblParmAmino_NFC_MaxYield"
        '
        'lblParmAmino_FC_MaintRateUnit
        '
        resources.ApplyResources(Me.lblParmAmino_FC_MaintRateUnit, "lblParmAmino_FC_MaintRateUnit")
        Me.lblParmAmino_FC_MaintRateUnit.Name = "lblParmAmino_FC_MaintRateUnit"
        '
        'lblParmAmino_NFC_MaintRate_Unit
        '
        resources.ApplyResources(Me.lblParmAmino_NFC_MaintRate_Unit, "lblParmAmino_NFC_MaintRate_Unit")
        Me.lblParmAmino_NFC_MaintRate_Unit.Name = "lblParmAmino_NFC_MaintRate_Unit"
        '
        'lblParmAmino_FC_MaxYield_Unit
        '
        resources.ApplyResources(Me.lblParmAmino_FC_MaxYield_Unit, "lblParmAmino_FC_MaxYield_Unit")
        Me.lblParmAmino_FC_MaxYield_Unit.Name = "lblParmAmino_FC_MaxYield_Unit"
        '
        'lblParmAmino_NFC_MaxYield_Unit
        '
        resources.ApplyResources(Me.lblParmAmino_NFC_MaxYield_Unit, "lblParmAmino_NFC_MaxYield_Unit")
        Me.lblParmAmino_NFC_MaxYield_Unit.Name = "lblParmAmino_NFC_MaxYield_Unit"
        '
        'lblParamBact_TP_BCP
        '
        resources.ApplyResources(Me.lblParamBact_TP_BCP, "lblParamBact_TP_BCP")
        Me.lblParamBact_TP_BCP.Name = "lblParamBact_TP_BCP"
        '
        'lblParamBact_NucleicAcid_BCP
        '
        resources.ApplyResources(Me.lblParamBact_NucleicAcid_BCP, "lblParamBact_NucleicAcid_BCP")
        Me.lblParamBact_NucleicAcid_BCP.Name = "lblParamBact_NucleicAcid_BCP"
        '
        'lblParamBact_BCP
        '
        resources.ApplyResources(Me.lblParamBact_BCP, "lblParamBact_BCP")
        Me.lblParamBact_BCP.Name = "lblParamBact_BCP"
        '
        'lblParamBact_fat1
        '
        resources.ApplyResources(Me.lblParamBact_fat1, "lblParamBact_fat1")
        Me.lblParamBact_fat1.Name = "lblParamBact_fat1"
        '
        'lblParamBact_CHO_A
        '
        resources.ApplyResources(Me.lblParamBact_CHO_A, "lblParamBact_CHO_A")
        Me.lblParamBact_CHO_A.Name = "lblParamBact_CHO_A"
        '
        'lblParamBact_CHO_B1
        '
        resources.ApplyResources(Me.lblParamBact_CHO_B1, "lblParamBact_CHO_B1")
        Me.lblParamBact_CHO_B1.Name = "lblParamBact_CHO_B1"
        '
        'lblParamBact_Ash
        '
        resources.ApplyResources(Me.lblParamBact_Ash, "lblParamBact_Ash")
        Me.lblParamBact_Ash.Name = "lblParamBact_Ash"
        '
        'lblParamBact_CWP_BCP
        '
        resources.ApplyResources(Me.lblParamBact_CWP_BCP, "lblParamBact_CWP_BCP")
        Me.lblParamBact_CWP_BCP.Name = "lblParamBact_CWP_BCP"
        '
        'lblParamBact_Carbohydrate1
        '
        resources.ApplyResources(Me.lblParamBact_Carbohydrate1, "lblParamBact_Carbohydrate1")
        Me.lblParamBact_Carbohydrate1.Name = "lblParamBact_Carbohydrate1"
        '
        'lblParamBact_BCP_Unit
        '
        resources.ApplyResources(Me.lblParamBact_BCP_Unit, "lblParamBact_BCP_Unit")
        Me.lblParamBact_BCP_Unit.Name = "lblParamBact_BCP_Unit"
        '
        'lblParamBact_NucleicAcid_BCP_Unit
        '
        resources.ApplyResources(Me.lblParamBact_NucleicAcid_BCP_Unit, "lblParamBact_NucleicAcid_BCP_Unit")
        Me.lblParamBact_NucleicAcid_BCP_Unit.Name = "lblParamBact_NucleicAcid_BCP_Unit"
        '
        'lblParamBact_TP_BCP_Unit
        '
        resources.ApplyResources(Me.lblParamBact_TP_BCP_Unit, "lblParamBact_TP_BCP_Unit")
        Me.lblParamBact_TP_BCP_Unit.Name = "lblParamBact_TP_BCP_Unit"
        '
        'lblParamBact_CWP_BCP_Unit
        '
        resources.ApplyResources(Me.lblParamBact_CWP_BCP_Unit, "lblParamBact_CWP_BCP_Unit")
        Me.lblParamBact_CWP_BCP_Unit.Name = "lblParamBact_CWP_BCP_Unit"
        '
        'lblParamBact_Carbohydrate1_Unit
        '
        resources.ApplyResources(Me.lblParamBact_Carbohydrate1_Unit, "lblParamBact_Carbohydrate1_Unit")
        Me.lblParamBact_Carbohydrate1_Unit.Name = "lblParamBact_Carbohydrate1_Unit"
        '
        'lblParamBact_CHO_A_Unit
        '
        resources.ApplyResources(Me.lblParamBact_CHO_A_Unit, "lblParamBact_CHO_A_Unit")
        Me.lblParamBact_CHO_A_Unit.Name = "lblParamBact_CHO_A_Unit"
        '
        'lblParamBact_CHO_B1_Unit
        '
        resources.ApplyResources(Me.lblParamBact_CHO_B1_Unit, "lblParamBact_CHO_B1_Unit")
        Me.lblParamBact_CHO_B1_Unit.Name = "lblParamBact_CHO_B1_Unit"
        '
        'lblParamBact_fat1_Unit
        '
        resources.ApplyResources(Me.lblParamBact_fat1_Unit, "lblParamBact_fat1_Unit")
        Me.lblParamBact_fat1_Unit.Name = "lblParamBact_fat1_Unit"
        '
        'lblParamBact_Ash_Unit
        '
        resources.ApplyResources(Me.lblParamBact_Ash_Unit, "lblParamBact_Ash_Unit")
        Me.lblParamBact_Ash_Unit.Name = "lblParamBact_Ash_Unit"
        '
        'lblBacteriaEdit
        '
        resources.ApplyResources(Me.lblBacteriaEdit, "lblBacteriaEdit")
        Me.lblBacteriaEdit.Name = "lblBacteriaEdit"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'dgvAminoAcids_Composition
        '
        Me.dgvAminoAcids_Composition.AllowUserToAddRows = False
        Me.dgvAminoAcids_Composition.AllowUserToDeleteRows = False
        Me.dgvAminoAcids_Composition.AllowUserToResizeColumns = False
        Me.dgvAminoAcids_Composition.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvAminoAcids_Composition, "dgvAminoAcids_Composition")
        Me.dgvAminoAcids_Composition.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAminoAcids_Composition.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.dgvAminoAcids_Composition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvAminoAcids_Composition.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvAminoAcids_Composition.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAminoAcids_Composition.GridColor = System.Drawing.Color.AliceBlue
        Me.dgvAminoAcids_Composition.Name = "dgvAminoAcids_Composition"
        Me.dgvAminoAcids_Composition.RowHeadersVisible = False
        '
        'txtAminoAcid_Composition
        '
        resources.ApplyResources(Me.txtAminoAcid_Composition, "txtAminoAcid_Composition")
        Me.txtAminoAcid_Composition.Name = "txtAminoAcid_Composition"
        '
        'txtAminoAcid_Requirements
        '
        resources.ApplyResources(Me.txtAminoAcid_Requirements, "txtAminoAcid_Requirements")
        Me.txtAminoAcid_Requirements.Name = "txtAminoAcid_Requirements"
        '
        'lblAminoEdit
        '
        resources.ApplyResources(Me.lblAminoEdit, "lblAminoEdit")
        Me.lblAminoEdit.Name = "lblAminoEdit"
        '
        'C1SplitContainer1
        '
        Me.C1SplitContainer1.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        Me.C1SplitContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        resources.ApplyResources(Me.C1SplitContainer1, "C1SplitContainer1")
        Me.C1SplitContainer1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1SplitContainer1.Name = "C1SplitContainer1"
        Me.C1SplitContainer1.Panels.Add(Me.C1SplitterPanel1)
        Me.C1SplitContainer1.Panels.Add(Me.C1SplitterPanel2)
        Me.C1SplitContainer1.ToolTipGradient = C1.Win.C1SplitContainer.ToolTipGradient.Blue
        Me.C1SplitContainer1.UseParentVisualStyle = False
        '
        'C1SplitterPanel1
        '
        Me.C1SplitterPanel1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.C1SplitterPanel1, "C1SplitterPanel1")
        Me.C1SplitterPanel1.Location = New System.Drawing.Point(0, 0)
        Me.C1SplitterPanel1.Name = "C1SplitterPanel1"
        Me.C1SplitterPanel1.Size = New System.Drawing.Size(998, 90)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.Controls.Add(Me.C1ComboBox2)
        Me.Panel2.Controls.Add(Me.RadioButton3)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'C1ComboBox2
        '
        Me.C1ComboBox2.AllowSpinLoop = False
        Me.C1ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox2.BackColor = System.Drawing.Color.White
        Me.C1ComboBox2.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox2, "C1ComboBox2")
        Me.C1ComboBox2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox2.InitialSelectedIndex = 0
        Me.C1ComboBox2.Name = "C1ComboBox2"
        Me.C1ComboBox2.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox2.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox2.TextDetached = True
        Me.C1ComboBox2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'RadioButton3
        '
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.Checked = True
        Me.RadioButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton3, resources.GetString("RadioButton3.ToolTip"))
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton2.Name = "RadioButton2"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton2, resources.GetString("RadioButton2.ToolTip"))
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton1.Name = "RadioButton1"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton1, resources.GetString("RadioButton1.ToolTip"))
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'C1SplitterPanel2
        '
        Me.C1SplitterPanel2.Controls.Add(Me.C1DockingTab1)
        resources.ApplyResources(Me.C1SplitterPanel2, "C1SplitterPanel2")
        Me.C1SplitterPanel2.Location = New System.Drawing.Point(0, 94)
        Me.C1SplitterPanel2.Name = "C1SplitterPanel2"
        Me.C1SplitterPanel2.Size = New System.Drawing.Size(998, 700)
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage4)
        resources.ApplyResources(Me.C1DockingTab1, "C1DockingTab1")
        Me.C1DockingTab1.HotTrack = True
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Padding = New System.Drawing.Point(10, 3)
        Me.C1DockingTab1.SelectedIndex = 0
        Me.C1DockingTab1.SelectedTabBold = True
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage1.Controls.Add(Me.NumericUpDown1)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox1)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox6)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox7)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox5)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox4)
        Me.C1DockingTabPage1.Controls.Add(Me.lblDecimals)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox2)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.C1DockingTabPage1, "C1DockingTabPage1")
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage1.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.ReadOnly = True
        Me.NumericUpDown1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'RadioButton5
        '
        resources.ApplyResources(Me.RadioButton5, "RadioButton5")
        Me.RadioButton5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        resources.ApplyResources(Me.RadioButton4, "RadioButton4")
        Me.RadioButton4.Checked = True
        Me.RadioButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage2.Controls.Add(Me.GroupBox12)
        Me.C1DockingTabPage2.Controls.Add(Me.GroupBox11)
        Me.C1DockingTabPage2.Controls.Add(Me.GroupBox8)
        resources.ApplyResources(Me.C1DockingTabPage2, "C1DockingTabPage2")
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage2.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage3.Controls.Add(Me.C1ComboBox8)
        Me.C1DockingTabPage3.Controls.Add(Me.C1ComboBox7)
        Me.C1DockingTabPage3.Controls.Add(Me.C1ComboBox6)
        Me.C1DockingTabPage3.Controls.Add(Me.GroupBox13)
        Me.C1DockingTabPage3.Controls.Add(Me.GroupBox14)
        Me.C1DockingTabPage3.Controls.Add(Me.lblSpecies)
        Me.C1DockingTabPage3.Controls.Add(Me.lblSex)
        Me.C1DockingTabPage3.Controls.Add(Me.lblBreedType)
        resources.ApplyResources(Me.C1DockingTabPage3, "C1DockingTabPage3")
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage3.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        '
        'C1ComboBox8
        '
        Me.C1ComboBox8.AllowSpinLoop = False
        Me.C1ComboBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox8.BackColor = System.Drawing.Color.White
        Me.C1ComboBox8.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox8, "C1ComboBox8")
        Me.C1ComboBox8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox8.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox8.InitialSelectedIndex = 0
        Me.C1ComboBox8.Name = "C1ComboBox8"
        Me.C1ComboBox8.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox8.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox8.TextDetached = True
        Me.C1ComboBox8.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1ComboBox7
        '
        Me.C1ComboBox7.AllowSpinLoop = False
        Me.C1ComboBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox7.BackColor = System.Drawing.Color.White
        Me.C1ComboBox7.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox7, "C1ComboBox7")
        Me.C1ComboBox7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox7.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox7.InitialSelectedIndex = 0
        Me.C1ComboBox7.Name = "C1ComboBox7"
        Me.C1ComboBox7.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox7.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox7.TextDetached = True
        Me.C1ComboBox7.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1ComboBox6
        '
        Me.C1ComboBox6.AllowSpinLoop = False
        Me.C1ComboBox6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox6.BackColor = System.Drawing.Color.White
        Me.C1ComboBox6.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox6, "C1ComboBox6")
        Me.C1ComboBox6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox6.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox6.InitialSelectedIndex = 0
        Me.C1ComboBox6.Name = "C1ComboBox6"
        Me.C1ComboBox6.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox6.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox6.TextDetached = True
        Me.C1ComboBox6.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1DockingTabPage4
        '
        Me.C1DockingTabPage4.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage4.Controls.Add(Me.lblStage_Age_Unit)
        Me.C1DockingTabPage4.Controls.Add(Me.C1ComboBox14)
        Me.C1DockingTabPage4.Controls.Add(Me.CheckBox4)
        Me.C1DockingTabPage4.Controls.Add(Me.GroupBox15)
        Me.C1DockingTabPage4.Controls.Add(Me.lblStage_ProductionType)
        Me.C1DockingTabPage4.Controls.Add(Me.GroupBox19)
        Me.C1DockingTabPage4.Controls.Add(Me.lblStage_Age)
        Me.C1DockingTabPage4.Controls.Add(Me.txtStageAge)
        Me.C1DockingTabPage4.Controls.Add(Me.GroupBox17)
        Me.C1DockingTabPage4.Controls.Add(Me.lblStage_DaysInStage)
        Me.C1DockingTabPage4.Controls.Add(Me.GroupBox16)
        Me.C1DockingTabPage4.Controls.Add(Me.txtStageDays)
        Me.C1DockingTabPage4.Controls.Add(Me.txtNumAnimals)
        Me.C1DockingTabPage4.Controls.Add(Me.lblStage_NumAnimals)
        Me.C1DockingTabPage4.Controls.Add(Me.GroupBox18)
        Me.C1DockingTabPage4.Controls.Add(Me.GroupBox20)
        Me.C1DockingTabPage4.Controls.Add(Me.GroupBox23)
        resources.ApplyResources(Me.C1DockingTabPage4, "C1DockingTabPage4")
        Me.C1DockingTabPage4.Name = "C1DockingTabPage4"
        Me.C1DockingTabPage4.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage4.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        '
        'lblStage_Age_Unit
        '
        resources.ApplyResources(Me.lblStage_Age_Unit, "lblStage_Age_Unit")
        Me.lblStage_Age_Unit.Name = "lblStage_Age_Unit"
        '
        'C1ComboBox14
        '
        Me.C1ComboBox14.AllowSpinLoop = False
        Me.C1ComboBox14.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox14.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox14.BackColor = System.Drawing.Color.White
        Me.C1ComboBox14.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox14, "C1ComboBox14")
        Me.C1ComboBox14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox14.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox14.InitialSelectedIndex = 0
        Me.C1ComboBox14.Name = "C1ComboBox14"
        Me.C1ComboBox14.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox14.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox14.TextDetached = True
        Me.C1ComboBox14.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.BackgroundGradient = C1.Win.C1SuperTooltip.BackgroundGradient.None
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("ni0043-32.png", CType(resources.GetObject("C1SuperTooltip1.Images"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("ni0113-32.png", CType(resources.GetObject("C1SuperTooltip1.Images1"), System.Drawing.Image)))
        Me.C1SuperTooltip1.IsBalloon = True
        Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        Me.C1SuperTooltip1.RoundedCorners = True
        '
        'frmFarm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.C1SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmFarm"
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.C1ComboBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ComboBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.C1Button4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.C1ComboBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        CType(Me.C1ComboBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ComboBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ComboBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ComboBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.C1Button3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.C1ComboBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.C1TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvAminoAcids_Composition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitContainer1.ResumeLayout(False)
        Me.C1SplitterPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.C1ComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitterPanel2.ResumeLayout(False)
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.C1DockingTabPage1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.C1DockingTabPage3.ResumeLayout(False)
        Me.C1DockingTabPage3.PerformLayout()
        CType(Me.C1ComboBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ComboBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ComboBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage4.ResumeLayout(False)
        Me.C1DockingTabPage4.PerformLayout()
        CType(Me.C1ComboBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
