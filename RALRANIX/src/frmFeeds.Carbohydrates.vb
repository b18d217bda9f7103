' Handles the carbohydrate text boxes of the feed form: it checks typed values, stores them on
' objCurrentFeed and keeps dependent boxes up to date. Each GotFocus handler saves the box's text
' in a matching str field. The paired LostFocus handler then either restores that saved text on
' bad input or, if the text changed, parses it into a property of objCurrentFeed and runs a chain
' of calc_ wrappers. Each wrapper asks objCurrentFeed to recompute one value, writes it back
' formatted and colored, and some wrappers call further wrappers. GotFocus must have run before
' LostFocus, or the fallback and the change test use stale text.
Imports System.Globalization
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region "frmFeeds_Macro"

    ''' <summary>
    ''' Every LostFocus handler here follows this shape: check, fall back on failure, and on a
    ''' changed value store it and recalculate. Only the property written and the wrappers called
    ''' differ between them.
    ''' </summary>
    Private Sub txtOADM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOADM.LostFocus
        ' Rejected text never reaches objCurrentFeed, so the model keeps the last accepted value.
        If Not ValidPercentage(txtOADM.Text) Then
            Beep()
            ' strOADM was set by txtOADM_GotFocus, so the box goes back to the text it held when
            ' the user entered it.
            txtOADM.Text = strOADM
            ' Calling Focus from inside LostFocus returns the caret to the bad box, and SelectAll
            ' lets the next keystroke replace the whole entry.
            txtOADM.Focus()
            txtOADM.SelectAll()
        Else
            ' The change test compares strings, not numbers. If the box held "12.5" on entry and
            ' is left as "12.5", nothing runs. If the user types "12.50", the texts differ, so the
            ' value is stored again and the whole chain runs, even though the number is the same.
            If Not txtOADM.Text = strOADM Then
                objCurrentFeed.OtherOA = CDec(Convert.ToDouble(ToPoint(txtOADM.Text), CultureInfo.InvariantCulture))
                ' The DM value is the input here, so its NFC share is derived from it. SF is
                ' recomputed next, and then the A3 fraction.
                calc_OANFC()
                calc_SFDM()
                calc_CHO_A3_DM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other DM handlers: the entered DM value drives its NFC share, then SF,
    ''' then the A4 fraction.
    ''' </summary>
    Private Sub txtSugarsDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSugarsDM.LostFocus
        If Not ValidPercentage(txtSugarsDM.Text) Then
            Beep()
            txtSugarsDM.Text = strSugarsDM
            txtSugarsDM.Focus()
            txtSugarsDM.SelectAll()
        Else
            If Not txtSugarsDM.Text = strSugarsDM Then
                objCurrentFeed.Sugars = CDec(Convert.ToDouble(ToPoint(txtSugarsDM.Text), CultureInfo.InvariantCulture))
                calc_SugarsNFC()
                calc_SFDM()
                calc_CHO_A4_DM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The entered starch DM drives the starch NFC share, then SF, then the B1 fraction.
    ''' </summary>
    Private Sub txtStarchDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStarchDM.LostFocus
        If Not ValidPercentage(txtStarchDM.Text) Then
            Beep()
            txtStarchDM.Text = strStarchDM
            txtStarchDM.Focus()
            txtStarchDM.SelectAll()
        Else
            If Not txtStarchDM.Text = strStarchDM Then
                objCurrentFeed.Starch = CDec(Convert.ToDouble(ToPoint(txtStarchDM.Text), CultureInfo.InvariantCulture))
                calc_StarchNFC()
                calc_SFDM()
                calc_CHO_B1_DM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The NFC share is the input here and the DM value is derived from it. calc_AcDM itself goes
    ''' on to calc_CHO_A1_DM, so this handler needs no direct call for that fraction.
    ''' </summary>
    Private Sub txtAcNFC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcNFC.LostFocus
        If Not ValidPercentage(txtAcNFC.Text) Then
            Beep()
            txtAcNFC.Text = strAcNFC
            txtAcNFC.Focus()
            txtAcNFC.SelectAll()
        Else
            If Not txtAcNFC.Text = strAcNFC Then
                objCurrentFeed.Acetic_NFC = CDec(Convert.ToDouble(ToPoint(txtAcNFC.Text), CultureInfo.InvariantCulture))
                ' calc_AcDM runs before calc_SFDM, so SF is recomputed after the acetic DM value
                ' has been updated.
                calc_AcDM()
                calc_SFDM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the acetic handler: calc_PropDM refreshes the DM box and then the A1 fraction, and
    ''' SF follows.
    ''' </summary>
    Private Sub txtPropNFC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropNFC.LostFocus
        If Not ValidPercentage(txtPropNFC.Text) Then
            Beep()
            txtPropNFC.Text = strPropNFC
            txtPropNFC.Focus()
            txtPropNFC.SelectAll()
        Else
            If Not txtPropNFC.Text = strPropNFC Then
                objCurrentFeed.Propionic_NFC = CDec(Convert.ToDouble(ToPoint(txtPropNFC.Text), CultureInfo.InvariantCulture))
                calc_PropDM()
                calc_SFDM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the acetic handler: calc_ButDM refreshes the DM box and then the A1 fraction, and SF
    ''' follows.
    ''' </summary>
    Private Sub txtButNFC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtButNFC.LostFocus
        If Not ValidPercentage(txtButNFC.Text) Then
            Beep()
            txtButNFC.Text = strButNFC
            txtButNFC.Focus()
            txtButNFC.SelectAll()
        Else
            If Not txtButNFC.Text = strButNFC Then
                objCurrentFeed.Butyric_NFC = CDec(Convert.ToDouble(ToPoint(txtButNFC.Text), CultureInfo.InvariantCulture))
                calc_ButDM()
                calc_SFDM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' calc_LactDM cascades into the A2 fraction before SF is recomputed.
    ''' </summary>
    Private Sub txtLactNFC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLactNFC.LostFocus
        If Not ValidPercentage(txtLactNFC.Text) Then
            Beep()
            txtLactNFC.Text = strLactNFC
            txtLactNFC.Focus()
            txtLactNFC.SelectAll()
        Else
            If Not txtLactNFC.Text = strLactNFC Then
                objCurrentFeed.Lactic_NFC = CDec(Convert.ToDouble(ToPoint(txtLactNFC.Text), CultureInfo.InvariantCulture))
                calc_LactDM()
                calc_SFDM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' calc_OADM cascades into the A3 fraction before SF is recomputed.
    ''' </summary>
    Private Sub txtOANFC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOANFC.LostFocus
        If Not ValidPercentage(txtOANFC.Text) Then
            Beep()
            txtOANFC.Text = strOANFC
            txtOANFC.Focus()
            txtOANFC.SelectAll()
        Else
            If Not txtOANFC.Text = strOANFC Then
                objCurrentFeed.OtherOA_NFC = CDec(Convert.ToDouble(ToPoint(txtOANFC.Text), CultureInfo.InvariantCulture))
                calc_OADM()
                calc_SFDM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' calc_SugarsDM cascades into the A4 fraction before SF is recomputed.
    ''' </summary>
    Private Sub txtSugarsNFC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSugarsNFC.LostFocus
        If Not ValidPercentage(txtSugarsNFC.Text) Then
            Beep()
            txtSugarsNFC.Text = strSugarsNFC
            txtSugarsNFC.Focus()
            txtSugarsNFC.SelectAll()
        Else
            If Not txtSugarsNFC.Text = strSugarsNFC Then
                objCurrentFeed.Sugars_NFC = CDec(Convert.ToDouble(ToPoint(txtSugarsNFC.Text), CultureInfo.InvariantCulture))
                calc_SugarsDM()
                calc_SFDM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' calc_StarchDM cascades into the B1 fraction before SF is recomputed.
    ''' </summary>
    Private Sub txtStarchNFC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStarchNFC.LostFocus
        If Not ValidPercentage(txtStarchNFC.Text) Then
            Beep()
            txtStarchNFC.Text = strStarchNFC
            txtStarchNFC.Focus()
            txtStarchNFC.SelectAll()
        Else
            If Not txtStarchNFC.Text = strStarchNFC Then
                objCurrentFeed.Starch_NFC = CDec(Convert.ToDouble(ToPoint(txtStarchNFC.Text), CultureInfo.InvariantCulture))
                calc_StarchDM()
                calc_SFDM()
            End If
        End If
    End Sub

    ''' <summary>
    ''' NDF DM feeds the widest chain in the file. The NDF-based shares are recomputed first, then
    ''' NFC and adjusted NDF, then every NFC share from the new NFC, and last SF and the two summary
    ''' values.
    ''' </summary>
    Private Sub txtNDFDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNDFDM.LostFocus
        If Not ValidPercentage(txtNDFDM.Text) Then
            Beep()
            txtNDFDM.Text = strNDFDM
            txtNDFDM.Focus()
            txtNDFDM.SelectAll()
        Else
            If Not txtNDFDM.Text = strNDFDM Then
                ' The raw typed text is copied, not the formatted number, so the level box shows
                ' exactly what the user entered.
                txtNDFDM_Level0_1.Text = txtNDFDM.Text
                objCurrentFeed.NDF = CDec(Convert.ToDouble(ToPoint(txtNDFDM.Text), CultureInfo.InvariantCulture))
                ' These calls run in order and each one reads what the feed object holds at that
                ' point. Moving one ahead of the value it depends on would show results computed
                ' from the old NDF.
                calc_NDFCHO()
                calc_LigninNDF()
                calc_peNDFNDF()
                calc_NFCDM()
                calc_NFCCHO()
                calc_AdjNDFDM()
                calc_AdjNDFCHO()
                ' The NFC share wrappers only recompute and display; none of them calls another
                ' wrapper, so SF is refreshed once below rather than after each one.
                calc_AcNFC()
                calc_PropNFC()
                calc_ButNFC()
                calc_LactNFC()
                calc_OANFC()
                calc_SugarsNFC()
                calc_StarchNFC()
                ' calc_SFDM also refreshes the SF NFC box and the B2 fraction.
                calc_SFDM()
                calc_Weiss()
                calc_TDNRef()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering NDF as a share of CHO runs the reverse direction: the DM value is derived, then the
    ''' two summary values.
    ''' </summary>
    Private Sub txtNDFCHO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNDFCHO.LostFocus
        If Not ValidPercentage(txtNDFCHO.Text) Then
            Beep()
            txtNDFCHO.Text = strNDFCHO
            txtNDFCHO.Focus()
            txtNDFCHO.SelectAll()
        Else
            If Not txtNDFCHO.Text = strNDFCHO Then
                objCurrentFeed.NDF_CHO = CDec(Convert.ToDouble(ToPoint(txtNDFCHO.Text), CultureInfo.InvariantCulture))
                ' Unlike the NDF DM handler, this path does not rerun the NFC or lignin shares.
                calc_NDFDM()
                calc_Weiss()
                calc_TDNRef()
            End If
        End If
    End Sub

    ''' <summary>
    ''' ADF is only stored; no box on this form is recalculated from it here.
    ''' </summary>
    Private Sub txtADFDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtADFDM.LostFocus
        If Not ValidPercentage(txtADFDM.Text) Then
            Beep()
            txtADFDM.Text = strADFDM
            txtADFDM.Focus()
            txtADFDM.SelectAll()
        Else
            If Not txtADFDM.Text = strADFDM Then
                objCurrentFeed.ADF = CDec(Convert.ToDouble(ToPoint(txtADFDM.Text), CultureInfo.InvariantCulture))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lignin DM is mirrored to its level box like NDF DM, then it drives the lignin NDF share, the
    ''' C fraction and the summary values.
    ''' </summary>
    Private Sub txtLigninDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLigninDM.LostFocus
        If Not ValidPercentage(txtLigninDM.Text) Then
            Beep()
            txtLigninDM.Text = strLigninDM
            txtLigninDM.Focus()
            txtLigninDM.SelectAll()
        Else
            If Not txtLigninDM.Text = strLigninDM Then
                ' Copied after validation, so the level box only ever receives accepted text.
                txtLigninDM_Level0_1.Text = txtLigninDM.Text
                objCurrentFeed.Lignin_DM = CDec(Convert.ToDouble(ToPoint(txtLigninDM.Text), CultureInfo.InvariantCulture))
                calc_LigninNDF()
                ' calc_CHO_C_DM is also run by the CHOC_L and CHOC_S handlers, so the C fraction
                ' follows changes to any of these three inputs.
                calc_CHO_C_DM()
                calc_Weiss()
                calc_TDNRef()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The NDF share is the input here, and lignin DM is derived from it before the summary values.
    ''' </summary>
    Private Sub txtLigninNDF_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLigninNDF.LostFocus
        If Not ValidPercentage(txtLigninNDF.Text) Then
            Beep()
            txtLigninNDF.Text = strLigninNDF
            txtLigninNDF.Focus()
            txtLigninNDF.SelectAll()
        Else
            If Not txtLigninNDF.Text = strLigninNDF Then
                objCurrentFeed.Lignin = CDec(Convert.ToDouble(ToPoint(txtLigninNDF.Text), CultureInfo.InvariantCulture))
                calc_LigninDM()
                calc_Weiss()
                calc_TDNRef()
            End If
        End If
    End Sub

    ''' <summary>
    ''' peNDF DM and peNDF NDF each recompute the other. Writing Text inside a wrapper raises no
    ''' focus events, so this never loops back into the other handler.
    ''' </summary>
    Private Sub txtpeNDFDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpeNDFDM.LostFocus
        If Not ValidPercentage(txtpeNDFDM.Text) Then
            Beep()
            txtpeNDFDM.Text = strpeNDFDM
            txtpeNDFDM.Focus()
            txtpeNDFDM.SelectAll()
        Else
            If Not txtpeNDFDM.Text = strpeNDFDM Then
                objCurrentFeed.peNDF_DM = CDec(Convert.ToDouble(ToPoint(txtpeNDFDM.Text), CultureInfo.InvariantCulture))
                calc_peNDFNDF()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverse of the handler above: the NDF share is stored and the DM value is derived.
    ''' </summary>
    Private Sub txtpeNDFNDF_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpeNDFNDF.LostFocus
        If Not ValidPercentage(txtpeNDFNDF.Text) Then
            Beep()
            txtpeNDFNDF.Text = strpeNDFNDF
            txtpeNDFNDF.Focus()
            txtpeNDFNDF.SelectAll()
        Else
            If Not txtpeNDFNDF.Text = strpeNDFNDF Then
                objCurrentFeed.peNDF = CDec(Convert.ToDouble(ToPoint(txtpeNDFNDF.Text), CultureInfo.InvariantCulture))
                calc_peNDFDM()
            End If
        End If
    End Sub

    Private Sub txtGnG1Lambda_R_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1Lambda_R.LostFocus
        ' This field, Kd, N, NDFD, Kp, CHOC_L and CHOC_S are not passed through ValidPercentage.
        ' Their values are not limited to a percentage; they are only checked to be numbers.
        If Not ValidFeedNumber(txtGnG1Lambda_R.Text) Then
            Beep()
            txtGnG1Lambda_R.Text = strGnG1Lambda_R
            txtGnG1Lambda_R.Focus()
            txtGnG1Lambda_R.SelectAll()
        ElseIf Not txtGnG1Lambda_R.Text = strGnG1Lambda_R Then
            ' Changes to Lambda_R, Kd, N, Ke and NDFD, and the Kp box itself, all end in the same
            ' calc_GnG1Kp refresh.
            objCurrentFeed.GnG1Lambda_R = CDec(Convert.ToDouble(ToPoint(txtGnG1Lambda_R.Text), CultureInfo.InvariantCulture))
            calc_GnG1Kp()
        End If
    End Sub

    ''' <summary>
    ''' Flattened into ElseIf but equivalent to the nested If/Else form: bad text falls back, and
    ''' changed valid text is stored.
    ''' </summary>
    Private Sub txtGnG1Kd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1Kd.LostFocus
        If Not ValidFeedNumber(txtGnG1Kd.Text) Then
            Beep()
            txtGnG1Kd.Text = strGnG1kd
            txtGnG1Kd.Focus()
            txtGnG1Kd.SelectAll()
        ElseIf Not txtGnG1Kd.Text = strGnG1kd Then
            objCurrentFeed.GnG1Kd = CDec(Convert.ToDouble(ToPoint(txtGnG1Kd.Text), CultureInfo.InvariantCulture))
            calc_GnG1Kp()
        End If
    End Sub

    ''' <summary>
    ''' Only checked to be a number, as the comment on the Lambda_R handler notes.
    ''' </summary>
    Private Sub txtGnG1N_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1N.LostFocus
        If Not ValidFeedNumber(txtGnG1N.Text) Then
            Beep()
            txtGnG1N.Text = strGnG1N
            txtGnG1N.Focus()
            txtGnG1N.SelectAll()
        ElseIf Not txtGnG1N.Text = strGnG1N Then
            objCurrentFeed.GnG1N = CDec(Convert.ToDouble(ToPoint(txtGnG1N.Text), CultureInfo.InvariantCulture))
            calc_GnG1Kp()
        End If
    End Sub

    ''' <summary>
    ''' Ke is the one GnG1 input held to ValidPercentage, while its neighbours only need to be
    ''' numbers.
    ''' </summary>
    Private Sub txtGnG1Ke_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1Ke.LostFocus
        If Not ValidPercentage(txtGnG1Ke.Text) Then
            Beep()
            txtGnG1Ke.Text = strGnG1Ke
            txtGnG1Ke.Focus()
            txtGnG1Ke.SelectAll()
        Else
            If Not txtGnG1Ke.Text = strGnG1Ke Then
                objCurrentFeed.GnG1Ke = CDec(Convert.ToDouble(ToPoint(txtGnG1Ke.Text), CultureInfo.InvariantCulture))
                calc_GnG1Kp()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The NDFD value is checked only to be a number before calc_GnG1Kp runs.
    ''' </summary>
    Private Sub txtGnG1NDFD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1NDFD.LostFocus
        If Not ValidFeedNumber(txtGnG1NDFD.Text) Then
            Beep()
            txtGnG1NDFD.Text = strGnG1NDFD
            txtGnG1NDFD.Focus()
            txtGnG1NDFD.SelectAll()
        ElseIf Not txtGnG1NDFD.Text = strGnG1NDFD Then
            objCurrentFeed.GnG1NDFD = CDec(Convert.ToDouble(ToPoint(txtGnG1NDFD.Text), CultureInfo.InvariantCulture))
            calc_GnG1Kp()
        End If
    End Sub

    ''' <summary>
    ''' The typed Kp is stored and then calc_GnG1Kp runs. The box ends up showing whatever the feed
    ''' object's recalculation leaves in GnG1Kp, in the form's format, which need not be the typed
    ''' text.
    ''' </summary>
    Private Sub txtGnG1Kp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1Kp.LostFocus
        If Not ValidFeedNumber(txtGnG1Kp.Text) Then
            Beep()
            txtGnG1Kp.Text = strGnG1Kp
            txtGnG1Kp.Focus()
            txtGnG1Kp.SelectAll()
        ElseIf Not txtGnG1Kp.Text = strGnG1Kp Then
            objCurrentFeed.GnG1Kp = CDec(Convert.ToDouble(ToPoint(txtGnG1Kp.Text), CultureInfo.InvariantCulture))
            calc_GnG1Kp()
        End If
    End Sub

    ''' <summary>
    ''' CHOC_L and CHOC_S both feed the C fraction, through the same wrapper the lignin DM handler
    ''' uses.
    ''' </summary>
    Private Sub txtCHOC_L_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCHOC_L.LostFocus
        If Not ValidFeedNumber(txtCHOC_L.Text) Then
            Beep()
            txtCHOC_L.Text = strCHOC_L
            txtCHOC_L.Focus()
            txtCHOC_L.SelectAll()
        ElseIf Not txtCHOC_L.Text = strCHOC_L Then
            objCurrentFeed.CHOC_L = CDec(Convert.ToDouble(ToPoint(txtCHOC_L.Text), CultureInfo.InvariantCulture))
            calc_CHO_C_DM()
        End If
    End Sub

    ''' <summary>
    ''' Same number-only check as CHOC_L, then the C fraction is recomputed.
    ''' </summary>
    Private Sub txtCHOC_S_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCHOC_S.LostFocus
        If Not ValidFeedNumber(txtCHOC_S.Text) Then
            Beep()
            txtCHOC_S.Text = strCHOC_S
            txtCHOC_S.Focus()
            txtCHOC_S.SelectAll()
        ElseIf Not txtCHOC_S.Text = strCHOC_S Then
            objCurrentFeed.CHOC_S = CDec(Convert.ToDouble(ToPoint(txtCHOC_S.Text), CultureInfo.InvariantCulture))
            calc_CHO_C_DM()
        End If
    End Sub

    ''' <summary>
    ''' The parsed value is thrown away; only whether TryReadNumber succeeded matters. No range
    ''' check of its own is applied, so negative numbers and numbers above 100 pass.
    ''' </summary>
    Private Function ValidFeedNumber(ByVal strText As String) As Boolean
        Dim dblValue As Double
        Return TryReadNumber(strText, dblValue)
    End Function

#End Region

#Region "Store oldvalues"

    ''' <summary>
    ''' The saved text serves twice: as the fallback on rejected input and as the baseline for the
    ''' change test. Wrappers that rewrite a box do not update its saved text; it is refreshed the
    ''' next time the box gains focus.
    ''' </summary>
    Private Sub txtAcDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcDM.GotFocus
        strAcDM = txtAcDM.Text
    End Sub

    Private Sub txtPropDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropDM.GotFocus
        strPropDM = txtPropDM.Text
    End Sub

    Private Sub txtButDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtButDM.GotFocus
        strButDM = txtButDM.Text
    End Sub

    Private Sub txtLactDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLactDM.GotFocus
        strLactDM = txtLactDM.Text
    End Sub

    Private Sub txtOADM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOADM.GotFocus
        strOADM = txtOADM.Text
    End Sub

    Private Sub txtSugarsDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSugarsDM.GotFocus
        strSugarsDM = txtSugarsDM.Text
    End Sub

    Private Sub txtStarchDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStarchDM.GotFocus
        strStarchDM = txtStarchDM.Text
    End Sub

    Private Sub txtAcNFC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcNFC.GotFocus
        strAcNFC = txtAcNFC.Text
    End Sub

    Private Sub txtPropNFC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropNFC.GotFocus
        strPropNFC = txtPropNFC.Text
    End Sub

    Private Sub txtButNFC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtButNFC.GotFocus
        strButNFC = txtButNFC.Text
    End Sub

    Private Sub txtLactNFC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLactNFC.GotFocus
        strLactNFC = txtLactNFC.Text
    End Sub

    Private Sub txtOANFC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOANFC.GotFocus
        strOANFC = txtOANFC.Text
    End Sub

    Private Sub txtSugarsNFC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSugarsNFC.GotFocus
        strSugarsNFC = txtSugarsNFC.Text
    End Sub

    Private Sub txtStarchNFC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStarchNFC.GotFocus
        strStarchNFC = txtStarchNFC.Text
    End Sub

    Private Sub txtNDFDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNDFDM.GotFocus
        strNDFDM = txtNDFDM.Text
    End Sub

    Private Sub txtNDFCHO_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNDFCHO.GotFocus
        strNDFCHO = txtNDFCHO.Text
    End Sub

    Private Sub txtADFDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtADFDM.GotFocus
        strADFDM = txtADFDM.Text
    End Sub

    Private Sub txtLigninDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLigninDM.GotFocus
        strLigninDM = txtLigninDM.Text
    End Sub

    Private Sub txtLigninNDF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLigninNDF.GotFocus
        strLigninNDF = txtLigninNDF.Text
    End Sub

    Private Sub txtpeNDFDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpeNDFDM.GotFocus
        strpeNDFDM = txtpeNDFDM.Text
    End Sub

    Private Sub txtpeNDFNDF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpeNDFNDF.GotFocus
        strpeNDFNDF = txtpeNDFNDF.Text
    End Sub

    Private Sub txtGnG1Lambda_R_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1Lambda_R.GotFocus
        strGnG1Lambda_R = txtGnG1Lambda_R.Text
    End Sub

    Private Sub txtGnG1kd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1Kd.GotFocus
        strGnG1kd = txtGnG1Kd.Text
    End Sub

    Private Sub txtGnG1N_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1N.GotFocus
        strGnG1N = txtGnG1N.Text
    End Sub

    Private Sub txtCHOC_L_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCHOC_L.GotFocus
        strCHOC_L = txtCHOC_L.Text
    End Sub

    Private Sub txtCHOC_S_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCHOC_S.GotFocus
        strCHOC_S = txtCHOC_S.Text
    End Sub

    Private Sub txtGnG1NDFD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1NDFD.GotFocus
        strGnG1NDFD = txtGnG1NDFD.Text
    End Sub

    Private Sub txtGnG1Kp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1Kp.GotFocus
        strGnG1Kp = txtGnG1Kp.Text
    End Sub

    Private Sub txtGnG1Ke_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGnG1Ke.GotFocus
        strGnG1Ke = txtGnG1Ke.Text
    End Sub

#End Region

#Region "NFC Checkboxes"

    ''' <summary>
    ''' Toggling reruns NFC DM and adjusted NDF DM. Nothing else in this handler refreshes the NFC
    ''' shares.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        calc_NFCDM()
        calc_AdjNDFDM()
    End Sub

    ''' <summary>
    ''' calc_CHODM runs first and is the only call here that passes the checkbox state, as the
    ''' argument it gives the feed object. It also refreshes NFC DM and SF, so the share wrappers
    ''' that follow run after those updates.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        calc_CHODM()
        calc_AcNFC()
        calc_PropNFC()
        calc_ButNFC()
        calc_LactNFC()
        calc_OANFC()
        calc_SugarsNFC()
        calc_StarchNFC()
    End Sub

#End Region

#Region "Perform calculations"

    ''' <summary>
    ''' Every calc_ wrapper in this region has this shape. It calls the feed object's method of the
    ''' same name, reads the resulting property back, formats it with FeedNavFields_FormatString,
    ''' and sets the fore color from GetColor on the value converted to Double.
    ''' </summary>
    Private Sub calc_GnG1Kp()
        objCurrentFeed.calc_GnG1Kp()
        With txtGnG1Kp
            ' Setting Text here raises no LostFocus, so a recalculated box never re-enters its own
            ' handler or overwrites the model with its displayed text.
            .Text = Format(objCurrentFeed.GnG1Kp, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.GnG1Kp))
        End With
    End Sub

    ''' <summary>
    ''' Total CHO is refreshed first, and the NDF and NFC values that depend on it come after.
    ''' calc_SFDM is last so SF sees the new NFC DM.
    ''' </summary>
    Private Sub calc_CHODM()
        objCurrentFeed.calc_CHODM(CheckBox2.Checked)
        With txtCHOTot
            .Text = Format(objCurrentFeed.CHO_DM, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.CHO_DM))
        End With
        calc_NDFCHO()
        calc_AdjNDFCHO()
        calc_NFCDM()
        calc_SFDM()
    End Sub

    ''' <summary>
    ''' Acetic, propionic and butyric DM all end in calc_CHO_A1_DM, so the A1 fraction follows a
    ''' change in any of the three.
    ''' </summary>
    Private Sub calc_AcDM()
        objCurrentFeed.calc_AcDM()
        With txtAcDM
            .Text = Format(objCurrentFeed.Acetic, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Acetic))
        End With
        calc_CHO_A1_DM()
    End Sub

    Private Sub calc_PropDM()
        objCurrentFeed.calc_PropDM()
        With txtPropDM
            .Text = Format(objCurrentFeed.Propionic, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Propionic))
        End With
        calc_CHO_A1_DM()
    End Sub

    Private Sub calc_ButDM()
        objCurrentFeed.calc_ButDM()
        With txtButDM
            .Text = Format(objCurrentFeed.Butyric, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Butyric))
        End With
        calc_CHO_A1_DM()
    End Sub

    ''' <summary>
    ''' Lactic DM alone feeds the A2 fraction here.
    ''' </summary>
    Private Sub calc_LactDM()
        objCurrentFeed.calc_LactDM()
        With txtLactDM
            .Text = Format(objCurrentFeed.Lactic, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Lactic))
        End With
        calc_CHO_A2_DM()
    End Sub

    ''' <summary>
    ''' Called from txtOANFC_LostFocus; it refreshes the DM box and then the A3 fraction.
    ''' </summary>
    Private Sub calc_OADM()
        objCurrentFeed.calc_OADM()
        With txtOADM
            .Text = Format(objCurrentFeed.OtherOA, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.OtherOA))
        End With
        calc_CHO_A3_DM()
    End Sub

    ''' <summary>
    ''' Called from txtSugarsNFC_LostFocus; it refreshes the DM box and then the A4 fraction.
    ''' </summary>
    Private Sub calc_SugarsDM()
        objCurrentFeed.calc_SugarsDM()
        With txtSugarsDM
            .Text = Format(objCurrentFeed.Sugars, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Sugars))
        End With
        calc_CHO_A4_DM()
    End Sub

    ''' <summary>
    ''' Called from txtStarchNFC_LostFocus; it refreshes the DM box and then the B1 fraction.
    ''' </summary>
    Private Sub calc_StarchDM()
        objCurrentFeed.calc_StarchDM()
        With txtStarchDM
            .Text = Format(objCurrentFeed.Starch, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Starch))
        End With
        calc_CHO_B1_DM()
    End Sub

    ''' <summary>
    ''' Most LostFocus handlers that change a carbohydrate component call this after their specific
    ''' update, so SF is computed from the new component.
    ''' </summary>
    Private Sub calc_SFDM()
        objCurrentFeed.calc_SFDM()
        With txtSFDM
            .Text = Format(objCurrentFeed.SF, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.SF))
        End With
        ' The SF NFC share and the B2 fraction are refreshed only through this wrapper, after SF
        ' itself.
        calc_SFNFC()
        calc_CHO_B2_DM()
    End Sub

    ''' <summary>
    ''' The NFC share wrappers end after display and trigger no further recalculation. Callers that
    ''' need SF refreshed call calc_SFDM themselves.
    ''' </summary>
    Private Sub calc_AcNFC()
        objCurrentFeed.calc_AcNFC()
        With txtAcNFC
            .Text = Format(objCurrentFeed.Acetic_NFC, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Acetic_NFC))
        End With
    End Sub

    Private Sub calc_PropNFC()
        objCurrentFeed.calc_PropNFC()
        With txtPropNFC
            .Text = Format(objCurrentFeed.Propionic_NFC, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Propionic_NFC))
        End With
    End Sub

    Private Sub calc_ButNFC()
        objCurrentFeed.calc_ButNFC()
        With txtButNFC
            .Text = Format(objCurrentFeed.Butyric_NFC, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Butyric_NFC))
        End With
    End Sub

    Private Sub calc_LactNFC()
        objCurrentFeed.calc_LactNFC()
        With txtLactNFC
            .Text = Format(objCurrentFeed.Lactic_NFC, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.Lactic_NFC))
        End With
    End Sub

    ''' <summary>
    ''' Used by both txtOADM_LostFocus and the NDF and checkbox chains to redisplay the other
    ''' organic acids' NFC share.
    ''' </summary>
    Private Sub calc_OANFC()
        objCurrentFeed.calc_OANFC()
        With txtOANFC
            .Text = Format(objCurrentFeed.OtherOA_NFC, FeedNavFields_FormatString)
            .ForeColor = GetColor(CDbl(objCurrentFeed.OtherOA_NFC))
        End With
    End Sub

#End Region

End Class
