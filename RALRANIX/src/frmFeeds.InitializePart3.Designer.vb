Imports System.ComponentModel
Imports System.Data.OleDb
Imports C1.Win.C1Input.C1NumericEdit
Imports C1.Win.C1Input.C1TextBox
Imports C1.Win.PrintPreview
Imports CRC32
Imports RALRANIX.Nutrient

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New ComponentResourceManager(GetType(frmFeeds))
        resources.ApplyResources(Me.lblCHO_OtherOA, "lblCHO_OtherOA")
        Me.lblCHO_OtherOA.Name = "lblCHO_OtherOA"
        resources.ApplyResources(Me.txtpeNDFDM, "txtpeNDFDM")
        Me.txtpeNDFDM.Name = "txtpeNDFDM"
        resources.ApplyResources(Me.lblCHO_Lactate, "lblCHO_Lactate")
        Me.lblCHO_Lactate.Name = "lblCHO_Lactate"
        resources.ApplyResources(Me.txtLigninNDF, "txtLigninNDF")
        Me.txtLigninNDF.Name = "txtLigninNDF"
        resources.ApplyResources(Me.lblCHO_Butyrate, "lblCHO_Butyrate")
        Me.lblCHO_Butyrate.Name = "lblCHO_Butyrate"
        resources.ApplyResources(Me.txtLigninDM, "txtLigninDM")
        Me.txtLigninDM.Name = "txtLigninDM"
        resources.ApplyResources(Me.lblCHO_Prop, "lblCHO_Prop")
        Me.lblCHO_Prop.Name = "lblCHO_Prop"
        resources.ApplyResources(Me.txtADFDM, "txtADFDM")
        Me.txtADFDM.Name = "txtADFDM"
        resources.ApplyResources(Me.lblCHO_Ac, "lblCHO_Ac")
        Me.lblCHO_Ac.Name = "lblCHO_Ac"
        resources.ApplyResources(Me.txtNDFCHO, "txtNDFCHO")
        Me.txtNDFCHO.Name = "txtNDFCHO"
        resources.ApplyResources(Me.txtAcDM, "txtAcDM")
        Me.txtAcDM.Name = "txtAcDM"
        resources.ApplyResources(Me.txtNDFDM, "txtNDFDM")
        Me.txtNDFDM.Name = "txtNDFDM"
        resources.ApplyResources(Me.txtAcNFC, "txtAcNFC")
        Me.txtAcNFC.Name = "txtAcNFC"
        resources.ApplyResources(Me.txtPropDM, "txtPropDM")
        Me.txtPropDM.Name = "txtPropDM"
        resources.ApplyResources(Me.lblCHO_NDF, "lblCHO_NDF")
        Me.lblCHO_NDF.Name = "lblCHO_NDF"
        resources.ApplyResources(Me.lblCHO_CHO_Tot, "lblCHO_CHO_Tot")
        Me.lblCHO_CHO_Tot.Name = "lblCHO_CHO_Tot"
        Me.txtSFNFC.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtSFNFC, "txtSFNFC")
        Me.txtSFNFC.Name = "txtSFNFC"
        Me.txtSFNFC.ReadOnly = True
        resources.ApplyResources(Me.lblCHO_ADF, "lblCHO_ADF")
        Me.lblCHO_ADF.Name = "lblCHO_ADF"
        resources.ApplyResources(Me.txtPropNFC, "txtPropNFC")
        Me.txtPropNFC.Name = "txtPropNFC"
        resources.ApplyResources(Me.lblCHO_Lignin, "lblCHO_Lignin")
        Me.lblCHO_Lignin.Name = "lblCHO_Lignin"
        Me.txtSFDM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtSFDM, "txtSFDM")
        Me.txtSFDM.Name = "txtSFDM"
        Me.txtSFDM.ReadOnly = True
        resources.ApplyResources(Me.lblCHO_peNDF, "lblCHO_peNDF")
        Me.lblCHO_peNDF.Name = "lblCHO_peNDF"
        resources.ApplyResources(Me.txtButDM, "txtButDM")
        Me.txtButDM.Name = "txtButDM"
        resources.ApplyResources(Me.lblCHO_NFC, "lblCHO_NFC")
        Me.lblCHO_NFC.Name = "lblCHO_NFC"
        resources.ApplyResources(Me.txtStarchNFC, "txtStarchNFC")
        Me.txtStarchNFC.Name = "txtStarchNFC"
        resources.ApplyResources(Me.lblCHO_AdjNDF, "lblCHO_AdjNDF")
        Me.lblCHO_AdjNDF.Name = "lblCHO_AdjNDF"
        resources.ApplyResources(Me.txtButNFC, "txtButNFC")
        Me.txtButNFC.Name = "txtButNFC"
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        resources.ApplyResources(Me.txtStarchDM, "txtStarchDM")
        Me.txtStarchDM.Name = "txtStarchDM"
        resources.ApplyResources(Me.lblNDF1, "lblNDF1")
        Me.lblNDF1.Name = "lblNDF1"
        resources.ApplyResources(Me.txtLactDM, "txtLactDM")
        Me.txtLactDM.Name = "txtLactDM"
        resources.ApplyResources(Me.lblCHO1, "lblCHO1")
        Me.lblCHO1.Name = "lblCHO1"
        resources.ApplyResources(Me.txtSugarsNFC, "txtSugarsNFC")
        Me.txtSugarsNFC.Name = "txtSugarsNFC"
        resources.ApplyResources(Me.txtLactNFC, "txtLactNFC")
        Me.txtLactNFC.Name = "txtLactNFC"
        resources.ApplyResources(Me.txtSugarsDM, "txtSugarsDM")
        Me.txtSugarsDM.Name = "txtSugarsDM"
        resources.ApplyResources(Me.txtOADM, "txtOADM")
        Me.txtOADM.Name = "txtOADM"
        resources.ApplyResources(Me.txtOANFC, "txtOANFC")
        Me.txtOANFC.Name = "txtOANFC"
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.txtProtCKp)
        Me.GroupBox8.Controls.Add(Me.txtProt_B3_ID)
        Me.GroupBox8.Controls.Add(Me.txtProtB3Kp)
        Me.GroupBox8.Controls.Add(Me.lblProtein_Prot_A)
        Me.GroupBox8.Controls.Add(Me.txtProtB2Kp)
        Me.GroupBox8.Controls.Add(Me.txtProt_B3_Kd)
        Me.GroupBox8.Controls.Add(Me.txtProtB1Kp)
        Me.GroupBox8.Controls.Add(Me.lblProtein_Prot_B1)
        Me.GroupBox8.Controls.Add(Me.txtProtAKp)
        Me.GroupBox8.Controls.Add(Me.RALRANIXGroupBox15)
        Me.GroupBox8.Controls.Add(Me.txtProt_B2_ID)
        Me.GroupBox8.Controls.Add(Me.RALRANIXGroupBox16)
        Me.GroupBox8.Controls.Add(Me.lblProtein_Prot_B2)
        Me.GroupBox8.Controls.Add(Me.RALRANIXGroupBox25)
        Me.GroupBox8.Controls.Add(Me.txtProt_B2_Kd)
        Me.GroupBox8.Controls.Add(Me.RALRANIXGroupBox26)
        Me.GroupBox8.Controls.Add(Me.lblProtein_Prot_B3)
        Me.GroupBox8.Controls.Add(Me.txtProt_B1_ID)
        Me.GroupBox8.Controls.Add(Me.RALRANIXGroupBox27)
        Me.GroupBox8.Controls.Add(Me.lblProtein_Prot_C)
        Me.GroupBox8.Controls.Add(Me.txtProt_B1_Kd)
        Me.GroupBox8.Controls.Add(Me.lblProtein_DM3)
        Me.GroupBox8.Controls.Add(Me.txtProt_A_ID)
        Me.GroupBox8.Controls.Add(Me.lblProtein_Kd)
        Me.GroupBox8.Controls.Add(Me.txtProt_A_Kd)
        Me.GroupBox8.Controls.Add(Me.lblProtein_ID)
        Me.GroupBox8.Controls.Add(Me.txtProt_C_CP)
        Me.GroupBox8.Controls.Add(Me.lblProtein_CP3)
        Me.GroupBox8.Controls.Add(Me.txtProt_C_DM)
        Me.GroupBox8.Controls.Add(Me.txtProt_B3_CP)
        Me.GroupBox8.Controls.Add(Me.txtProt_A_DM)
        Me.GroupBox8.Controls.Add(Me.txtProt_B3_DM)
        Me.GroupBox8.Controls.Add(Me.txtProt_A_CP)
        Me.GroupBox8.Controls.Add(Me.txtProt_B2_CP)
        Me.GroupBox8.Controls.Add(Me.txtProt_B1_DM)
        Me.GroupBox8.Controls.Add(Me.txtProt_B2_DM)
        Me.GroupBox8.Controls.Add(Me.txtProt_B1_CP)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        resources.ApplyResources(Me.txtProtCKp, "txtProtCKp")
        Me.txtProtCKp.Name = "txtProtCKp"
        resources.ApplyResources(Me.txtProt_B3_ID, "txtProt_B3_ID")
        Me.txtProt_B3_ID.Name = "txtProt_B3_ID"
        resources.ApplyResources(Me.txtProtB3Kp, "txtProtB3Kp")
        Me.txtProtB3Kp.Name = "txtProtB3Kp"
        resources.ApplyResources(Me.lblProtein_Prot_A, "lblProtein_Prot_A")
        Me.lblProtein_Prot_A.Name = "lblProtein_Prot_A"
        resources.ApplyResources(Me.txtProtB2Kp, "txtProtB2Kp")
        Me.txtProtB2Kp.Name = "txtProtB2Kp"
        resources.ApplyResources(Me.txtProt_B3_Kd, "txtProt_B3_Kd")
        Me.txtProt_B3_Kd.Name = "txtProt_B3_Kd"
        resources.ApplyResources(Me.txtProtB1Kp, "txtProtB1Kp")
        Me.txtProtB1Kp.Name = "txtProtB1Kp"
        resources.ApplyResources(Me.lblProtein_Prot_B1, "lblProtein_Prot_B1")
        Me.lblProtein_Prot_B1.Name = "lblProtein_Prot_B1"
        resources.ApplyResources(Me.txtProtAKp, "txtProtAKp")
        Me.txtProtAKp.Name = "txtProtAKp"
        Me.RALRANIXGroupBox15.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox15.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox15.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox15.Controls.Add(Me.RadioButton29)
        Me.RALRANIXGroupBox15.Controls.Add(Me.RadioButton30)
        resources.ApplyResources(Me.RALRANIXGroupBox15, "RALRANIXGroupBox15")
        Me.RALRANIXGroupBox15.Name = "RALRANIXGroupBox15"
        Me.RALRANIXGroupBox15.TabStop = False
        resources.ApplyResources(Me.RadioButton29, "RadioButton29")
        Me.RadioButton29.Checked = True
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.TabStop = True
        Me.RadioButton29.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton30, "RadioButton30")
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtProt_B2_ID, "txtProt_B2_ID")
        Me.txtProt_B2_ID.Name = "txtProt_B2_ID"
        Me.RALRANIXGroupBox16.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox16.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox16.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox16.Controls.Add(Me.RadioButton27)
        Me.RALRANIXGroupBox16.Controls.Add(Me.RadioButton28)
        resources.ApplyResources(Me.RALRANIXGroupBox16, "RALRANIXGroupBox16")
        Me.RALRANIXGroupBox16.Name = "RALRANIXGroupBox16"
        Me.RALRANIXGroupBox16.TabStop = False
        resources.ApplyResources(Me.RadioButton27, "RadioButton27")
        Me.RadioButton27.Checked = True
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.TabStop = True
        Me.RadioButton27.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton28, "RadioButton28")
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.lblProtein_Prot_B2, "lblProtein_Prot_B2")
        Me.lblProtein_Prot_B2.Name = "lblProtein_Prot_B2"
        Me.RALRANIXGroupBox25.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox25.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox25.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox25.Controls.Add(Me.RadioButton25)
        Me.RALRANIXGroupBox25.Controls.Add(Me.RadioButton26)
        resources.ApplyResources(Me.RALRANIXGroupBox25, "RALRANIXGroupBox25")
        Me.RALRANIXGroupBox25.Name = "RALRANIXGroupBox25"
        Me.RALRANIXGroupBox25.TabStop = False
        resources.ApplyResources(Me.RadioButton25, "RadioButton25")
        Me.RadioButton25.Checked = True
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.TabStop = True
        Me.RadioButton25.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton26, "RadioButton26")
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtProt_B2_Kd, "txtProt_B2_Kd")
        Me.txtProt_B2_Kd.Name = "txtProt_B2_Kd"
        Me.RALRANIXGroupBox26.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox26.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox26.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox26.Controls.Add(Me.RadioButton23)
        Me.RALRANIXGroupBox26.Controls.Add(Me.RadioButton24)
        resources.ApplyResources(Me.RALRANIXGroupBox26, "RALRANIXGroupBox26")
        Me.RALRANIXGroupBox26.Name = "RALRANIXGroupBox26"
        Me.RALRANIXGroupBox26.TabStop = False
        resources.ApplyResources(Me.RadioButton23, "RadioButton23")
        Me.RadioButton23.Checked = True
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.TabStop = True
        Me.RadioButton23.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton24, "RadioButton24")
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.lblProtein_Prot_B3, "lblProtein_Prot_B3")
        Me.lblProtein_Prot_B3.Name = "lblProtein_Prot_B3"
        resources.ApplyResources(Me.txtProt_B1_ID, "txtProt_B1_ID")
        Me.txtProt_B1_ID.Name = "txtProt_B1_ID"
        Me.RALRANIXGroupBox27.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox27.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox27.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox27.Controls.Add(Me.RadioButton21)
        Me.RALRANIXGroupBox27.Controls.Add(Me.RadioButton22)
        resources.ApplyResources(Me.RALRANIXGroupBox27, "RALRANIXGroupBox27")
        Me.RALRANIXGroupBox27.Name = "RALRANIXGroupBox27"
        Me.RALRANIXGroupBox27.TabStop = False
        resources.ApplyResources(Me.RadioButton21, "RadioButton21")
        Me.RadioButton21.Checked = True
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton22, "RadioButton22")
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.lblProtein_Prot_C, "lblProtein_Prot_C")
        Me.lblProtein_Prot_C.Name = "lblProtein_Prot_C"
        resources.ApplyResources(Me.txtProt_B1_Kd, "txtProt_B1_Kd")
        Me.txtProt_B1_Kd.Name = "txtProt_B1_Kd"
        resources.ApplyResources(Me.lblProtein_DM3, "lblProtein_DM3")
        Me.lblProtein_DM3.Name = "lblProtein_DM3"
        resources.ApplyResources(Me.txtProt_A_ID, "txtProt_A_ID")
        Me.txtProt_A_ID.Name = "txtProt_A_ID"
        resources.ApplyResources(Me.lblProtein_Kd, "lblProtein_Kd")
        Me.lblProtein_Kd.Name = "lblProtein_Kd"
        resources.ApplyResources(Me.txtProt_A_Kd, "txtProt_A_Kd")
        Me.txtProt_A_Kd.Name = "txtProt_A_Kd"
        resources.ApplyResources(Me.lblProtein_ID, "lblProtein_ID")
        Me.lblProtein_ID.Name = "lblProtein_ID"
        Me.txtProt_C_CP.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_C_CP, "txtProt_C_CP")
        Me.txtProt_C_CP.Name = "txtProt_C_CP"
        Me.txtProt_C_CP.ReadOnly = True
        resources.ApplyResources(Me.lblProtein_CP3, "lblProtein_CP3")
        Me.lblProtein_CP3.Name = "lblProtein_CP3"
        Me.txtProt_C_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_C_DM, "txtProt_C_DM")
        Me.txtProt_C_DM.Name = "txtProt_C_DM"
        Me.txtProt_C_DM.ReadOnly = True
        Me.txtProt_B3_CP.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_B3_CP, "txtProt_B3_CP")
        Me.txtProt_B3_CP.Name = "txtProt_B3_CP"
        Me.txtProt_B3_CP.ReadOnly = True
        Me.txtProt_A_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_A_DM, "txtProt_A_DM")
        Me.txtProt_A_DM.Name = "txtProt_A_DM"
        Me.txtProt_A_DM.ReadOnly = True
        Me.txtProt_B3_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_B3_DM, "txtProt_B3_DM")
        Me.txtProt_B3_DM.Name = "txtProt_B3_DM"
        Me.txtProt_B3_DM.ReadOnly = True
        Me.txtProt_A_CP.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_A_CP, "txtProt_A_CP")
        Me.txtProt_A_CP.Name = "txtProt_A_CP"
        Me.txtProt_A_CP.ReadOnly = True
        Me.txtProt_B2_CP.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_B2_CP, "txtProt_B2_CP")
        Me.txtProt_B2_CP.Name = "txtProt_B2_CP"
        Me.txtProt_B2_CP.ReadOnly = True
        Me.txtProt_B1_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_B1_DM, "txtProt_B1_DM")
        Me.txtProt_B1_DM.Name = "txtProt_B1_DM"
        Me.txtProt_B1_DM.ReadOnly = True
        Me.txtProt_B2_DM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_B2_DM, "txtProt_B2_DM")
        Me.txtProt_B2_DM.Name = "txtProt_B2_DM"
        Me.txtProt_B2_DM.ReadOnly = True
        Me.txtProt_B1_CP.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtProt_B1_CP, "txtProt_B1_CP")
        Me.txtProt_B1_CP.Name = "txtProt_B1_CP"
        Me.txtProt_B1_CP.ReadOnly = True
        Me.GroupBox7.Controls.Add(Me.txtVALCP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_MET)
        Me.GroupBox7.Controls.Add(Me.txtILECP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_LYS)
        Me.GroupBox7.Controls.Add(Me.txtLEUCP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_ARG)
        Me.GroupBox7.Controls.Add(Me.txtTRPRUP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_THR)
        Me.GroupBox7.Controls.Add(Me.txtPHERUP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_LEU)
        Me.GroupBox7.Controls.Add(Me.txtHISRUP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_CP2)
        Me.GroupBox7.Controls.Add(Me.txtVALRUP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_RUP)
        Me.GroupBox7.Controls.Add(Me.txtILERUP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_ILE)
        Me.GroupBox7.Controls.Add(Me.txtLEURUP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_VAL)
        Me.GroupBox7.Controls.Add(Me.txtTHRRUP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_HIS)
        Me.GroupBox7.Controls.Add(Me.txtARGRUP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_PHE)
        Me.GroupBox7.Controls.Add(Me.txtLYSRUP)
        Me.GroupBox7.Controls.Add(Me.lblProtein_TRP)
        Me.GroupBox7.Controls.Add(Me.txtMETRUP)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        resources.ApplyResources(Me.txtVALCP, "txtVALCP")
        Me.txtVALCP.Name = "txtVALCP"
        resources.ApplyResources(Me.lblProtein_MET, "lblProtein_MET")
        Me.lblProtein_MET.Name = "lblProtein_MET"
        resources.ApplyResources(Me.txtILECP, "txtILECP")
        Me.txtILECP.Name = "txtILECP"
        resources.ApplyResources(Me.lblProtein_LYS, "lblProtein_LYS")
        Me.lblProtein_LYS.Name = "lblProtein_LYS"
        resources.ApplyResources(Me.txtLEUCP, "txtLEUCP")
        Me.txtLEUCP.Name = "txtLEUCP"
        resources.ApplyResources(Me.lblProtein_ARG, "lblProtein_ARG")
        Me.lblProtein_ARG.Name = "lblProtein_ARG"
        resources.ApplyResources(Me.txtTRPRUP, "txtTRPRUP")
        Me.txtTRPRUP.Name = "txtTRPRUP"
        resources.ApplyResources(Me.lblProtein_THR, "lblProtein_THR")
        Me.lblProtein_THR.Name = "lblProtein_THR"
        resources.ApplyResources(Me.txtPHERUP, "txtPHERUP")
        Me.txtPHERUP.Name = "txtPHERUP"
        resources.ApplyResources(Me.lblProtein_LEU, "lblProtein_LEU")
        Me.lblProtein_LEU.Name = "lblProtein_LEU"
        resources.ApplyResources(Me.txtHISRUP, "txtHISRUP")
        Me.txtHISRUP.Name = "txtHISRUP"
        resources.ApplyResources(Me.lblProtein_CP2, "lblProtein_CP2")
        Me.lblProtein_CP2.Name = "lblProtein_CP2"
        resources.ApplyResources(Me.txtVALRUP, "txtVALRUP")
        Me.txtVALRUP.Name = "txtVALRUP"
        resources.ApplyResources(Me.lblProtein_RUP, "lblProtein_RUP")
        Me.lblProtein_RUP.Name = "lblProtein_RUP"
        resources.ApplyResources(Me.txtILERUP, "txtILERUP")
        Me.txtILERUP.Name = "txtILERUP"
        resources.ApplyResources(Me.lblProtein_ILE, "lblProtein_ILE")
        Me.lblProtein_ILE.Name = "lblProtein_ILE"
        resources.ApplyResources(Me.txtLEURUP, "txtLEURUP")
        Me.txtLEURUP.Name = "txtLEURUP"
        resources.ApplyResources(Me.lblProtein_VAL, "lblProtein_VAL")
        Me.lblProtein_VAL.Name = "lblProtein_VAL"
        resources.ApplyResources(Me.txtTHRRUP, "txtTHRRUP")
        Me.txtTHRRUP.Name = "txtTHRRUP"
        resources.ApplyResources(Me.lblProtein_HIS, "lblProtein_HIS")
        Me.lblProtein_HIS.Name = "lblProtein_HIS"
        resources.ApplyResources(Me.txtARGRUP, "txtARGRUP")
        Me.txtARGRUP.Name = "txtARGRUP"
        resources.ApplyResources(Me.lblProtein_PHE, "lblProtein_PHE")
        Me.lblProtein_PHE.Name = "lblProtein_PHE"
        resources.ApplyResources(Me.txtLYSRUP, "txtLYSRUP")
        Me.txtLYSRUP.Name = "txtLYSRUP"
        resources.ApplyResources(Me.lblProtein_TRP, "lblProtein_TRP")
        Me.lblProtein_TRP.Name = "lblProtein_TRP"
        resources.ApplyResources(Me.txtMETRUP, "txtMETRUP")
        Me.txtMETRUP.Name = "txtMETRUP"
        Me.GroupBox6.Controls.Add(Me.CheckBox2)
        Me.GroupBox6.Controls.Add(Me.lblProtein_CP)
        Me.GroupBox6.Controls.Add(Me.lblProtein_SP)
        Me.GroupBox6.Controls.Add(Me.txtADIPCP)
        Me.GroupBox6.Controls.Add(Me.lblProtein_NPN)
        Me.GroupBox6.Controls.Add(Me.txtADIPDM)
        Me.GroupBox6.Controls.Add(Me.lblProtein_NDIP)
        Me.GroupBox6.Controls.Add(Me.txtNDIPCP)
        Me.GroupBox6.Controls.Add(Me.lblProtein_ADIP)
        Me.GroupBox6.Controls.Add(Me.txtNDIPDM)
        Me.GroupBox6.Controls.Add(Me.lblProtein_DM1)
        Me.GroupBox6.Controls.Add(Me.txtNPNSP)
        Me.GroupBox6.Controls.Add(Me.lblProtein_CP1)
        Me.GroupBox6.Controls.Add(Me.txtNPNCP)
        Me.GroupBox6.Controls.Add(Me.lblProtein_SP1)
        Me.GroupBox6.Controls.Add(Me.txtNPNDM)
        Me.GroupBox6.Controls.Add(Me.txtCPDM)
        Me.GroupBox6.Controls.Add(Me.txtSPCP)
        Me.GroupBox6.Controls.Add(Me.txtSPDM)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.lblProtein_CP, "lblProtein_CP")
        Me.lblProtein_CP.Name = "lblProtein_CP"
        resources.ApplyResources(Me.lblProtein_SP, "lblProtein_SP")
        Me.lblProtein_SP.Name = "lblProtein_SP"
        resources.ApplyResources(Me.txtADIPCP, "txtADIPCP")
        Me.txtADIPCP.Name = "txtADIPCP"
        resources.ApplyResources(Me.lblProtein_NPN, "lblProtein_NPN")
        Me.lblProtein_NPN.Name = "lblProtein_NPN"
        resources.ApplyResources(Me.txtADIPDM, "txtADIPDM")
        Me.txtADIPDM.Name = "txtADIPDM"
        resources.ApplyResources(Me.lblProtein_NDIP, "lblProtein_NDIP")
        Me.lblProtein_NDIP.Name = "lblProtein_NDIP"
        resources.ApplyResources(Me.txtNDIPCP, "txtNDIPCP")
        Me.txtNDIPCP.Name = "txtNDIPCP"
        resources.ApplyResources(Me.lblProtein_ADIP, "lblProtein_ADIP")
        Me.lblProtein_ADIP.Name = "lblProtein_ADIP"
        resources.ApplyResources(Me.txtNDIPDM, "txtNDIPDM")
        Me.txtNDIPDM.Name = "txtNDIPDM"
        resources.ApplyResources(Me.lblProtein_DM1, "lblProtein_DM1")
        Me.lblProtein_DM1.Name = "lblProtein_DM1"
        resources.ApplyResources(Me.txtNPNSP, "txtNPNSP")
        Me.txtNPNSP.Name = "txtNPNSP"
        resources.ApplyResources(Me.lblProtein_CP1, "lblProtein_CP1")
        Me.lblProtein_CP1.Name = "lblProtein_CP1"
        resources.ApplyResources(Me.txtNPNCP, "txtNPNCP")
        Me.txtNPNCP.Name = "txtNPNCP"
        resources.ApplyResources(Me.lblProtein_SP1, "lblProtein_SP1")
        Me.lblProtein_SP1.Name = "lblProtein_SP1"
        resources.ApplyResources(Me.txtNPNDM, "txtNPNDM")
        Me.txtNPNDM.Name = "txtNPNDM"
        resources.ApplyResources(Me.txtCPDM, "txtCPDM")
        Me.txtCPDM.Name = "txtCPDM"
        resources.ApplyResources(Me.txtSPCP, "txtSPCP")
        Me.txtSPCP.Name = "txtSPCP"
        resources.ApplyResources(Me.txtSPDM, "txtSPDM")
        Me.txtSPDM.Name = "txtSPDM"
        Me.GroupBox10.Controls.Add(Me.lblLipid_LipolysisRate)
        Me.GroupBox10.Controls.Add(Me.grpBxFatType)
        Me.GroupBox10.Controls.Add(Me.txtAdjFactor)
        Me.GroupBox10.Controls.Add(Me.lblLipid_AdjFactor)
        Me.GroupBox10.Controls.Add(Me.txtLipolysisRate)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        resources.ApplyResources(Me.lblLipid_LipolysisRate, "lblLipid_LipolysisRate")
        Me.lblLipid_LipolysisRate.Name = "lblLipid_LipolysisRate"
        Me.grpBxFatType.Controls.Add(Me.RadioButton53)
        Me.grpBxFatType.Controls.Add(Me.RadioButton51)
        Me.grpBxFatType.Controls.Add(Me.RadioButton52)
        resources.ApplyResources(Me.grpBxFatType, "grpBxFatType")
        Me.grpBxFatType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.grpBxFatType.Name = "grpBxFatType"
        Me.grpBxFatType.TabStop = False
        resources.ApplyResources(Me.RadioButton53, "RadioButton53")
        Me.RadioButton53.Name = "RadioButton53"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton53, resources.GetString("RadioButton53.ToolTip"))
        Me.RadioButton53.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton51, "RadioButton51")
        Me.RadioButton51.Checked = True
        Me.RadioButton51.Name = "RadioButton51"
        Me.RadioButton51.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton51, resources.GetString("RadioButton51.ToolTip"))
        Me.RadioButton51.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton52, "RadioButton52")
        Me.RadioButton52.Name = "RadioButton52"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton52, resources.GetString("RadioButton52.ToolTip"))
        Me.RadioButton52.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtAdjFactor, "txtAdjFactor")
        Me.txtAdjFactor.Name = "txtAdjFactor"
        resources.ApplyResources(Me.lblLipid_AdjFactor, "lblLipid_AdjFactor")
        Me.lblLipid_AdjFactor.Name = "lblLipid_AdjFactor"
        resources.ApplyResources(Me.txtLipolysisRate, "txtLipolysisRate")
        Me.txtLipolysisRate.Name = "txtLipolysisRate"
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.txtOther_Kp)
        Me.GroupBox9.Controls.Add(Me.txtOtherID_NFree)
        Me.GroupBox9.Controls.Add(Me.txtC183_Kp)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.txtC182_Kp)
        Me.GroupBox9.Controls.Add(Me.txtOtherID_Free)
        Me.GroupBox9.Controls.Add(Me.txtC181t_Kp)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.txtC181c_Kp)
        Me.GroupBox9.Controls.Add(Me.txtC183ID_NFree)
        Me.GroupBox9.Controls.Add(Me.txtC180_Kp)
        Me.GroupBox9.Controls.Add(Me.lblLipid_EtherExtract)
        Me.GroupBox9.Controls.Add(Me.txtC161_Kp)
        Me.GroupBox9.Controls.Add(Me.txtC183ID_Free)
        Me.GroupBox9.Controls.Add(Me.txtC160_Kp)
        Me.GroupBox9.Controls.Add(Me.txtC120TFA)
        Me.GroupBox9.Controls.Add(Me.txtC140_Kp)
        Me.GroupBox9.Controls.Add(Me.txtC182ID_NFree)
        Me.GroupBox9.Controls.Add(Me.txtC120_Kp)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox20)
        Me.GroupBox9.Controls.Add(Me.txtC140DM)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox21)
        Me.GroupBox9.Controls.Add(Me.txtC182ID_Free)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox10)
        Me.GroupBox9.Controls.Add(Me.txtOtherTFA)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox11)
        Me.GroupBox9.Controls.Add(Me.txtC181tID_NFree)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox12)
        Me.GroupBox9.Controls.Add(Me.txtC120EE)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox13)
        Me.GroupBox9.Controls.Add(Me.txtC181tID_Free)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox14)
        Me.GroupBox9.Controls.Add(Me.txtC140EE)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox17)
        Me.GroupBox9.Controls.Add(Me.txtC181cID_NFree)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox18)
        Me.GroupBox9.Controls.Add(Me.txtOtherEE)
        Me.GroupBox9.Controls.Add(Me.txtC181cID_Free)
        Me.GroupBox9.Controls.Add(Me.RALRANIXGroupBox19)
        Me.GroupBox9.Controls.Add(Me.txtC120DM)
        Me.GroupBox9.Controls.Add(Me.txtC180ID_NFree)
        Me.GroupBox9.Controls.Add(Me.lblLipid_FattyAcids)
        Me.GroupBox9.Controls.Add(Me.txtC180ID_Free)
        Me.GroupBox9.Controls.Add(Me.txtC140TFA)
        Me.GroupBox9.Controls.Add(Me.txtC161ID_NFree)
        Me.GroupBox9.Controls.Add(Me.txtOtherDM)
        Me.GroupBox9.Controls.Add(Me.txtC161ID_Free)
        Me.GroupBox9.Controls.Add(Me.txtPigmentsEE)
        Me.GroupBox9.Controls.Add(Me.txtC160ID_NFree)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Glycerol)
        Me.GroupBox9.Controls.Add(Me.txtC160ID_Free)
        Me.GroupBox9.Controls.Add(Me.txtC160DM)
        Me.GroupBox9.Controls.Add(Me.txtC140ID_NFree)
        Me.GroupBox9.Controls.Add(Me.txtC183TFA)
        Me.GroupBox9.Controls.Add(Me.txtC140ID_Free)
        Me.GroupBox9.Controls.Add(Me.txtPigmentsDM)
        Me.GroupBox9.Controls.Add(Me.txtC120ID_NFree)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Pigments)
        Me.GroupBox9.Controls.Add(Me.txtC120ID_Free)
        Me.GroupBox9.Controls.Add(Me.txtC160EE)
        Me.GroupBox9.Controls.Add(Me.txtEEID_NFree)
        Me.GroupBox9.Controls.Add(Me.txtC183EE)
        Me.GroupBox9.Controls.Add(Me.txtGlycerolEE)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Lauric)
        Me.GroupBox9.Controls.Add(Me.txtC160TFA)
        Me.GroupBox9.Controls.Add(Me.txtC183DM)
        Me.GroupBox9.Controls.Add(Me.txtGlycerolDM)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Myristic)
        Me.GroupBox9.Controls.Add(Me.txtC161DM)
        Me.GroupBox9.Controls.Add(Me.txtC182TFA)
        Me.GroupBox9.Controls.Add(Me.txtTFAEE)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Palmitic)
        Me.GroupBox9.Controls.Add(Me.txtC161EE)
        Me.GroupBox9.Controls.Add(Me.txtC182EE)
        Me.GroupBox9.Controls.Add(Me.txtTFADM)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Palmitoleic)
        Me.GroupBox9.Controls.Add(Me.txtC161TFA)
        Me.GroupBox9.Controls.Add(Me.txtC182DM)
        Me.GroupBox9.Controls.Add(Me.txtEEDM)
        Me.GroupBox9.Controls.Add(Me.lblLipid_DM)
        Me.GroupBox9.Controls.Add(Me.txtC180DM)
        Me.GroupBox9.Controls.Add(Me.txtC181tTFA)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Other)
        Me.GroupBox9.Controls.Add(Me.lblLipid_EE)
        Me.GroupBox9.Controls.Add(Me.txtC180EE)
        Me.GroupBox9.Controls.Add(Me.txtC181tEE)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Linoleic183)
        Me.GroupBox9.Controls.Add(Me.lblLipid_TFA)
        Me.GroupBox9.Controls.Add(Me.txtC180TFA)
        Me.GroupBox9.Controls.Add(Me.txtC181tDM)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Linoleic182)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Stearic)
        Me.GroupBox9.Controls.Add(Me.txtC181cDM)
        Me.GroupBox9.Controls.Add(Me.txtC181cTFA)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Oleic181t)
        Me.GroupBox9.Controls.Add(Me.lblLipid_Oleic)
        Me.GroupBox9.Controls.Add(Me.txtC181cEE)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        resources.ApplyResources(Me.txtOther_Kp, "txtOther_Kp")
        Me.txtOther_Kp.Name = "txtOther_Kp"
        resources.ApplyResources(Me.txtOtherID_NFree, "txtOtherID_NFree")
        Me.txtOtherID_NFree.Name = "txtOtherID_NFree"
        resources.ApplyResources(Me.txtC183_Kp, "txtC183_Kp")
        Me.txtC183_Kp.Name = "txtC183_Kp"
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        resources.ApplyResources(Me.txtC182_Kp, "txtC182_Kp")
        Me.txtC182_Kp.Name = "txtC182_Kp"
        resources.ApplyResources(Me.txtOtherID_Free, "txtOtherID_Free")
        Me.txtOtherID_Free.Name = "txtOtherID_Free"
        resources.ApplyResources(Me.txtC181t_Kp, "txtC181t_Kp")
        Me.txtC181t_Kp.Name = "txtC181t_Kp"
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        resources.ApplyResources(Me.txtC181c_Kp, "txtC181c_Kp")
        Me.txtC181c_Kp.Name = "txtC181c_Kp"
        resources.ApplyResources(Me.txtC183ID_NFree, "txtC183ID_NFree")
        Me.txtC183ID_NFree.Name = "txtC183ID_NFree"
        resources.ApplyResources(Me.txtC180_Kp, "txtC180_Kp")
        Me.txtC180_Kp.Name = "txtC180_Kp"
        resources.ApplyResources(Me.lblLipid_EtherExtract, "lblLipid_EtherExtract")
        Me.lblLipid_EtherExtract.Name = "lblLipid_EtherExtract"
        resources.ApplyResources(Me.txtC161_Kp, "txtC161_Kp")
        Me.txtC161_Kp.Name = "txtC161_Kp"
        resources.ApplyResources(Me.txtC183ID_Free, "txtC183ID_Free")
        Me.txtC183ID_Free.Name = "txtC183ID_Free"
        resources.ApplyResources(Me.txtC160_Kp, "txtC160_Kp")
        Me.txtC160_Kp.Name = "txtC160_Kp"
        resources.ApplyResources(Me.txtC120TFA, "txtC120TFA")
        Me.txtC120TFA.Name = "txtC120TFA"
        resources.ApplyResources(Me.txtC140_Kp, "txtC140_Kp")
        Me.txtC140_Kp.Name = "txtC140_Kp"
        resources.ApplyResources(Me.txtC182ID_NFree, "txtC182ID_NFree")
        Me.txtC182ID_NFree.Name = "txtC182ID_NFree"
        resources.ApplyResources(Me.txtC120_Kp, "txtC120_Kp")
        Me.txtC120_Kp.Name = "txtC120_Kp"
        Me.RALRANIXGroupBox20.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox20.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox20.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox20.Controls.Add(Me.RadioButton49)
        Me.RALRANIXGroupBox20.Controls.Add(Me.RadioButton50)
        resources.ApplyResources(Me.RALRANIXGroupBox20, "RALRANIXGroupBox20")
        Me.RALRANIXGroupBox20.Name = "RALRANIXGroupBox20"
        Me.RALRANIXGroupBox20.TabStop = False
        resources.ApplyResources(Me.RadioButton49, "RadioButton49")
        Me.RadioButton49.Checked = True
        Me.RadioButton49.Name = "RadioButton49"
        Me.RadioButton49.TabStop = True
        Me.RadioButton49.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton50, "RadioButton50")
        Me.RadioButton50.Name = "RadioButton50"
        Me.RadioButton50.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtC140DM, "txtC140DM")
        Me.txtC140DM.Name = "txtC140DM"
        Me.RALRANIXGroupBox21.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox21.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox21.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox21.Controls.Add(Me.RadioButton47)
        Me.RALRANIXGroupBox21.Controls.Add(Me.RadioButton48)
        resources.ApplyResources(Me.RALRANIXGroupBox21, "RALRANIXGroupBox21")
        Me.RALRANIXGroupBox21.Name = "RALRANIXGroupBox21"
        Me.RALRANIXGroupBox21.TabStop = False
        resources.ApplyResources(Me.RadioButton47, "RadioButton47")
        Me.RadioButton47.Checked = True
        Me.RadioButton47.Name = "RadioButton47"
        Me.RadioButton47.TabStop = True
        Me.RadioButton47.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton48, "RadioButton48")
        Me.RadioButton48.Name = "RadioButton48"
        Me.RadioButton48.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtC182ID_Free, "txtC182ID_Free")
        Me.txtC182ID_Free.Name = "txtC182ID_Free"
        Me.RALRANIXGroupBox10.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox10.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox10.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox10.Controls.Add(Me.RadioButton45)
        Me.RALRANIXGroupBox10.Controls.Add(Me.RadioButton46)
        resources.ApplyResources(Me.RALRANIXGroupBox10, "RALRANIXGroupBox10")
        Me.RALRANIXGroupBox10.Name = "RALRANIXGroupBox10"
        Me.RALRANIXGroupBox10.TabStop = False
        resources.ApplyResources(Me.RadioButton45, "RadioButton45")
        Me.RadioButton45.Checked = True
        Me.RadioButton45.Name = "RadioButton45"
        Me.RadioButton45.TabStop = True
        Me.RadioButton45.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton46, "RadioButton46")
        Me.RadioButton46.Name = "RadioButton46"
        Me.RadioButton46.UseVisualStyleBackColor = True
        Me.txtOtherTFA.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtOtherTFA, "txtOtherTFA")
        Me.txtOtherTFA.Name = "txtOtherTFA"
        Me.txtOtherTFA.ReadOnly = True
        Me.RALRANIXGroupBox11.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox11.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox11.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox11.Controls.Add(Me.RadioButton43)
        Me.RALRANIXGroupBox11.Controls.Add(Me.RadioButton44)
        resources.ApplyResources(Me.RALRANIXGroupBox11, "RALRANIXGroupBox11")
        Me.RALRANIXGroupBox11.Name = "RALRANIXGroupBox11"
        Me.RALRANIXGroupBox11.TabStop = False
        resources.ApplyResources(Me.RadioButton43, "RadioButton43")
        Me.RadioButton43.Checked = True
        Me.RadioButton43.Name = "RadioButton43"
        Me.RadioButton43.TabStop = True
        Me.RadioButton43.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton44, "RadioButton44")
        Me.RadioButton44.Name = "RadioButton44"
        Me.RadioButton44.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtC181tID_NFree, "txtC181tID_NFree")
        Me.txtC181tID_NFree.Name = "txtC181tID_NFree"
        Me.RALRANIXGroupBox12.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox12.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox12.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox12.Controls.Add(Me.RadioButton41)
        Me.RALRANIXGroupBox12.Controls.Add(Me.RadioButton42)
        resources.ApplyResources(Me.RALRANIXGroupBox12, "RALRANIXGroupBox12")
        Me.RALRANIXGroupBox12.Name = "RALRANIXGroupBox12"
        Me.RALRANIXGroupBox12.TabStop = False
        resources.ApplyResources(Me.RadioButton41, "RadioButton41")
        Me.RadioButton41.Checked = True
        Me.RadioButton41.Name = "RadioButton41"
        Me.RadioButton41.TabStop = True
        Me.RadioButton41.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton42, "RadioButton42")
        Me.RadioButton42.Name = "RadioButton42"
        Me.RadioButton42.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtC120EE, "txtC120EE")
        Me.txtC120EE.Name = "txtC120EE"
        Me.RALRANIXGroupBox13.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox13.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox13.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox13.Controls.Add(Me.RadioButton39)
        Me.RALRANIXGroupBox13.Controls.Add(Me.RadioButton40)
        resources.ApplyResources(Me.RALRANIXGroupBox13, "RALRANIXGroupBox13")
        Me.RALRANIXGroupBox13.Name = "RALRANIXGroupBox13"
        Me.RALRANIXGroupBox13.TabStop = False
        resources.ApplyResources(Me.RadioButton39, "RadioButton39")
        Me.RadioButton39.Checked = True
        Me.RadioButton39.Name = "RadioButton39"
        Me.RadioButton39.TabStop = True
        Me.RadioButton39.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton40, "RadioButton40")
        Me.RadioButton40.Name = "RadioButton40"
        Me.RadioButton40.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtC181tID_Free, "txtC181tID_Free")
        Me.txtC181tID_Free.Name = "txtC181tID_Free"
        Me.RALRANIXGroupBox14.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox14.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox14.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox14.Controls.Add(Me.RadioButton37)
        Me.RALRANIXGroupBox14.Controls.Add(Me.RadioButton38)
        resources.ApplyResources(Me.RALRANIXGroupBox14, "RALRANIXGroupBox14")
        Me.RALRANIXGroupBox14.Name = "RALRANIXGroupBox14"
        Me.RALRANIXGroupBox14.TabStop = False
        resources.ApplyResources(Me.RadioButton37, "RadioButton37")
        Me.RadioButton37.Checked = True
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton37.TabStop = True
        Me.RadioButton37.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton38, "RadioButton38")
        Me.RadioButton38.Name = "RadioButton38"
        Me.RadioButton38.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtC140EE, "txtC140EE")
        Me.txtC140EE.Name = "txtC140EE"
        Me.RALRANIXGroupBox17.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox17.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox17.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox17.Controls.Add(Me.RadioButton35)
        Me.RALRANIXGroupBox17.Controls.Add(Me.RadioButton36)
        resources.ApplyResources(Me.RALRANIXGroupBox17, "RALRANIXGroupBox17")
        Me.RALRANIXGroupBox17.Name = "RALRANIXGroupBox17"
        Me.RALRANIXGroupBox17.TabStop = False
        resources.ApplyResources(Me.RadioButton35, "RadioButton35")
        Me.RadioButton35.Checked = True
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.TabStop = True
        Me.RadioButton35.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton36, "RadioButton36")
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton36.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtC181cID_NFree, "txtC181cID_NFree")
        Me.txtC181cID_NFree.Name = "txtC181cID_NFree"
        Me.RALRANIXGroupBox18.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox18.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox18.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox18.Controls.Add(Me.RadioButton33)
        Me.RALRANIXGroupBox18.Controls.Add(Me.RadioButton34)
        resources.ApplyResources(Me.RALRANIXGroupBox18, "RALRANIXGroupBox18")
        Me.RALRANIXGroupBox18.Name = "RALRANIXGroupBox18"
        Me.RALRANIXGroupBox18.TabStop = False
        resources.ApplyResources(Me.RadioButton33, "RadioButton33")
        Me.RadioButton33.Checked = True
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.TabStop = True
        Me.RadioButton33.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton34, "RadioButton34")
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.UseVisualStyleBackColor = True
        Me.txtOtherEE.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtOtherEE, "txtOtherEE")
        Me.txtOtherEE.Name = "txtOtherEE"
        Me.txtOtherEE.ReadOnly = True
        resources.ApplyResources(Me.txtC181cID_Free, "txtC181cID_Free")
        Me.txtC181cID_Free.Name = "txtC181cID_Free"
        Me.RALRANIXGroupBox19.BackColor = System.Drawing.Color.AliceBlue
        Me.RALRANIXGroupBox19.BorderColor = System.Drawing.Color.Transparent
        Me.RALRANIXGroupBox19.BorderStyle = C1.Win.C1Ribbon.UI.Office2007.BorderFlags.All
        Me.RALRANIXGroupBox19.Controls.Add(Me.RadioButton31)
        Me.RALRANIXGroupBox19.Controls.Add(Me.RadioButton32)
        resources.ApplyResources(Me.RALRANIXGroupBox19, "RALRANIXGroupBox19")
        Me.RALRANIXGroupBox19.Name = "RALRANIXGroupBox19"
        Me.RALRANIXGroupBox19.TabStop = False
        resources.ApplyResources(Me.RadioButton31, "RadioButton31")
        Me.RadioButton31.Checked = True
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.TabStop = True
        Me.RadioButton31.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RadioButton32, "RadioButton32")
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txtC120DM, "txtC120DM")
        Me.txtC120DM.Name = "txtC120DM"
        resources.ApplyResources(Me.txtC180ID_NFree, "txtC180ID_NFree")
        Me.txtC180ID_NFree.Name = "txtC180ID_NFree"
        resources.ApplyResources(Me.lblLipid_FattyAcids, "lblLipid_FattyAcids")
        Me.lblLipid_FattyAcids.Name = "lblLipid_FattyAcids"
        resources.ApplyResources(Me.txtC180ID_Free, "txtC180ID_Free")
        Me.txtC180ID_Free.Name = "txtC180ID_Free"
        resources.ApplyResources(Me.txtC140TFA, "txtC140TFA")
        Me.txtC140TFA.Name = "txtC140TFA"
        resources.ApplyResources(Me.txtC161ID_NFree, "txtC161ID_NFree")
        Me.txtC161ID_NFree.Name = "txtC161ID_NFree"
        Me.txtOtherDM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtOtherDM, "txtOtherDM")
        Me.txtOtherDM.Name = "txtOtherDM"
        Me.txtOtherDM.ReadOnly = True
        resources.ApplyResources(Me.txtC161ID_Free, "txtC161ID_Free")
        Me.txtC161ID_Free.Name = "txtC161ID_Free"
        Me.txtPigmentsEE.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtPigmentsEE, "txtPigmentsEE")
        Me.txtPigmentsEE.Name = "txtPigmentsEE"
        Me.txtPigmentsEE.ReadOnly = True
        resources.ApplyResources(Me.txtC160ID_NFree, "txtC160ID_NFree")
        Me.txtC160ID_NFree.Name = "txtC160ID_NFree"
        resources.ApplyResources(Me.lblLipid_Glycerol, "lblLipid_Glycerol")
        Me.lblLipid_Glycerol.Name = "lblLipid_Glycerol"
        resources.ApplyResources(Me.txtC160ID_Free, "txtC160ID_Free")
        Me.txtC160ID_Free.Name = "txtC160ID_Free"
        resources.ApplyResources(Me.txtC160DM, "txtC160DM")
        Me.txtC160DM.Name = "txtC160DM"
        resources.ApplyResources(Me.txtC140ID_NFree, "txtC140ID_NFree")
        Me.txtC140ID_NFree.Name = "txtC140ID_NFree"
        resources.ApplyResources(Me.txtC183TFA, "txtC183TFA")
        Me.txtC183TFA.Name = "txtC183TFA"
        resources.ApplyResources(Me.txtC140ID_Free, "txtC140ID_Free")
        Me.txtC140ID_Free.Name = "txtC140ID_Free"
        Me.txtPigmentsDM.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtPigmentsDM, "txtPigmentsDM")
        Me.txtPigmentsDM.Name = "txtPigmentsDM"
        Me.txtPigmentsDM.ReadOnly = True
        resources.ApplyResources(Me.txtC120ID_NFree, "txtC120ID_NFree")
        Me.txtC120ID_NFree.Name = "txtC120ID_NFree"
        resources.ApplyResources(Me.lblLipid_Pigments, "lblLipid_Pigments")
        Me.lblLipid_Pigments.Name = "lblLipid_Pigments"
        resources.ApplyResources(Me.txtC120ID_Free, "txtC120ID_Free")
        Me.txtC120ID_Free.Name = "txtC120ID_Free"
        resources.ApplyResources(Me.txtC160EE, "txtC160EE")
        Me.txtC160EE.Name = "txtC160EE"
        resources.ApplyResources(Me.txtEEID_NFree, "txtEEID_NFree")
        Me.txtEEID_NFree.Name = "txtEEID_NFree"
        resources.ApplyResources(Me.txtC183EE, "txtC183EE")
        Me.txtC183EE.Name = "txtC183EE"
        resources.ApplyResources(Me.txtGlycerolEE, "txtGlycerolEE")
        Me.txtGlycerolEE.Name = "txtGlycerolEE"
        resources.ApplyResources(Me.lblLipid_Lauric, "lblLipid_Lauric")
        Me.lblLipid_Lauric.Name = "lblLipid_Lauric"
        resources.ApplyResources(Me.txtC160TFA, "txtC160TFA")
        Me.txtC160TFA.Name = "txtC160TFA"
        resources.ApplyResources(Me.txtC183DM, "txtC183DM")
        Me.txtC183DM.Name = "txtC183DM"
        resources.ApplyResources(Me.txtGlycerolDM, "txtGlycerolDM")
        Me.txtGlycerolDM.Name = "txtGlycerolDM"
        resources.ApplyResources(Me.lblLipid_Myristic, "lblLipid_Myristic")
        Me.lblLipid_Myristic.Name = "lblLipid_Myristic"
        resources.ApplyResources(Me.txtC161DM, "txtC161DM")
        Me.txtC161DM.Name = "txtC161DM"
        resources.ApplyResources(Me.txtC182TFA, "txtC182TFA")
        Me.txtC182TFA.Name = "txtC182TFA"
        resources.ApplyResources(Me.txtTFAEE, "txtTFAEE")
        Me.txtTFAEE.Name = "txtTFAEE"
        resources.ApplyResources(Me.lblLipid_Palmitic, "lblLipid_Palmitic")
        Me.lblLipid_Palmitic.Name = "lblLipid_Palmitic"
        resources.ApplyResources(Me.txtC161EE, "txtC161EE")
        Me.txtC161EE.Name = "txtC161EE"
        resources.ApplyResources(Me.txtC182EE, "txtC182EE")
        Me.txtC182EE.Name = "txtC182EE"
        resources.ApplyResources(Me.txtTFADM, "txtTFADM")
        Me.txtTFADM.Name = "txtTFADM"
        resources.ApplyResources(Me.lblLipid_Palmitoleic, "lblLipid_Palmitoleic")
        Me.lblLipid_Palmitoleic.Name = "lblLipid_Palmitoleic"
        resources.ApplyResources(Me.txtC161TFA, "txtC161TFA")
        Me.txtC161TFA.Name = "txtC161TFA"
        resources.ApplyResources(Me.txtC182DM, "txtC182DM")
        Me.txtC182DM.Name = "txtC182DM"
        resources.ApplyResources(Me.txtEEDM, "txtEEDM")
        Me.txtEEDM.Name = "txtEEDM"
        resources.ApplyResources(Me.lblLipid_DM, "lblLipid_DM")
        Me.lblLipid_DM.Name = "lblLipid_DM"
        resources.ApplyResources(Me.txtC180DM, "txtC180DM")
        Me.txtC180DM.Name = "txtC180DM"
        resources.ApplyResources(Me.txtC181tTFA, "txtC181tTFA")
        Me.txtC181tTFA.Name = "txtC181tTFA"
        resources.ApplyResources(Me.lblLipid_Other, "lblLipid_Other")
        Me.lblLipid_Other.Name = "lblLipid_Other"
        resources.ApplyResources(Me.lblLipid_EE, "lblLipid_EE")
        Me.lblLipid_EE.Name = "lblLipid_EE"
        resources.ApplyResources(Me.txtC180EE, "txtC180EE")
        Me.txtC180EE.Name = "txtC180EE"
        resources.ApplyResources(Me.txtC181tEE, "txtC181tEE")
        Me.txtC181tEE.Name = "txtC181tEE"
        resources.ApplyResources(Me.lblLipid_Linoleic183, "lblLipid_Linoleic183")
        Me.lblLipid_Linoleic183.Name = "lblLipid_Linoleic183"
        resources.ApplyResources(Me.lblLipid_TFA, "lblLipid_TFA")
        Me.lblLipid_TFA.Name = "lblLipid_TFA"
        resources.ApplyResources(Me.txtC180TFA, "txtC180TFA")
        Me.txtC180TFA.Name = "txtC180TFA"
        resources.ApplyResources(Me.txtC181tDM, "txtC181tDM")
        Me.txtC181tDM.Name = "txtC181tDM"
        resources.ApplyResources(Me.lblLipid_Linoleic182, "lblLipid_Linoleic182")
        Me.lblLipid_Linoleic182.Name = "lblLipid_Linoleic182"
        resources.ApplyResources(Me.lblLipid_Stearic, "lblLipid_Stearic")
        Me.lblLipid_Stearic.Name = "lblLipid_Stearic"
        resources.ApplyResources(Me.txtC181cDM, "txtC181cDM")
        Me.txtC181cDM.Name = "txtC181cDM"
        resources.ApplyResources(Me.txtC181cTFA, "txtC181cTFA")
        Me.txtC181cTFA.Name = "txtC181cTFA"
        resources.ApplyResources(Me.lblLipid_Oleic181t, "lblLipid_Oleic181t")
        Me.lblLipid_Oleic181t.Name = "lblLipid_Oleic181t"
        resources.ApplyResources(Me.lblLipid_Oleic, "lblLipid_Oleic")
        Me.lblLipid_Oleic.Name = "lblLipid_Oleic"
        resources.ApplyResources(Me.txtC181cEE, "txtC181cEE")
        Me.txtC181cEE.Name = "txtC181cEE"
        Me.GroupBox11.Controls.Add(Me.CheckBox4)
        Me.GroupBox11.Controls.Add(Me.txtODC_DM)
        Me.GroupBox11.Controls.Add(Me.lblTCT)
        Me.GroupBox11.Controls.Add(Me.txtTDC)
        Me.GroupBox11.Controls.Add(Me.txtTerpenoids_DM)
        Me.GroupBox11.Controls.Add(Me.lblPCT)
        Me.GroupBox11.Controls.Add(Me.lblODC)
        Me.GroupBox11.Controls.Add(Me.lblFCT)
        Me.GroupBox11.Controls.Add(Me.txtPCT_TCT)
        Me.GroupBox11.Controls.Add(Me.txtAlkaloids_DM)
        Me.GroupBox11.Controls.Add(Me.Label34)
        Me.GroupBox11.Controls.Add(Me.txtFCT_TCT)
        Me.GroupBox11.Controls.Add(Me.lblSCT)
        Me.GroupBox11.Controls.Add(Me.lblTerpenoids)
        Me.GroupBox11.Controls.Add(Me.Label47)
        Me.GroupBox11.Controls.Add(Me.txtFCT_DM)
        Me.GroupBox11.Controls.Add(Me.txtTCT_DM)
        Me.GroupBox11.Controls.Add(Me.txtPCT_DM)

    End Sub

#End Region

End Class
