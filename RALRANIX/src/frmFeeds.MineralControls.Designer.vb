Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtMgAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtMgDM As System.Windows.Forms.TextBox
    Friend WithEvents txtPAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtPDM As System.Windows.Forms.TextBox
    Friend WithEvents txtCaAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtKBio As System.Windows.Forms.TextBox
    Friend WithEvents txtAshID As System.Windows.Forms.TextBox
    Friend WithEvents txtNaBio As System.Windows.Forms.TextBox
    Friend WithEvents txtNaAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtNaDM As System.Windows.Forms.TextBox
    Friend WithEvents txtClBio As System.Windows.Forms.TextBox
    Friend WithEvents txtSBio As System.Windows.Forms.TextBox
    Friend WithEvents txtClAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtClDM As System.Windows.Forms.TextBox
    Friend WithEvents txtSAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtSDM As System.Windows.Forms.TextBox
    Friend WithEvents txtMnAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtMnDM As System.Windows.Forms.TextBox
    Friend WithEvents txtCuAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtCuDM As System.Windows.Forms.TextBox
    Friend WithEvents txtZnAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtZnDM As System.Windows.Forms.TextBox
    Friend WithEvents txtFeDM As System.Windows.Forms.TextBox
    Friend WithEvents txtFeBio As System.Windows.Forms.TextBox
    Friend WithEvents txtCuBio As System.Windows.Forms.TextBox
    Friend WithEvents txtZnBio As System.Windows.Forms.TextBox
    Friend WithEvents txtFeAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtCrBio As System.Windows.Forms.TextBox
End Class
