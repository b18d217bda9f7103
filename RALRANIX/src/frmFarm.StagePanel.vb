#Region "Imports"

Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Optimization
Imports System.Globalization
Imports C1.Win.C1Input
Imports C1.Win.C1List

#End Region

Partial Public Class frmFarm
    Inherits System.Windows.Forms.Form

#Region "Stage, Status Data and GUI (Inputs)"

    ''' <summary>
    ''' Shows and positions only the stage inputs that match the current species, sex, breed type
    ''' and selected stage. It does nothing unless both objCurrentAnimalInfo and objCurrentStageInfo
    ''' are set, so it has to run again after either one is assigned.
    ''' </summary>
    Private Sub SetStagePanel()
        ' There is no Else, so when either object is Nothing every control keeps the visibility,
        ' position and caption that the previous call gave it.
        If objCurrentAnimalInfo IsNot Nothing AndAlso objCurrentStageInfo IsNot Nothing Then

            ' A new RALRANIXData is made on each call only so that its DisplayData strings can be
            ' compared with the animal's species, sex and breed type and with the selected stage.
            Dim RalranixDisplay As New RALRANIXData
            ' Both ratios start at 1, so every coordinate below is a design-size pixel value
            ' unless SetLocation changes them. SetLocation takes the vertical ratio first.
            Dim ratioH As Single = 1
            Dim ratioV As Single = 1
            ' Widths are scaled by ratioH and heights by ratioV. Most positions scale X by ratioV
            ' and Y by ratioH, while GroupBox18, GroupBox23 and their contents scale both by
            ' ratioV. As long as the two ratios are equal, every pairing gives the same pixel
            ' value.
            SetLocation(ratioV, ratioH)

            ''SRW,SFW, TC are "reportable but not savable". Attributes
            GroupBox18.Visible = False
            ' Every call starts with these four boxes hidden, and each branch below shows only the
            ' ones it uses. A case that matches no branch, for example a cattle female in
            ' grow-finish, ends with none of the four visible.
            GroupBox19.Visible = False
            GroupBox20.Visible = False
            ' GroupBox21 and GroupBox22 are not reset here. Only the lactating branches and the
            ' cattle dry branch set their visibility. The grow-finish and replacement stages, and
            ' the dry stage of sheep and goats, leave them as an earlier call set them.
            GroupBox23.Visible = False

            ' The radio selection and the disabled BCS boxes are reset on every call, before any
            ' branch runs.
            RadioButton14.Checked = True
            ' Checking RadioButton14 raises BCS_CheckedChanged only when it was not already
            ' checked, and that handler then enables the mean boxes. The two lines below disable
            ' the condition score initial and final boxes even when no event fires, but the body
            ' weight initial and final boxes are left to the handler.
            RadioButton15.Enabled = True

            ' Disabling these boxes does not clear them, so the replacement branch can still
            ' average whatever text they already hold.
            txtBCSInitial.Enabled = False
            txtBCSFinal.Enabled = False


            ' The branch tests below are plain string comparisons against DisplayData values, so a
            ' combo item has to equal its DisplayData string exactly to pick a layout.
            Dim strProdType As String = C1ComboBox14.SelectedItem 'get from combobox instead of the object
            ' For cattle, GroupBox19 on the left holds pregnancy and calving, and GroupBox20 on
            ' the right holds lactation. GroupBox18 and GroupBox23 hold growth.
            If objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesCattle Then

                ' Meat and dual-purpose cows in lactation get all four pregnancy rows. On the
                ' right they get only lactation number and days in milk, and milk yield, fat and
                ' protein stay hidden.
                If strProdType = RalranixDisplay.DisplayData.Lactating And (objCurrentAnimalInfo.BreedType = RalranixDisplay.DisplayData.BreedMeat Or objCurrentAnimalInfo.BreedType = RalranixDisplay.DisplayData.BreedDualPurpose) Then
                    ' This branch is for lactating cattle of meat or dual-purpose breed. The tests
                    ' use And, not AndAlso, so both sides are always evaluated. A lactating animal
                    ' whose breed type is none of meat, dual purpose or milk matches neither
                    ' lactating branch, nor any later one, and gets no stage boxes.
                    Dim t As String
                    ' When the lookup returns Nothing, the English text keeps the label from
                    ' showing blank.
                    t = languageResourceManager.GetString("LBL_BIRTH_WT_CALF")
                    If IsNothing(t) Then
                        t = "Calf birth weight"
                    End If

                    ' Rows sit 38 px apart at Y 35, 73, 111 and 149. Labels are at X 15, text
                    ' boxes at X 192 and units at X 276. At a ratio of 1 the box spans X 15 to
                    ' 473, which leaves a 27 px gap before GroupBox20 at X 500.
                    With GroupBox19
                        ' GroupBox19 was hidden at the top of the call, so every branch that uses
                        ' it turns it back on before sizing it.
                        .Visible = True
                        ' A Single product is narrowed to a whole pixel when it is assigned to a
                        ' size or a Point coordinate. It rounds to nearest, with ties going to
                        ' even: at a ratio of 1.25, 458 becomes 572.5 and is stored as 572.
                        .Width = 458 * ratioH
                        ' Four cattle branches show this box: the two lactating ones, dry and
                        ' replacement. All give it 458 by 246 at the same spot, so the pregnancy
                        ' block does not move when only the cattle stage changes.
                        .Height = 246 * ratioV
                        ' Y 315 is also the top of GroupBox18, GroupBox20 and GroupBox23, so the
                        ' left column at X 15 and the right column at X 500 start on the same
                        ' line.
                        .Location = New Drawing.Point(15 * ratioV, 315 * ratioH)
                    End With

                    ' Visible is set for every control in the box because the sheep and goat
                    ' branches hide calving interval and first-calving age and move birth weight
                    ' up. A later cattle stage has to bring those rows back.
                    With lblDaysPregnant
                        ' Days pregnant is the first row of this box in every layout, at Y 35 for
                        ' cattle, sheep and goats.
                        .Visible = True
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblStage_CalvingInterval
                        ' The sheep and goat branches give calving interval and first-calving age
                        ' the same positions as here, Y 73 and 149, so between species only
                        ' Visible differs for these two rows.
                        .Visible = True
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt
                        .Visible = True
                        ' The label is shared by all species, so its text is rewritten on each
                        ' pass: calf here, and lamb or kid in the sheep and goat branches.
                        .Text = t
                        .Location = New Drawing.Point(15 * ratioV, 111 * ratioH)
                    End With
                    With lblStage_FirstCalvingAge
                        .Visible = True
                        .Location = New Drawing.Point(15 * ratioV, 149 * ratioH)
                    End With

                    With txtDaysPregn
                        .Visible = True
                        ' Every box in this column sits at X 192 in the cattle and the sheep and
                        ' goat layouts alike, so only the Y values change between species.
                        .Location = New Drawing.Point(192 * ratioV, 35 * ratioH)
                    End With
                    With txtCalvingInterval
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtBirthWt
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 111 * ratioH)
                    End With
                    With txtCalvingFirstAge
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 149 * ratioH)
                    End With

                    With lblDaysPregnant_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 35 * ratioH)
                    End With
                    With lblCalvingInterval_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt_Unit
                        ' Only position and visibility are set for the birth weight unit. Its text
                        ' is written by setUnitCaptions, which runs again when the farm's unit
                        ' system changes.
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 111 * ratioH)
                    End With
                    With lblFirstCalvingAge_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 149 * ratioH)
                    End With

                    ' At 295 px tall the box leaves room under the last milk row for GroupBox22 at
                    ' Y 225.
                    With GroupBox20
                        .Visible = True
                        ' At 470 px this box is 12 px wider than GroupBox19. At a ratio of 1 the
                        ' right column spans X 500 to 970.
                        .Width = 470 * ratioH
                        .Height = 295 * ratioV
                        .Location = New Drawing.Point(500 * ratioV, 315 * ratioH)
                    End With

                    ' In the right-hand column, labels are at X 15, with fat and protein indented
                    ' to X 40. Text boxes are at X 257 and units at X 340 or 341.
                    With lblLactatingNum
                        .Visible = True
                        ' No unit label is placed for lactation number in this method. Its row has
                        ' only a label and a text box.
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblDaysMilk
                        .Visible = True
                        .Location = New Point(15 * ratioV, 73 * ratioH)
                    End With
                    ' For meat and dual-purpose breeds the three milk rows are hidden without
                    ' being moved. They keep the position from the last milk-breed or sheep and
                    ' goat layout, and every branch that shows them again also places them.
                    With lblStage_MilkProduction
                        .Visible = False
                    End With
                    With lblStage_MilkFat
                        .Visible = False
                    End With
                    With lblStage_MilkProtein
                        .Visible = False
                    End With

                    With txtLactatingNum
                        .Visible = True
                        ' SaveStageInfo copies this box's text into Lactation whatever the layout,
                        ' including sheep and goat stages, where the box is hidden.
                        .Location = New Point(257 * ratioV, 35 * ratioH)
                    End With
                    With txtDaysMilk
                        .Visible = True
                        .Location = New Point(257 * ratioV, 73 * ratioH)
                    End With
                    ' Hiding a box does not clear it. SaveStageInfo copies txtMilkProduction,
                    ' txtMilkFat and txtMilkProtein from their text whether they are shown or not,
                    ' so values left from an earlier layout are still written back to the stage.
                    With txtMilkProduction
                        .Visible = False
                    End With
                    With txtMilkFat
                        .Visible = False
                    End With
                    With txtMilkProtein
                        .Visible = False
                    End With

                    With lblDaysMilk_Unit
                        .Visible = True
                        .Location = New Point(341 * ratioV, 73 * ratioH)
                    End With
                    With lblMilkProduction_Unit
                        .Visible = False
                    End With
                    With lblStage_MilkFat_Unit
                        .Visible = False
                    End With
                    With lblStage_MilkProtein_Unit
                        .Visible = False
                    End With

                    ' GroupBox21 takes the third-row slot (Y 111) that milk yield uses for milk
                    ' breeds. Each lactating branch shows exactly one of GroupBox21 and
                    ' GroupBox22.
                    With GroupBox21
                        .Visible = True
                        .Location = New Point(15 * ratioV, 111 * ratioH)
                    End With
                    With GroupBox22
                        .Visible = False
                        ' The position is still set while the box is hidden, to the Y 225 where
                        ' the milk-breed branch shows it, so both cattle lactating branches leave
                        ' it in one place.
                        .Location = New Point(40 * ratioV, 225 * ratioH)
                    End With

                ElseIf strProdType = RalranixDisplay.DisplayData.Lactating And objCurrentAnimalInfo.BreedType = RalranixDisplay.DisplayData.BreedMilk Then
                    ' This branch is for lactating cattle of milk breed. The left column is built
                    ' exactly as in the meat and dual-purpose branch. Only the right column
                    ' differs: it adds the milk rows and GroupBox22 and hides GroupBox21.
                    Dim t As String
                    t = languageResourceManager.GetString("LBL_BIRTH_WT_CALF")
                    If IsNothing(t) Then
                        t = "Calf birth weight"
                    End If

                    With GroupBox19
                        .Visible = True
                        .Width = 458 * ratioH
                        .Height = 246 * ratioV
                        .Location = New Drawing.Point(15 * ratioV, 315 * ratioH)
                    End With

                    With lblDaysPregnant
                        .Visible = True
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblStage_CalvingInterval
                        .Visible = True
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt
                        .Visible = True
                        .Text = t
                        .Location = New Drawing.Point(15 * ratioV, 111 * ratioH)
                    End With
                    With lblStage_FirstCalvingAge
                        .Visible = True
                        .Location = New Drawing.Point(15 * ratioV, 149 * ratioH)
                    End With

                    With txtDaysPregn
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 35 * ratioH)
                    End With
                    With txtCalvingInterval
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtBirthWt
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 111 * ratioH)
                    End With
                    With txtCalvingFirstAge
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 149 * ratioH)
                    End With

                    With lblDaysPregnant_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 35 * ratioH)
                    End With
                    With lblCalvingInterval_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 111 * ratioH)
                    End With
                    With lblFirstCalvingAge_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 149 * ratioH)
                    End With

                    With GroupBox20
                        .Visible = True
                        .Width = 470 * ratioH
                        .Height = 295 * ratioV
                        .Location = New Drawing.Point(500 * ratioV, 315 * ratioH)
                    End With

                    With lblLactatingNum
                        .Visible = True
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblDaysMilk
                        .Visible = True
                        .Location = New Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_MilkProduction
                        ' Milk yield, fat and protein fill rows three to five at Y 111, 149 and
                        ' 187, keeping the 38 px pitch of the rows above.
                        .Visible = True
                        .Location = New Point(15 * ratioV, 111 * ratioH)
                    End With
                    With lblStage_MilkFat
                        .Visible = True
                        .Location = New Point(40 * ratioV, 149 * ratioH)
                    End With
                    With lblStage_MilkProtein
                        .Visible = True
                        .Location = New Point(40 * ratioV, 187 * ratioH)
                    End With

                    With txtLactatingNum
                        .Visible = True
                        .Location = New Point(257 * ratioV, 35 * ratioH)
                    End With
                    With txtDaysMilk
                        .Visible = True
                        .Location = New Point(257 * ratioV, 73 * ratioH)
                    End With
                    With txtMilkProduction
                        .Visible = True
                        .Location = New Point(257 * ratioV, 111 * ratioH)
                    End With
                    With txtMilkFat
                        .Visible = True
                        .Location = New Point(257 * ratioV, 149 * ratioH)
                    End With
                    With txtMilkProtein
                        .Visible = True
                        .Location = New Point(257 * ratioV, 187 * ratioH)
                    End With

                    With GroupBox21
                        ' GroupBox21 is hidden here because milk yield takes its Y 111 slot. Its
                        ' location is still set to that slot, the same one where the meat and
                        ' dual-purpose branch shows it.
                        .Visible = False
                        .Location = New Point(15 * ratioV, 111 * ratioH)
                    End With
                    ' GroupBox22 sits one row pitch below the protein row: 187 + 38 = 225.
                    With GroupBox22
                        .Visible = True
                        .Location = New Point(40 * ratioV, 225 * ratioH)
                    End With

                    With lblMilkProduction_Unit
                        ' lblMilkProduction_Unit gets its mass-per-day text from setUnitCaptions.
                        ' The fat and protein unit labels are placed here but not written there.
                        .Visible = True
                        .Location = New Point(340 * ratioV, 111 * ratioH)
                    End With
                    With lblStage_MilkFat_Unit
                        .Visible = True
                        .Location = New Point(340 * ratioV, 147 * ratioH)
                    End With
                    With lblStage_MilkProtein_Unit
                        .Visible = True
                        .Location = New Point(340 * ratioV, 187 * ratioH)
                    End With


                ElseIf strProdType = RalranixDisplay.DisplayData.GrowFinish And (objCurrentAnimalInfo.Sex = RalranixDisplay.DisplayData.SexMale OrElse objCurrentAnimalInfo.Sex = RalranixDisplay.DisplayData.SexCastrateMale) Then
                    ' This branch is for grow-finish cattle that are male or castrated male.
                    ' GroupBox19 and GroupBox20 stay hidden from the reset, and the growth boxes
                    ' GroupBox18 and GroupBox23 are shown side by side at Y 315.
                    With GroupBox18
                        .Visible = True
                        .Width = 458 * ratioH
                        ' 345 px holds the five grade options from Y 38 to 243 and the SRW row at
                        ' Y 283.
                        .Height = 345 * ratioV
                        .Location = New Drawing.Point(15 * ratioV, 315 * ratioV)
                    End With

                    ' Only positions are set for the grade options and the SRW row, not Visible.
                    ' The options sit about 50 px apart, from Y 38 to 243.
                    With RadioButton16
                        ' LoadStageInfo checks a grade option from GradingSystemOption, and
                        ' SaveStageInfo reads the checked one back. This method only moves the
                        ' options.
                        .Location = New Point(20 * ratioV, 38 * ratioV)
                    End With
                    With RadioButton17
                        .Location = New Point(20 * ratioV, 88 * ratioV)
                    End With
                    With RadioButton18
                        .Location = New Point(20 * ratioV, 137 * ratioV)
                    End With
                    With RadioButton19
                        .Location = New Point(20 * ratioV, 189 * ratioV)
                    End With
                    With RadioButton20
                        .Location = New Point(20 * ratioV, 243 * ratioV)
                    End With
                    ' The SRW row sits under the last grade option at Y 283, 40 px below
                    ' RadioButton20.
                    With lblSRW
                        .Location = New Point(45 * ratioV, 283 * ratioV)
                    End With
                    With txtGradeOtherSRW
                        ' txtGradeOtherSRW is bound to GradingSystemOthersSRW by LoadStageInfo,
                        ' and moving it here leaves that binding as it is.
                        .Location = New Point(100 * ratioV, 283 * ratioV)
                    End With
                    With lblSRW_Unit
                        .Location = New Point(177 * ratioV, 283 * ratioV)
                    End With

                    ' The 85 px box holds the single ADG row at Y 35. Label10, txtADG and
                    ' lblADG_unit line up at X 15, 195 and 275.
                    With GroupBox23
                        ' Each branch that shows GroupBox23 gives it the same 470 by 85 size at X
                        ' 500 and Y 315. These are the grow-finish and replacement branches, for
                        ' cattle and for sheep and goats.
                        .Visible = True
                        .Width = 470 * ratioH
                        .Height = 85 * ratioV
                        .Location = New Drawing.Point(500 * ratioV, 315 * ratioV)
                    End With

                    With Label10
                        .Location = New Point(15 * ratioV, 35 * ratioV)
                    End With
                    With txtADG
                        ' txtADG is bound to ObsADG by LoadStageInfo, and SaveStageInfo also
                        ' copies its text into ObsADG.
                        .Location = New Point(195 * ratioV, 35 * ratioV)
                    End With
                    With lblADG_unit
                        .Location = New Point(275 * ratioV, 35 * ratioV)
                    End With

                ElseIf (strProdType = RalranixDisplay.DisplayData.Dry) Then

                    ' This branch is for dry cattle of any sex and breed type. The left column is
                    ' the same four-row pregnancy block as in the lactating branches, and the
                    ' right column is cut down to lactation number.
                    Dim t As String
                    t = languageResourceManager.GetString("LBL_BIRTH_WT_CALF")
                    If IsNothing(t) Then
                        t = "Calf birth weight"
                    End If

                    With GroupBox19
                        .Visible = True
                        .Width = 458 * ratioH
                        .Height = 246 * ratioV
                        .Location = New Drawing.Point(15 * ratioV, 315 * ratioH)
                    End With

                    With lblDaysPregnant
                        .Visible = True
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblStage_CalvingInterval
                        .Visible = True
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt
                        .Visible = True
                        .Text = t
                        .Location = New Drawing.Point(15 * ratioV, 111 * ratioH)
                    End With
                    With lblStage_FirstCalvingAge
                        .Visible = True
                        .Location = New Drawing.Point(15 * ratioV, 149 * ratioH)
                    End With

                    With txtDaysPregn
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 35 * ratioH)
                    End With
                    With txtCalvingInterval
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtBirthWt
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 111 * ratioH)
                    End With
                    With txtCalvingFirstAge
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 149 * ratioH)
                    End With

                    With lblDaysPregnant_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 35 * ratioH)
                    End With
                    With lblCalvingInterval_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 111 * ratioH)
                    End With
                    With lblFirstCalvingAge_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 149 * ratioH)
                    End With

                    With GroupBox20
                        .Visible = True
                        .Width = 470 * ratioH
                        ' 85 px holds one row at Y 35. Days in milk is hidden here, although its
                        ' position is still set.
                        .Height = 85 * ratioV
                        .Location = New Drawing.Point(500 * ratioV, 315 * ratioH)
                    End With

                    With lblLactatingNum
                        .Visible = True
                        ' Lactation number keeps its Y 35 row, the only row left visible in this
                        ' 85 px box.
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblDaysMilk
                        ' Days in milk is hidden for dry stages, but SaveStageInfo still copies
                        ' txtDaysMilk's text into DaysMilk, so whatever the hidden box holds is
                        ' still saved.
                        .Visible = False
                        .Location = New Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_MilkProduction
                        .Visible = False
                    End With
                    With lblStage_MilkFat
                        .Visible = False
                    End With
                    With lblStage_MilkProtein
                        .Visible = False
                    End With

                    With txtLactatingNum
                        .Visible = True
                        .Location = New Point(257 * ratioV, 35 * ratioH)
                    End With
                    With txtDaysMilk
                        .Visible = False
                        .Location = New Point(257 * ratioV, 73 * ratioH)
                    End With
                    With txtMilkProduction
                        .Visible = False
                    End With
                    With txtMilkFat
                        .Visible = False
                    End With
                    With txtMilkProtein
                        .Visible = False
                    End With

                    With lblDaysMilk_Unit
                        .Visible = False
                        .Location = New Point(341 * ratioV, 73 * ratioH)
                    End With
                    With lblMilkProduction_Unit
                        .Visible = False
                    End With
                    With lblStage_MilkFat_Unit
                        .Visible = False
                    End With
                    With lblStage_MilkProtein_Unit
                        .Visible = False
                    End With

                    With GroupBox21
                        ' Both are hidden so that neither stays shown after a lactating layout
                        ' turned one of them on.
                        .Visible = False
                        .Location = New Point(15 * ratioV, 111 * ratioH)
                    End With
                    With GroupBox22
                        .Visible = False
                        .Location = New Point(40 * ratioV, 225 * ratioH)
                    End With

                ElseIf strProdType = RalranixDisplay.DisplayData.Replacement Then
                    ' This branch is for replacement cattle of any sex and breed type. Before the
                    ' layout, the condition score mean is recomputed when the period option is
                    ' checked and both end boxes hold text. And is used, so all three tests are
                    ' evaluated.
                    If RadioButton15.Checked = True And txtBCSInitial.Text <> "" And txtBCSFinal.Text <> "" Then
                        ' The two ends are parsed as Double in the invariant culture after
                        ' ToPoint, averaged, and written with ToString in the current culture with
                        ' no format string. With a point separator, 2.5 and 3.5 give "3", and 2.5
                        ' and 3 give "2.75". Text that cannot be parsed throws out of this method,
                        ' since nothing here catches it.
                        txtBCSMean.Text = ((Convert.ToDouble(ToPoint(txtBCSInitial.Text), CultureInfo.InvariantCulture) + Convert.ToDouble(ToPoint(txtBCSFinal.Text), CultureInfo.InvariantCulture)) / 2).ToString()
                    End If

                    ' The ADG box is laid out before the pregnancy block. GroupBox20 is not shown,
                    ' so replacement cattle get no lactation rows.
                    With GroupBox23
                        .Visible = True
                        .Width = 470 * ratioH
                        .Height = 85 * ratioV
                        .Location = New Drawing.Point(500 * ratioV, 315 * ratioV)
                    End With

                    With Label10
                        .Location = New Point(15 * ratioV, 35 * ratioV)
                    End With
                    With txtADG
                        .Location = New Point(195 * ratioV, 35 * ratioV)
                    End With
                    With lblADG_unit
                        .Location = New Point(275 * ratioV, 35 * ratioV)
                    End With

                    Dim t As String
                    t = languageResourceManager.GetString("LBL_BIRTH_WT_CALF")
                    If IsNothing(t) Then
                        t = "Calf birth weight"
                    End If

                    With GroupBox19
                        .Visible = True
                        .Width = 458 * ratioH
                        .Height = 246 * ratioV
                        .Location = New Drawing.Point(15 * ratioV, 315 * ratioH)
                    End With

                    With lblDaysPregnant
                        .Visible = True
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblStage_CalvingInterval
                        .Visible = True
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt
                        .Visible = True
                        .Text = t
                        .Location = New Drawing.Point(15 * ratioV, 111 * ratioH)
                    End With
                    With lblStage_FirstCalvingAge
                        .Visible = True
                        .Location = New Drawing.Point(15 * ratioV, 149 * ratioH)
                    End With

                    With txtDaysPregn
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 35 * ratioH)
                    End With
                    With txtCalvingInterval
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtBirthWt
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 111 * ratioH)
                    End With
                    With txtCalvingFirstAge
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 149 * ratioH)
                    End With

                    With lblDaysPregnant_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 35 * ratioH)
                    End With
                    With lblCalvingInterval_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 111 * ratioH)
                    End With
                    With lblFirstCalvingAge_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 149 * ratioH)
                    End With

                End If


            End If

            ' This is a separate If from the cattle test, so for any one species only one of the
            ' two blocks acts.
            If objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesGoat Or objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep Then
                ' Only females get a layout for lactating, dry and replacement. GroupBox19 shrinks
                ' to 113 px and holds two rows, days pregnant and birth weight. Birth weight moves
                ' up into the Y 73 slot that calving interval uses for cattle.
                If strProdType = RalranixDisplay.DisplayData.Lactating And objCurrentAnimalInfo.Sex = RalranixDisplay.DisplayData.SexFemale Then
                    ' The outer species test ensures that one of the two label choices below
                    ' always applies.
                    Dim strBirthWeight As String = ""
                    ' This branch is for lactating sheep and goat females. A male or castrated
                    ' male in a lactating, dry or replacement stage, and a grow-finish female,
                    ' match none of the four branches in this block and keep GroupBox18,
                    ' GroupBox19, GroupBox20 and GroupBox23 hidden.
                    If objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep Then
                        strBirthWeight = languageResourceManager.GetString("LBL_BIRTH_WT_LAMB")
                        If IsNothing(strBirthWeight) Then
                            strBirthWeight = "Lamb birth weight"
                        End If

                    ElseIf objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesGoat Then
                        strBirthWeight = languageResourceManager.GetString("LBL_BIRTH_WT_KID")
                        If IsNothing(strBirthWeight) Then
                            strBirthWeight = "Kid birth weight"
                        End If
                    End If
                    With GroupBox19
                        .Visible = True
                        .Width = 458 * ratioH
                        .Height = 113 * ratioV
                        ' The sheep and goat pregnancy box keeps the cattle width and position,
                        ' and only its height shrinks.
                        .Location = New Drawing.Point(15 * ratioV, 315 * ratioH)
                    End With

                    With lblDaysPregnant
                        .Visible = True
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblStage_CalvingInterval
                        ' Calving interval keeps its Y 73 position while hidden, the same slot
                        ' that birth weight uses here. Showing it in these branches without moving
                        ' one of them would put two rows on top of each other.
                        .Visible = False
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt
                        .Visible = True
                        .Text = strBirthWeight
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_FirstCalvingAge
                        .Visible = False
                        .Location = New Drawing.Point(15 * ratioV, 149 * ratioH)
                    End With

                    With txtDaysPregn
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 35 * ratioH)
                    End With
                    With txtCalvingInterval
                        .Visible = False
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtBirthWt
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtCalvingFirstAge
                        .Visible = False
                        .Location = New Drawing.Point(192 * ratioV, 149 * ratioH)
                    End With

                    With lblDaysPregnant_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 35 * ratioH)
                    End With
                    With lblCalvingInterval_Unit
                        .Visible = False
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblFirstCalvingAge_Unit
                        .Visible = False
                        .Location = New Drawing.Point(276 * ratioV, 149 * ratioH)
                    End With

                    ' Sheep add a days-in-milk row at the top, so their box is 30 px taller and
                    ' every milk row moves down one slot. Milk yield goes from Y 35 to 73, fat
                    ' from 73 to 111, protein from 111 to 148, and GroupBox22 from 148 to 187. For
                    ' goats the column starts with milk yield.
                    With GroupBox20
                        ' The sheep and goat lactating layouts share this one branch. Each control
                        ' below picks its visibility or position with an inline If on Species.
                        .Visible = True
                        .Width = 470 * ratioH
                        .Height = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, 250 * ratioV, 220 * ratioV)
                        .Location = New Drawing.Point(500 * ratioV, 315 * ratioH)
                    End With

                    ' Lactation number is not asked for sheep or goats.
                    With lblLactatingNum
                        .Visible = False
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblDaysMilk
                        ' For goats the hidden days-in-milk row is still placed at Y 35, the slot
                        ' milk yield uses for them, so the two rows share a position but never
                        ' show together.
                        .Visible = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, True, False)
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblStage_MilkProduction
                        .Visible = True
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(15 * ratioV, 73 * ratioH), New Point(15 * ratioV, 35 * ratioH))
                    End With
                    With lblStage_MilkFat
                        .Visible = True
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(40 * ratioV, 111 * ratioH), New Point(40 * ratioV, 73 * ratioH))
                    End With
                    With lblStage_MilkProtein
                        .Visible = True
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(40 * ratioV, 148 * ratioH), New Point(40 * ratioV, 111 * ratioH))
                    End With

                    With txtLactatingNum
                        .Visible = False
                        .Location = New Point(257 * ratioV, 35 * ratioH)
                    End With

                    With txtDaysMilk
                        .Visible = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, True, False)
                        .Location = New Point(257 * ratioV, 35 * ratioH)
                    End With

                    With txtMilkProduction
                        .Visible = True
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(257 * ratioV, 73 * ratioH), New Point(257 * ratioV, 35 * ratioH))
                    End With
                    With txtMilkFat
                        .Visible = True
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(257 * ratioV, 111 * ratioH), New Point(257 * ratioV, 73 * ratioH))
                    End With
                    With txtMilkProtein
                        .Visible = True
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(257 * ratioV, 148 * ratioH), New Point(257 * ratioV, 111 * ratioH))
                    End With

                    With GroupBox21
                        ' GroupBox21 is hidden for both species. Its Y 111 slot holds milk fat for
                        ' sheep and milk protein for goats.
                        .Visible = False
                        .Location = New Point(15 * ratioV, 111 * ratioH)
                    End With
                    With GroupBox22
                        .Visible = True
                        ' In both species GroupBox22 sits just under the protein row: 148 + 39 =
                        ' 187 for sheep, and 111 + 37 = 148 for goats.
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(40 * ratioV, 187 * ratioH), New Point(40 * ratioV, 148 * ratioH))
                    End With

                    With lblDaysMilk_Unit
                        .Visible = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, True, False)
                        .Location = New Point(341 * ratioV, 35 * ratioH)
                    End With
                    With lblMilkProduction_Unit
                        .Visible = True
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(340 * ratioV, 73 * ratioH), New Point(340 * ratioV, 35 * ratioH))
                    End With
                    With lblStage_MilkFat_Unit
                        .Visible = True
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(340 * ratioV, 111 * ratioH), New Point(340 * ratioV, 73 * ratioH))
                    End With
                    With lblStage_MilkProtein_Unit
                        .Visible = True
                        .Location = If(objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep, New Point(340 * ratioV, 148 * ratioH), New Point(340 * ratioV, 111 * ratioH))
                    End With




                ElseIf strProdType = RalranixDisplay.DisplayData.Dry And objCurrentAnimalInfo.Sex = RalranixDisplay.DisplayData.SexFemale Then

                    ' Dry sheep and goat females get only the two-row pregnancy box. GroupBox20 is
                    ' not shown, so it stays hidden from the reset and no lactation rows appear,
                    ' unlike dry cattle, which keep lactation number.
                    Dim strBirthWeight As String = ""
                    If objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep Then
                        strBirthWeight = languageResourceManager.GetString("LBL_BIRTH_WT_LAMB")
                        If IsNothing(strBirthWeight) Then
                            strBirthWeight = "Lamb birth weight"
                        End If

                    ElseIf objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesGoat Then
                        strBirthWeight = languageResourceManager.GetString("LBL_BIRTH_WT_KID")
                        If IsNothing(strBirthWeight) Then
                            strBirthWeight = "Kid birth weight"
                        End If
                    End If
                    ' This is the same 458 by 113 box with the same two rows as the lactating
                    ' sheep and goat branch, and the caption again picks lamb or kid.
                    With GroupBox19
                        .Visible = True
                        .Width = 458 * ratioH
                        .Height = 113 * ratioV
                        .Location = New Drawing.Point(15 * ratioV, 315 * ratioH)
                    End With

                    With lblDaysPregnant
                        .Visible = True
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblStage_CalvingInterval
                        .Visible = False
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt
                        .Visible = True
                        .Text = strBirthWeight
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_FirstCalvingAge
                        .Visible = False
                        .Location = New Drawing.Point(15 * ratioV, 149 * ratioH)
                    End With

                    With txtDaysPregn
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 35 * ratioH)
                    End With
                    With txtCalvingInterval
                        .Visible = False
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtBirthWt
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtCalvingFirstAge
                        .Visible = False
                        .Location = New Drawing.Point(192 * ratioV, 149 * ratioH)
                    End With

                    With lblDaysPregnant_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 35 * ratioH)
                    End With
                    With lblCalvingInterval_Unit
                        .Visible = False
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblFirstCalvingAge_Unit
                        .Visible = False
                        .Location = New Drawing.Point(276 * ratioV, 149 * ratioH)
                    End With

                ElseIf strProdType = RalranixDisplay.DisplayData.Replacement And objCurrentAnimalInfo.Sex = RalranixDisplay.DisplayData.SexFemale Then

                    ' Replacement sheep and goat females get the two-row pregnancy box plus the
                    ' ADG box. Unlike replacement cattle, no condition score mean is recomputed
                    ' here, and the pregnancy box is laid out before the ADG box.
                    Dim strBirthWeight As String = ""
                    If objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesSheep Then
                        strBirthWeight = languageResourceManager.GetString("LBL_BIRTH_WT_LAMB")
                        If IsNothing(strBirthWeight) Then
                            strBirthWeight = "Lamb birth weight"
                        End If

                    ElseIf objCurrentAnimalInfo.Species = RalranixDisplay.DisplayData.SpeciesGoat Then
                        strBirthWeight = languageResourceManager.GetString("LBL_BIRTH_WT_KID")
                        If IsNothing(strBirthWeight) Then
                            strBirthWeight = "Kid birth weight"
                        End If
                    End If
                    With GroupBox19
                        .Visible = True
                        .Width = 458 * ratioH
                        .Height = 113 * ratioV
                        .Location = New Drawing.Point(15 * ratioV, 315 * ratioH)
                    End With

                    With lblDaysPregnant
                        .Visible = True
                        .Location = New Point(15 * ratioV, 35 * ratioH)
                    End With
                    With lblStage_CalvingInterval
                        .Visible = False
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt
                        .Visible = True
                        .Text = strBirthWeight
                        .Location = New Drawing.Point(15 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_FirstCalvingAge
                        .Visible = False
                        .Location = New Drawing.Point(15 * ratioV, 149 * ratioH)
                    End With

                    With txtDaysPregn
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 35 * ratioH)
                    End With
                    With txtCalvingInterval
                        .Visible = False
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtBirthWt
                        .Visible = True
                        .Location = New Drawing.Point(192 * ratioV, 73 * ratioH)
                    End With
                    With txtCalvingFirstAge
                        .Visible = False
                        .Location = New Drawing.Point(192 * ratioV, 149 * ratioH)
                    End With

                    With lblDaysPregnant_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 35 * ratioH)
                    End With
                    With lblCalvingInterval_Unit
                        .Visible = False
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblStage_CalvingBirthWt_Unit
                        .Visible = True
                        .Location = New Drawing.Point(276 * ratioV, 73 * ratioH)
                    End With
                    With lblFirstCalvingAge_Unit
                        .Visible = False
                        .Location = New Drawing.Point(276 * ratioV, 149 * ratioH)
                    End With

                    With GroupBox23
                        .Visible = True
                        .Width = 470 * ratioH
                        .Height = 85 * ratioV
                        ' This is the same ADG box as in the other growth branches, placed in the
                        ' right-hand column that lactating layouts give to GroupBox20.
                        .Location = New Drawing.Point(500 * ratioV, 315 * ratioV)
                    End With

                    With Label10
                        .Location = New Point(15 * ratioV, 35 * ratioV)
                    End With
                    With txtADG
                        .Location = New Point(195 * ratioV, 35 * ratioV)
                    End With
                    With lblADG_unit
                        .Location = New Point(275 * ratioV, 35 * ratioV)
                    End With

                ElseIf strProdType = RalranixDisplay.DisplayData.GrowFinish And (objCurrentAnimalInfo.Sex = RalranixDisplay.DisplayData.SexMale OrElse objCurrentAnimalInfo.Sex = RalranixDisplay.DisplayData.SexCastrateMale) Then

                    ' Grow-finish sheep and goat males and castrated males get only the ADG box.
                    ' GroupBox18, with the grading options and SRW, stays hidden, unlike
                    ' grow-finish cattle, and GroupBox19 stays hidden too.
                    With GroupBox23
                        .Visible = True
                        .Width = 470 * ratioH
                        .Height = 85 * ratioV
                        .Location = New Drawing.Point(500 * ratioV, 315 * ratioV)
                    End With

                    With Label10
                        .Location = New Point(15 * ratioV, 35 * ratioV)
                    End With
                    With txtADG
                        .Location = New Point(195 * ratioV, 35 * ratioV)
                    End With
                    With lblADG_unit
                        ' The ADG row gets the same X 15, 195 and 275 positions in all four growth
                        ' layouts, so it does not move when the stage or species changes.
                        .Location = New Point(275 * ratioV, 35 * ratioV)
                    End With


                End If 'stagename "Lactating" etc

            End If 'goat or sheep


        End If


    End Sub 'SetStagePanel

#End Region


End Class
