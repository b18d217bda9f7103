' Builds the farm selection list and keeps the breed-derived animal fields, decimal precision and
' language setting in step with the form's controls. getGrAnSt fills C1ComboBox2 from the farm's
' groups, animals and stages at the depth chosen by RadioButton1 to RadioButton3.
' Calculatebreedvalues looks up the breeds picked in C1ComboBox11 to C1ComboBox13, blends their
' values, writes them into the text boxes and saves them through SaveAnimalInfo.
' ManualTextChangeFlag is shared state: it is cleared while the code writes text boxes itself, so
' FarmInputs_TextChanged only copies typed edits into the stored body weight strings. Most
' text-change handlers only refresh frmHeifer when it is visible.
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.ClassDefinitions
Imports System.Globalization


Partial Public Class frmFarm
    Inherits System.Windows.Forms.Form

    ' getGrAnSt Gets Group, Animal & Stage
    Friend Sub getGrAnSt()
        ' A fresh RALRANIXGlobal is read on each call, and the combo is cleared first, so every
        ' run rebuilds the list rather than adding to it.
        Dim objGlobal As New RALRANIXGlobal
        Dim grName As String = String.Empty
        Dim anName As String = String.Empty
        Dim stName As String = String.Empty
        C1ComboBox2.Items.Clear()

        ' Each checked radio button adds its own level of entries: group names alone,
        ' "group/animal" pairs, or "group/animal/stage" paths for every stage of every animal.
        If RadioButton1.Checked = True Then
            For gp = 0 To objGlobal.Farm.Groups.Count - 1
                grName = objGlobal.Farm.Groups(gp).Name
                C1ComboBox2.Items.Add(grName)
            Next
        End If

        If RadioButton2.Checked = True Then
            For gp = 0 To objGlobal.Farm.Groups.Count - 1
                With objGlobal.Farm.Groups(gp)
                    For an = 0 To .Animals.Count - 1
                        Dim objAnimal As AnimalInfo = .Animals(an)
                        grName = .Name
                        anName = objAnimal.Name
                        C1ComboBox2.Items.Add(grName + "/" + anName)
                    Next
                End With
            Next
        End If

        If RadioButton3.Checked = True Then
            For gp = 0 To objGlobal.Farm.Groups.Count - 1
                With objGlobal.Farm.Groups(gp)
                    For an = 0 To .Animals.Count - 1
                        Dim objAnimal As AnimalInfo = .Animals(an)
                        For st = 0 To objAnimal.Stages.Count - 1
                            Dim objStage As StageInfo = objAnimal.Stages(st)
                            grName = .Name
                            anName = objAnimal.Name
                            stName = objStage.Name
                            C1ComboBox2.Items.Add(grName + "/" + anName + "/" + stName)
                        Next
                    Next
                End With
            Next
        End If
        ' The first entry is shown as the selection; when nothing was listed the combo text is
        ' left as it was.
        If C1ComboBox2.Items.Count > 0 Then
            C1ComboBox2.Text = CStr(C1ComboBox2.Items(0))
        End If
    End Sub
    'calls getGrAnSt to update anything not triggered by the changed control
    Private Sub GAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click, RadioButton3.CheckedChanged, RadioButton2.Click, RadioButton2.CheckedChanged, RadioButton1.Click, RadioButton1.CheckedChanged
        ' This handler runs for both Click and CheckedChanged, so one click can rebuild the list
        ' more than once; each rebuild starts from a cleared list and ends the same. It does
        ' nothing while the form is being built or while frmMap asks for selection changes to be
        ' ignored.
        If Constructing = True Or frmMap.IgnoreAnGrStSelection = True Then
            Exit Sub
        End If
        getGrAnSt()
        ' With an empty list nothing further runs for a selection, so the cursor is set back to
        ' the default here.
        If C1ComboBox2.Items.Count = 0 Then
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        If Constructing Then Exit Sub

        ' Only when SetFarmNavFieldsFormatString returns True is the new precision stored and
        ' applied.
        If SetFarmNavFieldsFormatString() Then
            Dim UserSettings As New RALRANIXSettings
            With UserSettings
                .UserSettings.DecimalPrecision = Convert.ToInt32(NumericUpDown1.Value)
            End With
            ' Precision and the user setting are updated before the settings are serialized and
            ' the fields rebuilt, so SetDataBindings and the format routines work with the new
            ' number of decimals; frmFeeds is then given the same value and reformatted.
            Precision = Convert.ToInt32(NumericUpDown1.Value)
            SerializeInitSettingsData()
            SetDataBindings()
            FarmNavFields_ApplyFormat()
            frmFeeds.NumericUpDown1.Value = NumericUpDown1.Value
            frmFeeds.FeedNavFields_ApplyFormat()
        End If
    End Sub

    Private Sub FarmInputs_TextChanged(sender As Object, e As EventArgs) Handles txtBodyWtFinal.TextChanged, txtGradeOtherSRW.TextChanged, txtBodyWtMature.TextChanged, txtBodyWtMean.TextChanged, txtBodyWtInitial.TextChanged
        Try
            ' Only text typed by the user is copied into mean, initial, final, mature and srw;
            ' writes made by SetDataBindings run with the flag cleared and are not copied back.
            ' Any exception in this handler is swallowed.
            If ManualTextChangeFlag Then
                mean = txtBodyWtMean.Text
                initial = txtBodyWtInitial.Text
                final = txtBodyWtFinal.Text
                mature = txtBodyWtMature.Text
                srw = txtGradeOtherSRW.Text
            End If
            If frmHeifer.Visible Then
                frmHeifer.UpdateFields()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' load the stored body weight values into the fields
    ''' </summary>
    Public Sub SetDataBindings()
        Try
            ' The flag is cleared so that the five text assignments below, which raise
            ' FarmInputs_TextChanged, do not write the same strings back; it is set again at the
            ' end.
            ManualTextChangeFlag = False
            txtBodyWtMean.Text = mean
            txtBodyWtInitial.Text = initial
            txtBodyWtFinal.Text = final
            txtBodyWtMature.Text = mature
            txtGradeOtherSRW.Text = srw
            ManualTextChangeFlag = True
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Sets NEm, L, birth weight, peak milk, peak fat, peak protein and first conception weight
    ''' from the chosen breeds' stored values.
    ''' </summary>
    Private Sub Calculatebreedvalues()
        ' In manual mode the text boxes keep what the user typed and nothing is recalculated.
        If blnAllowManualChangesBreedValues = True Then Exit Sub

        'code to initialise the parameters of this subroutine
        Dim tempNEma1 As Double = 0.0
        Dim tempL As Double = 0.0
        Dim tempBirthWt As Double = 0.0
        Dim tempPeakM As Double = 0.0
        Dim tempPeakMFat As Double = 0.0
        Dim tempPeakMProt As Double = 0.0
        Dim tempFirstConc As Double = 0.0

        'code to create the objects to hold data values
        Dim objContBreed As Breed = Nothing
        Dim objCrsbreed As Breed = Nothing
        Dim objTerbreed As Breed = Nothing

        'code to create a new instance RALRANIXData
        Dim objData As New RALRANIXData
        ' The number of labels returned for the animal type in C1ComboBox10 decides how many breed
        ' combos take part: one label uses only C1ComboBox11, two add C1ComboBox12, three add
        ' C1ComboBox13.
        Dim breedList() As String = objData.DisplayData.GetBreedLabels(C1ComboBox10.Text)

        'This code checks the number of breeds selected for the animal type. If more than 1 breed is selected
        'the value for this parameter is the average
        If C1ComboBox11.Text <> vbNullString AndAlso breedList.Length > 0 Then
            ' Breeds are matched by comparing each stored breed name with the combo text; if names
            ' repeat, the last match in the list wins.
            For Each item In objData.DisplayData.CattleBreed.GetBreedsDataList
                If item.Name.ToString() = C1ComboBox11.Text Then
                    objContBreed = item
                End If

                If breedList.Length > 1 Then
                    If C1ComboBox12.Text <> vbNullString AndAlso item.Name.ToString() = C1ComboBox12.Text Then
                        objCrsbreed = item
                    End If

                    If C1ComboBox13.Text <> vbNullString AndAlso breedList.Length > 2 AndAlso item.Name.ToString() = C1ComboBox13.Text Then
                        objTerbreed = item
                    End If
                End If
            Next
        End If


        ' When no main breed is chosen, or the label count and the filled combos do not match a
        ' case below, every value stays 0.0 and zeros are written to the fields.
        If C1ComboBox11.Text <> vbNullString Then
            If breedList.Length = 1 Then
                tempNEma1 = Convert.ToDouble(objContBreed.NEm.ToString(), CultureInfo.InvariantCulture)
                tempL = Convert.ToDouble(objContBreed.L.ToString(), CultureInfo.InvariantCulture)
                tempBirthWt = Convert.ToDouble(objContBreed.BirthWeight.ToString(), CultureInfo.InvariantCulture)
                tempPeakM = Convert.ToDouble(objContBreed.Peak_Milk.ToString(), CultureInfo.InvariantCulture)
                tempPeakMFat = Convert.ToDouble(objContBreed.Peak_Fat.ToString(), CultureInfo.InvariantCulture)
                tempPeakMProt = Convert.ToDouble(objContBreed.Peak_Protein.ToString(), CultureInfo.InvariantCulture)
                tempFirstConc = Convert.ToDouble(objContBreed.FirstConceptionWeight.ToString(), CultureInfo.InvariantCulture)
            ElseIf breedList.Length = 2 And C1ComboBox12.Text <> vbNullString Then
                tempNEma1 = (Convert.ToDouble(objContBreed.NEm.ToString(), CultureInfo.InvariantCulture) + Convert.ToDouble(objCrsbreed.NEm.ToString(), CultureInfo.InvariantCulture)) / 2
                tempL = (Convert.ToDouble(objContBreed.L.ToString(), CultureInfo.InvariantCulture) + Convert.ToDouble(objCrsbreed.L.ToString(), CultureInfo.InvariantCulture)) / 2
                tempBirthWt = (Convert.ToDouble(objContBreed.BirthWeight.ToString(), CultureInfo.InvariantCulture) + Convert.ToDouble(objCrsbreed.BirthWeight.ToString(), CultureInfo.InvariantCulture)) / 2
                tempPeakM = (Convert.ToDouble(objContBreed.Peak_Milk.ToString(), CultureInfo.InvariantCulture) + Convert.ToDouble(objCrsbreed.Peak_Milk.ToString(), CultureInfo.InvariantCulture)) / 2
                tempPeakMFat = (Convert.ToDouble(objContBreed.Peak_Fat.ToString(), CultureInfo.InvariantCulture) + Convert.ToDouble(objCrsbreed.Peak_Fat.ToString(), CultureInfo.InvariantCulture)) / 2
                tempPeakMProt = (Convert.ToDouble(objContBreed.Peak_Protein.ToString(), CultureInfo.InvariantCulture) + Convert.ToDouble(objCrsbreed.Peak_Protein.ToString(), CultureInfo.InvariantCulture)) / 2
                tempFirstConc = (Convert.ToDouble(objContBreed.FirstConceptionWeight.ToString(), CultureInfo.InvariantCulture) + Convert.ToDouble(objCrsbreed.FirstConceptionWeight.ToString(), CultureInfo.InvariantCulture)) / 2
            ElseIf breedList.Length = 3 And C1ComboBox12.Text <> vbNullString And C1ComboBox13.Text <> vbNullString Then
                tempNEma1 = (Convert.ToDouble(objContBreed.NEm.ToString(), CultureInfo.InvariantCulture) + (Convert.ToDouble(objCrsbreed.NEm.ToString(), CultureInfo.InvariantCulture) / 2) + (Convert.ToDouble(objTerbreed.NEm.ToString(), CultureInfo.InvariantCulture) / 2)) / 2
                tempL = (Convert.ToDouble(objContBreed.L.ToString(), CultureInfo.InvariantCulture) + (Convert.ToDouble(objCrsbreed.L.ToString(), CultureInfo.InvariantCulture) / 2) + (Convert.ToDouble(objTerbreed.L.ToString(), CultureInfo.InvariantCulture) / 2)) / 2
                tempBirthWt = (Convert.ToDouble(objContBreed.BirthWeight.ToString(), CultureInfo.InvariantCulture) + (Convert.ToDouble(objCrsbreed.BirthWeight.ToString(), CultureInfo.InvariantCulture) / 2) + (Convert.ToDouble(objTerbreed.BirthWeight.ToString(), CultureInfo.InvariantCulture) / 2)) / 2
                tempPeakM = (Convert.ToDouble(objContBreed.Peak_Milk.ToString(), CultureInfo.InvariantCulture) + (Convert.ToDouble(objCrsbreed.Peak_Milk.ToString(), CultureInfo.InvariantCulture) / 2) + (Convert.ToDouble(objTerbreed.Peak_Milk.ToString(), CultureInfo.InvariantCulture) / 2)) / 2
                tempPeakMFat = (Convert.ToDouble(objContBreed.Peak_Fat.ToString(), CultureInfo.InvariantCulture) + (Convert.ToDouble(objCrsbreed.Peak_Fat.ToString(), CultureInfo.InvariantCulture) / 2) + (Convert.ToDouble(objTerbreed.Peak_Fat.ToString(), CultureInfo.InvariantCulture) / 2)) / 2
                tempPeakMProt = (Convert.ToDouble(objContBreed.Peak_Protein.ToString(), CultureInfo.InvariantCulture) + (Convert.ToDouble(objCrsbreed.Peak_Protein.ToString(), CultureInfo.InvariantCulture) / 2) + (Convert.ToDouble(objTerbreed.Peak_Protein.ToString(), CultureInfo.InvariantCulture) / 2)) / 2
                tempFirstConc = (Convert.ToDouble(objContBreed.FirstConceptionWeight.ToString(), CultureInfo.InvariantCulture) + (Convert.ToDouble(objCrsbreed.FirstConceptionWeight.ToString(), CultureInfo.InvariantCulture) / 2) + (Convert.ToDouble(objTerbreed.FirstConceptionWeight.ToString(), CultureInfo.InvariantCulture) / 2)) / 2
            End If
        End If
        txtNEma1.Text = CStr(tempNEma1)
        txtL.Text = CStr(tempL)
        txtPeakMFat.Text = CStr(tempPeakMFat)
        txtPeakMProt.Text = CStr(tempPeakMProt)
        txtFirstConcWeight.Text = CStr(tempFirstConc)

        ' Only birth weight and peak milk are converted from kilograms to pounds when RadioButton5
        ' is checked; the other five values are written unconverted.
        If RadioButton5.Checked Then
            txtBweight.Text = CStr((Convert_KgToLb(CDec(tempBirthWt))))
            txtPeakMilk.Text = CStr((Convert_KgToLb(CDec(tempPeakM))))
        Else
            txtBweight.Text = CStr(tempBirthWt)
            txtPeakMilk.Text = CStr(tempPeakM)
        End If

        'code to save animal information
        SaveAnimalInfo(objCurrentAnimalInfo)

        ' The flag stays cleared while the formatted text is written back, so handlers that check
        ' it treat these writes as made by the code. This formatting runs after SaveAnimalInfo has
        ' been called.
        ManualTextChangeFlag = False
        ' Putting "0" in front lets an empty box parse as 0, and "12.5" becomes "012.5", which
        ' still parses to 12.5; the number is then shown using FeedNavFields_FormatString.
        txtBweight.Text = Format(Convert.ToDouble(ToPoint("0" + txtBweight.Text), CultureInfo.InvariantCulture), FeedNavFields_FormatString)
        txtPeakMilk.Text = Format(Convert.ToDouble(ToPoint("0" + txtPeakMilk.Text), CultureInfo.InvariantCulture), FeedNavFields_FormatString)
        txtFirstConcWeight.Text = Format(Convert.ToDouble(ToPoint("0" + txtFirstConcWeight.Text), CultureInfo.InvariantCulture), FeedNavFields_FormatString)
        ManualTextChangeFlag = True
    End Sub

    ''' <summary>
    ''' A change in any of the three breed combos refreshes the heifer page and, unless manual
    ''' editing is on, recalculates the breed values.
    ''' </summary>
    Private Sub C1ComboBox11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C1ComboBox11.SelectedIndexChanged, C1ComboBox12.SelectedIndexChanged, C1ComboBox13.SelectedIndexChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If

        If blnAllowManualChangesBreedValues = False Then
            Calculatebreedvalues()
        End If
    End Sub

    ''' <summary>
    ''' used to edit the breed values or use default value
    ''' </summary>
    Private Sub checkbox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        ' The flag is flipped, not read from CheckBox3.Checked, so it only tracks the box if the
        ' two start out matching.
        blnAllowManualChangesBreedValues = Not blnAllowManualChangesBreedValues
        ' Returning to computed values recalculates and saves them, then locks the seven breed
        ' fields. Turning manual mode on saves the current values and unlocks the same fields for
        ' editing.
        If blnAllowManualChangesBreedValues = False Then
            Calculatebreedvalues()
            SaveAnimalInfo(objCurrentAnimalInfo)
            txtNEma1.Enabled = False
            txtL.Enabled = False
            txtBweight.Enabled = False
            txtPeakMilk.Enabled = False
            txtPeakMFat.Enabled = False
            txtPeakMProt.Enabled = False
            txtFirstConcWeight.Enabled = False
        Else
            SaveAnimalInfo(objCurrentAnimalInfo)
            txtNEma1.Enabled = True
            txtL.Enabled = True
            txtBweight.Enabled = True
            txtPeakMilk.Enabled = True
            txtPeakMFat.Enabled = True
            txtPeakMProt.Enabled = True
            txtFirstConcWeight.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Updates heifer page fields
    ''' </summary>
    Private Sub txtFirstConcWeight_TextChanged(sender As Object, e As EventArgs) Handles txtFirstConcWeight.TextChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
    End Sub

    ''' <summary>
    ''' Changing the stage age refreshes the heifer page when it is visible and updates the unit
    ''' label next to the box.
    ''' </summary>
    Private Sub txtStageAge_TextChanged(sender As Object, e As EventArgs) Handles txtStageAge.TextChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
        ' Months are shown with the years in brackets. For example "18" gives "mo (1.5 yr)"; an
        ' empty box gives 0.
        lblStage_Age_Unit.Text = String.Format("mo ({0:F1} yr)", Val(ToPoint(txtStageAge.Text)) / 12.0)
    End Sub

    Private Sub txtCalvingInterval_TextChanged(sender As Object, e As EventArgs) Handles txtCalvingInterval.TextChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
    End Sub

    Private Sub txtCalvingFirstAge_TextChanged(sender As Object, e As EventArgs) Handles txtCalvingFirstAge.TextChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
    End Sub

    Private Sub txtDaysPregn_TextChanged(sender As Object, e As EventArgs) Handles txtDaysPregn.TextChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
    End Sub

    Private Sub txtDaysMilk_TextChanged(sender As Object, e As EventArgs) Handles txtDaysMilk.TextChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
    End Sub

    Private Sub txtLactNum_TextChanged(sender As Object, e As EventArgs) Handles txtLactatingNum.TextChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
    End Sub

    Private Sub txtMilkProduction_TextChanged(sender As Object, e As EventArgs) Handles txtMilkProduction.TextChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
    End Sub

    Private Sub txtPeakMilk_TextChanged(sender As Object, e As EventArgs) Handles txtPeakMilk.TextChanged
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
    End Sub

    ''' <summary>
    ''' The nine relative milk yield buttons only refresh the heifer page, and not while the form is
    ''' being built.
    ''' </summary>
    Private Sub RelativeMilkYield_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton27.CheckedChanged, RadioButton28.CheckedChanged, RadioButton29.CheckedChanged, RadioButton30.CheckedChanged, RadioButton31.CheckedChanged, RadioButton32.CheckedChanged, RadioButton33.CheckedChanged, RadioButton34.CheckedChanged, RadioButton35.CheckedChanged
        If Constructing Then Exit Sub
        If frmHeifer.Visible Then
            frmHeifer.UpdateFields()
        End If
    End Sub


    Private Sub txtBirthWt_LostFocus(sender As Object, e As EventArgs) Handles txtBirthWt.LostFocus
        ' When the box loses focus its text is reformatted; an empty box becomes 0 shown in
        ' FeedNavFields_FormatString.
        txtBirthWt.Text = Format(Convert.ToDouble(ToPoint("0" + txtBirthWt.Text), CultureInfo.InvariantCulture), FeedNavFields_FormatString)
    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        Dim objSettings As New RALRANIXSettings
        ' Nothing happens unless the language chosen in C1ComboBox3 differs from the stored one.
        If objSettings.UserSettings.Language <> C1ComboBox3.Text Then
            Dim strMessage As String
            strMessage = languageResourceManager.GetString("INFO_RESTART_APPLICATION")
            ' If the resource text is missing, a fixed English message is shown instead.
            If strMessage Is Nothing Then
                strMessage = "In order to apply the changes to language settings, application needs to be restarted. Do you want to restart now?"
            End If
            Dim dlgResult As DialogResult = MessageBox.Show(strMessage, ApplicationTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' Yes saves the new language and restarts the application; No saves it without
            ' restarting; Cancel or closing the dialog puts the stored language back into the
            ' combo.
            Select Case dlgResult
                Case Windows.Forms.DialogResult.Yes
                    objSettings.UserSettings.Language = C1ComboBox3.Text
                    SerializeInitSettingsData()
                    Try
                        System.Windows.Forms.Application.Restart()
                    Catch ex As Exception
                        ' If the restart throws, the error text is shown and the application
                        ' exits, so the saved language is used on the next start.
                        MessageBox.Show(Err.Description)
                        Application.Exit()
                    End Try

                Case Windows.Forms.DialogResult.No
                    objSettings.UserSettings.Language = C1ComboBox3.Text
                    SerializeInitSettingsData()
                Case Else
                    C1ComboBox3.Text = objSettings.UserSettings.Language
            End Select
        End If

    End Sub
End Class
