' Handles the inputs form's events for farm name, physical activity, species, sex, breed system
' and production type, and filters keystrokes in its numeric text boxes. Each handler creates a
' new RALRANIXData object and reads lookup values, lists and descriptions from its DisplayData. It
' then shows, hides, moves or fills controls. Choosing a species rearranges the animal
' characteristics group, refills the breed and hide lists and refreshes the description, and
' choosing a sex also refreshes it. The farm name handlers share strFarmName, which GotFocus must
' fill before LostFocus compares against it.
Partial Public Class frmInputs
    Inherits System.Windows.Forms.Form

    Private Sub txtSetnFarmName_GotFocus(sender As Object, e As System.EventArgs) Handles txtSetnFarmName.GotFocus
        'Variable to save the original farm name before it changes
        strFarmName = txtSetnFarmName.Text
    End Sub
    Private Sub txtSetnFarmName_LostFocus(sender As Object, e As EventArgs) Handles txtSetnFarmName.LostFocus
        ' A blanked name is put back to the value saved on focus, so the name cannot be left
        ' empty. The node is renamed only when the text really changed. For example, focus on
        ' "North", type "South" and leave, and the node reads "South". Clear the box and leave,
        ' and it returns to "North" with the node untouched.
        If txtSetnFarmName.Text = "" Then txtSetnFarmName.Text = strFarmName
        If txtSetnFarmName.Text <> strFarmName Then
            frmMap.FarmNode.Text = txtSetnFarmName.Text
        End If
    End Sub
    ''' <summary>
    ''' SelectedIndex is used directly as the position in EnvironParams, so the combo's item order
    ''' must match that array's order.
    ''' </summary>
    Private Sub cmbPhysicalActivity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPhysicalActivity.SelectedIndexChanged
        Dim tmpRALRANIXData As New ClassDefinitions.RALRANIXData
        'Show Physical Activity values on form
        txtGroup_Time_Standing.Text = tmpRALRANIXData.DisplayData.EnvironParams(cmbPhysicalActivity.SelectedIndex).TimeStanding
        txtGroup_Body_Postn_Changes.Text = tmpRALRANIXData.DisplayData.EnvironParams(cmbPhysicalActivity.SelectedIndex).PositionChanges
        txtGroup_Walk_Horz.Text = tmpRALRANIXData.DisplayData.EnvironParams(cmbPhysicalActivity.SelectedIndex).WalkingFlat
        txtGroup_Walk_Vert.Text = tmpRALRANIXData.DisplayData.EnvironParams(cmbPhysicalActivity.SelectedIndex).WalkingSlope
    End Sub
    Private Sub ValidateInteger(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBCSInitial.KeyPress, txtBCSFinal.KeyPress, txtBodyWtInitial.KeyPress, txtBodyWtFinal.KeyPress, txtGradeOtherSRW.KeyPress, txtCalvingInterval.KeyPress, txtCalvingFirstAge.KeyPress, txtDaysMilk.KeyPress, txtDaysPregn.KeyPress, txtLactNum.KeyPress, txtStageAge.KeyPress, txtStageDays.KeyPress, _
  txtBodyWtMature.KeyPress, txtBodyWtMean.KeyPress, txtNumAnimals.KeyPress, txtMilkFat.KeyPress, txtMilkProduction.KeyPress, txtMilkProtein.KeyPress, txtBCSMean.KeyPress, txtBirthWt.KeyPress, _
  txtGroup_Body_Postn_Changes.KeyPress, txtGroup_Walk_Horz.KeyPress, txtGroup_Walk_Vert.KeyPress, txtGroup_Time_Standing.KeyPress, _
    txtGroup_Wind.KeyPress, txtGroup_Temp_Curr.KeyPress, txtGroup_Temp_Prev.KeyPress, txtGroup_Humid_Curr.KeyPress, txtGroup_Humid_Prev.KeyPress, txtGroup_Temp_Night.KeyPress, txtGroup_Sunlight.KeyPress, txtGroup_Rainfall.KeyPress, txtGroup_MudDepth.KeyPress
        'Call function to check if only numerals, comma and backspace entered
        Dim IntASCIICtrlChar As Integer = Asc(e.KeyChar), strValue As String = DirectCast(sender, Control).Text
        ' IsValidNum receives both the key code and the box's current text, so whether a key is
        ' accepted can depend on what is already typed. Setting Handled drops the keystroke, and
        ' Beep tells the user it was refused. This one handler serves every numeric box listed
        ' above.
        If Not ClassDefinitions.CommonHelper.IsValidNum(IntASCIICtrlChar, strValue) Then
            Beep()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbSpecies_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSpecies.SelectedIndexChanged
        Dim TmpString() As String
        Dim TmpObj As New ClassDefinitions.RALRANIXData

        ' Reset to 120 on every change, so the goat's smaller height of 105 does not carry over
        ' when another species is picked.
        grpBxAnimalChar.Height = 120

        ' These branches only place controls. Visibility is decided in the separate blocks below.
        ' Cattle and sheep put different controls at rows 61 and 86, which only works because the
        ' other species' controls are hidden later.
        If cmbSpecies.SelectedItem = TmpObj.DisplayData.SpeciesCattle Then
            lblSpeciesDesc.Location = New System.Drawing.Point(13, 28)
            lblSpeciesDescValue.Location = New System.Drawing.Point(162, 28)

            lblHide.Location = New System.Drawing.Point(13, 61)
            cmbHideType.Location = New System.Drawing.Point(162, 61)

            lblHairDepth.Location = New System.Drawing.Point(13, 86)
            lblHairDepthUnit.Location = New System.Drawing.Point(215, 86)
            txtHairDepth.Location = New System.Drawing.Point(162, 86)

            grpBreedSystem.Visible = True
        ElseIf cmbSpecies.SelectedItem = TmpObj.DisplayData.SpeciesSheep Then
            lblSpeciesDesc.Location = New System.Drawing.Point(13, 28)
            lblSpeciesDescValue.Location = New System.Drawing.Point(162, 28)

            lblWoolDepth.Location = New System.Drawing.Point(13, 61)
            lblWoolDepthUnit.Location = New System.Drawing.Point(215, 61)
            txtWoolDepth.Location = New System.Drawing.Point(162, 61)

            lblCleanWoolProduce.Location = New System.Drawing.Point(13, 86)
            lblCleanWoolProduceUnit.Location = New System.Drawing.Point(215, 86)
            txtCleanWoolProduce.Location = New System.Drawing.Point(162, 86)

            grpBreedSystem.Visible = False
        ElseIf cmbSpecies.SelectedItem = TmpObj.DisplayData.SpeciesGoat Then
            lblSpeciesDesc.Location = New System.Drawing.Point(13, 28)
            lblSpeciesDescValue.Location = New System.Drawing.Point(162, 28)

            ' Only the goat branch shows and places this checkbox. The block near the end hides it
            ' for every other species.
            chkBxGoatIndigenous.Visible = True
            chkBxGoatIndigenous.Location = New System.Drawing.Point(15, 65)
            grpBxAnimalChar.Height = 105
            grpBreedSystem.Visible = False
        End If

        'Set breed type combobox
        cmbBreedType.DataSource = TmpObj.DisplayData.GetBreedTypes(CStr(cmbSpecies.SelectedItem))

        'Set hide type list
        TmpString = TmpObj.DisplayData.GetHideTypes(CStr(cmbSpecies.SelectedItem))

        ' A Nothing result means the species has no hide types. The list is cleared so items from
        ' the previously chosen species are not kept, and the list and its label are hidden.
        If TmpString Is Nothing Then
            cmbHideType.DataSource = Nothing
            cmbHideType.Visible = False
            lblHide.Visible = False
        Else
            cmbHideType.DataSource = TmpString
            cmbHideType.Visible = True
            lblHide.Visible = True
        End If

        'Set hair depth boxes
        If cmbSpecies.SelectedItem <> TmpObj.DisplayData.SpeciesCattle Then
            txtHairDepth.Visible = False
            lblHairDepth.Visible = False
            lblHairDepthUnit.Visible = False
        Else
            txtHairDepth.Visible = True
            lblHairDepth.Visible = True
            lblHairDepthUnit.Visible = True
        End If

        'Set wool depth boxes
        If cmbSpecies.SelectedItem <> TmpObj.DisplayData.SpeciesSheep Then
            txtWoolDepth.Visible = False
            lblWoolDepth.Visible = False
            lblWoolDepthUnit.Visible = False
            txtCleanWoolProduce.Visible = False
            lblCleanWoolProduce.Visible = False
            lblCleanWoolProduceUnit.Visible = False
        Else
            txtWoolDepth.Visible = True
            lblWoolDepth.Visible = True
            lblWoolDepthUnit.Visible = True
            txtCleanWoolProduce.Visible = True
            lblCleanWoolProduce.Visible = True
            lblCleanWoolProduceUnit.Visible = True
        End If

        ' This block only hides. Showing happens in the goat branch above.
        If cmbSpecies.SelectedItem <> TmpObj.DisplayData.SpeciesGoat Then
            chkBxGoatIndigenous.Visible = False
        End If

        ' Run last, after the layout and lists are updated for the new species.
        GetSpeciesDescription()
    End Sub
    Private Sub cmbSpeciesSex_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSpeciesSex.SelectedIndexChanged
        GetSpeciesDescription()
    End Sub
    Private Sub GetSpeciesDescription()
        ' Each combo triggers this on its own, so it returns until both have a selection and does
        ' not call ToString on Nothing.
        If cmbSpeciesSex.SelectedItem Is Nothing Or cmbSpecies.SelectedItem Is Nothing Then Exit Sub
        Dim TmpObj As New ClassDefinitions.RALRANIXData
        lblSpeciesDescValue.Text = TmpObj.DisplayData.GetSpeciesDescription(cmbSpeciesSex.SelectedItem.ToString, cmbSpecies.SelectedItem.ToString)
    End Sub
    Private Sub cmbBreedSystem_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbBreedSystem.SelectedIndexChanged

        Dim tmpARRAY() As String
        Dim TmpObj As New ClassDefinitions.RALRANIXData

        ' The number of labels returned, from one to three, decides how many label and breed combo
        ' pairs are shown. Any other count leaves the layout as it was.
        tmpARRAY = TmpObj.DisplayData.GetBreedLabels(cmbBreedSystem.SelectedItem.ToString)

        If tmpARRAY.Length = 1 Then
            lbBreed1.Visible = True
            lbBreed2.Visible = False
            lbBreed3.Visible = False

            cmbBreed1.Visible = True
            cmbBreed2.Visible = False
            cmbBreed3.Visible = False
            ' The group grows about 25 pixels per visible row: 120, 145 and 170. The view button
            ' always goes 32 pixels below the last visible label. For example, with two labels its
            ' Top is lbBreed2.Top + 32.
            grpBreedSystem.Height = 120

            lbBreed1.Text = tmpARRAY(0)
            btnBreedTableView.Top = lbBreed1.Top + 32
            btnBreedTableView.Left = 17

        ElseIf tmpARRAY.Length = 2 Then
            lbBreed1.Visible = True
            lbBreed2.Visible = True
            lbBreed3.Visible = False

            cmbBreed1.Visible = True
            cmbBreed2.Visible = True
            cmbBreed3.Visible = False
            grpBreedSystem.Height = 145

            lbBreed1.Text = tmpARRAY(0)
            lbBreed2.Text = tmpARRAY(1)
            btnBreedTableView.Top = lbBreed2.Top + 32
            btnBreedTableView.Left = 17

        ElseIf tmpARRAY.Length = 3 Then
            lbBreed1.Visible = True
            lbBreed2.Visible = True
            lbBreed3.Visible = True

            cmbBreed1.Visible = True
            cmbBreed2.Visible = True
            cmbBreed3.Visible = True
            grpBreedSystem.Height = 135 + 35

            lbBreed1.Text = tmpARRAY(0)
            lbBreed2.Text = tmpARRAY(1)
            lbBreed3.Text = tmpARRAY(2)
            btnBreedTableView.Top = lbBreed3.Top + 32
            btnBreedTableView.Left = 17
        End If
    End Sub
    Private Sub cmbProductionType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProductionType.SelectedIndexChanged
        ' The stage panel layout for the chosen production type is left entirely to SetStagePanel.
        SetStagePanel()
    End Sub
End Class
