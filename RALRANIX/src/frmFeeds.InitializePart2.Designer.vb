Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFeeds))
        Me.grpBx_BasicChemicalAnalyses.Controls.Add(Me.txtNDFDM_Level0_1)
        Me.grpBx_BasicChemicalAnalyses.Controls.Add(Me.lblNDFDM_Level0_1)
        Me.grpBx_BasicChemicalAnalyses.Controls.Add(Me.lblLigninDM_Level0_1)
        resources.ApplyResources(Me.grpBx_BasicChemicalAnalyses, "grpBx_BasicChemicalAnalyses")
        Me.grpBx_BasicChemicalAnalyses.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.grpBx_BasicChemicalAnalyses.Name = "grpBx_BasicChemicalAnalyses"
        Me.grpBx_BasicChemicalAnalyses.TabStop = False
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'txtAshDM_Level0_1
        '
        resources.ApplyResources(Me.txtAshDM_Level0_1, "txtAshDM_Level0_1")
        Me.txtAshDM_Level0_1.Name = "txtAshDM_Level0_1"
        '
        'lblAshDM_Level0_1
        '
        resources.ApplyResources(Me.lblAshDM_Level0_1, "lblAshDM_Level0_1")
        Me.lblAshDM_Level0_1.Name = "lblAshDM_Level0_1"
        '
        'txtEEDM_Level0_1
        '
        resources.ApplyResources(Me.txtEEDM_Level0_1, "txtEEDM_Level0_1")
        Me.txtEEDM_Level0_1.Name = "txtEEDM_Level0_1"
        '
        'txtADIPDM_Level0_1
        '
        resources.ApplyResources(Me.txtADIPDM_Level0_1, "txtADIPDM_Level0_1")
        Me.txtADIPDM_Level0_1.Name = "txtADIPDM_Level0_1"
        '
        'lblADIPDM_Level0_1
        '
        resources.ApplyResources(Me.lblADIPDM_Level0_1, "lblADIPDM_Level0_1")
        Me.lblADIPDM_Level0_1.Name = "lblADIPDM_Level0_1"
        '
        'lblEEDM_Level0_1
        '
        resources.ApplyResources(Me.lblEEDM_Level0_1, "lblEEDM_Level0_1")
        Me.lblEEDM_Level0_1.Name = "lblEEDM_Level0_1"
        '
        'txtNDIPDM_Level0_1
        '
        resources.ApplyResources(Me.txtNDIPDM_Level0_1, "txtNDIPDM_Level0_1")
        Me.txtNDIPDM_Level0_1.Name = "txtNDIPDM_Level0_1"
        '
        'txtCPDM_Level0_1
        '
        resources.ApplyResources(Me.txtCPDM_Level0_1, "txtCPDM_Level0_1")
        Me.txtCPDM_Level0_1.Name = "txtCPDM_Level0_1"
        '
        'lblCPDM_Level0_1
        '
        resources.ApplyResources(Me.lblCPDM_Level0_1, "lblCPDM_Level0_1")
        Me.lblCPDM_Level0_1.Name = "lblCPDM_Level0_1"
        '
        'lblNDIPDM_Level0_1
        '
        resources.ApplyResources(Me.lblNDIPDM_Level0_1, "lblNDIPDM_Level0_1")
        Me.lblNDIPDM_Level0_1.Name = "lblNDIPDM_Level0_1"
        '
        'txtLigninDM_Level0_1
        '
        resources.ApplyResources(Me.txtLigninDM_Level0_1, "txtLigninDM_Level0_1")
        Me.txtLigninDM_Level0_1.Name = "txtLigninDM_Level0_1"
        '
        'txtNDFDM_Level0_1
        '
        resources.ApplyResources(Me.txtNDFDM_Level0_1, "txtNDFDM_Level0_1")
        Me.txtNDFDM_Level0_1.Name = "txtNDFDM_Level0_1"
        '
        'lblNDFDM_Level0_1
        '
        resources.ApplyResources(Me.lblNDFDM_Level0_1, "lblNDFDM_Level0_1")
        Me.lblNDFDM_Level0_1.Name = "lblNDFDM_Level0_1"
        '
        'lblLigninDM_Level0_1
        '
        resources.ApplyResources(Me.lblLigninDM_Level0_1, "lblLigninDM_Level0_1")
        Me.lblLigninDM_Level0_1.Name = "lblLigninDM_Level0_1"
        '
        'grpBx_ProteinAminoAcids
        '
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label46)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txtRUPID)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.lblRUP_MaintLevel2)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_TRP_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_PHE_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_HIS_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_VAL_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_ILE_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_LEU_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_THR_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_ARG_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_LYS_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txt_MET_Level_0_1)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label23)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label24)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label25)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label26)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label27)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label29)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label30)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label31)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label32)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.Label33)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.lblRUP_MaintLevel)
        Me.grpBx_ProteinAminoAcids.Controls.Add(Me.txtRUP)
        resources.ApplyResources(Me.grpBx_ProteinAminoAcids, "grpBx_ProteinAminoAcids")
        Me.grpBx_ProteinAminoAcids.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.grpBx_ProteinAminoAcids.Name = "grpBx_ProteinAminoAcids"
        Me.grpBx_ProteinAminoAcids.TabStop = False
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'txtRUPID
        '
        resources.ApplyResources(Me.txtRUPID, "txtRUPID")
        Me.txtRUPID.Name = "txtRUPID"
        '
        'lblRUP_MaintLevel2
        '
        resources.ApplyResources(Me.lblRUP_MaintLevel2, "lblRUP_MaintLevel2")
        Me.lblRUP_MaintLevel2.Name = "lblRUP_MaintLevel2"
        '
        'txt_TRP_Level_0_1
        '
        resources.ApplyResources(Me.txt_TRP_Level_0_1, "txt_TRP_Level_0_1")
        Me.txt_TRP_Level_0_1.Name = "txt_TRP_Level_0_1"
        '
        'txt_PHE_Level_0_1
        '
        resources.ApplyResources(Me.txt_PHE_Level_0_1, "txt_PHE_Level_0_1")
        Me.txt_PHE_Level_0_1.Name = "txt_PHE_Level_0_1"
        '
        'txt_HIS_Level_0_1
        '
        resources.ApplyResources(Me.txt_HIS_Level_0_1, "txt_HIS_Level_0_1")
        Me.txt_HIS_Level_0_1.Name = "txt_HIS_Level_0_1"
        '
        'txt_VAL_Level_0_1
        '
        resources.ApplyResources(Me.txt_VAL_Level_0_1, "txt_VAL_Level_0_1")
        Me.txt_VAL_Level_0_1.Name = "txt_VAL_Level_0_1"
        '
        'txt_ILE_Level_0_1
        '
        resources.ApplyResources(Me.txt_ILE_Level_0_1, "txt_ILE_Level_0_1")
        Me.txt_ILE_Level_0_1.Name = "txt_ILE_Level_0_1"
        '
        'txt_LEU_Level_0_1
        '
        resources.ApplyResources(Me.txt_LEU_Level_0_1, "txt_LEU_Level_0_1")
        Me.txt_LEU_Level_0_1.Name = "txt_LEU_Level_0_1"
        '
        'txt_THR_Level_0_1
        '
        resources.ApplyResources(Me.txt_THR_Level_0_1, "txt_THR_Level_0_1")
        Me.txt_THR_Level_0_1.Name = "txt_THR_Level_0_1"
        '
        'txt_ARG_Level_0_1
        '
        resources.ApplyResources(Me.txt_ARG_Level_0_1, "txt_ARG_Level_0_1")
        Me.txt_ARG_Level_0_1.Name = "txt_ARG_Level_0_1"
        '
        'txt_LYS_Level_0_1
        '
        resources.ApplyResources(Me.txt_LYS_Level_0_1, "txt_LYS_Level_0_1")
        Me.txt_LYS_Level_0_1.Name = "txt_LYS_Level_0_1"
        '
        'txt_MET_Level_0_1
        '
        resources.ApplyResources(Me.txt_MET_Level_0_1, "txt_MET_Level_0_1")
        Me.txt_MET_Level_0_1.Name = "txt_MET_Level_0_1"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'lblRUP_MaintLevel
        '
        resources.ApplyResources(Me.lblRUP_MaintLevel, "lblRUP_MaintLevel")
        Me.lblRUP_MaintLevel.Name = "lblRUP_MaintLevel"
        '
        'txtRUP
        '
        resources.ApplyResources(Me.txtRUP, "txtRUP")
        Me.txtRUP.Name = "txtRUP"
        '
        'grpBxSolutionLevel_1
        '
        Me.grpBxSolutionLevel_1.Controls.Add(Me.NumericUpDown2)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.Label54)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtEED_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtCPD_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.lblEED_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.lblCPD_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtPhi_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtPAF_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.lblPhi_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.lblPAF_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.lblTDN_SolnLevel_1_AdjFactor_Unit)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.lblTDN_SolnLevel_1_Adjusted)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.lblTDN_SolnLevel_1_AdjFactor)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.lblTDN_SolnLevel_1_Original)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtTDN_SolnLevel_1_Adjusted)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNelGoats_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.lblNE_SolnLevel_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNelSheep_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNegGoats_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtTDN_SolnLevel_1_Original)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNegSheep_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNemGoats_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.Label4)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNemSheep_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.Label5)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.Label6)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.Label7)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.Label8)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.Label9)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNelDairy_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.Label10)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNelBeef_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNemBeef_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNegDairy_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNemDairy_soln_1)
        Me.grpBxSolutionLevel_1.Controls.Add(Me.txtNegBeef_soln_1)
        resources.ApplyResources(Me.grpBxSolutionLevel_1, "grpBxSolutionLevel_1")
        Me.grpBxSolutionLevel_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.grpBxSolutionLevel_1.Name = "grpBxSolutionLevel_1"
        Me.grpBxSolutionLevel_1.TabStop = False
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.BackColor = System.Drawing.Color.White
        Me.NumericUpDown2.DecimalPlaces = 1
        resources.ApplyResources(Me.NumericUpDown2, "NumericUpDown2")
        Me.NumericUpDown2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.ReadOnly = True
        Me.NumericUpDown2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'txtEED_soln_1
        '
        resources.ApplyResources(Me.txtEED_soln_1, "txtEED_soln_1")
        Me.txtEED_soln_1.Name = "txtEED_soln_1"
        '
        'txtCPD_soln_1
        '
        resources.ApplyResources(Me.txtCPD_soln_1, "txtCPD_soln_1")
        Me.txtCPD_soln_1.Name = "txtCPD_soln_1"
        '
        'lblEED_soln_1
        '
        resources.ApplyResources(Me.lblEED_soln_1, "lblEED_soln_1")
        Me.lblEED_soln_1.Name = "lblEED_soln_1"
        '
        'lblCPD_soln_1
        '
        resources.ApplyResources(Me.lblCPD_soln_1, "lblCPD_soln_1")
        Me.lblCPD_soln_1.Name = "lblCPD_soln_1"
        '
        'txtPhi_soln_1
        '
        resources.ApplyResources(Me.txtPhi_soln_1, "txtPhi_soln_1")
        Me.txtPhi_soln_1.Name = "txtPhi_soln_1"
        '
        'txtPAF_soln_1
        '
        resources.ApplyResources(Me.txtPAF_soln_1, "txtPAF_soln_1")
        Me.txtPAF_soln_1.Name = "txtPAF_soln_1"
        '
        'lblPhi_soln_1
        '
        resources.ApplyResources(Me.lblPhi_soln_1, "lblPhi_soln_1")
        Me.lblPhi_soln_1.Name = "lblPhi_soln_1"
        '
        'lblPAF_soln_1
        '
        resources.ApplyResources(Me.lblPAF_soln_1, "lblPAF_soln_1")
        Me.lblPAF_soln_1.Name = "lblPAF_soln_1"
        '
        'lblTDN_SolnLevel_1_AdjFactor_Unit
        '
        resources.ApplyResources(Me.lblTDN_SolnLevel_1_AdjFactor_Unit, "lblTDN_SolnLevel_1_AdjFactor_Unit")
        Me.lblTDN_SolnLevel_1_AdjFactor_Unit.Name = "lblTDN_SolnLevel_1_AdjFactor_Unit"
        '
        'lblTDN_SolnLevel_1_Adjusted
        '
        resources.ApplyResources(Me.lblTDN_SolnLevel_1_Adjusted, "lblTDN_SolnLevel_1_Adjusted")
        Me.lblTDN_SolnLevel_1_Adjusted.Name = "lblTDN_SolnLevel_1_Adjusted"
        '
        'lblTDN_SolnLevel_1_AdjFactor
        '
        resources.ApplyResources(Me.lblTDN_SolnLevel_1_AdjFactor, "lblTDN_SolnLevel_1_AdjFactor")
        Me.lblTDN_SolnLevel_1_AdjFactor.Name = "lblTDN_SolnLevel_1_AdjFactor"
        '
        'lblTDN_SolnLevel_1_Original
        '
        resources.ApplyResources(Me.lblTDN_SolnLevel_1_Original, "lblTDN_SolnLevel_1_Original")
        Me.lblTDN_SolnLevel_1_Original.Name = "lblTDN_SolnLevel_1_Original"
        '
        'txtTDN_SolnLevel_1_Adjusted
        '
        Me.txtTDN_SolnLevel_1_Adjusted.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtTDN_SolnLevel_1_Adjusted, "txtTDN_SolnLevel_1_Adjusted")
        Me.txtTDN_SolnLevel_1_Adjusted.Name = "txtTDN_SolnLevel_1_Adjusted"
        Me.txtTDN_SolnLevel_1_Adjusted.ReadOnly = True
        '
        'txtNelGoats_soln_1
        '
        Me.txtNelGoats_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNelGoats_soln_1, "txtNelGoats_soln_1")
        Me.txtNelGoats_soln_1.Name = "txtNelGoats_soln_1"
        Me.txtNelGoats_soln_1.ReadOnly = True
        '
        'lblNE_SolnLevel_1
        '
        resources.ApplyResources(Me.lblNE_SolnLevel_1, "lblNE_SolnLevel_1")
        Me.lblNE_SolnLevel_1.Name = "lblNE_SolnLevel_1"
        '
        'txtNelSheep_soln_1
        '
        Me.txtNelSheep_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNelSheep_soln_1, "txtNelSheep_soln_1")
        Me.txtNelSheep_soln_1.Name = "txtNelSheep_soln_1"
        Me.txtNelSheep_soln_1.ReadOnly = True
        '
        'txtNegGoats_soln_1
        '
        Me.txtNegGoats_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNegGoats_soln_1, "txtNegGoats_soln_1")
        Me.txtNegGoats_soln_1.Name = "txtNegGoats_soln_1"
        Me.txtNegGoats_soln_1.ReadOnly = True
        '
        'txtTDN_SolnLevel_1_Original
        '
        Me.txtTDN_SolnLevel_1_Original.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtTDN_SolnLevel_1_Original, "txtTDN_SolnLevel_1_Original")
        Me.txtTDN_SolnLevel_1_Original.Name = "txtTDN_SolnLevel_1_Original"
        Me.txtTDN_SolnLevel_1_Original.ReadOnly = True
        '
        'txtNegSheep_soln_1
        '
        Me.txtNegSheep_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNegSheep_soln_1, "txtNegSheep_soln_1")
        Me.txtNegSheep_soln_1.Name = "txtNegSheep_soln_1"
        Me.txtNegSheep_soln_1.ReadOnly = True
        '
        'txtNemGoats_soln_1
        '
        Me.txtNemGoats_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNemGoats_soln_1, "txtNemGoats_soln_1")
        Me.txtNemGoats_soln_1.Name = "txtNemGoats_soln_1"
        Me.txtNemGoats_soln_1.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtNemSheep_soln_1
        '
        Me.txtNemSheep_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNemSheep_soln_1, "txtNemSheep_soln_1")
        Me.txtNemSheep_soln_1.Name = "txtNemSheep_soln_1"
        Me.txtNemSheep_soln_1.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtNelDairy_soln_1
        '
        Me.txtNelDairy_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNelDairy_soln_1, "txtNelDairy_soln_1")
        Me.txtNelDairy_soln_1.Name = "txtNelDairy_soln_1"
        Me.txtNelDairy_soln_1.ReadOnly = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtNelBeef_soln_1
        '
        Me.txtNelBeef_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNelBeef_soln_1, "txtNelBeef_soln_1")
        Me.txtNelBeef_soln_1.Name = "txtNelBeef_soln_1"
        Me.txtNelBeef_soln_1.ReadOnly = True
        '
        'txtNemBeef_soln_1
        '
        Me.txtNemBeef_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNemBeef_soln_1, "txtNemBeef_soln_1")
        Me.txtNemBeef_soln_1.Name = "txtNemBeef_soln_1"
        Me.txtNemBeef_soln_1.ReadOnly = True
        '
        'txtNegDairy_soln_1
        '
        Me.txtNegDairy_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNegDairy_soln_1, "txtNegDairy_soln_1")
        Me.txtNegDairy_soln_1.Name = "txtNegDairy_soln_1"
        Me.txtNegDairy_soln_1.ReadOnly = True
        '
        'txtNemDairy_soln_1
        '
        Me.txtNemDairy_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNemDairy_soln_1, "txtNemDairy_soln_1")
        Me.txtNemDairy_soln_1.Name = "txtNemDairy_soln_1"
        Me.txtNemDairy_soln_1.ReadOnly = True
        '
        'txtNegBeef_soln_1
        '
        Me.txtNegBeef_soln_1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNegBeef_soln_1, "txtNegBeef_soln_1")
        Me.txtNegBeef_soln_1.Name = "txtNegBeef_soln_1"
        Me.txtNegBeef_soln_1.ReadOnly = True
        '
        'grpBxSolutionLevel_0
        '
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNelGoats_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblNE_SolnLevel_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNelSheep_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblTDNSolnLevel_0_Unit)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNegGoats_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtTDN)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNegSheep_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblTDNMaintLevel)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNemGoats_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblNE_Beef)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNemSheep_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblNE_Dairy)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblNE_Goat)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblNE_Lactation)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblNE_Sheep)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblNE_Growth)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNelDairy_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.lblNE_MaintLevel)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNelBeef_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNemBeef_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNegDairy_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNemDairy_soln_0)
        Me.grpBxSolutionLevel_0.Controls.Add(Me.txtNegBeef_soln_0)
        resources.ApplyResources(Me.grpBxSolutionLevel_0, "grpBxSolutionLevel_0")
        Me.grpBxSolutionLevel_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.grpBxSolutionLevel_0.Name = "grpBxSolutionLevel_0"
        Me.grpBxSolutionLevel_0.TabStop = False
        '
        'txtNelGoats_soln_0
        '
        resources.ApplyResources(Me.txtNelGoats_soln_0, "txtNelGoats_soln_0")
        Me.txtNelGoats_soln_0.Name = "txtNelGoats_soln_0"
        '
        'lblNE_SolnLevel_0
        '
        resources.ApplyResources(Me.lblNE_SolnLevel_0, "lblNE_SolnLevel_0")
        Me.lblNE_SolnLevel_0.Name = "lblNE_SolnLevel_0"
        '
        'txtNelSheep_soln_0
        '
        resources.ApplyResources(Me.txtNelSheep_soln_0, "txtNelSheep_soln_0")
        Me.txtNelSheep_soln_0.Name = "txtNelSheep_soln_0"
        '
        'lblTDNSolnLevel_0_Unit
        '
        resources.ApplyResources(Me.lblTDNSolnLevel_0_Unit, "lblTDNSolnLevel_0_Unit")
        Me.lblTDNSolnLevel_0_Unit.Name = "lblTDNSolnLevel_0_Unit"
        '
        'txtNegGoats_soln_0
        '
        resources.ApplyResources(Me.txtNegGoats_soln_0, "txtNegGoats_soln_0")
        Me.txtNegGoats_soln_0.Name = "txtNegGoats_soln_0"
        '
        'txtTDN
        '
        resources.ApplyResources(Me.txtTDN, "txtTDN")
        Me.txtTDN.Name = "txtTDN"
        '
        'txtNegSheep_soln_0
        '
        resources.ApplyResources(Me.txtNegSheep_soln_0, "txtNegSheep_soln_0")
        Me.txtNegSheep_soln_0.Name = "txtNegSheep_soln_0"
        '
        'lblTDNMaintLevel
        '
        resources.ApplyResources(Me.lblTDNMaintLevel, "lblTDNMaintLevel")
        Me.lblTDNMaintLevel.Name = "lblTDNMaintLevel"
        '
        'txtNemGoats_soln_0
        '
        resources.ApplyResources(Me.txtNemGoats_soln_0, "txtNemGoats_soln_0")
        Me.txtNemGoats_soln_0.Name = "txtNemGoats_soln_0"
        '
        'lblNE_Beef
        '
        resources.ApplyResources(Me.lblNE_Beef, "lblNE_Beef")
        Me.lblNE_Beef.Name = "lblNE_Beef"
        '
        'txtNemSheep_soln_0
        '
        resources.ApplyResources(Me.txtNemSheep_soln_0, "txtNemSheep_soln_0")
        Me.txtNemSheep_soln_0.Name = "txtNemSheep_soln_0"
        '
        'lblNE_Dairy
        '
        resources.ApplyResources(Me.lblNE_Dairy, "lblNE_Dairy")
        Me.lblNE_Dairy.Name = "lblNE_Dairy"
        '
        'lblNE_Goat
        '
        resources.ApplyResources(Me.lblNE_Goat, "lblNE_Goat")
        Me.lblNE_Goat.Name = "lblNE_Goat"
        '
        'lblNE_Lactation
        '
        resources.ApplyResources(Me.lblNE_Lactation, "lblNE_Lactation")
        Me.lblNE_Lactation.Name = "lblNE_Lactation"
        '
        'lblNE_Sheep
        '
        resources.ApplyResources(Me.lblNE_Sheep, "lblNE_Sheep")
        Me.lblNE_Sheep.Name = "lblNE_Sheep"
        '
        'lblNE_Growth
        '
        resources.ApplyResources(Me.lblNE_Growth, "lblNE_Growth")
        Me.lblNE_Growth.Name = "lblNE_Growth"
        '
        'txtNelDairy_soln_0
        '
        resources.ApplyResources(Me.txtNelDairy_soln_0, "txtNelDairy_soln_0")
        Me.txtNelDairy_soln_0.Name = "txtNelDairy_soln_0"
        '
        'lblNE_MaintLevel
        '
        resources.ApplyResources(Me.lblNE_MaintLevel, "lblNE_MaintLevel")
        Me.lblNE_MaintLevel.Name = "lblNE_MaintLevel"
        '
        'txtNelBeef_soln_0
        '
        resources.ApplyResources(Me.txtNelBeef_soln_0, "txtNelBeef_soln_0")
        Me.txtNelBeef_soln_0.Name = "txtNelBeef_soln_0"
        '
        'txtNemBeef_soln_0
        '
        resources.ApplyResources(Me.txtNemBeef_soln_0, "txtNemBeef_soln_0")
        Me.txtNemBeef_soln_0.Name = "txtNemBeef_soln_0"
        '
        'txtNegDairy_soln_0
        '
        resources.ApplyResources(Me.txtNegDairy_soln_0, "txtNegDairy_soln_0")
        Me.txtNegDairy_soln_0.Name = "txtNegDairy_soln_0"
        '
        'txtNemDairy_soln_0
        '
        resources.ApplyResources(Me.txtNemDairy_soln_0, "txtNemDairy_soln_0")
        Me.txtNemDairy_soln_0.Name = "txtNemDairy_soln_0"
        '
        'txtNegBeef_soln_0
        '
        resources.ApplyResources(Me.txtNegBeef_soln_0, "txtNegBeef_soln_0")
        Me.txtNegBeef_soln_0.Name = "txtNegBeef_soln_0"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButton19)
        Me.GroupBox5.Controls.Add(Me.txtCHOC_L)
        Me.GroupBox5.Controls.Add(Me.RadioButton20)
        Me.GroupBox5.Controls.Add(Me.txtCHOC_S)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'RadioButton19
        '
        resources.ApplyResources(Me.RadioButton19, "RadioButton19")
        Me.RadioButton19.Name = "RadioButton19"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton19, resources.GetString("RadioButton19.ToolTip"))
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'txtCHOC_L
        '
        resources.ApplyResources(Me.txtCHOC_L, "txtCHOC_L")
        Me.txtCHOC_L.Name = "txtCHOC_L"
        Me.C1SuperTooltip1.SetToolTip(Me.txtCHOC_L, resources.GetString("txtCHOC_L.ToolTip"))
        '
        'RadioButton20
        '
        resources.ApplyResources(Me.RadioButton20, "RadioButton20")
        Me.RadioButton20.Checked = True
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton20, resources.GetString("RadioButton20.ToolTip"))
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'txtCHOC_S
        '
        resources.ApplyResources(Me.txtCHOC_S, "txtCHOC_S")
        Me.txtCHOC_S.Name = "txtCHOC_S"
        Me.C1SuperTooltip1.SetToolTip(Me.txtCHOC_S, resources.GetString("txtCHOC_S.ToolTip"))
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txtGnG1Ke)
        Me.GroupBox4.Controls.Add(Me.txtGnG1Lambda_R)
        Me.GroupBox4.Controls.Add(Me.RALRANIXGroupBox9)
        Me.GroupBox4.Controls.Add(Me.txtGnG1N)
        Me.GroupBox4.Controls.Add(Me.txtGnG1Kp)
        Me.GroupBox4.Controls.Add(Me.tktGnG1_N)
        Me.GroupBox4.Controls.Add(Me.tktGnG1_NDFD)
        Me.GroupBox4.Controls.Add(Me.txtGnG1Kd)
        Me.GroupBox4.Controls.Add(Me.tktGnG1_Lamda)
        Me.GroupBox4.Controls.Add(Me.txtGnG1NDFD)
        Me.GroupBox4.Controls.Add(Me.tktGnG1_Kd)
        Me.GroupBox4.Controls.Add(Me.tktGnG1_Kp)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtGnG1Ke
        '
        resources.ApplyResources(Me.txtGnG1Ke, "txtGnG1Ke")
        Me.txtGnG1Ke.Name = "txtGnG1Ke"
        '
        'txtGnG1Lambda_R
        '
        resources.ApplyResources(Me.txtGnG1Lambda_R, "txtGnG1Lambda_R")
        Me.txtGnG1Lambda_R.Name = "txtGnG1Lambda_R"
        '
        'RALRANIXGroupBox9
        '
        Me.RALRANIXGroupBox9.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox9.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox9.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.RALRANIXGroupBox9.Controls.Add(Me.RadioButton2)
        Me.RALRANIXGroupBox9.Controls.Add(Me.RadioButton1)
        resources.ApplyResources(Me.RALRANIXGroupBox9, "RALRANIXGroupBox9")
        Me.RALRANIXGroupBox9.Name = "RALRANIXGroupBox9"
        Me.RALRANIXGroupBox9.TabStop = False
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'txtGnG1N
        '
        resources.ApplyResources(Me.txtGnG1N, "txtGnG1N")
        Me.txtGnG1N.Name = "txtGnG1N"
        '
        'txtGnG1Kp
        '
        resources.ApplyResources(Me.txtGnG1Kp, "txtGnG1Kp")
        Me.txtGnG1Kp.Name = "txtGnG1Kp"
        '
        'tktGnG1_N
        '
        resources.ApplyResources(Me.tktGnG1_N, "tktGnG1_N")
        Me.tktGnG1_N.Name = "tktGnG1_N"
        '
        'tktGnG1_NDFD
        '
        resources.ApplyResources(Me.tktGnG1_NDFD, "tktGnG1_NDFD")
        Me.tktGnG1_NDFD.Name = "tktGnG1_NDFD"
        '
        'txtGnG1Kd
        '
        resources.ApplyResources(Me.txtGnG1Kd, "txtGnG1Kd")
        Me.txtGnG1Kd.Name = "txtGnG1Kd"
        '
        'tktGnG1_Lamda
        '
        resources.ApplyResources(Me.tktGnG1_Lamda, "tktGnG1_Lamda")
        Me.tktGnG1_Lamda.Name = "tktGnG1_Lamda"
        '
        'txtGnG1NDFD
        '
        resources.ApplyResources(Me.txtGnG1NDFD, "txtGnG1NDFD")
        Me.txtGnG1NDFD.Name = "txtGnG1NDFD"
        '
        'tktGnG1_Kd
        '
        resources.ApplyResources(Me.tktGnG1_Kd, "tktGnG1_Kd")
        Me.tktGnG1_Kd.Name = "tktGnG1_Kd"
        '
        'tktGnG1_Kp
        '
        resources.ApplyResources(Me.tktGnG1_Kp, "tktGnG1_Kp")
        Me.tktGnG1_Kp.Name = "tktGnG1_Kp"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtCHO_C_User)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B3_ID)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B3_User)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B3_Kd)
        Me.GroupBox3.Controls.Add(Me.lblCHO_CHO_A1)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B2_User)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B2_ID)
        Me.GroupBox3.Controls.Add(Me.lblCHO_CHO_A2)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B1_User)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B2_Kd)
        Me.GroupBox3.Controls.Add(Me.lblCHO_CHO_A3)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A4_User)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B1_ID)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A1_User)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A3_User)
        Me.GroupBox3.Controls.Add(Me.lblCHO_CHO_A4)
        Me.GroupBox3.Controls.Add(Me.RALRANIXGroupBox1)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B1_Kd)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A2_User)
        Me.GroupBox3.Controls.Add(Me.lblCHO_CHO_B2)
        Me.GroupBox3.Controls.Add(Me.RALRANIXGroupBox2)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A4_ID)
        Me.GroupBox3.Controls.Add(Me.RALRANIXGroupBox4)
        Me.GroupBox3.Controls.Add(Me.lblCHO_CHO_B3)
        Me.GroupBox3.Controls.Add(Me.RALRANIXGroupBox7)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A4_Kd)
        Me.GroupBox3.Controls.Add(Me.RALRANIXGroupBox3)
        Me.GroupBox3.Controls.Add(Me.lblCHO_CHO_C)
        Me.GroupBox3.Controls.Add(Me.RALRANIXGroupBox8)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A3_ID)
        Me.GroupBox3.Controls.Add(Me.RALRANIXGroupBox6)
        Me.GroupBox3.Controls.Add(Me.lblDM2)
        Me.GroupBox3.Controls.Add(Me.RALRANIXGroupBox5)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A3_Kd)
        Me.GroupBox3.Controls.Add(Me.lblNFC2)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A2_ID)
        Me.GroupBox3.Controls.Add(Me.lblKd)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A2_Kd)
        Me.GroupBox3.Controls.Add(Me.lblID)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A1_ID)
        Me.GroupBox3.Controls.Add(Me.lblCHO2)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A1_Kd)
        Me.GroupBox3.Controls.Add(Me.lblNDF2)
        Me.GroupBox3.Controls.Add(Me.txtCHO_C_NDF)
        Me.GroupBox3.Controls.Add(Me.lblCHO_CHO_B1)
        Me.GroupBox3.Controls.Add(Me.txtCHO_C_CHO)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A1_DM)
        Me.GroupBox3.Controls.Add(Me.txtCHO_C_DM)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A1_CHO)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B3_NDF)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A1_NFC)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B3_CHO)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A2_DM)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B3_DM)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A2_CHO)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B2_NFC)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A2_NFC)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B2_CHO)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A3_DM)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B2_DM)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A3_CHO)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B1_NFC)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A3_NFC)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B1_CHO)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A4_DM)
        Me.GroupBox3.Controls.Add(Me.txtCHO_B1_DM)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A4_CHO)
        Me.GroupBox3.Controls.Add(Me.txtCHO_A4_NFC)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtCHO_C_User
        '
        resources.ApplyResources(Me.txtCHO_C_User, "txtCHO_C_User")
        Me.txtCHO_C_User.Name = "txtCHO_C_User"
        '
        'txtCHO_B3_ID
        '
        resources.ApplyResources(Me.txtCHO_B3_ID, "txtCHO_B3_ID")
        Me.txtCHO_B3_ID.Name = "txtCHO_B3_ID"
        '
        'txtCHO_B3_User
        '
        resources.ApplyResources(Me.txtCHO_B3_User, "txtCHO_B3_User")
        Me.txtCHO_B3_User.Name = "txtCHO_B3_User"
        '
        'txtCHO_B3_Kd
        '
        resources.ApplyResources(Me.txtCHO_B3_Kd, "txtCHO_B3_Kd")
        Me.txtCHO_B3_Kd.Name = "txtCHO_B3_Kd"
        '
        'lblCHO_CHO_A1
        '
        resources.ApplyResources(Me.lblCHO_CHO_A1, "lblCHO_CHO_A1")
        Me.lblCHO_CHO_A1.Name = "lblCHO_CHO_A1"
        '
        'txtCHO_B2_User
        '
        resources.ApplyResources(Me.txtCHO_B2_User, "txtCHO_B2_User")
        Me.txtCHO_B2_User.Name = "txtCHO_B2_User"
        '
        'txtCHO_B2_ID
        '
        resources.ApplyResources(Me.txtCHO_B2_ID, "txtCHO_B2_ID")
        Me.txtCHO_B2_ID.Name = "txtCHO_B2_ID"
        '
        'lblCHO_CHO_A2
        '
        resources.ApplyResources(Me.lblCHO_CHO_A2, "lblCHO_CHO_A2")
        Me.lblCHO_CHO_A2.Name = "lblCHO_CHO_A2"
        '
        'txtCHO_B1_User
        '
        resources.ApplyResources(Me.txtCHO_B1_User, "txtCHO_B1_User")
        Me.txtCHO_B1_User.Name = "txtCHO_B1_User"
        '
        'txtCHO_B2_Kd
        '
        resources.ApplyResources(Me.txtCHO_B2_Kd, "txtCHO_B2_Kd")
        Me.txtCHO_B2_Kd.Name = "txtCHO_B2_Kd"
        '
        'lblCHO_CHO_A3
        '
        resources.ApplyResources(Me.lblCHO_CHO_A3, "lblCHO_CHO_A3")
        Me.lblCHO_CHO_A3.Name = "lblCHO_CHO_A3"
        '
        'txtCHO_A4_User
        '
        resources.ApplyResources(Me.txtCHO_A4_User, "txtCHO_A4_User")
        Me.txtCHO_A4_User.Name = "txtCHO_A4_User"
        '
        'txtCHO_B1_ID
        '
        resources.ApplyResources(Me.txtCHO_B1_ID, "txtCHO_B1_ID")
        Me.txtCHO_B1_ID.Name = "txtCHO_B1_ID"
        '
        'txtCHO_A1_User
        '
        resources.ApplyResources(Me.txtCHO_A1_User, "txtCHO_A1_User")
        Me.txtCHO_A1_User.Name = "txtCHO_A1_User"
        '
        'txtCHO_A3_User
        '
        resources.ApplyResources(Me.txtCHO_A3_User, "txtCHO_A3_User")
        Me.txtCHO_A3_User.Name = "txtCHO_A3_User"
        '
        'lblCHO_CHO_A4
        '
        resources.ApplyResources(Me.lblCHO_CHO_A4, "lblCHO_CHO_A4")
        Me.lblCHO_CHO_A4.Name = "lblCHO_CHO_A4"
        '
        'RALRANIXGroupBox1
        '
        Me.RALRANIXGroupBox1.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox1.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox1.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.RALRANIXGroupBox1.Controls.Add(Me.RadioButton3)
        Me.RALRANIXGroupBox1.Controls.Add(Me.RadioButton4)
        resources.ApplyResources(Me.RALRANIXGroupBox1, "RALRANIXGroupBox1")
        Me.RALRANIXGroupBox1.Name = "RALRANIXGroupBox1"
        Me.RALRANIXGroupBox1.TabStop = False
        '
        'RadioButton3
        '
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        resources.ApplyResources(Me.RadioButton4, "RadioButton4")
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'txtCHO_B1_Kd
        '
        resources.ApplyResources(Me.txtCHO_B1_Kd, "txtCHO_B1_Kd")
        Me.txtCHO_B1_Kd.Name = "txtCHO_B1_Kd"
        '
        'txtCHO_A2_User
        '
        resources.ApplyResources(Me.txtCHO_A2_User, "txtCHO_A2_User")
        Me.txtCHO_A2_User.Name = "txtCHO_A2_User"
        '
        'lblCHO_CHO_B2
        '
        resources.ApplyResources(Me.lblCHO_CHO_B2, "lblCHO_CHO_B2")
        Me.lblCHO_CHO_B2.Name = "lblCHO_CHO_B2"
        '
        'RALRANIXGroupBox2
        '
        Me.RALRANIXGroupBox2.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox2.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox2.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.RALRANIXGroupBox2.Controls.Add(Me.RadioButton5)
        Me.RALRANIXGroupBox2.Controls.Add(Me.RadioButton6)
        resources.ApplyResources(Me.RALRANIXGroupBox2, "RALRANIXGroupBox2")
        Me.RALRANIXGroupBox2.Name = "RALRANIXGroupBox2"
        Me.RALRANIXGroupBox2.TabStop = False
        '
        'RadioButton5
        '
        resources.ApplyResources(Me.RadioButton5, "RadioButton5")
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        resources.ApplyResources(Me.RadioButton6, "RadioButton6")
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'txtCHO_A4_ID
        '
        resources.ApplyResources(Me.txtCHO_A4_ID, "txtCHO_A4_ID")
        Me.txtCHO_A4_ID.Name = "txtCHO_A4_ID"
        '
        'RALRANIXGroupBox4
        '
        Me.RALRANIXGroupBox4.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox4.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox4.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.RALRANIXGroupBox4.Controls.Add(Me.RadioButton7)
        Me.RALRANIXGroupBox4.Controls.Add(Me.RadioButton8)
        resources.ApplyResources(Me.RALRANIXGroupBox4, "RALRANIXGroupBox4")
        Me.RALRANIXGroupBox4.Name = "RALRANIXGroupBox4"
        Me.RALRANIXGroupBox4.TabStop = False
        '
        'RadioButton7
        '
        resources.ApplyResources(Me.RadioButton7, "RadioButton7")
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        resources.ApplyResources(Me.RadioButton8, "RadioButton8")
        Me.RadioButton8.Checked = True
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'lblCHO_CHO_B3
        '
        resources.ApplyResources(Me.lblCHO_CHO_B3, "lblCHO_CHO_B3")
        Me.lblCHO_CHO_B3.Name = "lblCHO_CHO_B3"
        '
        'RALRANIXGroupBox7
        '
        Me.RALRANIXGroupBox7.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox7.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox7.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.RALRANIXGroupBox7.Controls.Add(Me.RadioButton17)
        Me.RALRANIXGroupBox7.Controls.Add(Me.RadioButton18)
        resources.ApplyResources(Me.RALRANIXGroupBox7, "RALRANIXGroupBox7")
        Me.RALRANIXGroupBox7.Name = "RALRANIXGroupBox7"
        Me.RALRANIXGroupBox7.TabStop = False
        '
        'RadioButton17
        '
        resources.ApplyResources(Me.RadioButton17, "RadioButton17")
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'RadioButton18
        '
        resources.ApplyResources(Me.RadioButton18, "RadioButton18")
        Me.RadioButton18.Checked = True
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.TabStop = True
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'txtCHO_A4_Kd
        '
        resources.ApplyResources(Me.txtCHO_A4_Kd, "txtCHO_A4_Kd")
        Me.txtCHO_A4_Kd.Name = "txtCHO_A4_Kd"
        '
        'RALRANIXGroupBox3
        '
        Me.RALRANIXGroupBox3.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox3.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox3.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.RALRANIXGroupBox3.Controls.Add(Me.RadioButton9)
        Me.RALRANIXGroupBox3.Controls.Add(Me.RadioButton10)
        resources.ApplyResources(Me.RALRANIXGroupBox3, "RALRANIXGroupBox3")
        Me.RALRANIXGroupBox3.Name = "RALRANIXGroupBox3"
        Me.RALRANIXGroupBox3.TabStop = False
        '
        'RadioButton9
        '
        resources.ApplyResources(Me.RadioButton9, "RadioButton9")
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        resources.ApplyResources(Me.RadioButton10, "RadioButton10")
        Me.RadioButton10.Checked = True
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'lblCHO_CHO_C
        '
        resources.ApplyResources(Me.lblCHO_CHO_C, "lblCHO_CHO_C")
        Me.lblCHO_CHO_C.Name = "lblCHO_CHO_C"
        '
        'RALRANIXGroupBox8
        '
        Me.RALRANIXGroupBox8.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox8.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox8.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.RALRANIXGroupBox8.Controls.Add(Me.RadioButton15)
        Me.RALRANIXGroupBox8.Controls.Add(Me.RadioButton16)
        resources.ApplyResources(Me.RALRANIXGroupBox8, "RALRANIXGroupBox8")
        Me.RALRANIXGroupBox8.Name = "RALRANIXGroupBox8"
        Me.RALRANIXGroupBox8.TabStop = False
        '
        'RadioButton15
        '
        resources.ApplyResources(Me.RadioButton15, "RadioButton15")
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        resources.ApplyResources(Me.RadioButton16, "RadioButton16")
        Me.RadioButton16.Checked = True
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'txtCHO_A3_ID
        '
        resources.ApplyResources(Me.txtCHO_A3_ID, "txtCHO_A3_ID")
        Me.txtCHO_A3_ID.Name = "txtCHO_A3_ID"
        '
        'RALRANIXGroupBox6
        '
        Me.RALRANIXGroupBox6.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox6.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox6.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.RALRANIXGroupBox6.Controls.Add(Me.RadioButton11)
        Me.RALRANIXGroupBox6.Controls.Add(Me.RadioButton12)
        resources.ApplyResources(Me.RALRANIXGroupBox6, "RALRANIXGroupBox6")
        Me.RALRANIXGroupBox6.Name = "RALRANIXGroupBox6"
        Me.RALRANIXGroupBox6.TabStop = False
        '
        'RadioButton11
        '
        resources.ApplyResources(Me.RadioButton11, "RadioButton11")
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        resources.ApplyResources(Me.RadioButton12, "RadioButton12")
        Me.RadioButton12.Checked = True
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'lblDM2
        '
        resources.ApplyResources(Me.lblDM2, "lblDM2")
        Me.lblDM2.Name = "lblDM2"
        '
        'RALRANIXGroupBox5
        '
        Me.RALRANIXGroupBox5.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox5.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox5.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.RALRANIXGroupBox5.Controls.Add(Me.RadioButton13)
        Me.RALRANIXGroupBox5.Controls.Add(Me.RadioButton14)
        resources.ApplyResources(Me.RALRANIXGroupBox5, "RALRANIXGroupBox5")
        Me.RALRANIXGroupBox5.Name = "RALRANIXGroupBox5"
        Me.RALRANIXGroupBox5.TabStop = False
        '
        'RadioButton13
        '
        resources.ApplyResources(Me.RadioButton13, "RadioButton13")
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        resources.ApplyResources(Me.RadioButton14, "RadioButton14")
        Me.RadioButton14.Checked = True
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'txtCHO_A3_Kd
        '
        resources.ApplyResources(Me.txtCHO_A3_Kd, "txtCHO_A3_Kd")
        Me.txtCHO_A3_Kd.Name = "txtCHO_A3_Kd"
        '
        'lblNFC2
        '
        resources.ApplyResources(Me.lblNFC2, "lblNFC2")
        Me.lblNFC2.Name = "lblNFC2"
        '
        'txtCHO_A2_ID
        '
        resources.ApplyResources(Me.txtCHO_A2_ID, "txtCHO_A2_ID")
        Me.txtCHO_A2_ID.Name = "txtCHO_A2_ID"
        '
        'lblKd
        '
        resources.ApplyResources(Me.lblKd, "lblKd")
        Me.lblKd.Name = "lblKd"
        '
        'txtCHO_A2_Kd
        '
        resources.ApplyResources(Me.txtCHO_A2_Kd, "txtCHO_A2_Kd")
        Me.txtCHO_A2_Kd.Name = "txtCHO_A2_Kd"
        '
        'lblID
        '
        resources.ApplyResources(Me.lblID, "lblID")
        Me.lblID.Name = "lblID"
        '
        'txtCHO_A1_ID
        '
        resources.ApplyResources(Me.txtCHO_A1_ID, "txtCHO_A1_ID")
        Me.txtCHO_A1_ID.Name = "txtCHO_A1_ID"
        '
        'lblCHO2
        '
        resources.ApplyResources(Me.lblCHO2, "lblCHO2")
        Me.lblCHO2.Name = "lblCHO2"
        '
        'txtCHO_A1_Kd
        '
        resources.ApplyResources(Me.txtCHO_A1_Kd, "txtCHO_A1_Kd")
        Me.txtCHO_A1_Kd.Name = "txtCHO_A1_Kd"
        '
        'lblNDF2
        '
        resources.ApplyResources(Me.lblNDF2, "lblNDF2")
        Me.lblNDF2.Name = "lblNDF2"
        '
        'txtCHO_C_NDF
        '
        Me.txtCHO_C_NDF.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_C_NDF, "txtCHO_C_NDF")
        Me.txtCHO_C_NDF.Name = "txtCHO_C_NDF"
        Me.txtCHO_C_NDF.ReadOnly = True
        '
        'lblCHO_CHO_B1
        '
        resources.ApplyResources(Me.lblCHO_CHO_B1, "lblCHO_CHO_B1")
        Me.lblCHO_CHO_B1.Name = "lblCHO_CHO_B1"
        '
        'txtCHO_C_CHO
        '
        Me.txtCHO_C_CHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_C_CHO, "txtCHO_C_CHO")
        Me.txtCHO_C_CHO.Name = "txtCHO_C_CHO"
        Me.txtCHO_C_CHO.ReadOnly = True
        '
        'txtCHO_A1_DM
        '
        Me.txtCHO_A1_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A1_DM, "txtCHO_A1_DM")
        Me.txtCHO_A1_DM.Name = "txtCHO_A1_DM"
        Me.txtCHO_A1_DM.ReadOnly = True
        '
        'txtCHO_C_DM
        '
        Me.txtCHO_C_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_C_DM, "txtCHO_C_DM")
        Me.txtCHO_C_DM.Name = "txtCHO_C_DM"
        Me.txtCHO_C_DM.ReadOnly = True
        '
        'txtCHO_A1_CHO
        '
        Me.txtCHO_A1_CHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A1_CHO, "txtCHO_A1_CHO")
        Me.txtCHO_A1_CHO.Name = "txtCHO_A1_CHO"
        Me.txtCHO_A1_CHO.ReadOnly = True
        '
        'txtCHO_B3_NDF
        '
        Me.txtCHO_B3_NDF.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_B3_NDF, "txtCHO_B3_NDF")
        Me.txtCHO_B3_NDF.Name = "txtCHO_B3_NDF"
        Me.txtCHO_B3_NDF.ReadOnly = True
        '
        'txtCHO_A1_NFC
        '
        Me.txtCHO_A1_NFC.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A1_NFC, "txtCHO_A1_NFC")
        Me.txtCHO_A1_NFC.Name = "txtCHO_A1_NFC"
        Me.txtCHO_A1_NFC.ReadOnly = True
        '
        'txtCHO_B3_CHO
        '
        Me.txtCHO_B3_CHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_B3_CHO, "txtCHO_B3_CHO")
        Me.txtCHO_B3_CHO.Name = "txtCHO_B3_CHO"
        Me.txtCHO_B3_CHO.ReadOnly = True
        '
        'txtCHO_A2_DM
        '
        Me.txtCHO_A2_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A2_DM, "txtCHO_A2_DM")
        Me.txtCHO_A2_DM.Name = "txtCHO_A2_DM"
        Me.txtCHO_A2_DM.ReadOnly = True
        '
        'txtCHO_B3_DM
        '
        Me.txtCHO_B3_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_B3_DM, "txtCHO_B3_DM")
        Me.txtCHO_B3_DM.Name = "txtCHO_B3_DM"
        Me.txtCHO_B3_DM.ReadOnly = True
        '
        'txtCHO_A2_CHO
        '
        Me.txtCHO_A2_CHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A2_CHO, "txtCHO_A2_CHO")
        Me.txtCHO_A2_CHO.Name = "txtCHO_A2_CHO"
        Me.txtCHO_A2_CHO.ReadOnly = True
        '
        'txtCHO_B2_NFC
        '
        Me.txtCHO_B2_NFC.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_B2_NFC, "txtCHO_B2_NFC")
        Me.txtCHO_B2_NFC.Name = "txtCHO_B2_NFC"
        Me.txtCHO_B2_NFC.ReadOnly = True
        '
        'txtCHO_A2_NFC
        '
        Me.txtCHO_A2_NFC.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A2_NFC, "txtCHO_A2_NFC")
        Me.txtCHO_A2_NFC.Name = "txtCHO_A2_NFC"
        Me.txtCHO_A2_NFC.ReadOnly = True
        '
        'txtCHO_B2_CHO
        '
        Me.txtCHO_B2_CHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_B2_CHO, "txtCHO_B2_CHO")
        Me.txtCHO_B2_CHO.Name = "txtCHO_B2_CHO"
        Me.txtCHO_B2_CHO.ReadOnly = True
        '
        'txtCHO_A3_DM
        '
        Me.txtCHO_A3_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A3_DM, "txtCHO_A3_DM")
        Me.txtCHO_A3_DM.Name = "txtCHO_A3_DM"
        Me.txtCHO_A3_DM.ReadOnly = True
        '
        'txtCHO_B2_DM
        '
        Me.txtCHO_B2_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_B2_DM, "txtCHO_B2_DM")
        Me.txtCHO_B2_DM.Name = "txtCHO_B2_DM"
        Me.txtCHO_B2_DM.ReadOnly = True
        '
        'txtCHO_A3_CHO
        '
        Me.txtCHO_A3_CHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A3_CHO, "txtCHO_A3_CHO")
        Me.txtCHO_A3_CHO.Name = "txtCHO_A3_CHO"
        Me.txtCHO_A3_CHO.ReadOnly = True
        '
        'txtCHO_B1_NFC
        '
        Me.txtCHO_B1_NFC.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_B1_NFC, "txtCHO_B1_NFC")
        Me.txtCHO_B1_NFC.Name = "txtCHO_B1_NFC"
        Me.txtCHO_B1_NFC.ReadOnly = True
        '
        'txtCHO_A3_NFC
        '
        Me.txtCHO_A3_NFC.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A3_NFC, "txtCHO_A3_NFC")
        Me.txtCHO_A3_NFC.Name = "txtCHO_A3_NFC"
        Me.txtCHO_A3_NFC.ReadOnly = True
        '
        'txtCHO_B1_CHO
        '
        Me.txtCHO_B1_CHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_B1_CHO, "txtCHO_B1_CHO")
        Me.txtCHO_B1_CHO.Name = "txtCHO_B1_CHO"
        Me.txtCHO_B1_CHO.ReadOnly = True
        '
        'txtCHO_A4_DM
        '
        Me.txtCHO_A4_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A4_DM, "txtCHO_A4_DM")
        Me.txtCHO_A4_DM.Name = "txtCHO_A4_DM"
        Me.txtCHO_A4_DM.ReadOnly = True
        '
        'txtCHO_B1_DM
        '
        Me.txtCHO_B1_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_B1_DM, "txtCHO_B1_DM")
        Me.txtCHO_B1_DM.Name = "txtCHO_B1_DM"
        Me.txtCHO_B1_DM.ReadOnly = True
        '
        'txtCHO_A4_CHO
        '
        Me.txtCHO_A4_CHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A4_CHO, "txtCHO_A4_CHO")
        Me.txtCHO_A4_CHO.Name = "txtCHO_A4_CHO"
        Me.txtCHO_A4_CHO.ReadOnly = True
        '
        'txtCHO_A4_NFC
        '
        Me.txtCHO_A4_NFC.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHO_A4_NFC, "txtCHO_A4_NFC")
        Me.txtCHO_A4_NFC.Name = "txtCHO_A4_NFC"
        Me.txtCHO_A4_NFC.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.txtCHOTot)
        Me.GroupBox2.Controls.Add(Me.lblNFC1)
        Me.GroupBox2.Controls.Add(Me.txtAdjNDFCHO)
        Me.GroupBox2.Controls.Add(Me.lblDM1)
        Me.GroupBox2.Controls.Add(Me.txtAdjNDFDM)
        Me.GroupBox2.Controls.Add(Me.lblCHO_SF)
        Me.GroupBox2.Controls.Add(Me.txtNFCCHO)
        Me.GroupBox2.Controls.Add(Me.lblCHO_Starch)
        Me.GroupBox2.Controls.Add(Me.txtNFCDM)
        Me.GroupBox2.Controls.Add(Me.lblCHO_Sugars)
        Me.GroupBox2.Controls.Add(Me.txtpeNDFNDF)
        Me.GroupBox2.Controls.Add(Me.lblCHO_OtherOA)
        Me.GroupBox2.Controls.Add(Me.txtpeNDFDM)
        Me.GroupBox2.Controls.Add(Me.lblCHO_Lactate)
        Me.GroupBox2.Controls.Add(Me.txtLigninNDF)
        Me.GroupBox2.Controls.Add(Me.lblCHO_Butyrate)
        Me.GroupBox2.Controls.Add(Me.txtLigninDM)
        Me.GroupBox2.Controls.Add(Me.lblCHO_Prop)
        Me.GroupBox2.Controls.Add(Me.txtADFDM)
        Me.GroupBox2.Controls.Add(Me.lblCHO_Ac)
        Me.GroupBox2.Controls.Add(Me.txtNDFCHO)
        Me.GroupBox2.Controls.Add(Me.txtAcDM)
        Me.GroupBox2.Controls.Add(Me.txtNDFDM)
        Me.GroupBox2.Controls.Add(Me.txtAcNFC)
        Me.GroupBox2.Controls.Add(Me.txtPropDM)
        Me.GroupBox2.Controls.Add(Me.lblCHO_NDF)
        Me.GroupBox2.Controls.Add(Me.lblCHO_CHO_Tot)
        Me.GroupBox2.Controls.Add(Me.txtSFNFC)
        Me.GroupBox2.Controls.Add(Me.lblCHO_ADF)
        Me.GroupBox2.Controls.Add(Me.txtPropNFC)
        Me.GroupBox2.Controls.Add(Me.lblCHO_Lignin)
        Me.GroupBox2.Controls.Add(Me.txtSFDM)
        Me.GroupBox2.Controls.Add(Me.lblCHO_peNDF)
        Me.GroupBox2.Controls.Add(Me.txtButDM)
        Me.GroupBox2.Controls.Add(Me.lblCHO_NFC)
        Me.GroupBox2.Controls.Add(Me.txtStarchNFC)
        Me.GroupBox2.Controls.Add(Me.lblCHO_AdjNDF)
        Me.GroupBox2.Controls.Add(Me.txtButNFC)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtStarchDM)
        Me.GroupBox2.Controls.Add(Me.lblNDF1)
        Me.GroupBox2.Controls.Add(Me.txtLactDM)
        Me.GroupBox2.Controls.Add(Me.lblCHO1)
        Me.GroupBox2.Controls.Add(Me.txtSugarsNFC)
        Me.GroupBox2.Controls.Add(Me.txtLactNFC)
        Me.GroupBox2.Controls.Add(Me.txtSugarsDM)
        Me.GroupBox2.Controls.Add(Me.txtOADM)
        Me.GroupBox2.Controls.Add(Me.txtOANFC)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txtCHOTot
        '
        Me.txtCHOTot.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtCHOTot, "txtCHOTot")
        Me.txtCHOTot.Name = "txtCHOTot"
        Me.txtCHOTot.ReadOnly = True
        '
        'lblNFC1
        '
        resources.ApplyResources(Me.lblNFC1, "lblNFC1")
        Me.lblNFC1.Name = "lblNFC1"
        '
        'txtAdjNDFCHO
        '
        Me.txtAdjNDFCHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtAdjNDFCHO, "txtAdjNDFCHO")
        Me.txtAdjNDFCHO.Name = "txtAdjNDFCHO"
        Me.txtAdjNDFCHO.ReadOnly = True
        '
        'lblDM1
        '
        resources.ApplyResources(Me.lblDM1, "lblDM1")
        Me.lblDM1.Name = "lblDM1"
        '
        'txtAdjNDFDM
        '
        Me.txtAdjNDFDM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtAdjNDFDM, "txtAdjNDFDM")
        Me.txtAdjNDFDM.Name = "txtAdjNDFDM"
        Me.txtAdjNDFDM.ReadOnly = True
        '
        'lblCHO_SF
        '
        resources.ApplyResources(Me.lblCHO_SF, "lblCHO_SF")
        Me.lblCHO_SF.Name = "lblCHO_SF"
        '
        'txtNFCCHO
        '
        Me.txtNFCCHO.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNFCCHO, "txtNFCCHO")
        Me.txtNFCCHO.Name = "txtNFCCHO"
        Me.txtNFCCHO.ReadOnly = True
        '
        'lblCHO_Starch
        '
        resources.ApplyResources(Me.lblCHO_Starch, "lblCHO_Starch")
        Me.lblCHO_Starch.Name = "lblCHO_Starch"
        '
        'txtNFCDM
        '
        Me.txtNFCDM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtNFCDM, "txtNFCDM")
        Me.txtNFCDM.Name = "txtNFCDM"
        Me.txtNFCDM.ReadOnly = True
        '
        'lblCHO_Sugars
        '
        resources.ApplyResources(Me.lblCHO_Sugars, "lblCHO_Sugars")
        Me.lblCHO_Sugars.Name = "lblCHO_Sugars"
        '
        'txtpeNDFNDF
        '
        resources.ApplyResources(Me.txtpeNDFNDF, "txtpeNDFNDF")
        Me.txtpeNDFNDF.Name = "txtpeNDFNDF"
    End Sub
End Class
