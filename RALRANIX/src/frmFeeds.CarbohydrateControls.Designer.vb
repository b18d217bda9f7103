Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtLigninDM_Level0_1 As System.Windows.Forms.TextBox
	Friend WithEvents txtNDFDM_Level0_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblNDFDM_Level0_1 As System.Windows.Forms.Label
    Friend WithEvents lblLigninDM_Level0_1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtCHOTot As System.Windows.Forms.TextBox
    Friend WithEvents txtAdjNDFCHO As System.Windows.Forms.TextBox
	Friend WithEvents txtAdjNDFDM As System.Windows.Forms.TextBox
	Friend WithEvents txtNFCCHO As System.Windows.Forms.TextBox
	Friend WithEvents txtNFCDM As System.Windows.Forms.TextBox
	Friend WithEvents txtpeNDFNDF As System.Windows.Forms.TextBox
	Friend WithEvents txtpeNDFDM As System.Windows.Forms.TextBox
	Friend WithEvents txtLigninNDF As System.Windows.Forms.TextBox
	Friend WithEvents txtLigninDM As System.Windows.Forms.TextBox
	Friend WithEvents txtADFDM As System.Windows.Forms.TextBox
	Friend WithEvents txtNDFCHO As System.Windows.Forms.TextBox
	Friend WithEvents txtNDFDM As System.Windows.Forms.TextBox
	Friend WithEvents txtSFNFC As System.Windows.Forms.TextBox
	Friend WithEvents txtSFDM As System.Windows.Forms.TextBox
	Friend WithEvents txtStarchNFC As System.Windows.Forms.TextBox
	Friend WithEvents txtStarchDM As System.Windows.Forms.TextBox
	Friend WithEvents txtSugarsNFC As System.Windows.Forms.TextBox
	Friend WithEvents txtSugarsDM As System.Windows.Forms.TextBox
	Friend WithEvents txtOANFC As System.Windows.Forms.TextBox
	Friend WithEvents txtOADM As System.Windows.Forms.TextBox
	Friend WithEvents txtLactNFC As System.Windows.Forms.TextBox
	Friend WithEvents txtLactDM As System.Windows.Forms.TextBox
	Friend WithEvents txtButNFC As System.Windows.Forms.TextBox
	Friend WithEvents txtButDM As System.Windows.Forms.TextBox
	Friend WithEvents txtPropNFC As System.Windows.Forms.TextBox

End Class
