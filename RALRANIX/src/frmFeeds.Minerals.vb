Option Strict Off
Option Explicit On

Imports System.Globalization
Imports RALRANIX.ClassDefinitions

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each mineral has two boxes: a dry-matter box and an ash-share box. GotFocus saves a box's
    ''' text, and LostFocus validates it, writes it to objCurrentFeed, then recalculates the partner
    ''' box. Both events must stay wired for every box, because LostFocus restores and compares
    ''' against the text saved on GotFocus.
    ''' </summary>
    Private Sub txtCaDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCaDM.LostFocus

        ' Macro minerals on a dry-matter basis are checked with ValidPercentage.
        If Not ValidPercentage(txtCaDM.Text) Then
            ' Rejection is signalled by Beep alone; the handler shows no message, so the user
            ' learns of the error only from the sound and from the old text coming back.
            Beep()
            ' The text is restored before Focus is called because Focus raises GotFocus again,
            ' which takes a new snapshot of the box. In this order the snapshot stays the last
            ' accepted text instead of the rejected entry.
            txtCaDM.Text = strCaDM
            txtCaDM.Focus()
            ' The user is sent back to the box with the restored value fully selected, ready to
            ' retype.
            txtCaDM.SelectAll()
            ' Leaving here skips both the model write and the partner recalculation, so
            ' objCurrentFeed.Ca and the ash-share box keep the values they had before the rejected
            ' entry.
            Exit Sub
        End If

        ' The check compares text, not numbers. Leaving a box without editing it writes nothing,
        ' so the model keeps its full value instead of the formatted text on screen, and the
        ' partner box is not recomputed. Any change to the text counts as an edit, even "0.5" to
        ' "0.50", and triggers the write and the recalculation.
        If txtCaDM.Text <> strCaDM Then

            objCurrentFeed.Ca = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtCaDM.Text), CultureInfo.InvariantCulture))

            ' The ash-share value is derived from the new dry-matter value, so the model has to be
            ' updated before this call.
            calc_CaAsh()

        End If

    End Sub

    ''' <summary>
    ''' The P pair follows the same steps as the Ca pair above: validate with ValidPercentage,
    ''' restore and refocus on failure, and on an edited text write objCurrentFeed.P and refresh the
    ''' ash-share side through calc_PAsh.
    ''' </summary>
    Private Sub txtPDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPDM.LostFocus
        If Not ValidPercentage(txtPDM.Text) Then
            Beep()
            txtPDM.Text = strPDM
            txtPDM.Focus()
            txtPDM.SelectAll()
            Exit Sub
        End If

        ' strPDM is the text captured by txtPDM_GotFocus, so this test is true only when the user
        ' typed something different from what the box showed on entry.
        If txtPDM.Text <> strPDM Then

            objCurrentFeed.P = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtPDM.Text), CultureInfo.InvariantCulture))

            ' calc_PAsh runs only inside the edit branch, so tabbing through the box without
            ' typing leaves the P ash-share box untouched.
            calc_PAsh()

        End If

    End Sub

    ''' <summary>
    ''' Same sequence for the Mg pair; if this handler is copied for a new pair, the box, its
    ''' snapshot field, the model property and the calc method must all be renamed together, or one
    ''' pair will read another's snapshot.
    ''' </summary>
    Private Sub txtMgDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMgDM.LostFocus

        If Not ValidPercentage(txtMgDM.Text) Then
            Beep()
            txtMgDM.Text = strMgDM
            txtMgDM.Focus()
            txtMgDM.SelectAll()
            Exit Sub
        End If

        If txtMgDM.Text <> strMgDM Then

            ' Each dry-matter handler writes exactly one model property and calls exactly one calc
            ' method, so a change in one pair never touches the boxes of another pair.
            objCurrentFeed.Mg = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtMgDM.Text), CultureInfo.InvariantCulture))

            calc_MgAsh()

        End If

    End Sub

    ''' <summary>
    ''' Same sequence for the K pair; its snapshot strKDM is filled by the handler named
    ''' txtKdM_GotFocus further down.
    ''' </summary>
    Private Sub txtKDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKDM.LostFocus

        If Not ValidPercentage(txtKDM.Text) Then
            Beep()
            txtKDM.Text = strKDM
            txtKDM.Focus()
            txtKDM.SelectAll()
            Exit Sub
        End If

        If txtKDM.Text <> strKDM Then

            objCurrentFeed.K = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtKDM.Text), CultureInfo.InvariantCulture))

            calc_KAsh()

        End If

    End Sub

    ''' <summary>
    ''' Same sequence for the S pair, still checked as a percentage of dry matter.
    ''' </summary>
    Private Sub txtSDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSDM.LostFocus

        If Not ValidPercentage(txtSDM.Text) Then
            Beep()
            txtSDM.Text = strSDM
            txtSDM.Focus()
            txtSDM.SelectAll()
            Exit Sub
        End If

        If txtSDM.Text <> strSDM Then

            objCurrentFeed.S = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtSDM.Text), CultureInfo.InvariantCulture))

            calc_SAsh()

        End If

    End Sub

    ''' <summary>
    ''' Same sequence for the Cl pair.
    ''' </summary>
    Private Sub txtClDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClDM.LostFocus

        If Not ValidPercentage(txtClDM.Text) Then
            Beep()
            txtClDM.Text = strClDM
            txtClDM.Focus()
            txtClDM.SelectAll()
            Exit Sub
        End If

        If txtClDM.Text <> strClDM Then

            objCurrentFeed.Cl = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtClDM.Text), CultureInfo.InvariantCulture))

            calc_ClAsh()

        End If

    End Sub

    ''' <summary>
    ''' Na is the last dry-matter box in this file checked with ValidPercentage; the boxes from Fe
    ''' onward switch to ValidPPM.
    ''' </summary>
    Private Sub txtNaDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaDM.LostFocus

        If Not ValidPercentage(txtNaDM.Text) Then
            Beep()
            txtNaDM.Text = strNaDM
            txtNaDM.Focus()
            txtNaDM.SelectAll()
            Exit Sub
        End If

        If txtNaDM.Text <> strNaDM Then

            objCurrentFeed.Na = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtNaDM.Text), CultureInfo.InvariantCulture))

            calc_NaAsh()

        End If

    End Sub

    Private Sub txtFeDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFeDM.LostFocus

        ' Trace minerals on a dry-matter basis are checked with ValidPPM rather than
        ' ValidPercentage.
        If Not ValidPPM(txtFeDM.Text) Then
            Beep()
            txtFeDM.Text = strFeDM
            txtFeDM.Focus()
            txtFeDM.SelectAll()
            Exit Sub
        End If

        If txtFeDM.Text <> strFeDM Then

            ' No scaling is applied between the ppm entry and the model: objCurrentFeed.Fe
            ' receives the number as it was parsed from the box, so 80 in the box stores 80.
            objCurrentFeed.Fe = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtFeDM.Text), CultureInfo.InvariantCulture))

            calc_FeAsh()

        End If

    End Sub

    ''' <summary>
    ''' Same ppm-based sequence for the Zn pair.
    ''' </summary>
    Private Sub txtZnDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZnDM.LostFocus

        If Not ValidPPM(txtZnDM.Text) Then
            Beep()
            txtZnDM.Text = strZnDM
            txtZnDM.Focus()
            txtZnDM.SelectAll()
            Exit Sub
        End If

        If txtZnDM.Text <> strZnDM Then

            objCurrentFeed.Zn = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtZnDM.Text), CultureInfo.InvariantCulture))

            calc_ZnAsh()

        End If

    End Sub

    Private Sub txtCuDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuDM.LostFocus

        If Not ValidPPM(txtCuDM.Text) Then
            Beep()
            txtCuDM.Text = strCuDM
            txtCuDM.Focus()
            txtCuDM.SelectAll()
            Exit Sub
        End If

        If txtCuDM.Text <> strCuDM Then

            objCurrentFeed.Cu = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtCuDM.Text), CultureInfo.InvariantCulture))

            calc_CuAsh()

        End If

    End Sub

    ''' <summary>
    ''' Same ppm-based sequence for the Mn pair.
    ''' </summary>
    Private Sub txtMnDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMnDM.LostFocus

        If Not ValidPPM(txtMnDM.Text) Then
            Beep()
            txtMnDM.Text = strMnDM
            txtMnDM.Focus()
            txtMnDM.SelectAll()
            Exit Sub
        End If

        If txtMnDM.Text <> strMnDM Then

            objCurrentFeed.Mn = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtMnDM.Text), CultureInfo.InvariantCulture))

            calc_MnAsh()

        End If

    End Sub

    Private Sub txtSeDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeDM.LostFocus

        If Not ValidPPM(txtSeDM.Text) Then
            Beep()
            txtSeDM.Text = strSeDM
            txtSeDM.Focus()
            txtSeDM.SelectAll()
            Exit Sub
        End If

        If txtSeDM.Text <> strSeDM Then

            objCurrentFeed.Se = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtSeDM.Text), CultureInfo.InvariantCulture))

            calc_SeAsh()

        End If

    End Sub

    Private Sub txtCoDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoDM.LostFocus

        If Not ValidPPM(txtCoDM.Text) Then
            Beep()
            txtCoDM.Text = strCoDM
            txtCoDM.Focus()
            txtCoDM.SelectAll()
            Exit Sub
        End If

        If txtCoDM.Text <> strCoDM Then

            objCurrentFeed.Co = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtCoDM.Text), CultureInfo.InvariantCulture))

            calc_CoAsh()

        End If

    End Sub

    Private Sub txtIDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIDM.LostFocus

        If Not ValidPPM(txtIDM.Text) Then
            Beep()
            txtIDM.Text = strIDM
            txtIDM.Focus()
            txtIDM.SelectAll()
            Exit Sub
        End If

        If txtIDM.Text <> strIDM Then

            objCurrentFeed.I = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtIDM.Text), CultureInfo.InvariantCulture))

            calc_IAsh()

        End If

    End Sub

    ''' <summary>
    ''' Cr closes the dry-matter group; the ash-share handlers below follow the same mineral order,
    ''' Ca through Cr.
    ''' </summary>
    Private Sub txtCrDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCrDM.LostFocus

        If Not ValidPPM(txtCrDM.Text) Then
            Beep()
            txtCrDM.Text = strCrDM
            txtCrDM.Focus()
            txtCrDM.SelectAll()
            Exit Sub
        End If

        If txtCrDM.Text <> strCrDM Then

            objCurrentFeed.Cr = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtCrDM.Text), CultureInfo.InvariantCulture))

            calc_CrAsh()

        End If

    End Sub

    Private Sub txtCaAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCaAsh.LostFocus

        ' Every ash-share box is checked with ValidPercentage, including those of trace minerals
        ' whose dry-matter boxes use ValidPPM.
        If Not ValidPercentage(txtCaAsh.Text) Then
            Beep()
            txtCaAsh.Text = strCaAsh
            txtCaAsh.Focus()
            txtCaAsh.SelectAll()
            Exit Sub
        End If

        If txtCaAsh.Text <> strCaAsh Then

            ' Ca_Ash is parsed the same way as the dry-matter value, and it is the ash-side
            ' snapshot strCaAsh, not strCaDM, that decides whether an edit took place.
            objCurrentFeed.Ca_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtCaAsh.Text), CultureInfo.InvariantCulture))

            ' The direction is reversed here: the share of ash was entered, and the dry-matter
            ' value is recalculated from it.
            calc_CaDM()

        End If

    End Sub

    ''' <summary>
    ''' Same sequence for the P ash share, in the reverse direction: the ash value is stored and the
    ''' dry-matter side is recalculated.
    ''' </summary>
    Private Sub txtPAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAsh.LostFocus

        If Not ValidPercentage(txtPAsh.Text) Then
            Beep()
            txtPAsh.Text = strPAsh
            txtPAsh.Focus()
            txtPAsh.SelectAll()
            Exit Sub
        End If

        If txtPAsh.Text <> strPAsh Then

            objCurrentFeed.P_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtPAsh.Text), CultureInfo.InvariantCulture))

            ' calc_PDM is reached only after P_Ash has been stored and only when the ash text
            ' changed, so leaving the box unedited never rewrites the P dry-matter box.
            calc_PDM()

        End If

    End Sub

    Private Sub txtMgAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMgAsh.LostFocus

        If Not ValidPercentage(txtMgAsh.Text) Then
            Beep()
            txtMgAsh.Text = strMgAsh
            txtMgAsh.Focus()
            txtMgAsh.SelectAll()
            Exit Sub
        End If

        If txtMgAsh.Text <> strMgAsh Then

            objCurrentFeed.Mg_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtMgAsh.Text), CultureInfo.InvariantCulture))

            calc_MgDM()

        End If

    End Sub

    Private Sub txtKAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKAsh.LostFocus

        If Not ValidPercentage(txtKAsh.Text) Then
            Beep()
            txtKAsh.Text = strKAsh
            txtKAsh.Focus()
            txtKAsh.SelectAll()
            Exit Sub
        End If

        If txtKAsh.Text <> strKAsh Then

            objCurrentFeed.K_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtKAsh.Text), CultureInfo.InvariantCulture))

            calc_KDM()

        End If

    End Sub

    Private Sub txtSAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSAsh.LostFocus

        If Not ValidPercentage(txtSAsh.Text) Then
            Beep()
            txtSAsh.Text = strSAsh
            txtSAsh.Focus()
            txtSAsh.SelectAll()
            Exit Sub
        End If

        If txtSAsh.Text <> strSAsh Then

            objCurrentFeed.S_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtSAsh.Text), CultureInfo.InvariantCulture))

            calc_SDM()

        End If

    End Sub

    Private Sub txtClAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClAsh.LostFocus

        If Not ValidPercentage(txtClAsh.Text) Then
            Beep()
            txtClAsh.Text = strClAsh
            txtClAsh.Focus()
            txtClAsh.SelectAll()
            Exit Sub
        End If

        If txtClAsh.Text <> strClAsh Then

            objCurrentFeed.Cl_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtClAsh.Text), CultureInfo.InvariantCulture))

            calc_ClDM()

        End If

    End Sub

    Private Sub txtNaAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaAsh.LostFocus

        If Not ValidPercentage(txtNaAsh.Text) Then
            Beep()
            txtNaAsh.Text = strNaAsh
            txtNaAsh.Focus()
            txtNaAsh.SelectAll()
            Exit Sub
        End If

        If txtNaAsh.Text <> strNaAsh Then

            objCurrentFeed.Na_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtNaAsh.Text), CultureInfo.InvariantCulture))

            calc_NaDM()

        End If

    End Sub

    ''' <summary>
    ''' The Fe ash share passes ValidPercentage while its dry-matter partner passes ValidPPM, so the
    ''' two boxes of one pair are checked by different validators.
    ''' </summary>
    Private Sub txtFeAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFeAsh.LostFocus

        If Not ValidPercentage(txtFeAsh.Text) Then
            Beep()
            txtFeAsh.Text = strFeAsh
            txtFeAsh.Focus()
            txtFeAsh.SelectAll()
            Exit Sub
        End If

        If txtFeAsh.Text <> strFeAsh Then

            objCurrentFeed.Fe_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtFeAsh.Text), CultureInfo.InvariantCulture))

            calc_FeDM()

        End If

    End Sub

    Private Sub txtZnAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZnAsh.LostFocus

        If Not ValidPercentage(txtZnAsh.Text) Then
            Beep()
            txtZnAsh.Text = strZnAsh
            txtZnAsh.Focus()
            txtZnAsh.SelectAll()
            Exit Sub
        End If

        If txtZnAsh.Text <> strZnAsh Then

            ' Same sequence for the Zn ash share; the value written to Zn_Ash is then used by
            ' calc_ZnDM.
            objCurrentFeed.Zn_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtZnAsh.Text), CultureInfo.InvariantCulture))

            calc_ZnDM()

        End If

    End Sub

    Private Sub txtCuAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuAsh.LostFocus

        If Not ValidPercentage(txtCuAsh.Text) Then
            Beep()
            txtCuAsh.Text = strCuAsh
            txtCuAsh.Focus()
            txtCuAsh.SelectAll()
            Exit Sub
        End If

        If txtCuAsh.Text <> strCuAsh Then

            objCurrentFeed.Cu_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtCuAsh.Text), CultureInfo.InvariantCulture))

            calc_CuDM()

        End If

    End Sub

    Private Sub txtMnAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMnAsh.LostFocus

        If Not ValidPercentage(txtMnAsh.Text) Then
            Beep()
            txtMnAsh.Text = strMnAsh
            txtMnAsh.Focus()
            txtMnAsh.SelectAll()
            Exit Sub
        End If

        If txtMnAsh.Text <> strMnAsh Then

            objCurrentFeed.Mn_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtMnAsh.Text), CultureInfo.InvariantCulture))

            ' Same sequence for the Mn ash share.
            calc_MnDM()

        End If

    End Sub

    Private Sub txtSeAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeAsh.LostFocus

        If Not ValidPercentage(txtSeAsh.Text) Then
            Beep()
            txtSeAsh.Text = strSeAsh
            txtSeAsh.Focus()
            txtSeAsh.SelectAll()
            Exit Sub
        End If

        If txtSeAsh.Text <> strSeAsh Then

            objCurrentFeed.Se_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtSeAsh.Text), CultureInfo.InvariantCulture))

            calc_SeDM()

        End If

    End Sub

    Private Sub txtCoAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoAsh.LostFocus

        If Not ValidPercentage(txtCoAsh.Text) Then
            Beep()
            txtCoAsh.Text = strCoAsh
            txtCoAsh.Focus()
            txtCoAsh.SelectAll()
            Exit Sub
        End If

        If txtCoAsh.Text <> strCoAsh Then

            objCurrentFeed.Co_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtCoAsh.Text), CultureInfo.InvariantCulture))

            ' Same sequence for the Co ash share.
            calc_CoDM()

        End If

    End Sub

    Private Sub txtIAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIAsh.LostFocus

        If Not ValidPercentage(txtIAsh.Text) Then
            Beep()
            txtIAsh.Text = strIAsh
            txtIAsh.Focus()
            txtIAsh.SelectAll()
            Exit Sub
        End If

        If txtIAsh.Text <> strIAsh Then

            objCurrentFeed.I_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtIAsh.Text), CultureInfo.InvariantCulture))

            calc_IDM()

        End If

    End Sub

    Private Sub txtCrAsh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCrAsh.LostFocus

        If Not ValidPercentage(txtCrAsh.Text) Then
            Beep()
            txtCrAsh.Text = strCrAsh
            txtCrAsh.Focus()
            txtCrAsh.SelectAll()
            Exit Sub
        End If

        If txtCrAsh.Text <> strCrAsh Then

            objCurrentFeed.Cr_Ash = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtCrAsh.Text), CultureInfo.InvariantCulture))

            ' As in every ash handler here, the dry-matter recalculation comes after the model
            ' write, so it sees the newly entered Cr_Ash.
            calc_CrDM()

        End If

    End Sub

    Private Sub txtAshID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAshID.LostFocus

        ' Ash_ID is validated and stored like the mineral values, but no partner box is
        ' recalculated from it.
        If Not ValidPercentage(txtAshID.Text) Then
            Beep()
            txtAshID.Text = strAshID
            txtAshID.Focus()
            txtAshID.SelectAll()
            Exit Sub
        End If

        If txtAshID.Text <> strAshID Then

            ' Because no calc method follows, a changed Ash_ID updates the model and no other box
            ' on the form is redrawn.
            objCurrentFeed.Ash_ID = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtAshID.Text), CultureInfo.InvariantCulture))

        End If

    End Sub

    Private Sub txtVitA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVitA.LostFocus

        Dim dblValue As Double

        ' Vitamin values are only checked for being a number; no percentage or ppm check applies.
        ' With NumberStyles.Float and AllowThousands under the invariant culture, "12,000" reads
        ' as 12000 and "1.5e3" as 1500.
        If Not Double.TryParse(CommonHelper.ToPoint(txtVitA.Text), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, dblValue) Then
            Beep()
            txtVitA.Text = strVitA
            txtVitA.Focus()
            txtVitA.SelectAll()
            Exit Sub
        End If

        If txtVitA.Text <> strVitA Then

            ' Vitamin values have no partner box, so an edit updates only the model and triggers
            ' no recalculation.
            objCurrentFeed.VitA = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtVitA.Text), CultureInfo.InvariantCulture))

        End If

    End Sub

    Private Sub txtVitD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVitD.LostFocus

        Dim dblValue As Double

        ' NumberStyles.Float allows a leading sign, so this check on its own accepts a negative
        ' entry such as -5 and stores it.
        If Not Double.TryParse(CommonHelper.ToPoint(txtVitD.Text), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, dblValue) Then
            Beep()
            txtVitD.Text = strVitD
            txtVitD.Focus()
            txtVitD.SelectAll()
            Exit Sub
        End If

        If txtVitD.Text <> strVitD Then

            objCurrentFeed.VitD = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtVitD.Text), CultureInfo.InvariantCulture))

        End If

    End Sub

    Private Sub txtVitE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVitE.LostFocus

        Dim dblValue As Double

        ' NumberStyles.Float also allows leading and trailing white space, so " 250 " passes.
        ' Because it differs as text from "250", leaving the box with that entry still counts as
        ' an edit and is written.
        If Not Double.TryParse(CommonHelper.ToPoint(txtVitE.Text), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, dblValue) Then
            Beep()
            txtVitE.Text = strVitE
            txtVitE.Focus()
            txtVitE.SelectAll()
            Exit Sub
        End If

        If txtVitE.Text <> strVitE Then

            objCurrentFeed.VitE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtVitE.Text), CultureInfo.InvariantCulture))

        End If

    End Sub

    Private Sub txtAshDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAshDM.GotFocus

        ' The snapshot holds the ash dry-matter text exactly as shown at the moment focus arrived.
        strAshDM = txtAshDM.Text

    End Sub

    ''' <summary>
    ''' This snapshot is what LostFocus restores on invalid input and compares against to detect an
    ''' edit.
    ''' </summary>
    Private Sub txtCaDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCaDM.GotFocus

        strCaDM = txtCaDM.Text

    End Sub

    Private Sub txtPDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPDM.GotFocus

        strPDM = txtPDM.Text

    End Sub

    Private Sub txtMgDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMgDM.GotFocus

        strMgDM = txtMgDM.Text

    End Sub

    ''' <summary>
    ''' VB names are case-insensitive and the Handles clause does the wiring, so this handler serves
    ''' txtKDM despite the lowercase d in its name.
    ''' </summary>
    Private Sub txtKdM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKDM.GotFocus

        strKDM = txtKDM.Text

    End Sub

    Private Sub txtSDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSDM.GotFocus

        strSDM = txtSDM.Text

    End Sub

    Private Sub txtClDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClDM.GotFocus

        strClDM = txtClDM.Text

    End Sub

    Private Sub txtNaDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaDM.GotFocus

        strNaDM = txtNaDM.Text

    End Sub

    Private Sub txtFeDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFeDM.GotFocus

        ' Trace-mineral snapshots work the same way; the ppm check in the matching LostFocus
        ' handler restores this text when it rejects an entry.
        strFeDM = txtFeDM.Text

    End Sub

    Private Sub txtZnDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZnDM.GotFocus

        strZnDM = txtZnDM.Text

    End Sub

    Private Sub txtCuDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuDM.GotFocus

        strCuDM = txtCuDM.Text

    End Sub

    Private Sub txtMnDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMnDM.GotFocus

        strMnDM = txtMnDM.Text

    End Sub

    Private Sub txtSeDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeDM.GotFocus

        strSeDM = txtSeDM.Text

    End Sub

    Private Sub txtCoDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoDM.GotFocus

        strCoDM = txtCoDM.Text

    End Sub

    Private Sub txtIDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIDM.GotFocus

        strIDM = txtIDM.Text

    End Sub

    Private Sub txtCrDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCrDM.GotFocus

        strCrDM = txtCrDM.Text

    End Sub

    Private Sub txtCaAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCaAsh.GotFocus

        ' The ash-side snapshot is separate from strCaDM, so a recalculation of one box never
        ' disturbs the restore or compare logic of its partner.
        strCaAsh = txtCaAsh.Text

    End Sub

    Private Sub txtPAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAsh.GotFocus

        strPAsh = txtPAsh.Text

    End Sub

    Private Sub txtMgAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMgAsh.GotFocus

        strMgAsh = txtMgAsh.Text

    End Sub

    Private Sub txtKAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKAsh.GotFocus

        strKAsh = txtKAsh.Text

    End Sub

    Private Sub txtSAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSAsh.GotFocus

        strSAsh = txtSAsh.Text

    End Sub

    Private Sub txtClAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClAsh.GotFocus

        strClAsh = txtClAsh.Text

    End Sub

    Private Sub txtNaAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaAsh.GotFocus

        strNaAsh = txtNaAsh.Text

    End Sub

    Private Sub txtFeAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFeAsh.GotFocus

        strFeAsh = txtFeAsh.Text

    End Sub

    Private Sub txtZnAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZnAsh.GotFocus

        strZnAsh = txtZnAsh.Text

    End Sub

    Private Sub txtCuAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuAsh.GotFocus

        strCuAsh = txtCuAsh.Text

    End Sub

    Private Sub txtMnAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMnAsh.GotFocus

        strMnAsh = txtMnAsh.Text

    End Sub

    Private Sub txtSeAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeAsh.GotFocus

        strSeAsh = txtSeAsh.Text

    End Sub

    Private Sub txtCoAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoAsh.GotFocus

        strCoAsh = txtCoAsh.Text

    End Sub

    Private Sub txtIAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIAsh.GotFocus

        strIAsh = txtIAsh.Text

    End Sub

    Private Sub txtCrAsh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCrAsh.GotFocus

        strCrAsh = txtCrAsh.Text

    End Sub

    Private Sub txtAshID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAshID.GotFocus

        ' strAshID lets txtAshID_LostFocus restore the last accepted text and skip the write when
        ' nothing was typed.
        strAshID = txtAshID.Text

    End Sub

    Private Sub txtVitA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVitA.GotFocus
        ' Vitamin snapshots feed the same restore-and-compare logic, although their LostFocus
        ' handlers check with Double.TryParse instead of a validator.
        strVitA = txtVitA.Text

    End Sub

    Private Sub txtVitD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVitD.GotFocus

        strVitD = txtVitD.Text

    End Sub

    Private Sub txtVitE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVitE.GotFocus

        strVitE = txtVitE.Text

    End Sub

    ''' <summary>
    ''' The model recomputes Ca on a dry-matter basis from the ash share, then the result is shown.
    ''' The box displays the value formatted with FeedNavFields_FormatString, while
    ''' objCurrentFeed.Ca keeps the unformatted value.
    ''' </summary>
    Private Sub calc_CaDM()

        ' The model call comes first so that objCurrentFeed.Ca holds the recomputed value before
        ' it is formatted and colored.
        objCurrentFeed.calc_CaDM()
        ' Because the box shows a formatted copy, a user who later enters this box and leaves
        ' without typing does not overwrite objCurrentFeed.Ca with the rounded text; the compare
        ' against the fresh snapshot finds no edit.
        txtCaDM.Text = Format(objCurrentFeed.Ca, CommonHelper.FeedNavFields_FormatString)
        ' The color is chosen from the recalculated value, so it has to be set after the model
        ' call. Setting Text from code does not update strCaDM; a new snapshot is taken the next
        ' time this box gets focus.
        txtCaDM.ForeColor = CommonHelper.GetColor(CDbl(objCurrentFeed.Ca))

    End Sub

End Class
