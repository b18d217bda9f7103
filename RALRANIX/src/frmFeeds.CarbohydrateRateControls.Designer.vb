Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtPropDM As System.Windows.Forms.TextBox
    Friend WithEvents txtAcNFC As System.Windows.Forms.TextBox
    Friend WithEvents txtAcDM As System.Windows.Forms.TextBox
    Friend WithEvents lblCHO_Ac As System.Windows.Forms.Label
    Friend WithEvents lblCHO_Prop As System.Windows.Forms.Label
    Friend WithEvents lblCHO_NDF As System.Windows.Forms.Label
    Friend WithEvents lblCHO_Butyrate As System.Windows.Forms.Label
    Friend WithEvents lblCHO_CHO_Tot As System.Windows.Forms.Label
    Friend WithEvents lblCHO_Lactate As System.Windows.Forms.Label
    Friend WithEvents lblCHO_ADF As System.Windows.Forms.Label
    Friend WithEvents lblCHO_OtherOA As System.Windows.Forms.Label
    Friend WithEvents lblCHO_Sugars As System.Windows.Forms.Label
    Friend WithEvents lblCHO_Lignin As System.Windows.Forms.Label
    Friend WithEvents lblCHO_Starch As System.Windows.Forms.Label
    Friend WithEvents lblCHO_SF As System.Windows.Forms.Label
    Friend WithEvents lblCHO_peNDF As System.Windows.Forms.Label
    Friend WithEvents lblDM1 As System.Windows.Forms.Label
    Friend WithEvents lblNFC1 As System.Windows.Forms.Label
    Friend WithEvents lblCHO_NFC As System.Windows.Forms.Label
    Friend WithEvents lblCHO_AdjNDF As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblNDF1 As System.Windows.Forms.Label
    Friend WithEvents lblCHO1 As System.Windows.Forms.Label
    Friend WithEvents txtCHO_B3_ID As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B3_Kd As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B2_ID As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B2_Kd As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B1_ID As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B1_Kd As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A4_ID As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A4_Kd As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A3_ID As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A3_Kd As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A2_ID As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A2_Kd As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A1_ID As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_A1_Kd As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_C_NDF As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_C_CHO As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_C_DM As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B3_NDF As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B3_CHO As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B3_DM As System.Windows.Forms.TextBox
    Friend WithEvents txtCHO_B2_NFC As System.Windows.Forms.TextBox
End Class
