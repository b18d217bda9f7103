' Handles entry of protein-fraction, amino-acid and lipid values for the feed held in
' objCurrentFeed, keeping the text boxes and that object in step. Each GotFocus handler copies its
' box's text into a matching str field. The LostFocus handler for the same box later uses that
' copy both to undo an entry that fails ValidPercentage and to skip all work when the text is
' unchanged. Accepted text is parsed with the invariant culture and stored as a Decimal on
' objCurrentFeed, after which the handler mirrors it to a second box or calls recalculations. The
' private calc_ wrappers run a calculation on objCurrentFeed and then show the result, formatted
' with FeedNavFields_FormatString and colored by GetColor.
Imports System.Math,
        C1.Win.C1FlexGrid

Imports RALRANIX.ClassDefinitions.CommonHelper

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the user leaves the box and relies on strMETRUP, taken by txtMETRUP_GotFocus, as
    ''' both the value restored on bad input and the baseline for change detection. The other RUP
    ''' amino-acid handlers down to txtTRPRUP repeat these steps for their own property and mirror
    ''' box.
    ''' </summary>
    Private Sub txtMETRUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtMETRUP.LostFocus
        ' ValidPercentage alone decides acceptance: its result gates both the restore path and any
        ' write to objCurrentFeed.
        If ValidPercentage(txtMETRUP.Text) = False Then
            Beep()
            ' Restoring the snapshot, refocusing and selecting all puts the user back in the box
            ' with the last accepted text highlighted; objCurrentFeed is written only in the Else
            ' branch, so a rejected entry never reaches it.
            txtMETRUP.Text = strMETRUP 'goto last known good entry
            txtMETRUP.Focus()
            txtMETRUP.SelectAll()
        Else
            ' The comparison is on raw text, not on the number: with strMETRUP = "2", a retyped
            ' "2.0" differs and is written again, while an unchanged "2" writes nothing and leaves
            ' the mirror box as it was.
            If txtMETRUP.Text <> strMETRUP Then
                ' ToPoint's result is parsed with the invariant culture, whose decimal separator
                ' is a point whatever the user's locale, and the Double is then converted to
                ' Decimal. If ToPoint returns "2.45" unchanged, Met becomes 2.45D.
                objCurrentFeed.Met = CDec(Convert.ToDouble(ToPoint(txtMETRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                ' The mirror box receives the text exactly as typed rather than a reformatted
                ' number, so both boxes show the same string.
                Me.txt_MET_Level_0_1.Text = txtMETRUP.Text
            End If
        End If
    End Sub
    Private Sub txtLYSRUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtLYSRUP.LostFocus
        If ValidPercentage(txtLYSRUP.Text) = False Then
            Beep()
            txtLYSRUP.Text = strLYSRUP 'goto last known good entry
            txtLYSRUP.Focus()
            txtLYSRUP.SelectAll()
        Else
            If txtLYSRUP.Text <> strLYSRUP Then
                objCurrentFeed.Lys = CDec(Convert.ToDouble(ToPoint(txtLYSRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                Me.txt_LYS_Level_0_1.Text = txtLYSRUP.Text
            End If
        End If
    End Sub
    Private Sub txtARGRUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtARGRUP.LostFocus
        If ValidPercentage(txtARGRUP.Text) = False Then
            Beep()
            txtARGRUP.Text = strARGRUP 'goto last known good entry
            txtARGRUP.Focus()
            txtARGRUP.SelectAll()
        Else
            If txtARGRUP.Text <> strARGRUP Then
                objCurrentFeed.Arg = CDec(Convert.ToDouble(ToPoint(txtARGRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                Me.txt_ARG_Level_0_1.Text = txtARGRUP.Text
            End If
        End If
    End Sub
    Private Sub txtTHRRUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtTHRRUP.LostFocus
        If ValidPercentage(txtTHRRUP.Text) = False Then
            Beep()
            txtTHRRUP.Text = strTHRRUP 'goto last known good entry
            txtTHRRUP.Focus()
            txtTHRRUP.SelectAll()
        Else
            If txtTHRRUP.Text <> strTHRRUP Then
                objCurrentFeed.Thr = CDec(Convert.ToDouble(ToPoint(txtTHRRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                Me.txt_THR_Level_0_1.Text = txtTHRRUP.Text
            End If
        End If
    End Sub
    Private Sub txtLEURUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtLEURUP.LostFocus
        If ValidPercentage(txtLEURUP.Text) = False Then
            Beep()
            txtLEURUP.Text = strLEURUP 'goto last known good entry
            txtLEURUP.Focus()
            txtLEURUP.SelectAll()
        Else
            If txtLEURUP.Text <> strLEURUP Then
                objCurrentFeed.Leu = CDec(Convert.ToDouble(ToPoint(txtLEURUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                Me.txt_LEU_Level_0_1.Text = txtLEURUP.Text
            End If
        End If
    End Sub
    Private Sub txtILERUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtILERUP.LostFocus
        If ValidPercentage(txtILERUP.Text) = False Then
            Beep()
            txtILERUP.Text = strILERUP 'goto last known good entry
            txtILERUP.Focus()
            txtILERUP.SelectAll()
        Else
            If txtILERUP.Text <> strILERUP Then
                objCurrentFeed.Ile = CDec(Convert.ToDouble(ToPoint(txtILERUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                Me.txt_ILE_Level_0_1.Text = txtILERUP.Text
            End If
        End If
    End Sub
    Private Sub txtVALRUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtVALRUP.LostFocus
        If ValidPercentage(txtVALRUP.Text) = False Then
            Beep()
            txtVALRUP.Text = strVALRUP 'goto last known good entry
            txtVALRUP.Focus()
            txtVALRUP.SelectAll()
        Else
            If txtVALRUP.Text <> strVALRUP Then
                objCurrentFeed.Val = CDec(Convert.ToDouble(ToPoint(txtVALRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                Me.txt_VAL_Level_0_1.Text = txtVALRUP.Text
            End If
        End If
    End Sub
    Private Sub txtHISRUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtHISRUP.LostFocus
        If ValidPercentage(txtHISRUP.Text) = False Then
            Beep()
            txtHISRUP.Text = strHISRUP 'goto last known good entry
            txtHISRUP.Focus()
            txtHISRUP.SelectAll()
        Else
            If txtHISRUP.Text <> strHISRUP Then
                objCurrentFeed.His = CDec(Convert.ToDouble(ToPoint(txtHISRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                Me.txt_HIS_Level_0_1.Text = txtHISRUP.Text
            End If
        End If
    End Sub
    Private Sub txtPHERUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtPHERUP.LostFocus
        If ValidPercentage(txtPHERUP.Text) = False Then
            Beep()
            txtPHERUP.Text = strPHERUP 'goto last known good entry
            txtPHERUP.Focus()
            txtPHERUP.SelectAll()
        Else
            If txtPHERUP.Text <> strPHERUP Then
                objCurrentFeed.Phe = CDec(Convert.ToDouble(ToPoint(txtPHERUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                Me.txt_PHE_Level_0_1.Text = txtPHERUP.Text
            End If
        End If
    End Sub
    Private Sub txtTRPRUP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtTRPRUP.LostFocus
        If ValidPercentage(txtTRPRUP.Text) = False Then
            Beep()
            txtTRPRUP.Text = strTRPRUP 'goto last known good entry
            txtTRPRUP.Focus()
            txtTRPRUP.SelectAll()
        Else
            If txtTRPRUP.Text <> strTRPRUP Then
                objCurrentFeed.Trp = CDec(Convert.ToDouble(ToPoint(txtTRPRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
                Me.txt_TRP_Level_0_1.Text = txtTRPRUP.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the RUP handlers, the CP-basis LEU, ILE and VAL handlers mirror nothing to a second
    ''' box; they store the CP value and then call the matching calculation on objCurrentFeed.
    ''' </summary>
    Private Sub txtLEUCP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtLEUCP.LostFocus
        If ValidPercentage(txtLEUCP.Text) = False Then
            Beep()
            txtLEUCP.Text = strLEUCP 'goto last known good entry
            txtLEUCP.Focus()
            txtLEUCP.SelectAll()
        Else
            If txtLEUCP.Text <> strLEUCP Then
                objCurrentFeed.Leu_CP = CDec(Convert.ToDouble(ToPoint(txtLEUCP.Text), System.Globalization.CultureInfo.InvariantCulture))
                ' calc_LeuDM is called on objCurrentFeed directly rather than through a form
                ' wrapper, so this handler refreshes no text box after the recalculation.
                objCurrentFeed.calc_LeuDM()
            End If
        End If
    End Sub
    Private Sub txtILECP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtILECP.LostFocus
        If ValidPercentage(txtILECP.Text) = False Then
            Beep()
            txtILECP.Text = strILECP 'goto last known good entry
            txtILECP.Focus()
            txtILECP.SelectAll()
        Else
            ' As with LEU, unchanged text skips calc_IleDM entirely, so the calculation runs only
            ' after a real edit.
            If txtILECP.Text <> strILECP Then
                objCurrentFeed.Ile_CP = CDec(Convert.ToDouble(ToPoint(txtILECP.Text), System.Globalization.CultureInfo.InvariantCulture))
                objCurrentFeed.calc_IleDM()
            End If
        End If
    End Sub
    Private Sub txtVALCP_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtVALCP.LostFocus
        If ValidPercentage(txtVALCP.Text) = False Then
            Beep()
            txtVALCP.Text = strVALCP 'goto last known good entry
            txtVALCP.Focus()
            txtVALCP.SelectAll()
        Else
            If txtVALCP.Text <> strVALCP Then
                objCurrentFeed.Val_CP = CDec(Convert.ToDouble(ToPoint(txtVALCP.Text), System.Globalization.CultureInfo.InvariantCulture))
                objCurrentFeed.calc_ValDM()
            End If
        End If
    End Sub
    ''' <summary>
    ''' GotFocus handlers only take a snapshot of the box's current text. WinForms raises GotFocus
    ''' before LostFocus for the same control, so the snapshot is in place when the matching
    ''' LostFocus handler reads it.
    ''' </summary>
    Private Sub txtCPDM_GotFocus(sender As Object, e As EventArgs) Handles txtCPDM.GotFocus
        strCPDM = txtCPDM.Text
    End Sub
    Private Sub txtSPDM_GotFocus(sender As Object, e As EventArgs) Handles txtSPDM.GotFocus
        strSPDM = txtSPDM.Text
    End Sub
    Private Sub txtNPNDM_GotFocus(sender As Object, e As EventArgs) Handles txtNPNDM.GotFocus
        strNPNDM = txtNPNDM.Text
    End Sub
    Private Sub txtNDIPDM_GotFocus(sender As Object, e As EventArgs) Handles txtNDIPDM.GotFocus
        strNDIPDM = txtNDIPDM.Text
    End Sub
    Private Sub txtADIPDM_GotFocus(sender As Object, e As EventArgs) Handles txtADIPDM.GotFocus
        strADIPDM = txtADIPDM.Text
    End Sub
    Private Sub txtSPCP_GotFocus(sender As Object, e As EventArgs) Handles txtSPCP.GotFocus
        strSPCP = txtSPCP.Text
    End Sub
    Private Sub txtNPNCP_GotFocus(sender As Object, e As EventArgs) Handles txtNPNCP.GotFocus
        strNPNCP = txtNPNCP.Text
    End Sub
    Private Sub txtNDIPCP_GotFocus(sender As Object, e As EventArgs) Handles txtNDIPCP.GotFocus
        strNDIPCP = txtNDIPCP.Text
    End Sub
    Private Sub txtADIPCP_GotFocus(sender As Object, e As EventArgs) Handles txtADIPCP.GotFocus
        strADIPCP = txtADIPCP.Text
    End Sub
    Private Sub txtNPNSP_GotFocus(sender As Object, e As EventArgs) Handles txtNPNSP.GotFocus
        strNPNSP = txtNPNSP.Text
    End Sub
    ''' <summary>
    ''' The RUP and CP amino-acid snapshots below are the values that the LostFocus handlers above
    ''' restore on invalid input and compare against before writing.
    ''' </summary>
    Private Sub txtMETRUP_GotFocus(sender As Object, e As EventArgs) Handles txtMETRUP.GotFocus
        strMETRUP = txtMETRUP.Text
    End Sub
    Private Sub txtLYSRUP_GotFocus(sender As Object, e As EventArgs) Handles txtLYSRUP.GotFocus
        strLYSRUP = txtLYSRUP.Text
    End Sub
    Private Sub txtARGRUP_GotFocus(sender As Object, e As EventArgs) Handles txtARGRUP.GotFocus
        strARGRUP = txtARGRUP.Text
    End Sub
    Private Sub txtTHRRUP_GotFocus(sender As Object, e As EventArgs) Handles txtTHRRUP.GotFocus
        strTHRRUP = txtTHRRUP.Text
    End Sub
    Private Sub txtLEURUP_GotFocus(sender As Object, e As EventArgs) Handles txtLEURUP.GotFocus
        strLEURUP = txtLEURUP.Text
    End Sub
    Private Sub txtILERUP_GotFocus(sender As Object, e As EventArgs) Handles txtILERUP.GotFocus
        strILERUP = txtILERUP.Text
    End Sub
    Private Sub txtVALRUP_GotFocus(sender As Object, e As EventArgs) Handles txtVALRUP.GotFocus
        strVALRUP = txtVALRUP.Text
    End Sub
    Private Sub txtHISRUP_GotFocus(sender As Object, e As EventArgs) Handles txtHISRUP.GotFocus
        strHISRUP = txtHISRUP.Text
    End Sub
    Private Sub txtPHERUP_GotFocus(sender As Object, e As EventArgs) Handles txtPHERUP.GotFocus
        strPHERUP = txtPHERUP.Text
    End Sub
    Private Sub txtTRPRUP_GotFocus(sender As Object, e As EventArgs) Handles txtTRPRUP.GotFocus
        strTRPRUP = txtTRPRUP.Text
    End Sub
    Private Sub txtLEUCP_GotFocus(sender As Object, e As EventArgs) Handles txtLEUCP.GotFocus
        strLEUCP = txtLEUCP.Text
    End Sub
    Private Sub txtILECP_GotFocus(sender As Object, e As EventArgs) Handles txtILECP.GotFocus
        strILECP = txtILECP.Text
    End Sub
    Private Sub txtVALCP_GotFocus(sender As Object, e As EventArgs) Handles txtVALCP.GotFocus
        strVALCP = txtVALCP.Text
    End Sub
    ''' <summary>
    ''' Every calc_ wrapper follows the same order: recompute on objCurrentFeed, read the property,
    ''' then format and color. Reading the property before the model call would display the previous
    ''' value.
    ''' </summary>
    Private Sub calc_SPDM()
        objCurrentFeed.calc_SPDM()
        ' The box shows the formatted value, not the stored Decimal itself, so its precision
        ' follows FeedNavFields_FormatString; GetColor picks the text color from the same value.
        txtSPDM.Text = Format(objCurrentFeed.SP_DM, FeedNavFields_FormatString)
        txtSPDM.ForeColor = GetColor(objCurrentFeed.SP_DM)
    End Sub
    Private Sub calc_NPNDM()
        objCurrentFeed.calc_NPNDM()
        txtNPNDM.Text = Format(objCurrentFeed.NPN_DM, FeedNavFields_FormatString)
        txtNPNDM.ForeColor = GetColor(objCurrentFeed.NPN_DM)
    End Sub
    ''' <summary>
    ''' The NDIPDM and ADIPDM wrappers also copy text and color to a Level0_1 box, so both displays
    ''' match after any recalculation that goes through these wrappers.
    ''' </summary>
    Private Sub calc_NDIPDM()
        objCurrentFeed.calc_NDIPDM()
        txtNDIPDM.Text = Format(objCurrentFeed.NDIP_DM, FeedNavFields_FormatString)
        txtNDIPDM.ForeColor = GetColor(objCurrentFeed.NDIP_DM)
        txtNDIPDM_Level0_1.Text = txtNDIPDM.Text
        txtNDIPDM_Level0_1.ForeColor = txtNDIPDM.ForeColor
    End Sub
    Private Sub calc_ADIPDM()
        objCurrentFeed.calc_ADIPDM()
        txtADIPDM.Text = Format(objCurrentFeed.ADIP_DM, FeedNavFields_FormatString)
        txtADIPDM.ForeColor = GetColor(objCurrentFeed.ADIP_DM)
        txtADIPDM_Level0_1.Text = txtADIPDM.Text
        txtADIPDM_Level0_1.ForeColor = txtADIPDM.ForeColor
    End Sub

    ''' <summary>
    ''' This wrapper shows objCurrentFeed.SP rather than a property with a _CP suffix. The NDIPCP
    ''' and ADIPCP wrappers likewise show NDIP and ADIP, and calc_NPNSP shows NPN, so check which
    ''' property each display line reads before changing it.
    ''' </summary>
    Private Sub calc_SPCP()
        objCurrentFeed.calc_SPCP()
        txtSPCP.Text = Format(objCurrentFeed.SP, FeedNavFields_FormatString)
        txtSPCP.ForeColor = GetColor(objCurrentFeed.SP)
    End Sub

    Private Sub calc_NPNCP()
        objCurrentFeed.calc_NPNCP()
        txtNPNCP.Text = Format(objCurrentFeed.NPN_CP, FeedNavFields_FormatString)
        txtNPNCP.ForeColor = GetColor(objCurrentFeed.NPN_CP)
    End Sub

    Private Sub calc_NDIPCP()
        objCurrentFeed.calc_NDIPCP()
        txtNDIPCP.Text = Format(objCurrentFeed.NDIP, FeedNavFields_FormatString)
        txtNDIPCP.ForeColor = GetColor(objCurrentFeed.NDIP)
    End Sub

    Private Sub calc_ADIPCP()
        objCurrentFeed.calc_ADIPCP()
        txtADIPCP.Text = Format(objCurrentFeed.ADIP, FeedNavFields_FormatString)
        txtADIPCP.ForeColor = GetColor(objCurrentFeed.ADIP)
    End Sub

    Private Sub calc_NPNSP()
        objCurrentFeed.calc_NPNSP()
        txtNPNSP.Text = Format(objCurrentFeed.NPN, FeedNavFields_FormatString)
        txtNPNSP.ForeColor = GetColor(objCurrentFeed.NPN)
    End Sub
    ''' <summary>
    ''' Shares txtNPNCP and the NPN_CP property with calc_NPNCP but runs a different model call,
    ''' calc_NPNCP_SP, so the box shows whichever of the two results was computed last.
    ''' </summary>
    Private Sub calc_NPNCP_SP()
        objCurrentFeed.calc_NPNCP_SP()
        txtNPNCP.Text = Format(objCurrentFeed.NPN_CP, FeedNavFields_FormatString)
        txtNPNCP.ForeColor = GetColor(objCurrentFeed.NPN_CP)
    End Sub
    ''' <summary>
    ''' The A, B1, B2, B3 and C fraction wrappers exist on both the DM and the CP basis, and each
    ''' pairs one model calculation with its own box.
    ''' </summary>
    Private Sub calc_Prot_A_DM()
        objCurrentFeed.calc_Prot_A_DM()
        txtProt_A_DM.Text = Format(objCurrentFeed.Prot_A_DM, FeedNavFields_FormatString)
        txtProt_A_DM.ForeColor = GetColor(objCurrentFeed.Prot_A_DM)
    End Sub
    Private Sub calc_Prot_B1_DM()
        objCurrentFeed.calc_Prot_B1_DM()
        txtProt_B1_DM.Text = Format(objCurrentFeed.Prot_B1_DM, FeedNavFields_FormatString)
        txtProt_B1_DM.ForeColor = GetColor(objCurrentFeed.Prot_B1_DM)
    End Sub
    Private Sub calc_Prot_B2_DM()
        objCurrentFeed.calc_Prot_B2_DM()
        txtProt_B2_DM.Text = Format(objCurrentFeed.Prot_B2_DM, FeedNavFields_FormatString)
        txtProt_B2_DM.ForeColor = GetColor(objCurrentFeed.Prot_B2_DM)
    End Sub
    Private Sub calc_Prot_B3_DM()
        objCurrentFeed.calc_Prot_B3_DM()
        txtProt_B3_DM.Text = Format(objCurrentFeed.Prot_B3_DM, FeedNavFields_FormatString)
        txtProt_B3_DM.ForeColor = GetColor(objCurrentFeed.Prot_B3_DM)
    End Sub
    Private Sub calc_Prot_C_DM()
        objCurrentFeed.calc_Prot_C_DM()
        txtProt_C_DM.Text = Format(objCurrentFeed.Prot_C_DM, FeedNavFields_FormatString)
        txtProt_C_DM.ForeColor = GetColor(objCurrentFeed.Prot_C_DM)
    End Sub
    Private Sub calc_Prot_A_CP()
        objCurrentFeed.calc_Prot_A_CP()
        txtProt_A_CP.Text = Format(objCurrentFeed.Prot_A_CP, FeedNavFields_FormatString)
        txtProt_A_CP.ForeColor = GetColor(objCurrentFeed.Prot_A_CP)
    End Sub
    Private Sub calc_Prot_B1_CP()
        objCurrentFeed.calc_Prot_B1_CP()
        txtProt_B1_CP.Text = Format(objCurrentFeed.Prot_B1_CP, FeedNavFields_FormatString)
        txtProt_B1_CP.ForeColor = GetColor(objCurrentFeed.Prot_B1_CP)
    End Sub
    Private Sub calc_Prot_B2_CP()
        objCurrentFeed.calc_Prot_B2_CP()
        txtProt_B2_CP.Text = Format(objCurrentFeed.Prot_B2_CP, FeedNavFields_FormatString)
        txtProt_B2_CP.ForeColor = GetColor(objCurrentFeed.Prot_B2_CP)
    End Sub
    Private Sub calc_Prot_B3_CP()
        objCurrentFeed.calc_Prot_B3_CP()
        txtProt_B3_CP.Text = Format(objCurrentFeed.Prot_B3_CP, FeedNavFields_FormatString)
        txtProt_B3_CP.ForeColor = GetColor(objCurrentFeed.Prot_B3_CP)
    End Sub
    Private Sub calc_Prot_C_CP()
        objCurrentFeed.calc_Prot_C_CP()
        txtProt_C_CP.Text = Format(objCurrentFeed.Prot_C_CP, FeedNavFields_FormatString)
        txtProt_C_CP.ForeColor = GetColor(objCurrentFeed.Prot_C_CP)
    End Sub

    ''' <summary>
    ''' An accepted EE change triggers the longest recalculation chain in this file, refreshing
    ''' lipid, fatty-acid, CHO, Weiss and TDNRef values in turn.
    ''' </summary>
    Private Sub txtEEDM_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtEEDM.LostFocus
        If ValidPercentage(txtEEDM.Text) = False Then
            Beep()
            txtEEDM.Text = strEEDM 'goto last known good entry
            txtEEDM.Focus()
            txtEEDM.SelectAll()
        Else
            If txtEEDM.Text <> strEEDM Then
                ' Unlike the amino-acid handlers, the Level0_1 copy is set here before the model
                ' is updated and before any recalculation runs.
                txtEEDM_Level0_1.Text = txtEEDM.Text
                ' EE is stored before the chain below, so every calc_ call runs after the new
                ' value is already on objCurrentFeed.
                objCurrentFeed.EE = CDec(Convert.ToDouble(ToPoint(txtEEDM.Text), System.Globalization.CultureInfo.InvariantCulture))
                ' DM-basis lipid values are refreshed first, then the TFA-basis shares starting at
                ' calc_C120TFA, and calc_CHODM, calc_Weiss and calc_TDNRef come last. Keep any new
                ' call inside the matching group so that it still follows the values listed before
                ' it.
                calc_TFADM()
                calc_GlycerolDM()
                calc_PigmentsDM()
                calc_C120DM()
                calc_C140DM()
                calc_C160DM()
                calc_C161DM()
                calc_C180DM()
                calc_C181cDM()
                calc_C181tDM()
                calc_C182DM()
                calc_C183DM()
                calc_OtherDM()
                calc_C120TFA()
                calc_C140TFA()
                calc_C160TFA()
                calc_C161TFA()
                calc_C180TFA()
                calc_C181cTFA()
                calc_C181tTFA()
                calc_C182TFA()
                calc_C183TFA()
                calc_OtherTFA()
                calc_CHODM()
                calc_Weiss()
                calc_TDNRef()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A TFA change leaves EE untouched. It calls calc_TFAEE, the Pigments and Other calculations
    ''' on the DM and EE bases, and then every per-acid TFA calculation down to calc_OtherTFA.
    ''' </summary>
    Private Sub txtTFADM_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtTFADM.LostFocus
        If ValidPercentage(txtTFADM.Text) = False Then
            Beep()
            txtTFADM.Text = strTFADM 'goto last known good entry
            txtTFADM.Focus()
            txtTFADM.SelectAll()
        Else
            If txtTFADM.Text <> strTFADM Then
                objCurrentFeed.TFA_DM = CDec(Convert.ToDouble(ToPoint(txtTFADM.Text), System.Globalization.CultureInfo.InvariantCulture))
                ' Model first, then the EE-basis TFA value, then the values that follow it; the
                ' same store-then-recalculate order holds in each lipid handler.
                calc_TFAEE()
                calc_PigmentsDM()
                calc_OtherDM()
                calc_PigmentsEE()
                calc_OtherEE()
                calc_C120TFA()
                calc_C140TFA()
                calc_C160TFA()
                calc_C161TFA()
                calc_C180TFA()
                calc_C181cTFA()
                calc_C181tTFA()
                calc_C182TFA()
                calc_C183TFA()
                calc_OtherTFA()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A glycerol change refreshes only its own EE value plus the Pigments and Other values; none
    ''' of the per-acid C-value calculations is called here.
    ''' </summary>
    Private Sub txtGlycerolDM_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtGlycerolDM.LostFocus
        If ValidPercentage(txtGlycerolDM.Text) = False Then
            Beep()
            txtGlycerolDM.Text = strGlycerolDM 'goto last known good entry
            txtGlycerolDM.Focus()
            txtGlycerolDM.SelectAll()
        Else
            If txtGlycerolDM.Text <> strGlycerolDM Then
                objCurrentFeed.Glycerol = CDec(Convert.ToDouble(ToPoint(txtGlycerolDM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_GlycerolEE()
                calc_PigmentsDM()
                calc_PigmentsEE()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each single fatty-acid handler refreshes that acid's EE and TFA values, then the Other
    ''' values on the DM, EE and TFA bases. The C140, C160 and C161 handlers below repeat this with
    ''' their own property and calculations.
    ''' </summary>
    Private Sub txtC120DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtC120DM.LostFocus
        If ValidPercentage(txtC120DM.Text) = False Then
            Beep()
            txtC120DM.Text = strC120DM 'goto last known good entry
            txtC120DM.Focus()
            txtC120DM.SelectAll()
        Else
            If txtC120DM.Text <> strC120DM Then
                ' The property name differs from the box name (C12_0_DM for txtC120DM), so pair
                ' them carefully when adding another acid.
                objCurrentFeed.C12_0_DM = CDec(Convert.ToDouble(ToPoint(txtC120DM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_C120EE()
                calc_C120TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If
    End Sub
    Private Sub txtC140DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtC140DM.LostFocus
        If ValidPercentage(txtC140DM.Text) = False Then
            Beep()
            txtC140DM.Text = strC140DM 'goto last known good entry
            txtC140DM.Focus()
            txtC140DM.SelectAll()
        Else
            If txtC140DM.Text <> strC140DM Then
                objCurrentFeed.C14_0_DM = CDec(Convert.ToDouble(ToPoint(txtC140DM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_C140EE()
                calc_C140TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If
    End Sub
    Private Sub txtC160DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtC160DM.LostFocus
        If ValidPercentage(txtC160DM.Text) = False Then
            Beep()
            txtC160DM.Text = strC160DM 'goto last known good entry
            txtC160DM.Focus()
            txtC160DM.SelectAll()
        Else
            If txtC160DM.Text <> strC160DM Then
                objCurrentFeed.C16_0_DM = CDec(Convert.ToDouble(ToPoint(txtC160DM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_C160EE()
                calc_C160TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If
    End Sub
    Private Sub txtC161DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtC161DM.LostFocus
        If ValidPercentage(txtC161DM.Text) = False Then
            Beep()
            txtC161DM.Text = strC161DM 'goto last known good entry
            txtC161DM.Focus()
            txtC161DM.SelectAll()
        Else
            ' When the text is unchanged, nothing is recalculated, so the Other values keep
            ' whatever they held after the last calculation that reached them.
            If txtC161DM.Text <> strC161DM Then
                objCurrentFeed.C16_1_DM = CDec(Convert.ToDouble(ToPoint(txtC161DM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_C161EE()
                calc_C161TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If
    End Sub
End Class
