Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtC120TFA As System.Windows.Forms.TextBox
    Friend WithEvents txtC120EE As System.Windows.Forms.TextBox
    Friend WithEvents txtC120DM As System.Windows.Forms.TextBox
    Friend WithEvents txtPigmentsEE As System.Windows.Forms.TextBox
    Friend WithEvents txtPigmentsDM As System.Windows.Forms.TextBox
    Friend WithEvents txtGlycerolEE As System.Windows.Forms.TextBox
    Friend WithEvents txtGlycerolDM As System.Windows.Forms.TextBox
    Friend WithEvents txtTFAEE As System.Windows.Forms.TextBox
    Friend WithEvents txtTFADM As System.Windows.Forms.TextBox
    Friend WithEvents txtEEDM As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtC183ID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtC183ID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtC182ID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtC182ID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtC181tID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtC181tID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtC181cID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtC181cID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtC180ID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtC180ID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtC161ID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtC161ID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtC160ID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtC160ID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtC140ID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtC140ID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtC120ID_NFree As System.Windows.Forms.TextBox
    Friend WithEvents txtC120ID_Free As System.Windows.Forms.TextBox
    Friend WithEvents txtEEID_NFree As System.Windows.Forms.TextBox
End Class
