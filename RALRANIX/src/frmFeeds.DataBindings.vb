' Copies one feed's stored values onto the feed form's controls: text boxes for composition,
' energy, carbohydrate, protein, fat, tannin and mineral fractions, check boxes for flags, and
' pairs of radio buttons for each rate-option choice. The single method runs straight through with
' no loops, so controls are filled strictly in the order written. Each rate text box is enabled
' only after its option buttons have been set. calc_Weiss and calc_TDNRef run only after every
' control is filled, so anything they read from the form belongs to this feed. Any exception ends
' the copy at the failing assignment and is reported in a message box.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.Win.C1SuperTooltip
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Foundation.Classes.Optimization

Partial Public Class frmFeeds
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Expects a non-null feed; a null objFeed fails at the first property read and goes to the
	''' Catch. Nothing is rolled back on failure, so controls assigned before the failing line keep
	''' the new feed's values and later ones keep whatever they showed before.
	''' </summary>
	Public Sub SetDataBindings(ByVal objFeed As FeedLibItemCal)

		Try
			' Set before any control, so the flag reflects this feed even when a later assignment
			' throws.
			boolCalcDone = objFeed.isCalcDone

			' Basic Feed composition
			txtDM.Text = objFeed.DM
			txtCost.Text = objFeed.FeedPrice
			txtForage.Text = objFeed.Forage
			txtPurchased.Text = objFeed.Purchased

			C1ComboBox1.Text = objFeed.FeedType				'2/07/2019
			' These summary boxes read the same properties that the CHO, CP and FF sections read
			' again below (NDF, Lignin_DM, CP, NDIP_DM, ADIP_DM, Ash, EE), so each value appears
			' in two controls and both must change if the source property changes.
			txtNDFDM_Level0_1.Text = objFeed.NDF
			txtLigninDM_Level0_1.Text = objFeed.Lignin_DM
			txtCPDM_Level0_1.Text = objFeed.CP
			txtNDIPDM_Level0_1.Text = objFeed.NDIP_DM
			txtADIPDM_Level0_1.Text = objFeed.ADIP_DM
			txtAshDM_Level0_1.Text = objFeed.Ash
			txtEEDM_Level0_1.Text = objFeed.EE
			txtRUP.Text = objFeed.RUP_1x
			txtRUPID.Text = objFeed.RUPID

			''lysine and methionine
			txt_MET_Level_0_1.Text = objFeed.Met
			txt_LYS_Level_0_1.Text = objFeed.Lys

			''Level_0_1Ingredient Box
			txt_ARG_Level_0_1.Text = objFeed.Arg
			txt_THR_Level_0_1.Text = objFeed.Thr
			txt_LEU_Level_0_1.Text = objFeed.Leu
			txt_ILE_Level_0_1.Text = objFeed.Ile
			txt_VAL_Level_0_1.Text = objFeed.Val
			txt_HIS_Level_0_1.Text = objFeed.His
			txt_PHE_Level_0_1.Text = objFeed.Phe
			txt_TRP_Level_0_1.Text = objFeed.Trp


			txtTDN.Text = objFeed.TDN_1x

			''Net Energy
			txtNemBeef_soln_0.Text = objFeed.NEm_Beef
			txtNegBeef_soln_0.Text = objFeed.NEg_Beef
			txtNelBeef_soln_0.Text = objFeed.NEl_Beef

			txtNemDairy_soln_0.Text = objFeed.NEm_Dairy
			txtNegDairy_soln_0.Text = objFeed.NEg_Dairy
			txtNelDairy_soln_0.Text = objFeed.NEl_Dairy

			txtNemSheep_soln_0.Text = objFeed.NEm_Sheep
			txtNegSheep_soln_0.Text = objFeed.NEg_Sheep
			txtNelSheep_soln_0.Text = objFeed.NEl_Sheep

			txtNemGoats_soln_0.Text = objFeed.NEm_Goats
			txtNegGoats_soln_0.Text = objFeed.NEg_Goats
			txtNelGoats_soln_0.Text = objFeed.NEl_Goats


			txtNemBeef_soln_1.Text = objFeed.NEm_Beef_Level_1
			txtNegBeef_soln_1.Text = objFeed.NEg_Beef_Level_1
			txtNelBeef_soln_1.Text = objFeed.NEl_Beef_Level_1

			txtNemDairy_soln_1.Text = objFeed.NEm_Dairy_Level_1
			txtNegDairy_soln_1.Text = objFeed.NEg_Dairy_Level_1
			txtNelDairy_soln_1.Text = objFeed.NEl_Dairy_Level_1

			txtNemSheep_soln_1.Text = objFeed.NEm_Sheep_Level_1
			txtNegSheep_soln_1.Text = objFeed.NEg_Sheep_Level_1
			txtNelSheep_soln_1.Text = objFeed.NEl_Sheep_Level_1

			txtNemGoats_soln_1.Text = objFeed.NEm_Goats_Level_1
			txtNegGoats_soln_1.Text = objFeed.NEg_Goats_Level_1
			txtNelGoats_soln_1.Text = objFeed.NEl_Goats_Level_1

			txtPAF_soln_1.Text = objFeed.PAF
			txtPhi_soln_1.Text = objFeed.Phi
			txtCPD_soln_1.Text = objFeed.CPD
			txtEED_soln_1.Text = objFeed.EED

			' NumericUpDown.Value throws if TDNAdjFactor lies outside the control's Minimum to
			' Maximum range, which sends execution to the Catch and leaves every control below
			' unfilled for this feed.
			NumericUpDown2.Value = objFeed.TDNAdjFactor

			'added 07/01/2019
			'VFA
			txtAcDM.Text = objFeed.Acetic
			txtPropDM.Text = objFeed.Propionic
			txtButDM.Text = objFeed.Butyric
			txtLactDM.Text = objFeed.Lactic
			txtOADM.Text = objFeed.OtherOA
			txtSugarsDM.Text = objFeed.Sugars
			txtStarchDM.Text = objFeed.Starch

			txtSFDM.Text = objFeed.SF

			' The _NFC boxes show the same VFA, sugar, starch and soluble fibre items as the _DM
			' boxes above, but from the feed's NFC-basis properties.
			txtAcNFC.Text = objFeed.Acetic_NFC
			txtPropNFC.Text = objFeed.Propionic_NFC
			txtButNFC.Text = objFeed.Butyric_NFC
			txtLactNFC.Text = objFeed.Lactic_NFC
			txtOANFC.Text = objFeed.OtherOA_NFC
			txtSugarsNFC.Text = objFeed.Sugars_NFC
			txtStarchNFC.Text = objFeed.Starch_NFC
			txtSFNFC.Text = objFeed.SF_NFC

			'CHO
			txtNDFDM.Text = objFeed.NDF
			txtADFDM.Text = objFeed.ADF
			txtLigninDM.Text = objFeed.Lignin_DM
			txtpeNDFDM.Text = objFeed.peNDF_DM
			txtNFCDM.Text = objFeed.NFC
			txtAdjNDFDM.Text = objFeed.AdjNDF_DM
			txtCHOTot.Text = objFeed.CHO_DM
			txtNDFCHO.Text = objFeed.NDF_CHO
			txtLigninNDF.Text = objFeed.Lignin
			txtpeNDFNDF.Text = objFeed.peNDF
			txtNFCCHO.Text = objFeed.NFC_CHO
			txtAdjNDFCHO.Text = objFeed.AdjNDF_CHO
			CheckBox1.Checked = objFeed.SodiumSulfite
			CheckBox2.Checked = objFeed.AdjCHOforNPN

			'amended 21/10/19 to replace v4.12 with v4.13
			'amended 02/04/2020 for DM, C, N, E balancing at low digestibility
			txtCHO_A1_DM.Text = objFeed.CHO_A1_DM
			txtCHO_A2_DM.Text = objFeed.CHO_A2_DM
			txtCHO_A3_DM.Text = objFeed.CHO_A3_DM
			txtCHO_A4_DM.Text = objFeed.CHO_A4_DM

			txtCHO_B1_DM.Text = objFeed.CHO_B1_DM
			txtCHO_B2_DM.Text = objFeed.CHO_B2_DM
			txtCHO_B3_DM.Text = objFeed.CHO_B3_DM
			txtCHO_C_DM.Text = objFeed.CHO_C_DM

			txtCHO_A1_CHO.Text = objFeed.CHO_A1_CHO
			txtCHO_A2_CHO.Text = objFeed.CHO_A2_CHO
			txtCHO_A3_CHO.Text = objFeed.CHO_A3_CHO
			txtCHO_A4_CHO.Text = objFeed.CHO_A4_CHO

			txtCHO_B1_CHO.Text = objFeed.CHO_B1_CHO
			txtCHO_B2_CHO.Text = objFeed.CHO_B2_CHO
			txtCHO_B3_CHO.Text = objFeed.CHO_B3_CHO
			txtCHO_C_CHO.Text = objFeed.CHO_C_CHO

			txtCHO_A1_NFC.Text = objFeed.CHO_A1_NFC
			txtCHO_A2_NFC.Text = objFeed.CHO_A2_NFC
			txtCHO_A3_NFC.Text = objFeed.CHO_A3_NFC
			txtCHO_A4_NFC.Text = objFeed.CHO_A4_NFC

			txtCHO_B1_NFC.Text = objFeed.CHO_B1_NFC
			txtCHO_B2_NFC.Text = objFeed.CHO_B2_NFC
			' The last two rows of this group take the NDF-basis properties CHO_B3_NDF and
			' CHO_C_NDF instead of NFC-basis ones.
			txtCHO_B3_NDF.Text = objFeed.CHO_B3_NDF
			txtCHO_C_NDF.Text = objFeed.CHO_C_NDF

			' Rate and ID boxes exist only for A1 to B3; fraction C has no kd or ID box.
			txtCHO_A1_Kd.Text = objFeed.CHO_A1_kd
			txtCHO_A2_Kd.Text = objFeed.CHO_A2_kd
			txtCHO_A3_Kd.Text = objFeed.CHO_A3_kd
			txtCHO_A4_Kd.Text = objFeed.CHO_A4_kd
			txtCHO_B1_Kd.Text = objFeed.CHO_B1_kd
			txtCHO_B2_Kd.Text = objFeed.CHO_B2_kd
			txtCHO_B3_Kd.Text = objFeed.CHO_B3_kd

			txtCHO_A1_ID.Text = objFeed.CHO_A1_ID
			txtCHO_A2_ID.Text = objFeed.CHO_A2_ID
			txtCHO_A3_ID.Text = objFeed.CHO_A3_ID
			txtCHO_A4_ID.Text = objFeed.CHO_A4_ID
			txtCHO_B1_ID.Text = objFeed.CHO_B1_ID
			txtCHO_B2_ID.Text = objFeed.CHO_B2_ID
			txtCHO_B3_ID.Text = objFeed.CHO_B3_ID

			'amended 21/10/19 to replace v4.12 with v4.13
			'added 02/04/2020 for DM, C, N, E balancing at low digestibility
			txtCHO_A1_User.Text = objFeed.CHO_A1_Kp
			txtCHO_A2_User.Text = objFeed.CHO_A2_Kp
			txtCHO_A3_User.Text = objFeed.CHO_A3_Kp
			txtCHO_A4_User.Text = objFeed.CHO_A4_Kp
			txtCHO_B1_User.Text = objFeed.CHO_B1_Kp
			txtCHO_B2_User.Text = objFeed.CHO_B2_Kp
			txtCHO_B3_User.Text = objFeed.CHO_B3_Kp
			txtCHO_C_User.Text = objFeed.CHO_C_Kp

			'C_A1
			If objFeed.CHO_A1_Kp_Opt = KpOptAuto Then
				RadioButton4.Checked = True
			Else
				RadioButton3.Checked = True
			End If

			'C_A2
			If objFeed.CHO_A2_Kp_Opt = KpOptAuto Then
				RadioButton6.Checked = True
			Else
				RadioButton5.Checked = True
			End If

			'C_A3
			If objFeed.CHO_A3_Kp_Opt = KpOptAuto Then
				RadioButton8.Checked = True
			Else
				RadioButton7.Checked = True
			End If

			'C_A4
			If objFeed.CHO_A4_Kp_Opt = KpOptAuto Then
				RadioButton10.Checked = True
			Else
				RadioButton9.Checked = True
			End If

			'C_B1
			If objFeed.CHO_B1_Kp_Opt = KpOptAuto Then
				RadioButton12.Checked = True
			Else
				RadioButton11.Checked = True
			End If

			'C_B2
			If objFeed.CHO_B2_Kp_Opt = KpOptAuto Then
				RadioButton14.Checked = True
			Else
				RadioButton13.Checked = True
			End If

			'C_B3
			If objFeed.CHO_B3_Kp_Opt = KpOptAuto Then
				RadioButton16.Checked = True
			Else
				RadioButton15.Checked = True
			End If

			'C_C
			If objFeed.CHO_C_Kp_Opt = KpOptAuto Then
				RadioButton18.Checked = True
			Else
				RadioButton17.Checked = True
			End If

			' Each user rate box is enabled from the current state of its odd-numbered button; for
			' example, CHO_A1_Kp_Opt equal to KpOptAuto checks RadioButton4 instead of
			' RadioButton3, so txtCHO_A1_User is disabled unless RadioButton3 is still checked.
			txtCHO_A1_User.Enabled = RadioButton3.Checked
			txtCHO_A2_User.Enabled = RadioButton5.Checked
			txtCHO_A3_User.Enabled = RadioButton7.Checked
			txtCHO_A4_User.Enabled = RadioButton9.Checked
			txtCHO_B1_User.Enabled = RadioButton11.Checked
			txtCHO_B2_User.Enabled = RadioButton13.Checked
			txtCHO_B3_User.Enabled = RadioButton15.Checked
			txtCHO_C_User.Enabled = RadioButton17.Checked


			'GnG1
			txtGnG1Lambda_R.Text = objFeed.GnG1Lambda_R
			txtGnG1Kd.Text = objFeed.GnG1Kd
			txtGnG1N.Text = objFeed.GnG1N
			txtGnG1Ke.Text = objFeed.GnG1Ke

			txtGnG1NDFD.Text = objFeed.GnG1NDFD
			txtGnG1Kp.Text = objFeed.GnG1Kp

			' Ke follows the same pattern with RadioButton2 for the automatic option and
			' RadioButton1 for the user option, which then decides whether txtGnG1Ke is editable.
			If objFeed.Ke_Opt = KpOptAuto Then
				RadioButton2.Checked = True
			Else
				RadioButton1.Checked = True
			End If
			txtGnG1Ke.Enabled = RadioButton1.Checked

			' Only a CHOCType of exactly 1 selects RadioButton20; every other value, zero
			' included, selects RadioButton19.
			If objFeed.CHOCType = 1 Then
				RadioButton20.Checked = True
			Else
				RadioButton19.Checked = True
			End If
			txtCHOC_L.Text = objFeed.CHOC_L
			txtCHOC_S.Text = objFeed.CHOC_S

			'End of CHO

			'CP
			txtCPDM.Text = objFeed.CP
			txtSPDM.Text = objFeed.SP_DM
			txtNPNDM.Text = objFeed.NPN_DM
			txtNDIPDM.Text = objFeed.NDIP_DM
			txtADIPDM.Text = objFeed.ADIP_DM
			txtSPCP.Text = objFeed.SP
			txtNPNCP.Text = objFeed.NPN_CP
			txtNPNSP.Text = objFeed.NPN
			txtNDIPCP.Text = objFeed.NDIP
			txtADIPCP.Text = objFeed.ADIP
			' The RUP column reuses the amino acid properties already shown in the Level_0_1
			' boxes, while the three _CP boxes below read separate properties.
			txtMETRUP.Text = objFeed.Met
			txtLYSRUP.Text = objFeed.Lys
			txtARGRUP.Text = objFeed.Arg
			txtTHRRUP.Text = objFeed.Thr
			txtLEURUP.Text = objFeed.Leu
			txtILERUP.Text = objFeed.Ile
			txtVALRUP.Text = objFeed.Val
			txtHISRUP.Text = objFeed.His
			txtPHERUP.Text = objFeed.Phe
			txtTRPRUP.Text = objFeed.Trp
			txtLEUCP.Text = objFeed.Leu_CP
			txtILECP.Text = objFeed.Ile_CP
			txtVALCP.Text = objFeed.Val_CP
			'''''''''''''''''amended 02/04/2020 for DM, C, N, E balancing at low digestibility
			txtProt_A_DM.Text = objFeed.Prot_A_DM
			txtProt_B1_DM.Text = objFeed.Prot_B1_DM
			txtProt_B2_DM.Text = objFeed.Prot_B2_DM
			txtProt_B3_DM.Text = objFeed.Prot_B3_DM
			txtProt_C_DM.Text = objFeed.Prot_C_DM
			''CP amt
			txtProt_A_CP.Text = objFeed.Prot_A_CP
			txtProt_B1_CP.Text = objFeed.Prot_B1_CP
			txtProt_B2_CP.Text = objFeed.Prot_B2_CP
			txtProt_B3_CP.Text = objFeed.Prot_B3_CP
			txtProt_C_CP.Text = objFeed.Prot_C_CP

			''kd
			txtProt_A_Kd.Text = objFeed.Prot_A_kd
			txtProt_B1_Kd.Text = objFeed.Prot_B1_kd
			txtProt_B2_Kd.Text = objFeed.Prot_B2_kd
			txtProt_B3_Kd.Text = objFeed.Prot_B3_kd
			''id

			txtProt_A_ID.Text = objFeed.Prot_A_ID
			txtProt_B1_ID.Text = objFeed.Prot_B1_ID
			txtProt_B2_ID.Text = objFeed.Prot_B2_ID
			txtProt_B3_ID.Text = objFeed.Prot_B3_ID
			''Kp
			'amended 21/10/19 to replace v4.12 with v4.13
			'added 02/04/2020 for DM, C, N, E balancing at low digestibility
			txtProtAKp.Text = objFeed.Prot_A_Kp
			txtProtB1Kp.Text = objFeed.Prot_B1_Kp
			txtProtB2Kp.Text = objFeed.Prot_B2_Kp
			txtProtB3Kp.Text = objFeed.Prot_B3_Kp
			txtProtCKp.Text = objFeed.Prot_C_Kp

			' Numbering is reversed here compared with the CHO pairs: the odd-numbered button (21,
			' 23, 25, 27, 29) marks the automatic option and the even-numbered one the user
			' option.
			If objFeed.Prot_A_Kp_Opt = KpOptAuto Then
				RadioButton21.Checked = True
			Else
				RadioButton22.Checked = True
			End If

			'Prot_B-1
			If objFeed.Prot_B1_Kp_Opt = KpOptAuto Then
				RadioButton23.Checked = True
			Else
				RadioButton24.Checked = True
			End If

			'amended 21/10/19 to replace v4.12 with v4.13
			'Prot_B-2
			If objFeed.Prot_B2_Kp_Opt = KpOptAuto Then
				RadioButton25.Checked = True
			Else
				RadioButton26.Checked = True
			End If

			'amended 21/10/19 to replace v4.12 with v4.13
			'Prot_B-3
			If objFeed.Prot_B3_Kp_Opt = KpOptAuto Then
				RadioButton27.Checked = True
			Else
				RadioButton28.Checked = True
			End If

			'Prot_C
			If objFeed.Prot_C_Kp_Opt = KpOptAuto Then
				RadioButton29.Checked = True
			Else
				RadioButton30.Checked = True
			End If

			'amended 21/10/19 to replace v4.12 with v4.13
			txtProtAKp.Enabled = RadioButton22.Checked
			txtProtB1Kp.Enabled = RadioButton24.Checked
			txtProtB2Kp.Enabled = RadioButton26.Checked
			txtProtB3Kp.Enabled = RadioButton28.Checked
			txtProtCKp.Enabled = RadioButton30.Checked

			'amended 21/10/19 to replace v4.12 with v4.13
			'End of CP

			'FF
			txtEEDM.Text = objFeed.EE
			txtTFADM.Text = objFeed.TFA_DM
			txtC120DM.Text = objFeed.C12_0_DM
			txtC140DM.Text = objFeed.C14_0_DM
			txtC160DM.Text = objFeed.C16_0_DM
			txtC161DM.Text = objFeed.C16_1_DM
			txtC180DM.Text = objFeed.C18_0_DM
			txtC181cDM.Text = objFeed.C18_1_c_DM
			txtC181tDM.Text = objFeed.C18_1_t_DM
			txtC182DM.Text = objFeed.C18_2_DM
			txtC183DM.Text = objFeed.C18_3_DM
			txtOtherDM.Text = objFeed.OtherLipids_DM
			txtGlycerolDM.Text = objFeed.Glycerol
			txtPigmentsDM.Text = objFeed.Pigment

			' The EE-basis row includes glycerol and pigments; the TFA-basis row below has
			' neither, and the TFA total appears only on the DM and EE rows.
			txtTFAEE.Text = objFeed.TFA
			txtC120EE.Text = objFeed.C12_0_EE
			txtC140EE.Text = objFeed.C14_0_EE
			txtC160EE.Text = objFeed.C16_0_EE
			txtC161EE.Text = objFeed.C16_1_EE
			txtC180EE.Text = objFeed.C18_0_EE
			txtC181cEE.Text = objFeed.C18_1_c_EE
			txtC181tEE.Text = objFeed.C18_1_t_EE
			txtC182EE.Text = objFeed.C18_2_EE
			txtC183EE.Text = objFeed.C18_3_EE
			txtOtherEE.Text = objFeed.OtherLipids_EE
			txtGlycerolEE.Text = objFeed.Glycerol_EE
			txtPigmentsEE.Text = objFeed.Pigment_EE

			txtC120TFA.Text = objFeed.C12_0
			txtC140TFA.Text = objFeed.C14_0
			txtC160TFA.Text = objFeed.C16_0
			txtC161TFA.Text = objFeed.C16_1
			txtC180TFA.Text = objFeed.C18_0
			txtC181cTFA.Text = objFeed.C18_1_c
			txtC181tTFA.Text = objFeed.C18_1_t
			txtC182TFA.Text = objFeed.C18_2
			txtC183TFA.Text = objFeed.C18_3
			txtOtherTFA.Text = objFeed.OtherLipids


			'amended 2020 to allow lipolysis and biohydrogenation
			txtC120ID_Free.Text = objFeed.C12_0_ID
			txtC140ID_Free.Text = objFeed.C14_0_ID
			txtC160ID_Free.Text = objFeed.C16_0_ID
			txtC161ID_Free.Text = objFeed.C16_1_ID
			txtC180ID_Free.Text = objFeed.C18_0_ID
			txtC181cID_Free.Text = objFeed.C18_1_c_ID
			txtC181tID_Free.Text = objFeed.C18_1_t_ID
			txtC182ID_Free.Text = objFeed.C18_2_ID
			txtC183ID_Free.Text = objFeed.C18_3_ID
			txtOtherID_Free.Text = objFeed.OtherLipids_ID

			txtEEID_NFree.Text = objFeed.EE_ID

			txtC120ID_NFree.Text = objFeed.C12_0NL_ID
			txtC140ID_NFree.Text = objFeed.C14_0NL_ID
			txtC160ID_NFree.Text = objFeed.C16_0NL_ID
			txtC161ID_NFree.Text = objFeed.C16_1NL_ID
			txtC180ID_NFree.Text = objFeed.C18_0NL_ID
			txtC181cID_NFree.Text = objFeed.C18_1_cNL_ID
			txtC181tID_NFree.Text = objFeed.C18_1_tNL_ID
			txtC182ID_NFree.Text = objFeed.C18_2NL_ID
			txtC183ID_NFree.Text = objFeed.C18_3NL_ID
			txtOtherID_NFree.Text = objFeed.OtherLipidsNL_ID

			txtLipolysisRate.Text = objFeed.LipolysisRate
			txtAdjFactor.Text = objFeed.AdjFactor

			txtC120_Kp.Text = objFeed.C120_Kp
			txtC140_Kp.Text = objFeed.C140_Kp
			txtC160_Kp.Text = objFeed.C160_Kp
			txtC161_Kp.Text = objFeed.C161_Kp
			txtC180_Kp.Text = objFeed.C180_Kp
			txtC181c_Kp.Text = objFeed.C181c_Kp
			txtC181t_Kp.Text = objFeed.C181t_Kp
			txtC182_Kp.Text = objFeed.C182_Kp
			txtC183_Kp.Text = objFeed.C183_Kp
			txtOther_Kp.Text = objFeed.Other_Kp

			' Fatty acid pairs follow the protein layout: the odd button from 31 to 49 means
			' automatic and the even button from 32 to 50 means user-entered.
			If objFeed.C120_Kp_Opt = KpOptAuto Then
				RadioButton31.Checked = True
			Else
				RadioButton32.Checked = True
			End If

			If objFeed.C140_Kp_Opt = KpOptAuto Then
				RadioButton33.Checked = True
			Else
				RadioButton34.Checked = True
			End If

			If objFeed.C160_Kp_Opt = KpOptAuto Then
				RadioButton35.Checked = True
			Else
				RadioButton36.Checked = True
			End If

			If objFeed.C161_Kp_Opt = KpOptAuto Then
				RadioButton37.Checked = True
			Else
				RadioButton38.Checked = True
			End If

			If objFeed.C180_Kp_Opt = KpOptAuto Then
				RadioButton39.Checked = True
			Else
				RadioButton40.Checked = True
			End If

			If objFeed.C181c_Kp_Opt = KpOptAuto Then
				RadioButton41.Checked = True
			Else
				RadioButton42.Checked = True
			End If

			If objFeed.C181t_Kp_Opt = KpOptAuto Then
				RadioButton43.Checked = True
			Else
				RadioButton44.Checked = True
			End If

			If objFeed.C182_Kp_Opt = KpOptAuto Then
				RadioButton45.Checked = True
			Else
				RadioButton46.Checked = True
			End If

			If objFeed.C183_Kp_Opt = KpOptAuto Then
				RadioButton47.Checked = True
			Else
				RadioButton48.Checked = True
			End If

			If objFeed.Other_Kp_Opt = KpOptAuto Then
				RadioButton49.Checked = True
			Else
				RadioButton50.Checked = True
			End If

			' Each fatty acid rate box is editable only when its even-numbered user button is
			' checked.
			txtC120_Kp.Enabled = RadioButton32.Checked
			txtC140_Kp.Enabled = RadioButton34.Checked
			txtC160_Kp.Enabled = RadioButton36.Checked
			txtC161_Kp.Enabled = RadioButton38.Checked
			txtC180_Kp.Enabled = RadioButton40.Checked
			txtC181c_Kp.Enabled = RadioButton42.Checked
			txtC181t_Kp.Enabled = RadioButton44.Checked
			txtC182_Kp.Enabled = RadioButton46.Checked
			txtC183_Kp.Enabled = RadioButton48.Checked
			txtOther_Kp.Enabled = RadioButton50.Checked

			' Only FatType values 1, 2 and 3 select a button; any other value leaves RadioButton51
			' to 53 as they were, so the choice from an earlier feed can stay on screen.
			Select Case objFeed.FatType

				Case 1		'Whole Oil Seed
					RadioButton51.Checked = True

				Case 2
					RadioButton52.Checked = True

				Case 3
					RadioButton53.Checked = True

			End Select

			txtTCT_DM.Text = objFeed.TCT
			txtSCT_DM.Text = objFeed.SCT_DM
			txtSCT_TCT.Text = objFeed.SCT
			txtPCT_DM.Text = objFeed.PCT_DM
			txtPCT_TCT.Text = objFeed.PCT
			' The FCT pair is computed here rather than read from the feed. On a DM basis it is
			' TCT minus the SCT and PCT amounts, for example 5 − (1.5 + 2) = 1.5. On a TCT basis
			' it is 100 minus the two percentages, for example 100 − (30 + 40) = 30. Either result
			' goes negative when the parts exceed the total.
			txtFCT_DM.Text = objFeed.TCT - (objFeed.SCT_DM + objFeed.PCT_DM)
			txtFCT_TCT.Text = 100 - (objFeed.SCT + objFeed.PCT)

			txtAlkaloids_DM.Text = objFeed.Alkaloids
			txtTerpenoids_DM.Text = objFeed.Terpenoids
			txtODC_DM.Text = objFeed.ODC
			txtTDC.Text = objFeed.TDC_DM
			CheckBox4.Checked = objFeed.AdjustNFCforTDC

			' Minerals fill three columns from separate properties: amount in DM, share of ash,
			' and bioavailability. Vitamins and Ash_ID appear in only one column.
			txtAshDM.Text = objFeed.Ash
			txtCaDM.Text = objFeed.Ca
			txtPDM.Text = objFeed.P
			txtMgDM.Text = objFeed.Mg
			txtKDM.Text = objFeed.K
			txtSDM.Text = objFeed.S
			txtClDM.Text = objFeed.Cl
			txtNaDM.Text = objFeed.Na
			txtFeDM.Text = objFeed.Fe
			txtZnDM.Text = objFeed.Zn
			txtCuDM.Text = objFeed.Cu
			txtMnDM.Text = objFeed.Mn
			txtSeDM.Text = objFeed.Se
			txtCoDM.Text = objFeed.Co
			txtIDM.Text = objFeed.I
			txtCrDM.Text = objFeed.Cr
			txtVitA.Text = objFeed.VitA
			txtVitD.Text = objFeed.VitD
			txtVitE.Text = objFeed.VitE
			txtCaAsh.Text = objFeed.Ca_Ash
			txtPAsh.Text = objFeed.P_Ash
			txtMgAsh.Text = objFeed.Mg_Ash
			txtKAsh.Text = objFeed.K_Ash
			txtSAsh.Text = objFeed.S_Ash
			txtClAsh.Text = objFeed.Cl_Ash
			txtNaAsh.Text = objFeed.Na_Ash
			txtFeAsh.Text = objFeed.Fe_Ash
			txtZnAsh.Text = objFeed.Zn_Ash
			txtCuAsh.Text = objFeed.Cu_Ash
			txtMnAsh.Text = objFeed.Mn_Ash
			txtSeAsh.Text = objFeed.Se_Ash
			txtCoAsh.Text = objFeed.Co_Ash
			txtIAsh.Text = objFeed.I_Ash
			txtCrAsh.Text = objFeed.Cr_Ash
			txtAshID.Text = objFeed.Ash_ID

			txtCaBio.Text = objFeed.Ca_BioAvail
			txtPBio.Text = objFeed.P_BioAvail
			txtMgBio.Text = objFeed.Mg_BioAvail
			txtKBio.Text = objFeed.K_BioAvail
			txtSBio.Text = objFeed.S_BioAvail
			txtClBio.Text = objFeed.Cl_BioAvail
			txtNaBio.Text = objFeed.Na_BioAvail
			txtFeBio.Text = objFeed.Fe_BioAvail
			txtZnBio.Text = objFeed.Zn_BioAvail
			txtCuBio.Text = objFeed.Cu_BioAvail
			txtMnBio.Text = objFeed.Mn_BioAvail
			txtSeBio.Text = objFeed.Se_BioAvail
			txtCoBio.Text = objFeed.Co_BioAvail
			txtIBio.Text = objFeed.I_BioAvail
			txtCrBio.Text = objFeed.Cr_BioAvail

			C1TextBox1.Text = objFeed.Notes

			lblSelectedFeed.Text = objFeed.FeedName

			' Both calculations run last so that they work on the values just loaded; an exception
			' in either is caught and reported like a binding failure.
			calc_Weiss()
			calc_TDNRef()

		Catch ex As Exception
			' The message text comes from the language resources, with a built-in English text
			' used when the key is missing. The exception message is appended on a new line.
			Dim stMessage As String = languageResourceManager.GetString("ERR_FEED_DATA_BINDING")
			If stMessage Is Nothing Then stMessage = "Unable To bind the feed data"

			Beep()
			MessageBox.Show(stMessage & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try

	End Sub

End Class
