' Event handling for the feed editor window: how it hides and restores inside the MDI parent, how
' it sizes itself for the screen DPI on first load, and how its many numeric feed fields are
' filtered, normalised, coloured and committed. Closing is turned into minimizing, and the Resize
' handler re-checks the parent's menu item and toolbar command that the closing handler unchecked,
' so the two stay in step. Four fields (DM, cost, forage, purchased) take a snapshot on GotFocus
' and validate and write to objCurrentFeed on LostFocus. Paired radio buttons enable their
' user-entry boxes, and the decimal-precision spinner rebuilds a shared format string and passes
' the value on to frmFarm.
Imports System.Globalization
Imports RALRANIX.ClassDefinitions

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the form alive between uses: most close requests are cancelled and the window is
    ''' minimized, so the same instance and its loaded feed data can be shown again.
    ''' </summary>
    Private Sub frmFeeds_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' And binds tighter than Or in Visual Basic, so this reads as (not exiting and not closed
        ' by the MDI parent) Or closed by the user; a UserClosing request therefore takes this
        ' branch whatever ExitingRALRANIX holds.
        If Not frmMDI.ExitingRALRANIX And Not e.CloseReason = System.Windows.Forms.CloseReason.MdiFormClosing Or e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            ' The menu item and toolbar command are unchecked here and set back to checked in
            ' frmFeeds_Resize when the window returns to Normal state.
            frmMDI.FeedsToolStripMenuItem.Checked = False
            frmMDI.C1Command4.Pressed = False
            ' Minimizing rather than hiding means the next restore raises Resize, which is how the
            ' parent's check marks get turned back on.
            Me.WindowState = FormWindowState.Minimized
            ' Cancelling stops the form from being disposed, so controls and field values survive
            ' until the application really exits.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Lays the form out for the screen DPI, selects the first tabs, loads user settings and unit
    ''' captions, then loads the feed bank; this only happens when the form is not already
    ''' minimized.
    ''' </summary>
    Private Sub frmFeeds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A form that starts minimized is restored to Normal and nothing else is set up on this
        ' pass, so none of the sizing or loading below runs.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
            Exit Sub
        End If
        boolCalcDone = False
        ' Both factors start at 1 but are overwritten through ByRef by SetLocation, so every size
        ' below uses the DPI factor, not 1.
        Dim DPIxF As Single = 1
        Dim DPIyF As Single = 1
        ' SetLocation must run first: it fixes the form size and MinimumSize and sets DPIxF and
        ' DPIyF, which all later sizes depend on.
        SetLocation(DPIxF, DPIyF)
        ' The With block only shortens the first few member accesses; most statements inside it
        ' name their own controls through Me.
        With Me.C1SplitContainer1
            ' Widths here are scaled by DPIyF and heights by DPIxF; the two factors are equal
            ' whenever DpiX equals DpiY. At 96 DPI the factor is 96 / 144 = 0.6667, so this width
            ' becomes 1328 * 0.6667 ≈ 885 after the implicit Single-to-Integer rounding.
            .Width = 1328 * DPIyF
            .Height = 874 * DPIxF
            ' The left panel gets 410 scaled pixels, about 273 at 96 DPI, and the panel beneath it
            ' is given the same width so the two line up.
            Me.C1SplitterPanel1.Width = 410 * DPIyF
            Me.C1SplitterPanel3.Height = 550 * DPIxF
            Me.C1SplitterPanel3.Width = 410 * DPIyF
            ' Integer division (\) gives half of the container height with no fraction, e.g. a
            ' height of 601 gives 300.
            Me.C1SplitterPanel5.Height = C1SplitContainer3.Height \ 2

            ' RowTemplate height applies to rows added after this point, so it is set here, before
            ' LoadUserFeedBank and anything else fills the grids; 30 scaled pixels is 20 at 96
            ' DPI.
            Me.dgvFeedProperties_1.RowTemplate.Height = 30 * DPIxF
            Me.dgvFeedProperties_2.RowTemplate.Height = 30 * DPIxF

            With Me.DataGridView1
                ' Column header height is scaled together with row height so headers and rows keep
                ' the same proportions at every DPI.
                .ColumnHeadersHeight = 30 * DPIxF
                .RowTemplate.Height = 30 * DPIxF
            End With

            Me.DataGridView2.RowTemplate.Height = 30 * DPIxF

            With Me.DataGridView3
                .ColumnHeadersHeight = 30 * DPIxF
                .RowTemplate.Height = 30 * DPIxF
            End With

            ' ItemHeight is scaled with the grid rows so list entries match grid rows on screen.
            Me.ListBox1.ItemHeight = 30 * DPIxF

            ' Both docking tab controls open on their first page every time the form loads.
            C1DockingTab1.SelectedIndex = 0
            C1DockingTab2.SelectedIndex = 0

            ' User settings are loaded before unit captions are applied and before the feed bank
            ' is read.
            LoadUserSettings()
            setUnitCaptions()

            ' Tree node height is set before LoadUserFeedBank runs, so nodes added during that
            ' load are created at the scaled height.
            Me.TreeView1.ItemHeight = 30 * DPIxF

            ' Runs last, once every row template, item height and setting is in place.
            LoadUserFeedBank(False, -1)
        End With
    End Sub

    ''' <summary>
    ''' Records the form's size and position whenever it moves; frmFeeds_Resize records the same
    ''' four values.
    ''' </summary>
    Private Sub frmFeeds_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        frmFeeds_Height = Me.Height
        frmFeeds_Width = Me.Width
        frmFeeds_Top = Me.Top
        frmFeeds_Left = Me.Left
    End Sub

    ''' <summary>
    ''' Besides recording geometry, this is where the parent's menu and toolbar state is turned back
    ''' on after the closing handler minimized the form.
    ''' </summary>
    Private Sub frmFeeds_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        frmFeeds_Height = Me.Height
        frmFeeds_Width = Me.Width
        frmFeeds_Top = Me.Top
        frmFeeds_Left = Me.Left

        ' Only a return to Normal re-checks the parent items; minimizing or maximizing leaves them
        ' unchanged.
        If Me.WindowState = FormWindowState.Normal Then
            frmMDI.FeedsToolStripMenuItem.Checked = True
            frmMDI.C1Command4.Pressed = True
        End If

    End Sub

    ''' <summary>
    ''' Gets the screen DPI, turns it into scale factors that reach the caller through ByRef, and
    ''' sizes the form from them.
    ''' </summary>
    Private Sub SetLocation(Optional ByRef DPIxF As Single = 1, Optional ByRef DPIyF As Single = 1)
        ' A Graphics object from the form's own handle gives the DPI of the screen the form is on;
        ' it is disposed straight after the two reads.
        Dim metrics As System.Drawing.Graphics = Me.CreateGraphics
        DPIxF = metrics.DpiX / 144 'Graphics.DrawImage sets 72 DPI for default, which is better for printing, but screen resolution we use more often 96 DPI. Therefore image is bigger. Fix it with scale factor. All this done to get more portable application.
        ' 144 DPI is the reference point: there the factor is 1 and the designed pixel sizes are
        ' used as they are; at 96 DPI it is 0.6667 and at 192 DPI it is 1.3333.
        DPIyF = metrics.DpiY / 144
        metrics.Dispose()

        ' At 96 DPI this gives 900 x 620; at 144 DPI it is the full 1350 x 930.
        Size = New Size(1350.0F * DPIxF, 930.0F * DPIyF) '930 being the height of the screen and 1350 being width of the screen.  This will allow for development in a higher-resolution monitor and then displayed in lower resolutions.
        ' Making the current size the minimum means the user can enlarge the form but never shrink
        ' it below the DPI-scaled design size.
        MinimumSize = Size

    End Sub


    ''' <summary>
    ''' Hovering over the listed panels, tab pages or tree raises the form above the other MDI
    ''' children, but only while blnAutoSelect is set.
    ''' </summary>
    Private Sub Controls_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        C1SplitterPanel4.MouseHover, _
        C1DockingTabPage1.MouseHover, _
        C1DockingTabPage2.MouseHover, _
        C1DockingTabPage3.MouseHover, _
        C1DockingTabPage4.MouseHover, _
        C1DockingTabPage5.MouseHover, _
        C1DockingTabPage6.MouseHover, _
        C1DockingTabPage7.MouseHover, _
        C1DockingTabPage8.MouseHover, _
        C1DockingTabPage9.MouseHover, _
        C1DockingTabPage10.MouseHover, _
        C1DockingTabPage11.MouseHover, _
        TreeView1.MouseHover
        If Not blnAutoSelect Then Exit Sub
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' One keystroke filter shared by every numeric entry field listed here, NumericUpDown2
    ''' included; each key is checked before it reaches the control.
    ''' </summary>
    Private Sub FeedNavFields_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtRUP.KeyPress, txtTDN.KeyPress, _
        txtNelDairy_soln_0.KeyPress, txtNelBeef_soln_0.KeyPress, txtNegDairy_soln_0.KeyPress, txtNegBeef_soln_0.KeyPress, txtNemDairy_soln_0.KeyPress, txtNemBeef_soln_0.KeyPress, _
        txtCaDM.KeyPress, txtAshDM.KeyPress, txtKAsh.KeyPress, txtKDM.KeyPress, txtMgAsh.KeyPress, txtMgDM.KeyPress, txtPAsh.KeyPress, txtPDM.KeyPress, txtCaAsh.KeyPress, txtKBio.KeyPress, txtAshID.KeyPress, txtNaBio.KeyPress, txtNaAsh.KeyPress, txtNaDM.KeyPress, _
        txtClBio.KeyPress, txtSBio.KeyPress, txtClAsh.KeyPress, txtClDM.KeyPress, txtSAsh.KeyPress, txtSDM.KeyPress, txtMnAsh.KeyPress, txtMnDM.KeyPress, txtCuAsh.KeyPress, txtCuDM.KeyPress, txtZnAsh.KeyPress, txtZnDM.KeyPress, txtFeDM.KeyPress, txtFeBio.KeyPress, txtCuBio.KeyPress, txtZnBio.KeyPress, txtFeAsh.KeyPress, txtCrBio.KeyPress, txtCrAsh.KeyPress, txtCrDM.KeyPress, txtIBio.KeyPress, txtIAsh.KeyPress, txtIDM.KeyPress, txtCoBio.KeyPress, txtCoAsh.KeyPress, txtCoDM.KeyPress, txtSeBio.KeyPress, txtSeAsh.KeyPress, txtSeDM.KeyPress, txtMnBio.KeyPress, txtVitE.KeyPress, txtVitD.KeyPress, txtVitA.KeyPress, _
        txtNelGoats_soln_0.KeyPress, txtNelSheep_soln_0.KeyPress, txtNegGoats_soln_0.KeyPress, txtNegSheep_soln_0.KeyPress, txtNemGoats_soln_0.KeyPress, txtNemSheep_soln_0.KeyPress, _
        txtAshDM_Level0_1.KeyPress, txtEEDM_Level0_1.KeyPress, txtADIPDM_Level0_1.KeyPress, txtNDIPDM_Level0_1.KeyPress, txtCPDM_Level0_1.KeyPress, txtLigninDM_Level0_1.KeyPress, txtNDFDM_Level0_1.KeyPress, _
        txtpeNDFNDF.KeyPress, txtpeNDFDM.KeyPress, txtLigninNDF.KeyPress, txtLigninDM.KeyPress, txtADFDM.KeyPress, txtNDFCHO.KeyPress, txtNDFDM.KeyPress, txtStarchNFC.KeyPress, txtStarchDM.KeyPress, txtSugarsNFC.KeyPress, txtSugarsDM.KeyPress, txtOANFC.KeyPress, txtOADM.KeyPress, txtLactNFC.KeyPress, txtLactDM.KeyPress, txtButNFC.KeyPress, txtButDM.KeyPress, txtPropNFC.KeyPress, txtPropDM.KeyPress, txtAcNFC.KeyPress, txtAcDM.KeyPress, _
        txtCHO_B3_ID.KeyPress, txtCHO_B3_Kd.KeyPress, txtCHO_B2_ID.KeyPress, txtCHO_B2_Kd.KeyPress, txtCHO_B1_ID.KeyPress, txtCHO_B1_Kd.KeyPress, txtCHO_A4_ID.KeyPress, txtCHO_A4_Kd.KeyPress, txtCHO_A3_ID.KeyPress, txtCHO_A3_Kd.KeyPress, txtCHO_A2_ID.KeyPress, txtCHO_A2_Kd.KeyPress, txtCHO_A1_ID.KeyPress, txtCHO_A1_Kd.KeyPress, _
        txtGnG1Kp.KeyPress, txtGnG1N.KeyPress, txtGnG1Kd.KeyPress, txtGnG1NDFD.KeyPress, txtGnG1Ke.KeyPress, _
        txtADIPCP.KeyPress, txtADIPDM.KeyPress, txtNDIPCP.KeyPress, txtNDIPDM.KeyPress, txtNPNSP.KeyPress, txtNPNCP.KeyPress, txtNPNDM.KeyPress, txtSPCP.KeyPress, txtSPDM.KeyPress, txtCPDM.KeyPress, txtVALCP.KeyPress, txtILECP.KeyPress, txtLEUCP.KeyPress, txtTRPRUP.KeyPress, txtPHERUP.KeyPress, txtHISRUP.KeyPress, txtVALRUP.KeyPress, txtILERUP.KeyPress, txtLEURUP.KeyPress, txtTHRRUP.KeyPress, txtARGRUP.KeyPress, txtLYSRUP.KeyPress, txtMETRUP.KeyPress, _
        txtProt_B3_ID.KeyPress, txtProt_B3_Kd.KeyPress, txtProt_B2_ID.KeyPress, txtProt_B2_Kd.KeyPress, txtProt_B1_ID.KeyPress, txtProt_B1_Kd.KeyPress, txtProt_A_ID.KeyPress, txtProt_A_Kd.KeyPress, txtProtCKp.KeyPress, txtProtB3Kp.KeyPress, txtProtB2Kp.KeyPress, txtProtB1Kp.KeyPress, txtProtAKp.KeyPress, txtAdjFactor.KeyPress, _
        txtLipolysisRate.KeyPress, _
        txtC183TFA.KeyPress, txtC183EE.KeyPress, txtC183DM.KeyPress, txtC182TFA.KeyPress, txtC182EE.KeyPress, txtC182DM.KeyPress, txtC181tTFA.KeyPress, txtC181tEE.KeyPress, txtC181tDM.KeyPress, txtC181cTFA.KeyPress, txtC181cEE.KeyPress, txtC181cDM.KeyPress, txtC180TFA.KeyPress, txtC180EE.KeyPress, txtC180DM.KeyPress, txtC161TFA.KeyPress, txtC161EE.KeyPress, txtC161DM.KeyPress, txtC160TFA.KeyPress, txtC160EE.KeyPress, txtC160DM.KeyPress, txtC140TFA.KeyPress, txtC140EE.KeyPress, txtC140DM.KeyPress, txtC120TFA.KeyPress, txtC120EE.KeyPress, txtC120DM.KeyPress, txtGlycerolEE.KeyPress, txtGlycerolDM.KeyPress, txtTFAEE.KeyPress, txtTFADM.KeyPress, txtEEDM.KeyPress, _
        txtOtherID_NFree.KeyPress, txtOtherID_Free.KeyPress, txtC183ID_NFree.KeyPress, txtC183ID_Free.KeyPress, txtC182ID_NFree.KeyPress, txtC182ID_Free.KeyPress, txtC181tID_NFree.KeyPress, txtC181tID_Free.KeyPress, txtC181cID_NFree.KeyPress, txtC181cID_Free.KeyPress, txtC180ID_NFree.KeyPress, txtC180ID_Free.KeyPress, txtC161ID_NFree.KeyPress, txtC161ID_Free.KeyPress, txtC160ID_NFree.KeyPress, txtC160ID_Free.KeyPress, txtC140ID_NFree.KeyPress, txtC140ID_Free.KeyPress, txtC120ID_NFree.KeyPress, txtC120ID_Free.KeyPress, txtEEID_NFree.KeyPress, _
        txtOther_Kp.KeyPress, txtC183_Kp.KeyPress, txtC182_Kp.KeyPress, txtC181t_Kp.KeyPress, txtC181c_Kp.KeyPress, txtC180_Kp.KeyPress, txtC161_Kp.KeyPress, txtC160_Kp.KeyPress, txtC140_Kp.KeyPress, txtC120_Kp.KeyPress, _
        txt_TRP_Level_0_1.KeyPress, txt_PHE_Level_0_1.KeyPress, txt_HIS_Level_0_1.KeyPress, txt_VAL_Level_0_1.KeyPress, txt_ILE_Level_0_1.KeyPress, txt_LEU_Level_0_1.KeyPress, txt_THR_Level_0_1.KeyPress, txt_ARG_Level_0_1.KeyPress, txt_LYS_Level_0_1.KeyPress, txt_MET_Level_0_1.KeyPress, _
        txtSCT_TCT.KeyPress, txtPCT_TCT.KeyPress, txtPCT_DM.KeyPress, txtSCT_DM.KeyPress, txtTCT_DM.KeyPress, txtTerpenoids_DM.KeyPress, txtODC_DM.KeyPress, txtAlkaloids_DM.KeyPress, _
        txtGnG1Lambda_R.KeyPress, _
        txtRUPID.KeyPress, txtEED_soln_1.KeyPress, txtCPD_soln_1.KeyPress, txtPhi_soln_1.KeyPress, txtPAF_soln_1.KeyPress, txtCHOC_S.KeyPress, txtCHOC_L.KeyPress, txtCaBio.KeyPress, txtMgBio.KeyPress, txtPBio.KeyPress, txtCHO_C_User.KeyPress, txtCHO_B3_User.KeyPress, txtCHO_B2_User.KeyPress, txtCHO_B1_User.KeyPress, txtCHO_A4_User.KeyPress, txtCHO_A1_User.KeyPress, txtCHO_A3_User.KeyPress, txtCHO_A2_User.KeyPress, NumericUpDown2.KeyPress, txtPurchased.KeyPress, txtForage.KeyPress, txtCost.KeyPress, txtDM.KeyPress
        Try
            ' The key is passed as its character code together with the control's text as it was
            ' before this key, so IsValidNum can judge the key in the context of what is already
            ' typed.
            Dim KeyAscii As Integer = Asc(e.KeyChar)
            Dim CurrentText As String = DirectCast(sender, Control).Text

            ' The third argument is False for every field here; each field shares the same
            ' validation rule.
            If Not IsValidNum(KeyAscii, CurrentText, False) Then
                Beep()
                ' Marking the event handled drops the character, so a rejected key never reaches
                ' the text and TextChanged never fires for it.
                e.Handled = True
            End If

        Catch ex As Exception
            ' An exception in validation is reported in a message box and the key is left
            ' unhandled, so the character still goes through.
            Beep()
            MessageBox.Show(Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every text change in the feed fields: blank or lone-dot text is replaced with a
    ''' number, and each TextBox's colour is set from the value it holds.
    ''' </summary>
    Private Sub FeedNavFields_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
                txtRUP.TextChanged, txtTDN.TextChanged, _
                txtNelDairy_soln_0.TextChanged, txtNelBeef_soln_0.TextChanged, txtNegDairy_soln_0.TextChanged, txtNegBeef_soln_0.TextChanged, txtNemDairy_soln_0.TextChanged, txtNemBeef_soln_0.TextChanged, _
                txtCaDM.TextChanged, txtAshDM.TextChanged, txtKAsh.TextChanged, txtKDM.TextChanged, txtMgAsh.TextChanged, txtMgDM.TextChanged, txtPAsh.TextChanged, txtPDM.TextChanged, txtCaAsh.TextChanged, txtKBio.TextChanged, txtAshID.TextChanged, txtNaBio.TextChanged, txtNaAsh.TextChanged, txtNaDM.TextChanged, _
                txtClBio.TextChanged, txtSBio.TextChanged, txtClAsh.TextChanged, txtClDM.TextChanged, txtSAsh.TextChanged, txtSDM.TextChanged, txtMnAsh.TextChanged, txtMnDM.TextChanged, txtCuAsh.TextChanged, txtCuDM.TextChanged, txtZnAsh.TextChanged, txtZnDM.TextChanged, txtFeDM.TextChanged, txtFeBio.TextChanged, txtCuBio.TextChanged, txtZnBio.TextChanged, txtFeAsh.TextChanged, txtCrBio.TextChanged, txtCrAsh.TextChanged, txtCrDM.TextChanged, txtIBio.TextChanged, txtIAsh.TextChanged, txtIDM.TextChanged, txtCoBio.TextChanged, txtCoAsh.TextChanged, txtCoDM.TextChanged, txtSeBio.TextChanged, txtSeAsh.TextChanged, txtSeDM.TextChanged, txtMnBio.TextChanged, txtVitE.TextChanged, txtVitD.TextChanged, txtVitA.TextChanged, _
                txtNelGoats_soln_0.TextChanged, txtNelSheep_soln_0.TextChanged, txtNegGoats_soln_0.TextChanged, txtNegSheep_soln_0.TextChanged, txtNemGoats_soln_0.TextChanged, txtNemSheep_soln_0.TextChanged, _
                txtPF_Harris.TextChanged, txtEF_Harris.TextChanged, txtSil_Harris.TextChanged, txtPast_Harris.TextChanged, txtDF_Harris.TextChanged, txtPF_Kearl.TextChanged, txtEF_Kearl.TextChanged, txtSil_Kearl.TextChanged, txtPast_Kearl.TextChanged, txtDF_Kearl.TextChanged, _
                txtAshDM_Level0_1.TextChanged, txtEEDM_Level0_1.TextChanged, txtADIPDM_Level0_1.TextChanged, txtNDIPDM_Level0_1.TextChanged, txtCPDM_Level0_1.TextChanged, txtLigninDM_Level0_1.TextChanged, txtNDFDM_Level0_1.TextChanged, _
                txtCHOTot.TextChanged, txtAdjNDFCHO.TextChanged, txtAdjNDFDM.TextChanged, txtNFCCHO.TextChanged, txtNFCDM.TextChanged, _
                txtpeNDFNDF.TextChanged, txtpeNDFDM.TextChanged, txtLigninNDF.TextChanged, txtLigninDM.TextChanged, txtADFDM.TextChanged, txtNDFCHO.TextChanged, txtNDFDM.TextChanged, txtSFNFC.TextChanged, txtSFDM.TextChanged, txtStarchNFC.TextChanged, txtStarchDM.TextChanged, txtSugarsNFC.TextChanged, txtSugarsDM.TextChanged, txtOANFC.TextChanged, txtOADM.TextChanged, txtLactNFC.TextChanged, txtLactDM.TextChanged, txtButNFC.TextChanged, txtButDM.TextChanged, txtPropNFC.TextChanged, txtPropDM.TextChanged, txtAcNFC.TextChanged, txtAcDM.TextChanged, _
                txtCHO_B3_ID.TextChanged, txtCHO_B3_Kd.TextChanged, txtCHO_B2_ID.TextChanged, txtCHO_B2_Kd.TextChanged, txtCHO_B1_ID.TextChanged, txtCHO_B1_Kd.TextChanged, txtCHO_A4_ID.TextChanged, txtCHO_A4_Kd.TextChanged, txtCHO_A3_ID.TextChanged, txtCHO_A3_Kd.TextChanged, txtCHO_A2_ID.TextChanged, txtCHO_A2_Kd.TextChanged, txtCHO_A1_ID.TextChanged, txtCHO_A1_Kd.TextChanged, _
                txtCHO_C_NDF.TextChanged, txtCHO_C_CHO.TextChanged, txtCHO_C_DM.TextChanged, txtCHO_B3_NDF.TextChanged, txtCHO_B3_CHO.TextChanged, txtCHO_B3_DM.TextChanged, txtCHO_B2_NFC.TextChanged, txtCHO_B2_CHO.TextChanged, txtCHO_B2_DM.TextChanged, txtCHO_B1_NFC.TextChanged, txtCHO_B1_CHO.TextChanged, txtCHO_B1_DM.TextChanged, txtCHO_A4_NFC.TextChanged, txtCHO_A4_CHO.TextChanged, txtCHO_A4_DM.TextChanged, txtCHO_A3_NFC.TextChanged, txtCHO_A3_CHO.TextChanged, txtCHO_A3_DM.TextChanged, txtCHO_A2_NFC.TextChanged, txtCHO_A2_CHO.TextChanged, txtCHO_A2_DM.TextChanged, txtCHO_A1_NFC.TextChanged, txtCHO_A1_CHO.TextChanged, txtCHO_A1_DM.TextChanged, _
                txtGnG1Kp.TextChanged, txtGnG1N.TextChanged, txtGnG1Kd.TextChanged, txtGnG1NDFD.TextChanged, txtGnG1Ke.TextChanged, _
                txtADIPCP.TextChanged, txtADIPDM.TextChanged, txtNDIPCP.TextChanged, txtNDIPDM.TextChanged, txtNPNSP.TextChanged, txtNPNCP.TextChanged, txtNPNDM.TextChanged, txtSPCP.TextChanged, txtSPDM.TextChanged, txtCPDM.TextChanged, txtVALCP.TextChanged, txtILECP.TextChanged, txtLEUCP.TextChanged, txtTRPRUP.TextChanged, txtPHERUP.TextChanged, txtHISRUP.TextChanged, txtVALRUP.TextChanged, txtILERUP.TextChanged, txtLEURUP.TextChanged, txtTHRRUP.TextChanged, txtARGRUP.TextChanged, txtLYSRUP.TextChanged, txtMETRUP.TextChanged, _
                txtProt_B3_ID.TextChanged, txtProt_B3_Kd.TextChanged, txtProt_B2_ID.TextChanged, txtProt_B2_Kd.TextChanged, txtProt_B1_ID.TextChanged, txtProt_B1_Kd.TextChanged, txtProt_A_ID.TextChanged, txtProt_A_Kd.TextChanged, _
                txtProt_C_CP.TextChanged, txtProt_C_DM.TextChanged, txtProt_B3_CP.TextChanged, txtProt_B3_DM.TextChanged, txtProt_B2_CP.TextChanged, txtProt_B2_DM.TextChanged, txtProt_B1_CP.TextChanged, txtProt_B1_DM.TextChanged, txtProt_A_CP.TextChanged, txtProt_A_DM.TextChanged, _
                txtProtCKp.TextChanged, txtProtB3Kp.TextChanged, txtProtB2Kp.TextChanged, txtProtB1Kp.TextChanged, txtProtAKp.TextChanged, txtAdjFactor.TextChanged, txtLipolysisRate.TextChanged, _
                txtOtherTFA.TextChanged, txtOtherEE.TextChanged, txtOtherDM.TextChanged, txtC183TFA.TextChanged, txtC183EE.TextChanged, txtC183DM.TextChanged, txtC182TFA.TextChanged, txtC182EE.TextChanged, txtC182DM.TextChanged, txtC181tTFA.TextChanged, txtC181tEE.TextChanged, txtC181tDM.TextChanged, txtC181cTFA.TextChanged, txtC181cEE.TextChanged, txtC181cDM.TextChanged, txtC180TFA.TextChanged, txtC180EE.TextChanged, txtC180DM.TextChanged, txtC161TFA.TextChanged, txtC161EE.TextChanged, txtC161DM.TextChanged, txtC160TFA.TextChanged, txtC160EE.TextChanged, txtC160DM.TextChanged, txtC140TFA.TextChanged, txtC140EE.TextChanged, txtC140DM.TextChanged, txtC120TFA.TextChanged, txtC120EE.TextChanged, txtC120DM.TextChanged, txtPigmentsEE.TextChanged, txtPigmentsDM.TextChanged, txtGlycerolEE.TextChanged, txtGlycerolDM.TextChanged, txtTFAEE.TextChanged, txtTFADM.TextChanged, txtEEDM.TextChanged, _
                txtOtherID_NFree.TextChanged, txtOtherID_Free.TextChanged, txtC183ID_NFree.TextChanged, txtC183ID_Free.TextChanged, txtC182ID_NFree.TextChanged, txtC182ID_Free.TextChanged, txtC181tID_NFree.TextChanged, txtC181tID_Free.TextChanged, txtC181cID_NFree.TextChanged, txtC181cID_Free.TextChanged, txtC180ID_NFree.TextChanged, txtC180ID_Free.TextChanged, txtC161ID_NFree.TextChanged, txtC161ID_Free.TextChanged, txtC160ID_NFree.TextChanged, txtC160ID_Free.TextChanged, txtC140ID_NFree.TextChanged, txtC140ID_Free.TextChanged, txtC120ID_NFree.TextChanged, txtC120ID_Free.TextChanged, txtEEID_NFree.TextChanged, _
                txtOther_Kp.TextChanged, txtC183_Kp.TextChanged, txtC182_Kp.TextChanged, txtC181t_Kp.TextChanged, txtC181c_Kp.TextChanged, txtC180_Kp.TextChanged, txtC161_Kp.TextChanged, txtC160_Kp.TextChanged, txtC140_Kp.TextChanged, txtC120_Kp.TextChanged, _
                txtCFDM_Level0_1.TextChanged, txt_TRP_Level_0_1.TextChanged, txt_PHE_Level_0_1.TextChanged, txt_HIS_Level_0_1.TextChanged, txt_VAL_Level_0_1.TextChanged, txt_ILE_Level_0_1.TextChanged, txt_LEU_Level_0_1.TextChanged, txt_THR_Level_0_1.TextChanged, txt_ARG_Level_0_1.TextChanged, txt_LYS_Level_0_1.TextChanged, txt_MET_Level_0_1.TextChanged, _
                txtSCT_TCT.TextChanged, txtFCT_TCT.TextChanged, txtFCT_DM.TextChanged, txtPCT_TCT.TextChanged, txtPCT_DM.TextChanged, txtSCT_DM.TextChanged, txtTCT_DM.TextChanged, txtTerpenoids_DM.TextChanged, txtODC_DM.TextChanged, txtAlkaloids_DM.TextChanged, txtTDC.TextChanged, _
                txtGnG1Lambda_R.TextChanged, _
                txtRUPID.TextChanged, txtEED_soln_1.TextChanged, txtCPD_soln_1.TextChanged, txtPhi_soln_1.TextChanged, txtPAF_soln_1.TextChanged, txtCHOC_S.TextChanged, txtCHOC_L.TextChanged, txtCaBio.TextChanged, txtMgBio.TextChanged, txtPBio.TextChanged, txtCHO_C_User.TextChanged, txtCHO_B3_User.TextChanged, txtCHO_B2_User.TextChanged, txtCHO_B1_User.TextChanged, txtCHO_A4_User.TextChanged, txtCHO_A1_User.TextChanged, txtCHO_A3_User.TextChanged, txtCHO_A2_User.TextChanged, txtPurchased.TextChanged, txtForage.TextChanged, txtCost.TextChanged, txtDM.TextChanged
        Try
            ' With no current feed, e.g. before a feed is chosen, the text is left as it is and
            ' nothing is coloured.
            If objCurrentFeed Is Nothing Then Exit Sub
            ' Setting Text inside this handler raises TextChanged again, so the inner pass sees
            ' "0" and colours the box before this outer pass carries on.
            If DirectCast(sender, Control).Text.Trim = "" Then
                DirectCast(sender, Control).Text = "0"
            End If
            ' A lone "." would fail the numeric conversion below, so it becomes "0.", which parses
            ' as 0 and lets the user keep typing decimals.
            If DirectCast(sender, Control).Text.Trim = "." Then
                DirectCast(sender, Control).Text = "0."     ' Change the dot into a zero and a dot.
            End If

            Dim dblTemp As Double
            ' NumericUpDown2 shares the blank and dot handling but is not a TextBox, so it gets no
            ' colour.
            If TypeOf (DirectCast(sender, Control)) Is TextBox Then
                With DirectCast(sender, TextBox)
                    ' After ToPoint the text is parsed with the invariant culture, where the
                    ' decimal separator is "."; text that still does not parse throws and is
                    ' reported by the Catch below.
                    dblTemp = Convert.ToDouble(ToPoint(.Text), CultureInfo.InvariantCulture)
                    ' Colour comes from GetColor applied to the parsed value, so every edit
                    ' immediately recolours the box; empty text is coloured as 0.
                    .ForeColor = GetColor(dblTemp)
                End With
            End If

        Catch ex As Exception
            Beep()
            MessageBox.Show(Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the spinner value as the current feed's TDN adjustment factor and then runs
    ''' calc_Weiss, so the calculation follows every change.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        Try
            ' Changes made while no feed is loaded are ignored, so loading values into the spinner
            ' before a feed exists writes nothing.
            If objCurrentFeed Is Nothing Then Exit Sub
            If DirectCast(sender, Control).Text.Trim = "" Then
                DirectCast(sender, Control).Text = "0"
            End If
            If DirectCast(sender, Control).Text.Trim = "." Then
                DirectCast(sender, Control).Text = "0."     ' Change the dot into a zero and a dot.
            End If

            If IsNumeric(NumericUpDown2.Value) = True Then
                ' A leading "0" is added before conversion and does not change the value: 0.9
                ' becomes "00.9" and then 0.9; the result goes through ToPoint so the invariant
                ' parse below sees a "." separator.
                Dim AdjFactor As String = ToPoint("0" & NumericUpDown2.Value)
                'Accepts the value and stores it in the property
                objCurrentFeed.TDNAdjFactor = CDec(Convert.ToDouble(AdjFactor, CultureInfo.InvariantCulture))
                ' calc_Weiss runs only after TDNAdjFactor has been stored, so it works with the
                ' new factor.
                calc_Weiss()
            Else
                Beep()
                NumericUpDown2.Focus()
            End If
        Catch ex As Exception
            Beep()
            MessageBox.Show(Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Commits DM when the box loses focus, checked against the snapshot taken in txtDM_GotFocus.
    ''' </summary>
    Private Sub txtDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDM.LostFocus
        ' Text that is not a valid percentage is rolled back to the snapshot, and focus is pulled
        ' back with the text selected so the user can retype at once.
        If Not ValidPercentage(txtDM.Text) Then
            Beep()
            txtDM.Text = strDM
            ' Taking focus back raises GotFocus again, which re-snapshots the restored text into
            ' strDM.
            txtDM.Focus()
            txtDM.SelectAll()
        Else
            ' Unchanged text is not written back, so just tabbing through the field leaves the
            ' feed untouched.
            If strDM <> txtDM.Text Then
                ' objCurrentFeed has to be a FeedLibItem here; the DirectCast has no Try around
                ' it.
                DirectCast(objCurrentFeed, ClassDefinitions.FeedLibItem).DM = CDec(Convert.ToDouble(ToPoint(txtDM.Text), CultureInfo.InvariantCulture))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same snapshot, validate and commit cycle as DM, except cost only has to pass ValidPositive,
    ''' not the percentage rule.
    ''' </summary>
    Private Sub txtCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCost.LostFocus
        If Not ValidPositive(txtCost.Text) Then
            Beep()
            txtCost.Text = strCost
            txtCost.Focus()
            txtCost.SelectAll()
        Else
            If strCost <> txtCost.Text Then
                DirectCast(objCurrentFeed, ClassDefinitions.FeedLibItem).FeedPrice = CDec(Convert.ToDouble(ToPoint(txtCost.Text), CultureInfo.InvariantCulture))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forage and concentrate are written together so they always add up to 100: a forage of 35
    ''' stores Concentrate = 65.
    ''' </summary>
    Private Sub txtForage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtForage.LostFocus
        If Not ValidPercentage(txtForage.Text) Then
            Beep()
            txtForage.Text = strForage
            txtForage.Focus()
            txtForage.SelectAll()
        Else
            If strForage <> txtForage.Text Then
                DirectCast(objCurrentFeed, ClassDefinitions.FeedLibItem).Forage = CDec(Convert.ToDouble(ToPoint(txtForage.Text), CultureInfo.InvariantCulture))
                ' The text is parsed a second time rather than reusing the forage value; both
                ' parses read the same unchanged text.
                DirectCast(objCurrentFeed, ClassDefinitions.FeedLibItem).Concentrate = CDec(100 - Convert.ToDouble(ToPoint(txtForage.Text), CultureInfo.InvariantCulture))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Purchased follows the DM pattern: percentage check, rollback on failure, and a write only
    ''' when the text differs from the snapshot.
    ''' </summary>
    Private Sub txtPurchased_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPurchased.LostFocus
        If Not ValidPercentage(txtPurchased.Text) Then
            Beep()
            txtPurchased.Text = strPurchased
            txtPurchased.Focus()
            txtPurchased.SelectAll()
        Else
            If strPurchased <> txtPurchased.Text Then
                DirectCast(objCurrentFeed, ClassDefinitions.FeedLibItem).Purchased = CDec(Convert.ToDouble(ToPoint(txtPurchased.Text), CultureInfo.InvariantCulture))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each GotFocus handler records the text on entry; the matching LostFocus handler compares
    ''' against it to decide between rollback and commit.
    ''' </summary>
    Private Sub txtDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDM.GotFocus
        strDM = Me.txtDM.Text
    End Sub

    Private Sub txtCost_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCost.GotFocus
        strCost = Me.txtCost.Text
    End Sub

    Private Sub txtForage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtForage.GotFocus
        strForage = Me.txtForage.Text
    End Sub

    Private Sub txtPurchased_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPurchased.GotFocus
        strPurchased = Me.txtPurchased.Text
    End Sub

    ''' <summary>
    ''' Each of these single-line handlers enables its user-value box only while its radio button is
    ''' checked, so a box left disabled cannot be edited while the other option of the pair is in
    ''' use.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        txtGnG1Ke.Enabled = Me.RadioButton1.Checked
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        txtCHO_A1_User.Enabled = Me.RadioButton3.Checked
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        txtCHO_A2_User.Enabled = Me.RadioButton5.Checked
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        txtCHO_A3_User.Enabled = Me.RadioButton7.Checked
    End Sub

    Private Sub RadioButton9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        txtCHO_A4_User.Enabled = Me.RadioButton9.Checked
    End Sub

    Private Sub RadioButton11_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        txtCHO_B1_User.Enabled = Me.RadioButton11.Checked
    End Sub

    Private Sub RadioButton13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        txtCHO_B2_User.Enabled = Me.RadioButton13.Checked
    End Sub

    Private Sub RadioButton15_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        txtCHO_B3_User.Enabled = Me.RadioButton15.Checked
    End Sub

    Private Sub RadioButton17_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton17.CheckedChanged
        txtCHO_C_User.Enabled = Me.RadioButton17.Checked
    End Sub

    ''' <summary>
    ''' RadioButton19 and RadioButton20 select the C-fraction type; each enables its own input box
    ''' and, while a feed is loaded, stores the type and recalculates.
    ''' </summary>
    Private Sub RadioButton19_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton19.CheckedChanged
        txtCHOC_S.Enabled = Me.RadioButton19.Checked
        ' When the selection moves between the pair, both buttons raise CheckedChanged; the button
        ' being unchecked fails this test, so the type is set and calc_CHO_C_DM runs once, from
        ' the newly checked button.
        If Not (objCurrentFeed Is Nothing Or Not Me.RadioButton19.Checked) Then
            If Me.RadioButton19.Checked = True Then
                ' CHOCType 2 goes with the txtCHOC_S box and type 1 with txtCHOC_L in
                ' RadioButton20_CheckedChanged.
                objCurrentFeed.CHOCType = 2
                ' The recalculation follows the type change, so the C-fraction values on the form
                ' always reflect the selected type.
                calc_CHO_C_DM()
            End If
        End If
    End Sub

    Private Sub RadioButton20_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton20.CheckedChanged
        txtCHOC_L.Enabled = Me.RadioButton20.Checked
        If Not (objCurrentFeed Is Nothing Or Not Me.RadioButton20.Checked) Then
            If Me.RadioButton20.Checked = True Then
                objCurrentFeed.CHOCType = 1
                calc_CHO_C_DM()
            End If
        End If
    End Sub

    Private Sub RadioButton22_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton22.CheckedChanged
        txtProtAKp.Enabled = Me.RadioButton22.Checked
    End Sub

    Private Sub RadioButton24_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton24.CheckedChanged
        txtProtB1Kp.Enabled = Me.RadioButton24.Checked
    End Sub

    Private Sub RadioButton26_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton26.CheckedChanged
        txtProtB2Kp.Enabled = Me.RadioButton26.Checked
    End Sub

    Private Sub RadioButton28_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton28.CheckedChanged
        txtProtB3Kp.Enabled = Me.RadioButton28.Checked
    End Sub

    Private Sub RadioButton30_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton30.CheckedChanged
        txtProtCKp.Enabled = Me.RadioButton30.Checked
    End Sub

    Private Sub RadioButton32_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton32.CheckedChanged
        txtC120_Kp.Enabled = Me.RadioButton32.Checked
    End Sub

    Private Sub RadioButton34_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton34.CheckedChanged
        txtC140_Kp.Enabled = Me.RadioButton34.Checked
    End Sub

    Private Sub RadioButton36_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton36.CheckedChanged
        txtC160_Kp.Enabled = Me.RadioButton36.Checked
    End Sub

    Private Sub RadioButton38_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton38.CheckedChanged
        txtC161_Kp.Enabled = Me.RadioButton38.Checked
    End Sub

    Private Sub RadioButton40_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton40.CheckedChanged
        txtC180_Kp.Enabled = Me.RadioButton40.Checked
    End Sub

    Private Sub RadioButton42_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton42.CheckedChanged
        txtC181c_Kp.Enabled = Me.RadioButton42.Checked
    End Sub

    Private Sub RadioButton44_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton44.CheckedChanged
        txtC181t_Kp.Enabled = Me.RadioButton44.Checked
    End Sub

    Private Sub RadioButton46_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton46.CheckedChanged
        txtC182_Kp.Enabled = Me.RadioButton46.Checked
    End Sub

    Private Sub RadioButton48_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton48.CheckedChanged
        txtC183_Kp.Enabled = Me.RadioButton48.Checked
    End Sub

    Private Sub RadioButton50_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton50.CheckedChanged
        txtOther_Kp.Enabled = Me.RadioButton50.Checked
    End Sub

    ''' <summary>
    ''' Changing decimal precision only takes effect when the resulting format string differs from
    ''' the current one; then the setting is saved, the feed is rebound, and the farm form is
    ''' updated to match.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If SetFeedNavFieldsFormatString() Then
            ' The precision is written to UserSettings through this instance before the settings
            ' are serialized.
            Dim RALRANIXSettings As New ClassDefinitions.RALRANIXSettings()
            RALRANIXSettings.UserSettings.DecimalPrecision = CInt(NumericUpDown1.Value)
            CommonHelper.SerializeInitSettingsData()
            ' Rebinding the current feed is needed so its bound fields pick up the new format
            ' string; with no feed loaded this step is skipped.
            If Not objCurrentFeed Is Nothing Then SetDataBindings(objCurrentFeed)
            FeedNavFields_ApplyFormat()
            ' The farm form's spinner is set to the same value and its fields are reformatted, so
            ' both forms show the same precision.
            frmFarm.NumericUpDown1.Value = NumericUpDown1.Value
            frmFarm.FarmNavFields_ApplyFormat()
        End If
    End Sub

    ''' <summary>
    ''' Builds the number format for the feed fields from NumericUpDown1 and returns True only when
    ''' it differs from the stored one, which is what gates the save and reformat in
    ''' NumericUpDown1_ValueChanged.
    ''' </summary>
    Private Function SetFeedNavFieldsFormatString() As Boolean
        Try
            Dim FormatString As String = ""
            ' One optional digit "#" is appended per decimal place, so a precision of 3 gives
            ' "###".
            For i As Integer = 1 To CInt(NumericUpDown1.Value)
                FormatString = FormatString & "#"
            Next
            If FormatString.Length > 0 Then
                ' "0.###" shows at least one integer digit and up to three decimals, dropping
                ' trailing zeros: 2.5 shows as "2.5" and 2.12345 as "2.123".
                FormatString = "0." & FormatString
            Else
                ' A precision of 0 leaves the loop body unrun, and "0" shows whole numbers only.
                FormatString = "0"
            End If

            ' The shared format string is replaced only when it changes; repeating the same
            ' precision returns False and triggers no further work.
            If CommonHelper.FeedNavFields_FormatString <> FormatString Then
                CommonHelper.FeedNavFields_FormatString = FormatString
                Return True
            End If
        Catch
            ' Any failure while building the string is treated as no change, so the caller skips
            ' saving and reformatting.
            Return False
        End Try
        Return False
    End Function


End Class
