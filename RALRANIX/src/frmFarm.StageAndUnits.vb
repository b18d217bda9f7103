' Moves one production stage's data between a stage object and the farm form, and handles switches
' of mass unit, energy unit and ration basis. LoadStageInfo binds most stage text boxes to the
' object through one BindingSource and sets the radio buttons by hand. It also records the stage
' as the current object level, so a later SaveInputs routes to SaveStageInfo. LoadingStage is
' raised during the load so SaveStageInfo does nothing meanwhile. The unit handlers call
' ConvertAllUnits, which saves the screen first, converts the stored data, then reloads every
' view. Flags like Constructing and ChangingMassUnit make handlers ignore check changes made by
' code.
#Region "Imports"

Imports RALRANIX.ClassDefinitions
Imports System.IO

#End Region


Partial Public Class frmFarm
    Inherits System.Windows.Forms.Form

#Region "Variables - Local"

#End Region


#Region "Methods - Public"

    ''' <summary>
    ''' Fills the stage controls from stageObj; animalObj must not be Nothing, since its Sex picks
    ''' the production types offered. Nothing happens when stageObj is Nothing.
    ''' </summary>
    Public Sub LoadStageInfo(ByVal stageObj As ClassDefinitions.StageInfo, ByVal animalObj As ClassDefinitions.AnimalInfo)

        If stageObj IsNot Nothing Then

            ' populate form with current object values

            LoadingStage = True

            ' set global "current" variables to this object
            Me.objCurrentStageInfo = stageObj
            ' These current-object fields are what SaveInputs later reads to decide which object
            ' to write back.
            Me.objCurrentAnimalInfo = animalObj
            Me.currentObjLevel = CommonHelper.STAGE_LEVEL

            Dim ralranixDataCollection As New RALRANIXData()
            Dim localbindingSource As BindingSource

            ' An empty data member binds the controls straight to the stage object's own
            ' properties, so every binding below shares this one source.
            localbindingSource = New BindingSource(stageObj, "")

            Dim cmbProdType As C1.Win.C1Input.C1ComboBox
            cmbProdType = Me.C1ComboBox14
            cmbProdType.Items.Clear()
            ' Types depend on the animal's sex, so the list is rebuilt on each load rather than
            ' kept from a previous stage.
            cmbProdType.Items.AddRange(ralranixDataCollection.DisplayData.GetProductionTypes(animalObj.Sex))
            ' With a single possible type it is shown at once; with several, the bound
            ' ProductionType chooses the selection.
            If cmbProdType.Items.Count = 1 Then
                cmbProdType.Text = cmbProdType.Items(0)
            End If
            ' Windows Forms throws when a second binding is added for the same control property,
            ' so each control's old binding is cleared before rebinding to the new stage.
            cmbProdType.DataBindings.Clear()
            cmbProdType.DataBindings.Add("SelectedItem", localbindingSource, "ProductionType")
            cmbProdType = Nothing

            Me.txtStageAge.DataBindings.Clear()
            Me.txtStageAge.DataBindings.Add("Text", localbindingSource, "Age")
            Me.txtStageDays.DataBindings.Clear()
            Me.txtStageDays.DataBindings.Add("Text", localbindingSource, "DaysInStage")
            Me.txtNumAnimals.DataBindings.Clear()
            Me.txtNumAnimals.DataBindings.Add("Text", localbindingSource, "NumOfAnimals")

            ' Radio buttons are not data bound; a StageOption matching neither constant leaves
            ' both buttons as they were.
            Select Case stageObj.StageOption
                Case CommonHelper.USE_MEAN
                    Me.RadioButton14.Checked = True
                Case CommonHelper.USE_PERIOD
                    Me.RadioButton15.Checked = True
            End Select

            Me.txtBodyWtMature.DataBindings.Clear()
            Me.txtBodyWtMature.DataBindings.Add("Text", localbindingSource, "BodyWeightMature")
            Select Case stageObj.BodyWeightType
                Case "Full"
                    Me.RadioButton21.Checked = True
                Case "Shrunk"
                    Me.RadioButton22.Checked = True
                Case "Empty"
                    Me.RadioButton23.Checked = True
            End Select
            Me.CheckBox4.DataBindings.Clear()
            Me.CheckBox4.DataBindings.Add("Checked", localbindingSource, "IsIonophorePresent")
            Me.txtDaysPregn.DataBindings.Clear()
            Me.txtDaysPregn.DataBindings.Add("Text", localbindingSource, "DaysPregnant")
            Me.txtDaysMilk.DataBindings.Clear()
            Me.txtDaysMilk.DataBindings.Add("Text", localbindingSource, "DaysMilk")
            Me.txtLactatingNum.DataBindings.Clear()
            Me.txtLactatingNum.DataBindings.Add("Text", localbindingSource, "Lactation")
            Me.txtCalvingInterval.DataBindings.Clear()
            Me.txtCalvingInterval.DataBindings.Add("Text", localbindingSource, "CalvingInterval")
            Me.txtBirthWt.DataBindings.Clear()
            Me.txtBirthWt.DataBindings.Add("Text", localbindingSource, "BirthWeight")
            Me.txtCalvingFirstAge.DataBindings.Clear()
            Me.txtCalvingFirstAge.DataBindings.Add("Text", localbindingSource, "CalvingFirstAge")

            ' RelativeMilkProduction 1 to 9 maps to RadioButton27 to RadioButton35 in order, for
            ' example 4 checks RadioButton30; SaveStageInfo reverses the same mapping. Values
            ' outside 1 to 9 check nothing.
            Select Case stageObj.RelativeMilkProduction
                Case 1
                    Me.RadioButton27.Checked = True
                Case 2
                    Me.RadioButton28.Checked = True
                Case 3
                    Me.RadioButton29.Checked = True
                Case 4
                    Me.RadioButton30.Checked = True
                Case 5
                    Me.RadioButton31.Checked = True
                Case 6
                    Me.RadioButton32.Checked = True
                Case 7
                    Me.RadioButton33.Checked = True
                Case 8
                    Me.RadioButton34.Checked = True
                Case 9
                    Me.RadioButton35.Checked = True
            End Select

            ' Weights and condition scores are copied as text instead of bound, so edits reach the
            ' object only through SaveStageInfo.
            Me.txtBodyWtMean.Text = stageObj.BodyWeightMean
            Me.txtBodyWtInitial.Text = stageObj.BodyWeightInitial
            Me.txtBodyWtFinal.Text = stageObj.BodyWeightFinal
            Me.txtBCSMean.Text = stageObj.BodyConditionScoreMean
            Me.txtBCSInitial.Text = stageObj.BodyConditionScoreInitial
            Me.txtBCSFinal.Text = stageObj.BodyConditionScoreFinal
            ' The stored system strings "0_5", "1_5" and "1_9" must match those written by
            ' SaveStageInfo, or the choice is lost on reload.
            Select Case stageObj.BodyConditionScoreSystem
                Case "0_5"
                    Me.RadioButton24.Checked = True
                Case "1_5"
                    Me.RadioButton25.Checked = True
                Case "1_9"
                    Me.RadioButton26.Checked = True
            End Select

            'grading score for devoid, traces, slight, small and other
            Select Case stageObj.GradingSystemOption
                Case "Devoid"
                    Me.RadioButton16.Checked = True
                Case "Traces"
                    Me.RadioButton17.Checked = True
                Case "Slight"
                    Me.RadioButton18.Checked = True
                Case "Small"
                    Me.RadioButton19.Checked = True
                Case "Other"
                    Me.RadioButton20.Checked = True
            End Select
            Me.txtGradeOtherSRW.DataBindings.Clear()
            Me.txtGradeOtherSRW.DataBindings.Add("Text", localbindingSource, "GradingSystemOthersSRW")

            Select Case stageObj.MilkProteinType
                Case "Crude"
                    Me.RadioButton36.Checked = True
                Case "True"
                    Me.RadioButton37.Checked = True
            End Select
            Me.txtADG.DataBindings.Clear()
            Me.txtADG.DataBindings.Add("Text", localbindingSource, "ObsADG")
            Me.txtMilkProduction.DataBindings.Clear()
            Me.txtMilkProduction.DataBindings.Add("Text", localbindingSource, "MilkProduction")
            Me.txtMilkFat.DataBindings.Clear()
            Me.txtMilkFat.DataBindings.Add("Text", localbindingSource, "MilkFat")
            Me.txtMilkProtein.DataBindings.Clear()
            Me.txtMilkProtein.DataBindings.Add("Text", localbindingSource, "MilkProtein")

            Dim settings As New RALRANIXSettings
            ' Precision comes from user settings on every stage load, so it overrides any value
            ' left from the previous stage.
            NumericUpDown1.Value = settings.UserSettings.DecimalPrecision

            ' SetDataBindings shows the shared weights, so they take this stage's values first.
            mean = txtBodyWtMean.Text : initial = txtBodyWtInitial.Text : final = txtBodyWtFinal.Text : mature = txtBodyWtMature.Text : srw = txtGradeOtherSRW.Text
            SetDataBindings()
            FarmNavFields_ApplyFormat()

            ' Cleared only after all controls are set, so check changes raised during loading
            ' cannot make SaveStageInfo write partly loaded values back.
            LoadingStage = False

        End If

    End Sub

    ''' <summary>
    ''' Writes the stage controls into stageObj; it returns at once while a stage is loading, after
    ''' a save flagged by blnJustSaved, or when stageObj is Nothing.
    ''' </summary>
    Public Sub SaveStageInfo(ByVal stageObj As ClassDefinitions.StageInfo)

        If blnJustSaved Or LoadingStage Or stageObj Is Nothing Then
            Exit Sub
        End If

        stageObj.ProductionType = Me.C1ComboBox14.Text
        stageObj.Age = Me.txtStageAge.Text
        stageObj.DaysInStage = Me.txtStageDays.Text
        stageObj.NumOfAnimals = Me.txtNumAnimals.Text

        stageObj.IsIonophorePresent = Me.CheckBox4.Checked

        ' Select Case True takes the first checked button; with none checked StageOption keeps its
        ' old value, and the same holds for every radio group below.
        Select Case True
            Case Me.RadioButton14.Checked
                stageObj.StageOption = CommonHelper.USE_MEAN
            Case Me.RadioButton15.Checked
                stageObj.StageOption = CommonHelper.USE_PERIOD
        End Select


        ' A blank or "0" box leaves the stored weight unchanged, so clearing a field never wipes
        ' it; for example Final "0" keeps the old BodyWeightFinal. The value saved comes from the
        ' shared mean field, not from the text box.
        If Me.txtBodyWtMean.Text <> "" And Me.txtBodyWtMean.Text <> "0" Then
            stageObj.BodyWeightMean = Me.mean
        End If
        If Me.txtBodyWtInitial.Text <> "" And Me.txtBodyWtInitial.Text <> "0" Then
            stageObj.BodyWeightInitial = Me.initial
        End If
        If Me.txtBodyWtFinal.Text <> "" And Me.txtBodyWtFinal.Text <> "0" Then
            stageObj.BodyWeightFinal = Me.final
        End If
        If Me.txtBodyWtMature.Text <> "" And Me.txtBodyWtMature.Text <> "0" Then
            stageObj.BodyWeightMature = Me.mature
        End If

        ' Strings written here match the cases LoadStageInfo tests, "Full", "Shrunk" and "Empty".
        Select Case True
            Case Me.RadioButton21.Checked
                stageObj.BodyWeightType = "Full"
            Case Me.RadioButton22.Checked
                stageObj.BodyWeightType = "Shrunk"
            Case Me.RadioButton23.Checked
                stageObj.BodyWeightType = "Empty"
        End Select
        stageObj.BodyConditionScoreMean = Me.txtBCSMean.Text
        stageObj.BodyConditionScoreInitial = Me.txtBCSInitial.Text
        stageObj.BodyConditionScoreFinal = Me.txtBCSFinal.Text
        Select Case True
            Case Me.RadioButton24.Checked
                stageObj.BodyConditionScoreSystem = "0_5"
            Case Me.RadioButton25.Checked
                stageObj.BodyConditionScoreSystem = "1_5"
            Case Me.RadioButton26.Checked
                stageObj.BodyConditionScoreSystem = "1_9"
        End Select

        stageObj.Lactation = Me.txtLactatingNum.Text
        stageObj.DaysMilk = Me.txtDaysMilk.Text
        ' Inverse of the load mapping: the checked button among RadioButton27 to RadioButton35
        ' gives 1 to 9.
        Select Case True
            Case Me.RadioButton27.Checked
                stageObj.RelativeMilkProduction = 1
            Case Me.RadioButton28.Checked
                stageObj.RelativeMilkProduction = 2
            Case Me.RadioButton29.Checked
                stageObj.RelativeMilkProduction = 3
            Case Me.RadioButton30.Checked
                stageObj.RelativeMilkProduction = 4
            Case Me.RadioButton31.Checked
                stageObj.RelativeMilkProduction = 5
            Case Me.RadioButton32.Checked
                stageObj.RelativeMilkProduction = 6
            Case Me.RadioButton33.Checked
                stageObj.RelativeMilkProduction = 7
            Case Me.RadioButton34.Checked
                stageObj.RelativeMilkProduction = 8
            Case Me.RadioButton35.Checked
                stageObj.RelativeMilkProduction = 9
        End Select
        stageObj.MilkProduction = Me.txtMilkProduction.Text
        stageObj.MilkFat = Me.txtMilkFat.Text
        stageObj.MilkProtein = Me.txtMilkProtein.Text

        Select Case True
            Case Me.RadioButton36.Checked
                stageObj.MilkProteinType = "Crude"
            Case Me.RadioButton37.Checked
                stageObj.MilkProteinType = "True"
        End Select

        'below radiobuttons for stage grading system
        Select Case True
            Case Me.RadioButton16.Checked
                stageObj.GradingSystemOption = "Devoid"
            Case Me.RadioButton17.Checked
                stageObj.GradingSystemOption = "Traces"
            Case Me.RadioButton18.Checked
                stageObj.GradingSystemOption = "Slight"
            Case Me.RadioButton19.Checked
                stageObj.GradingSystemOption = "Small"
            Case Me.RadioButton20.Checked
                stageObj.GradingSystemOption = "Other"
        End Select

        stageObj.ObsADG = Me.txtADG.Text
        ' Same rule as the weights: a blank or "0" box keeps the stored SRW, and the saved value
        ' comes from the shared srw field.
        If Me.txtGradeOtherSRW.Text <> "" And Me.txtGradeOtherSRW.Text <> "0" Then
            stageObj.GradingSystemOthersSRW = Me.srw
        End If
    End Sub
    ''' <summary>
    ''' Lists the languages whose resource files exist in the languages folder and selects the one
    ''' saved in user settings.
    ''' </summary>
    Private Sub LoadLanguageList()
        Dim langArray As List(Of Language) = New List(Of Language)

        Dim fileEntries As String()

        Try
            If Directory.Exists(CommonHelper.path_Dir_Languages) Then
                fileEntries = Directory.GetFiles(CommonHelper.path_Dir_Languages)
                For Each f As String In fileEntries
                    Dim fi As FileInfo = New FileInfo(f)

                    ' A name must contain a dot after its first character; a name that starts with
                    ' a dot or has none is skipped.
                    If fi.Name.IndexOf(".") > 0 Then
                        If fi.Extension.ToLower = ".resources" Then
                            'try to get language code
                            Dim lc As String = fi.Name.Substring(fi.Name.IndexOf(".") + 1)
                            If lc.IndexOf(".") > 0 Then
                                Dim lc2 As String = lc.Substring(0, lc.IndexOf(".")).ToLower

                                ' Codes other than these four are ignored; two files with the same
                                ' code add that language twice.
                                Select Case lc2
                                    Case "en"
                                        langArray.Add(New Language(CommonHelper.Language_English, "en"))
                                    Case "pt"
                                        langArray.Add(New Language(CommonHelper.Language_Portuguese, "pt"))
                                    Case "es"
                                        langArray.Add(New Language(CommonHelper.Language_Spanish, "es"))
                                    Case "it"
                                        langArray.Add(New Language(CommonHelper.Language_Italian, "it"))
                                End Select
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' A missing title resource falls back to a fixed English title so the error box still
            ' has a caption.
            Dim title As String = CommonHelper.languageResourceManager.GetString("INFO_APPLICATION_TITLE")
            If title Is Nothing Then title = "Ruminant Nutrition System"
            MessageBox.Show(ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The combo is cleared before filling so item index i lines up with langArray index i,
        ' which the selection below relies on.
        Me.C1ComboBox3.Items.Clear()

        Dim settings As New RALRANIXSettings

        For i As Integer = 0 To langArray.Count - 1
            Me.C1ComboBox3.Items.Add(langArray.Item(i).Display)
            ' The setting is compared with the display name, not the code, so an unmatched name
            ' leaves no language selected.
            If langArray.Item(i).Display = settings.UserSettings.Language Then
                Me.C1ComboBox3.Text = C1ComboBox3.Items.Item(i)
            End If
        Next
    End Sub

#End Region


#Region "Methods - User Actions"

    ' In Energy units fields.
    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        ' Changes made while the form is still being built are not user choices and must not
        ' trigger conversion.
        If Constructing Then
            ' this event is triggered from setValues call from new()
            Exit Sub
        End If

        ' The flag is reset here, so it suppresses exactly one event.
        If ChangingEnergyUnit Then
            ' if the call is from the rations form, then exit
            ChangingEnergyUnit = False
            Exit Sub
        End If

        Dim currentGlobal As New RALRANIXGlobal
        ' The old unit is kept before it is overwritten, so the conversion can tell which unit the
        ' stored energies are in.
        currentGlobal.Farm.EnergyUnit_Previous = currentGlobal.Farm.EnergyUnit

        If Me.RadioButton8.Checked Then
            currentGlobal.Farm.EnergyUnit = CommonHelper.EnergyUnit_Mcal
        Else
            currentGlobal.Farm.EnergyUnit = CommonHelper.EnergyUnit_MJ
        End If

        ' Change ration input & feed names.
        frmRation.ChangingEnergyUnit = True
        If Me.RadioButton8.Checked Then
            frmRation.RadioButton5.Checked = True
        Else
            frmRation.RadioButton6.Checked = True
        End If
        frmRation.ChangingEnergyUnit = False
        ' Feeds are saved from the screen before ConvertEnergyUnits runs and refreshed afterwards,
        ' so the feed view shows the converted values.
        frmFeeds.setEnergyUnitCaptions()

        ' also update feeds to new units
        SaveFeeds()

        ' update ralranix to new units
        currentGlobal.ConvertEnergyUnits()

        RefreshFeeds()
    End Sub

    ''' <summary>
    ''' Records the ration basis chosen here; RadioButton6 checked means dry matter, otherwise as
    ''' fed.
    ''' </summary>
    Private Sub radiobutton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        If Constructing Then
            ' this event is triggered from setValues call from new()
            Exit Sub
        End If

        ' Same one-shot flag as for energy units: set by ChangeRationBasis and cleared by the
        ' first event it suppresses.
        If ChangingRationBasis Then
            ' if the call is from the rations form, then exit
            ChangingRationBasis = False
            Exit Sub
        End If

        Dim currentGlobal As New RALRANIXGlobal

        If Me.RadioButton6.Checked Then
            currentGlobal.Farm.RationBasis = CommonHelper.RationBasis_DM
        Else
            currentGlobal.Farm.RationBasis = CommonHelper.RationBasis_AF
        End If

        ' Change ration input captions.
        frmRation.ChangeRationBasis()
    End Sub
    ''' <summary>
    ''' Shows the stored ration basis on this form without letting radiobutton6_CheckedChanged write
    ''' it back.
    ''' </summary>
    Public Sub ChangeRationBasis()
        Dim currentUnits As New RALRANIXGlobal

        ChangingRationBasis = True
        If currentUnits.Farm.RationBasis = CommonHelper.RationBasis_DM Then
            Me.RadioButton6.Checked = True
        Else
            Me.RadioButton7.Checked = True
        End If
        ' Reset here too, because if the chosen button is already checked no event fires and the
        ' handler never clears the flag.
        ChangingRationBasis = False
    End Sub

    ''' <summary>
    ''' Both buttons share this handler, so one switch runs it twice; each run reads the current
    ''' state and gives the same result.
    ''' </summary>
    Private Sub BCS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged, RadioButton14.CheckedChanged
        If Constructing Then
            ' this event is triggered from setValues call from new()
            Exit Sub
        End If

        ' Enables either the mean fields or the initial and final fields
        If Me.RadioButton14.Checked Then
            ' Mean mode edits only the mean fields; period mode edits initial and final, from
            ' which the mean is computed on leaving them.
            Me.txtBodyWtMean.Enabled = True
            Me.txtBCSMean.Enabled = True

            Me.txtBodyWtInitial.Enabled = False
            Me.txtBodyWtFinal.Enabled = False
            Me.txtBCSInitial.Enabled = False
            Me.txtBCSFinal.Enabled = False
        Else
            Me.txtBodyWtMean.Enabled = False
            Me.txtBCSMean.Enabled = False

            Me.txtBodyWtInitial.Enabled = True
            Me.txtBodyWtFinal.Enabled = True
            Me.txtBCSInitial.Enabled = True
            Me.txtBCSFinal.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' In period mode the mean weight is the average of initial and final; for example 400 and 500
    ''' give 450, formatted with the feed format string.
    ''' </summary>
    Private Sub txtBodyWtPeriodFields_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBodyWtInitial.LostFocus, txtBodyWtFinal.LostFocus
        ' Calculate mean
        Try
            ' An empty box is filled with "0" before averaging, so one blank field counts as zero
            ' in the mean.
            If Me.txtBodyWtInitial.Text Is String.Empty Then
                Me.txtBodyWtInitial.Text = "0"
            End If
            If Me.txtBodyWtFinal.Text Is String.Empty Then
                Me.txtBodyWtFinal.Text = "0"
            End If
            If Me.RadioButton15.Checked Then
                Dim val1 As Decimal
                Dim val2 As Decimal
                Dim val3 As Decimal

                ' ToPoint together with InvariantCulture lets a comma decimal such as "450,5"
                ' convert the same as "450.5".
                val1 = Convert.ToDecimal(CommonHelper.ToPoint(Me.txtBodyWtInitial.Text), Globalization.CultureInfo.InvariantCulture)
                val2 = Convert.ToDecimal(CommonHelper.ToPoint(Me.txtBodyWtFinal.Text), Globalization.CultureInfo.InvariantCulture)
                val3 = Decimal.Divide(Decimal.Add(val1, val2), 2)

                ' Text that fails conversion throws into the empty Catch below, leaving the mean
                ' as it was.
                Me.txtBodyWtMean.Text = Format(val3, CommonHelper.FeedNavFields_FormatString)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A cleared mean becomes "0", which SaveStageInfo treats as no value and so keeps the stored
    ''' mean.
    ''' </summary>
    Private Sub txtBodyWtMean_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBodyWtMean.LostFocus
        If Me.txtBodyWtMean.Text Is String.Empty Then
            Me.txtBodyWtMean.Text = "0"
        End If
    End Sub
    ''' <summary>
    ''' Same averaging as for body weight, applied to condition score; for example 2.5 and 3.5 give
    ''' a mean of 3.
    ''' </summary>
    Private Sub txtBCSPeriodFields_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBCSInitial.LostFocus, txtBCSFinal.LostFocus
        ' Calculate mean
        Try
            If Me.txtBCSInitial.Text Is String.Empty Then
                Me.txtBCSInitial.Text = "0"
            End If
            If Me.txtBCSFinal.Text Is String.Empty Then
                Me.txtBCSFinal.Text = "0"
            End If
            If Me.RadioButton15.Checked Then
                Dim val1 As Decimal
                Dim val2 As Decimal
                Dim val3 As Decimal

                val1 = Convert.ToDecimal(CommonHelper.ToPoint(Me.txtBCSInitial.Text), Globalization.CultureInfo.InvariantCulture)
                val2 = Convert.ToDecimal(CommonHelper.ToPoint(Me.txtBCSFinal.Text), Globalization.CultureInfo.InvariantCulture)
                val3 = Decimal.Divide(Decimal.Add(val1, val2), 2)

                Me.txtBCSMean.Text = Format(val3, CommonHelper.FeedNavFields_FormatString)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A cleared condition score mean becomes "0" rather than staying empty.
    ''' </summary>
    Private Sub txtBCSMean_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBCSMean.LostFocus
        If Me.txtBCSMean.Text Is String.Empty Then
            Me.txtBCSMean.Text = "0"
        End If
    End Sub


    ' Shows the breed table
    Private Sub C1Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button2.Click
        With frmBreedTable
            ' Show alone does not raise a table that is already open, so BringToFront puts it
            ' above this form.
            .Show()
            .BringToFront()
        End With
    End Sub
    Private Sub C1Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button3.Click
        frmHeifer.Show()
    End Sub

    Private Sub C1Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button4.Click
        frmPhysicalActivityTable.Show()
    End Sub

    ''' <summary>
    ''' Switches between metric (RadioButton4 checked) and English units, then relabels and converts
    ''' all data.
    ''' </summary>
    Private Sub radiobutton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If Constructing Then
            ' this event is triggered from setValues call from new()
            Exit Sub
        End If

        ' One-shot flag: an event raised while the rations form mirrors this choice is ignored
        ' once and the flag cleared.
        If ChangingMassUnit Then
            ' if the call is from the rations form, then exit
            ChangingMassUnit = False
            Exit Sub
        End If

        Dim currentGlobal As New RALRANIXGlobal

        If Me.RadioButton4.Checked Then
            currentGlobal.Farm.Unit = CommonHelper.Unit_Metric

            ' The ration grid's Amount header is set here directly, apart from the captions
            ' updated below. Before the grid's first load it has no columns yet.
            If frmRation.DataGridView1.Columns.Contains("Amount") Then frmRation.DataGridView1.Columns("Amount").HeaderText = "kg/day"
        Else
            ' Unit_Previous is not touched here, so it still holds the old unit when
            ' ConvertAllUnits runs.
            currentGlobal.Farm.Unit = CommonHelper.Unit_English

            If frmRation.DataGridView1.Columns.Contains("Amount") Then frmRation.DataGridView1.Columns("Amount").HeaderText = "lb/day"
        End If

        ' Change ration & feed input names.
        frmRation.ChangingMassUnit = True
        If Me.RadioButton4.Checked Then
            frmRation.RadioButton3.Checked = True
        Else
            frmRation.RadioButton4.Checked = True
        End If
        frmRation.ChangingMassUnit = False
        setUnitCaptions()
        frmFeeds.setUnitCaptions()
        ' Captions are updated before conversion so reloaded values appear beside the new unit
        ' labels.
        ConvertAllUnits()
    End Sub

    ''' <summary>
    ''' Sets every unit label on this form from the farm's current unit.
    ''' </summary>
    Public Sub setUnitCaptions()
        Dim currentUnit As String = (New RALRANIXGlobal).Farm.Unit

        lblWindSpeedUnit.Text = CommonHelper.GetUnit_Velocity(currentUnit)
        lblRainfallUnit.Text = CommonHelper.GetUnit_Length_Small_Level_0(currentUnit) & "/d"
        lblGroup_HorzDistanceWalked_Unit.Text = CommonHelper.GetUnit_Length_Level_2(currentUnit) & "/d"
        lblGroup_VerticalDistanceWalked_Unit.Text = CommonHelper.GetUnit_Length_Level_2(currentUnit) & "/d"
        lblHairDepthUnit.Text = CommonHelper.GetUnit_Length_Level_1(currentUnit)
        lblWoolDepthUnit.Text = CommonHelper.GetUnit_Length_Level_1(currentUnit)
        lblCleanWoolProduceUnit.Text = CommonHelper.GetUnit_Mass_Level_1(currentUnit) & "/yr"
        lblWWUnit.Text = CommonHelper.GetUnit_Mass_Level_1(currentUnit)
        lblStage_CalvingBirthWt_Unit.Text = CommonHelper.GetUnit_Mass_Level_1(currentUnit)
        lblMilkProduction_Unit.Text = CommonHelper.GetUnit_Mass_Level_1(currentUnit) & "/d"
        lblADG_unit.Text = CommonHelper.GetUnit_Mass_Level_1(currentUnit) & "/d"
        lblMudDepth_Unit.Text = CommonHelper.GetUnit_Length_Level_1(currentUnit)
        lblSRW_Unit.Text = CommonHelper.GetUnit_Mass_Level_1(currentUnit)
        lblGroup_TempPrev_Unit.Text = CommonHelper.GetUnit_Temperature(currentUnit)
        lblGroup_TempCurr_Unit.Text = CommonHelper.GetUnit_Temperature(currentUnit)
        lblGroup_TempNight_Unit.Text = CommonHelper.GetUnit_Temperature(currentUnit)

        ' also update the animal weight unit in the header of the physical activity table, so user
        ' gets no wrong idea about which unit to enter to the ol' walk data
        Me.lblBweight.Text = Me.lblBweight.Text.Split(","c)(0) & ", " & CommonHelper.GetUnit_Mass_Level_1(currentUnit)

        Me.lblPeakMilk.Text = Me.lblPeakMilk.Text.Split(","c)(0) & ", " & CommonHelper.GetUnit_Mass_Level_1(currentUnit) & "/d"

        Dim msg As String = CommonHelper.languageResourceManager.GetString("STR_BODY_WEIGHT")
        ' Missing resource strings fall back to English text so the group box is never captioned
        ' with Nothing.
        If msg Is Nothing Then msg = "Body weight"
        Me.GroupBox16.Text = msg & "," & CommonHelper.GetUnit_Mass_Level_1(currentUnit)

        Dim msg2 As String = CommonHelper.languageResourceManager.GetString("STR_COND_SCORE")
        If msg2 Is Nothing Then msg2 = "Body condition score"
        Me.GroupBox17.Text = msg2
    End Sub

    ''' <summary>
    ''' Saves the screen, converts all stored data to the farm's current unit, then reloads every
    ''' view.
    ''' </summary>
    Public Sub ConvertAllUnits()
        ' Saving first makes sure edits not yet written are converted along with the stored data
        ' instead of being lost on refresh.
        SaveInputs() ' save goes over all groups
        SaveFeeds() ' update everything (groups, pit and unassigned feeds)

        Dim currentGlobal As New RALRANIXGlobal
        Dim settings As New RALRANIXSettings

        ' Update RALRANIX to the new units
        currentGlobal.ConvertUnits()

        Dim ralranixDataCollection As New RALRANIXData
        ralranixDataCollection.DisplayData.ChangeUnitTo(currentGlobal.Farm.Unit)

        ' Set only after ConvertUnits, so previous equals current until the next switch and a
        ' repeat call does not convert twice.
        currentGlobal.Farm.Unit_Previous = currentGlobal.Farm.Unit

        ' Rations are reloaded before the inputs and feeds so they show the converted amounts.
        frmMDI.ReLoadRations()

        RefreshInputs()
        RefreshFeeds()
    End Sub

    ''' <summary>
    ''' Writes the screen back into the object for the current level set by the last load; an
    ''' unmatched level saves nothing.
    ''' </summary>
    Public Sub SaveInputs()
        Select Case Me.currentObjLevel
            Case CommonHelper.FARM_LEVEL
                SaveFarmInfo(objCurrentFarmInfo)
            Case CommonHelper.GROUP_LEVEL
                SaveGroupInfo(objCurrentGroupInfo)
            Case CommonHelper.ANIMAL_LEVEL
                SaveAnimalInfo(objCurrentAnimalInfo)
            Case CommonHelper.STAGE_LEVEL
                SaveStageInfo(objCurrentStageInfo)
        End Select
    End Sub

#End Region

End Class
