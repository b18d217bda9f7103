' Handles focus events for the feed form's energy and amino-acid text boxes. Each GotFocus handler
' copies its box's text into a matching str field. Each LostFocus handler compares the box's text
' against that snapshot, so a box left unedited does not trigger an update. For the dairy, sheep
' and goat NE boxes, a changed value is parsed with TryReadNumber and written to objCurrentFeed as
' a Decimal; if it cannot be read, the form beeps and puts the snapshot back. For the amino-acid
' level boxes, a value that passes ValidPercentage and has changed is copied into the matching RUP
' text box rather than stored on the feed. The pairing relies on WinForms raising GotFocus before
' LostFocus for the same control, so the snapshot holds the text the user started from.
Imports System.Globalization
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Optimization
Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region "NE Dairy"
    ''' <summary>
    ''' Commits an edited NEg dairy value when the user leaves the box. strNegDairy holds the text
    ''' captured by txtNegDairy_GotFocus, so the test is a plain string match. Changing '1.20' to
    ''' '1.35' is parsed and stored as 1.35. Changing '1.20' to '1.2' also counts as an edit and
    ''' stores the same number again.
    ''' </summary>
    Private Sub txtNegDairy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNegDairy_soln_0.LostFocus
        ' When the text is unchanged, parsing is skipped, so tabbing through the box never
        ' rewrites the feed property.
        If Not strNegDairy = txtNegDairy_soln_0.Text Then
            Dim dblValue As Double
            ' TryReadNumber's Boolean result picks the branch, and dblValue is read only when it
            ' reports success.
            If TryReadNumber(txtNegDairy_soln_0.Text, dblValue) Then
                objCurrentFeed.NEg_Dairy = CDec(dblValue)
            Else
                ' For a rejected entry such as 'abc', the beep signals the error and the box
                ' reverts to the snapshot. objCurrentFeed.NEg_Dairy keeps its earlier value
                ' because no assignment happens on this path.
                Beep()
                txtNegDairy_soln_0.Text = strNegDairy
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same commit-or-revert pattern as the NEg dairy handler, comparing against
    ''' strNelDairy and writing NEl_Dairy.
    ''' </summary>
    Private Sub txtNelDairy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNelDairy_soln_0.LostFocus
        If Not strNelDairy = txtNelDairy_soln_0.Text Then
            Dim dblValue As Double
            If TryReadNumber(txtNelDairy_soln_0.Text, dblValue) Then
                objCurrentFeed.NEl_Dairy = CDec(dblValue)
            Else
                Beep()
                txtNelDairy_soln_0.Text = strNelDairy
            End If
        End If
    End Sub
#End Region 'NE Dairy

#Region "NE, ME, Digestibility"

    ''' <summary>
    ''' The sheep and goat NE handlers below repeat the dairy logic one for one. Each ties together
    ''' one text box, one str snapshot field and one objCurrentFeed property, with a GotFocus
    ''' handler further down that fills the snapshot. Adding another value of this kind means adding
    ''' all four pieces.
    ''' </summary>
    Private Sub txtNemSheep_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNemSheep_soln_0.LostFocus
        If Not strNemSheep = txtNemSheep_soln_0.Text Then
            Dim dblValue As Double
            If TryReadNumber(txtNemSheep_soln_0.Text, dblValue) Then
                objCurrentFeed.NEm_Sheep = CDec(dblValue)
            Else
                Beep()
                txtNemSheep_soln_0.Text = strNemSheep
            End If
        End If
    End Sub

    Private Sub txtNegSheep_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNegSheep_soln_0.LostFocus
        If Not strNegSheep = txtNegSheep_soln_0.Text Then
            Dim dblValue As Double
            If TryReadNumber(txtNegSheep_soln_0.Text, dblValue) Then
                objCurrentFeed.NEg_Sheep = CDec(dblValue)
            Else
                Beep()
                txtNegSheep_soln_0.Text = strNegSheep
            End If
        End If
    End Sub

    Private Sub txtNelSheep_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNelSheep_soln_0.LostFocus
        If Not strNelSheep = txtNelSheep_soln_0.Text Then
            Dim dblValue As Double
            If TryReadNumber(txtNelSheep_soln_0.Text, dblValue) Then
                objCurrentFeed.NEl_Sheep = CDec(dblValue)
            Else
                Beep()
                txtNelSheep_soln_0.Text = strNelSheep
            End If
        End If
    End Sub

    ''' <summary>
    ''' The goat handlers use the singular Goat in their method names, while the controls, fields
    ''' and properties use Goats. The Handles clause, not the method name, decides which box each
    ''' handler is wired to.
    ''' </summary>
    Private Sub txtNemGoat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNemGoats_soln_0.LostFocus
        If Not strNemGoats = txtNemGoats_soln_0.Text Then
            Dim dblValue As Double
            If TryReadNumber(txtNemGoats_soln_0.Text, dblValue) Then
                objCurrentFeed.NEm_Goats = CDec(dblValue)
            Else
                Beep()
                txtNemGoats_soln_0.Text = strNemGoats
            End If
        End If
    End Sub

    Private Sub txtNegGoat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNegGoats_soln_0.LostFocus
        If Not strNegGoats = txtNegGoats_soln_0.Text Then
            Dim dblValue As Double
            If TryReadNumber(txtNegGoats_soln_0.Text, dblValue) Then
                objCurrentFeed.NEg_Goats = CDec(dblValue)
            Else
                Beep()
                txtNegGoats_soln_0.Text = strNegGoats
            End If
        End If
    End Sub

    Private Sub txtNelGoat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNelGoats_soln_0.LostFocus
        If Not strNelGoats = txtNelGoats_soln_0.Text Then
            Dim dblValue As Double
            If TryReadNumber(txtNelGoats_soln_0.Text, dblValue) Then
                objCurrentFeed.NEl_Goats = CDec(dblValue)
            Else
                Beep()
                txtNelGoats_soln_0.Text = strNelGoats
            End If
        End If
    End Sub

#End Region 'NE, ME, Digestibility

#Region "AA Profile"
    ''' <summary>
    ''' Validates and forwards the MET level. Validation runs before the change test, so even
    ''' unchanged text is checked by ValidPercentage every time the box loses focus.
    ''' </summary>
    Private Sub txt_MET_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_MET_Level_0_1.LostFocus
        If Not ValidPercentage(txt_MET_Level_0_1.Text) Then
            Beep()
            ' On failure the box is reset to strMETRUP, focus is pulled back and all text is
            ' selected, so the user's next keystroke replaces the restored value. Exit Sub stops
            ' the rejected text from reaching txtMETRUP.
            txt_MET_Level_0_1.Text = strMETRUP
            ' Calling Focus here raises GotFocus again, which re-captures the restored text into
            ' strMETRUP before the user edits again.
            txt_MET_Level_0_1.Focus()
            txt_MET_Level_0_1.SelectAll()
            Exit Sub
        End If

        ' Only a valid, changed value is copied, and the only thing this handler updates is
        ' txtMETRUP's text.
        If Not txt_MET_Level_0_1.Text = strMETRUP Then
            txtMETRUP.Text = txt_MET_Level_0_1.Text
        End If
    End Sub

    ''' <summary>
    ''' The LYS, ARG, THR, LEU, ILE, VAL, HIS, PHE and TRP handlers below follow the MET handler
    ''' step for step. Each has its own snapshot field and its own RUP target box.
    ''' </summary>
    Private Sub txt_LYS_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_LYS_Level_0_1.LostFocus
        If Not ValidPercentage(txt_LYS_Level_0_1.Text) Then
            Beep()
            txt_LYS_Level_0_1.Text = strLYSRUP
            txt_LYS_Level_0_1.Focus()
            txt_LYS_Level_0_1.SelectAll()
            Exit Sub
        End If

        If Not txt_LYS_Level_0_1.Text = strLYSRUP Then
            txtLYSRUP.Text = txt_LYS_Level_0_1.Text
        End If
    End Sub

    Private Sub txt_ARG_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ARG_Level_0_1.LostFocus
        If Not ValidPercentage(txt_ARG_Level_0_1.Text) Then
            Beep()
            txt_ARG_Level_0_1.Text = strARGRUP
            txt_ARG_Level_0_1.Focus()
            txt_ARG_Level_0_1.SelectAll()
            Exit Sub
        End If


        If Not txt_ARG_Level_0_1.Text = strARGRUP Then
            txtARGRUP.Text = txt_ARG_Level_0_1.Text
        End If
    End Sub

    Private Sub txt_THR_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_THR_Level_0_1.LostFocus
        If Not ValidPercentage(txt_THR_Level_0_1.Text) Then
            Beep()
            txt_THR_Level_0_1.Text = strTHRRUP
            txt_THR_Level_0_1.Focus()
            txt_THR_Level_0_1.SelectAll()
            Exit Sub
        End If


        If Not txt_THR_Level_0_1.Text = strTHRRUP Then
            txtTHRRUP.Text = txt_THR_Level_0_1.Text
        End If
    End Sub

    Private Sub txt_LEU_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_LEU_Level_0_1.LostFocus
        If Not ValidPercentage(txt_LEU_Level_0_1.Text) Then
            Beep()
            txt_LEU_Level_0_1.Text = strLEURUP
            txt_LEU_Level_0_1.Focus()
            txt_LEU_Level_0_1.SelectAll()
            Exit Sub
        End If


        If Not txt_LEU_Level_0_1.Text = strLEURUP Then
            txtLEURUP.Text = txt_LEU_Level_0_1.Text
        End If
    End Sub

    Private Sub txt_ILE_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ILE_Level_0_1.LostFocus
        If Not ValidPercentage(txt_ILE_Level_0_1.Text) Then
            Beep()
            txt_ILE_Level_0_1.Text = strILERUP
            txt_ILE_Level_0_1.Focus()
            txt_ILE_Level_0_1.SelectAll()
            Exit Sub
        End If


        If Not txt_ILE_Level_0_1.Text = strILERUP Then
            txtILERUP.Text = txt_ILE_Level_0_1.Text
        End If
    End Sub

    Private Sub txt_VAL_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_VAL_Level_0_1.LostFocus
        If Not ValidPercentage(txt_VAL_Level_0_1.Text) Then
            Beep()
            txt_VAL_Level_0_1.Text = strVALRUP
            txt_VAL_Level_0_1.Focus()
            txt_VAL_Level_0_1.SelectAll()
            Exit Sub
        End If


        If Not txt_VAL_Level_0_1.Text = strVALRUP Then
            txtVALRUP.Text = txt_VAL_Level_0_1.Text
        End If
    End Sub

    Private Sub txt_HIS_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_HIS_Level_0_1.LostFocus
        If Not ValidPercentage(txt_HIS_Level_0_1.Text) Then
            Beep()
            txt_HIS_Level_0_1.Text = strHISRUP
            txt_HIS_Level_0_1.Focus()
            txt_HIS_Level_0_1.SelectAll()
            Exit Sub
        End If


        If Not txt_HIS_Level_0_1.Text = strHISRUP Then
            txtHISRUP.Text = txt_HIS_Level_0_1.Text
        End If
    End Sub

    Private Sub txt_PHE_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PHE_Level_0_1.LostFocus
        If Not ValidPercentage(txt_PHE_Level_0_1.Text) Then
            Beep()
            txt_PHE_Level_0_1.Text = strPHERUP
            txt_PHE_Level_0_1.Focus()
            txt_PHE_Level_0_1.SelectAll()
            Exit Sub
        End If


        If Not txt_PHE_Level_0_1.Text = strPHERUP Then
            txtPHERUP.Text = txt_PHE_Level_0_1.Text
        End If
    End Sub

    ''' <summary>
    ''' This is the last of the level boxes. It validates, restores from strTRPRUP and forwards to
    ''' txtTRPRUP in the same order as the others.
    ''' </summary>
    Private Sub txt_TRP_Level_0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_TRP_Level_0_1.LostFocus
        If Not ValidPercentage(txt_TRP_Level_0_1.Text) Then
            Beep()
            txt_TRP_Level_0_1.Text = strTRPRUP
            txt_TRP_Level_0_1.Focus()
            txt_TRP_Level_0_1.SelectAll()
            Exit Sub
        End If

        If Not txt_TRP_Level_0_1.Text = strTRPRUP Then
            txtTRPRUP.Text = txt_TRP_Level_0_1.Text
        End If
    End Sub
#End Region 'AA Profile


#Region "NDF, Lignin, CP, NDIP, ADIP, XCP"

    ''' <summary>
    ''' From here on, the GotFocus handlers only capture the text at the moment the box is entered
    ''' into the matching str field. They do no validation and change nothing on the form or the
    ''' feed.
    ''' </summary>
    Private Sub txtNDFDM_Level0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNDFDM_Level0_1.GotFocus
        strNDFDM = txtNDFDM_Level0_1.Text
    End Sub

    Private Sub txtLigninDM_Level0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLigninDM_Level0_1.GotFocus
        strLigninDM = txtLigninDM_Level0_1.Text
    End Sub

    Private Sub txtCPDM_Level0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCPDM_Level0_1.GotFocus
        strCPDM = txtCPDM_Level0_1.Text
    End Sub

    Private Sub txtNDIPDM_Level0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNDIPDM_Level0_1.GotFocus
        strNDIPDM = txtNDIPDM_Level0_1.Text
    End Sub

    Private Sub txtADIPDM_Level0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtADIPDM_Level0_1.GotFocus
        strADIPDM = txtADIPDM_Level0_1.Text
    End Sub

    Private Sub txtAshDM_Level0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAshDM_Level0_1.GotFocus
        strAshDM = txtAshDM_Level0_1.Text
    End Sub

    Private Sub txtEEDM_Level0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEEDM_Level0_1.GotFocus
        strEEDM = txtEEDM_Level0_1.Text
    End Sub

#End Region 'NDF, Lignin, CP, NDIP, ADIP, XCP

#Region "ME, TDN"
    ''' <summary>
    ''' strTDN is overwritten on every entry, so it tracks the value the user most recently started
    ''' editing from.
    ''' </summary>
    Private Sub txtTDN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTDN.GotFocus
        strTDN = txtTDN.Text
    End Sub

#End Region 'ME, TDN

#Region "NE, ME, Digestibility"

    ''' <summary>
    ''' The beef and NEm dairy snapshots are taken the same way as the sheep, goat and other dairy
    ''' ones whose LostFocus handlers appear above.
    ''' </summary>
    Private Sub txtNemBeef_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNemBeef_soln_0.GotFocus
        strNemBeef = txtNemBeef_soln_0.Text
    End Sub

    Private Sub txtNegBeef_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNegBeef_soln_0.GotFocus
        strNegBeef = txtNegBeef_soln_0.Text
    End Sub

    Private Sub txtNelBeef_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNelBeef_soln_0.GotFocus
        strNelBeef = txtNelBeef_soln_0.Text
    End Sub

    Private Sub txtNemDairy_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNemDairy_soln_0.GotFocus
        strNemDairy = txtNemDairy_soln_0.Text
    End Sub

    ''' <summary>
    ''' This snapshot is what txtNegDairy_LostFocus compares against and restores after a bad entry.
    ''' It must therefore be taken before any keystroke, which WinForms ensures by raising GotFocus
    ''' on entry.
    ''' </summary>
    Private Sub txtNegDairy_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNegDairy_soln_0.GotFocus
        strNegDairy = txtNegDairy_soln_0.Text
    End Sub

    Private Sub txtNelDairy_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNelDairy_soln_0.GotFocus
        strNelDairy = txtNelDairy_soln_0.Text
    End Sub

    Private Sub txtNemSheep_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNemSheep_soln_0.GotFocus
        strNemSheep = txtNemSheep_soln_0.Text
    End Sub

    Private Sub txtNegSheep_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNegSheep_soln_0.GotFocus
        strNegSheep = txtNegSheep_soln_0.Text
    End Sub

    Private Sub txtNelSheep_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNelSheep_soln_0.GotFocus
        strNelSheep = txtNelSheep_soln_0.Text
    End Sub

    ''' <summary>
    ''' Supplies the strNemGoats baseline used by txtNemGoat_LostFocus.
    ''' </summary>
    Private Sub txtNemGoat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNemGoats_soln_0.GotFocus
        strNemGoats = txtNemGoats_soln_0.Text
    End Sub

    Private Sub txtNegGoat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNegGoats_soln_0.GotFocus
        strNegGoats = txtNegGoats_soln_0.Text
    End Sub

    Private Sub txtNelGoat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNelGoats_soln_0.GotFocus
        strNelGoats = txtNelGoats_soln_0.Text
    End Sub

#End Region 'NE, ME, Digestibility

    ''' <summary>
    ''' The PAF, Phi, CPD and EED snapshots come from the soln_1 boxes, not the soln_0 boxes used by
    ''' the energy fields.
    ''' </summary>
    Private Sub txtPAF_soln_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAF_soln_1.GotFocus
        strPAF = txtPAF_soln_1.Text
    End Sub

    Private Sub txtPhi_soln_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhi_soln_1.GotFocus
        strPhi = txtPhi_soln_1.Text
    End Sub

    Private Sub txtCPD_soln_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCPD_soln_1.GotFocus
        strCPD = txtCPD_soln_1.Text
    End Sub

    Private Sub txtEED_soln_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEED_soln_1.GotFocus
        strEED = txtEED_soln_1.Text
    End Sub

    ''' <summary>
    ''' Sets the baseline for txt_MET_Level_0_1_LostFocus. It is both the value restored after an
    ''' invalid entry and the text that decides whether txtMETRUP is updated.
    ''' </summary>
    Private Sub txt_MET_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_MET_Level_0_1.GotFocus
        strMETRUP = txt_MET_Level_0_1.Text
    End Sub

    Private Sub txt_LYS_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_LYS_Level_0_1.GotFocus
        strLYSRUP = txt_LYS_Level_0_1.Text
    End Sub

    Private Sub txt_ARG_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ARG_Level_0_1.GotFocus
        strARGRUP = txt_ARG_Level_0_1.Text
    End Sub

    Private Sub txt_THR_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_THR_Level_0_1.GotFocus
        strTHRRUP = txt_THR_Level_0_1.Text
    End Sub

    Private Sub txt_LEU_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_LEU_Level_0_1.GotFocus
        strLEURUP = txt_LEU_Level_0_1.Text
    End Sub

    Private Sub txt_ILE_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ILE_Level_0_1.GotFocus
        strILERUP = txt_ILE_Level_0_1.Text
    End Sub

    Private Sub txt_VAL_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_VAL_Level_0_1.GotFocus
        strVALRUP = txt_VAL_Level_0_1.Text
    End Sub

    Private Sub txt_HIS_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_HIS_Level_0_1.GotFocus
        strHISRUP = txt_HIS_Level_0_1.Text
    End Sub

    Private Sub txt_PHE_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PHE_Level_0_1.GotFocus
        strPHERUP = txt_PHE_Level_0_1.Text
    End Sub

    ''' <summary>
    ''' As with the other level boxes, a value restored by the LostFocus handler becomes the new
    ''' baseline here, because its Focus call re-enters the box.
    ''' </summary>
    Private Sub txt_TRP_Level_0_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_TRP_Level_0_1.GotFocus
        strTRPRUP = txt_TRP_Level_0_1.Text
    End Sub

End Class
