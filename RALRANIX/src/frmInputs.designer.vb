Partial Class frmInputs
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputs))
        Me.spltGroup = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.txtGroup_Climate = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.grpBxGroupClimate = New System.Windows.Forms.GroupBox()
        Me.lblGroup_Panting = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbGroup_Panting = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lblGroup_Sunlight_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblMudDepth_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbGroup_HairCoat = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lblGroup_HairCoat = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_MudDepth = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_MudDepth = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblRainfallUnit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_WindSpeed = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblWindSpeedUnit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkGroup_Storm = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblGroup_Rainfall = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_Wind = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtGroup_Rainfall = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtGroup_Sunlight = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblGroup_Sunlight = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.grpBxRelHumidity = New System.Windows.Forms.GroupBox()
        Me.lblGroup_RelHumidity_Curr_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_Humid_Prev = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblGroup_RelHumidity_Prev_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_RelHumidity_Prev = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_Humid_Curr = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblGroup_RelHumidity_Curr = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.grpBxGroupTemperature = New System.Windows.Forms.GroupBox()
        Me.lblGroup_TempNight_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_Temp_Curr = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblGroup_TempCurr_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_Temp_Prev = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblGroup_TempPrev_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_TempPrev = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_TempCurr = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_Temp_Night = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblGroup_TempNight = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblGroup_BodyPosChanges_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_TimeStanding_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.btnTableView = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblGroup_Physical_Activity = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_PhysicalActivityDesc = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbPhysicalActivity = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lblGroup_VerticalDistanceWalked_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_BodyPosChanges = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_Time_Standing = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtGroup_Body_Postn_Changes = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblGroup_HorzDistanceWalked_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_VerticalDistanceWalked = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblGroup_HorzDistanceWalked = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_Walk_Horz = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblGroup_TimeStanding = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGroup_Walk_Vert = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.tabFarm = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navEnvironment = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.tabEnvironSettings = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.grpBxFarmSettings_Language = New System.Windows.Forms.GroupBox()
        Me.btnSetLanguage = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbLanguage = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.grpBxFarmSettings_Notes = New System.Windows.Forms.GroupBox()
        Me.txtSetnNotes = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.grpBxFarmSettings_Energy = New System.Windows.Forms.GroupBox()
        Me.rdSetnJoules = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdSetnCalories = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.grpBxFarmSettings_Ration = New System.Windows.Forms.GroupBox()
        Me.rdSetnAsFed = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdSetnDryMatter = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.grpBxFarm_Details = New System.Windows.Forms.GroupBox()
        Me.lblFarmSettings_Ration = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblFarmName = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblFarmSettings_Org = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblFarmSettings_Responsible = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSetnRationName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtSetnFarmName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtSetnOrgn = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtSetnResponsible = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.grpBxFarmSettings_Solution = New System.Windows.Forms.GroupBox()
        Me.rdSetnLevel_3 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdSetnLevel_2 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdSetnLevel_1 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdSetnLevel_0 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.grpBxFarmSettings_Unit = New System.Windows.Forms.GroupBox()
        Me.rdSetnEnglish = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdSetnMetric = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.tabEnvironParams = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.frmNavBacteria = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.pnlBacteria = New System.Windows.Forms.Panel()
        Me.grpBxFarmParm_Other = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBCPY_L1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBTPID_L1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBTP_L1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblBacteriaEdit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.btnBacteriaEdit = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnBacteriaDefault = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.grpBxFarmParm_Composition = New System.Windows.Forms.GroupBox()
        Me.lblParamBact_ID = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBactDigest_Ash = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactDigest_CarboB1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactDigest_CW = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblParamBact_Ash_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_fat1_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_CHO_B1_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_CHO_A_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_Carbohydrate1_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_CWP_BCP_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_TP_BCP_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_NucleicAcid_BCP_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBactDigest_CarboA = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblParamBact_BCP_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBactDigest_Fat = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactComp_CHO_B1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactDigest_Nuc = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactComp_BCP = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactDigest_TP = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblParamBact_Carbohydrate1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBactComp_CHO = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblParamBact_CWP_BCP = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBactComp_CHO_A = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblParamBact_Ash = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_CHO_B1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBactComp_BCP_Nuc = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblParamBact_CHO_A = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_fat1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBactComp_BCP_TP = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactComp_Ash = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactComp_BCP_CWP = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactComp_Fat = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblParamBact_BCP = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_NucleicAcid_BCP = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParamBact_TP_BCP = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.grpBxFarmParm_Growth = New System.Windows.Forms.GroupBox()
        Me.lblParmAmino_NFC_MaxYield_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParmAmino_FC_MaxYield_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParmAmino_NFC_MaintRate_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParmAmino_FC_MaintRateUnit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParmAmino_NFC_MaxYield = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParmAmino_FC_MaxYield = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParmAmino_NFC_MaintRate = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblParmAmino_FC_MaintRate = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBactGrowthMaxYield_NFC = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactGrowthMaxYield_FC = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactOtherPepUp = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactGrowthMaint_NFC = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBactGrowthMaint_FC = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonPanel2 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.pnlAmino = New System.Windows.Forms.Panel()
        Me.btnAminoDefault = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnAminoEdit = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblAminoEdit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAminoAcid_Requirements = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAminoAcid_Composition = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.dgvAminoAcids_Composition = New System.Windows.Forms.DataGridView()
        Me.KryptonPanel3 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.tabGroup = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.tabAnimals = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonPanel5 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.pnlAnimalDesc = New System.Windows.Forms.Panel()
        Me.grpBxAnimalChar = New System.Windows.Forms.GroupBox()
        Me.chkBxGoatIndigenous = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblCleanWoolProduceUnit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblWoolDepthUnit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblHairDepthUnit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblSpeciesDescValue = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCleanWoolProduce = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtWoolDepth = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtHairDepth = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmbHideType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lblSpeciesDesc = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblCleanWoolProduce = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblWoolDepth = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblHairDepth = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblHide = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.grpBreedSystem = New System.Windows.Forms.GroupBox()
        Me.btnBreedTableView = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbBreedSystem = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbBreed3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbBreed2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbBreed1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lbBreed3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lbBreed2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lbBreed1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbBreedType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbSpeciesSex = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lblBreedType = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblSex = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbSpecies = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.lblSpecies = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.tabStage = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonPanel4 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonSplitContainer2 = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.grpBx_StageOption = New System.Windows.Forms.GroupBox()
        Me.rdBW_BCS_Period = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdBW_BCS_Mean = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkIonophores = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbProductionType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.grpCondtlScore = New System.Windows.Forms.GroupBox()
        Me.txtBCSFinal = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_BCS_Final = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBCSInitial = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_BCS_Initial = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.rdCondScoreOpt_0_5 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdCondScoreOpt_1_5 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdCondScoreOpt_1_9 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.txtBCSMean = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_BCS_Mean = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.grpBxStage_BodyWt = New System.Windows.Forms.GroupBox()
        Me.lblStage_BodyWt_Final = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.rdBodyWtType_Full = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.lblStage_BodyWt_Initial = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.rdBodyWtType_Shrunk = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.txtBodyWtFinal = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.rdBodyWtType_Empty = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.txtBodyWtMature = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBodyWtInitial = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_BodyWt_Mean = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBodyWtMean = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_BodyWt_Mature = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtNumAnimals = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_NumAnimals = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtStageDays = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_DaysInStage = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtStageAge = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_Age = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblStage_ProductionType = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpGradingSystem = New System.Windows.Forms.GroupBox()
        Me.lblSRW_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblSRW = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtGradeOtherSRW = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.rdGradeOther = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdGradeSmall = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdGradeSlight = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdGradeTraces = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdGradeDevoid = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.grpPregnancy = New System.Windows.Forms.GroupBox()
        Me.lblFirstCalvingAge_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblCalvingInterval_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblDaysPregnant_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCalvingFirstAge = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_FirstCalvingAge = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDaysPregn = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBirthWt = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblDaysPregnant = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblStage_CalvingBirthWt_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblStage_CalvingInterval = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCalvingInterval = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_CalvingBirthWt = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.grpLactation = New System.Windows.Forms.GroupBox()
        Me.lblStage_MilkProtein_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblStage_MilkFat_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.grpBxMilkProtein_Type = New System.Windows.Forms.GroupBox()
        Me.rdMilkProtein_Crude = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdMilkProtein_True = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.txtMilkProtein = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtLactNum = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtMilkFat = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_MilkProtein = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDaysMilk = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblStage_MilkFat = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMilkProduction = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblMilkProduction_Unit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblLactatingNum = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.grpRelMilk = New System.Windows.Forms.GroupBox()
        Me.rdStageMilk_10 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdStageMilk_9 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdStageMilk_8 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdStageMilk_7 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdStageMilk_6 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdStageMilk_5 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdStageMilk_4 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdStageMilk_3 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdStageMilk_2 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdStageMilk_1 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.lblDaysMilk = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblStage_MilkProduction = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.spltGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltGroup.Panel1.SuspendLayout()
        Me.spltGroup.Panel2.SuspendLayout()
        Me.spltGroup.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.grpBxGroupClimate.SuspendLayout()
        CType(Me.cmbGroup_Panting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbGroup_HairCoat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBxRelHumidity.SuspendLayout()
        Me.grpBxGroupTemperature.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.cmbPhysicalActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.tabFarm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFarm.SuspendLayout()
        CType(Me.navEnvironment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navEnvironment.SuspendLayout()
        CType(Me.tabEnvironSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEnvironSettings.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.grpBxFarmSettings_Language.SuspendLayout()
        CType(Me.cmbLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBxFarmSettings_Notes.SuspendLayout()
        Me.grpBxFarmSettings_Energy.SuspendLayout()
        Me.grpBxFarmSettings_Ration.SuspendLayout()
        Me.grpBxFarm_Details.SuspendLayout()
        Me.grpBxFarmSettings_Solution.SuspendLayout()
        Me.grpBxFarmSettings_Unit.SuspendLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabEnvironParams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEnvironParams.SuspendLayout()
        CType(Me.frmNavBacteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmNavBacteria.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        Me.pnlBacteria.SuspendLayout()
        Me.grpBxFarmParm_Other.SuspendLayout()
        Me.grpBxFarmParm_Composition.SuspendLayout()
        Me.grpBxFarmParm_Growth.SuspendLayout()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        Me.pnlAmino.SuspendLayout()
        CType(Me.dgvAminoAcids_Composition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGroup.SuspendLayout()
        CType(Me.tabAnimals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAnimals.SuspendLayout()
        CType(Me.KryptonPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel5.SuspendLayout()
        Me.pnlAnimalDesc.SuspendLayout()
        Me.grpBxAnimalChar.SuspendLayout()
        CType(Me.cmbHideType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBreedSystem.SuspendLayout()
        CType(Me.cmbBreedSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBreed3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBreed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBreed1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBreedType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSpeciesSex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabStage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStage.SuspendLayout()
        CType(Me.KryptonPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel4.SuspendLayout()
        CType(Me.KryptonSplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonSplitContainer2.Panel1.SuspendLayout()
        Me.KryptonSplitContainer2.Panel2.SuspendLayout()
        Me.KryptonSplitContainer2.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.grpBx_StageOption.SuspendLayout()
        CType(Me.cmbProductionType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCondtlScore.SuspendLayout()
        Me.grpBxStage_BodyWt.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpGradingSystem.SuspendLayout()
        Me.grpPregnancy.SuspendLayout()
        Me.grpLactation.SuspendLayout()
        Me.grpBxMilkProtein_Type.SuspendLayout()
        Me.grpRelMilk.SuspendLayout()
        Me.SuspendLayout()
        '
        'spltGroup
        '
        Me.spltGroup.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.spltGroup, "spltGroup")
        Me.spltGroup.Name = "spltGroup"
        '
        'spltGroup.Panel1
        '
        Me.spltGroup.Panel1.Controls.Add(Me.Panel10)
        '
        'spltGroup.Panel2
        '
        Me.spltGroup.Panel2.Controls.Add(Me.Panel4)
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.txtGroup_Climate)
        Me.Panel10.Controls.Add(Me.grpBxGroupClimate)
        Me.Panel10.Controls.Add(Me.grpBxRelHumidity)
        Me.Panel10.Controls.Add(Me.grpBxGroupTemperature)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'txtGroup_Climate
        '
        Me.txtGroup_Climate.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        resources.ApplyResources(Me.txtGroup_Climate, "txtGroup_Climate")
        Me.txtGroup_Climate.Name = "txtGroup_Climate"
        Me.txtGroup_Climate.Values.Text = resources.GetString("txtGroup_Climate.Values.Text")
        '
        'grpBxGroupClimate
        '
        Me.grpBxGroupClimate.Controls.Add(Me.lblGroup_Panting)
        Me.grpBxGroupClimate.Controls.Add(Me.cmbGroup_Panting)
        Me.grpBxGroupClimate.Controls.Add(Me.lblGroup_Sunlight_Unit)
        Me.grpBxGroupClimate.Controls.Add(Me.lblMudDepth_Unit)
        Me.grpBxGroupClimate.Controls.Add(Me.cmbGroup_HairCoat)
        Me.grpBxGroupClimate.Controls.Add(Me.lblGroup_HairCoat)
        Me.grpBxGroupClimate.Controls.Add(Me.lblGroup_MudDepth)
        Me.grpBxGroupClimate.Controls.Add(Me.txtGroup_MudDepth)
        Me.grpBxGroupClimate.Controls.Add(Me.lblRainfallUnit)
        Me.grpBxGroupClimate.Controls.Add(Me.lblGroup_WindSpeed)
        Me.grpBxGroupClimate.Controls.Add(Me.lblWindSpeedUnit)
        Me.grpBxGroupClimate.Controls.Add(Me.chkGroup_Storm)
        Me.grpBxGroupClimate.Controls.Add(Me.lblGroup_Rainfall)
        Me.grpBxGroupClimate.Controls.Add(Me.txtGroup_Wind)
        Me.grpBxGroupClimate.Controls.Add(Me.txtGroup_Rainfall)
        Me.grpBxGroupClimate.Controls.Add(Me.txtGroup_Sunlight)
        Me.grpBxGroupClimate.Controls.Add(Me.lblGroup_Sunlight)
        resources.ApplyResources(Me.grpBxGroupClimate, "grpBxGroupClimate")
        Me.grpBxGroupClimate.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxGroupClimate.Name = "grpBxGroupClimate"
        Me.grpBxGroupClimate.TabStop = False
        '
        'lblGroup_Panting
        '
        resources.ApplyResources(Me.lblGroup_Panting, "lblGroup_Panting")
        Me.lblGroup_Panting.Name = "lblGroup_Panting"
        Me.lblGroup_Panting.Values.Text = resources.GetString("lblGroup_Panting.Values.Text")
        '
        'cmbGroup_Panting
        '
        Me.cmbGroup_Panting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup_Panting.DropDownWidth = 197
        resources.ApplyResources(Me.cmbGroup_Panting, "cmbGroup_Panting")
        Me.cmbGroup_Panting.Name = "cmbGroup_Panting"
        '
        'lblGroup_Sunlight_Unit
        '
        resources.ApplyResources(Me.lblGroup_Sunlight_Unit, "lblGroup_Sunlight_Unit")
        Me.lblGroup_Sunlight_Unit.Name = "lblGroup_Sunlight_Unit"
        Me.lblGroup_Sunlight_Unit.Values.Text = resources.GetString("lblGroup_Sunlight_Unit.Values.Text")
        '
        'lblMudDepth_Unit
        '
        resources.ApplyResources(Me.lblMudDepth_Unit, "lblMudDepth_Unit")
        Me.lblMudDepth_Unit.Name = "lblMudDepth_Unit"
        Me.lblMudDepth_Unit.Values.Text = resources.GetString("lblMudDepth_Unit.Values.Text")
        '
        'cmbGroup_HairCoat
        '
        Me.cmbGroup_HairCoat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup_HairCoat.DropDownWidth = 197
        resources.ApplyResources(Me.cmbGroup_HairCoat, "cmbGroup_HairCoat")
        Me.cmbGroup_HairCoat.Name = "cmbGroup_HairCoat"
        '
        'lblGroup_HairCoat
        '
        resources.ApplyResources(Me.lblGroup_HairCoat, "lblGroup_HairCoat")
        Me.lblGroup_HairCoat.Name = "lblGroup_HairCoat"
        Me.lblGroup_HairCoat.Values.Text = resources.GetString("lblGroup_HairCoat.Values.Text")
        '
        'lblGroup_MudDepth
        '
        resources.ApplyResources(Me.lblGroup_MudDepth, "lblGroup_MudDepth")
        Me.lblGroup_MudDepth.Name = "lblGroup_MudDepth"
        Me.lblGroup_MudDepth.Values.Text = resources.GetString("lblGroup_MudDepth.Values.Text")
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
        Me.lblRainfallUnit.Values.Text = resources.GetString("lblRainfallUnit.Values.Text")
        '
        'lblGroup_WindSpeed
        '
        resources.ApplyResources(Me.lblGroup_WindSpeed, "lblGroup_WindSpeed")
        Me.lblGroup_WindSpeed.Name = "lblGroup_WindSpeed"
        Me.lblGroup_WindSpeed.Values.Text = resources.GetString("lblGroup_WindSpeed.Values.Text")
        '
        'lblWindSpeedUnit
        '
        resources.ApplyResources(Me.lblWindSpeedUnit, "lblWindSpeedUnit")
        Me.lblWindSpeedUnit.Name = "lblWindSpeedUnit"
        Me.lblWindSpeedUnit.Values.Text = resources.GetString("lblWindSpeedUnit.Values.Text")
        '
        'chkGroup_Storm
        '
        resources.ApplyResources(Me.chkGroup_Storm, "chkGroup_Storm")
        Me.chkGroup_Storm.Name = "chkGroup_Storm"
        Me.chkGroup_Storm.Values.Text = resources.GetString("chkGroup_Storm.Values.Text")
        '
        'lblGroup_Rainfall
        '
        resources.ApplyResources(Me.lblGroup_Rainfall, "lblGroup_Rainfall")
        Me.lblGroup_Rainfall.Name = "lblGroup_Rainfall"
        Me.lblGroup_Rainfall.Values.Text = resources.GetString("lblGroup_Rainfall.Values.Text")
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
        Me.lblGroup_Sunlight.Values.Text = resources.GetString("lblGroup_Sunlight.Values.Text")
        '
        'grpBxRelHumidity
        '
        Me.grpBxRelHumidity.Controls.Add(Me.lblGroup_RelHumidity_Curr_Unit)
        Me.grpBxRelHumidity.Controls.Add(Me.txtGroup_Humid_Prev)
        Me.grpBxRelHumidity.Controls.Add(Me.lblGroup_RelHumidity_Prev_Unit)
        Me.grpBxRelHumidity.Controls.Add(Me.lblGroup_RelHumidity_Prev)
        Me.grpBxRelHumidity.Controls.Add(Me.txtGroup_Humid_Curr)
        Me.grpBxRelHumidity.Controls.Add(Me.lblGroup_RelHumidity_Curr)
        resources.ApplyResources(Me.grpBxRelHumidity, "grpBxRelHumidity")
        Me.grpBxRelHumidity.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxRelHumidity.Name = "grpBxRelHumidity"
        Me.grpBxRelHumidity.TabStop = False
        '
        'lblGroup_RelHumidity_Curr_Unit
        '
        resources.ApplyResources(Me.lblGroup_RelHumidity_Curr_Unit, "lblGroup_RelHumidity_Curr_Unit")
        Me.lblGroup_RelHumidity_Curr_Unit.Name = "lblGroup_RelHumidity_Curr_Unit"
        Me.lblGroup_RelHumidity_Curr_Unit.Values.Text = resources.GetString("lblGroup_RelHumidity_Curr_Unit.Values.Text")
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
        Me.lblGroup_RelHumidity_Prev_Unit.Values.Text = resources.GetString("lblGroup_RelHumidity_Prev_Unit.Values.Text")
        '
        'lblGroup_RelHumidity_Prev
        '
        resources.ApplyResources(Me.lblGroup_RelHumidity_Prev, "lblGroup_RelHumidity_Prev")
        Me.lblGroup_RelHumidity_Prev.Name = "lblGroup_RelHumidity_Prev"
        Me.lblGroup_RelHumidity_Prev.Values.Text = resources.GetString("lblGroup_RelHumidity_Prev.Values.Text")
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
        Me.lblGroup_RelHumidity_Curr.Values.Text = resources.GetString("lblGroup_RelHumidity_Curr.Values.Text")
        '
        'grpBxGroupTemperature
        '
        Me.grpBxGroupTemperature.Controls.Add(Me.lblGroup_TempNight_Unit)
        Me.grpBxGroupTemperature.Controls.Add(Me.txtGroup_Temp_Curr)
        Me.grpBxGroupTemperature.Controls.Add(Me.lblGroup_TempCurr_Unit)
        Me.grpBxGroupTemperature.Controls.Add(Me.txtGroup_Temp_Prev)
        Me.grpBxGroupTemperature.Controls.Add(Me.lblGroup_TempPrev_Unit)
        Me.grpBxGroupTemperature.Controls.Add(Me.lblGroup_TempPrev)
        Me.grpBxGroupTemperature.Controls.Add(Me.lblGroup_TempCurr)
        Me.grpBxGroupTemperature.Controls.Add(Me.txtGroup_Temp_Night)
        Me.grpBxGroupTemperature.Controls.Add(Me.lblGroup_TempNight)
        resources.ApplyResources(Me.grpBxGroupTemperature, "grpBxGroupTemperature")
        Me.grpBxGroupTemperature.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxGroupTemperature.Name = "grpBxGroupTemperature"
        Me.grpBxGroupTemperature.TabStop = False
        '
        'lblGroup_TempNight_Unit
        '
        resources.ApplyResources(Me.lblGroup_TempNight_Unit, "lblGroup_TempNight_Unit")
        Me.lblGroup_TempNight_Unit.Name = "lblGroup_TempNight_Unit"
        Me.lblGroup_TempNight_Unit.Values.Text = resources.GetString("lblGroup_TempNight_Unit.Values.Text")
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
        Me.lblGroup_TempCurr_Unit.Values.Text = resources.GetString("lblGroup_TempCurr_Unit.Values.Text")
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
        Me.lblGroup_TempPrev_Unit.Values.Text = resources.GetString("lblGroup_TempPrev_Unit.Values.Text")
        '
        'lblGroup_TempPrev
        '
        resources.ApplyResources(Me.lblGroup_TempPrev, "lblGroup_TempPrev")
        Me.lblGroup_TempPrev.Name = "lblGroup_TempPrev"
        Me.lblGroup_TempPrev.Values.Text = resources.GetString("lblGroup_TempPrev.Values.Text")
        '
        'lblGroup_TempCurr
        '
        resources.ApplyResources(Me.lblGroup_TempCurr, "lblGroup_TempCurr")
        Me.lblGroup_TempCurr.Name = "lblGroup_TempCurr"
        Me.lblGroup_TempCurr.Values.Text = resources.GetString("lblGroup_TempCurr.Values.Text")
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
        Me.lblGroup_TempNight.Values.Text = resources.GetString("lblGroup_TempNight.Values.Text")
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.lblGroup_BodyPosChanges_Unit)
        Me.Panel4.Controls.Add(Me.lblGroup_TimeStanding_Unit)
        Me.Panel4.Controls.Add(Me.btnTableView)
        Me.Panel4.Controls.Add(Me.lblGroup_Physical_Activity)
        Me.Panel4.Controls.Add(Me.lblGroup_PhysicalActivityDesc)
        Me.Panel4.Controls.Add(Me.cmbPhysicalActivity)
        Me.Panel4.Controls.Add(Me.lblGroup_VerticalDistanceWalked_Unit)
        Me.Panel4.Controls.Add(Me.lblGroup_BodyPosChanges)
        Me.Panel4.Controls.Add(Me.txtGroup_Time_Standing)
        Me.Panel4.Controls.Add(Me.txtGroup_Body_Postn_Changes)
        Me.Panel4.Controls.Add(Me.lblGroup_HorzDistanceWalked_Unit)
        Me.Panel4.Controls.Add(Me.lblGroup_VerticalDistanceWalked)
        Me.Panel4.Controls.Add(Me.lblGroup_HorzDistanceWalked)
        Me.Panel4.Controls.Add(Me.txtGroup_Walk_Horz)
        Me.Panel4.Controls.Add(Me.lblGroup_TimeStanding)
        Me.Panel4.Controls.Add(Me.txtGroup_Walk_Vert)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'lblGroup_BodyPosChanges_Unit
        '
        resources.ApplyResources(Me.lblGroup_BodyPosChanges_Unit, "lblGroup_BodyPosChanges_Unit")
        Me.lblGroup_BodyPosChanges_Unit.Name = "lblGroup_BodyPosChanges_Unit"
        Me.lblGroup_BodyPosChanges_Unit.Values.Text = resources.GetString("lblGroup_BodyPosChanges_Unit.Values.Text")
        '
        'lblGroup_TimeStanding_Unit
        '
        resources.ApplyResources(Me.lblGroup_TimeStanding_Unit, "lblGroup_TimeStanding_Unit")
        Me.lblGroup_TimeStanding_Unit.Name = "lblGroup_TimeStanding_Unit"
        Me.lblGroup_TimeStanding_Unit.Values.Text = resources.GetString("lblGroup_TimeStanding_Unit.Values.Text")
        '
        'btnTableView
        '
        resources.ApplyResources(Me.btnTableView, "btnTableView")
        Me.btnTableView.Name = "btnTableView"
        Me.btnTableView.Values.Text = resources.GetString("btnTableView.Values.Text")
        '
        'lblGroup_Physical_Activity
        '
        Me.lblGroup_Physical_Activity.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        resources.ApplyResources(Me.lblGroup_Physical_Activity, "lblGroup_Physical_Activity")
        Me.lblGroup_Physical_Activity.Name = "lblGroup_Physical_Activity"
        Me.lblGroup_Physical_Activity.Values.Text = resources.GetString("lblGroup_Physical_Activity.Values.Text")
        '
        'lblGroup_PhysicalActivityDesc
        '
        resources.ApplyResources(Me.lblGroup_PhysicalActivityDesc, "lblGroup_PhysicalActivityDesc")
        Me.lblGroup_PhysicalActivityDesc.Name = "lblGroup_PhysicalActivityDesc"
        Me.lblGroup_PhysicalActivityDesc.Values.Text = resources.GetString("lblGroup_PhysicalActivityDesc.Values.Text")
        '
        'cmbPhysicalActivity
        '
        Me.cmbPhysicalActivity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhysicalActivity.DropDownWidth = 197
        resources.ApplyResources(Me.cmbPhysicalActivity, "cmbPhysicalActivity")
        Me.cmbPhysicalActivity.Name = "cmbPhysicalActivity"
        '
        'lblGroup_VerticalDistanceWalked_Unit
        '
        resources.ApplyResources(Me.lblGroup_VerticalDistanceWalked_Unit, "lblGroup_VerticalDistanceWalked_Unit")
        Me.lblGroup_VerticalDistanceWalked_Unit.Name = "lblGroup_VerticalDistanceWalked_Unit"
        Me.lblGroup_VerticalDistanceWalked_Unit.Values.Text = resources.GetString("lblGroup_VerticalDistanceWalked_Unit.Values.Text")
        '
        'lblGroup_BodyPosChanges
        '
        resources.ApplyResources(Me.lblGroup_BodyPosChanges, "lblGroup_BodyPosChanges")
        Me.lblGroup_BodyPosChanges.Name = "lblGroup_BodyPosChanges"
        Me.lblGroup_BodyPosChanges.Values.Text = resources.GetString("lblGroup_BodyPosChanges.Values.Text")
        '
        'txtGroup_Time_Standing
        '
        resources.ApplyResources(Me.txtGroup_Time_Standing, "txtGroup_Time_Standing")
        Me.txtGroup_Time_Standing.Name = "txtGroup_Time_Standing"
        '
        'txtGroup_Body_Postn_Changes
        '
        resources.ApplyResources(Me.txtGroup_Body_Postn_Changes, "txtGroup_Body_Postn_Changes")
        Me.txtGroup_Body_Postn_Changes.Name = "txtGroup_Body_Postn_Changes"
        '
        'lblGroup_HorzDistanceWalked_Unit
        '
        resources.ApplyResources(Me.lblGroup_HorzDistanceWalked_Unit, "lblGroup_HorzDistanceWalked_Unit")
        Me.lblGroup_HorzDistanceWalked_Unit.Name = "lblGroup_HorzDistanceWalked_Unit"
        Me.lblGroup_HorzDistanceWalked_Unit.Values.Text = resources.GetString("lblGroup_HorzDistanceWalked_Unit.Values.Text")
        '
        'lblGroup_VerticalDistanceWalked
        '
        resources.ApplyResources(Me.lblGroup_VerticalDistanceWalked, "lblGroup_VerticalDistanceWalked")
        Me.lblGroup_VerticalDistanceWalked.Name = "lblGroup_VerticalDistanceWalked"
        Me.lblGroup_VerticalDistanceWalked.Values.Text = resources.GetString("lblGroup_VerticalDistanceWalked.Values.Text")
        '
        'lblGroup_HorzDistanceWalked
        '
        resources.ApplyResources(Me.lblGroup_HorzDistanceWalked, "lblGroup_HorzDistanceWalked")
        Me.lblGroup_HorzDistanceWalked.Name = "lblGroup_HorzDistanceWalked"
        Me.lblGroup_HorzDistanceWalked.Values.Text = resources.GetString("lblGroup_HorzDistanceWalked.Values.Text")
        '
        'txtGroup_Walk_Horz
        '
        resources.ApplyResources(Me.txtGroup_Walk_Horz, "txtGroup_Walk_Horz")
        Me.txtGroup_Walk_Horz.Name = "txtGroup_Walk_Horz"
        '
        'lblGroup_TimeStanding
        '
        resources.ApplyResources(Me.lblGroup_TimeStanding, "lblGroup_TimeStanding")
        Me.lblGroup_TimeStanding.Name = "lblGroup_TimeStanding"
        Me.lblGroup_TimeStanding.Values.Text = resources.GetString("lblGroup_TimeStanding.Values.Text")
        '
        'txtGroup_Walk_Vert
        '
        resources.ApplyResources(Me.txtGroup_Walk_Vert, "txtGroup_Walk_Vert")
        Me.txtGroup_Walk_Vert.Name = "txtGroup_Walk_Vert"
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        resources.ApplyResources(Me.navMain, "navMain")
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.tabFarm, Me.tabGroup, Me.tabAnimals, Me.tabStage})
        Me.navMain.SelectedIndex = 0
        '
        'tabFarm
        '
        Me.tabFarm.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabFarm.Controls.Add(Me.navEnvironment)
        Me.tabFarm.Flags = 65535
        Me.tabFarm.LastVisibleSet = True
        Me.tabFarm.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabFarm.Name = "tabFarm"
        resources.ApplyResources(Me.tabFarm, "tabFarm")
        Me.tabFarm.UniqueName = "256541D927744D03256541D927744D03"
        '
        'navEnvironment
        '
        Me.navEnvironment.AllowPageReorder = False
        Me.navEnvironment.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        resources.ApplyResources(Me.navEnvironment, "navEnvironment")
        Me.navEnvironment.Name = "navEnvironment"
        Me.navEnvironment.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.tabEnvironSettings, Me.tabEnvironParams})
        Me.navEnvironment.SelectedIndex = 1
        '
        'tabEnvironSettings
        '
        Me.tabEnvironSettings.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabEnvironSettings.Controls.Add(Me.Panel9)
        Me.tabEnvironSettings.Controls.Add(Me.KryptonPanel1)
        Me.tabEnvironSettings.Flags = 65280
        Me.tabEnvironSettings.LastVisibleSet = True
        Me.tabEnvironSettings.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabEnvironSettings.Name = "tabEnvironSettings"
        resources.ApplyResources(Me.tabEnvironSettings, "tabEnvironSettings")
        Me.tabEnvironSettings.UniqueName = "BE6BD3BEC845410ABE6BD3BEC845410A"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.grpBxFarmSettings_Language)
        Me.Panel9.Controls.Add(Me.grpBxFarmSettings_Notes)
        Me.Panel9.Controls.Add(Me.grpBxFarmSettings_Energy)
        Me.Panel9.Controls.Add(Me.grpBxFarmSettings_Ration)
        Me.Panel9.Controls.Add(Me.grpBxFarm_Details)
        Me.Panel9.Controls.Add(Me.grpBxFarmSettings_Solution)
        Me.Panel9.Controls.Add(Me.grpBxFarmSettings_Unit)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'grpBxFarmSettings_Language
        '
        Me.grpBxFarmSettings_Language.Controls.Add(Me.btnSetLanguage)
        Me.grpBxFarmSettings_Language.Controls.Add(Me.cmbLanguage)
        resources.ApplyResources(Me.grpBxFarmSettings_Language, "grpBxFarmSettings_Language")
        Me.grpBxFarmSettings_Language.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmSettings_Language.Name = "grpBxFarmSettings_Language"
        Me.grpBxFarmSettings_Language.TabStop = False
        '
        'btnSetLanguage
        '
        resources.ApplyResources(Me.btnSetLanguage, "btnSetLanguage")
        Me.btnSetLanguage.Name = "btnSetLanguage"
        Me.btnSetLanguage.Values.Image = CType(resources.GetObject("btnSetLanguage.Values.Image"), System.Drawing.Image)
        Me.btnSetLanguage.Values.Text = resources.GetString("btnSetLanguage.Values.Text")
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.DropDownWidth = 162
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.ToolTip1.SetToolTip(Me.cmbLanguage, resources.GetString("cmbLanguage.ToolTip"))
        '
        'grpBxFarmSettings_Notes
        '
        Me.grpBxFarmSettings_Notes.Controls.Add(Me.txtSetnNotes)
        resources.ApplyResources(Me.grpBxFarmSettings_Notes, "grpBxFarmSettings_Notes")
        Me.grpBxFarmSettings_Notes.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmSettings_Notes.Name = "grpBxFarmSettings_Notes"
        Me.grpBxFarmSettings_Notes.TabStop = False
        '
        'txtSetnNotes
        '
        resources.ApplyResources(Me.txtSetnNotes, "txtSetnNotes")
        Me.txtSetnNotes.Name = "txtSetnNotes"
        Me.ToolTip1.SetToolTip(Me.txtSetnNotes, resources.GetString("txtSetnNotes.ToolTip"))
        '
        'grpBxFarmSettings_Energy
        '
        Me.grpBxFarmSettings_Energy.Controls.Add(Me.rdSetnJoules)
        Me.grpBxFarmSettings_Energy.Controls.Add(Me.rdSetnCalories)
        resources.ApplyResources(Me.grpBxFarmSettings_Energy, "grpBxFarmSettings_Energy")
        Me.grpBxFarmSettings_Energy.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmSettings_Energy.Name = "grpBxFarmSettings_Energy"
        Me.grpBxFarmSettings_Energy.TabStop = False
        '
        'rdSetnJoules
        '
        resources.ApplyResources(Me.rdSetnJoules, "rdSetnJoules")
        Me.rdSetnJoules.Name = "rdSetnJoules"
        Me.ToolTip1.SetToolTip(Me.rdSetnJoules, resources.GetString("rdSetnJoules.ToolTip"))
        Me.rdSetnJoules.Values.Text = resources.GetString("rdSetnJoules.Values.Text")
        '
        'rdSetnCalories
        '
        resources.ApplyResources(Me.rdSetnCalories, "rdSetnCalories")
        Me.rdSetnCalories.Name = "rdSetnCalories"
        Me.ToolTip1.SetToolTip(Me.rdSetnCalories, resources.GetString("rdSetnCalories.ToolTip"))
        Me.rdSetnCalories.Values.Text = resources.GetString("rdSetnCalories.Values.Text")
        '
        'grpBxFarmSettings_Ration
        '
        Me.grpBxFarmSettings_Ration.Controls.Add(Me.rdSetnAsFed)
        Me.grpBxFarmSettings_Ration.Controls.Add(Me.rdSetnDryMatter)
        resources.ApplyResources(Me.grpBxFarmSettings_Ration, "grpBxFarmSettings_Ration")
        Me.grpBxFarmSettings_Ration.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmSettings_Ration.Name = "grpBxFarmSettings_Ration"
        Me.grpBxFarmSettings_Ration.TabStop = False
        '
        'rdSetnAsFed
        '
        resources.ApplyResources(Me.rdSetnAsFed, "rdSetnAsFed")
        Me.rdSetnAsFed.Name = "rdSetnAsFed"
        Me.ToolTip1.SetToolTip(Me.rdSetnAsFed, resources.GetString("rdSetnAsFed.ToolTip"))
        Me.rdSetnAsFed.Values.Text = resources.GetString("rdSetnAsFed.Values.Text")
        '
        'rdSetnDryMatter
        '
        resources.ApplyResources(Me.rdSetnDryMatter, "rdSetnDryMatter")
        Me.rdSetnDryMatter.Name = "rdSetnDryMatter"
        Me.ToolTip1.SetToolTip(Me.rdSetnDryMatter, resources.GetString("rdSetnDryMatter.ToolTip"))
        Me.rdSetnDryMatter.Values.Text = resources.GetString("rdSetnDryMatter.Values.Text")
        '
        'grpBxFarm_Details
        '
        Me.grpBxFarm_Details.Controls.Add(Me.lblFarmSettings_Ration)
        Me.grpBxFarm_Details.Controls.Add(Me.lblFarmName)
        Me.grpBxFarm_Details.Controls.Add(Me.lblFarmSettings_Org)
        Me.grpBxFarm_Details.Controls.Add(Me.lblFarmSettings_Responsible)
        Me.grpBxFarm_Details.Controls.Add(Me.txtSetnRationName)
        Me.grpBxFarm_Details.Controls.Add(Me.txtSetnFarmName)
        Me.grpBxFarm_Details.Controls.Add(Me.txtSetnOrgn)
        Me.grpBxFarm_Details.Controls.Add(Me.txtSetnResponsible)
        resources.ApplyResources(Me.grpBxFarm_Details, "grpBxFarm_Details")
        Me.grpBxFarm_Details.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarm_Details.Name = "grpBxFarm_Details"
        Me.grpBxFarm_Details.TabStop = False
        '
        'lblFarmSettings_Ration
        '
        resources.ApplyResources(Me.lblFarmSettings_Ration, "lblFarmSettings_Ration")
        Me.lblFarmSettings_Ration.Name = "lblFarmSettings_Ration"
        Me.lblFarmSettings_Ration.Values.Text = resources.GetString("lblFarmSettings_Ration.Values.Text")
        '
        'lblFarmName
        '
        resources.ApplyResources(Me.lblFarmName, "lblFarmName")
        Me.lblFarmName.Name = "lblFarmName"
        Me.lblFarmName.Values.Text = resources.GetString("lblFarmName.Values.Text")
        '
        'lblFarmSettings_Org
        '
        resources.ApplyResources(Me.lblFarmSettings_Org, "lblFarmSettings_Org")
        Me.lblFarmSettings_Org.Name = "lblFarmSettings_Org"
        Me.lblFarmSettings_Org.Values.Text = resources.GetString("lblFarmSettings_Org.Values.Text")
        '
        'lblFarmSettings_Responsible
        '
        resources.ApplyResources(Me.lblFarmSettings_Responsible, "lblFarmSettings_Responsible")
        Me.lblFarmSettings_Responsible.Name = "lblFarmSettings_Responsible"
        Me.lblFarmSettings_Responsible.Values.Text = resources.GetString("lblFarmSettings_Responsible.Values.Text")
        '
        'txtSetnRationName
        '
        resources.ApplyResources(Me.txtSetnRationName, "txtSetnRationName")
        Me.txtSetnRationName.Name = "txtSetnRationName"
        Me.ToolTip1.SetToolTip(Me.txtSetnRationName, resources.GetString("txtSetnRationName.ToolTip"))
        '
        'txtSetnFarmName
        '
        resources.ApplyResources(Me.txtSetnFarmName, "txtSetnFarmName")
        Me.txtSetnFarmName.Name = "txtSetnFarmName"
        Me.ToolTip1.SetToolTip(Me.txtSetnFarmName, resources.GetString("txtSetnFarmName.ToolTip"))
        '
        'txtSetnOrgn
        '
        resources.ApplyResources(Me.txtSetnOrgn, "txtSetnOrgn")
        Me.txtSetnOrgn.Name = "txtSetnOrgn"
        Me.ToolTip1.SetToolTip(Me.txtSetnOrgn, resources.GetString("txtSetnOrgn.ToolTip"))
        '
        'txtSetnResponsible
        '
        resources.ApplyResources(Me.txtSetnResponsible, "txtSetnResponsible")
        Me.txtSetnResponsible.Name = "txtSetnResponsible"
        Me.ToolTip1.SetToolTip(Me.txtSetnResponsible, resources.GetString("txtSetnResponsible.ToolTip"))
        '
        'grpBxFarmSettings_Solution
        '
        Me.grpBxFarmSettings_Solution.Controls.Add(Me.rdSetnLevel_3)
        Me.grpBxFarmSettings_Solution.Controls.Add(Me.rdSetnLevel_2)
        Me.grpBxFarmSettings_Solution.Controls.Add(Me.rdSetnLevel_1)
        Me.grpBxFarmSettings_Solution.Controls.Add(Me.rdSetnLevel_0)
        resources.ApplyResources(Me.grpBxFarmSettings_Solution, "grpBxFarmSettings_Solution")
        Me.grpBxFarmSettings_Solution.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmSettings_Solution.Name = "grpBxFarmSettings_Solution"
        Me.grpBxFarmSettings_Solution.TabStop = False
        '
        'rdSetnLevel_3
        '
        resources.ApplyResources(Me.rdSetnLevel_3, "rdSetnLevel_3")
        Me.rdSetnLevel_3.Name = "rdSetnLevel_3"
        Me.ToolTip1.SetToolTip(Me.rdSetnLevel_3, resources.GetString("rdSetnLevel_3.ToolTip"))
        Me.rdSetnLevel_3.Values.Text = resources.GetString("rdSetnLevel_3.Values.Text")
        '
        'rdSetnLevel_2
        '
        resources.ApplyResources(Me.rdSetnLevel_2, "rdSetnLevel_2")
        Me.rdSetnLevel_2.Name = "rdSetnLevel_2"
        Me.ToolTip1.SetToolTip(Me.rdSetnLevel_2, resources.GetString("rdSetnLevel_2.ToolTip"))
        Me.rdSetnLevel_2.Values.Text = resources.GetString("rdSetnLevel_2.Values.Text")
        '
        'rdSetnLevel_1
        '
        resources.ApplyResources(Me.rdSetnLevel_1, "rdSetnLevel_1")
        Me.rdSetnLevel_1.Name = "rdSetnLevel_1"
        Me.ToolTip1.SetToolTip(Me.rdSetnLevel_1, resources.GetString("rdSetnLevel_1.ToolTip"))
        Me.rdSetnLevel_1.Values.Text = resources.GetString("rdSetnLevel_1.Values.Text")
        '
        'rdSetnLevel_0
        '
        resources.ApplyResources(Me.rdSetnLevel_0, "rdSetnLevel_0")
        Me.rdSetnLevel_0.Name = "rdSetnLevel_0"
        Me.ToolTip1.SetToolTip(Me.rdSetnLevel_0, resources.GetString("rdSetnLevel_0.ToolTip"))
        Me.rdSetnLevel_0.Values.Text = resources.GetString("rdSetnLevel_0.Values.Text")
        '
        'grpBxFarmSettings_Unit
        '
        Me.grpBxFarmSettings_Unit.Controls.Add(Me.rdSetnEnglish)
        Me.grpBxFarmSettings_Unit.Controls.Add(Me.rdSetnMetric)
        resources.ApplyResources(Me.grpBxFarmSettings_Unit, "grpBxFarmSettings_Unit")
        Me.grpBxFarmSettings_Unit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmSettings_Unit.Name = "grpBxFarmSettings_Unit"
        Me.grpBxFarmSettings_Unit.TabStop = False
        '
        'rdSetnEnglish
        '
        resources.ApplyResources(Me.rdSetnEnglish, "rdSetnEnglish")
        Me.rdSetnEnglish.Name = "rdSetnEnglish"
        Me.ToolTip1.SetToolTip(Me.rdSetnEnglish, resources.GetString("rdSetnEnglish.ToolTip"))
        Me.rdSetnEnglish.Values.Text = resources.GetString("rdSetnEnglish.Values.Text")
        '
        'rdSetnMetric
        '
        resources.ApplyResources(Me.rdSetnMetric, "rdSetnMetric")
        Me.rdSetnMetric.Name = "rdSetnMetric"
        Me.ToolTip1.SetToolTip(Me.rdSetnMetric, resources.GetString("rdSetnMetric.ToolTip"))
        Me.rdSetnMetric.Values.Text = resources.GetString("rdSetnMetric.Values.Text")
        '
        'KryptonPanel1
        '
        resources.ApplyResources(Me.KryptonPanel1, "KryptonPanel1")
        Me.KryptonPanel1.Name = "KryptonPanel1"
        '
        'tabEnvironParams
        '
        Me.tabEnvironParams.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabEnvironParams.Controls.Add(Me.frmNavBacteria)
        Me.tabEnvironParams.Flags = 65280
        Me.tabEnvironParams.LastVisibleSet = True
        Me.tabEnvironParams.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabEnvironParams.Name = "tabEnvironParams"
        resources.ApplyResources(Me.tabEnvironParams, "tabEnvironParams")
        Me.tabEnvironParams.UniqueName = "11D7D575FB37474C11D7D575FB37474C"
        '
        'frmNavBacteria
        '
        Me.frmNavBacteria.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        resources.ApplyResources(Me.frmNavBacteria, "frmNavBacteria")
        Me.frmNavBacteria.Name = "frmNavBacteria"
        Me.frmNavBacteria.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1, Me.KryptonPage2})
        Me.frmNavBacteria.SelectedIndex = 0
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.pnlBacteria)
        Me.KryptonPage1.Controls.Add(Me.KryptonPanel2)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        resources.ApplyResources(Me.KryptonPage1, "KryptonPage1")
        Me.KryptonPage1.UniqueName = "557DF274DD034DB4557DF274DD034DB4"
        '
        'pnlBacteria
        '
        Me.pnlBacteria.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBacteria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBacteria.Controls.Add(Me.grpBxFarmParm_Other)
        Me.pnlBacteria.Controls.Add(Me.lblBacteriaEdit)
        Me.pnlBacteria.Controls.Add(Me.btnBacteriaEdit)
        Me.pnlBacteria.Controls.Add(Me.btnBacteriaDefault)
        Me.pnlBacteria.Controls.Add(Me.grpBxFarmParm_Composition)
        Me.pnlBacteria.Controls.Add(Me.grpBxFarmParm_Growth)
        resources.ApplyResources(Me.pnlBacteria, "pnlBacteria")
        Me.pnlBacteria.Name = "pnlBacteria"
        '
        'grpBxFarmParm_Other
        '
        Me.grpBxFarmParm_Other.Controls.Add(Me.KryptonLabel1)
        Me.grpBxFarmParm_Other.Controls.Add(Me.KryptonLabel2)
        Me.grpBxFarmParm_Other.Controls.Add(Me.KryptonLabel3)
        Me.grpBxFarmParm_Other.Controls.Add(Me.KryptonLabel5)
        Me.grpBxFarmParm_Other.Controls.Add(Me.KryptonLabel6)
        Me.grpBxFarmParm_Other.Controls.Add(Me.KryptonLabel7)
        Me.grpBxFarmParm_Other.Controls.Add(Me.txtBCPY_L1)
        Me.grpBxFarmParm_Other.Controls.Add(Me.txtBTPID_L1)
        Me.grpBxFarmParm_Other.Controls.Add(Me.txtBTP_L1)
        resources.ApplyResources(Me.grpBxFarmParm_Other, "grpBxFarmParm_Other")
        Me.grpBxFarmParm_Other.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmParm_Other.Name = "grpBxFarmParm_Other"
        Me.grpBxFarmParm_Other.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpBxFarmParm_Other, resources.GetString("grpBxFarmParm_Other.ToolTip"))
        '
        'KryptonLabel1
        '
        resources.ApplyResources(Me.KryptonLabel1, "KryptonLabel1")
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Values.Text = resources.GetString("KryptonLabel1.Values.Text")
        '
        'KryptonLabel2
        '
        resources.ApplyResources(Me.KryptonLabel2, "KryptonLabel2")
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Values.Text = resources.GetString("KryptonLabel2.Values.Text")
        '
        'KryptonLabel3
        '
        resources.ApplyResources(Me.KryptonLabel3, "KryptonLabel3")
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Values.Text = resources.GetString("KryptonLabel3.Values.Text")
        '
        'KryptonLabel5
        '
        resources.ApplyResources(Me.KryptonLabel5, "KryptonLabel5")
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Values.Text = resources.GetString("KryptonLabel5.Values.Text")
        '
        'KryptonLabel6
        '
        resources.ApplyResources(Me.KryptonLabel6, "KryptonLabel6")
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Values.Text = resources.GetString("KryptonLabel6.Values.Text")
        '
        'KryptonLabel7
        '
        resources.ApplyResources(Me.KryptonLabel7, "KryptonLabel7")
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Values.Text = resources.GetString("KryptonLabel7.Values.Text")
        '
        'txtBCPY_L1
        '
        resources.ApplyResources(Me.txtBCPY_L1, "txtBCPY_L1")
        Me.txtBCPY_L1.Name = "txtBCPY_L1"
        Me.txtBCPY_L1.ReadOnly = True
        '
        'txtBTPID_L1
        '
        resources.ApplyResources(Me.txtBTPID_L1, "txtBTPID_L1")
        Me.txtBTPID_L1.Name = "txtBTPID_L1"
        Me.txtBTPID_L1.ReadOnly = True
        '
        'txtBTP_L1
        '
        resources.ApplyResources(Me.txtBTP_L1, "txtBTP_L1")
        Me.txtBTP_L1.Name = "txtBTP_L1"
        Me.txtBTP_L1.ReadOnly = True
        '
        'lblBacteriaEdit
        '
        resources.ApplyResources(Me.lblBacteriaEdit, "lblBacteriaEdit")
        Me.lblBacteriaEdit.Name = "lblBacteriaEdit"
        Me.lblBacteriaEdit.Values.Image = CType(resources.GetObject("lblBacteriaEdit.Values.Image"), System.Drawing.Image)
        Me.lblBacteriaEdit.Values.Text = resources.GetString("lblBacteriaEdit.Values.Text")
        '
        'btnBacteriaEdit
        '
        resources.ApplyResources(Me.btnBacteriaEdit, "btnBacteriaEdit")
        Me.btnBacteriaEdit.Name = "btnBacteriaEdit"
        Me.btnBacteriaEdit.Values.Text = resources.GetString("btnBacteriaEdit.Values.Text")
        '
        'btnBacteriaDefault
        '
        resources.ApplyResources(Me.btnBacteriaDefault, "btnBacteriaDefault")
        Me.btnBacteriaDefault.Name = "btnBacteriaDefault"
        Me.btnBacteriaDefault.Values.Text = resources.GetString("btnBacteriaDefault.Values.Text")
        '
        'grpBxFarmParm_Composition
        '
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_ID)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactDigest_Ash)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactDigest_CarboB1)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactDigest_CW)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_Ash_Unit)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_fat1_Unit)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_CHO_B1_Unit)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_CHO_A_Unit)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_Carbohydrate1_Unit)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_CWP_BCP_Unit)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_TP_BCP_Unit)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_NucleicAcid_BCP_Unit)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactDigest_CarboA)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_BCP_Unit)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactDigest_Fat)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactComp_CHO_B1)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactDigest_Nuc)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactComp_BCP)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactDigest_TP)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_Carbohydrate1)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactComp_CHO)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_CWP_BCP)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactComp_CHO_A)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_Ash)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_CHO_B1)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactComp_BCP_Nuc)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_CHO_A)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_fat1)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactComp_BCP_TP)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactComp_Ash)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactComp_BCP_CWP)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.txtBactComp_Fat)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_BCP)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_NucleicAcid_BCP)
        Me.grpBxFarmParm_Composition.Controls.Add(Me.lblParamBact_TP_BCP)
        resources.ApplyResources(Me.grpBxFarmParm_Composition, "grpBxFarmParm_Composition")
        Me.grpBxFarmParm_Composition.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmParm_Composition.Name = "grpBxFarmParm_Composition"
        Me.grpBxFarmParm_Composition.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpBxFarmParm_Composition, resources.GetString("grpBxFarmParm_Composition.ToolTip"))
        '
        'lblParamBact_ID
        '
        Me.lblParamBact_ID.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        resources.ApplyResources(Me.lblParamBact_ID, "lblParamBact_ID")
        Me.lblParamBact_ID.Name = "lblParamBact_ID"
        Me.ToolTip1.SetToolTip(Me.lblParamBact_ID, resources.GetString("lblParamBact_ID.ToolTip"))
        Me.lblParamBact_ID.Values.Text = resources.GetString("lblParamBact_ID.Values.Text")
        '
        'txtBactDigest_Ash
        '
        resources.ApplyResources(Me.txtBactDigest_Ash, "txtBactDigest_Ash")
        Me.txtBactDigest_Ash.Name = "txtBactDigest_Ash"
        Me.txtBactDigest_Ash.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactDigest_Ash, resources.GetString("txtBactDigest_Ash.ToolTip"))
        '
        'txtBactDigest_CarboB1
        '
        resources.ApplyResources(Me.txtBactDigest_CarboB1, "txtBactDigest_CarboB1")
        Me.txtBactDigest_CarboB1.Name = "txtBactDigest_CarboB1"
        Me.txtBactDigest_CarboB1.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactDigest_CarboB1, resources.GetString("txtBactDigest_CarboB1.ToolTip"))
        '
        'txtBactDigest_CW
        '
        resources.ApplyResources(Me.txtBactDigest_CW, "txtBactDigest_CW")
        Me.txtBactDigest_CW.Name = "txtBactDigest_CW"
        Me.txtBactDigest_CW.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactDigest_CW, resources.GetString("txtBactDigest_CW.ToolTip"))
        '
        'lblParamBact_Ash_Unit
        '
        resources.ApplyResources(Me.lblParamBact_Ash_Unit, "lblParamBact_Ash_Unit")
        Me.lblParamBact_Ash_Unit.Name = "lblParamBact_Ash_Unit"
        Me.lblParamBact_Ash_Unit.Values.Text = resources.GetString("lblParamBact_Ash_Unit.Values.Text")
        '
        'lblParamBact_fat1_Unit
        '
        resources.ApplyResources(Me.lblParamBact_fat1_Unit, "lblParamBact_fat1_Unit")
        Me.lblParamBact_fat1_Unit.Name = "lblParamBact_fat1_Unit"
        Me.lblParamBact_fat1_Unit.Values.Text = resources.GetString("lblParamBact_fat1_Unit.Values.Text")
        '
        'lblParamBact_CHO_B1_Unit
        '
        resources.ApplyResources(Me.lblParamBact_CHO_B1_Unit, "lblParamBact_CHO_B1_Unit")
        Me.lblParamBact_CHO_B1_Unit.Name = "lblParamBact_CHO_B1_Unit"
        Me.lblParamBact_CHO_B1_Unit.Values.Text = resources.GetString("lblParamBact_CHO_B1_Unit.Values.Text")
        '
        'lblParamBact_CHO_A_Unit
        '
        resources.ApplyResources(Me.lblParamBact_CHO_A_Unit, "lblParamBact_CHO_A_Unit")
        Me.lblParamBact_CHO_A_Unit.Name = "lblParamBact_CHO_A_Unit"
        Me.lblParamBact_CHO_A_Unit.Values.Text = resources.GetString("lblParamBact_CHO_A_Unit.Values.Text")
        '
        'lblParamBact_Carbohydrate1_Unit
        '
        resources.ApplyResources(Me.lblParamBact_Carbohydrate1_Unit, "lblParamBact_Carbohydrate1_Unit")
        Me.lblParamBact_Carbohydrate1_Unit.Name = "lblParamBact_Carbohydrate1_Unit"
        Me.lblParamBact_Carbohydrate1_Unit.Values.Text = resources.GetString("lblParamBact_Carbohydrate1_Unit.Values.Text")
        '
        'lblParamBact_CWP_BCP_Unit
        '
        resources.ApplyResources(Me.lblParamBact_CWP_BCP_Unit, "lblParamBact_CWP_BCP_Unit")
        Me.lblParamBact_CWP_BCP_Unit.Name = "lblParamBact_CWP_BCP_Unit"
        Me.lblParamBact_CWP_BCP_Unit.Values.Text = resources.GetString("lblParamBact_CWP_BCP_Unit.Values.Text")
        '
        'lblParamBact_TP_BCP_Unit
        '
        resources.ApplyResources(Me.lblParamBact_TP_BCP_Unit, "lblParamBact_TP_BCP_Unit")
        Me.lblParamBact_TP_BCP_Unit.Name = "lblParamBact_TP_BCP_Unit"
        Me.lblParamBact_TP_BCP_Unit.Values.Text = resources.GetString("lblParamBact_TP_BCP_Unit.Values.Text")
        '
        'lblParamBact_NucleicAcid_BCP_Unit
        '
        resources.ApplyResources(Me.lblParamBact_NucleicAcid_BCP_Unit, "lblParamBact_NucleicAcid_BCP_Unit")
        Me.lblParamBact_NucleicAcid_BCP_Unit.Name = "lblParamBact_NucleicAcid_BCP_Unit"
        Me.lblParamBact_NucleicAcid_BCP_Unit.Values.Text = resources.GetString("lblParamBact_NucleicAcid_BCP_Unit.Values.Text")
        '
        'txtBactDigest_CarboA
        '
        resources.ApplyResources(Me.txtBactDigest_CarboA, "txtBactDigest_CarboA")
        Me.txtBactDigest_CarboA.Name = "txtBactDigest_CarboA"
        Me.txtBactDigest_CarboA.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactDigest_CarboA, resources.GetString("txtBactDigest_CarboA.ToolTip"))
        '
        'lblParamBact_BCP_Unit
        '
        resources.ApplyResources(Me.lblParamBact_BCP_Unit, "lblParamBact_BCP_Unit")
        Me.lblParamBact_BCP_Unit.Name = "lblParamBact_BCP_Unit"
        Me.lblParamBact_BCP_Unit.Values.Text = resources.GetString("lblParamBact_BCP_Unit.Values.Text")
        '
        'txtBactDigest_Fat
        '
        resources.ApplyResources(Me.txtBactDigest_Fat, "txtBactDigest_Fat")
        Me.txtBactDigest_Fat.Name = "txtBactDigest_Fat"
        Me.txtBactDigest_Fat.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactDigest_Fat, resources.GetString("txtBactDigest_Fat.ToolTip"))
        '
        'txtBactComp_CHO_B1
        '
        resources.ApplyResources(Me.txtBactComp_CHO_B1, "txtBactComp_CHO_B1")
        Me.txtBactComp_CHO_B1.Name = "txtBactComp_CHO_B1"
        Me.txtBactComp_CHO_B1.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactComp_CHO_B1, resources.GetString("txtBactComp_CHO_B1.ToolTip"))
        '
        'txtBactDigest_Nuc
        '
        resources.ApplyResources(Me.txtBactDigest_Nuc, "txtBactDigest_Nuc")
        Me.txtBactDigest_Nuc.Name = "txtBactDigest_Nuc"
        Me.txtBactDigest_Nuc.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactDigest_Nuc, resources.GetString("txtBactDigest_Nuc.ToolTip"))
        '
        'txtBactComp_BCP
        '
        resources.ApplyResources(Me.txtBactComp_BCP, "txtBactComp_BCP")
        Me.txtBactComp_BCP.Name = "txtBactComp_BCP"
        Me.txtBactComp_BCP.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactComp_BCP, resources.GetString("txtBactComp_BCP.ToolTip"))
        '
        'txtBactDigest_TP
        '
        resources.ApplyResources(Me.txtBactDigest_TP, "txtBactDigest_TP")
        Me.txtBactDigest_TP.Name = "txtBactDigest_TP"
        Me.txtBactDigest_TP.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactDigest_TP, resources.GetString("txtBactDigest_TP.ToolTip"))
        '
        'lblParamBact_Carbohydrate1
        '
        resources.ApplyResources(Me.lblParamBact_Carbohydrate1, "lblParamBact_Carbohydrate1")
        Me.lblParamBact_Carbohydrate1.Name = "lblParamBact_Carbohydrate1"
        Me.lblParamBact_Carbohydrate1.Values.Text = resources.GetString("lblParamBact_Carbohydrate1.Values.Text")
        '
        'txtBactComp_CHO
        '
        resources.ApplyResources(Me.txtBactComp_CHO, "txtBactComp_CHO")
        Me.txtBactComp_CHO.Name = "txtBactComp_CHO"
        Me.txtBactComp_CHO.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactComp_CHO, resources.GetString("txtBactComp_CHO.ToolTip"))
        '
        'lblParamBact_CWP_BCP
        '
        resources.ApplyResources(Me.lblParamBact_CWP_BCP, "lblParamBact_CWP_BCP")
        Me.lblParamBact_CWP_BCP.Name = "lblParamBact_CWP_BCP"
        Me.lblParamBact_CWP_BCP.Values.Text = resources.GetString("lblParamBact_CWP_BCP.Values.Text")
        '
        'txtBactComp_CHO_A
        '
        resources.ApplyResources(Me.txtBactComp_CHO_A, "txtBactComp_CHO_A")
        Me.txtBactComp_CHO_A.Name = "txtBactComp_CHO_A"
        Me.txtBactComp_CHO_A.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactComp_CHO_A, resources.GetString("txtBactComp_CHO_A.ToolTip"))
        '
        'lblParamBact_Ash
        '
        resources.ApplyResources(Me.lblParamBact_Ash, "lblParamBact_Ash")
        Me.lblParamBact_Ash.Name = "lblParamBact_Ash"
        Me.lblParamBact_Ash.Values.Text = resources.GetString("lblParamBact_Ash.Values.Text")
        '
        'lblParamBact_CHO_B1
        '
        resources.ApplyResources(Me.lblParamBact_CHO_B1, "lblParamBact_CHO_B1")
        Me.lblParamBact_CHO_B1.Name = "lblParamBact_CHO_B1"
        Me.lblParamBact_CHO_B1.Values.Text = resources.GetString("lblParamBact_CHO_B1.Values.Text")
        '
        'txtBactComp_BCP_Nuc
        '
        resources.ApplyResources(Me.txtBactComp_BCP_Nuc, "txtBactComp_BCP_Nuc")
        Me.txtBactComp_BCP_Nuc.Name = "txtBactComp_BCP_Nuc"
        Me.txtBactComp_BCP_Nuc.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactComp_BCP_Nuc, resources.GetString("txtBactComp_BCP_Nuc.ToolTip"))
        '
        'lblParamBact_CHO_A
        '
        resources.ApplyResources(Me.lblParamBact_CHO_A, "lblParamBact_CHO_A")
        Me.lblParamBact_CHO_A.Name = "lblParamBact_CHO_A"
        Me.lblParamBact_CHO_A.Values.Text = resources.GetString("lblParamBact_CHO_A.Values.Text")
        '
        'lblParamBact_fat1
        '
        resources.ApplyResources(Me.lblParamBact_fat1, "lblParamBact_fat1")
        Me.lblParamBact_fat1.Name = "lblParamBact_fat1"
        Me.lblParamBact_fat1.Values.Text = resources.GetString("lblParamBact_fat1.Values.Text")
        '
        'txtBactComp_BCP_TP
        '
        resources.ApplyResources(Me.txtBactComp_BCP_TP, "txtBactComp_BCP_TP")
        Me.txtBactComp_BCP_TP.Name = "txtBactComp_BCP_TP"
        Me.txtBactComp_BCP_TP.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactComp_BCP_TP, resources.GetString("txtBactComp_BCP_TP.ToolTip"))
        '
        'txtBactComp_Ash
        '
        resources.ApplyResources(Me.txtBactComp_Ash, "txtBactComp_Ash")
        Me.txtBactComp_Ash.Name = "txtBactComp_Ash"
        Me.txtBactComp_Ash.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactComp_Ash, resources.GetString("txtBactComp_Ash.ToolTip"))
        '
        'txtBactComp_BCP_CWP
        '
        resources.ApplyResources(Me.txtBactComp_BCP_CWP, "txtBactComp_BCP_CWP")
        Me.txtBactComp_BCP_CWP.Name = "txtBactComp_BCP_CWP"
        Me.txtBactComp_BCP_CWP.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactComp_BCP_CWP, resources.GetString("txtBactComp_BCP_CWP.ToolTip"))
        '
        'txtBactComp_Fat
        '
        resources.ApplyResources(Me.txtBactComp_Fat, "txtBactComp_Fat")
        Me.txtBactComp_Fat.Name = "txtBactComp_Fat"
        Me.txtBactComp_Fat.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtBactComp_Fat, resources.GetString("txtBactComp_Fat.ToolTip"))
        '
        'lblParamBact_BCP
        '
        resources.ApplyResources(Me.lblParamBact_BCP, "lblParamBact_BCP")
        Me.lblParamBact_BCP.Name = "lblParamBact_BCP"
        Me.lblParamBact_BCP.Values.Text = resources.GetString("lblParamBact_BCP.Values.Text")
        '
        'lblParamBact_NucleicAcid_BCP
        '
        resources.ApplyResources(Me.lblParamBact_NucleicAcid_BCP, "lblParamBact_NucleicAcid_BCP")
        Me.lblParamBact_NucleicAcid_BCP.Name = "lblParamBact_NucleicAcid_BCP"
        Me.lblParamBact_NucleicAcid_BCP.Values.Text = resources.GetString("lblParamBact_NucleicAcid_BCP.Values.Text")
        '
        'lblParamBact_TP_BCP
        '
        resources.ApplyResources(Me.lblParamBact_TP_BCP, "lblParamBact_TP_BCP")
        Me.lblParamBact_TP_BCP.Name = "lblParamBact_TP_BCP"
        Me.lblParamBact_TP_BCP.Values.Text = resources.GetString("lblParamBact_TP_BCP.Values.Text")
        '
        'grpBxFarmParm_Growth
        '
        Me.grpBxFarmParm_Growth.Controls.Add(Me.lblParmAmino_NFC_MaxYield_Unit)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.lblParmAmino_FC_MaxYield_Unit)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.lblParmAmino_NFC_MaintRate_Unit)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.KryptonLabel4)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.lblParmAmino_FC_MaintRateUnit)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.lblParmAmino_NFC_MaxYield)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.lblParmAmino_FC_MaxYield)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.lblParmAmino_NFC_MaintRate)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.KryptonLabel8)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.lblParmAmino_FC_MaintRate)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.txtBactGrowthMaxYield_NFC)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.txtBactGrowthMaxYield_FC)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.txtBactOtherPepUp)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.txtBactGrowthMaint_NFC)
        Me.grpBxFarmParm_Growth.Controls.Add(Me.txtBactGrowthMaint_FC)
        resources.ApplyResources(Me.grpBxFarmParm_Growth, "grpBxFarmParm_Growth")
        Me.grpBxFarmParm_Growth.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxFarmParm_Growth.Name = "grpBxFarmParm_Growth"
        Me.grpBxFarmParm_Growth.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpBxFarmParm_Growth, resources.GetString("grpBxFarmParm_Growth.ToolTip"))
        '
        'lblParmAmino_NFC_MaxYield_Unit
        '
        resources.ApplyResources(Me.lblParmAmino_NFC_MaxYield_Unit, "lblParmAmino_NFC_MaxYield_Unit")
        Me.lblParmAmino_NFC_MaxYield_Unit.Name = "lblParmAmino_NFC_MaxYield_Unit"
        Me.lblParmAmino_NFC_MaxYield_Unit.Values.Text = resources.GetString("lblParmAmino_NFC_MaxYield_Unit.Values.Text")
        '
        'lblParmAmino_FC_MaxYield_Unit
        '
        resources.ApplyResources(Me.lblParmAmino_FC_MaxYield_Unit, "lblParmAmino_FC_MaxYield_Unit")
        Me.lblParmAmino_FC_MaxYield_Unit.Name = "lblParmAmino_FC_MaxYield_Unit"
        Me.lblParmAmino_FC_MaxYield_Unit.Values.Text = resources.GetString("lblParmAmino_FC_MaxYield_Unit.Values.Text")
        '
        'lblParmAmino_NFC_MaintRate_Unit
        '
        resources.ApplyResources(Me.lblParmAmino_NFC_MaintRate_Unit, "lblParmAmino_NFC_MaintRate_Unit")
        Me.lblParmAmino_NFC_MaintRate_Unit.Name = "lblParmAmino_NFC_MaintRate_Unit"
        Me.lblParmAmino_NFC_MaintRate_Unit.Values.Text = resources.GetString("lblParmAmino_NFC_MaintRate_Unit.Values.Text")
        '
        'KryptonLabel4
        '
        resources.ApplyResources(Me.KryptonLabel4, "KryptonLabel4")
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.ToolTip1.SetToolTip(Me.KryptonLabel4, resources.GetString("KryptonLabel4.ToolTip"))
        Me.KryptonLabel4.Values.Text = resources.GetString("KryptonLabel4.Values.Text")
        '
        'lblParmAmino_FC_MaintRateUnit
        '
        resources.ApplyResources(Me.lblParmAmino_FC_MaintRateUnit, "lblParmAmino_FC_MaintRateUnit")
        Me.lblParmAmino_FC_MaintRateUnit.Name = "lblParmAmino_FC_MaintRateUnit"
        Me.lblParmAmino_FC_MaintRateUnit.Values.Text = resources.GetString("lblParmAmino_FC_MaintRateUnit.Values.Text")
        '
        'lblParmAmino_NFC_MaxYield
        '
        resources.ApplyResources(Me.lblParmAmino_NFC_MaxYield, "lblParmAmino_NFC_MaxYield")
        Me.lblParmAmino_NFC_MaxYield.Name = "lblParmAmino_NFC_MaxYield"
        Me.lblParmAmino_NFC_MaxYield.Values.Text = resources.GetString("lblParmAmino_NFC_MaxYield.Values.Text")
        '
        'lblParmAmino_FC_MaxYield
        '
        resources.ApplyResources(Me.lblParmAmino_FC_MaxYield, "lblParmAmino_FC_MaxYield")
        Me.lblParmAmino_FC_MaxYield.Name = "lblParmAmino_FC_MaxYield"
        Me.lblParmAmino_FC_MaxYield.Values.Text = resources.GetString("lblParmAmino_FC_MaxYield.Values.Text")
        '
        'lblParmAmino_NFC_MaintRate
        '
        resources.ApplyResources(Me.lblParmAmino_NFC_MaintRate, "lblParmAmino_NFC_MaintRate")
        Me.lblParmAmino_NFC_MaintRate.Name = "lblParmAmino_NFC_MaintRate"
        Me.lblParmAmino_NFC_MaintRate.Values.Text = resources.GetString("lblParmAmino_NFC_MaintRate.Values.Text")
        '
        'KryptonLabel8
        '
        resources.ApplyResources(Me.KryptonLabel8, "KryptonLabel8")
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Values.Text = resources.GetString("KryptonLabel8.Values.Text")
        '
        'lblParmAmino_FC_MaintRate
        '
        resources.ApplyResources(Me.lblParmAmino_FC_MaintRate, "lblParmAmino_FC_MaintRate")
        Me.lblParmAmino_FC_MaintRate.Name = "lblParmAmino_FC_MaintRate"
        Me.lblParmAmino_FC_MaintRate.Values.Text = resources.GetString("lblParmAmino_FC_MaintRate.Values.Text")
        '
        'txtBactGrowthMaxYield_NFC
        '
        resources.ApplyResources(Me.txtBactGrowthMaxYield_NFC, "txtBactGrowthMaxYield_NFC")
        Me.txtBactGrowthMaxYield_NFC.Name = "txtBactGrowthMaxYield_NFC"
        Me.txtBactGrowthMaxYield_NFC.ReadOnly = True
        '
        'txtBactGrowthMaxYield_FC
        '
        resources.ApplyResources(Me.txtBactGrowthMaxYield_FC, "txtBactGrowthMaxYield_FC")
        Me.txtBactGrowthMaxYield_FC.Name = "txtBactGrowthMaxYield_FC"
        Me.txtBactGrowthMaxYield_FC.ReadOnly = True
        '
        'txtBactOtherPepUp
        '
        resources.ApplyResources(Me.txtBactOtherPepUp, "txtBactOtherPepUp")
        Me.txtBactOtherPepUp.Name = "txtBactOtherPepUp"
        Me.txtBactOtherPepUp.ReadOnly = True
        '
        'txtBactGrowthMaint_NFC
        '
        resources.ApplyResources(Me.txtBactGrowthMaint_NFC, "txtBactGrowthMaint_NFC")
        Me.txtBactGrowthMaint_NFC.Name = "txtBactGrowthMaint_NFC"
        Me.txtBactGrowthMaint_NFC.ReadOnly = True
        '
        'txtBactGrowthMaint_FC
        '
        resources.ApplyResources(Me.txtBactGrowthMaint_FC, "txtBactGrowthMaint_FC")
        Me.txtBactGrowthMaint_FC.Name = "txtBactGrowthMaint_FC"
        Me.txtBactGrowthMaint_FC.ReadOnly = True
        '
        'KryptonPanel2
        '
        resources.ApplyResources(Me.KryptonPanel2, "KryptonPanel2")
        Me.KryptonPanel2.Name = "KryptonPanel2"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.pnlAmino)
        Me.KryptonPage2.Controls.Add(Me.KryptonPanel3)
        Me.KryptonPage2.Flags = 65535
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        resources.ApplyResources(Me.KryptonPage2, "KryptonPage2")
        Me.KryptonPage2.UniqueName = "832F7D6AF10D4366832F7D6AF10D4366"
        '
        'pnlAmino
        '
        Me.pnlAmino.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlAmino.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAmino.Controls.Add(Me.btnAminoDefault)
        Me.pnlAmino.Controls.Add(Me.btnAminoEdit)
        Me.pnlAmino.Controls.Add(Me.lblAminoEdit)
        Me.pnlAmino.Controls.Add(Me.txtAminoAcid_Requirements)
        Me.pnlAmino.Controls.Add(Me.txtAminoAcid_Composition)
        Me.pnlAmino.Controls.Add(Me.dgvAminoAcids_Composition)
        resources.ApplyResources(Me.pnlAmino, "pnlAmino")
        Me.pnlAmino.Name = "pnlAmino"
        '
        'btnAminoDefault
        '
        resources.ApplyResources(Me.btnAminoDefault, "btnAminoDefault")
        Me.btnAminoDefault.Name = "btnAminoDefault"
        Me.btnAminoDefault.Values.Text = resources.GetString("btnAminoDefault.Values.Text")
        '
        'btnAminoEdit
        '
        resources.ApplyResources(Me.btnAminoEdit, "btnAminoEdit")
        Me.btnAminoEdit.Name = "btnAminoEdit"
        Me.btnAminoEdit.Values.Text = resources.GetString("btnAminoEdit.Values.Text")
        '
        'lblAminoEdit
        '
        resources.ApplyResources(Me.lblAminoEdit, "lblAminoEdit")
        Me.lblAminoEdit.Name = "lblAminoEdit"
        Me.lblAminoEdit.Values.Image = CType(resources.GetObject("lblAminoEdit.Values.Image"), System.Drawing.Image)
        Me.lblAminoEdit.Values.Text = resources.GetString("lblAminoEdit.Values.Text")
        '
        'txtAminoAcid_Requirements
        '
        Me.txtAminoAcid_Requirements.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        resources.ApplyResources(Me.txtAminoAcid_Requirements, "txtAminoAcid_Requirements")
        Me.txtAminoAcid_Requirements.Name = "txtAminoAcid_Requirements"
        Me.txtAminoAcid_Requirements.Values.Text = resources.GetString("txtAminoAcid_Requirements.Values.Text")
        '
        'txtAminoAcid_Composition
        '
        Me.txtAminoAcid_Composition.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        resources.ApplyResources(Me.txtAminoAcid_Composition, "txtAminoAcid_Composition")
        Me.txtAminoAcid_Composition.Name = "txtAminoAcid_Composition"
        Me.txtAminoAcid_Composition.Values.Text = resources.GetString("txtAminoAcid_Composition.Values.Text")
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
        'KryptonPanel3
        '
        resources.ApplyResources(Me.KryptonPanel3, "KryptonPanel3")
        Me.KryptonPanel3.Name = "KryptonPanel3"
        '
        'tabGroup
        '
        Me.tabGroup.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabGroup.Controls.Add(Me.spltGroup)
        Me.tabGroup.Flags = 65535
        Me.tabGroup.LastVisibleSet = True
        Me.tabGroup.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabGroup.Name = "tabGroup"
        resources.ApplyResources(Me.tabGroup, "tabGroup")
        Me.tabGroup.UniqueName = "315E09BCDB5C4C55315E09BCDB5C4C55"
        '
        'tabAnimals
        '
        Me.tabAnimals.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabAnimals.Controls.Add(Me.KryptonPanel5)
        Me.tabAnimals.Flags = 65535
        Me.tabAnimals.LastVisibleSet = True
        Me.tabAnimals.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabAnimals.Name = "tabAnimals"
        resources.ApplyResources(Me.tabAnimals, "tabAnimals")
        Me.tabAnimals.UniqueName = "4A463F61627A4A6B4A463F61627A4A6B"
        '
        'KryptonPanel5
        '
        Me.KryptonPanel5.Controls.Add(Me.pnlAnimalDesc)
        resources.ApplyResources(Me.KryptonPanel5, "KryptonPanel5")
        Me.KryptonPanel5.Name = "KryptonPanel5"
        '
        'pnlAnimalDesc
        '
        Me.pnlAnimalDesc.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlAnimalDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnimalDesc.Controls.Add(Me.grpBxAnimalChar)
        Me.pnlAnimalDesc.Controls.Add(Me.grpBreedSystem)
        Me.pnlAnimalDesc.Controls.Add(Me.cmbBreedType)
        Me.pnlAnimalDesc.Controls.Add(Me.cmbSpeciesSex)
        Me.pnlAnimalDesc.Controls.Add(Me.lblBreedType)
        Me.pnlAnimalDesc.Controls.Add(Me.lblSex)
        Me.pnlAnimalDesc.Controls.Add(Me.cmbSpecies)
        Me.pnlAnimalDesc.Controls.Add(Me.lblSpecies)
        resources.ApplyResources(Me.pnlAnimalDesc, "pnlAnimalDesc")
        Me.pnlAnimalDesc.Name = "pnlAnimalDesc"
        '
        'grpBxAnimalChar
        '
        Me.grpBxAnimalChar.Controls.Add(Me.chkBxGoatIndigenous)
        Me.grpBxAnimalChar.Controls.Add(Me.lblCleanWoolProduceUnit)
        Me.grpBxAnimalChar.Controls.Add(Me.lblWoolDepthUnit)
        Me.grpBxAnimalChar.Controls.Add(Me.lblHairDepthUnit)
        Me.grpBxAnimalChar.Controls.Add(Me.lblSpeciesDescValue)
        Me.grpBxAnimalChar.Controls.Add(Me.txtCleanWoolProduce)
        Me.grpBxAnimalChar.Controls.Add(Me.txtWoolDepth)
        Me.grpBxAnimalChar.Controls.Add(Me.txtHairDepth)
        Me.grpBxAnimalChar.Controls.Add(Me.cmbHideType)
        Me.grpBxAnimalChar.Controls.Add(Me.lblSpeciesDesc)
        Me.grpBxAnimalChar.Controls.Add(Me.lblCleanWoolProduce)
        Me.grpBxAnimalChar.Controls.Add(Me.lblWoolDepth)
        Me.grpBxAnimalChar.Controls.Add(Me.lblHairDepth)
        Me.grpBxAnimalChar.Controls.Add(Me.lblHide)
        resources.ApplyResources(Me.grpBxAnimalChar, "grpBxAnimalChar")
        Me.grpBxAnimalChar.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxAnimalChar.Name = "grpBxAnimalChar"
        Me.grpBxAnimalChar.TabStop = False
        '
        'chkBxGoatIndigenous
        '
        resources.ApplyResources(Me.chkBxGoatIndigenous, "chkBxGoatIndigenous")
        Me.chkBxGoatIndigenous.Name = "chkBxGoatIndigenous"
        Me.chkBxGoatIndigenous.Values.Text = resources.GetString("chkBxGoatIndigenous.Values.Text")
        '
        'lblCleanWoolProduceUnit
        '
        resources.ApplyResources(Me.lblCleanWoolProduceUnit, "lblCleanWoolProduceUnit")
        Me.lblCleanWoolProduceUnit.Name = "lblCleanWoolProduceUnit"
        Me.lblCleanWoolProduceUnit.Values.Text = resources.GetString("lblCleanWoolProduceUnit.Values.Text")
        '
        'lblWoolDepthUnit
        '
        resources.ApplyResources(Me.lblWoolDepthUnit, "lblWoolDepthUnit")
        Me.lblWoolDepthUnit.Name = "lblWoolDepthUnit"
        Me.lblWoolDepthUnit.Values.Text = resources.GetString("lblWoolDepthUnit.Values.Text")
        '
        'lblHairDepthUnit
        '
        resources.ApplyResources(Me.lblHairDepthUnit, "lblHairDepthUnit")
        Me.lblHairDepthUnit.Name = "lblHairDepthUnit"
        Me.lblHairDepthUnit.Values.Text = resources.GetString("lblHairDepthUnit.Values.Text")
        '
        'lblSpeciesDescValue
        '
        resources.ApplyResources(Me.lblSpeciesDescValue, "lblSpeciesDescValue")
        Me.lblSpeciesDescValue.Name = "lblSpeciesDescValue"
        Me.lblSpeciesDescValue.Values.Text = resources.GetString("lblSpeciesDescValue.Values.Text")
        '
        'txtCleanWoolProduce
        '
        resources.ApplyResources(Me.txtCleanWoolProduce, "txtCleanWoolProduce")
        Me.txtCleanWoolProduce.Name = "txtCleanWoolProduce"
        '
        'txtWoolDepth
        '
        resources.ApplyResources(Me.txtWoolDepth, "txtWoolDepth")
        Me.txtWoolDepth.Name = "txtWoolDepth"
        '
        'txtHairDepth
        '
        resources.ApplyResources(Me.txtHairDepth, "txtHairDepth")
        Me.txtHairDepth.Name = "txtHairDepth"
        '
        'cmbHideType
        '
        Me.cmbHideType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHideType.DropDownWidth = 162
        resources.ApplyResources(Me.cmbHideType, "cmbHideType")
        Me.cmbHideType.Name = "cmbHideType"
        '
        'lblSpeciesDesc
        '
        resources.ApplyResources(Me.lblSpeciesDesc, "lblSpeciesDesc")
        Me.lblSpeciesDesc.Name = "lblSpeciesDesc"
        Me.lblSpeciesDesc.Values.Text = resources.GetString("lblSpeciesDesc.Values.Text")
        '
        'lblCleanWoolProduce
        '
        resources.ApplyResources(Me.lblCleanWoolProduce, "lblCleanWoolProduce")
        Me.lblCleanWoolProduce.Name = "lblCleanWoolProduce"
        Me.lblCleanWoolProduce.Values.Text = resources.GetString("lblCleanWoolProduce.Values.Text")
        '
        'lblWoolDepth
        '
        resources.ApplyResources(Me.lblWoolDepth, "lblWoolDepth")
        Me.lblWoolDepth.Name = "lblWoolDepth"
        Me.lblWoolDepth.Values.Text = resources.GetString("lblWoolDepth.Values.Text")
        '
        'lblHairDepth
        '
        resources.ApplyResources(Me.lblHairDepth, "lblHairDepth")
        Me.lblHairDepth.Name = "lblHairDepth"
        Me.lblHairDepth.Values.Text = resources.GetString("lblHairDepth.Values.Text")
        '
        'lblHide
        '
        resources.ApplyResources(Me.lblHide, "lblHide")
        Me.lblHide.Name = "lblHide"
        Me.lblHide.Values.Text = resources.GetString("lblHide.Values.Text")
        '
        'grpBreedSystem
        '
        Me.grpBreedSystem.Controls.Add(Me.btnBreedTableView)
        Me.grpBreedSystem.Controls.Add(Me.cmbBreedSystem)
        Me.grpBreedSystem.Controls.Add(Me.cmbBreed3)
        Me.grpBreedSystem.Controls.Add(Me.cmbBreed2)
        Me.grpBreedSystem.Controls.Add(Me.cmbBreed1)
        Me.grpBreedSystem.Controls.Add(Me.lbBreed3)
        Me.grpBreedSystem.Controls.Add(Me.lbBreed2)
        Me.grpBreedSystem.Controls.Add(Me.lbBreed1)
        resources.ApplyResources(Me.grpBreedSystem, "grpBreedSystem")
        Me.grpBreedSystem.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBreedSystem.Name = "grpBreedSystem"
        Me.grpBreedSystem.TabStop = False
        '
        'btnBreedTableView
        '
        resources.ApplyResources(Me.btnBreedTableView, "btnBreedTableView")
        Me.btnBreedTableView.Name = "btnBreedTableView"
        Me.btnBreedTableView.Values.Text = resources.GetString("btnBreedTableView.Values.Text")
        '
        'cmbBreedSystem
        '
        Me.cmbBreedSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBreedSystem.DropDownWidth = 121
        resources.ApplyResources(Me.cmbBreedSystem, "cmbBreedSystem")
        Me.cmbBreedSystem.Name = "cmbBreedSystem"
        '
        'cmbBreed3
        '
        Me.cmbBreed3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBreed3.DropDownWidth = 121
        resources.ApplyResources(Me.cmbBreed3, "cmbBreed3")
        Me.cmbBreed3.Name = "cmbBreed3"
        '
        'cmbBreed2
        '
        Me.cmbBreed2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBreed2.DropDownWidth = 121
        resources.ApplyResources(Me.cmbBreed2, "cmbBreed2")
        Me.cmbBreed2.Name = "cmbBreed2"
        '
        'cmbBreed1
        '
        Me.cmbBreed1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBreed1.DropDownWidth = 121
        resources.ApplyResources(Me.cmbBreed1, "cmbBreed1")
        Me.cmbBreed1.Name = "cmbBreed1"
        '
        'lbBreed3
        '
        resources.ApplyResources(Me.lbBreed3, "lbBreed3")
        Me.lbBreed3.Name = "lbBreed3"
        Me.lbBreed3.Values.Text = resources.GetString("lbBreed3.Values.Text")
        '
        'lbBreed2
        '
        resources.ApplyResources(Me.lbBreed2, "lbBreed2")
        Me.lbBreed2.Name = "lbBreed2"
        Me.lbBreed2.Values.Text = resources.GetString("lbBreed2.Values.Text")
        '
        'lbBreed1
        '
        resources.ApplyResources(Me.lbBreed1, "lbBreed1")
        Me.lbBreed1.Name = "lbBreed1"
        Me.lbBreed1.Values.Text = resources.GetString("lbBreed1.Values.Text")
        '
        'cmbBreedType
        '
        Me.cmbBreedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBreedType.DropDownWidth = 162
        resources.ApplyResources(Me.cmbBreedType, "cmbBreedType")
        Me.cmbBreedType.Name = "cmbBreedType"
        '
        'cmbSpeciesSex
        '
        Me.cmbSpeciesSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpeciesSex.DropDownWidth = 162
        resources.ApplyResources(Me.cmbSpeciesSex, "cmbSpeciesSex")
        Me.cmbSpeciesSex.Name = "cmbSpeciesSex"
        '
        'lblBreedType
        '
        resources.ApplyResources(Me.lblBreedType, "lblBreedType")
        Me.lblBreedType.Name = "lblBreedType"
        Me.lblBreedType.Values.Text = resources.GetString("lblBreedType.Values.Text")
        '
        'lblSex
        '
        resources.ApplyResources(Me.lblSex, "lblSex")
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Values.Text = resources.GetString("lblSex.Values.Text")
        '
        'cmbSpecies
        '
        Me.cmbSpecies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpecies.DropDownWidth = 162
        resources.ApplyResources(Me.cmbSpecies, "cmbSpecies")
        Me.cmbSpecies.Name = "cmbSpecies"
        '
        'lblSpecies
        '
        resources.ApplyResources(Me.lblSpecies, "lblSpecies")
        Me.lblSpecies.Name = "lblSpecies"
        Me.lblSpecies.Values.Text = resources.GetString("lblSpecies.Values.Text")
        '
        'tabStage
        '
        Me.tabStage.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabStage.Controls.Add(Me.KryptonPanel4)
        Me.tabStage.Flags = 65535
        Me.tabStage.LastVisibleSet = True
        Me.tabStage.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabStage.Name = "tabStage"
        resources.ApplyResources(Me.tabStage, "tabStage")
        Me.tabStage.UniqueName = "1899538EFF90426D1899538EFF90426D"
        '
        'KryptonPanel4
        '
        Me.KryptonPanel4.Controls.Add(Me.KryptonSplitContainer2)
        resources.ApplyResources(Me.KryptonPanel4, "KryptonPanel4")
        Me.KryptonPanel4.Name = "KryptonPanel4"
        '
        'KryptonSplitContainer2
        '
        Me.KryptonSplitContainer2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.KryptonSplitContainer2, "KryptonSplitContainer2")
        Me.KryptonSplitContainer2.Name = "KryptonSplitContainer2"
        '
        'KryptonSplitContainer2.Panel1
        '
        Me.KryptonSplitContainer2.Panel1.Controls.Add(Me.Panel12)
        '
        'KryptonSplitContainer2.Panel2
        '
        Me.KryptonSplitContainer2.Panel2.Controls.Add(Me.Panel1)
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.grpBx_StageOption)
        Me.Panel12.Controls.Add(Me.chkIonophores)
        Me.Panel12.Controls.Add(Me.cmbProductionType)
        Me.Panel12.Controls.Add(Me.grpCondtlScore)
        Me.Panel12.Controls.Add(Me.grpBxStage_BodyWt)
        Me.Panel12.Controls.Add(Me.txtNumAnimals)
        Me.Panel12.Controls.Add(Me.lblStage_NumAnimals)
        Me.Panel12.Controls.Add(Me.txtStageDays)
        Me.Panel12.Controls.Add(Me.lblStage_DaysInStage)
        Me.Panel12.Controls.Add(Me.txtStageAge)
        Me.Panel12.Controls.Add(Me.lblStage_Age)
        Me.Panel12.Controls.Add(Me.lblStage_ProductionType)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'grpBx_StageOption
        '
        Me.grpBx_StageOption.Controls.Add(Me.rdBW_BCS_Period)
        Me.grpBx_StageOption.Controls.Add(Me.rdBW_BCS_Mean)
        resources.ApplyResources(Me.grpBx_StageOption, "grpBx_StageOption")
        Me.grpBx_StageOption.Name = "grpBx_StageOption"
        Me.grpBx_StageOption.TabStop = False
        '
        'rdBW_BCS_Period
        '
        resources.ApplyResources(Me.rdBW_BCS_Period, "rdBW_BCS_Period")
        Me.rdBW_BCS_Period.Name = "rdBW_BCS_Period"
        Me.rdBW_BCS_Period.Values.Text = resources.GetString("rdBW_BCS_Period.Values.Text")
        '
        'rdBW_BCS_Mean
        '
        Me.rdBW_BCS_Mean.Checked = True
        resources.ApplyResources(Me.rdBW_BCS_Mean, "rdBW_BCS_Mean")
        Me.rdBW_BCS_Mean.Name = "rdBW_BCS_Mean"
        Me.rdBW_BCS_Mean.Values.Text = resources.GetString("rdBW_BCS_Mean.Values.Text")
        '
        'chkIonophores
        '
        resources.ApplyResources(Me.chkIonophores, "chkIonophores")
        Me.chkIonophores.Name = "chkIonophores"
        Me.chkIonophores.Values.Text = resources.GetString("chkIonophores.Values.Text")
        '
        'cmbProductionType
        '
        Me.cmbProductionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProductionType.DropDownWidth = 162
        Me.cmbProductionType.Items.AddRange(New Object() {resources.GetString("cmbProductionType.Items"), resources.GetString("cmbProductionType.Items1"), resources.GetString("cmbProductionType.Items2")})
        resources.ApplyResources(Me.cmbProductionType, "cmbProductionType")
        Me.cmbProductionType.Name = "cmbProductionType"
        '
        'grpCondtlScore
        '
        Me.grpCondtlScore.Controls.Add(Me.txtBCSFinal)
        Me.grpCondtlScore.Controls.Add(Me.lblStage_BCS_Final)
        Me.grpCondtlScore.Controls.Add(Me.txtBCSInitial)
        Me.grpCondtlScore.Controls.Add(Me.lblStage_BCS_Initial)
        Me.grpCondtlScore.Controls.Add(Me.rdCondScoreOpt_0_5)
        Me.grpCondtlScore.Controls.Add(Me.rdCondScoreOpt_1_5)
        Me.grpCondtlScore.Controls.Add(Me.rdCondScoreOpt_1_9)
        Me.grpCondtlScore.Controls.Add(Me.txtBCSMean)
        Me.grpCondtlScore.Controls.Add(Me.lblStage_BCS_Mean)
        resources.ApplyResources(Me.grpCondtlScore, "grpCondtlScore")
        Me.grpCondtlScore.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpCondtlScore.Name = "grpCondtlScore"
        Me.grpCondtlScore.TabStop = False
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
        Me.lblStage_BCS_Final.Values.Text = resources.GetString("lblStage_BCS_Final.Values.Text")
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
        Me.lblStage_BCS_Initial.Values.Text = resources.GetString("lblStage_BCS_Initial.Values.Text")
        '
        'rdCondScoreOpt_0_5
        '
        resources.ApplyResources(Me.rdCondScoreOpt_0_5, "rdCondScoreOpt_0_5")
        Me.rdCondScoreOpt_0_5.Name = "rdCondScoreOpt_0_5"
        Me.rdCondScoreOpt_0_5.Values.Text = resources.GetString("rdCondScoreOpt_0_5.Values.Text")
        '
        'rdCondScoreOpt_1_5
        '
        resources.ApplyResources(Me.rdCondScoreOpt_1_5, "rdCondScoreOpt_1_5")
        Me.rdCondScoreOpt_1_5.Name = "rdCondScoreOpt_1_5"
        Me.rdCondScoreOpt_1_5.Values.Text = resources.GetString("rdCondScoreOpt_1_5.Values.Text")
        '
        'rdCondScoreOpt_1_9
        '
        resources.ApplyResources(Me.rdCondScoreOpt_1_9, "rdCondScoreOpt_1_9")
        Me.rdCondScoreOpt_1_9.Name = "rdCondScoreOpt_1_9"
        Me.rdCondScoreOpt_1_9.Values.Text = resources.GetString("rdCondScoreOpt_1_9.Values.Text")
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
        Me.lblStage_BCS_Mean.Values.Text = resources.GetString("lblStage_BCS_Mean.Values.Text")
        '
        'grpBxStage_BodyWt
        '
        Me.grpBxStage_BodyWt.Controls.Add(Me.lblStage_BodyWt_Final)
        Me.grpBxStage_BodyWt.Controls.Add(Me.rdBodyWtType_Full)
        Me.grpBxStage_BodyWt.Controls.Add(Me.lblStage_BodyWt_Initial)
        Me.grpBxStage_BodyWt.Controls.Add(Me.rdBodyWtType_Shrunk)
        Me.grpBxStage_BodyWt.Controls.Add(Me.txtBodyWtFinal)
        Me.grpBxStage_BodyWt.Controls.Add(Me.rdBodyWtType_Empty)
        Me.grpBxStage_BodyWt.Controls.Add(Me.txtBodyWtMature)
        Me.grpBxStage_BodyWt.Controls.Add(Me.txtBodyWtInitial)
        Me.grpBxStage_BodyWt.Controls.Add(Me.lblStage_BodyWt_Mean)
        Me.grpBxStage_BodyWt.Controls.Add(Me.txtBodyWtMean)
        Me.grpBxStage_BodyWt.Controls.Add(Me.lblStage_BodyWt_Mature)
        resources.ApplyResources(Me.grpBxStage_BodyWt, "grpBxStage_BodyWt")
        Me.grpBxStage_BodyWt.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxStage_BodyWt.Name = "grpBxStage_BodyWt"
        Me.grpBxStage_BodyWt.TabStop = False
        '
        'lblStage_BodyWt_Final
        '
        resources.ApplyResources(Me.lblStage_BodyWt_Final, "lblStage_BodyWt_Final")
        Me.lblStage_BodyWt_Final.Name = "lblStage_BodyWt_Final"
        Me.lblStage_BodyWt_Final.Values.Text = resources.GetString("lblStage_BodyWt_Final.Values.Text")
        '
        'rdBodyWtType_Full
        '
        resources.ApplyResources(Me.rdBodyWtType_Full, "rdBodyWtType_Full")
        Me.rdBodyWtType_Full.Name = "rdBodyWtType_Full"
        Me.rdBodyWtType_Full.Values.Text = resources.GetString("rdBodyWtType_Full.Values.Text")
        '
        'lblStage_BodyWt_Initial
        '
        resources.ApplyResources(Me.lblStage_BodyWt_Initial, "lblStage_BodyWt_Initial")
        Me.lblStage_BodyWt_Initial.Name = "lblStage_BodyWt_Initial"
        Me.lblStage_BodyWt_Initial.Values.Text = resources.GetString("lblStage_BodyWt_Initial.Values.Text")
        '
        'rdBodyWtType_Shrunk
        '
        resources.ApplyResources(Me.rdBodyWtType_Shrunk, "rdBodyWtType_Shrunk")
        Me.rdBodyWtType_Shrunk.Name = "rdBodyWtType_Shrunk"
        Me.rdBodyWtType_Shrunk.Values.Text = resources.GetString("rdBodyWtType_Shrunk.Values.Text")
        '
        'txtBodyWtFinal
        '
        resources.ApplyResources(Me.txtBodyWtFinal, "txtBodyWtFinal")
        Me.txtBodyWtFinal.Name = "txtBodyWtFinal"
        '
        'rdBodyWtType_Empty
        '
        resources.ApplyResources(Me.rdBodyWtType_Empty, "rdBodyWtType_Empty")
        Me.rdBodyWtType_Empty.Name = "rdBodyWtType_Empty"
        Me.rdBodyWtType_Empty.Values.Text = resources.GetString("rdBodyWtType_Empty.Values.Text")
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
        Me.lblStage_BodyWt_Mean.Values.Text = resources.GetString("lblStage_BodyWt_Mean.Values.Text")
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
        Me.lblStage_BodyWt_Mature.Values.Text = resources.GetString("lblStage_BodyWt_Mature.Values.Text")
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
        Me.lblStage_NumAnimals.Values.Text = resources.GetString("lblStage_NumAnimals.Values.Text")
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
        Me.lblStage_DaysInStage.Values.Text = resources.GetString("lblStage_DaysInStage.Values.Text")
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
        Me.lblStage_Age.Values.Text = resources.GetString("lblStage_Age.Values.Text")
        '
        'lblStage_ProductionType
        '
        resources.ApplyResources(Me.lblStage_ProductionType, "lblStage_ProductionType")
        Me.lblStage_ProductionType.Name = "lblStage_ProductionType"
        Me.lblStage_ProductionType.Values.Text = resources.GetString("lblStage_ProductionType.Values.Text")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.grpGradingSystem)
        Me.Panel1.Controls.Add(Me.grpPregnancy)
        Me.Panel1.Controls.Add(Me.grpLactation)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'grpGradingSystem
        '
        Me.grpGradingSystem.Controls.Add(Me.lblSRW_Unit)
        Me.grpGradingSystem.Controls.Add(Me.lblSRW)
        Me.grpGradingSystem.Controls.Add(Me.txtGradeOtherSRW)
        Me.grpGradingSystem.Controls.Add(Me.rdGradeOther)
        Me.grpGradingSystem.Controls.Add(Me.rdGradeSmall)
        Me.grpGradingSystem.Controls.Add(Me.rdGradeSlight)
        Me.grpGradingSystem.Controls.Add(Me.rdGradeTraces)
        Me.grpGradingSystem.Controls.Add(Me.rdGradeDevoid)
        resources.ApplyResources(Me.grpGradingSystem, "grpGradingSystem")
        Me.grpGradingSystem.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpGradingSystem.Name = "grpGradingSystem"
        Me.grpGradingSystem.TabStop = False
        '
        'lblSRW_Unit
        '
        resources.ApplyResources(Me.lblSRW_Unit, "lblSRW_Unit")
        Me.lblSRW_Unit.Name = "lblSRW_Unit"
        Me.lblSRW_Unit.Values.Text = resources.GetString("lblSRW_Unit.Values.Text")
        '
        'lblSRW
        '
        resources.ApplyResources(Me.lblSRW, "lblSRW")
        Me.lblSRW.Name = "lblSRW"
        Me.lblSRW.Values.Text = resources.GetString("lblSRW.Values.Text")
        '
        'txtGradeOtherSRW
        '
        resources.ApplyResources(Me.txtGradeOtherSRW, "txtGradeOtherSRW")
        Me.txtGradeOtherSRW.Name = "txtGradeOtherSRW"
        '
        'rdGradeOther
        '
        resources.ApplyResources(Me.rdGradeOther, "rdGradeOther")
        Me.rdGradeOther.Name = "rdGradeOther"
        Me.rdGradeOther.Values.Text = resources.GetString("rdGradeOther.Values.Text")
        '
        'rdGradeSmall
        '
        resources.ApplyResources(Me.rdGradeSmall, "rdGradeSmall")
        Me.rdGradeSmall.Name = "rdGradeSmall"
        Me.rdGradeSmall.Values.Text = resources.GetString("rdGradeSmall.Values.Text")
        '
        'rdGradeSlight
        '
        resources.ApplyResources(Me.rdGradeSlight, "rdGradeSlight")
        Me.rdGradeSlight.Name = "rdGradeSlight"
        Me.rdGradeSlight.Values.Text = resources.GetString("rdGradeSlight.Values.Text")
        '
        'rdGradeTraces
        '
        resources.ApplyResources(Me.rdGradeTraces, "rdGradeTraces")
        Me.rdGradeTraces.Name = "rdGradeTraces"
        Me.rdGradeTraces.Values.Text = resources.GetString("rdGradeTraces.Values.Text")
        '
        'rdGradeDevoid
        '
        resources.ApplyResources(Me.rdGradeDevoid, "rdGradeDevoid")
        Me.rdGradeDevoid.Name = "rdGradeDevoid"
        Me.rdGradeDevoid.Values.Text = resources.GetString("rdGradeDevoid.Values.Text")
        '
        'grpPregnancy
        '
        Me.grpPregnancy.Controls.Add(Me.lblFirstCalvingAge_Unit)
        Me.grpPregnancy.Controls.Add(Me.lblCalvingInterval_Unit)
        Me.grpPregnancy.Controls.Add(Me.lblDaysPregnant_Unit)
        Me.grpPregnancy.Controls.Add(Me.txtCalvingFirstAge)
        Me.grpPregnancy.Controls.Add(Me.lblStage_FirstCalvingAge)
        Me.grpPregnancy.Controls.Add(Me.txtDaysPregn)
        Me.grpPregnancy.Controls.Add(Me.txtBirthWt)
        Me.grpPregnancy.Controls.Add(Me.lblDaysPregnant)
        Me.grpPregnancy.Controls.Add(Me.lblStage_CalvingBirthWt_Unit)
        Me.grpPregnancy.Controls.Add(Me.lblStage_CalvingInterval)
        Me.grpPregnancy.Controls.Add(Me.txtCalvingInterval)
        Me.grpPregnancy.Controls.Add(Me.lblStage_CalvingBirthWt)
        resources.ApplyResources(Me.grpPregnancy, "grpPregnancy")
        Me.grpPregnancy.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpPregnancy.Name = "grpPregnancy"
        Me.grpPregnancy.TabStop = False
        '
        'lblFirstCalvingAge_Unit
        '
        resources.ApplyResources(Me.lblFirstCalvingAge_Unit, "lblFirstCalvingAge_Unit")
        Me.lblFirstCalvingAge_Unit.Name = "lblFirstCalvingAge_Unit"
        Me.lblFirstCalvingAge_Unit.Values.Text = resources.GetString("lblFirstCalvingAge_Unit.Values.Text")
        '
        'lblCalvingInterval_Unit
        '
        resources.ApplyResources(Me.lblCalvingInterval_Unit, "lblCalvingInterval_Unit")
        Me.lblCalvingInterval_Unit.Name = "lblCalvingInterval_Unit"
        Me.lblCalvingInterval_Unit.Values.Text = resources.GetString("lblCalvingInterval_Unit.Values.Text")
        '
        'lblDaysPregnant_Unit
        '
        resources.ApplyResources(Me.lblDaysPregnant_Unit, "lblDaysPregnant_Unit")
        Me.lblDaysPregnant_Unit.Name = "lblDaysPregnant_Unit"
        Me.lblDaysPregnant_Unit.Values.Text = resources.GetString("lblDaysPregnant_Unit.Values.Text")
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
        Me.lblStage_FirstCalvingAge.Values.Text = resources.GetString("lblStage_FirstCalvingAge.Values.Text")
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
        Me.lblDaysPregnant.Values.Text = resources.GetString("lblDaysPregnant.Values.Text")
        '
        'lblStage_CalvingBirthWt_Unit
        '
        resources.ApplyResources(Me.lblStage_CalvingBirthWt_Unit, "lblStage_CalvingBirthWt_Unit")
        Me.lblStage_CalvingBirthWt_Unit.Name = "lblStage_CalvingBirthWt_Unit"
        Me.lblStage_CalvingBirthWt_Unit.Values.Text = resources.GetString("lblStage_CalvingBirthWt_Unit.Values.Text")
        '
        'lblStage_CalvingInterval
        '
        resources.ApplyResources(Me.lblStage_CalvingInterval, "lblStage_CalvingInterval")
        Me.lblStage_CalvingInterval.Name = "lblStage_CalvingInterval"
        Me.lblStage_CalvingInterval.Values.Text = resources.GetString("lblStage_CalvingInterval.Values.Text")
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
        Me.lblStage_CalvingBirthWt.Values.Text = resources.GetString("lblStage_CalvingBirthWt.Values.Text")
        '
        'grpLactation
        '
        Me.grpLactation.Controls.Add(Me.lblStage_MilkProtein_Unit)
        Me.grpLactation.Controls.Add(Me.lblStage_MilkFat_Unit)
        Me.grpLactation.Controls.Add(Me.grpBxMilkProtein_Type)
        Me.grpLactation.Controls.Add(Me.txtMilkProtein)
        Me.grpLactation.Controls.Add(Me.txtLactNum)
        Me.grpLactation.Controls.Add(Me.txtMilkFat)
        Me.grpLactation.Controls.Add(Me.lblStage_MilkProtein)
        Me.grpLactation.Controls.Add(Me.txtDaysMilk)
        Me.grpLactation.Controls.Add(Me.lblStage_MilkFat)
        Me.grpLactation.Controls.Add(Me.txtMilkProduction)
        Me.grpLactation.Controls.Add(Me.lblMilkProduction_Unit)
        Me.grpLactation.Controls.Add(Me.lblLactatingNum)
        Me.grpLactation.Controls.Add(Me.grpRelMilk)
        Me.grpLactation.Controls.Add(Me.lblDaysMilk)
        Me.grpLactation.Controls.Add(Me.lblStage_MilkProduction)
        resources.ApplyResources(Me.grpLactation, "grpLactation")
        Me.grpLactation.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpLactation.Name = "grpLactation"
        Me.grpLactation.TabStop = False
        '
        'lblStage_MilkProtein_Unit
        '
        resources.ApplyResources(Me.lblStage_MilkProtein_Unit, "lblStage_MilkProtein_Unit")
        Me.lblStage_MilkProtein_Unit.Name = "lblStage_MilkProtein_Unit"
        Me.lblStage_MilkProtein_Unit.Values.Text = resources.GetString("lblStage_MilkProtein_Unit.Values.Text")
        '
        'lblStage_MilkFat_Unit
        '
        resources.ApplyResources(Me.lblStage_MilkFat_Unit, "lblStage_MilkFat_Unit")
        Me.lblStage_MilkFat_Unit.Name = "lblStage_MilkFat_Unit"
        Me.lblStage_MilkFat_Unit.Values.Text = resources.GetString("lblStage_MilkFat_Unit.Values.Text")
        '
        'grpBxMilkProtein_Type
        '
        Me.grpBxMilkProtein_Type.Controls.Add(Me.rdMilkProtein_Crude)
        Me.grpBxMilkProtein_Type.Controls.Add(Me.rdMilkProtein_True)
        resources.ApplyResources(Me.grpBxMilkProtein_Type, "grpBxMilkProtein_Type")
        Me.grpBxMilkProtein_Type.Name = "grpBxMilkProtein_Type"
        Me.grpBxMilkProtein_Type.TabStop = False
        '
        'rdMilkProtein_Crude
        '
        resources.ApplyResources(Me.rdMilkProtein_Crude, "rdMilkProtein_Crude")
        Me.rdMilkProtein_Crude.Name = "rdMilkProtein_Crude"
        Me.rdMilkProtein_Crude.Values.Text = resources.GetString("rdMilkProtein_Crude.Values.Text")
        '
        'rdMilkProtein_True
        '
        resources.ApplyResources(Me.rdMilkProtein_True, "rdMilkProtein_True")
        Me.rdMilkProtein_True.Name = "rdMilkProtein_True"
        Me.rdMilkProtein_True.Values.Text = resources.GetString("rdMilkProtein_True.Values.Text")
        '
        'txtMilkProtein
        '
        resources.ApplyResources(Me.txtMilkProtein, "txtMilkProtein")
        Me.txtMilkProtein.Name = "txtMilkProtein"
        '
        'txtLactNum
        '
        resources.ApplyResources(Me.txtLactNum, "txtLactNum")
        Me.txtLactNum.Name = "txtLactNum"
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
        Me.lblStage_MilkProtein.Values.Text = resources.GetString("lblStage_MilkProtein.Values.Text")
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
        Me.lblStage_MilkFat.Values.Text = resources.GetString("lblStage_MilkFat.Values.Text")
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
        Me.lblMilkProduction_Unit.Values.Text = resources.GetString("lblMilkProduction_Unit.Values.Text")
        '
        'lblLactatingNum
        '
        resources.ApplyResources(Me.lblLactatingNum, "lblLactatingNum")
        Me.lblLactatingNum.Name = "lblLactatingNum"
        Me.lblLactatingNum.Values.Text = resources.GetString("lblLactatingNum.Values.Text")
        '
        'grpRelMilk
        '
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_10)
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_9)
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_8)
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_7)
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_6)
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_5)
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_4)
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_3)
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_2)
        Me.grpRelMilk.Controls.Add(Me.rdStageMilk_1)
        resources.ApplyResources(Me.grpRelMilk, "grpRelMilk")
        Me.grpRelMilk.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpRelMilk.Name = "grpRelMilk"
        Me.grpRelMilk.TabStop = False
        '
        'rdStageMilk_10
        '
        resources.ApplyResources(Me.rdStageMilk_10, "rdStageMilk_10")
        Me.rdStageMilk_10.Name = "rdStageMilk_10"
        Me.rdStageMilk_10.Values.Text = resources.GetString("rdStageMilk_10.Values.Text")
        '
        'rdStageMilk_9
        '
        resources.ApplyResources(Me.rdStageMilk_9, "rdStageMilk_9")
        Me.rdStageMilk_9.Name = "rdStageMilk_9"
        Me.rdStageMilk_9.Values.Text = resources.GetString("rdStageMilk_9.Values.Text")
        '
        'rdStageMilk_8
        '
        resources.ApplyResources(Me.rdStageMilk_8, "rdStageMilk_8")
        Me.rdStageMilk_8.Name = "rdStageMilk_8"
        Me.rdStageMilk_8.Values.Text = resources.GetString("rdStageMilk_8.Values.Text")
        '
        'rdStageMilk_7
        '
        resources.ApplyResources(Me.rdStageMilk_7, "rdStageMilk_7")
        Me.rdStageMilk_7.Name = "rdStageMilk_7"
        Me.rdStageMilk_7.Values.Text = resources.GetString("rdStageMilk_7.Values.Text")
        '
        'rdStageMilk_6
        '
        resources.ApplyResources(Me.rdStageMilk_6, "rdStageMilk_6")
        Me.rdStageMilk_6.Name = "rdStageMilk_6"
        Me.rdStageMilk_6.Values.Text = resources.GetString("rdStageMilk_6.Values.Text")
        '
        'rdStageMilk_5
        '
        resources.ApplyResources(Me.rdStageMilk_5, "rdStageMilk_5")
        Me.rdStageMilk_5.Name = "rdStageMilk_5"
        Me.rdStageMilk_5.Values.Text = resources.GetString("rdStageMilk_5.Values.Text")
        '
        'rdStageMilk_4
        '
        resources.ApplyResources(Me.rdStageMilk_4, "rdStageMilk_4")
        Me.rdStageMilk_4.Name = "rdStageMilk_4"
        Me.rdStageMilk_4.Values.Text = resources.GetString("rdStageMilk_4.Values.Text")
        '
        'rdStageMilk_3
        '
        resources.ApplyResources(Me.rdStageMilk_3, "rdStageMilk_3")
        Me.rdStageMilk_3.Name = "rdStageMilk_3"
        Me.rdStageMilk_3.Values.Text = resources.GetString("rdStageMilk_3.Values.Text")
        '
        'rdStageMilk_2
        '
        resources.ApplyResources(Me.rdStageMilk_2, "rdStageMilk_2")
        Me.rdStageMilk_2.Name = "rdStageMilk_2"
        Me.rdStageMilk_2.Values.Text = resources.GetString("rdStageMilk_2.Values.Text")
        '
        'rdStageMilk_1
        '
        resources.ApplyResources(Me.rdStageMilk_1, "rdStageMilk_1")
        Me.rdStageMilk_1.Name = "rdStageMilk_1"
        Me.rdStageMilk_1.Values.Text = resources.GetString("rdStageMilk_1.Values.Text")
        '
        'lblDaysMilk
        '
        resources.ApplyResources(Me.lblDaysMilk, "lblDaysMilk")
        Me.lblDaysMilk.Name = "lblDaysMilk"
        Me.lblDaysMilk.Values.Text = resources.GetString("lblDaysMilk.Values.Text")
        '
        'lblStage_MilkProduction
        '
        resources.ApplyResources(Me.lblStage_MilkProduction, "lblStage_MilkProduction")
        Me.lblStage_MilkProduction.Name = "lblStage_MilkProduction"
        Me.lblStage_MilkProduction.Values.Text = resources.GetString("lblStage_MilkProduction.Values.Text")
        '
        'frmInputs
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.navMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmInputs"
        Me.spltGroup.Panel1.ResumeLayout(False)
        Me.spltGroup.Panel2.ResumeLayout(False)
        CType(Me.spltGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltGroup.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.grpBxGroupClimate.ResumeLayout(False)
        Me.grpBxGroupClimate.PerformLayout()
        CType(Me.cmbGroup_Panting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbGroup_HairCoat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBxRelHumidity.ResumeLayout(False)
        Me.grpBxRelHumidity.PerformLayout()
        Me.grpBxGroupTemperature.ResumeLayout(False)
        Me.grpBxGroupTemperature.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.cmbPhysicalActivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.tabFarm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFarm.ResumeLayout(False)
        CType(Me.navEnvironment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navEnvironment.ResumeLayout(False)
        CType(Me.tabEnvironSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEnvironSettings.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.grpBxFarmSettings_Language.ResumeLayout(False)
        CType(Me.cmbLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBxFarmSettings_Notes.ResumeLayout(False)
        Me.grpBxFarmSettings_Notes.PerformLayout()
        Me.grpBxFarmSettings_Energy.ResumeLayout(False)
        Me.grpBxFarmSettings_Energy.PerformLayout()
        Me.grpBxFarmSettings_Ration.ResumeLayout(False)
        Me.grpBxFarmSettings_Ration.PerformLayout()
        Me.grpBxFarm_Details.ResumeLayout(False)
        Me.grpBxFarm_Details.PerformLayout()
        Me.grpBxFarmSettings_Solution.ResumeLayout(False)
        Me.grpBxFarmSettings_Solution.PerformLayout()
        Me.grpBxFarmSettings_Unit.ResumeLayout(False)
        Me.grpBxFarmSettings_Unit.PerformLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabEnvironParams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEnvironParams.ResumeLayout(False)
        CType(Me.frmNavBacteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmNavBacteria.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.pnlBacteria.ResumeLayout(False)
        Me.pnlBacteria.PerformLayout()
        Me.grpBxFarmParm_Other.ResumeLayout(False)
        Me.grpBxFarmParm_Other.PerformLayout()
        Me.grpBxFarmParm_Composition.ResumeLayout(False)
        Me.grpBxFarmParm_Composition.PerformLayout()
        Me.grpBxFarmParm_Growth.ResumeLayout(False)
        Me.grpBxFarmParm_Growth.PerformLayout()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.pnlAmino.ResumeLayout(False)
        Me.pnlAmino.PerformLayout()
        CType(Me.dgvAminoAcids_Composition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGroup.ResumeLayout(False)
        CType(Me.tabAnimals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAnimals.ResumeLayout(False)
        CType(Me.KryptonPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel5.ResumeLayout(False)
        Me.pnlAnimalDesc.ResumeLayout(False)
        Me.pnlAnimalDesc.PerformLayout()
        Me.grpBxAnimalChar.ResumeLayout(False)
        Me.grpBxAnimalChar.PerformLayout()
        CType(Me.cmbHideType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBreedSystem.ResumeLayout(False)
        Me.grpBreedSystem.PerformLayout()
        CType(Me.cmbBreedSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBreed3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBreed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBreed1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBreedType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSpeciesSex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabStage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStage.ResumeLayout(False)
        CType(Me.KryptonPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel4.ResumeLayout(False)
        Me.KryptonSplitContainer2.Panel1.ResumeLayout(False)
        Me.KryptonSplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.KryptonSplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer2.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.grpBx_StageOption.ResumeLayout(False)
        Me.grpBx_StageOption.PerformLayout()
        CType(Me.cmbProductionType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCondtlScore.ResumeLayout(False)
        Me.grpCondtlScore.PerformLayout()
        Me.grpBxStage_BodyWt.ResumeLayout(False)
        Me.grpBxStage_BodyWt.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.grpGradingSystem.ResumeLayout(False)
        Me.grpGradingSystem.PerformLayout()
        Me.grpPregnancy.ResumeLayout(False)
        Me.grpPregnancy.PerformLayout()
        Me.grpLactation.ResumeLayout(False)
        Me.grpLactation.PerformLayout()
        Me.grpBxMilkProtein_Type.ResumeLayout(False)
        Me.grpBxMilkProtein_Type.PerformLayout()
        Me.grpRelMilk.ResumeLayout(False)
        Me.grpRelMilk.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
