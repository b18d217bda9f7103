Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtOtherTFA As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherEE As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherDM As System.Windows.Forms.TextBox
    Friend WithEvents txtC183TFA As System.Windows.Forms.TextBox
    Friend WithEvents txtC183EE As System.Windows.Forms.TextBox
    Friend WithEvents txtC183DM As System.Windows.Forms.TextBox
    Friend WithEvents txtC182TFA As System.Windows.Forms.TextBox
    Friend WithEvents txtC182EE As System.Windows.Forms.TextBox
    Friend WithEvents txtC182DM As System.Windows.Forms.TextBox
    Friend WithEvents txtC181tTFA As System.Windows.Forms.TextBox
    Friend WithEvents txtC181tEE As System.Windows.Forms.TextBox
    Friend WithEvents txtC181tDM As System.Windows.Forms.TextBox
    Friend WithEvents txtC181cTFA As System.Windows.Forms.TextBox
    Friend WithEvents txtC181cEE As System.Windows.Forms.TextBox
    Friend WithEvents txtC181cDM As System.Windows.Forms.TextBox
    Friend WithEvents txtC180TFA As System.Windows.Forms.TextBox
    Friend WithEvents txtC180EE As System.Windows.Forms.TextBox
    Friend WithEvents txtC180DM As System.Windows.Forms.TextBox
    Friend WithEvents txtC161TFA As System.Windows.Forms.TextBox
    Friend WithEvents txtC161EE As System.Windows.Forms.TextBox
    Friend WithEvents txtC161DM As System.Windows.Forms.TextBox
    Friend WithEvents txtC160TFA As System.Windows.Forms.TextBox
    Friend WithEvents txtC160EE As System.Windows.Forms.TextBox
    Friend WithEvents txtC160DM As System.Windows.Forms.TextBox
    Friend WithEvents txtC140TFA As System.Windows.Forms.TextBox
    Friend WithEvents txtC140EE As System.Windows.Forms.TextBox
    Friend WithEvents txtC140DM As System.Windows.Forms.TextBox
End Class
