Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMineral_Chromium As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Bio1 As System.Windows.Forms.Label
    Friend WithEvents lblMineral_ID1 As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Iodine As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Cobalt As System.Windows.Forms.Label
    Friend WithEvents lblMineral_ppmDM As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Selenium As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Manganese As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Copper As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Zinc As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Iron As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Sodium As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Chlorine As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Sulfur As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Ash1 As System.Windows.Forms.Label
    Friend WithEvents lblMineral_DM As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Potassium As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Mg As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Phosphorus As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Ca As System.Windows.Forms.Label
    Friend WithEvents lblMineral_Ash As System.Windows.Forms.Label
    Friend WithEvents lblTDNMaintLevel As System.Windows.Forms.Label
    Friend WithEvents lblRUP_MaintLevel As System.Windows.Forms.Label
    Friend WithEvents lblNE_Lactation As System.Windows.Forms.Label
    Friend WithEvents lblNE_Growth As System.Windows.Forms.Label
    Friend WithEvents lblNE_MaintLevel As System.Windows.Forms.Label
    Friend WithEvents lblNE_Dairy As System.Windows.Forms.Label
    Friend WithEvents lblNE_Beef As System.Windows.Forms.Label
    Friend WithEvents lblDM As System.Windows.Forms.Label
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents lblForaged As System.Windows.Forms.Label
    Friend WithEvents lblDecimals As System.Windows.Forms.Label
    Friend WithEvents lblPurchased As System.Windows.Forms.Label
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents lblVitD As System.Windows.Forms.Label
    Friend WithEvents lblVitE As System.Windows.Forms.Label
    Friend WithEvents lblVitA As System.Windows.Forms.Label
    Friend WithEvents txtRUP As System.Windows.Forms.TextBox
    Friend WithEvents txtTDN As System.Windows.Forms.TextBox
    Friend WithEvents txtNelDairy_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNelBeef_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNegDairy_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNegBeef_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNemDairy_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNemBeef_soln_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtCaDM As System.Windows.Forms.TextBox
    Friend WithEvents txtAshDM As System.Windows.Forms.TextBox
    Friend WithEvents txtKAsh As System.Windows.Forms.TextBox
    Friend WithEvents txtKDM As System.Windows.Forms.TextBox

End Class
