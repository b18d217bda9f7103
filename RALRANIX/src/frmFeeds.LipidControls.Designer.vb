Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtOther_Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtC183_Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtC182_Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtC181t_Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtC181c_Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtC180_Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtC161_Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtC160_Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtC140_Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtC120_Kp As System.Windows.Forms.TextBox
    Friend WithEvents RALRANIXGroupBox20 As RALRANIX.ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RALRANIXGroupBox21 As RALRANIX.ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RALRANIXGroupBox10 As RALRANIX.ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RALRANIXGroupBox11 As RALRANIX.ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RALRANIXGroupBox14 As RALRANIX.ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RALRANIXGroupBox17 As RALRANIX.ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RALRANIXGroupBox18 As RALRANIX.ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RALRANIXGroupBox19 As RALRANIX.ctrlGroupBox.ctrlGroupBox
    Friend WithEvents grpBxFatType As System.Windows.Forms.GroupBox
    Friend WithEvents lblLipid_AdjFactor As System.Windows.Forms.Label
    Friend WithEvents lblLipid_LipolysisRate As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Other As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Linoleic183 As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Linoleic182 As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Oleic181t As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Oleic As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Stearic As System.Windows.Forms.Label
    Friend WithEvents lblLipid_TFA As System.Windows.Forms.Label
    Friend WithEvents lblLipid_EE As System.Windows.Forms.Label
    Friend WithEvents lblLipid_DM As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Palmitoleic As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Palmitic As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Myristic As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Lauric As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Pigments As System.Windows.Forms.Label
    Friend WithEvents lblLipid_Glycerol As System.Windows.Forms.Label
    Friend WithEvents lblLipid_FattyAcids As System.Windows.Forms.Label
    Friend WithEvents lblLipid_EtherExtract As System.Windows.Forms.Label
    Friend WithEvents txtCFDM_Level0_1 As TextBox
    Friend WithEvents grpBx_TDNReferences As System.Windows.Forms.GroupBox
    Friend WithEvents txt_TRP_Level_0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_PHE_Level_0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_HIS_Level_0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_VAL_Level_0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ILE_Level_0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_LEU_Level_0_1 As System.Windows.Forms.TextBox

End Class
