Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCHO_B2_CHO As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B2_DM As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B1_NFC As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B1_CHO As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B1_DM As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A4_NFC As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A4_CHO As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A4_DM As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A3_NFC As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A3_CHO As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A3_DM As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A2_NFC As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A2_CHO As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A2_DM As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A1_NFC As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A1_CHO As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A1_DM As System.Windows.Forms.TextBox
    Friend WithEvents lblCHO_CHO_B1 As System.Windows.Forms.Label
    Friend WithEvents lblNDF2 As System.Windows.Forms.Label
    Friend WithEvents lblCHO2 As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblKd As System.Windows.Forms.Label
    Friend WithEvents lblNFC2 As System.Windows.Forms.Label
    Friend WithEvents lblDM2 As System.Windows.Forms.Label
    Friend WithEvents lblCHO_CHO_C As System.Windows.Forms.Label
    Friend WithEvents lblCHO_CHO_B3 As System.Windows.Forms.Label
    Friend WithEvents lblCHO_CHO_B2 As System.Windows.Forms.Label
    Friend WithEvents lblCHO_CHO_A4 As System.Windows.Forms.Label
    Friend WithEvents lblCHO_CHO_A3 As System.Windows.Forms.Label
    Friend WithEvents lblCHO_CHO_A2 As System.Windows.Forms.Label
    Friend WithEvents lblCHO_CHO_A1 As System.Windows.Forms.Label
    Friend WithEvents txtGnG1Kp As System.Windows.Forms.TextBox
    Friend WithEvents txtGnG1N As System.Windows.Forms.TextBox
    Friend WithEvents txtGnG1Kd As System.Windows.Forms.TextBox
    Friend WithEvents txtGnG1NDFD As System.Windows.Forms.TextBox
    Friend WithEvents tktGnG1_Kp As System.Windows.Forms.Label
    Friend WithEvents tktGnG1_Kd As System.Windows.Forms.Label
    Friend WithEvents txtGnG1Ke As System.Windows.Forms.TextBox
    Friend WithEvents RALRANIXGroupBox9 As RALRANIX.ctrlGroupBox.ctrlGroupBox
    Friend WithEvents tktGnG1_Lamda As System.Windows.Forms.Label
    Friend WithEvents tktGnG1_NDFD As System.Windows.Forms.Label
    Friend WithEvents tktGnG1_N As System.Windows.Forms.Label
    Friend WithEvents txtADIPCP As System.Windows.Forms.TextBox
    Friend WithEvents txtADIPDM As System.Windows.Forms.TextBox
End Class
