Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtNDIPCP As System.Windows.Forms.TextBox
    Friend WithEvents txtNDIPDM As System.Windows.Forms.TextBox
    Friend WithEvents txtNPNSP As System.Windows.Forms.TextBox
    Friend WithEvents txtNPNCP As System.Windows.Forms.TextBox
    Friend WithEvents txtNPNDM As System.Windows.Forms.TextBox
    Friend WithEvents txtSPCP As System.Windows.Forms.TextBox
    Friend WithEvents txtSPDM As System.Windows.Forms.TextBox
    Friend WithEvents txtCPDM As System.Windows.Forms.TextBox
    Friend WithEvents lblProtein_SP1 As System.Windows.Forms.Label
    Friend WithEvents lblProtein_CP1 As System.Windows.Forms.Label
    Friend WithEvents lblProtein_DM1 As System.Windows.Forms.Label
    Friend WithEvents lblProtein_ADIP As System.Windows.Forms.Label
    Friend WithEvents lblProtein_NDIP As System.Windows.Forms.Label
    Friend WithEvents lblProtein_NPN As System.Windows.Forms.Label
    Friend WithEvents lblProtein_SP As System.Windows.Forms.Label
    Friend WithEvents lblProtein_CP As System.Windows.Forms.Label
    Friend WithEvents txtVALCP As System.Windows.Forms.TextBox
    Friend WithEvents txtILECP As System.Windows.Forms.TextBox
    Friend WithEvents txtLEUCP As System.Windows.Forms.TextBox
    Friend WithEvents txtTRPRUP As System.Windows.Forms.TextBox
    Friend WithEvents txtPHERUP As System.Windows.Forms.TextBox
    Friend WithEvents txtHISRUP As System.Windows.Forms.TextBox
    Friend WithEvents txtVALRUP As System.Windows.Forms.TextBox
    Friend WithEvents txtILERUP As System.Windows.Forms.TextBox
    Friend WithEvents txtLEURUP As System.Windows.Forms.TextBox
    Friend WithEvents txtTHRRUP As System.Windows.Forms.TextBox
    Friend WithEvents txtARGRUP As System.Windows.Forms.TextBox
    Friend WithEvents txtLYSRUP As System.Windows.Forms.TextBox
    Friend WithEvents txtMETRUP As System.Windows.Forms.TextBox
    Friend WithEvents lblProtein_TRP As System.Windows.Forms.Label
    Friend WithEvents lblProtein_PHE As System.Windows.Forms.Label
    Friend WithEvents lblProtein_HIS As System.Windows.Forms.Label
    Friend WithEvents lblProtein_VAL As System.Windows.Forms.Label
    Friend WithEvents lblProtein_ILE As System.Windows.Forms.Label
End Class
