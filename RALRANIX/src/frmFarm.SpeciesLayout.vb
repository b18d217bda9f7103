' Keeps the farm form's input controls in step with the farm, group, animal and stage objects it
' is currently showing. It fills the drop-down lists from RALRANIXData display data and rejects
' bad keystrokes in the numeric boxes. When the species or the breeding system changes, it shows,
' hides and repositions controls. The form-level fields currentObjLevel, the objCurrent* objects,
' strFarmName and strPreviousSex are read and written across these handlers. The species
' description needs both the sex and the species lists to have a selection, so both of their
' change handlers call GetSpeciesDescription.
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper

Imports C1.Win.C1FlexGrid

Partial Public Class frmFarm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reloads the controls from the object that matches currentObjLevel. A level that matches none
    ''' of the four cases leaves the controls unchanged. The stage level also passes the current
    ''' animal, so stage inputs are loaded together with the animal that owns them.
    ''' </summary>
    Public Sub RefreshInputs()
        ' refresh the inputs based on what information is currently being viewed
        Select Case currentObjLevel
            Case FARM_LEVEL
                LoadFarmInfo(objCurrentFarmInfo)
            Case GROUP_LEVEL
                LoadGroupInfo(objCurrentGroupInfo)
            Case ANIMAL_LEVEL
                LoadAnimalInfo(objCurrentAnimalInfo)
            Case STAGE_LEVEL
                LoadStageInfo(objCurrentStageInfo, objCurrentAnimalInfo)
        End Select
    End Sub

    ''' <summary>
    ''' Writes the feed form's inputs back through its default instance, but only when that form has
    ''' a current feed.
    ''' </summary>
    Public Sub SaveFeeds()
        If frmFeeds.objCurrentFeed IsNot Nothing Then
            ' if it is nothing then there are no feeds in this treatment
            RALRANIX.frmFeeds.SaveFeedInputData()
        End If

    End Sub

    ''' <summary>
    ''' The fractions are recalculated first so that the properties, bindings and formatting below
    ''' all act on up-to-date values. Formatting is applied last, after the bindings have put the
    ''' values into the fields.
    ''' </summary>
    Public Sub RefreshFeeds()
        If frmFeeds.objCurrentFeed IsNot Nothing Then
            frmFeeds.objCurrentFeed.Calculate_RALRANIX_Fractions()

            RALRANIX.frmFeeds.FillFeedProperties(frmFeeds.objCurrentFeed)
            RALRANIX.frmFeeds.SetDataBindings(frmFeeds.objCurrentFeed)
            RALRANIX.frmFeeds.FeedNavFields_ApplyFormat()
        End If
    End Sub

    ''' <summary>
    ''' Each list is cleared before it is filled, so calling this again does not duplicate entries.
    ''' The first item is shown as the default. When DisplayData is Nothing, every list is left
    ''' exactly as it was.
    ''' </summary>
    Private Sub LoadComboBoxes()
        ' Load up the static info needed for this class
        Dim objectData As New RALRANIXData
        Dim aryPhysical_Dairy() As String
        Dim aryHairCoat() As String
        Dim aryPanting() As String

        ' fill the list from the class
        If objectData.DisplayData IsNot Nothing Then
            ' The physical activity list is filled from ArrayPhysical_Dairy, and
            ' C1ComboBox1_ItemChanged indexes EnvironParams by the selected position. The two
            ' arrays must therefore keep the same order.
            aryPhysical_Dairy = objectData.DisplayData.ArrayPhysical_Dairy

            With C1ComboBox1
                .Items.Clear()
                .Items.AddRange(aryPhysical_Dairy)

                If C1ComboBox1.Items.Count > 0 Then
                    .Text = C1ComboBox1.Items(0)
                End If
            End With

            aryHairCoat = objectData.DisplayData.ArrayHairCoat

            With C1ComboBox4
                .Items.Clear()
                .Items.AddRange(aryHairCoat)

                If C1ComboBox4.Items.Count > 0 Then
                    .Text = C1ComboBox4.Items(0)
                    ' This is the only list where SelectedIndex is also set explicitly, in
                    ' addition to Text.
                    .SelectedIndex = 0
                End If
            End With

            aryPanting = objectData.DisplayData.ArrayPanting

            With C1ComboBox5
                .Items.Clear()
                .Items.AddRange(aryPanting)
                If C1ComboBox5.Items.Count > 0 Then
                    .Text = C1ComboBox5.Items(0)
                End If
            End With


            ' Setting Text here can fire C1ComboBox10_TextChanged, which lays out the breed inputs
            ' for the chosen breeding system.
            With C1ComboBox10
                .Items.Clear()
                .Items.AddRange(objectData.DisplayData.GetBreedingSystemTypes)

                If C1ComboBox10.Items.Count > 0 Then
                    .Text = C1ComboBox10.Items(0)
                End If
            End With

            With C1ComboBox6
                .Items.Clear()
                .Items.AddRange(objectData.DisplayData.GetSpeciesTypes)

                If C1ComboBox6.Items.Count > 0 Then
                    .Text = C1ComboBox6.Items(0)
                End If
            End With

            With C1ComboBox8
                .Items.Clear()
                .Items.AddRange(objectData.DisplayData.GetSexTypes)

                If C1ComboBox8.Items.Count > 0 Then
                    .Text = C1ComboBox8.Items(0)
                End If
            End With
        End If

    End Sub


    Private Sub txtSetnFarmName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSetnFarmName.GotFocus
        ' Remembers the name as it was on entry, so that LostFocus can restore it or detect a
        ' change.
        strFarmName = txtSetnFarmName.Text
    End Sub

    Private Sub txtSetnFarmName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSetnFarmName.LostFocus

        ' An emptied box gets its entry value back, so the farm can never be left without a name.
        ' For example, if "North" is cleared, it returns to "North" and the map node is not
        ' touched.
        If txtSetnFarmName.Text = "" Then
            txtSetnFarmName.Text = strFarmName
        End If

        ' The farm node in frmMap is renamed only when the text really differs from the value
        ' captured on GotFocus.
        If txtSetnFarmName.Text <> strFarmName Then     ' only change the farm name if it has been changed
            frmMap.FarmNode.Text = txtSetnFarmName.Text
        End If

    End Sub

    Private Sub C1ComboBox1_ItemChanged(sender As Object, e As EventArgs) Handles C1ComboBox1.SelectedIndexChanged
        ' Copies the four activity defaults for the selected physical environment into the group
        ' text boxes. The position in the list is used directly as the EnvironParams index.
        Dim objectData As New RALRANIXData

        ' item changed
        txtGroup_Time_Standing.Text = objectData.DisplayData.EnvironParams(C1ComboBox1.SelectedIndex).TimeStanding
        txtGroup_Body_Postn_Changes.Text = objectData.DisplayData.EnvironParams(C1ComboBox1.SelectedIndex).PositionChanges
        txtGroup_Walk_Horz.Text = objectData.DisplayData.EnvironParams(C1ComboBox1.SelectedIndex).WalkingFlat
        txtGroup_Walk_Vert.Text = objectData.DisplayData.EnvironParams(C1ComboBox1.SelectedIndex).WalkingSlope

        ' Saves straight away, so the group object holds the new activity values without waiting
        ' for another save.
        SaveGroupInfo(objCurrentGroupInfo)
    End Sub

    ' Validation of textboxes to check for non-integer input
    Private Sub ValidateInteger(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtBweight.KeyPress, txtFirstConcWeight.KeyPress, txtADG.KeyPress, txtWA.KeyPress, txtWW.KeyPress, txtL.KeyPress, txtNEma1.KeyPress, txtGradeOtherSRW.KeyPress, txtPeakMilk.KeyPress, txtPeakMFat.KeyPress, txtPeakMProt.KeyPress, txtGroup_MudDepth.KeyPress, txtCleanWoolProduce.KeyPress, txtWoolDepth.KeyPress, txtBodyWtInitial.KeyPress, txtBodyWtFinal.KeyPress, txtBCSFinal.KeyPress, txtBCSInitial.KeyPress, txtMilkFat.KeyPress, txtMilkProduction.KeyPress, txtMilkProtein.KeyPress, txtBCSMean.KeyPress, txtCalvingInterval.KeyPress, txtLactatingNum.KeyPress, txtDaysMilk.KeyPress, txtDaysPregn.KeyPress, txtCalvingFirstAge.KeyPress, txtBirthWt.KeyPress, txtGroup_Rainfall.KeyPress, txtGroup_Sunlight.KeyPress, txtGroup_Humid_Curr.KeyPress, txtGroup_Humid_Prev.KeyPress, txtGroup_Wind.KeyPress, txtGroup_Temp_Prev.KeyPress, txtGroup_Temp_Night.KeyPress, txtGroup_Temp_Curr.KeyPress, txtGroup_Time_Standing.KeyPress, txtGroup_Walk_Vert.KeyPress, txtGroup_Walk_Horz.KeyPress, txtGroup_Body_Postn_Changes.KeyPress, txtStageAge.KeyPress, txtBodyWtMean.KeyPress, txtBodyWtMature.KeyPress, txtNumAnimals.KeyPress, txtStageDays.KeyPress

        ' IsValidNum receives the key code and the box text as it was before this key is applied.
        ' A rejected key beeps and is marked handled, so it never reaches the text box.
        Dim intKeyCode As Integer = Asc(e.KeyChar)
        Dim strTextBox As String = CType(sender, Control).Text
        Dim blnAllowNegative As Boolean = False

        ' Only the three temperature boxes and the daily gain box allow a minus sign. The check
        ' compares control names as strings, so renaming one of these controls silently removes
        ' negative input for it.
        If (CType(sender, Control).Name = "txtGroup_Temp_Prev") Or (CType(sender, Control).Name = "txtGroup_Temp_Curr") Or (CType(sender, Control).Name = "txtGroup_Temp_Night") Or (CType(sender, Control).Name = "txtADG") Then
            blnAllowNegative = True
        Else
            blnAllowNegative = False
        End If

        If Not IsValidNum(intKeyCode, strTextBox, blnAllowNegative) Then
            Beep() : e.Handled = True
        End If

    End Sub

    Private Sub C1ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C1ComboBox6.SelectedIndexChanged
        ' Redraw the species tab according to selected animal type
        Dim objectData As New RALRANIXData
        ' Both scale factors start at 1, so the layout uses the design sizes unless SetLocation
        ' changes them.
        Dim inputScalarW As Single = 1
        Dim inputScalarH As Single = 1

        ' See if the screen size is larger than default then change accordingly
        SetLocation(inputScalarW, inputScalarH)

        ' Changes the layout of the form according to selection in drop-box
        If C1ComboBox6.SelectedItem = objectData.DisplayData.SpeciesCattle Then
            ' for the species Cattle
            With GroupBox13
                ' The group box height follows how many rows are visible: 225 for cattle's five
                ' rows, 150 for sheep's three rows, and 113 for goat's two rows. Rows sit 38
                ' apart, at 30, 68, 106, 144 and 182.
                .Height = 225 * inputScalarW
                .Width = 565 * inputScalarH

                ' Controls sit in three columns: labels at x 15, inputs at x 250, and units at x
                ' 330. With scale factors of 1, cattle's weaning weight row lands at (15,144),
                ' (250,144) and (330,144).
                lblSpeciesDesc.Location = New System.Drawing.Point(15 * inputScalarW, 30 * inputScalarH)

                ' CheckBox2 is shown only for goats.
                CheckBox2.Visible = False

                With lblHide
                    .Visible = True
                    .Location = New System.Drawing.Point(15 * inputScalarW, 68 * inputScalarH)
                End With


                lblWoolDepth.Visible = False

                With lblHairDepth
                    .Visible = True
                    .Location = New System.Drawing.Point(15 * inputScalarW, 106 * inputScalarH)
                End With

                lblCleanWoolProduce.Visible = False

                With lblWW
                    .Visible = True
                    .Location = New System.Drawing.Point(15 * inputScalarW, 144 * inputScalarH)
                End With


                With lblWA
                    .Visible = True
                    .Location = New System.Drawing.Point(15 * inputScalarW, 182 * inputScalarH)
                End With


                lblSpeciesDescValue.Location = New System.Drawing.Point(250 * inputScalarW, 30 * inputScalarH)


                With C1ComboBox9
                    .Visible = True
                    .Location = New System.Drawing.Point(250 * inputScalarW, 68 * inputScalarH)
                End With


                txtWoolDepth.Visible = False

                With txtHairDepth
                    .Visible = True
                    .Location = New System.Drawing.Point(250 * inputScalarW, 106 * inputScalarH)
                End With


                txtCleanWoolProduce.Visible = False

                With txtWW
                    .Visible = True
                    .Location = New System.Drawing.Point(250 * inputScalarW, 144 * inputScalarH)
                End With


                With txtWA
                    .Visible = True
                    .Location = New System.Drawing.Point(250 * inputScalarW, 182 * inputScalarH)
                End With


                lblWoolDepthUnit.Visible = False

                With lblHairDepthUnit
                    .Visible = True
                    .Location = New System.Drawing.Point(330 * inputScalarW, 106 * inputScalarH)
                End With


                lblCleanWoolProduceUnit.Visible = False

                With lblWWUnit
                    .Visible = True
                    .Location = New System.Drawing.Point(330 * inputScalarW, 144 * inputScalarH)
                End With


                With lblWAUnit
                    .Visible = True
                    .Location = New System.Drawing.Point(330 * inputScalarW, 182 * inputScalarH)
                End With


                ' GroupBox14 is visible only for cattle. The sheep and goat branches hide it and
                ' close frmHeifer if it is open.
                GroupBox14.Visible = True
            End With


        ElseIf C1ComboBox6.SelectedItem = objectData.DisplayData.SpeciesSheep Then
            ' for the species Sheep
            With GroupBox13
                ' Sheep need only the description, wool depth and clean wool rows, so the box is
                ' cut to three rows.
                .Height = 150 * inputScalarW
                .Width = 565 * inputScalarH

                lblSpeciesDesc.Location = New System.Drawing.Point(15 * inputScalarW, 30 * inputScalarH)


                CheckBox2.Visible = False

                lblHide.Visible = False


                With lblWoolDepth
                    .Visible = True
                    .Location = New System.Drawing.Point(15 * inputScalarW, 68 * inputScalarH)
                End With


                lblHairDepth.Visible = False

                With lblCleanWoolProduce
                    .Visible = True
                    .Location = New System.Drawing.Point(15 * inputScalarW, 106 * inputScalarH)
                End With


                lblWW.Visible = False
                lblWA.Visible = False
                lblSpeciesDescValue.Location = New System.Drawing.Point(250 * inputScalarW, 30 * inputScalarH)

                C1ComboBox9.Visible = False

                With txtWoolDepth
                    .Visible = True
                    .Location = New System.Drawing.Point(250 * inputScalarW, 68 * inputScalarH)
                End With


                txtHairDepth.Visible = False

                With txtCleanWoolProduce
                    .Visible = True
                    .Location = New System.Drawing.Point(250 * inputScalarW, 106 * inputScalarH)
                End With


                txtWW.Visible = False
                txtWA.Visible = False

                With lblWoolDepthUnit
                    .Visible = True
                    .Location = New System.Drawing.Point(330 * inputScalarW, 68 * inputScalarH)
                End With


                lblHairDepthUnit.Visible = False

                With lblCleanWoolProduceUnit
                    .Visible = True
                    .Location = New System.Drawing.Point(330 * inputScalarW, 106 * inputScalarH)
                End With


                lblWWUnit.Visible = False
                lblWAUnit.Visible = False
                GroupBox14.Visible = False

                ' The heifer window only applies while GroupBox14 is shown, so it is closed when
                ' switching to sheep.
                If frmHeifer.Visible Then
                    frmHeifer.Close()
                End If

            End With

        ElseIf C1ComboBox6.SelectedItem = objectData.DisplayData.SpeciesGoat Then
            ' for the species goat
            With GroupBox13
                ' Goats show only the description row and CheckBox2, so every wool, hair and
                ' weaning control is hidden.
                .Height = 113 * inputScalarW
                .Width = 565 * inputScalarH

                lblSpeciesDesc.Location = New System.Drawing.Point(15 * inputScalarW, 30 * inputScalarH)

                With CheckBox2
                    .Visible = True
                    .Location = New System.Drawing.Point(15 * inputScalarW, 68 * inputScalarH)
                End With


                lblHide.Visible = False
                lblWoolDepth.Visible = False
                lblHairDepth.Visible = False
                lblCleanWoolProduce.Visible = False
                lblWW.Visible = False
                lblWA.Visible = False
                lblSpeciesDescValue.Location = New System.Drawing.Point(250 * inputScalarW, 30 * inputScalarH)


                C1ComboBox9.Visible = False
                txtWoolDepth.Visible = False
                txtHairDepth.Visible = False
                txtCleanWoolProduce.Visible = False
                txtWW.Visible = False
                txtWA.Visible = False
                lblWoolDepthUnit.Visible = False
                lblHairDepthUnit.Visible = False
                lblCleanWoolProduceUnit.Visible = False
                lblWWUnit.Visible = False
                lblWAUnit.Visible = False
                GroupBox14.Visible = False

                ' The heifer window is closed here for the same reason as in the sheep branch.
                If frmHeifer.Visible Then
                    frmHeifer.Close()
                End If

            End With

        End If
        ' end if - animal types define the population of different form elements

        ' now fill tree generating combo boxes for the selected species
        Dim aryHideTypes() As String

        ' Breed
        With C1ComboBox7
            ' The breed list depends on the species, so it is rebuilt on every species change and
            ' defaults to its first entry.
            .Items.Clear()
            .Items.AddRange(objectData.DisplayData.GetBreedTypes(C1ComboBox6.SelectedItem))

            If C1ComboBox7.Items.Count > 0 Then
                .Text = C1ComboBox7.Items(0)
            End If

        End With

        ' hide characteristics
        aryHideTypes = objectData.DisplayData.GetHideTypes(C1ComboBox6.SelectedItem)
        ' When the species has no hide sub types, the hide list is emptied rather than left
        ' holding the previous species' entries.
        If aryHideTypes Is Nothing Then       ' NB wool and hair have no sub types
            C1ComboBox9.Items.Clear()
        Else
            With C1ComboBox9
                .Items.Clear()
                .Items.AddRange(aryHideTypes)
                If C1ComboBox9.Items.Count > 0 Then
                    .Text = C1ComboBox9.Items(0)
                End If
            End With
        End If


        ' Update the Species description
        GetSpeciesDescription()

    End Sub

    Private Sub C1ComboBox8_SelectedItemChanged(sender As Object, e As EventArgs) Handles C1ComboBox8.SelectedItemChanged
        ' Records the sex text each time the selected item changes, for comparison in the
        ' SelectedIndexChanged handler below.
        strPreviousSex = sender.text
    End Sub

    Private Sub C1ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C1ComboBox8.SelectedIndexChanged
        ' Update the Species description
        GetSpeciesDescription()

        ' The stage class depends on sex, so a different sex resets C1ComboBox14 to its
        ' placeholder text. Reselecting the same sex keeps the stage class.
        If sender.text <> strPreviousSex Then       ' If change the sex then null the class txtstageselect/stageclass box
            C1ComboBox14.Text = "* Undefined *"
        End If
    End Sub

    Private Sub GetSpeciesDescription()
        ' If either the sex or the species has no selection, the description label keeps its old
        ' text. Both handlers call this method, so the label fills in once the second list has a
        ' selection.
        If C1ComboBox8.SelectedItem Is Nothing Or C1ComboBox6.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim objectData As New RALRANIXData

        ' calculate the species description
        lblSpeciesDescValue.Text = objectData.DisplayData.GetSpeciesDescription(C1ComboBox8.SelectedItem.ToString, C1ComboBox6.SelectedItem.ToString)


    End Sub


    Private Sub C1ComboBox10_TextChanged(sender As Object, e As EventArgs) Handles C1ComboBox10.TextChanged
        Dim objectData As New RALRANIXData
        Dim NumBreeds As Integer
        Dim BreedLabels() As String

        ' The number of labels returned, from one to three, decides how many breed lists are
        ' shown.
        BreedLabels = objectData.DisplayData.GetBreedLabels(C1ComboBox10.Text)       ' Retrieve the breed input options which are available for the selected production system 

        Dim inputScalarW As Single = 1
        Dim inputScalarH As Single = 1

        ' See if the screen size is larger than default then change the font accordingly
        SetLocation(inputScalarW, inputScalarH)

        ' Depending upon the output, show all the input boxes containing breeds
        NumBreeds = BreedLabels.Length
        ' Each extra breed adds a 38-pixel row. GroupBox14 grows from 516 to 554 to 592, and
        ' GroupBox24 moves down from 169 to 207 to 245. A count outside one to three changes no
        ' layout, but breed values are still calculated.
        If NumBreeds = 1 Then
            lbBreed1.Visible = True
            C1ComboBox11.Visible = True
            lbBreed2.Visible = False
            C1ComboBox12.Visible = False
            lbBreed3.Visible = False
            C1ComboBox13.Visible = False

            GroupBox14.Height = 516 * inputScalarW
            GroupBox24.Location = New System.Drawing.Point(15 * inputScalarW, 169 * inputScalarH)
            lbBreed1.Text = BreedLabels(0)

            ' The button is placed 38 below the top of the last visible breed label, so it follows
            ' wherever that label currently sits.
            C1Button2.Location = New System.Drawing.Point(235 * inputScalarW, lbBreed1.Top + (38 * inputScalarH))
            ' A breed list gets its first item only while it is blank, so an existing user choice
            ' survives a change of breeding system.
            If C1ComboBox11.Text = Nothing Then
                If C1ComboBox11.Items.Count > 0 Then
                    C1ComboBox11.Text = C1ComboBox11.Items(0)
                End If
            End If

        ElseIf NumBreeds = 2 Then
            lbBreed1.Visible = True
            C1ComboBox11.Visible = True
            lbBreed2.Visible = True
            C1ComboBox12.Visible = True
            lbBreed3.Visible = False
            C1ComboBox13.Visible = False
            GroupBox14.Height = 554 * inputScalarW


            GroupBox24.Location = New System.Drawing.Point(15 * inputScalarW, 207 * inputScalarH)


            lbBreed1.Text = BreedLabels(0)
            lbBreed2.Text = BreedLabels(1)


            ' With two breeds, the button follows the second label and both lists receive a
            ' default if they are blank.
            C1Button2.Location = New System.Drawing.Point(235 * inputScalarW, lbBreed2.Top + (38 * inputScalarH))
            If C1ComboBox11.Text = Nothing Then
                If C1ComboBox11.Items.Count > 0 Then
                    C1ComboBox11.Text = C1ComboBox11.Items(0)
                End If
            End If
            If C1ComboBox12.Text = Nothing Then
                If C1ComboBox12.Items.Count > 0 Then
                    C1ComboBox12.Text = C1ComboBox12.Items(0)
                End If
            End If
        ElseIf NumBreeds = 3 Then
            lbBreed1.Visible = True
            C1ComboBox11.Visible = True
            lbBreed2.Visible = True
            C1ComboBox12.Visible = True
            lbBreed3.Visible = True
            C1ComboBox13.Visible = True
            GroupBox14.Height = 592 * inputScalarW


            GroupBox24.Location = New System.Drawing.Point(15 * inputScalarW, 245 * inputScalarH)


            lbBreed1.Text = BreedLabels(0)
            lbBreed2.Text = BreedLabels(1)
            lbBreed3.Text = BreedLabels(2)


            ' With three breeds, the button follows the third label and all three lists receive a
            ' default if they are blank.
            C1Button2.Location = New System.Drawing.Point(235 * inputScalarW, lbBreed3.Top + (38 * inputScalarH))
            If C1ComboBox11.Text = Nothing Then
                If C1ComboBox11.Items.Count > 0 Then
                    C1ComboBox11.Text = C1ComboBox11.Items(0)
                End If
            End If
            If C1ComboBox12.Text = Nothing Then
                If C1ComboBox12.Items.Count > 0 Then
                    C1ComboBox12.Text = C1ComboBox12.Items(0)
                End If
            End If
            If C1ComboBox13.Text = Nothing Then
                If C1ComboBox13.Items.Count > 0 Then
                    C1ComboBox13.Text = C1ComboBox13.Items(0)
                End If
            End If
        End If

        ' Runs after the defaults are set, so the calculation sees a value in every visible breed
        ' list that has items.
        Calculatebreedvalues()


    End Sub



    Private Sub C1ComboBox14_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C1ComboBox14.SelectedIndexChanged

        ' Any change of stage class rebuilds the stage panel to match it.
        SetStagePanel()

    End Sub

End Class
