' Keeps the fatty-acid boxes of the feed form in step with objCurrentFeed, where each acid and
' total is shown in DM, EE and TFA columns. When a box gets focus, its GotFocus handler saves the
' current text in a matching str field. When it loses focus, its LostFocus handler checks the text
' with ValidPercentage. Bad input restores the saved text and sends focus back. Changed valid
' input is parsed, written to one objCurrentFeed property, and followed by calc_ calls that
' refresh the dependent boxes. Each calc_ wrapper runs the feed's own method of the same name,
' then writes the formatted result and a colour back into its text box, so the saved text must be
' taken on GotFocus before any edit.
Imports System.Drawing
Imports C1.Win.C1List
Imports C1.Win.C1Command
Imports C1.Win.C1TrueDBGrid

Imports RALRANIX.ClassDefinitions



Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region "Events"


    ''' <summary>
    ''' Commits an edit of txtC180DM. The other boxes of this acid are refreshed from the new DM
    ''' value first, then the three Other totals.
    ''' </summary>
    Private Sub txtC180DM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC180DM.LostFocus
        ' A rejected entry never reaches objCurrentFeed, so the feed keeps the value it held when
        ' the box gained focus.
        If ValidPercentage(txtC180DM.Text) = False Then
            Beep()
            ' strC180DM holds the text captured by txtC180DM_GotFocus, so the box returns to what
            ' it showed before the user started typing.
            txtC180DM.Text = strC180DM
            ' Focus and SelectAll put the user back in the box with its text highlighted, so the
            ' next keystroke replaces it.
            txtC180DM.Focus()
            txtC180DM.SelectAll()
        Else
            ' The empty branch is used when the text is unchanged, for example when the user only
            ' tabs through the box. The stored value is then left as is, rather than being
            ' replaced by a re-parse of the formatted display text, and no recalculation runs.
            If txtC180DM.Text = strC180DM Then
            Else
                ' The text passes through CommonHelper.ToPoint and is parsed with the invariant
                ' culture, so a period is the decimal separator whatever the user's locale. For
                ' example, "12.5" becomes 12.5D and is stored through Double, then converted to
                ' Decimal.
                objCurrentFeed.C18_0_DM = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC180DM.Text), System.Globalization.CultureInfo.InvariantCulture))
                ' This acid's EE and TFA boxes are refreshed before the Other totals below, so any
                ' total that reads them sees the new values.
                calc_C180EE()
                calc_C180TFA()
                ' The three Other totals run last, in the order DM, EE, TFA, after every per-acid
                ' refresh in this handler.
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC181cDM into C18_1_c_DM, using the same validate, compare and recalculate steps
    ''' as txtC180DM_LostFocus.
    ''' </summary>
    Private Sub txtC181cDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181cDM.LostFocus
        If ValidPercentage(txtC181cDM.Text) = False Then
            Beep()
            txtC181cDM.Text = strC181cDM
            txtC181cDM.Focus()
            txtC181cDM.SelectAll()

        Else
            If txtC181cDM.Text = strC181cDM Then
            Else
                ' The parse is culture-independent, as in the C180 DM handler.
                objCurrentFeed.C18_1_c_DM = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC181cDM.Text), System.Globalization.CultureInfo.InvariantCulture))
                ' Only this acid's EE and TFA values are recomputed. The other acids are
                ' untouched, apart from the Other totals that follow.
                calc_C181cEE()
                calc_C181cTFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits txtC181tDM into C18_1_t_DM, then refreshes this acid's EE and TFA boxes and the
    ''' three Other totals, in that order.
    ''' </summary>
    Private Sub txtC181tDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181tDM.LostFocus
        If ValidPercentage(txtC181tDM.Text) = False Then
            Beep()
            txtC181tDM.Text = strC181tDM
            txtC181tDM.Focus()
            txtC181tDM.SelectAll()

        Else
            If txtC181tDM.Text = strC181tDM Then
            Else
                objCurrentFeed.C18_1_t_DM = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC181tDM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_C181tEE()
                calc_C181tTFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits txtC182DM into C18_2_DM, with the same flow as the other DM handlers: rollback on
    ''' invalid input, skip on unchanged text.
    ''' </summary>
    Private Sub txtC182DM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC182DM.LostFocus
        If ValidPercentage(txtC182DM.Text) = False Then
            Beep()
            txtC182DM.Text = strC182DM
            txtC182DM.Focus()
            txtC182DM.SelectAll()

        Else
            If txtC182DM.Text = strC182DM Then
            Else
                objCurrentFeed.C18_2_DM = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC182DM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_C182EE()
                calc_C182TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits txtC183DM into C18_3_DM, then refreshes the EE and TFA boxes of C183 before the
    ''' Other totals.
    ''' </summary>
    Private Sub txtC183DM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC183DM.LostFocus
        If ValidPercentage(txtC183DM.Text) = False Then
            Beep()
            txtC183DM.Text = strC183DM
            txtC183DM.Focus()
            txtC183DM.SelectAll()

        Else
            If txtC183DM.Text = strC183DM Then
            Else
                objCurrentFeed.C18_3_DM = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC183DM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_C183EE()
                calc_C183TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits the total entered in txtTFAEE. Unlike the per-acid handlers, it fans out: every
    ''' acid's TFA value is recomputed here, but no acid's DM or EE box is touched.
    ''' </summary>
    Private Sub txtTFAEE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTFAEE.LostFocus
        If ValidPercentage(txtTFAEE.Text) = False Then
            Beep()
            txtTFAEE.Text = strTFAEE
            txtTFAEE.Focus()
            txtTFAEE.SelectAll()

        Else
            If txtTFAEE.Text = strTFAEE Then
            Else
                ' The value is stored in objCurrentFeed.TFA, the property that calc_TFADM and the
                ' per-acid TFA recalculations below work from.
                objCurrentFeed.TFA = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtTFAEE.Text), System.Globalization.CultureInfo.InvariantCulture))
                ' TFA DM is refreshed first, then the pigment and Other values in DM, then the
                ' pigment and Other values in EE.
                calc_TFADM()
                calc_PigmentsDM()
                calc_OtherDM()
                calc_PigmentsEE()


                calc_OtherEE()
                ' Each acid's TFA value is recomputed in turn, from C120 through C183, because all
                ' of them change when the total changes.
                calc_C120TFA()
                calc_C140TFA()
                calc_C160TFA()
                calc_C161TFA()
                calc_C180TFA()
                calc_C181cTFA()
                calc_C181tTFA()
                calc_C182TFA()
                calc_C183TFA()
                ' OtherTFA runs after all nine per-acid TFA updates, so it follows every one of
                ' them.
                calc_OtherTFA()

            End If
        End If

    End Sub


    ''' <summary>
    ''' Commits txtGlycerolEE into Glycerol_EE and updates the glycerol, pigment and Other values.
    ''' No per-acid value is recomputed.
    ''' </summary>
    Private Sub txtGlycerolEE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGlycerolEE.LostFocus

        If ValidPercentage(txtGlycerolEE.Text) = False Then
            Beep()
            txtGlycerolEE.Text = strGlycerolEE
            txtGlycerolEE.Focus()
            txtGlycerolEE.SelectAll()

        Else
            If txtGlycerolEE.Text = strGlycerolEE Then
            Else
                ' calc_GlycerolDM below shows objCurrentFeed.Glycerol, not a property named
                ' Glycerol_DM, so the DM box reflects whatever the feed method writes there.
                objCurrentFeed.Glycerol_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtGlycerolEE.Text), System.Globalization.CultureInfo.InvariantCulture))

                ' Glycerol DM is refreshed before pigments and Other, in both DM and EE, and
                ' OtherTFA comes last.
                calc_GlycerolDM()
                calc_PigmentsDM()
                calc_OtherDM()
                calc_PigmentsEE()

                calc_OtherEE()
                calc_OtherTFA()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits an EE entry for C120 into C12_0_EE. From the EE value it recomputes this acid's DM
    ''' and TFA boxes, the reverse of the DM handlers, then the Other totals.
    ''' </summary>
    Private Sub txtC120EE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC120EE.LostFocus
        If ValidPercentage(txtC120EE.Text) = False Then
            Beep()
            txtC120EE.Text = strC120EE
            txtC120EE.Focus()
            txtC120EE.SelectAll()

        Else
            If txtC120EE.Text = strC120EE Then
            Else
                objCurrentFeed.C12_0_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC120EE.Text), System.Globalization.CultureInfo.InvariantCulture))

                ' calc_C120DM both updates the feed and writes txtC120DM, so the DM box changes
                ' even though the user typed in the EE box.
                calc_C120DM()
                calc_C120TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC140EE into C14_0_EE, then refreshes txtC140DM, the C140 TFA value and the three
    ''' Other totals.
    ''' </summary>
    Private Sub txtC140EE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC140EE.LostFocus
        If ValidPercentage(txtC140EE.Text) = False Then
            Beep()
            txtC140EE.Text = strC140EE
            txtC140EE.Focus()
            txtC140EE.SelectAll()

        Else
            If txtC140EE.Text = strC140EE Then
            Else
                objCurrentFeed.C14_0_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC140EE.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C140DM()
                calc_C140TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC160EE into C16_0_EE. It follows the C120 EE pattern, with DM first and TFA
    ''' second.
    ''' </summary>
    Private Sub txtC160EE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC160EE.LostFocus
        If ValidPercentage(txtC160EE.Text) = False Then
            Beep()
            txtC160EE.Text = strC160EE
            txtC160EE.Focus()
            txtC160EE.SelectAll()

        Else
            If txtC160EE.Text = strC160EE Then
            Else
                objCurrentFeed.C16_0_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC160EE.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C160DM()
                calc_C160TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC161EE into C16_1_EE, then refreshes the DM and TFA values of C161 and the Other
    ''' totals.
    ''' </summary>
    Private Sub txtC161EE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC161EE.LostFocus
        If ValidPercentage(txtC161EE.Text) = False Then
            Beep()
            txtC161EE.Text = strC161EE
            txtC161EE.Focus()
            txtC161EE.SelectAll()

        Else
            If txtC161EE.Text = strC161EE Then
            Else
                objCurrentFeed.C16_1_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC161EE.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C161DM()
                calc_C161TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC180EE into C18_0_EE. The resulting calc_C180DM rewrites txtC180DM, whose own
    ''' LostFocus only acts on user edits.
    ''' </summary>
    Private Sub txtC180EE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC180EE.LostFocus
        If ValidPercentage(txtC180EE.Text) = False Then
            Beep()
            txtC180EE.Text = strC180EE
            txtC180EE.Focus()
            txtC180EE.SelectAll()

        Else
            If txtC180EE.Text = strC180EE Then
            Else
                objCurrentFeed.C18_0_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC180EE.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C180DM()
                calc_C180TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC181cEE into C18_1_c_EE, then recomputes C181c in DM and TFA and the Other
    ''' totals.
    ''' </summary>
    Private Sub txtC181cEE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181cEE.LostFocus
        If ValidPercentage(txtC181cEE.Text) = False Then
            Beep()
            txtC181cEE.Text = strC181cEE
            txtC181cEE.Focus()
            txtC181cEE.SelectAll()

        Else
            If txtC181cEE.Text = strC181cEE Then
            Else
                objCurrentFeed.C18_1_c_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC181cEE.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C181cDM()
                calc_C181cTFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC181tEE into C18_1_t_EE, with the same order as the other EE handlers: DM, TFA,
    ''' then OtherDM, OtherEE and OtherTFA.
    ''' </summary>
    Private Sub txtC181tEE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181tEE.LostFocus
        If ValidPercentage(txtC181tEE.Text) = False Then
            Beep()
            txtC181tEE.Text = strC181tEE
            txtC181tEE.Focus()
            txtC181tEE.SelectAll()

        Else
            If txtC181tEE.Text = strC181tEE Then
            Else
                objCurrentFeed.C18_1_t_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC181tEE.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C181tDM()
                calc_C181tTFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC182EE into C18_2_EE and refreshes the other two columns of C182 and the Other
    ''' totals.
    ''' </summary>
    Private Sub txtC182EE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC182EE.LostFocus
        If ValidPercentage(txtC182EE.Text) = False Then
            Beep()
            txtC182EE.Text = strC182EE
            txtC182EE.Focus()
            txtC182EE.SelectAll()

        Else
            If txtC182EE.Text = strC182EE Then
            Else
                objCurrentFeed.C18_2_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC182EE.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C182DM()
                calc_C182TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC183EE into C18_3_EE, the last EE handler, with the same recalculation order.
    ''' </summary>
    Private Sub txtC183EE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC183EE.LostFocus
        If ValidPercentage(txtC183EE.Text) = False Then
            Beep()
            txtC183EE.Text = strC183EE
            txtC183EE.Focus()
            txtC183EE.SelectAll()

        Else
            If txtC183EE.Text = strC183EE Then
            Else
                objCurrentFeed.C18_3_EE = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC183EE.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C183DM()
                calc_C183TFA()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits a TFA-column entry for C120 into C12_0, the property without a DM or EE suffix. The
    ''' EE and DM values are then derived from it.
    ''' </summary>
    Private Sub txtC120TFA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC120TFA.LostFocus
        If ValidPercentage(txtC120TFA.Text) = False Then
            Beep()
            txtC120TFA.Text = strC120TFA
            txtC120TFA.Focus()
            txtC120TFA.SelectAll()

        Else
            If txtC120TFA.Text = strC120TFA Then
            Else
                objCurrentFeed.C12_0 = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC120TFA.Text), System.Globalization.CultureInfo.InvariantCulture))

                ' calc_C120EE_TFA is used here instead of calc_C120EE, which the DM handlers call.
                ' The EE refresh runs before calc_C120DM.
                calc_C120EE_TFA()
                calc_C120DM()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC140TFA into C14_0, then runs calc_C140EE_TFA, calc_C140DM and the Other totals.
    ''' </summary>
    Private Sub txtC140TFA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC140TFA.LostFocus
        If ValidPercentage(txtC140TFA.Text) = False Then
            Beep()
            txtC140TFA.Text = strC140TFA
            txtC140TFA.Focus()
            txtC140TFA.SelectAll()

        Else
            If txtC140TFA.Text = strC140TFA Then
            Else
                objCurrentFeed.C14_0 = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC140TFA.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C140EE_TFA()
                calc_C140DM()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC160TFA into C16_0. The order is the same as in the other TFA handlers: EE from
    ''' TFA, then DM, then the Other totals.
    ''' </summary>
    Private Sub txtC160TFA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC160TFA.LostFocus
        If ValidPercentage(txtC160TFA.Text) = False Then
            Beep()
            txtC160TFA.Text = strC160TFA
            txtC160TFA.Focus()
            txtC160TFA.SelectAll()

        Else
            If txtC160TFA.Text = strC160TFA Then
            Else
                objCurrentFeed.C16_0 = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC160TFA.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C160EE_TFA()
                calc_C160DM()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC161TFA into C16_1, then rederives the EE and DM values of C161 and the three
    ''' Other totals.
    ''' </summary>
    Private Sub txtC161TFA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC161TFA.LostFocus
        If ValidPercentage(txtC161TFA.Text) = False Then
            Beep()
            txtC161TFA.Text = strC161TFA
            txtC161TFA.Focus()
            txtC161TFA.SelectAll()

        Else
            If txtC161TFA.Text = strC161TFA Then
            Else
                objCurrentFeed.C16_1 = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC161TFA.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C161EE_TFA()
                calc_C161DM()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC180TFA into C18_0. calc_C180DM rewrites txtC180DM after calc_C180EE_TFA has run.
    ''' </summary>
    Private Sub txtC180TFA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC180TFA.LostFocus
        If ValidPercentage(txtC180TFA.Text) = False Then
            Beep()
            txtC180TFA.Text = strC180TFA
            txtC180TFA.Focus()
            txtC180TFA.SelectAll()

        Else
            If txtC180TFA.Text = strC180TFA Then
            Else
                objCurrentFeed.C18_0 = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC180TFA.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C180EE_TFA()
                calc_C180DM()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC181cTFA into C18_1_c, then refreshes C181c in EE and DM and the Other totals.
    ''' </summary>
    Private Sub txtC181cTFA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181cTFA.LostFocus
        If ValidPercentage(txtC181cTFA.Text) = False Then
            Beep()
            txtC181cTFA.Text = strC181cTFA
            txtC181cTFA.Focus()
            txtC181cTFA.SelectAll()

        Else
            If txtC181cTFA.Text = strC181cTFA Then
            Else
                objCurrentFeed.C18_1_c = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC181cTFA.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C181cEE_TFA()
                calc_C181cDM()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC181tTFA into C18_1_t, with the same EE-then-DM order as the other TFA handlers.
    ''' </summary>
    Private Sub txtC181tTFA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181tTFA.LostFocus
        If ValidPercentage(txtC181tTFA.Text) = False Then
            Beep()
            txtC181tTFA.Text = strC181tTFA
            txtC181tTFA.Focus()
            txtC181tTFA.SelectAll()

        Else
            If txtC181tTFA.Text = strC181tTFA Then
            Else
                objCurrentFeed.C18_1_t = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC181tTFA.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C181tEE_TFA()
                calc_C181tDM()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC182TFA into C18_2 and refreshes the EE and DM values of C182 before the Other
    ''' totals.
    ''' </summary>
    Private Sub txtC182TFA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC182TFA.LostFocus
        If ValidPercentage(txtC182TFA.Text) = False Then
            Beep()
            txtC182TFA.Text = strC182TFA
            txtC182TFA.Focus()
            txtC182TFA.SelectAll()

        Else
            If txtC182TFA.Text = strC182TFA Then
            Else
                objCurrentFeed.C18_2 = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC182TFA.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C182EE_TFA()
                calc_C182DM()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits txtC183TFA into C18_3, the last TFA handler, with the same recalculation order.
    ''' </summary>
    Private Sub txtC183TFA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC183TFA.LostFocus
        If ValidPercentage(txtC183TFA.Text) = False Then
            Beep()
            txtC183TFA.Text = strC183TFA
            txtC183TFA.Focus()
            txtC183TFA.SelectAll()

        Else
            If txtC183TFA.Text = strC183TFA Then
            Else
                objCurrentFeed.C18_3 = CDec(Convert.ToDouble(CommonHelper.ToPoint(txtC183TFA.Text), System.Globalization.CultureInfo.InvariantCulture))

                calc_C183EE_TFA()
                calc_C183DM()
                calc_OtherDM()
                calc_OtherEE()
                calc_OtherTFA()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the text of txtEEDM at focus time. Each GotFocus handler below does the same for its
    ''' own box, giving LostFocus a value to restore and to compare against.
    ''' </summary>
    Private Sub txtEEDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEEDM.GotFocus
        strEEDM = txtEEDM.Text
    End Sub


    ''' <summary>
    ''' Saves the shown TFA DM text. calc_TFADM may overwrite this box at any time, so the saved
    ''' value is whatever was displayed when focus arrived.
    ''' </summary>
    Private Sub txtTFADM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTFADM.GotFocus
        strTFADM = txtTFADM.Text
    End Sub


    ''' <summary>
    ''' Saves txtGlycerolDM, a box that calc_GlycerolDM fills from objCurrentFeed.Glycerol.
    ''' </summary>
    Private Sub txtGlycerolDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGlycerolDM.GotFocus
        strGlycerolDM = txtGlycerolDM.Text
    End Sub

    ''' <summary>
    ''' Saves txtC120DM. calc_C120DM can rewrite this box after EE or TFA edits, so the snapshot is
    ''' taken fresh on each focus.
    ''' </summary>
    Private Sub txtC120DM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC120DM.GotFocus
        strC120DM = txtC120DM.Text
    End Sub

    Private Sub txtC140DM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC140DM.GotFocus
        strC140DM = txtC140DM.Text
    End Sub

    Private Sub txtC160DM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC160DM.GotFocus
        strC160DM = txtC160DM.Text
    End Sub

    Private Sub txtC161DM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC161DM.GotFocus
        strC161DM = txtC161DM.Text
    End Sub


    ''' <summary>
    ''' Saves the text that txtC180DM_LostFocus restores on invalid input and compares against to
    ''' detect a change.
    ''' </summary>
    Private Sub txtC180DM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC180DM.GotFocus
        strC180DM = txtC180DM.Text
    End Sub

    Private Sub txtC181cDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181cDM.GotFocus
        strC181cDM = txtC181cDM.Text
    End Sub

    Private Sub txtC181tDM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181tDM.GotFocus
        strC181tDM = txtC181tDM.Text
    End Sub

    Private Sub txtC182DM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC182DM.GotFocus
        strC182DM = txtC182DM.Text
    End Sub

    Private Sub txtC183DM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC183DM.GotFocus
        strC183DM = txtC183DM.Text
    End Sub

    ''' <summary>
    ''' Saves the txtTFAEE text. An unchanged TFA total therefore skips the wide recalculation in
    ''' txtTFAEE_LostFocus.
    ''' </summary>
    Private Sub txtTFAEE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTFAEE.GotFocus
        strTFAEE = txtTFAEE.Text
    End Sub


    Private Sub txtGlycerolEE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGlycerolEE.GotFocus
        strGlycerolEE = txtGlycerolEE.Text
    End Sub

    Private Sub txtC120EE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC120EE.GotFocus
        strC120EE = txtC120EE.Text
    End Sub

    Private Sub txtC140EE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC140EE.GotFocus
        strC140EE = txtC140EE.Text
    End Sub

    Private Sub txtC160EE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC160EE.GotFocus
        strC160EE = txtC160EE.Text
    End Sub

    Private Sub txtC161EE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC161EE.GotFocus
        strC161EE = txtC161EE.Text
    End Sub

    Private Sub txtC180EE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC180EE.GotFocus
        strC180EE = txtC180EE.Text
    End Sub

    Private Sub txtC181cEE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181cEE.GotFocus
        strC181cEE = txtC181cEE.Text
    End Sub

    Private Sub txtC181tEE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181tEE.GotFocus
        strC181tEE = txtC181tEE.Text
    End Sub

    Private Sub txtC182EE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC182EE.GotFocus
        strC182EE = txtC182EE.Text
    End Sub

    Private Sub txtC183EE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC183EE.GotFocus
        strC183EE = txtC183EE.Text
    End Sub


    ''' <summary>
    ''' Saves txtC120TFA for its LostFocus handler. The same saved text serves both the rollback and
    ''' the unchanged-text check.
    ''' </summary>
    Private Sub txtC120TFA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC120TFA.GotFocus
        strC120TFA = txtC120TFA.Text
    End Sub

    Private Sub txtC140TFA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC140TFA.GotFocus
        strC140TFA = txtC140TFA.Text
    End Sub

    Private Sub txtC160TFA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC160TFA.GotFocus
        strC160TFA = txtC160TFA.Text
    End Sub

    Private Sub txtC161TFA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC161TFA.GotFocus
        strC161TFA = txtC161TFA.Text
    End Sub

    Private Sub txtC180TFA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC180TFA.GotFocus
        strC180TFA = txtC180TFA.Text
    End Sub

    Private Sub txtC181cTFA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181cTFA.GotFocus
        strC181cTFA = txtC181cTFA.Text
    End Sub

    Private Sub txtC181tTFA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC181tTFA.GotFocus
        strC181tTFA = txtC181tTFA.Text
    End Sub

    Private Sub txtC182TFA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC182TFA.GotFocus
        strC182TFA = txtC182TFA.Text
    End Sub


    ''' <summary>
    ''' Saves txtC183TFA, the last snapshot handler, with the same pattern as all the others.
    ''' </summary>
    Private Sub txtC183TFA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC183TFA.GotFocus
        strC183TFA = txtC183TFA.Text
    End Sub

#End Region


#Region "Calculations"

    ''' <summary>
    ''' Each calc_ wrapper below lets the feed object compute the value, then displays the property
    ''' it reads and colours the box with GetColor of that same value. The display therefore always
    ''' matches the stored number.
    ''' </summary>
    Private Sub calc_TFADM()
        objCurrentFeed.calc_TFADM()
        ' Format with FeedNavFields_FormatString controls the displayed precision. A later
        ' unchanged-text check compares against this formatted text, not the full stored value.
        txtTFADM.Text = Format(objCurrentFeed.TFA_DM, FeedNavFields_FormatString)
        ' The colour is recomputed on every refresh, so it follows the current TFA_DM value.
        txtTFADM.ForeColor = GetColor(objCurrentFeed.TFA_DM)
    End Sub


    ''' <summary>
    ''' Runs the feed's glycerol DM method but reads Glycerol for both the text and the colour.
    ''' </summary>
    Private Sub calc_GlycerolDM()
        objCurrentFeed.calc_GlycerolDM()
        txtGlycerolDM.Text = Format(objCurrentFeed.Glycerol, FeedNavFields_FormatString)
        txtGlycerolDM.ForeColor = GetColor(objCurrentFeed.Glycerol)
    End Sub

    ''' <summary>
    ''' Runs the feed's pigments DM method and displays Pigment. Both the TFA and glycerol EE
    ''' handlers call it before the Other totals.
    ''' </summary>
    Private Sub calc_PigmentsDM()
        objCurrentFeed.calc_PigmentsDM()
        txtPigmentsDM.Text = Format(objCurrentFeed.Pigment, FeedNavFields_FormatString)
        txtPigmentsDM.ForeColor = GetColor(objCurrentFeed.Pigment)
    End Sub

    ''' <summary>
    ''' Refreshes C12_0_DM and txtC120DM, from both txtC120EE_LostFocus and txtC120TFA_LostFocus.
    ''' </summary>
    Private Sub calc_C120DM()
        objCurrentFeed.calc_C120DM()
        txtC120DM.Text = Format(objCurrentFeed.C12_0_DM, FeedNavFields_FormatString)
        txtC120DM.ForeColor = GetColor(objCurrentFeed.C12_0_DM)
    End Sub
    ''' <summary>
    ''' Refreshes C14_0_DM and its box, using the same format string and colour rule as the other
    ''' wrappers.
    ''' </summary>
    Private Sub calc_C140DM()
        objCurrentFeed.calc_C140DM()
        txtC140DM.Text = Format(objCurrentFeed.C14_0_DM, FeedNavFields_FormatString)
        txtC140DM.ForeColor = GetColor(objCurrentFeed.C14_0_DM)

    End Sub

    ''' <summary>
    ''' Refreshes C16_0_DM after a C160 EE or TFA edit.
    ''' </summary>
    Private Sub calc_C160DM()
        objCurrentFeed.calc_C160DM()
        txtC160DM.Text = Format(objCurrentFeed.C16_0_DM, FeedNavFields_FormatString)
        txtC160DM.ForeColor = GetColor(objCurrentFeed.C16_0_DM)
    End Sub

    ''' <summary>
    ''' Refreshes C16_1_DM and txtC161DM, with the colour taken from the same value.
    ''' </summary>
    Private Sub calc_C161DM()
        objCurrentFeed.calc_C161DM()
        txtC161DM.Text = Format(objCurrentFeed.C16_1_DM, FeedNavFields_FormatString)
        txtC161DM.ForeColor = GetColor(objCurrentFeed.C16_1_DM)
    End Sub

    ''' <summary>
    ''' Refreshes C18_0_DM. The text written here is what txtC180DM_GotFocus later saves.
    ''' </summary>
    Private Sub calc_C180DM()
        objCurrentFeed.calc_C180DM()
        txtC180DM.Text = Format(objCurrentFeed.C18_0_DM, FeedNavFields_FormatString)
        txtC180DM.ForeColor = GetColor(objCurrentFeed.C18_0_DM)
    End Sub

    ''' <summary>
    ''' Refreshes C18_1_c_DM and txtC181cDM after an EE or TFA edit of that acid.
    ''' </summary>
    Private Sub calc_C181cDM()
        objCurrentFeed.calc_C181cDM()
        txtC181cDM.Text = Format(objCurrentFeed.C18_1_c_DM, FeedNavFields_FormatString)
        txtC181cDM.ForeColor = GetColor(objCurrentFeed.C18_1_c_DM)
    End Sub

    ''' <summary>
    ''' Refreshes C18_1_t_DM and txtC181tDM, the last DM wrapper, with the same display and colour
    ''' steps.
    ''' </summary>
    Private Sub calc_C181tDM()
        objCurrentFeed.calc_C181tDM()
        txtC181tDM.Text = Format(objCurrentFeed.C18_1_t_DM, FeedNavFields_FormatString)
        txtC181tDM.ForeColor = GetColor(objCurrentFeed.C18_1_t_DM)
    End Sub

#End Region

End Class
