Partial Class frmFeeds
    Inherits System.Windows.Forms.Form


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmFeeds))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox11.Controls.Add(Me.txtSCT_DM)
        Me.GroupBox11.Controls.Add(Me.lblAlkaloids)
        Me.GroupBox11.Controls.Add(Me.Label48)
        Me.GroupBox11.Controls.Add(Me.txtSCT_TCT)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'txtODC_DM
        '
        resources.ApplyResources(Me.txtODC_DM, "txtODC_DM")
        Me.txtODC_DM.Name = "txtODC_DM"
        '
        'lblTCT
        '
        resources.ApplyResources(Me.lblTCT, "lblTCT")
        Me.lblTCT.Name = "lblTCT"
        '
        'txtTDC
        '
        Me.txtTDC.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtTDC, "txtTDC")
        Me.txtTDC.Name = "txtTDC"
        Me.txtTDC.ReadOnly = True
        '
        'txtTerpenoids_DM
        '
        resources.ApplyResources(Me.txtTerpenoids_DM, "txtTerpenoids_DM")
        Me.txtTerpenoids_DM.Name = "txtTerpenoids_DM"
        '
        'lblPCT
        '
        resources.ApplyResources(Me.lblPCT, "lblPCT")
        Me.lblPCT.Name = "lblPCT"
        '
        'lblODC
        '
        resources.ApplyResources(Me.lblODC, "lblODC")
        Me.lblODC.Name = "lblODC"
        '
        'lblFCT
        '
        resources.ApplyResources(Me.lblFCT, "lblFCT")
        Me.lblFCT.Name = "lblFCT"
        '
        'txtPCT_TCT
        '
        Me.txtPCT_TCT.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtPCT_TCT, "txtPCT_TCT")
        Me.txtPCT_TCT.Name = "txtPCT_TCT"
        '
        'txtAlkaloids_DM
        '
        resources.ApplyResources(Me.txtAlkaloids_DM, "txtAlkaloids_DM")
        Me.txtAlkaloids_DM.Name = "txtAlkaloids_DM"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'txtFCT_TCT
        '
        Me.txtFCT_TCT.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtFCT_TCT, "txtFCT_TCT")
        Me.txtFCT_TCT.Name = "txtFCT_TCT"
        Me.txtFCT_TCT.ReadOnly = True
        '
        'lblSCT
        '
        resources.ApplyResources(Me.lblSCT, "lblSCT")
        Me.lblSCT.Name = "lblSCT"
        '
        'lblTerpenoids
        '
        resources.ApplyResources(Me.lblTerpenoids, "lblTerpenoids")
        Me.lblTerpenoids.Name = "lblTerpenoids"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'txtFCT_DM
        '
        Me.txtFCT_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtFCT_DM, "txtFCT_DM")
        Me.txtFCT_DM.Name = "txtFCT_DM"
        Me.txtFCT_DM.ReadOnly = True
        '
        'txtTCT_DM
        '
        resources.ApplyResources(Me.txtTCT_DM, "txtTCT_DM")
        Me.txtTCT_DM.Name = "txtTCT_DM"
        '
        'txtPCT_DM
        '
        Me.txtPCT_DM.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtPCT_DM, "txtPCT_DM")
        Me.txtPCT_DM.Name = "txtPCT_DM"
        '
        'txtSCT_DM
        '
        resources.ApplyResources(Me.txtSCT_DM, "txtSCT_DM")
        Me.txtSCT_DM.Name = "txtSCT_DM"
        '
        'lblAlkaloids
        '
        resources.ApplyResources(Me.lblAlkaloids, "lblAlkaloids")
        Me.lblAlkaloids.Name = "lblAlkaloids"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'txtSCT_TCT
        '
        resources.ApplyResources(Me.txtSCT_TCT, "txtSCT_TCT")
        Me.txtSCT_TCT.Name = "txtSCT_TCT"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lblVitE_Unit)
        Me.GroupBox13.Controls.Add(Me.lblVitA)
        Me.GroupBox13.Controls.Add(Me.lblVitD_Unit)
        Me.GroupBox13.Controls.Add(Me.lblVitE)
        Me.GroupBox13.Controls.Add(Me.lblVitA_Unit)
        Me.GroupBox13.Controls.Add(Me.lblVitD)
        Me.GroupBox13.Controls.Add(Me.txtVitE)
        Me.GroupBox13.Controls.Add(Me.txtVitA)
        Me.GroupBox13.Controls.Add(Me.txtVitD)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'lblVitE_Unit
        '
        resources.ApplyResources(Me.lblVitE_Unit, "lblVitE_Unit")
        Me.lblVitE_Unit.Name = "lblVitE_Unit"
        '
        'lblVitA
        '
        resources.ApplyResources(Me.lblVitA, "lblVitA")
        Me.lblVitA.Name = "lblVitA"
        '
        'lblVitD_Unit
        '
        resources.ApplyResources(Me.lblVitD_Unit, "lblVitD_Unit")
        Me.lblVitD_Unit.Name = "lblVitD_Unit"
        '
        'lblVitE
        '
        resources.ApplyResources(Me.lblVitE, "lblVitE")
        Me.lblVitE.Name = "lblVitE"
        '
        'lblVitA_Unit
        '
        resources.ApplyResources(Me.lblVitA_Unit, "lblVitA_Unit")
        Me.lblVitA_Unit.Name = "lblVitA_Unit"
        '
        'lblVitD
        '
        resources.ApplyResources(Me.lblVitD, "lblVitD")
        Me.lblVitD.Name = "lblVitD"
        '
        'txtVitE
        '
        resources.ApplyResources(Me.txtVitE, "txtVitE")
        Me.txtVitE.Name = "txtVitE"
        '
        'txtVitA
        '
        resources.ApplyResources(Me.txtVitA, "txtVitA")
        Me.txtVitA.Name = "txtVitA"
        '
        'txtVitD
        '
        resources.ApplyResources(Me.txtVitD, "txtVitD")
        Me.txtVitD.Name = "txtVitD"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.lblMineral_Ca)
        Me.GroupBox12.Controls.Add(Me.txtCaBio)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Chromium)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Iodine)
        Me.GroupBox12.Controls.Add(Me.txtMgBio)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Cobalt)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Selenium)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Manganese)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Copper)
        Me.GroupBox12.Controls.Add(Me.txtPBio)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Zinc)
        Me.GroupBox12.Controls.Add(Me.txtCrBio)
        Me.GroupBox12.Controls.Add(Me.lblMineral_ID1)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Iron)
        Me.GroupBox12.Controls.Add(Me.txtIBio)
        Me.GroupBox12.Controls.Add(Me.txtAshID)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Sodium)
        Me.GroupBox12.Controls.Add(Me.txtCoBio)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Chlorine)
        Me.GroupBox12.Controls.Add(Me.txtSeBio)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Sulfur)
        Me.GroupBox12.Controls.Add(Me.txtMnBio)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Ash)
        Me.GroupBox12.Controls.Add(Me.txtFeBio)
        Me.GroupBox12.Controls.Add(Me.txtCuBio)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Potassium)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Mg)
        Me.GroupBox12.Controls.Add(Me.txtZnBio)
        Me.GroupBox12.Controls.Add(Me.txtCrAsh)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Phosphorus)
        Me.GroupBox12.Controls.Add(Me.txtCrDM)
        Me.GroupBox12.Controls.Add(Me.txtIAsh)
        Me.GroupBox12.Controls.Add(Me.lblMineral_DM)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Ash1)
        Me.GroupBox12.Controls.Add(Me.txtCoAsh)
        Me.GroupBox12.Controls.Add(Me.txtClDM)
        Me.GroupBox12.Controls.Add(Me.txtSDM)
        Me.GroupBox12.Controls.Add(Me.txtKBio)
        Me.GroupBox12.Controls.Add(Me.lblMineral_Bio1)
        Me.GroupBox12.Controls.Add(Me.txtSeAsh)
        Me.GroupBox12.Controls.Add(Me.txtNaBio)
        Me.GroupBox12.Controls.Add(Me.txtKDM)
        Me.GroupBox12.Controls.Add(Me.txtClBio)
        Me.GroupBox12.Controls.Add(Me.txtIDM)
        Me.GroupBox12.Controls.Add(Me.txtSBio)
        Me.GroupBox12.Controls.Add(Me.txtNaDM)
        Me.GroupBox12.Controls.Add(Me.txtMgDM)
        Me.GroupBox12.Controls.Add(Me.txtPDM)
        Me.GroupBox12.Controls.Add(Me.txtCoDM)
        Me.GroupBox12.Controls.Add(Me.txtFeAsh)
        Me.GroupBox12.Controls.Add(Me.txtMnAsh)
        Me.GroupBox12.Controls.Add(Me.txtCaDM)
        Me.GroupBox12.Controls.Add(Me.txtAshDM)
        Me.GroupBox12.Controls.Add(Me.lblMineral_ppmDM)
        Me.GroupBox12.Controls.Add(Me.txtCuAsh)
        Me.GroupBox12.Controls.Add(Me.txtSeDM)
        Me.GroupBox12.Controls.Add(Me.txtFeDM)
        Me.GroupBox12.Controls.Add(Me.txtZnAsh)
        Me.GroupBox12.Controls.Add(Me.txtZnDM)
        Me.GroupBox12.Controls.Add(Me.txtCuDM)
        Me.GroupBox12.Controls.Add(Me.txtCaAsh)
        Me.GroupBox12.Controls.Add(Me.txtMnDM)
        Me.GroupBox12.Controls.Add(Me.txtSAsh)
        Me.GroupBox12.Controls.Add(Me.txtPAsh)
        Me.GroupBox12.Controls.Add(Me.txtClAsh)
        Me.GroupBox12.Controls.Add(Me.txtKAsh)
        Me.GroupBox12.Controls.Add(Me.txtNaAsh)
        Me.GroupBox12.Controls.Add(Me.txtMgAsh)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'lblMineral_Ca
        '
        resources.ApplyResources(Me.lblMineral_Ca, "lblMineral_Ca")
        Me.lblMineral_Ca.Name = "lblMineral_Ca"
        '
        'txtCaBio
        '
        resources.ApplyResources(Me.txtCaBio, "txtCaBio")
        Me.txtCaBio.Name = "txtCaBio"
        '
        'lblMineral_Chromium
        '
        resources.ApplyResources(Me.lblMineral_Chromium, "lblMineral_Chromium")
        Me.lblMineral_Chromium.Name = "lblMineral_Chromium"
        '
        'lblMineral_Iodine
        '
        resources.ApplyResources(Me.lblMineral_Iodine, "lblMineral_Iodine")
        Me.lblMineral_Iodine.Name = "lblMineral_Iodine"
        '
        'txtMgBio
        '
        resources.ApplyResources(Me.txtMgBio, "txtMgBio")
        Me.txtMgBio.Name = "txtMgBio"
        '
        'lblMineral_Cobalt
        '
        resources.ApplyResources(Me.lblMineral_Cobalt, "lblMineral_Cobalt")
        Me.lblMineral_Cobalt.Name = "lblMineral_Cobalt"
        '
        'lblMineral_Selenium
        '
        resources.ApplyResources(Me.lblMineral_Selenium, "lblMineral_Selenium")
        Me.lblMineral_Selenium.Name = "lblMineral_Selenium"
        '
        'lblMineral_Manganese
        '
        resources.ApplyResources(Me.lblMineral_Manganese, "lblMineral_Manganese")
        Me.lblMineral_Manganese.Name = "lblMineral_Manganese"
        '
        'lblMineral_Copper
        '
        resources.ApplyResources(Me.lblMineral_Copper, "lblMineral_Copper")
        Me.lblMineral_Copper.Name = "lblMineral_Copper"
        '
        'txtPBio
        '
        resources.ApplyResources(Me.txtPBio, "txtPBio")
        Me.txtPBio.Name = "txtPBio"
        '
        'lblMineral_Zinc
        '
        resources.ApplyResources(Me.lblMineral_Zinc, "lblMineral_Zinc")
        Me.lblMineral_Zinc.Name = "lblMineral_Zinc"
        '
        'txtCrBio
        '
        resources.ApplyResources(Me.txtCrBio, "txtCrBio")
        Me.txtCrBio.Name = "txtCrBio"
        '
        'lblMineral_ID1
        '
        resources.ApplyResources(Me.lblMineral_ID1, "lblMineral_ID1")
        Me.lblMineral_ID1.Name = "lblMineral_ID1"
        '
        'lblMineral_Iron
        '
        resources.ApplyResources(Me.lblMineral_Iron, "lblMineral_Iron")
        Me.lblMineral_Iron.Name = "lblMineral_Iron"
        '
        'txtIBio
        '
        resources.ApplyResources(Me.txtIBio, "txtIBio")
        Me.txtIBio.Name = "txtIBio"
        '
        'txtAshID
        '
        resources.ApplyResources(Me.txtAshID, "txtAshID")
        Me.txtAshID.Name = "txtAshID"
        '
        'lblMineral_Sodium
        '
        resources.ApplyResources(Me.lblMineral_Sodium, "lblMineral_Sodium")
        Me.lblMineral_Sodium.Name = "lblMineral_Sodium"
        '
        'txtCoBio
        '
        resources.ApplyResources(Me.txtCoBio, "txtCoBio")
        Me.txtCoBio.Name = "txtCoBio"
        '
        'lblMineral_Chlorine
        '
        resources.ApplyResources(Me.lblMineral_Chlorine, "lblMineral_Chlorine")
        Me.lblMineral_Chlorine.Name = "lblMineral_Chlorine"
        '
        'txtSeBio
        '
        resources.ApplyResources(Me.txtSeBio, "txtSeBio")
        Me.txtSeBio.Name = "txtSeBio"
        '
        'lblMineral_Sulfur
        '
        resources.ApplyResources(Me.lblMineral_Sulfur, "lblMineral_Sulfur")
        Me.lblMineral_Sulfur.Name = "lblMineral_Sulfur"
        '
        'txtMnBio
        '
        resources.ApplyResources(Me.txtMnBio, "txtMnBio")
        Me.txtMnBio.Name = "txtMnBio"
        '
        'lblMineral_Ash
        '
        resources.ApplyResources(Me.lblMineral_Ash, "lblMineral_Ash")
        Me.lblMineral_Ash.Name = "lblMineral_Ash"
        '
        'txtFeBio
        '
        resources.ApplyResources(Me.txtFeBio, "txtFeBio")
        Me.txtFeBio.Name = "txtFeBio"
        '
        'txtCuBio
        '
        resources.ApplyResources(Me.txtCuBio, "txtCuBio")
        Me.txtCuBio.Name = "txtCuBio"
        '
        'lblMineral_Potassium
        '
        resources.ApplyResources(Me.lblMineral_Potassium, "lblMineral_Potassium")
        Me.lblMineral_Potassium.Name = "lblMineral_Potassium"
        '
        'lblMineral_Mg
        '
        resources.ApplyResources(Me.lblMineral_Mg, "lblMineral_Mg")
        Me.lblMineral_Mg.Name = "lblMineral_Mg"
        '
        'txtZnBio
        '
        resources.ApplyResources(Me.txtZnBio, "txtZnBio")
        Me.txtZnBio.Name = "txtZnBio"
        '
        'txtCrAsh
        '
        resources.ApplyResources(Me.txtCrAsh, "txtCrAsh")
        Me.txtCrAsh.Name = "txtCrAsh"
        '
        'lblMineral_Phosphorus
        '
        resources.ApplyResources(Me.lblMineral_Phosphorus, "lblMineral_Phosphorus")
        Me.lblMineral_Phosphorus.Name = "lblMineral_Phosphorus"
        '
        'txtCrDM
        '
        resources.ApplyResources(Me.txtCrDM, "txtCrDM")
        Me.txtCrDM.Name = "txtCrDM"
        '
        'txtIAsh
        '
        resources.ApplyResources(Me.txtIAsh, "txtIAsh")
        Me.txtIAsh.Name = "txtIAsh"
        '
        'lblMineral_DM
        '
        resources.ApplyResources(Me.lblMineral_DM, "lblMineral_DM")
        Me.lblMineral_DM.Name = "lblMineral_DM"
        '
        'lblMineral_Ash1
        '
        resources.ApplyResources(Me.lblMineral_Ash1, "lblMineral_Ash1")
        Me.lblMineral_Ash1.Name = "lblMineral_Ash1"
        '
        'txtCoAsh
        '
        resources.ApplyResources(Me.txtCoAsh, "txtCoAsh")
        Me.txtCoAsh.Name = "txtCoAsh"
        '
        'txtClDM
        '
        resources.ApplyResources(Me.txtClDM, "txtClDM")
        Me.txtClDM.Name = "txtClDM"
        '
        'txtSDM
        '
        resources.ApplyResources(Me.txtSDM, "txtSDM")
        Me.txtSDM.Name = "txtSDM"
        '
        'txtKBio
        '
        resources.ApplyResources(Me.txtKBio, "txtKBio")
        Me.txtKBio.Name = "txtKBio"
        '
        'lblMineral_Bio1
        '
        resources.ApplyResources(Me.lblMineral_Bio1, "lblMineral_Bio1")
        Me.lblMineral_Bio1.Name = "lblMineral_Bio1"
        '
        'txtSeAsh
        '
        resources.ApplyResources(Me.txtSeAsh, "txtSeAsh")
        Me.txtSeAsh.Name = "txtSeAsh"
        '
        'txtNaBio
        '
        resources.ApplyResources(Me.txtNaBio, "txtNaBio")
        Me.txtNaBio.Name = "txtNaBio"
        '
        'txtKDM
        '
        resources.ApplyResources(Me.txtKDM, "txtKDM")
        Me.txtKDM.Name = "txtKDM"
        '
        'txtClBio
        '
        resources.ApplyResources(Me.txtClBio, "txtClBio")
        Me.txtClBio.Name = "txtClBio"
        '
        'txtIDM
        '
        resources.ApplyResources(Me.txtIDM, "txtIDM")
        Me.txtIDM.Name = "txtIDM"
        '
        'txtSBio
        '
        resources.ApplyResources(Me.txtSBio, "txtSBio")
        Me.txtSBio.Name = "txtSBio"
        '
        'txtNaDM
        '
        resources.ApplyResources(Me.txtNaDM, "txtNaDM")
        Me.txtNaDM.Name = "txtNaDM"
        '
        'txtMgDM
        '
        resources.ApplyResources(Me.txtMgDM, "txtMgDM")
        Me.txtMgDM.Name = "txtMgDM"
        '
        'txtPDM
        '
        resources.ApplyResources(Me.txtPDM, "txtPDM")
        Me.txtPDM.Name = "txtPDM"
        '
        'txtCoDM
        '
        resources.ApplyResources(Me.txtCoDM, "txtCoDM")
        Me.txtCoDM.Name = "txtCoDM"
        '
        'txtFeAsh
        '
        resources.ApplyResources(Me.txtFeAsh, "txtFeAsh")
        Me.txtFeAsh.Name = "txtFeAsh"
        '
        'txtMnAsh
        '
        resources.ApplyResources(Me.txtMnAsh, "txtMnAsh")
        Me.txtMnAsh.Name = "txtMnAsh"
        '
        'txtCaDM
        '
        resources.ApplyResources(Me.txtCaDM, "txtCaDM")
        Me.txtCaDM.Name = "txtCaDM"
        '
        'txtAshDM
        '
        resources.ApplyResources(Me.txtAshDM, "txtAshDM")
        Me.txtAshDM.Name = "txtAshDM"
        '
        'lblMineral_ppmDM
        '
        resources.ApplyResources(Me.lblMineral_ppmDM, "lblMineral_ppmDM")
        Me.lblMineral_ppmDM.Name = "lblMineral_ppmDM"
        '
        'txtCuAsh
        '
        resources.ApplyResources(Me.txtCuAsh, "txtCuAsh")
        Me.txtCuAsh.Name = "txtCuAsh"
        '
        'txtSeDM
        '
        resources.ApplyResources(Me.txtSeDM, "txtSeDM")
        Me.txtSeDM.Name = "txtSeDM"
        '
        'txtFeDM
        '
        resources.ApplyResources(Me.txtFeDM, "txtFeDM")
        Me.txtFeDM.Name = "txtFeDM"
        '
        'txtZnAsh
        '
        resources.ApplyResources(Me.txtZnAsh, "txtZnAsh")
        Me.txtZnAsh.Name = "txtZnAsh"
        '
        'txtZnDM
        '
        resources.ApplyResources(Me.txtZnDM, "txtZnDM")
        Me.txtZnDM.Name = "txtZnDM"
        '
        'txtCuDM
        '
        resources.ApplyResources(Me.txtCuDM, "txtCuDM")
        Me.txtCuDM.Name = "txtCuDM"
        '
        'txtCaAsh
        '
        resources.ApplyResources(Me.txtCaAsh, "txtCaAsh")
        Me.txtCaAsh.Name = "txtCaAsh"
        '
        'txtMnDM
        '
        resources.ApplyResources(Me.txtMnDM, "txtMnDM")
        Me.txtMnDM.Name = "txtMnDM"
        '
        'txtSAsh
        '
        resources.ApplyResources(Me.txtSAsh, "txtSAsh")
        Me.txtSAsh.Name = "txtSAsh"
        '
        'txtPAsh
        '
        resources.ApplyResources(Me.txtPAsh, "txtPAsh")
        Me.txtPAsh.Name = "txtPAsh"
        '
        'txtClAsh
        '
        resources.ApplyResources(Me.txtClAsh, "txtClAsh")
        Me.txtClAsh.Name = "txtClAsh"
        '
        'txtKAsh
        '
        resources.ApplyResources(Me.txtKAsh, "txtKAsh")
        Me.txtKAsh.Name = "txtKAsh"
        '
        'txtNaAsh
        '
        resources.ApplyResources(Me.txtNaAsh, "txtNaAsh")
        Me.txtNaAsh.Name = "txtNaAsh"
        '
        'txtMgAsh
        '
        resources.ApplyResources(Me.txtMgAsh, "txtMgAsh")
        Me.txtMgAsh.Name = "txtMgAsh"
        '
        'dgvFeedProperties_1
        '
        Me.dgvFeedProperties_1.AllowUserToAddRows = False
        Me.dgvFeedProperties_1.AllowUserToDeleteRows = False
        Me.dgvFeedProperties_1.AllowUserToOrderColumns = True
        Me.dgvFeedProperties_1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFeedProperties_1.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.dgvFeedProperties_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvFeedProperties_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgvFeedProperties_1, "dgvFeedProperties_1")
        Me.dgvFeedProperties_1.EnableHeadersVisualStyles = False
        Me.dgvFeedProperties_1.GridColor = System.Drawing.SystemColors.Control
        Me.dgvFeedProperties_1.Name = "dgvFeedProperties_1"
        Me.dgvFeedProperties_1.RowHeadersVisible = False
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvFeedProperties_1.RowsDefaultCellStyle = DataGridViewCellStyle13
        '
        'dgvFeedProperties_2
        '
        Me.dgvFeedProperties_2.AllowUserToAddRows = False
        Me.dgvFeedProperties_2.AllowUserToDeleteRows = False
        Me.dgvFeedProperties_2.AllowUserToOrderColumns = True
        Me.dgvFeedProperties_2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFeedProperties_2.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.dgvFeedProperties_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvFeedProperties_2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgvFeedProperties_2, "dgvFeedProperties_2")
        Me.dgvFeedProperties_2.EnableHeadersVisualStyles = False
        Me.dgvFeedProperties_2.GridColor = System.Drawing.SystemColors.Control
        Me.dgvFeedProperties_2.Name = "dgvFeedProperties_2"
        Me.dgvFeedProperties_2.RowHeadersVisible = False
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvFeedProperties_2.RowsDefaultCellStyle = DataGridViewCellStyle14
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.DataGridView2)
        Me.GroupBox15.Controls.Add(Me.DataGridView1)
        Me.GroupBox15.Controls.Add(Me.C1Button4)
        Me.GroupBox15.Controls.Add(Me.C1Button5)
        Me.GroupBox15.Controls.Add(Me.C1Button6)
        Me.GroupBox15.Controls.Add(Me.C1Button7)
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView2.ColumnHeadersVisible = False
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 28
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.DataGridView1.RowTemplate.Height = 28
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'C1Button4
        '
        resources.ApplyResources(Me.C1Button4, "C1Button4")
        Me.C1Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button4.Image = Global.RALRANIX.My.Resources.Resources.vn0083_32
        Me.C1Button4.Name = "C1Button4"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button4, resources.GetString("C1Button4.ToolTip"))
        Me.C1Button4.UseVisualStyleBackColor = True
        Me.C1Button4.UseVisualStyleForeColor = False
        Me.C1Button4.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'C1Button5
        '
        resources.ApplyResources(Me.C1Button5, "C1Button5")
        Me.C1Button5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button5.Image = Global.RALRANIX.My.Resources.Resources.vn0084_32
        Me.C1Button5.Name = "C1Button5"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button5, resources.GetString("C1Button5.ToolTip"))
        Me.C1Button5.UseVisualStyleBackColor = True
        Me.C1Button5.UseVisualStyleForeColor = False
        Me.C1Button5.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'C1Button6
        '
        resources.ApplyResources(Me.C1Button6, "C1Button6")
        Me.C1Button6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button6.Image = Global.RALRANIX.My.Resources.Resources.wi0138_32
        Me.C1Button6.Name = "C1Button6"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button6, resources.GetString("C1Button6.ToolTip"))
        Me.C1Button6.UseVisualStyleBackColor = True
        Me.C1Button6.UseVisualStyleForeColor = False
        Me.C1Button6.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'C1Button7
        '
        resources.ApplyResources(Me.C1Button7, "C1Button7")
        Me.C1Button7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button7.Image = Global.RALRANIX.My.Resources.Resources.ni0107_32
        Me.C1Button7.Name = "C1Button7"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button7, resources.GetString("C1Button7.ToolTip"))
        Me.C1Button7.UseVisualStyleBackColor = True
        Me.C1Button7.UseVisualStyleForeColor = False
        Me.C1Button7.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.ListBox1)
        Me.GroupBox14.Controls.Add(Me.C1Button3)
        Me.GroupBox14.Controls.Add(Me.C1Button2)
        Me.GroupBox14.Controls.Add(Me.C1Button1)
        Me.GroupBox14.Controls.Add(Me.txtEditMixName)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'ListBox1
        '
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Name = "ListBox1"
        '
        'C1Button3
        '
        resources.ApplyResources(Me.C1Button3, "C1Button3")
        Me.C1Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button3.Image = Global.RALRANIX.My.Resources.Resources.wi0062_32
        Me.C1Button3.Name = "C1Button3"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button3, resources.GetString("C1Button3.ToolTip"))
        Me.C1Button3.UseVisualStyleBackColor = True
        Me.C1Button3.UseVisualStyleForeColor = False
        Me.C1Button3.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'C1Button2
        '
        resources.ApplyResources(Me.C1Button2, "C1Button2")
        Me.C1Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button2.Image = Global.RALRANIX.My.Resources.Resources.vn0084_32
        Me.C1Button2.Name = "C1Button2"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button2, resources.GetString("C1Button2.ToolTip"))
        Me.C1Button2.UseVisualStyleBackColor = True
        Me.C1Button2.UseVisualStyleForeColor = False
        Me.C1Button2.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'C1Button1
        '
        resources.ApplyResources(Me.C1Button1, "C1Button1")
        Me.C1Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button1.Image = Global.RALRANIX.My.Resources.Resources.wi0028_32
        Me.C1Button1.Name = "C1Button1"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button1, resources.GetString("C1Button1.ToolTip"))
        Me.C1Button1.UseVisualStyleBackColor = True
        Me.C1Button1.UseVisualStyleForeColor = False
        Me.C1Button1.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'txtEditMixName
        '
        Me.txtEditMixName.BackColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.txtEditMixName, "txtEditMixName")
        Me.txtEditMixName.Name = "txtEditMixName"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataGridView3)
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Controls.Add(Me.txtAssumeKp)
        Me.GroupBox1.Controls.Add(Me.C1Button8)
        Me.GroupBox1.Controls.Add(Me.lblAssumeKp)
        Me.GroupBox1.Controls.Add(Me.lblAssumeKpUnit)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView3, "DataGridView3")
        Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView3.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView3.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView3.EnableHeadersVisualStyles = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.RowTemplate.Height = 28
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox3.Name = "CheckBox3"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox3, resources.GetString("CheckBox3.ToolTip"))
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'txtAssumeKp
        '
        resources.ApplyResources(Me.txtAssumeKp, "txtAssumeKp")
        Me.txtAssumeKp.Name = "txtAssumeKp"
        '
        'C1Button8
        '
        resources.ApplyResources(Me.C1Button8, "C1Button8")
        Me.C1Button8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button8.Image = Global.RALRANIX.My.Resources.Resources.wi0102_32
        Me.C1Button8.Name = "C1Button8"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button8, resources.GetString("C1Button8.ToolTip"))
        Me.C1Button8.UseVisualStyleBackColor = True
        Me.C1Button8.UseVisualStyleForeColor = False
        Me.C1Button8.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'lblAssumeKp
        '
        resources.ApplyResources(Me.lblAssumeKp, "lblAssumeKp")
        Me.lblAssumeKp.Name = "lblAssumeKp"
        '
        'lblAssumeKpUnit
        '
        resources.ApplyResources(Me.lblAssumeKpUnit, "lblAssumeKpUnit")
        Me.lblAssumeKpUnit.Name = "lblAssumeKpUnit"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.Controls.Add(Me.C1TextBox1)
        Me.Panel3.Controls.Add(Me.lblSelectedFeed)
        Me.Panel3.Controls.Add(Me.Label35)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'C1TextBox1
        '
        Me.C1TextBox1.BackColor = System.Drawing.Color.White
        Me.C1TextBox1.BorderColor = System.Drawing.SystemColors.WindowFrame
        resources.ApplyResources(Me.C1TextBox1, "C1TextBox1")
        Me.C1TextBox1.Name = "C1TextBox1"
        Me.C1TextBox1.TextDetached = True
        Me.C1TextBox1.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'lblSelectedFeed
        '
        resources.ApplyResources(Me.lblSelectedFeed, "lblSelectedFeed")
        Me.lblSelectedFeed.Name = "lblSelectedFeed"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.BackgroundGradient = C1.Win.C1SuperTooltip.BackgroundGradient.None
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("wi0028-32.png", CType(resources.GetObject("C1SuperTooltip1.Images"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("vn0085-32.png", CType(resources.GetObject("C1SuperTooltip1.Images1"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("wi0062-32.png", CType(resources.GetObject("C1SuperTooltip1.Images2"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("vn0083-32.png", CType(resources.GetObject("C1SuperTooltip1.Images3"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("wi0138-32.png", CType(resources.GetObject("C1SuperTooltip1.Images4"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("ni0107-32.png", CType(resources.GetObject("C1SuperTooltip1.Images5"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("wi0102-32.png", CType(resources.GetObject("C1SuperTooltip1.Images6"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("vn0084-32.png", CType(resources.GetObject("C1SuperTooltip1.Images7"), System.Drawing.Image)))
        Me.C1SuperTooltip1.IsBalloon = True
        Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        Me.C1SuperTooltip1.RoundedCorners = True
        '
        'CheckBox5
        '
        resources.ApplyResources(Me.CheckBox5, "CheckBox5")
        Me.CheckBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox5.Name = "CheckBox5"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox5, resources.GetString("CheckBox5.ToolTip"))
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'btnQuickEdit
        '
        Me.btnQuickEdit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnQuickEdit, "btnQuickEdit")
        Me.btnQuickEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnQuickEdit.FlatAppearance.BorderSize = 0
        Me.btnQuickEdit.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnQuickEdit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnQuickEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnQuickEdit.Image = Global.RALRANIX.My.Resources.Resources.ni0113_32
        Me.btnQuickEdit.Name = "btnQuickEdit"
        Me.C1SuperTooltip1.SetToolTip(Me.btnQuickEdit, resources.GetString("btnQuickEdit.ToolTip"))
        Me.btnQuickEdit.UseVisualStyleBackColor = False
        '
        'btnRename
        '
        Me.btnRename.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnRename, "btnRename")
        Me.btnRename.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRename.FlatAppearance.BorderSize = 0
        Me.btnRename.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnRename.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnRename.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnRename.Image = Global.RALRANIX.My.Resources.Resources.wi0062_32
        Me.btnRename.Name = "btnRename"
        Me.C1SuperTooltip1.SetToolTip(Me.btnRename, resources.GetString("btnRename.ToolTip"))
        Me.btnRename.UseVisualStyleBackColor = False
        '
        'btnDuplicate
        '
        Me.btnDuplicate.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnDuplicate, "btnDuplicate")
        Me.btnDuplicate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDuplicate.FlatAppearance.BorderSize = 0
        Me.btnDuplicate.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnDuplicate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDuplicate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDuplicate.Image = Global.RALRANIX.My.Resources.Resources.nd0065_32
        Me.btnDuplicate.Name = "btnDuplicate"
        Me.C1SuperTooltip1.SetToolTip(Me.btnDuplicate, resources.GetString("btnDuplicate.ToolTip"))
        Me.btnDuplicate.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnSave.Image = Global.RALRANIX.My.Resources.Resources.wi0056_32
        Me.btnSave.Name = "btnSave"
        Me.C1SuperTooltip1.SetToolTip(Me.btnSave, resources.GetString("btnSave.ToolTip"))
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDelete.Image = Global.RALRANIX.My.Resources.Resources.vn0084_32
        Me.btnDelete.Name = "btnDelete"
        Me.C1SuperTooltip1.SetToolTip(Me.btnDelete, resources.GetString("btnDelete.ToolTip"))
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnDown
        '
        resources.ApplyResources(Me.btnDown, "btnDown")
        Me.btnDown.BackColor = System.Drawing.Color.Transparent
        Me.btnDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDown.FlatAppearance.BorderSize = 0
        Me.btnDown.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnDown.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDown.Image = Global.RALRANIX.My.Resources.Resources.vn0091_32
        Me.btnDown.Name = "btnDown"
        Me.C1SuperTooltip1.SetToolTip(Me.btnDown, resources.GetString("btnDown.ToolTip"))
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImport.FlatAppearance.BorderSize = 0
        Me.btnImport.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnImport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnImport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnImport.Image = Global.RALRANIX.My.Resources.Resources.ni0036_32
        Me.btnImport.Name = "btnImport"
        Me.C1SuperTooltip1.SetToolTip(Me.btnImport, resources.GetString("btnImport.ToolTip"))
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        resources.ApplyResources(Me.btnUp, "btnUp")
        Me.btnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUp.FlatAppearance.BorderSize = 0
        Me.btnUp.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnUp.Image = Global.RALRANIX.My.Resources.Resources.vn0092_32
        Me.btnUp.Name = "btnUp"
        Me.C1SuperTooltip1.SetToolTip(Me.btnUp, resources.GetString("btnUp.ToolTip"))
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnExport, "btnExport")
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnExport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnExport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnExport.Image = Global.RALRANIX.My.Resources.Resources.ni0042_32
        Me.btnExport.Name = "btnExport"
        Me.C1SuperTooltip1.SetToolTip(Me.btnExport, resources.GetString("btnExport.ToolTip"))
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Image = Global.RALRANIX.My.Resources.Resources.vn0083_32
        Me.btnAdd.Name = "btnAdd"
        Me.C1SuperTooltip1.SetToolTip(Me.btnAdd, resources.GetString("btnAdd.ToolTip"))
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'C1SplitContainer1
        '
        Me.C1SplitContainer1.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        Me.C1SplitContainer1.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.C1SplitContainer1, "C1SplitContainer1")
        Me.C1SplitContainer1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1SplitContainer1.Name = "C1SplitContainer1"
        Me.C1SplitContainer1.Panels.Add(Me.C1SplitterPanel1)
        Me.C1SplitContainer1.Panels.Add(Me.C1SplitterPanel2)
        Me.C1SplitContainer1.ToolTipGradient = CType(3, C1.Win.C1SplitContainer.ToolTipGradient)
        Me.C1SplitContainer1.UseParentVisualStyle = False
        '
        'C1SplitterPanel1
        '
        Me.C1SplitterPanel1.Controls.Add(Me.C1SplitContainer2)
        resources.ApplyResources(Me.C1SplitterPanel1, "C1SplitterPanel1")
        Me.C1SplitterPanel1.KeepRelativeSize = False
        Me.C1SplitterPanel1.Location = New System.Drawing.Point(0, 0)
        Me.C1SplitterPanel1.Name = "C1SplitterPanel1"
        Me.C1SplitterPanel1.Resizable = False
        Me.C1SplitterPanel1.Size = New System.Drawing.Size(411, 874)
        '
        'C1SplitContainer2
        '
        Me.C1SplitContainer2.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        resources.ApplyResources(Me.C1SplitContainer2, "C1SplitContainer2")
        Me.C1SplitContainer2.Name = "C1SplitContainer2"
        Me.C1SplitContainer2.Panels.Add(Me.C1SplitterPanel3)
        Me.C1SplitContainer2.Panels.Add(Me.C1SplitterPanel4)
        Me.C1SplitContainer2.ToolTipGradient = CType(3, C1.Win.C1SplitContainer.ToolTipGradient)
        Me.C1SplitContainer2.UseParentVisualStyle = False
        '
        'C1SplitterPanel3
        '
        resources.ApplyResources(Me.C1SplitterPanel3, "C1SplitterPanel3")
        Me.C1SplitterPanel3.Controls.Add(Me.Panel2)
        Me.C1SplitterPanel3.Controls.Add(Me.CheckBox5)
        Me.C1SplitterPanel3.Controls.Add(Me.TreeView1)
        Me.C1SplitterPanel3.KeepRelativeSize = False
        Me.C1SplitterPanel3.Location = New System.Drawing.Point(0, 0)
        Me.C1SplitterPanel3.Name = "C1SplitterPanel3"
        Me.C1SplitterPanel3.Resizable = False
        Me.C1SplitterPanel3.Size = New System.Drawing.Size(411, 552)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.Controls.Add(Me.btnQuickEdit)
        Me.Panel2.Controls.Add(Me.btnRename)
        Me.Panel2.Controls.Add(Me.btnDuplicate)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.btnDown)
        Me.Panel2.Controls.Add(Me.btnImport)
        Me.Panel2.Controls.Add(Me.btnUp)
        Me.Panel2.Controls.Add(Me.btnExport)
        Me.Panel2.Controls.Add(Me.btnAdd)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.White
        Me.TreeView1.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.TreeView1.HideSelection = False
        Me.TreeView1.HotTracking = True
        Me.TreeView1.ItemHeight = 30
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.ShowRootLines = False
        '
        'C1SplitterPanel4
        '
        Me.C1SplitterPanel4.Controls.Add(Me.txtPurchased)
        Me.C1SplitterPanel4.Controls.Add(Me.txtForage)
        Me.C1SplitterPanel4.Controls.Add(Me.txtCost)
        Me.C1SplitterPanel4.Controls.Add(Me.txtDM)
        Me.C1SplitterPanel4.Controls.Add(Me.C1ComboBox1)
        Me.C1SplitterPanel4.Controls.Add(Me.NumericUpDown1)
        Me.C1SplitterPanel4.Controls.Add(Me.lblCategory)
        Me.C1SplitterPanel4.Controls.Add(Me.Label45)
        Me.C1SplitterPanel4.Controls.Add(Me.lblPurchased)
        Me.C1SplitterPanel4.Controls.Add(Me.Label44)
        Me.C1SplitterPanel4.Controls.Add(Me.lblDecimals)
        Me.C1SplitterPanel4.Controls.Add(Me.lblFeedCost_Unit)
        Me.C1SplitterPanel4.Controls.Add(Me.lblDM_Unit)
        Me.C1SplitterPanel4.Controls.Add(Me.lblForaged)
        Me.C1SplitterPanel4.Controls.Add(Me.lblDM)
        Me.C1SplitterPanel4.Controls.Add(Me.lblCost)
        resources.ApplyResources(Me.C1SplitterPanel4, "C1SplitterPanel4")
        Me.C1SplitterPanel4.KeepRelativeSize = False
        Me.C1SplitterPanel4.Location = New System.Drawing.Point(0, 553)
        Me.C1SplitterPanel4.Name = "C1SplitterPanel4"
        Me.C1SplitterPanel4.Resizable = False
        Me.C1SplitterPanel4.Size = New System.Drawing.Size(411, 321)
        '
        'txtPurchased
        '
        resources.ApplyResources(Me.txtPurchased, "txtPurchased")
        Me.txtPurchased.Name = "txtPurchased"
        '
        'txtForage
        '
        resources.ApplyResources(Me.txtForage, "txtForage")
        Me.txtForage.Name = "txtForage"
        '
        'txtCost
        '
        resources.ApplyResources(Me.txtCost, "txtCost")
        Me.txtCost.Name = "txtCost"
        '
        'txtDM
        '
        resources.ApplyResources(Me.txtDM, "txtDM")
        Me.txtDM.Name = "txtDM"
        '
        'C1ComboBox1
        '
        Me.C1ComboBox1.AllowSpinLoop = False
        Me.C1ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.C1ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.C1ComboBox1.BackColor = System.Drawing.Color.White
        Me.C1ComboBox1.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox1, "C1ComboBox1")
        Me.C1ComboBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox1.InitialSelectedIndex = 0
        Me.C1ComboBox1.Items.Add("Energy concentrate")
        Me.C1ComboBox1.Items.Add("Grain-type forage")
        Me.C1ComboBox1.Items.Add("Grass forage")
        Me.C1ComboBox1.Items.Add("Legume forage")
        Me.C1ComboBox1.Items.Add("Protein concentrate")
        Me.C1ComboBox1.Items.Add("Mineral")
        Me.C1ComboBox1.Items.Add("Byproduct")
        Me.C1ComboBox1.Items.Add("Branded product")
        Me.C1ComboBox1.Name = "C1ComboBox1"
        Me.C1ComboBox1.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox1.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox1.TextDetached = True
        Me.C1ComboBox1.VisualStyleBaseStyle = CType(5, C1.Win.C1Input.VisualStyle)
        '
        'C1SplitterPanel2
        '
        Me.C1SplitterPanel2.Controls.Add(Me.C1DockingTab1)
        resources.ApplyResources(Me.C1SplitterPanel2, "C1SplitterPanel2")
        Me.C1SplitterPanel2.KeepRelativeSize = False
        Me.C1SplitterPanel2.Location = New System.Drawing.Point(412, 0)
        Me.C1SplitterPanel2.Name = "C1SplitterPanel2"
        Me.C1SplitterPanel2.Resizable = False
        Me.C1SplitterPanel2.Size = New System.Drawing.Size(916, 874)
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage4)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage5)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage6)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage7)
        resources.ApplyResources(Me.C1DockingTab1, "C1DockingTab1")
        Me.C1DockingTab1.HotTrack = True
        Me.C1DockingTab1.Indent = 0
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Padding = New System.Drawing.Point(3, 3)
        Me.C1DockingTab1.SelectedTabBold = True
        Me.C1DockingTab1.TabAreaSpacing = 3
        Me.C1DockingTab1.TabsSpacing = 0
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.C1DockingTab1.VisualStyleBase = CType(2, C1.Win.C1Command.VisualStyle)
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage1.Controls.Add(Me.grpBx_TDNReferences)
        Me.C1DockingTabPage1.Controls.Add(Me.grpBx_BasicChemicalAnalyses)
        Me.C1DockingTabPage1.Controls.Add(Me.grpBxSolutionLevel_0)
        Me.C1DockingTabPage1.Controls.Add(Me.grpBx_ProteinAminoAcids)
        Me.C1DockingTabPage1.Controls.Add(Me.grpBxSolutionLevel_1)
        resources.ApplyResources(Me.C1DockingTabPage1, "C1DockingTabPage1")
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage1.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage1.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage1.TabForeColorSelected = System.Drawing.Color.Black
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage2.Controls.Add(Me.C1DockingTab2)
        resources.ApplyResources(Me.C1DockingTabPage2, "C1DockingTabPage2")
    End Sub

End Class
