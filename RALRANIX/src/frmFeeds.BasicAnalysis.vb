' Keeps a feed's nutrient fields consistent: it formats numeric text boxes and grid columns, runs
' the full chain of derived fraction calculations in a fixed order, and reacts to edits of single
' inputs. Each edit handler validates the box, compares it with a stored string snapshot (the str*
' fields), writes the parsed number into objCurrentFeed and reruns only the calc_ routines that
' depend on that input. Numbers are parsed with the invariant culture after passing through
' ToPoint, while formatting uses the current culture and the shared FeedNavFields_FormatString.
' Most handlers end with calc_Weiss, and several also end with calc_TDNRef.
Imports System.Globalization
Imports C1.Win.TreeView
Imports RALRANIX.ClassDefinitions.FeedLibItem
Imports RALRANIX.ClassDefinitions.CommonHelper

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region "Public Methods"

#Region "Fields Format Management"
    ''' <summary>
    ''' Reformats every numeric TextBox on nine panels and tab pages and sets the cell format of
    ''' known numeric columns in this form's grids and in frmRation's two grids, all with one shared
    ''' format string.
    ''' </summary>
    Public Sub FeedNavFields_ApplyFormat()
        Try
            ' With the shared switch off, nothing is touched, so text and grid formats keep
            ' whatever they had before.
            If Not RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_Active Then Exit Sub

            ' Control.Controls holds only direct children, so a TextBox nested inside a GroupBox
            ' or Panel on these pages is not reformatted.
            For Each c As Control In C1SplitterPanel4.Controls
                If TypeOf c Is TextBox Then
                    ' Prefixing "0" to an unsigned entry lets an entry such as ".5" parse as "0.5". The parse uses the
                    ' invariant culture, so only a point is read as the decimal separator. The
                    ' text is then rewritten with Format under the current culture. Empty text
                    ' fails IsNumeric and stays blank.
                    If IsNumeric(c.Text) Then c.Text = Format(Convert.ToDouble(ToPoint(LeadZero(c.Text)), CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                End If
            Next

            For Each c As Control In C1DockingTabPage1.Controls
                If TypeOf c Is TextBox Then
                    If IsNumeric(c.Text) Then c.Text = Format(Convert.ToDouble(ToPoint(LeadZero(c.Text)), CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                End If
            Next

            For Each c As Control In C1DockingTabPage8.Controls
                If TypeOf c Is TextBox Then
                    If IsNumeric(c.Text) Then c.Text = Format(Convert.ToDouble(ToPoint(LeadZero(c.Text)), CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                End If
            Next

            For Each c As Control In C1DockingTabPage9.Controls
                If TypeOf c Is TextBox Then
                    If IsNumeric(c.Text) Then c.Text = Format(Convert.ToDouble(ToPoint(LeadZero(c.Text)), CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                End If
            Next

            For Each c As Control In C1DockingTabPage10.Controls
                If TypeOf c Is TextBox Then
                    If IsNumeric(c.Text) Then c.Text = Format(Convert.ToDouble(ToPoint(LeadZero(c.Text)), CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                End If
            Next

            For Each c As Control In C1DockingTabPage11.Controls
                If TypeOf c Is TextBox Then
                    If IsNumeric(c.Text) Then c.Text = Format(Convert.ToDouble(ToPoint(LeadZero(c.Text)), CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                End If
            Next

            For Each c As Control In C1DockingTabPage3.Controls
                If TypeOf c Is TextBox Then
                    If IsNumeric(c.Text) Then c.Text = Format(Convert.ToDouble(ToPoint(LeadZero(c.Text)), CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                End If
            Next

            For Each c As Control In C1DockingTabPage4.Controls
                If TypeOf c Is TextBox Then
                    If IsNumeric(c.Text) Then c.Text = Format(Convert.ToDouble(ToPoint(LeadZero(c.Text)), CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                End If
            Next

            For Each c As Control In C1DockingTabPage6.Controls
                If TypeOf c Is TextBox Then
                    If IsNumeric(c.Text) Then c.Text = Format(Convert.ToDouble(ToPoint(LeadZero(c.Text)), CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                End If
            Next

            ' Unbound (no farm) the property grids have no columns.
            If Me.dgvFeedProperties_1.DataSource IsNot Nothing Then Me.dgvFeedProperties_1.Columns("Value").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
            If Me.dgvFeedProperties_2.DataSource IsNot Nothing Then Me.dgvFeedProperties_2.Columns("Value").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString

            ' Here columns are looked up by name without a Contains check, so a bound grid missing
            ' one of these columns throws; the catch then reports it, and every later grid,
            ' including frmRation's, is left unformatted.
            With Me.DataGridView1
                If .DataSource IsNot Nothing Then
                    .Columns("DryMatterAmount").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                    .Columns("DryMatterPercent").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                    .Columns("AsFedAmount").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                    .Columns("AsFedPercent").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                End If
            End With

            With Me.DataGridView2
                If .DataSource IsNot Nothing Then
                    .Columns("DryMatterAmountTotal").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                    .Columns("DryMatterPercentTotal").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                    .Columns("AsFedAmountTotal").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                    .Columns("AsFedAmountPercent").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                End If
            End With

            With Me.DataGridView3
                If .DataSource IsNot Nothing Then
                    .Columns("Value").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                End If
            End With

            ' My.Forms.frmRation is the project's default instance; reading it creates that form
            ' if none exists yet.
            With My.Forms.frmRation
                With .DataGridView1
                    If .DataSource IsNot Nothing Then
                        ' frmRation's grids are checked with Contains before indexing, so a
                        ' missing column is skipped silently instead of aborting the method.
                        If .Columns.Contains("Amount") Then .Columns("Amount").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                        If .Columns.Contains("Percentage") Then .Columns("Percentage").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                    End If
                End With

                With .DataGridView2
                    If .DataSource IsNot Nothing Then
                        If .Columns.Contains("TotalAmount") Then .Columns("TotalAmount").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                        If .Columns.Contains("TotalPercentage") Then .Columns("TotalPercentage").DefaultCellStyle.Format = RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString
                    End If
                End With
            End With
        Catch ex As Exception
            ' Any failure shows only the exception message; text boxes already rewritten before
            ' the failure keep their new text.
            MessageBox.Show(ex.Message, ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds a leading "0" to unsigned text so that a bare fraction parses: ".5" becomes "0.5" and
    ''' "12" becomes "012", which still reads as 12. Signed text such as "-.5" or "+3" is returned
    ''' unchanged.
    ''' </summary>
    Private Function LeadZero(ByVal s As String) As String
        Dim t As String = s.TrimStart()
        ' The sign test uses the trimmed copy, but the original string, spaces included, is what
        ' gets returned or prefixed.
        If t.StartsWith("-") OrElse t.StartsWith("+") Then Return s
        Return "0" + s
    End Function
#End Region

#Region "QC Calculation"
    ''' <summary>
    ''' Recomputes every derived fraction of the current feed in one pass; objFeed is used only to
    ''' set isCalcDone when the whole chain finishes.
    ''' </summary>
    Public Sub Calculate_RALRANIX_Fractions(ByRef objFeed As RALRANIX.ClassDefinitions.FeedLibItemCal)
        Try
            ' The order below is a dependency order: later groups read values that earlier calls
            ' produce, as the inline "Calc After ... ONLY" notes mark, so inserting or moving a
            ' call needs its inputs checked against this sequence.
            calc_GnG1Kp()

            calc_CHODM()

            calc_AcNFC()
            calc_PropNFC()
            calc_ButNFC()
            calc_LactNFC()
            calc_OANFC()
            calc_SugarsNFC()
            calc_StarchNFC()

            calc_NDFCHO() 'Calc After NDFDM ONLY
            calc_LigninDM() 'Calc After LigninNDF ONLY

            calc_peNDFDM()
            calc_NFCDM()
            calc_AdjNDFDM()
            calc_NFCCHO()
            calc_AdjNDFCHO()
            calc_SFDM()

            calc_CHO_A1_DM()
            calc_CHO_A2_DM()
            calc_CHO_A3_DM()
            calc_CHO_A4_DM()
            calc_CHO_B1_DM()
            calc_CHO_B2_DM()
            calc_CHO_B3_DM() 'Calc After NDFCHO ONLY
            calc_CHO_C_DM() 'Calc After NDFCHO ONLY

            calc_CHO_A1_CHO()
            calc_CHO_A2_CHO()
            calc_CHO_A3_CHO()
            calc_CHO_A4_CHO()
            calc_CHO_B1_CHO()
            calc_CHO_B2_CHO()
            calc_CHO_B3_CHO()
            calc_CHO_C_CHO()

            ' CHO B3 on a DM basis is computed a second time here, after the CHO-basis group; keep
            ' both calls and their positions unless the inputs of calc_CHO_B3_DM are checked.
            calc_CHO_B3_DM()

            calc_CHO_A1_NFC()
            calc_CHO_A2_NFC()
            calc_CHO_A3_NFC()
            calc_CHO_A4_NFC()
            calc_CHO_B1_NFC()
            calc_CHO_B2_NFC()

            calc_CHO_B3_NDF() 'Calc After NDFCHO ONLY
            calc_CHO_C_NDF() 'Calc After NDFCHO ONLY

            calc_SPDM()

            calc_NPNCP_SP()
            calc_NPNDM()
            calc_NDIPDM()
            calc_ADIPDM()

            calc_Prot_A_DM()
            calc_Prot_B1_DM()
            calc_Prot_B3_DM()
            calc_Prot_C_DM()

            calc_Prot_A_CP()
            calc_Prot_B1_CP()
            calc_Prot_B3_CP()
            calc_Prot_C_CP()

            calc_Prot_B2_DM()
            calc_Prot_B2_CP()

            calc_TFADM()

            calc_GlycerolEE()
            calc_PigmentsEE()

            calc_C120EE_TFA()
            calc_C140EE_TFA()
            calc_C160EE_TFA()
            calc_C161EE_TFA()
            calc_C180EE_TFA()
            calc_C181cEE_TFA()
            calc_C181tEE_TFA()
            calc_C182EE_TFA()
            calc_C183EE_TFA()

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

            calc_OtherEE()
            calc_OtherTFA()

            calc_CaAsh()
            calc_PAsh()
            calc_MgAsh()
            calc_KAsh()
            calc_SAsh()
            calc_ClAsh()
            calc_NaAsh()
            calc_FeAsh()
            calc_ZnAsh()
            calc_CuAsh()
            calc_MnAsh()
            calc_SeAsh()
            calc_CoAsh()
            calc_IAsh()
            calc_CrAsh()

            calc_SCT_DM()
            calc_PCT_DM()
            calc_FCT_DM()
            calc_TDC()
            calc_Weiss()
            calc_TDNRef()

            ' Reached only when no calc_ routine threw, so isCalcDone stays at its earlier value
            ' after any failure part way through.
            objFeed.isCalcDone = True
        Catch ex As Exception
            Dim sMsg As String = Nothing
            ' ResourceManager.GetString returns Nothing for a missing key, so both a missing
            ' manager and a missing entry fall through to the English text.
            If languageResourceManager IsNot Nothing Then sMsg = languageResourceManager.GetString("ERR_CALCULATION_FEED_INPUT")
            If sMsg Is Nothing Then sMsg = "An error has occurred during calculation!"
            MessageBox.Show(sMsg)
            Exit Sub
        End Try
    End Sub
#End Region

#End Region

#Region "Nutrition - Tabs 1 to 10 and Feed Management - Tab 1"

#Region "Handles"

    ''' <summary>
    ''' Mirrors an NDF edit from this tab into txtNDFDM and the feed, then reruns the routines that
    ''' use NDF.
    ''' </summary>
    Private Sub txtNDFDM_Level0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNDFDM_Level0_1.LostFocus
        ' On invalid input the box reverts to the snapshot and takes focus back with all text
        ' selected, so the user has to correct the value before leaving it.
        If ValidPercentage(txtNDFDM_Level0_1.Text) = False Then
            Beep()
            txtNDFDM_Level0_1.Text = strNDFDM
            txtNDFDM_Level0_1.Focus()
            txtNDFDM_Level0_1.SelectAll()
            Exit Sub
        End If
        ' Identical text means no recalculation; the comparison is on strings, so "40" against a
        ' snapshot of "40.0" counts as a change.
        If strNDFDM = txtNDFDM_Level0_1.Text Then Exit Sub 'No Change -> Exit
        ' The value is copied into the main txtNDFDM first and then parsed from that box, so both
        ' boxes show the same text as the stored number.
        txtNDFDM.Text = txtNDFDM_Level0_1.Text
        ' CType to FeedLibItem throws InvalidCastException if objCurrentFeed holds any other type
        ' at runtime.
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).NDF = Convert.ToDouble(ToPoint(txtNDFDM.Text), CultureInfo.InvariantCulture)
        ' NDFCHO comes first because it needs the NDF just stored; the NFC fraction routines
        ' further down run after NFCDM has been recomputed.
        calc_NDFCHO()
        calc_LigninNDF()
        calc_peNDFNDF()
        calc_NFCDM()
        calc_NFCCHO()
        calc_AdjNDFDM()
        calc_AdjNDFCHO()

        calc_AcNFC()
        calc_PropNFC()
        calc_ButNFC()
        calc_LactNFC()
        calc_OANFC()
        calc_SugarsNFC()
        calc_StarchNFC()
        calc_SFDM()

        ' Weiss and TDNRef run last so they see every fraction updated above.
        calc_Weiss()

        calc_TDNRef()
    End Sub

    Private Sub txtLigninDM_Level0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLigninDM_Level0_1.LostFocus
        If ValidPercentage(txtLigninDM_Level0_1.Text) = False Then
            Beep()
            txtLigninDM_Level0_1.Text = strLigninDM
            txtLigninDM_Level0_1.Focus()
            txtLigninDM_Level0_1.SelectAll()
            Exit Sub
        End If
        If strLigninDM = txtLigninDM_Level0_1.Text Then Exit Sub 'No Change -> Exit
        txtLigninDM.Text = txtLigninDM_Level0_1.Text
        ' Lignin_DM is set on objCurrentFeed directly, unlike NDF above, which is set through the
        ' cast.
        objCurrentFeed.Lignin_DM = Convert.ToDouble(ToPoint(txtLigninDM.Text), CultureInfo.InvariantCulture)
        ' A lignin change reruns only the lignin share of NDF and CHO C on a DM basis before the
        ' energy estimates.
        calc_LigninNDF()
        calc_CHO_C_DM()

        calc_Weiss()

        calc_TDNRef()
    End Sub

    ''' <summary>
    ''' A crude protein change reruns the protein shares expressed on a CP basis, B2 (which follows
    ''' the other protein fractions), NFC and adjusted NDF, and carbohydrate on a DM basis, then
    ''' Weiss and TDNRef.
    ''' </summary>
    Private Sub txtCPDM_Level0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCPDM_Level0_1.LostFocus
        If ValidPercentage(txtCPDM_Level0_1.Text) = False Then
            Beep()
            txtCPDM_Level0_1.Text = strCPDM
            txtCPDM_Level0_1.Focus()
            txtCPDM_Level0_1.SelectAll()
            Exit Sub
        End If
        If strCPDM = txtCPDM_Level0_1.Text Then Exit Sub 'No Change -> Exit
        txtCPDM.Text = txtCPDM_Level0_1.Text
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).CP = Convert.ToDouble(ToPoint(txtCPDM.Text), CultureInfo.InvariantCulture)
        calc_SPCP()
        calc_NPNCP()
        calc_NDIPCP()
        calc_NFCDM()
        calc_AdjNDFDM()
        calc_ADIPCP()
        calc_NPNSP()
        calc_Prot_A_CP()
        calc_Prot_B1_CP()
        calc_Prot_B3_CP()
        calc_Prot_C_CP()
        calc_Prot_B2_DM()
        calc_Prot_B2_CP()

        calc_CHODM()

        calc_Weiss()

        calc_TDNRef()
    End Sub

    ''' <summary>
    ''' NDIP feeds NFC, adjusted NDF and the B3 and B2 protein fractions; this handler reruns Weiss
    ''' but not calc_TDNRef.
    ''' </summary>
    Private Sub txtNDIPDM_Level0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNDIPDM_Level0_1.LostFocus
        If ValidPercentage(txtNDIPDM_Level0_1.Text) = False Then
            Beep()
            txtNDIPDM_Level0_1.Text = strNDIPDM
            txtNDIPDM_Level0_1.Focus()
            txtNDIPDM_Level0_1.SelectAll()
            Exit Sub
        End If
        If strNDIPDM = txtNDIPDM_Level0_1.Text Then Exit Sub 'No Change -> Exit
        txtNDIPDM.Text = txtNDIPDM_Level0_1.Text
        objCurrentFeed.NDIP_DM = Convert.ToDouble(ToPoint(txtNDIPDM.Text), CultureInfo.InvariantCulture)
        calc_NDIPCP()
        calc_NFCDM()
        calc_AdjNDFDM()
        calc_Prot_B3_DM()
        calc_Prot_B3_CP()
        calc_Prot_B2_DM()
        calc_Prot_B2_CP()

        calc_Weiss()
    End Sub

    ''' <summary>
    ''' ADIP changes the C and B3 protein fractions and therefore B2; like the NDIP handler it ends
    ''' with Weiss only.
    ''' </summary>
    Private Sub txtADIPDM_Level0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtADIPDM_Level0_1.LostFocus
        If ValidPercentage(txtADIPDM_Level0_1.Text) = False Then
            Beep()
            txtADIPDM_Level0_1.Text = strADIPDM
            txtADIPDM_Level0_1.Focus()
            txtADIPDM_Level0_1.SelectAll()
            Exit Sub
        End If
        If strADIPDM = txtADIPDM_Level0_1.Text Then Exit Sub 'No Change -> Exit
        txtADIPDM.Text = txtADIPDM_Level0_1.Text
        objCurrentFeed.ADIP_DM = Convert.ToDouble(ToPoint(txtADIPDM.Text), CultureInfo.InvariantCulture)
        calc_ADIPCP()
        calc_Prot_B3_DM()
        calc_Prot_B3_CP()
        calc_Prot_C_DM()
        calc_Prot_C_CP()
        calc_Prot_B2_DM()
        calc_Prot_B2_CP()

        calc_Weiss()
    End Sub

    ''' <summary>
    ''' Every mineral share of ash is recomputed from the new ash value, then carbohydrate on a DM
    ''' basis, since it is recalculated after ash changes.
    ''' </summary>
    Private Sub txtAshDM_Level0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAshDM_Level0_1.LostFocus
        If ValidPercentage(txtAshDM_Level0_1.Text) = False Then
            Beep()
            txtAshDM_Level0_1.Text = strAshDM
            txtAshDM_Level0_1.Focus()
            txtAshDM_Level0_1.SelectAll()
            Exit Sub
        End If
        If strAshDM = txtAshDM_Level0_1.Text Then Exit Sub 'No Change -> Exit
        txtAshDM.Text = txtAshDM_Level0_1.Text
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).Ash = Convert.ToDouble(ToPoint(txtAshDM.Text), CultureInfo.InvariantCulture)
        calc_CaAsh()
        calc_PAsh()
        calc_MgAsh()
        calc_KAsh()
        calc_SAsh()
        calc_ClAsh()
        calc_NaAsh()
        calc_FeAsh()
        calc_ZnAsh()
        calc_CuAsh()
        calc_MnAsh()
        calc_SeAsh()
        calc_CoAsh()
        calc_IAsh()
        calc_CrAsh()

        calc_CHODM()

        calc_Weiss()

        calc_TDNRef()
    End Sub

    ''' <summary>
    ''' After the total fatty acid value is recomputed from the new EE, each fatty acid is
    ''' recomputed first on a DM basis, then as a share of total fatty acids, so the DM group runs
    ''' before the TFA group.
    ''' </summary>
    Private Sub txtEEDM_Level0_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEEDM_Level0_1.LostFocus
        If ValidPercentage(txtEEDM_Level0_1.Text) = False Then
            Beep()
            txtEEDM_Level0_1.Text = strEEDM
            txtEEDM_Level0_1.Focus()
            txtEEDM_Level0_1.SelectAll()
            Exit Sub
        End If
        If strEEDM = txtEEDM_Level0_1.Text Then Exit Sub 'No Change -> Exit
        txtEEDM.Text = txtEEDM_Level0_1.Text
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).EE = Convert.ToDouble(ToPoint(txtEEDM.Text), CultureInfo.InvariantCulture)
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
    End Sub


    ''' <summary>
    ''' The four solution inputs below are written straight to the feed with no mirror box, and only
    ''' calc_Weiss is rerun for them.
    ''' </summary>
    Private Sub txtPAF_soln_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAF_soln_1.LostFocus
        If ValidPercentage(txtPAF_soln_1.Text) = False Then
            Beep()
            txtPAF_soln_1.Text = strPAF
            txtPAF_soln_1.Focus()
            txtPAF_soln_1.SelectAll()
            Exit Sub
        End If
        If strPAF = txtPAF_soln_1.Text Then Exit Sub 'No Change -> Exit
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).PAF = Convert.ToDouble(ToPoint(txtPAF_soln_1.Text), CultureInfo.InvariantCulture)
        calc_Weiss()
    End Sub

    Private Sub txtPhi_soln_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhi_soln_1.LostFocus
        If ValidPercentage(txtPhi_soln_1.Text) = False Then
            Beep()
            txtPhi_soln_1.Text = strPhi
            txtPhi_soln_1.Focus()
            txtPhi_soln_1.SelectAll()
            Exit Sub
        End If
        If strPhi = txtPhi_soln_1.Text Then Exit Sub 'No Change -> Exit
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).Phi = Convert.ToDouble(ToPoint(txtPhi_soln_1.Text), CultureInfo.InvariantCulture)
        calc_Weiss()
    End Sub

    Private Sub txtCPD_soln_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCPD_soln_1.LostFocus
        If ValidPercentage(txtCPD_soln_1.Text) = False Then
            Beep()
            txtCPD_soln_1.Text = strCPD
            txtCPD_soln_1.Focus()
            txtCPD_soln_1.SelectAll()
            Exit Sub
        End If
        If strCPD = txtCPD_soln_1.Text Then Exit Sub 'No Change -> Exit
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).CPD = Convert.ToDouble(ToPoint(txtCPD_soln_1.Text), CultureInfo.InvariantCulture)
        calc_Weiss()
    End Sub

    Private Sub txtEED_soln_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEED_soln_1.LostFocus
        If ValidPercentage(txtEED_soln_1.Text) = False Then
            Beep()
            txtEED_soln_1.Text = strEED
            txtEED_soln_1.Focus()
            txtEED_soln_1.SelectAll()
            Exit Sub
        End If
        If strEED = txtEED_soln_1.Text Then Exit Sub 'No Change -> Exit
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).EED = Convert.ToDouble(ToPoint(txtEED_soln_1.Text), CultureInfo.InvariantCulture)
        calc_Weiss()
    End Sub


    ''' <summary>
    ''' Unlike the percentage handlers, the no-change test runs before validation, and an invalid
    ''' entry is reverted without taking focus back.
    ''' </summary>
    Private Sub txtTDN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTDN.LostFocus
        If strTDN = txtTDN.Text Then Exit Sub
        Dim dTDN As Double
        ' No range check is applied here, so any number TryReadNumber accepts, negatives included,
        ' becomes TDN_1x.
        If Not TryReadNumber(txtTDN.Text, dTDN) Then
            Beep()
            txtTDN.Text = strTDN
            Exit Sub
        End If
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).TDN_1x = dTDN
    End Sub

    ''' <summary>
    ''' Parses with the invariant culture, allowing surrounding spaces, a sign, a point, an exponent
    ''' and comma group separators: "1,234.5" gives 1234.5 and "2e1" gives 20. On failure it returns
    ''' False and Double.TryParse leaves value at 0.
    ''' </summary>
    Private Function TryReadNumber(ByVal s As String, ByRef value As Double) As Boolean
        Return Double.TryParse(ToPoint(s), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, value)
    End Function

#End Region

#Region "Tab 5 - Energy Requirements - Handles"

    ''' <summary>
    ''' Energy values for beef and dairy follow the TDN pattern: compare with the snapshot, parse
    ''' with TryReadNumber, revert with a beep on bad input.
    ''' </summary>
    Private Sub txtNemBeef_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNemBeef_soln_0.LostFocus
        If strNemBeef = txtNemBeef_soln_0.Text Then Exit Sub
        Dim dblValue As Double
        If Not TryReadNumber(txtNemBeef_soln_0.Text, dblValue) Then
            Beep()
            txtNemBeef_soln_0.Text = strNemBeef
            Exit Sub
        End If
        ' Only the stored property changes; no calc_ routine is rerun after an energy edit.
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).NEm_Beef = dblValue
    End Sub

    Private Sub txtNegBeef_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNegBeef_soln_0.LostFocus
        If strNegBeef = txtNegBeef_soln_0.Text Then Exit Sub
        Dim dblValue As Double
        If Not TryReadNumber(txtNegBeef_soln_0.Text, dblValue) Then
            Beep()
            txtNegBeef_soln_0.Text = strNegBeef
            Exit Sub
        End If
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).NEg_Beef = dblValue
    End Sub

    Private Sub txtNelBeef_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNelBeef_soln_0.LostFocus
        If strNelBeef = txtNelBeef_soln_0.Text Then Exit Sub
        Dim dblValue As Double
        If Not TryReadNumber(txtNelBeef_soln_0.Text, dblValue) Then
            Beep()
            txtNelBeef_soln_0.Text = strNelBeef
            Exit Sub
        End If
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).NEl_Beef = dblValue
    End Sub

    Private Sub txtNemDairy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNemDairy_soln_0.LostFocus
        If strNemDairy = txtNemDairy_soln_0.Text Then Exit Sub
        Dim dblValue As Double
        If Not TryReadNumber(txtNemDairy_soln_0.Text, dblValue) Then
            Beep()
            txtNemDairy_soln_0.Text = strNemDairy
            Exit Sub
        End If
        CType(objCurrentFeed, RALRANIX.ClassDefinitions.FeedLibItem).NEm_Dairy = dblValue
    End Sub

#End Region

#End Region

End Class
