Option Strict Off

Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Foundation.Classes
Imports C1.Win.C1List
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1Command


Partial Public Class frmFarm
    Inherits System.Windows.Forms.Form


#Region "Loading and Saving Objects"

    ' Used by Change_MassUnit and Change_Basis functions

    Public Shared LoadingGroup As Boolean
    Public Shared LoadingAnimal As Boolean
    Public Shared LoadingStage As Boolean

    Private Sub C1ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1ComboBox2.SelectedIndexChanged
        ' This routine was created 9/24/13 to adjust the treeview to match the current selection in the item dropdown
        ' An override flag has been added on the frmMap in order to suspend this process when the map is actually controlling the decision to adjust the dropdown work.
        If frmMap.IgnoreAnGrStSelection = True Then
            Exit Sub
        End If

        Dim ralranixGlobal As New RALRANIXGlobal

        Dim GroupName As String = String.Empty
        Dim AnimalName As String = String.Empty
        Dim StageName As String = String.Empty
        Dim AnimalPath As String = String.Empty
        Dim AnimalKey As String = String.Empty
        Dim GroupKey As String = String.Empty
        Dim StagePath As String = String.Empty
        Dim StageKey As String = String.Empty
        Dim blnFound As Boolean = False

        ' When nothing is selected, the key scan is skipped, but the tree search below still runs
        ' with the keys at their initial values.
        If IsNothing(C1ComboBox2.SelectedItem) = False Then
            ' This loop body always runs exactly once, because blnFound is forced to True after
            ' the scan whether or not anything matched.
            Do Until blnFound = True


                With ralranixGlobal
                    ' The scan has no early exit, so if two entries build the same name, the last
                    ' one wins. With no match, the keys keep their initial empty values.
                    For intGroup As Integer = 0 To .Farm.Groups.Count - 1
                        Dim objGroup As GroupInfo = .Farm.Groups(intGroup)
                        GroupName = objGroup.Name

                        If Me.RadioButton1.Checked = True Then
                            If GroupName = C1ComboBox2.SelectedItem.ToString Then
                                GroupKey = GroupName
                            End If
                        End If

                        For intAnimal As Integer = 0 To objGroup.Animals.Count - 1
                            Dim objAnimal As AnimalInfo = objGroup.Animals(intAnimal)
                            AnimalName = objAnimal.Name
                            AnimalPath = GroupName & "/" & AnimalName

                            If Me.RadioButton2.Checked = True Then

                                If AnimalPath = C1ComboBox2.SelectedItem.ToString Then
                                    GroupKey = GroupName
                                    AnimalKey = AnimalName
                                End If
                            End If
                            For intStage As Integer = 0 To objAnimal.Stages.Count - 1
                                StageName = objAnimal.Stages(intStage).Name
                                ' Keys are the level names joined by "/", e.g.
                                ' "North/Heifers/Early". The dropdown text must use exactly this
                                ' form to match at the depth chosen by RadioButton1, 2 or 3.
                                StagePath = GroupName & "/" & AnimalName & "/" & StageName
                                If Me.RadioButton3.Checked = True Then
                                    If StagePath = C1ComboBox2.SelectedItem.ToString Then

                                        GroupKey = GroupName
                                        AnimalKey = AnimalName
                                        StageKey = StageName
                                        blnFound = True
                                    End If
                                End If


                            Next

                        Next

                    Next

                End With
                blnFound = True
            Loop

        End If


        blnFound = False

        Try
            Do Until blnFound = True
                ' Only the children of the second root node are searched. A tree with fewer than
                ' two roots makes Nodes(1) throw, and the Catch below absorbs that.
                For Each groupNode As TreeNode In frmMap.TreeView1.Nodes(1).Nodes


                    ' Find group if it's defined
                    If groupNode.Text.ToString = GroupKey Then
                        ' Each level is highlighted only when its own radio button is checked, so
                        ' the selected node ends up at the depth the radio buttons choose.
                        If RadioButton1.Checked = True Then
                            ' Just highlight on map
                            frmMap.TreeView1.SelectedNode = groupNode

                        End If

                        ' Find animal if it's defined
                        For Each animalNode As TreeNode In groupNode.Nodes
                            If animalNode.Text.ToString = AnimalKey Then

                                If Me.RadioButton2.Checked = True Then
                                    ' Just highlight on map
                                    frmMap.TreeView1.SelectedNode = animalNode
                                End If

                                ' Find stage if it's defined
                                For Each stageNode As TreeNode In animalNode.Nodes
                                    If stageNode.Text.ToString = StageKey Then
                                        If Me.RadioButton3.Checked = True Then
                                            ' Just highlight on map
                                            frmMap.TreeView1.SelectedNode = stageNode
                                            blnFound = True
                                        End If

                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
                blnFound = True
            Loop
        Catch ex As Exception
            ' Any exception during the search is swallowed and the search stops there. The map
            ' selection stays at whatever was set before the failure.
            blnFound = True
        End Try
    End Sub

    ''' <summary>
    ''' There is no Nothing check here: farmObj is dereferenced directly. A Nothing note shows as
    ''' an empty one.
    ''' </summary>
    Public Sub LoadFarmInfo(ByVal farmObj As FarmInfo)
        ' This routine must not change the object -- any changes to it it need to be done in the object class itself (and eventually be made in the .ascx file also)

        ' set the objCurrentFarmInfo so that it can be used to directly set/retrieve fields
        objCurrentFarmInfo = farmObj
        currentObjLevel = CommonHelper.FARM_LEVEL

        ' Bind fields

        ' Units, basis, solution level, etc
        ChangingMassUnit = True
        ' Any stored Unit other than Unit_Metric shows as English, and SaveFarmInfo then writes
        ' Unit_English, so an unknown value is replaced on the next save. RationBasis (anything
        ' but DM becomes AF) and EnergyUnit (anything but Mcal becomes MJ) follow the same rule.
        If farmObj.Unit = CommonHelper.Unit_Metric Then
            RadioButton4.Checked = True
        Else
            RadioButton5.Checked = True
        End If
        ChangingMassUnit = False


        ' Note that this is a copy of code taken out of frmFarm -- if the code is changed here,
        '  be sure to also change it in frmRation so that the two match
        frmRation.ChangingMassUnit = True
        frmRation.ChangeMetric()
        frmRation.ChangingMassUnit = False

        ' As with the mass unit above, this flag is True only while the stored value is pushed
        ' into the radio buttons, and it is lowered right after. Later user clicks therefore see
        ' False.
        ChangingRationBasis = True
        If farmObj.RationBasis = CommonHelper.RationBasis_DM Then
            RadioButton6.Checked = True
        Else
            RadioButton7.Checked = True
        End If
        ChangingRationBasis = False

        frmRation.ChangingRationBasis = True
        frmRation.ChangeRationBasis()
        frmRation.ChangingRationBasis = False

        ChangingEnergyUnit = True

        If farmObj.EnergyUnit = CommonHelper.EnergyUnit_Mcal Then
            Me.RadioButton8.Checked = True
        Else
            Me.RadioButton9.Checked = True
        End If

        ChangingEnergyUnit = False

        frmRation.ChangingEnergyUnit = True
        frmRation.ChangeEnergyUnit()
        frmRation.ChangingEnergyUnit = False

        'setting the caption label to Metric/English 
        setUnitCaptions()

        ' Values outside 0-3 check none of these, so the radio buttons keep whatever the
        ' previously loaded farm left checked.
        Select Case farmObj.SolutionLevel
            Case 0
                RadioButton10.Checked = True
            Case 1
                RadioButton11.Checked = True
            Case 2
                RadioButton12.Checked = True
            Case 3
                RadioButton13.Checked = True
        End Select

        ' Farm user responsible
        txtSetnResponsible.Text = farmObj.UserResponsible

        ' Farm organization
        txtSetnOrgn.Text = farmObj.Organization

        ' Farm name
        txtSetnFarmName.Text = farmObj.Name

        ' farm ration name
        txtSetnRationName.Text = farmObj.Ration

        ' Farm notes
        Dim farmNote As String = If(farmObj.Notes, "")

        ' work on ENTER characters in database being single instead of pair (per advice)
        If (farmNote.Length > 0) And _
        (farmNote.IndexOf(vbCr) = farmNote.IndexOf(vbCrLf)) And _
        Not (farmNote.IndexOf(vbLf) = farmNote.IndexOf(vbCrLf) + 1) Then ' Last test prevents changing one ENETER to TWO, which is a problem if both a CR and a LF are on the same line in the note.

            ' This block runs only when the first CR, if there is one, starts a CRLF, and the
            ' first LF is not that CRLF's LF. A note whose first break is already CRLF is left as
            ' stored, even if bare LFs come after it.
            farmNote = farmNote.Replace(vbCrLf, "$#$#%")
            ' Only lone CRs can remain here, because CRLF pairs were swapped for the placeholder
            ' just above. Replacing CR before CRLF would turn each CRLF into two line breaks.
            If farmNote.IndexOf(vbCr) > 0 Then farmNote = farmNote.Replace(vbCr, "$#$#%")
            If farmNote.IndexOf(vbLf) > 0 Then farmNote = farmNote.Replace(vbLf, "$#$#%")
            ' Every placeholder becomes vbNewLine, so "a" & vbLf & "b" ends up as "a" & vbCrLf &
            ' "b".
            farmNote = farmNote.Replace("$#$#%", vbNewLine)
        End If

        ' This makes sure the textbox is visible (in case an exception occurs earlier in the routine)
        With C1DockingTabPage1
            .Enabled = True
            .Visible = True
        End With

        ' Farm note populated for the ComponentOne textbox
        Me.C1TextBox1.Text = farmNote

    End Sub

    ''' <summary>
    ''' This copies form values into farmObj only. Unlike the group and animal saves, it has no
    ''' Loading guard, only blnJustSaved.
    ''' </summary>
    Public Sub SaveFarmInfo(ByVal farmObj As FarmInfo)

        ' This routine must not save the object -- only save the object properties.  The object will be saved outside the class. 
        If blnJustSaved = False Then
            If RadioButton4.Checked = True Then
                farmObj.Unit = CommonHelper.Unit_Metric
            Else
                farmObj.Unit = CommonHelper.Unit_English
            End If

            If RadioButton6.Checked = True Then
                farmObj.RationBasis = CommonHelper.RationBasis_DM
            Else
                farmObj.RationBasis = CommonHelper.RationBasis_AF
            End If

            If RadioButton8.Checked = True Then
                farmObj.EnergyUnit = CommonHelper.EnergyUnit_Mcal
            Else
                farmObj.EnergyUnit = CommonHelper.EnergyUnit_MJ
            End If

            ' If none of the four is checked, SolutionLevel keeps its current value on farmObj.
            Select Case True
                Case RadioButton10.Checked
                    farmObj.SolutionLevel = 0
                Case RadioButton11.Checked
                    farmObj.SolutionLevel = 1
                Case RadioButton12.Checked
                    farmObj.SolutionLevel = 2
                Case RadioButton13.Checked
                    farmObj.SolutionLevel = 3
            End Select

            ' Farm user responsible
            farmObj.UserResponsible = txtSetnResponsible.Text

            ' Farm organization
            farmObj.Organization = txtSetnOrgn.Text

            ' Farm name
            farmObj.Name = txtSetnFarmName.Text

            ' farm ration name
            farmObj.Ration = txtSetnRationName.Text

            ' Save farm note for the ComponentOne textbox
            farmObj.Notes = C1TextBox1.Text
        End If
    End Sub

    Public Sub LoadGroupInfo(ByVal objGroupInfo As GroupInfo)
        ' This routine must not change the object -- any changes to it outside the load process need to be done in the object class itself (and eventually be made in the .ascx file also)

        If objGroupInfo Is Nothing Then Exit Sub
        ' SaveGroupInfo returns without copying while this is True. A save reached while the
        ' bindings are being rebuilt therefore cannot write half-loaded control values back.
        LoadingGroup = True

        ' set the objCurrentGroupInfo so that it can be used to directly set/retrieve fields
        objCurrentGroupInfo = objGroupInfo
        currentObjLevel = CommonHelper.GROUP_LEVEL


        ' Bind fields
        Dim loadSource As New BindingSource(objGroupInfo, "")


        ' The bindings need to be cleared and re-added each time the object is loaded.

        ' Bind the fields to the object to save the object to the database
        txtGroup_Temp_Prev.DataBindings.Clear()
        ' A control's bindings collection accepts only one binding per property, so Add would
        ' throw on a second "Text" binding. That is why each Clear must come before its Add.
        txtGroup_Temp_Prev.DataBindings.Add("Text", loadSource, "TemperaturePrev")
        txtGroup_Temp_Curr.DataBindings.Clear()
        txtGroup_Temp_Curr.DataBindings.Add("Text", loadSource, "TemperatureCurrent")
        txtGroup_Temp_Night.DataBindings.Clear()
        txtGroup_Temp_Night.DataBindings.Add("Text", loadSource, "TemperatureNight")
        txtGroup_Humid_Prev.DataBindings.Clear()
        txtGroup_Humid_Prev.DataBindings.Add("Text", loadSource, "HumidityPrevious")
        txtGroup_Humid_Curr.DataBindings.Clear()
        txtGroup_Humid_Curr.DataBindings.Add("Text", loadSource, "HumidityCurrent")
        txtGroup_Wind.DataBindings.Clear()
        txtGroup_Wind.DataBindings.Add("Text", loadSource, "WindSpeed")
        txtGroup_MudDepth.DataBindings.Clear()
        txtGroup_MudDepth.DataBindings.Add("Text", loadSource, "MudDepth")
        txtGroup_Sunlight.DataBindings.Clear()
        txtGroup_Sunlight.DataBindings.Add("Text", loadSource, "Sunlight")
        txtGroup_Rainfall.DataBindings.Clear()
        txtGroup_Rainfall.DataBindings.Add("Text", loadSource, "Rainfall")
        C1ComboBox1.DataBindings.Clear()
        C1ComboBox1.DataBindings.Add("SelectedIndex", loadSource, "PhysicalActivityType")

        ' PhysicalActivityType, HairCoat and Panting are zero-based item positions, not display
        ' values. They must stay within each combo's item count, and SaveGroupInfo stores
        ' SelectedIndex back the same way.
        C1ComboBox1.SelectedIndex = objCurrentGroupInfo.PhysicalActivityType
        C1ComboBox4.DataBindings.Clear()
        C1ComboBox4.DataBindings.Add("SelectedIndex", loadSource, "HairCoat")
        C1ComboBox4.SelectedIndex = objCurrentGroupInfo.HairCoat

        C1ComboBox5.DataBindings.Clear()
        C1ComboBox5.DataBindings.Add("SelectedIndex", loadSource, "Panting")
        C1ComboBox5.SelectedIndex = objCurrentGroupInfo.Panting

        txtGroup_Time_Standing.DataBindings.Clear()
        txtGroup_Time_Standing.DataBindings.Add("Text", loadSource, "TimeStanding")
        txtGroup_Body_Postn_Changes.DataBindings.Clear()
        txtGroup_Body_Postn_Changes.DataBindings.Add("Text", loadSource, "BodyPositionChanges")
        txtGroup_Walk_Horz.DataBindings.Clear()
        txtGroup_Walk_Horz.DataBindings.Add("Text", loadSource, "WalkHorizontal")
        txtGroup_Walk_Vert.DataBindings.Clear()
        txtGroup_Walk_Vert.DataBindings.Add("Text", loadSource, "WalkVertical")

        CheckBox1.DataBindings.Clear()
        CheckBox1.DataBindings.Add("Checked", loadSource, "Storm")

        LoadingGroup = False
    End Sub

    Public Sub SaveGroupInfo(ByVal groupObj As GroupInfo)
        ' This routine must not save the object -- only save the object properties.  The object will be saved outside the class.
        If blnJustSaved = True Then Exit Sub
        If LoadingGroup = True Then Exit Sub

        ' Sets the group value to the textbox/combobox/whatever in the form
        If Not groupObj Is Nothing Then
            ' Each CDec below throws InvalidCastException on empty or non-numeric text, parsed
            ' with the current culture's separators. Nothing catches it here, so fields assigned
            ' before the failing one are already changed on groupObj.
            Dim RALRANIXData1 As RALRANIXData
            RALRANIXData1 = New RALRANIXData

            'Group_Type Environ_Temp_Prev Environ_Temp 
            groupObj.TemperaturePrev = CDec(txtGroup_Temp_Prev.Text)
            'Group_Type Environ_Temp_Prev Environ_Temp 
            groupObj.TemperatureCurrent = CDec(txtGroup_Temp_Curr.Text)
            'Group_Type Environ_Temp_Night Environ_Temp2 
            groupObj.TemperatureNight = CDec(txtGroup_Temp_Night.Text)
            'Group_Type Environ_Humid_Change_Prev
            groupObj.HumidityPrevious = CDec(txtGroup_Humid_Prev.Text)
            'Group_Type Environ_Humid_Change 
            groupObj.HumidityCurrent = CDec(txtGroup_Humid_Curr.Text)
            'Group_Type Environ_Wind 
            groupObj.WindSpeed = CDec(txtGroup_Wind.Text)
            'Group_Type Environ_Sunlight 
            groupObj.Sunlight = CDec(txtGroup_Sunlight.Text)
            'Group_Type Environ_MudDepth 
            groupObj.MudDepth = CDec(txtGroup_MudDepth.Text)
            'Group_Type Environ_Rainfall
            groupObj.Rainfall = CDec(txtGroup_Rainfall.Text)
            'Group_Type Environ_HairFore_Coat
            groupObj.HairCoat = C1ComboBox4.SelectedIndex
            'Group_Type Environ_Panting_Score
            groupObj.Panting = C1ComboBox5.SelectedIndex
            'Group_Type Environ_Storm
            groupObj.Storm = CheckBox1.Checked

            'Group_Type Lact_Stage Lact_Stage 
            groupObj.PhysicalActivityType = C1ComboBox1.SelectedIndex

            'Group_Type Activity_TimeStanding 
            groupObj.TimeStanding = CDec(txtGroup_Time_Standing.Text)
            'Group_Type Activity_BodyPosChanges_Prev Activity_BodyPosChanges 
            groupObj.BodyPositionChanges = CDec(txtGroup_Body_Postn_Changes.Text)
            'Group_Type Activity_WalkHorz 
            groupObj.WalkHorizontal = CDec(txtGroup_Walk_Horz.Text)
            'Group_Type Activity_WalkVert 
            groupObj.WalkVertical = CDec(txtGroup_Walk_Vert.Text)
        End If
    End Sub

    Public Sub LoadAnimalInfo(ByVal objAnimalInfo As AnimalInfo)
        ' This routine must not change the object -- any changes to it outside the load process need to be done in the object class itself (and eventually be made in the .ascx file also)

        If objAnimalInfo Is Nothing Then Exit Sub
        ' SaveAnimalInfo checks this flag and returns early while it is True, for the same reason
        ' as LoadingGroup.
        LoadingAnimal = True

        ' set the objCurrentAnimalInfo so that it can be used to directly set/retrieve fields
        objCurrentAnimalInfo = objAnimalInfo
        currentObjLevel = CommonHelper.ANIMAL_LEVEL

        Dim RALRANIXData1 As RALRANIXData
        RALRANIXData1 = New RALRANIXData


        ' '''''''''''''''''''
        ' Bind fields
        ' '''''''''''''''''''
        Dim loadSource As New BindingSource(objAnimalInfo, "")

        Me.C1ComboBox6.DataBindings.Clear()
        ' Species, Sex, BreedType and Hide are bound through SelectedItem, but SaveAnimalInfo
        ' reads them back from Text.
        Me.C1ComboBox6.DataBindings.Add("SelectedItem", loadSource, "Species")
        Me.C1ComboBox8.DataBindings.Clear()
        Me.C1ComboBox8.DataBindings.Add("SelectedItem", loadSource, "Sex")
        'animal breed type
        Me.C1ComboBox7.DataBindings.Clear()
        Me.C1ComboBox7.DataBindings.Add("SelectedItem", loadSource, "BreedType")
        Me.C1ComboBox9.DataBindings.Clear()
        Me.C1ComboBox9.DataBindings.Add("SelectedItem", loadSource, "Hide")
        txtHairDepth.DataBindings.Clear()
        txtHairDepth.DataBindings.Add("Text", loadSource, "HairDepth")

        ' show descriptions
        GetSpeciesDescription()

        'Hide
        txtWoolDepth.DataBindings.Clear()
        txtWoolDepth.DataBindings.Add("Text", loadSource, "WoolDepth")
        txtCleanWoolProduce.DataBindings.Clear()
        txtCleanWoolProduce.DataBindings.Add("Text", loadSource, "CleanWoolProduce")

        txtWW.DataBindings.Clear()
        txtWW.DataBindings.Add("Text", loadSource, "WeaningWeight")

        txtWA.DataBindings.Clear()
        txtWA.DataBindings.Add("Text", loadSource, "WeaningAge")
        CheckBox2.DataBindings.Clear()
        CheckBox2.DataBindings.Add("Checked", loadSource, "GoatIndigenous")
        C1ComboBox10.DataBindings.Clear()
        C1ComboBox10.DataBindings.Add("Text", loadSource, "BreedingSystem")

        'populate breed child drop down with valid data
        With C1ComboBox11
            ' All three breed lists are refilled before the Select below binds their Text,
            ' whichever breeding system is in use.
            .Items.Clear()
            .Items.AddRange(RALRANIXData1.DisplayData.CattleBreed.GetBreedNames)
        End With
        With C1ComboBox12
            .Items.Clear()
            .Items.AddRange(RALRANIXData1.DisplayData.CattleBreed.GetBreedNames)
        End With
        With C1ComboBox13
            .Items.Clear()
            .Items.AddRange(RALRANIXData1.DisplayData.CattleBreed.GetBreedNames)
        End With
        ' This reads C1ComboBox10.Text, so it must follow the BreedingSystem binding. Any text
        ' other than StraightBred or TwoWay, including empty text, gets the three-breed layout.
        ' This mapping must match the Select Case in SaveAnimalInfo.
        Select Case C1ComboBox10.Text
            Case RALRANIXData1.DisplayData.StraightBred
                Me.C1ComboBox11.DataBindings.Clear()
                Me.C1ComboBox11.DataBindings.Add("Text", loadSource, "Breed")
                Me.C1ComboBox12.DataBindings.Clear()
                Me.C1ComboBox13.DataBindings.Clear()

            Case RALRANIXData1.DisplayData.TwoWay
                Me.C1ComboBox11.DataBindings.Clear()
                Me.C1ComboBox11.DataBindings.Add("Text", loadSource, "DamBreed")
                Me.C1ComboBox12.DataBindings.Clear()
                Me.C1ComboBox12.DataBindings.Add("Text", loadSource, "SireBreed")
                Me.C1ComboBox13.DataBindings.Clear()

            Case Else
                Me.C1ComboBox11.DataBindings.Clear()
                Me.C1ComboBox11.DataBindings.Add("Text", loadSource, "SireBreed")
                Me.C1ComboBox12.DataBindings.Clear()
                Me.C1ComboBox12.DataBindings.Add("Text", loadSource, "GrandSireBreed")
                Me.C1ComboBox13.DataBindings.Clear()
                Me.C1ComboBox13.DataBindings.Add("Text", loadSource, "GrandDamBreed")
        End Select

        txtNEma1.DataBindings.Clear()
        txtNEma1.DataBindings.Add("Text", loadSource, "NEma1")
        txtL.DataBindings.Clear()
        txtL.DataBindings.Add("Text", loadSource, "L")
        txtBweight.DataBindings.Clear()
        txtBweight.DataBindings.Add("Text", loadSource, "Bweight")
        txtPeakMilk.DataBindings.Clear()
        txtPeakMilk.DataBindings.Add("Text", loadSource, "PeakM")
        txtPeakMFat.DataBindings.Clear()
        txtPeakMFat.DataBindings.Add("Text", loadSource, "PeakMFat")
        txtPeakMProt.DataBindings.Clear()
        txtPeakMProt.DataBindings.Add("Text", loadSource, "PeakMProt")
        txtFirstConcWeight.DataBindings.Clear()
        txtFirstConcWeight.DataBindings.Add("Text", loadSource, "FirstConcWeight")


        CheckBox3.DataBindings.Clear()
        CheckBox3.DataBindings.Add("Checked", loadSource, "AllowChanges")

        'FarmNavFields_ApplyFormat -- Use New Process Now - 6/21/11 -- AnimalInfo.ascx.vb
        FarmNavFields_ApplyFormat()

        LoadingAnimal = False
    End Sub

    Public Sub SaveAnimalInfo(ByVal animalObj As AnimalInfo)
        ' This routine must not save the object -- only save the object properties.  The object will be saved outside the class.
        If blnJustSaved = True Then Exit Sub
        If LoadingAnimal = True Then Exit Sub

        If Not animalObj Is Nothing Then
            ' As in SaveGroupInfo, each CDbl below throws on empty or non-numeric text, and
            ' properties set before the failing line stay changed.
            Dim RALRANIXData1 As RALRANIXData
            RALRANIXData1 = New RALRANIXData

            ' Sets the animal value to the textbox/combobox/whatever in the form
            animalObj.Species = C1ComboBox6.Text
            'Group_Type Group_Animal_Type 
            animalObj.BreedType = C1ComboBox7.Text
            'Group_Type BTI_Sex 
            animalObj.Sex = C1ComboBox8.Text
            'Group_Type BTI_Sex 
            animalObj.SpeciesDesc = lblSpeciesDescValue.Text
            'GrpCommon hide
            animalObj.Hide = C1ComboBox9.Text

            'Group_Type BTI_HairDepth 
            animalObj.HairDepth = CDbl(txtHairDepth.Text)
            'Group_Type BTI_WoolDepth 
            animalObj.WoolDepth = CDbl(txtWoolDepth.Text)
            'Group_Type BTI_CleanWoolProduce 
            animalObj.CleanWoolProduce = CDbl(txtCleanWoolProduce.Text)

            'Group_Type BTI_WeanWeight 
            animalObj.WeaningWeight = CDbl(txtWW.Text)
            'Group_Type BTI_WeanAge 
            animalObj.WeaningAge = CDbl(txtWA.Text)
            'Group_Type BTI_Goat_Indig 
            animalObj.GoatIndigenous = CheckBox2.Checked
            animalObj.BreedingSystem = C1ComboBox10.Text


            'set breed types
            Select Case C1ComboBox10.Text
                ' Only the breed fields of the chosen system are written. For StraightBred, for
                ' example, DamBreed, SireBreed and the grand-parent breeds keep whatever values
                ' they had.
                Case RALRANIXData1.DisplayData.StraightBred
                    animalObj.Breed = C1ComboBox11.Text
                Case RALRANIXData1.DisplayData.TwoWay
                    animalObj.DamBreed = C1ComboBox11.Text
                    animalObj.SireBreed = C1ComboBox12.Text
                Case Else
                    animalObj.SireBreed = C1ComboBox11.Text
                    animalObj.GrandSireBreed = C1ComboBox12.Text
                    animalObj.GrandDamBreed = C1ComboBox13.Text
            End Select

            'Animal_NEm Animal_L
            animalObj.NEma1 = CDbl(txtNEma1.Text)
            animalObj.L = CDbl(txtL.Text)
            'Animal_Body_Wt_kg Animal_Body_Wt
            animalObj.Bweight = CDbl(txtBweight.Text)
            'Amimal_Total_MilkProd Amimal_Total_MilkFatPercent Amimal_Total_MilkProPercent
            animalObj.PeakM = CDbl(txtPeakMilk.Text)
            animalObj.PeakMFat = CDbl(txtPeakMFat.Text)
            animalObj.PeakMProt = CDbl(txtPeakMProt.Text)
            'Amimal_NRC_Weight
            animalObj.FirstConcWeight = CDbl(txtFirstConcWeight.Text)

            animalObj.AllowChanges = CheckBox3.Checked
        End If

    End Sub

#End Region


End Class
