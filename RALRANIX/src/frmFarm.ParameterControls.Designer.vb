Partial Class frmFarm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	Friend WithEvents lblHairDepth As System.Windows.Forms.Label
	Friend WithEvents lblHide As System.Windows.Forms.Label
	Friend WithEvents txtBodyWtFinal As System.Windows.Forms.TextBox
	Friend WithEvents txtBodyWtInitial As System.Windows.Forms.TextBox
	Friend WithEvents lblStage_BodyWt_Final As System.Windows.Forms.Label
	Friend WithEvents lblStage_BodyWt_Initial As System.Windows.Forms.Label
	Friend WithEvents txtBCSFinal As System.Windows.Forms.TextBox
	Friend WithEvents lblStage_BCS_Final As System.Windows.Forms.Label
	Friend WithEvents txtBCSInitial As System.Windows.Forms.TextBox
	Friend WithEvents lblStage_BCS_Initial As System.Windows.Forms.Label
	Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
	Friend WithEvents lblGroup_Panting As System.Windows.Forms.Label
    Friend WithEvents lblDecimals As System.Windows.Forms.Label
    Friend WithEvents grpBxFarmParm_Growth As System.Windows.Forms.GroupBox
	Friend WithEvents lblParmAmino_FC_MaintRate As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents lblParmAmino_NFC_MaintRate As System.Windows.Forms.Label
	Friend WithEvents lblParmAmino_FC_MaxYield As System.Windows.Forms.Label
	Friend WithEvents lblParmAmino_NFC_MaxYield As System.Windows.Forms.Label
	Friend WithEvents lblParmAmino_FC_MaintRateUnit As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents lblParmAmino_NFC_MaintRate_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParmAmino_FC_MaxYield_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParmAmino_NFC_MaxYield_Unit As System.Windows.Forms.Label
	Friend WithEvents grpBxFarmParm_Composition As System.Windows.Forms.GroupBox
	Friend WithEvents lblParamBact_TP_BCP As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_NucleicAcid_BCP As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_BCP As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_fat1 As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_CHO_A As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_CHO_B1 As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_Ash As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_CWP_BCP As System.Windows.Forms.Label
    Friend WithEvents lblParamBact_Carbohydrate1 As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_BCP_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_NucleicAcid_BCP_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_TP_BCP_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_CWP_BCP_Unit As System.Windows.Forms.Label
    Friend WithEvents lblParamBact_Carbohydrate1_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_CHO_A_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_CHO_B1_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_fat1_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_Ash_Unit As System.Windows.Forms.Label
	Friend WithEvents lblParamBact_ID As System.Windows.Forms.Label
	Friend WithEvents lblBacteriaEdit As System.Windows.Forms.Label
	Friend WithEvents grpBxFarmParm_Other As System.Windows.Forms.GroupBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents dgvAminoAcids_Composition As System.Windows.Forms.DataGridView
	Friend WithEvents txtAminoAcid_Composition As System.Windows.Forms.Label
	Friend WithEvents txtAminoAcid_Requirements As System.Windows.Forms.Label
	Friend WithEvents lblAminoEdit As System.Windows.Forms.Label
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents lblFarmSettings_Ration As System.Windows.Forms.Label
	Friend WithEvents lblFarmName As System.Windows.Forms.Label
	Friend WithEvents lblFarmSettings_Org As System.Windows.Forms.Label

#End Region

End Class
