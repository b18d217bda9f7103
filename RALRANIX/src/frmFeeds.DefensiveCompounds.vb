' Keeps the feed form's text boxes in step with objCurrentFeed. Each calc_ helper asks the feed
' object to recompute one derived value, then writes it back as text using
' FeedNavFields_FormatString and sets its colour with GetColor. The LostFocus handlers check an
' edit against the text saved by the matching GotFocus handler. A rejected entry restores that
' text and returns focus to the box. A real change is parsed into the feed, and the dependent
' calc_ helpers then run in a fixed order. So GotFocus must fire before LostFocus for each box, or
' the change check compares against a stale snapshot.
Imports System.Globalization
Imports RALRANIX.ClassDefinitions

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region "calculations for DM/EE/TFA columns"

#Region "TFAEE and GlycerolEE and PigmentsEE"

#Region "DM Column"


    ''' <summary>
    ''' Same pattern as every calc_ helper here: the feed object computes and stores the value, and
    ''' this method only displays it. GetColor takes a Double, so the stored value is converted with
    ''' CDbl before picking the text colour.
    ''' </summary>
    Private Sub calc_C182DM()
        objCurrentFeed.calc_C182DM()
        txtC182DM.Text = Format(objCurrentFeed.C18_2_DM, FeedNavFields_FormatString)
        txtC182DM.ForeColor = GetColor(CDbl(objCurrentFeed.C18_2_DM))
    End Sub

    Private Sub calc_C183DM()
        objCurrentFeed.calc_C183DM()
        txtC183DM.Text = Format(objCurrentFeed.C18_3_DM, FeedNavFields_FormatString)
        txtC183DM.ForeColor = GetColor(CDbl(objCurrentFeed.C18_3_DM))
    End Sub

    Private Sub calc_OtherDM()
        objCurrentFeed.calc_OtherDM()
        txtOtherDM.Text = Format(objCurrentFeed.OtherLipids_DM, FeedNavFields_FormatString)
        txtOtherDM.ForeColor = GetColor(CDbl(objCurrentFeed.OtherLipids_DM))
    End Sub

    ''' <summary>
    ''' The feed method is calc_TFAEE, but the value it leaves for display is read from
    ''' objCurrentFeed.TFA, so txtTFAEE shows that property.
    ''' </summary>
    Private Sub calc_TFAEE()
        objCurrentFeed.calc_TFAEE()
        txtTFAEE.Text = Format(objCurrentFeed.TFA, FeedNavFields_FormatString)
        txtTFAEE.ForeColor = GetColor(CDbl(objCurrentFeed.TFA))
    End Sub

    ''' <summary>
    ''' Glycerol_EE is read back only after calc_GlycerolEE, so the box reflects whatever inputs the
    ''' feed holds at the time of the call.
    ''' </summary>
    Private Sub calc_GlycerolEE()
        objCurrentFeed.calc_GlycerolEE()
        txtGlycerolEE.Text = Format(objCurrentFeed.Glycerol_EE, FeedNavFields_FormatString)
        txtGlycerolEE.ForeColor = GetColor(CDbl(objCurrentFeed.Glycerol_EE))
    End Sub

    Private Sub calc_PigmentsEE()
        objCurrentFeed.calc_PigmentsEE()
        txtPigmentsEE.Text = Format(objCurrentFeed.Pigment_EE, FeedNavFields_FormatString)
        txtPigmentsEE.ForeColor = GetColor(CDbl(objCurrentFeed.Pigment_EE))
    End Sub

#End Region

#Region "EE Column"

    ''' <summary>
    ''' EE-column helpers fill the same txtC..EE boxes that the "TFA &amp; EE" helpers below also
    ''' write. Whichever of the two runs last decides what the box shows.
    ''' </summary>
    Private Sub calc_C120EE()
        objCurrentFeed.calc_C120EE()
        txtC120EE.Text = Format(objCurrentFeed.C12_0_EE, FeedNavFields_FormatString)
        txtC120EE.ForeColor = GetColor(CDbl(objCurrentFeed.C12_0_EE))
    End Sub

    Private Sub calc_C140EE()
        objCurrentFeed.calc_C140EE()
        txtC140EE.Text = Format(objCurrentFeed.C14_0_EE, FeedNavFields_FormatString)
        txtC140EE.ForeColor = GetColor(CDbl(objCurrentFeed.C14_0_EE))
    End Sub

    Private Sub calc_C160EE()
        objCurrentFeed.calc_C160EE()
        txtC160EE.Text = Format(objCurrentFeed.C16_0_EE, FeedNavFields_FormatString)
        txtC160EE.ForeColor = GetColor(CDbl(objCurrentFeed.C16_0_EE))
    End Sub

    Private Sub calc_C161EE()
        objCurrentFeed.calc_C161EE()
        txtC161EE.Text = Format(objCurrentFeed.C16_1_EE, FeedNavFields_FormatString)
        txtC161EE.ForeColor = GetColor(CDbl(objCurrentFeed.C16_1_EE))
    End Sub

    Private Sub calc_C180EE()
        objCurrentFeed.calc_C180EE()
        txtC180EE.Text = Format(objCurrentFeed.C18_0_EE, FeedNavFields_FormatString)
        txtC180EE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_0_EE))
    End Sub

    Private Sub calc_C181cEE()
        objCurrentFeed.calc_C181cEE()
        txtC181cEE.Text = Format(objCurrentFeed.C18_1_c_EE, FeedNavFields_FormatString)
        txtC181cEE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_1_c_EE))
    End Sub

    Private Sub calc_C181tEE()
        objCurrentFeed.calc_C181tEE()
        txtC181tEE.Text = Format(objCurrentFeed.C18_1_t_EE, FeedNavFields_FormatString)
        txtC181tEE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_1_t_EE))
    End Sub

    Private Sub calc_C182EE()
        objCurrentFeed.calc_C182EE()
        txtC182EE.Text = Format(objCurrentFeed.C18_2_EE, FeedNavFields_FormatString)
        txtC182EE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_2_EE))
    End Sub

    Private Sub calc_C183EE()
        objCurrentFeed.calc_C183EE()
        txtC183EE.Text = Format(objCurrentFeed.C18_3_EE, FeedNavFields_FormatString)
        txtC183EE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_3_EE))
    End Sub

    ''' <summary>
    ''' OtherLipids_EE is the EE-column counterpart of OtherLipids, which the TFA column displays.
    ''' </summary>
    Private Sub calc_OtherEE()
        objCurrentFeed.calc_OtherEE()
        txtOtherEE.Text = Format(objCurrentFeed.OtherLipids_EE, FeedNavFields_FormatString)
        txtOtherEE.ForeColor = GetColor(CDbl(objCurrentFeed.OtherLipids_EE))
    End Sub

#End Region

#Region "TFA Column"

    ''' <summary>
    ''' TFA-column helpers read the unsuffixed properties (C12_0, C14_0 and so on) after their feed
    ''' calculation, while the EE column reads the _EE properties.
    ''' </summary>
    Private Sub calc_C120TFA()
        objCurrentFeed.calc_C120TFA()
        txtC120TFA.Text = Format(objCurrentFeed.C12_0, FeedNavFields_FormatString)
        txtC120TFA.ForeColor = GetColor(CDbl(objCurrentFeed.C12_0))
    End Sub

    Private Sub calc_C140TFA()
        objCurrentFeed.calc_C140TFA()
        txtC140TFA.Text = Format(objCurrentFeed.C14_0, FeedNavFields_FormatString)
        txtC140TFA.ForeColor = GetColor(CDbl(objCurrentFeed.C14_0))
    End Sub

    Private Sub calc_C160TFA()
        objCurrentFeed.calc_C160TFA()
        txtC160TFA.Text = Format(objCurrentFeed.C16_0, FeedNavFields_FormatString)
        txtC160TFA.ForeColor = GetColor(CDbl(objCurrentFeed.C16_0))
    End Sub

    Private Sub calc_C161TFA()
        objCurrentFeed.calc_C161TFA()
        txtC161TFA.Text = Format(objCurrentFeed.C16_1, FeedNavFields_FormatString)
        txtC161TFA.ForeColor = GetColor(CDbl(objCurrentFeed.C16_1))
    End Sub

    Private Sub calc_C180TFA()
        objCurrentFeed.calc_C180TFA()
        txtC180TFA.Text = Format(objCurrentFeed.C18_0, FeedNavFields_FormatString)
        txtC180TFA.ForeColor = GetColor(CDbl(objCurrentFeed.C18_0))
    End Sub

    Private Sub calc_C181cTFA()
        objCurrentFeed.calc_C181cTFA()
        txtC181cTFA.Text = Format(objCurrentFeed.C18_1_c, FeedNavFields_FormatString)
        txtC181cTFA.ForeColor = GetColor(CDbl(objCurrentFeed.C18_1_c))
    End Sub

    Private Sub calc_C181tTFA()
        objCurrentFeed.calc_C181tTFA()
        txtC181tTFA.Text = Format(objCurrentFeed.C18_1_t, FeedNavFields_FormatString)
        txtC181tTFA.ForeColor = GetColor(CDbl(objCurrentFeed.C18_1_t))
    End Sub

    Private Sub calc_C182TFA()
        objCurrentFeed.calc_C182TFA()
        txtC182TFA.Text = Format(objCurrentFeed.C18_2, FeedNavFields_FormatString)
        txtC182TFA.ForeColor = GetColor(CDbl(objCurrentFeed.C18_2))
    End Sub

    Private Sub calc_C183TFA()
        objCurrentFeed.calc_C183TFA()
        txtC183TFA.Text = Format(objCurrentFeed.C18_3, FeedNavFields_FormatString)
        txtC183TFA.ForeColor = GetColor(CDbl(objCurrentFeed.C18_3))
    End Sub

    ''' <summary>
    ''' OtherLipids is displayed in txtOtherTFA, unlike OtherLipids_DM and OtherLipids_EE, which go
    ''' to their own boxes.
    ''' </summary>
    Private Sub calc_OtherTFA()
        objCurrentFeed.calc_OtherTFA()
        txtOtherTFA.Text = Format(objCurrentFeed.OtherLipids, FeedNavFields_FormatString)
        txtOtherTFA.ForeColor = GetColor(CDbl(objCurrentFeed.OtherLipids))
    End Sub

#End Region

#Region "TFA & EE Column"

    ''' <summary>
    ''' Runs calc_C120EE_TFA rather than calc_C120EE, then reads back the same C12_0_EE property
    ''' into txtC120EE. The box therefore shows the result of whichever feed calculation ran most
    ''' recently.
    ''' </summary>
    Private Sub calc_C120EE_TFA()
        objCurrentFeed.calc_C120EE_TFA()
        txtC120EE.Text = Format(objCurrentFeed.C12_0_EE, FeedNavFields_FormatString)
        txtC120EE.ForeColor = GetColor(CDbl(objCurrentFeed.C12_0_EE))
    End Sub

    Private Sub calc_C140EE_TFA()
        objCurrentFeed.calc_C140EE_TFA()
        txtC140EE.Text = Format(objCurrentFeed.C14_0_EE, FeedNavFields_FormatString)
        txtC140EE.ForeColor = GetColor(CDbl(objCurrentFeed.C14_0_EE))
    End Sub

    Private Sub calc_C160EE_TFA()
        objCurrentFeed.calc_C160EE_TFA()
        txtC160EE.Text = Format(objCurrentFeed.C16_0_EE, FeedNavFields_FormatString)
        txtC160EE.ForeColor = GetColor(CDbl(objCurrentFeed.C16_0_EE))
    End Sub

    Private Sub calc_C161EE_TFA()
        objCurrentFeed.calc_C161EE_TFA()
        txtC161EE.Text = Format(objCurrentFeed.C16_1_EE, FeedNavFields_FormatString)
        txtC161EE.ForeColor = GetColor(CDbl(objCurrentFeed.C16_1_EE))
    End Sub

    Private Sub calc_C180EE_TFA()
        objCurrentFeed.calc_C180EE_TFA()
        txtC180EE.Text = Format(objCurrentFeed.C18_0_EE, FeedNavFields_FormatString)
        txtC180EE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_0_EE))
    End Sub

    Private Sub calc_C181cEE_TFA()
        objCurrentFeed.calc_C181cEE_TFA()
        txtC181cEE.Text = Format(objCurrentFeed.C18_1_c_EE, FeedNavFields_FormatString)
        txtC181cEE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_1_c_EE))
    End Sub

    Private Sub calc_C181tEE_TFA()
        objCurrentFeed.calc_C181tEE_TFA()
        txtC181tEE.Text = Format(objCurrentFeed.C18_1_t_EE, FeedNavFields_FormatString)
        txtC181tEE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_1_t_EE))
    End Sub

    Private Sub calc_C182EE_TFA()
        objCurrentFeed.calc_C182EE_TFA()
        txtC182EE.Text = Format(objCurrentFeed.C18_2_EE, FeedNavFields_FormatString)
        txtC182EE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_2_EE))
    End Sub

    ''' <summary>
    ''' The TFA &amp; EE group has no Other entry, so txtOtherEE is refreshed only by calc_OtherEE.
    ''' </summary>
    Private Sub calc_C183EE_TFA()
        objCurrentFeed.calc_C183EE_TFA()
        txtC183EE.Text = Format(objCurrentFeed.C18_3_EE, FeedNavFields_FormatString)
        txtC183EE.ForeColor = GetColor(CDbl(objCurrentFeed.C18_3_EE))
    End Sub

#End Region

#End Region

#End Region

#Region "Private EventHandlers for text-boxes (introduced in v6.0.040)"

#Region "LostFocus - comparing values entered (regardless of existing value - for changes)"

    ''' <summary>
    ''' Handlers in this region fire on every focus loss, but they only change the feed when the
    ''' text differs from the snapshot taken on GotFocus.
    ''' </summary>
    Private Sub txtTCT_DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtTCT_DM.LostFocus

        'validate
        If Not ValidPercentage(Me.txtTCT_DM.Text) Then
            'bad entry then beep
            Beep()
            'return to original value
            Me.txtTCT_DM.Text = strTCT_DM
            'go back to control
            Me.txtTCT_DM.Focus()
            ' Focus plus SelectAll puts the restored text back under the cursor, fully selected,
            ' so the next keystroke replaces it.
            Me.txtTCT_DM.SelectAll()

        Else
            ' This is a plain string comparison. Leaving a box without editing skips
            ' recalculation, but retyping "12.5" as "12.50" counts as a change and triggers the
            ' cascade.
            If Me.txtTCT_DM.Text <> strTCT_DM Then
                ' ToPoint's result is parsed with InvariantCulture, whose decimal separator is a
                ' period, so "12.5" becomes 12.5 and is then stored as a Decimal through CDec.
                objCurrentFeed.TCT = CDec(Convert.ToDouble(ToPoint(Me.txtTCT_DM.Text), CultureInfo.InvariantCulture))

                ' TCT has just been assigned, so both DM-basis parts are recomputed from it first.
                ' FCT_DM's feed calculation then runs after SCT_DM and PCT_DM hold their new
                ' values, and TDC follows last.
                calc_SCT_DM()
                calc_PCT_DM()
                calc_FCT_DM()
                calc_TDC()
            End If

        End If

    End Sub

    Private Sub txtSCT_DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtSCT_DM.LostFocus
        'validate
        If Not ValidPercentage(Me.txtSCT_DM.Text) Then
            'bad entry then beep
            Beep()
            'return to original value
            Me.txtSCT_DM.Text = strSCT_DM
            'go back to control
            Me.txtSCT_DM.Focus()
            Me.txtSCT_DM.SelectAll()
        Else
            If Me.txtSCT_DM.Text <> strSCT_DM Then
                ' The edit is on the dry-matter basis, so the feed's SCT_DM is set directly and
                ' only the TCT-share box for this part is re-derived. TCT itself and TDC are not
                ' recalculated here.
                objCurrentFeed.SCT_DM = CDec(Convert.ToDouble(ToPoint(Me.txtSCT_DM.Text), CultureInfo.InvariantCulture))
                calc_SCT_TCT()
                ' Both FCT bases are refreshed after SCT changes, DM first and then share of TCT.
                calc_FCT_DM()
                calc_FCT_TCT()
            End If

        End If

    End Sub

    Private Sub txtPCT_DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtPCT_DM.LostFocus
        'validate
        If Not ValidPercentage(Me.txtPCT_DM.Text) Then
            'bad entry then beep
            Beep()
            'return to original value
            Me.txtPCT_DM.Text = strPCT_DM
            'go back to control
            Me.txtPCT_DM.Focus()
            Me.txtPCT_DM.SelectAll()
        Else
            If Me.txtPCT_DM.Text <> strPCT_DM Then
                ' Mirrors the SCT_DM handler. Setting PCT_DM re-derives the PCT share of TCT, then
                ' FCT on both bases.
                objCurrentFeed.PCT_DM = CDec(Convert.ToDouble(ToPoint(Me.txtPCT_DM.Text), CultureInfo.InvariantCulture))

                calc_PCT_TCT()
                calc_FCT_DM()
                calc_FCT_TCT()

            End If

        End If

    End Sub

    Private Sub txtSCT_TCT_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtSCT_TCT.LostFocus
        'validate
        If Not ValidPercentage(Me.txtSCT_TCT.Text) Then
            'bad entry then beep
            Beep()
            'return to original value
            Me.txtSCT_TCT.Text = strSCT_TCT
            'go back to control
            Me.txtSCT_TCT.Focus()
            Me.txtSCT_TCT.SelectAll()
        Else
            If Me.txtSCT_TCT.Text <> strSCT_TCT Then
                ' An edit to the share-of-TCT box sets objCurrentFeed.SCT. The DM-basis value is
                ' then derived from it, the reverse of the SCT_DM handler.
                objCurrentFeed.SCT = CDec(Convert.ToDouble(ToPoint(Me.txtSCT_TCT.Text), CultureInfo.InvariantCulture))
                calc_SCT_DM()
                calc_FCT_DM()
                calc_FCT_TCT()
            End If

        End If

    End Sub

    Private Sub txtPCT_TCT_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtPCT_TCT.LostFocus
        'validate
        If Not ValidPercentage(Me.txtPCT_TCT.Text) Then
            'bad entry then beep
            Beep()
            'return to original value
            Me.txtPCT_TCT.Text = strPCT_TCT
            'go back to control
            Me.txtPCT_TCT.Focus()
            Me.txtPCT_TCT.SelectAll()
        Else
            If Me.txtPCT_TCT.Text <> strPCT_TCT Then
                ' The PCT share is stored, then PCT_DM and both FCT values are recomputed, in the
                ' same order as for SCT.
                objCurrentFeed.PCT = CDec(Convert.ToDouble(ToPoint(Me.txtPCT_TCT.Text), CultureInfo.InvariantCulture))

                calc_PCT_DM()
                calc_FCT_DM()
                calc_FCT_TCT()
            End If

        End If

    End Sub

    Private Sub txtAlkaloids_DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtAlkaloids_DM.LostFocus
        'validate
        If Not ValidPercentage(Me.txtAlkaloids_DM.Text) Then
            'bad entry then beep
            Beep()
            'return to original value
            Me.txtAlkaloids_DM.Text = strAlkaloids_DM
            'go back to control
            Me.txtAlkaloids_DM.Focus()
            Me.txtAlkaloids_DM.SelectAll()
        Else
            If Me.txtAlkaloids_DM.Text <> strAlkaloids_DM Then
                ' Alkaloids feed only the TDC chain in this form, so calc_TDC is the sole
                ' follow-up, and it also refreshes NFC and adjusted NDF.
                objCurrentFeed.Alkaloids = CDec(Convert.ToDouble(ToPoint(Me.txtAlkaloids_DM.Text), CultureInfo.InvariantCulture))
                calc_TDC()
            End If

        End If

    End Sub

    Private Sub txtTerpenoids_DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtTerpenoids_DM.LostFocus
        'validate
        If Not ValidPercentage(Me.txtTerpenoids_DM.Text) Then
            'bad entry then beep
            Beep()
            'return to original value
            Me.txtTerpenoids_DM.Text = strTerpenoids_DM
            'go back to control
            Me.txtTerpenoids_DM.Focus()
            Me.txtTerpenoids_DM.SelectAll()
        Else
            If Me.txtTerpenoids_DM.Text <> strTerpenoids_DM Then
                ' Same single follow-up as Alkaloids: calc_TDC, which cascades to NFC and adjusted
                ' NDF.
                objCurrentFeed.Terpenoids = CDec(Convert.ToDouble(ToPoint(Me.txtTerpenoids_DM.Text), CultureInfo.InvariantCulture))
                calc_TDC()
            End If

        End If

    End Sub

    Private Sub txtODC_DM_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtODC_DM.LostFocus
        'validate
        If Not ValidPercentage(Me.txtODC_DM.Text) Then
            'bad entry then beep
            Beep()
            'return to original value
            Me.txtODC_DM.Text = strODC_DM
            'go back to control
            Me.txtODC_DM.Focus()
            Me.txtODC_DM.SelectAll()
        Else
            If Me.txtODC_DM.Text <> strODC_DM Then
                ' ODC joins Alkaloids and Terpenoids as the inputs that trigger calc_TDC from this
                ' region.
                objCurrentFeed.ODC = CDec(Convert.ToDouble(ToPoint(Me.txtODC_DM.Text), CultureInfo.InvariantCulture))
                calc_TDC()
            End If

        End If

    End Sub

#End Region

#Region "GotFocus - keeping original value"

    Private Sub txtTCT_DM_GotFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtTCT_DM.GotFocus
        ' The text saved here is both the value restored after invalid input and the baseline for
        ' the change check in txtTCT_DM_LostFocus.
        strTCT_DM = Me.txtTCT_DM.Text
    End Sub

    Private Sub txtSCT_DM_GotFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtSCT_DM.GotFocus
        ' Snapshot for txtSCT_DM_LostFocus. A programmatic Text change while the box has focus is
        ' not captured.
        strSCT_DM = Me.txtSCT_DM.Text
    End Sub

    Private Sub txtPCT_DM_GotFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtPCT_DM.GotFocus
        strPCT_DM = Me.txtPCT_DM.Text
    End Sub

    Private Sub txtSCT_TCT_GotFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtSCT_TCT.GotFocus
        strSCT_TCT = Me.txtSCT_TCT.Text
    End Sub

    Private Sub txtPCT_TCT_GotFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtPCT_TCT.GotFocus
        strPCT_TCT = Me.txtPCT_TCT.Text
    End Sub

    Private Sub txtAlkaloids_DM_GotFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtAlkaloids_DM.GotFocus
        strAlkaloids_DM = Me.txtAlkaloids_DM.Text
    End Sub

    Private Sub txtTerpenoids_DM_GotFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtTerpenoids_DM.GotFocus
        strTerpenoids_DM = Me.txtTerpenoids_DM.Text
    End Sub

    Private Sub txtODC_DM_GotFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtODC_DM.GotFocus
        ' Each GotFocus handler overwrites its str field on every focus. The restore value is
        ' therefore always the text shown when the user last entered the box, not the last value
        ' stored in the feed.
        strODC_DM = Me.txtODC_DM.Text
    End Sub

#End Region

#End Region

#Region "calculations for other (non-level 0) Fields"

#Region "Dry Matter Basis calculations"

    ''' <summary>
    ''' TCT_DM is shown from the feed's TCT property. The feed method called is calc_TCT, the same
    ''' property that txtTCT_DM_LostFocus assigns.
    ''' </summary>
    Private Sub calc_TCT_DM()
        objCurrentFeed.calc_TCT()
        txtTCT_DM.Text = Format(objCurrentFeed.TCT, FeedNavFields_FormatString)
        txtTCT_DM.ForeColor = GetColor(CDbl(objCurrentFeed.TCT))
    End Sub

    Private Sub calc_SCT_DM()
        objCurrentFeed.calc_SCT_DM()
        txtSCT_DM.Text = Format(objCurrentFeed.SCT_DM, FeedNavFields_FormatString)
        txtSCT_DM.ForeColor = GetColor(CDbl(objCurrentFeed.SCT_DM))
    End Sub

    Private Sub calc_PCT_DM()
        objCurrentFeed.calc_PCT_DM()
        txtPCT_DM.Text = Format(objCurrentFeed.PCT_DM, FeedNavFields_FormatString)
        txtPCT_DM.ForeColor = GetColor(CDbl(objCurrentFeed.PCT_DM))
    End Sub

    ''' <summary>
    ''' FCT_DM is refreshed after edits to TCT, SCT_DM, PCT_DM, SCT and PCT, so any new input that
    ''' changes a carbohydrate part should end with this call too.
    ''' </summary>
    Private Sub calc_FCT_DM()
        objCurrentFeed.calc_FCT_DM()
        txtFCT_DM.Text = Format(objCurrentFeed.FCT_DM, FeedNavFields_FormatString)
        txtFCT_DM.ForeColor = GetColor(CDbl(objCurrentFeed.FCT_DM))
    End Sub

#End Region

#Region "Total Carbohydrates section"

#Region "Total Carbohydrates Columns"

    ''' <summary>
    ''' The share-of-TCT value is kept in the feed's SCT property, which is also what
    ''' txtSCT_TCT_LostFocus assigns on a user edit.
    ''' </summary>
    Private Sub calc_SCT_TCT()
        objCurrentFeed.calc_SCT_TCT()
        txtSCT_TCT.Text = Format(objCurrentFeed.SCT, FeedNavFields_FormatString)
        txtSCT_TCT.ForeColor = GetColor(CDbl(objCurrentFeed.SCT))
    End Sub

    Private Sub calc_PCT_TCT()
        objCurrentFeed.calc_PCT_TCT()
        txtPCT_TCT.Text = Format(objCurrentFeed.PCT, FeedNavFields_FormatString)
        txtPCT_TCT.ForeColor = GetColor(CDbl(objCurrentFeed.PCT))
    End Sub

    ''' <summary>
    ''' FCT is read back into txtFCT_TCT. No LostFocus handler in this form edits FCT directly, so
    ''' it changes only through this helper.
    ''' </summary>
    Private Sub calc_FCT_TCT()
        objCurrentFeed.calc_FCT_TCT()
        txtFCT_TCT.Text = Format(objCurrentFeed.FCT, FeedNavFields_FormatString)
        txtFCT_TCT.ForeColor = GetColor(CDbl(objCurrentFeed.FCT))
    End Sub

#End Region

#Region "NonStructural Carbohydrates"

    ''' <summary>
    ''' TDC_DM is computed and displayed before NFC and adjusted NDF are refreshed. Both follow-up
    ''' calls run on every TDC recalculation, which happens after TCT, Alkaloids, Terpenoids and ODC
    ''' edits.
    ''' </summary>
    Private Sub calc_TDC()
        objCurrentFeed.calc_TDC_DM()

        txtTDC.Text = Format(objCurrentFeed.TDC_DM, FeedNavFields_FormatString)
        txtTDC.ForeColor = GetColor(CDbl(objCurrentFeed.TDC_DM))

        ' Called after txtTDC is updated, so the feed's NFC calculation runs with the new TDC_DM
        ' already stored.
        calc_NFCDM()
        calc_AdjNDFDM()
    End Sub

#End Region

#End Region

#End Region

#Region "Native Protein calculations"

#Region "Native Protein"

    ''' <summary>
    ''' Toggling the box stores nothing here. It reruns the same NFC and adjusted NDF recalculations
    ''' that calc_TDC ends with, so those results reflect the new checked state if the feed reads
    ''' it.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles CheckBox4.CheckedChanged
        calc_NFCDM()
        calc_AdjNDFDM()
    End Sub

#End Region

#End Region

#Region "Ash Analysis Calculations"


#Region "New code to cascade level 0.1 to NonMin level"

    ''' <summary>
    ''' Ash entered on the DM basis feeds every per-mineral Ash calculation in turn. The cascade
    ''' runs only when the text differs from the GotFocus snapshot in strAshDM.
    ''' </summary>
    Private Sub txtAshDM_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
        txtAshDM.LostFocus
        'validate
        If Not ValidPercentage(Me.txtAshDM.Text) Then
            'bad entry then beep
            Beep()
            'return to original value
            Me.txtAshDM.Text = strAshDM
            'go back to control
            Me.txtAshDM.Focus()
            Me.txtAshDM.SelectAll()
        Else
            ' On invalid input the restore covers only txtAshDM. The Level0_1 box is copied only
            ' after validation and a detected change, so it keeps its previous text otherwise.
            If Me.txtAshDM.Text <> strAshDM Then

                'update both Ash column Fields too
                Me.txtAshDM_Level0_1.Text = Me.txtAshDM.Text
                ' The Level0_1 box gets the raw typed text, while the feed stores the
                ' invariant-culture parse of ToPoint's result. For example, "6.2" becomes 6.2 in
                ' objCurrentFeed.Ash.
                objCurrentFeed.Ash = CDec(Convert.ToDouble(ToPoint(Me.txtAshDM.Text), CultureInfo.InvariantCulture))

                'cascade Assignment of Ash value to all Level1 fields
                calc_CaAsh()
                ' The mineral helpers run one after another from the new Ash value. Adding a
                ' mineral means adding its calc_ call to this list, or its box keeps the old
                ' result.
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

                ' CHO, Weiss and TDNRef are recalculated after every mineral helper has run, so
                ' they see the feed's mineral values already updated for the new Ash.
                calc_CHODM()
                calc_Weiss()
                calc_TDNRef()
            End If

        End If

    End Sub

#End Region

#End Region

End Class
