Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCrAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtCrDM As System.Windows.Forms.TextBox
    Friend WithEvents txtIBio As System.Windows.Forms.TextBox
    Friend WithEvents txtIAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtIDM As System.Windows.Forms.TextBox
    Friend WithEvents txtCoBio As System.Windows.Forms.TextBox
    Friend WithEvents txtCoAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtCoDM As System.Windows.Forms.TextBox
    Friend WithEvents txtSeBio As System.Windows.Forms.TextBox
    Friend WithEvents txtSeAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtSeDM As System.Windows.Forms.TextBox
    Friend WithEvents txtMnBio As System.Windows.Forms.TextBox
    Friend WithEvents txtVitE As System.Windows.Forms.TextBox
    Friend WithEvents txtVitD As System.Windows.Forms.TextBox
    Friend WithEvents txtVitA As System.Windows.Forms.TextBox
    Friend WithEvents lblAssumeKpUnit As System.Windows.Forms.Label
    Friend WithEvents lblAssumeKp As System.Windows.Forms.Label
    Friend WithEvents txtAssumeKp As System.Windows.Forms.TextBox
    Friend WithEvents grpBxSolutionLevel_0 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTDNSolnLevel_0_Unit As System.Windows.Forms.Label
    Friend WithEvents txtNelGoats_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents lblNE_SolnLevel_0 As System.Windows.Forms.Label
    Friend WithEvents txtNelSheep_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNegGoats_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNegSheep_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNemGoats_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNemSheep_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents lblNE_Goat As System.Windows.Forms.Label
    Friend WithEvents lblNE_Sheep As System.Windows.Forms.Label
    Friend WithEvents grpBxSolutionLevel_1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNelGoats_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblNE_SolnLevel_1 As System.Windows.Forms.Label
    Friend WithEvents txtNelSheep_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNegGoats_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTDN_SolnLevel_1_Original As System.Windows.Forms.TextBox
End Class
