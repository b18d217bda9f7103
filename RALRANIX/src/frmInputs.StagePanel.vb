' Lays out the stage input panel of frmInputs to fit the current animal and the production type
' chosen in cmbProductionType. SetStagePanel compares the animal's species, sex and breed type,
' and the selected production type, with the constants of a new RALRANIXData.DisplayData. It first
' hides the pregnancy, lactation and grading groups. At most one branch then shows the groups its
' case needs, sets which labels, text boxes and unit labels in them are visible, moves them onto
' fixed rows and resizes the groups. Both objCurrentAnimalInfo and objCurrentStageInfo must be set
' before a call, or nothing changes.
Option Strict Off
Option Explicit On

Imports RALRANIX.ClassDefinitions

Partial Public Class frmInputs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each branch that shows a group sets the Visible flag of every control in that group and
    ''' places each control it shows. This lets the method run again after the animal or production
    ''' type changes without keeping an earlier layout. For example, the sheep layout moves the
    ''' birth-weight row up to y=46, and the cattle branches put it back at y=69.
    ''' </summary>
    Private Sub SetStagePanel()

        ' Both objects are only tested for Nothing, so the non-short-circuit Or cannot fail here.
        ' On an early exit the groups keep whatever visibility and layout they already had.
        If objCurrentAnimalInfo Is Nothing Or objCurrentStageInfo Is Nothing Then
            Exit Sub
        End If

        ' The instance is used only to read the DisplayData constants that the species, sex, breed
        ' and production-type comparisons below rely on.
        Dim objRALRANIXData As New RALRANIX.ClassDefinitions.RALRANIXData

        ' All three groups start hidden, so any combination that no branch matches leaves the
        ' whole panel empty. Examples are a female cattle with GrowFinish selected, or a male
        ' sheep.
        grpPregnancy.Visible = False
        grpLactation.Visible = False
        grpGradingSystem.Visible = False
        ' With Option Strict Off, the selected item is converted to a String implicitly and then
        ' compared with the DisplayData production-type constants.
        Dim strProdType As String = cmbProductionType.SelectedItem

        'Set pregnancy panel, lactation panel, and life stage grading panel visible component
        If objCurrentAnimalInfo.Species = objRALRANIXData.DisplayData.SpeciesCattle Then
            ' Lactating cattle of meat or dual-purpose breed. The parentheses group the two breed
            ' tests before the And, which VB would otherwise bind first. The cattle branches test
            ' different production types, and the two Lactating branches test different breed
            ' types, so no two branches can match the same case.
            If strProdType = objRALRANIXData.DisplayData.Lactating And (objCurrentAnimalInfo.BreedType = objRALRANIXData.DisplayData.BreedMeat Or _
                objCurrentAnimalInfo.BreedType = objRALRANIXData.DisplayData.BreedDualPurpose) Then

                grpGradingSystem.Visible = False

                Dim strCalvingBirthWt As String
                ' ResourceManager.GetString returns Nothing for a missing key, so the English text
                ' below is the fallback label when no localised string exists.
                strCalvingBirthWt = RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("LBL_BIRTH_WT_CALF")
                If strCalvingBirthWt Is Nothing Then
                    strCalvingBirthWt = "Calf birth weight"
                End If

                ' Each child control is shown explicitly because the goat and sheep layout hides
                ' the calving interval and first calving age rows. Without these lines, a later
                ' switch to cattle would leave those rows hidden.
                grpPregnancy.Visible = True
                txtDaysPregn.Visible = True
                txtCalvingInterval.Visible = True
                txtBirthWt.Visible = True
                lblStage_CalvingBirthWt.Text = strCalvingBirthWt
                txtCalvingFirstAge.Visible = True
                lblDaysPregnant.Visible = True
                lblStage_CalvingInterval.Visible = True
                lblStage_CalvingBirthWt.Visible = True
                lblStage_FirstCalvingAge.Visible = True
                lblDaysPregnant_Unit.Visible = True
                lblCalvingInterval_Unit.Visible = True
                lblStage_CalvingBirthWt_Unit.Visible = True
                lblFirstCalvingAge_Unit.Visible = True
                ' The pregnancy grid has four rows at y=23, 46, 69 and 92, each 23 pixels apart.
                ' Labels sit at x=10, text boxes at x=151 and unit labels at x=203.
                lblDaysPregnant.Location = New System.Drawing.Point(10, 23)
                lblStage_CalvingInterval.Location = New System.Drawing.Point(10, 46)
                lblStage_CalvingBirthWt.Location = New System.Drawing.Point(10, 69)
                lblStage_FirstCalvingAge.Location = New System.Drawing.Point(10, 92)
                txtDaysPregn.Location = New System.Drawing.Point(151, 23)
                txtCalvingInterval.Location = New System.Drawing.Point(151, 46)
                txtBirthWt.Location = New System.Drawing.Point(151, 69)
                txtCalvingFirstAge.Location = New System.Drawing.Point(151, 92)
                lblDaysPregnant_Unit.Location = New System.Drawing.Point(203, 23)
                lblCalvingInterval_Unit.Location = New System.Drawing.Point(203, 46)
                lblStage_CalvingBirthWt_Unit.Location = New System.Drawing.Point(203, 69)
                lblFirstCalvingAge_Unit.Location = New System.Drawing.Point(203, 92)
                ' A height of 126 fits the fourth row at y=92 plus the height of a text box. The
                ' two-row goat and sheep layout uses 75 instead.
                grpPregnancy.Width = 244
                grpPregnancy.Height = 126

                ' For meat and dual-purpose lactation, only lactation number and days in milk are
                ' entered. The grpRelMilk group takes the third row in place of the milk yield,
                ' fat and protein entries.
                grpLactation.Visible = True
                txtLactNum.Visible = True
                txtDaysMilk.Visible = True
                grpRelMilk.Visible = True
                ' The milk entries are hidden here but are not moved. Only the branches that show
                ' them set their positions.
                txtMilkProduction.Visible = False
                txtMilkFat.Visible = False
                txtMilkProtein.Visible = False
                grpBxMilkProtein_Type.Visible = False
                lblLactatingNum.Visible = True
                lblDaysMilk.Visible = True
                lblStage_MilkProduction.Visible = False
                lblMilkProduction_Unit.Visible = False
                lblStage_MilkFat.Visible = False
                lblStage_MilkProtein.Visible = False
                lblStage_MilkFat_Unit.Visible = False
                lblStage_MilkProtein_Unit.Visible = False
                lblLactatingNum.Location = New System.Drawing.Point(10, 23)
                lblDaysMilk.Location = New System.Drawing.Point(10, 46)
                txtLactNum.Location = New System.Drawing.Point(169, 23)
                txtDaysMilk.Location = New System.Drawing.Point(169, 46)
                ' grpRelMilk is visible only in this branch, so this is the only place its
                ' position is set.
                grpRelMilk.Location = New System.Drawing.Point(9, 69)
                grpLactation.Width = 260
                grpLactation.Height = 126

            ElseIf (objCurrentAnimalInfo.Sex = objRALRANIXData.DisplayData.SexMale Or objCurrentAnimalInfo.Sex = objRALRANIXData.DisplayData.SexCastrateMale) And strProdType = objRALRANIXData.DisplayData.GrowFinish Then

                ' Male or castrated male cattle on GrowFinish get only the grading system group.
                ' The pregnancy and lactation groups stay hidden.
                grpPregnancy.Visible = False
                grpLactation.Visible = False
                grpGradingSystem.Visible = True

            ElseIf strProdType = objRALRANIXData.DisplayData.Dry Then

                ' Dry cattle of any breed or sex get the full four-row pregnancy grid. Their
                ' lactation group shows only the lactation number.
                grpGradingSystem.Visible = False

                Dim strCalvingBirthWt As String
                strCalvingBirthWt = RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("LBL_BIRTH_WT_CALF")
                If strCalvingBirthWt Is Nothing Then
                    strCalvingBirthWt = "Calf birth weight"
                End If

                grpPregnancy.Visible = True
                txtDaysPregn.Visible = True
                txtCalvingInterval.Visible = True
                txtBirthWt.Visible = True
                lblStage_CalvingBirthWt.Text = strCalvingBirthWt
                txtCalvingFirstAge.Visible = True
                lblDaysPregnant.Visible = True
                lblStage_CalvingInterval.Visible = True
                lblStage_CalvingBirthWt.Visible = True
                lblStage_FirstCalvingAge.Visible = True
                lblDaysPregnant_Unit.Visible = True
                lblCalvingInterval_Unit.Visible = True
                lblStage_CalvingBirthWt_Unit.Visible = True
                lblFirstCalvingAge_Unit.Visible = True
                lblDaysPregnant.Location = New System.Drawing.Point(10, 23)
                lblStage_CalvingInterval.Location = New System.Drawing.Point(10, 46)
                lblStage_CalvingBirthWt.Location = New System.Drawing.Point(10, 69)
                lblStage_FirstCalvingAge.Location = New System.Drawing.Point(10, 92)
                txtDaysPregn.Location = New System.Drawing.Point(151, 23)
                txtCalvingInterval.Location = New System.Drawing.Point(151, 46)
                txtBirthWt.Location = New System.Drawing.Point(151, 69)
                txtCalvingFirstAge.Location = New System.Drawing.Point(151, 92)
                lblDaysPregnant_Unit.Location = New System.Drawing.Point(203, 23)
                lblCalvingInterval_Unit.Location = New System.Drawing.Point(203, 46)
                lblStage_CalvingBirthWt_Unit.Location = New System.Drawing.Point(203, 69)
                lblFirstCalvingAge_Unit.Location = New System.Drawing.Point(203, 92)
                grpPregnancy.Width = 244
                grpPregnancy.Height = 126

                grpLactation.Visible = True
                txtLactNum.Visible = True
                ' Days in milk and all milk entries are hidden for a dry animal. Only txtLactNum
                ' and its label remain in the lactation group.
                txtDaysMilk.Visible = False
                grpRelMilk.Visible = False
                txtMilkProduction.Visible = False
                txtMilkFat.Visible = False
                txtMilkProtein.Visible = False
                grpBxMilkProtein_Type.Visible = False
                lblLactatingNum.Visible = True
                lblDaysMilk.Visible = False
                lblStage_MilkProduction.Visible = False
                lblMilkProduction_Unit.Visible = False
                lblStage_MilkFat.Visible = False
                lblStage_MilkProtein.Visible = False
                lblStage_MilkFat_Unit.Visible = False
                lblStage_MilkProtein_Unit.Visible = False
                lblLactatingNum.Location = New System.Drawing.Point(10, 23)
                txtLactNum.Location = New System.Drawing.Point(169, 23)
                ' A height of 50 shrinks the group to the single lactation-number row at y=23,
                ' compared with 126 for the two-row meat layout.
                grpLactation.Width = 260
                grpLactation.Height = 50

            ElseIf strProdType = objRALRANIXData.DisplayData.Lactating And objCurrentAnimalInfo.BreedType = objRALRANIXData.DisplayData.BreedMilk Then

                ' Lactating cattle of milk breed get the full pregnancy grid and the full
                ' lactation group. That group holds lactation number, days in milk, milk yield,
                ' fat, protein and the protein-type choice, with grpRelMilk hidden.
                grpGradingSystem.Visible = False

                Dim strCalvingBirthWt As String
                strCalvingBirthWt = RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("LBL_BIRTH_WT_CALF")
                If strCalvingBirthWt Is Nothing Then
                    strCalvingBirthWt = "Calf birth weight"
                End If

                grpPregnancy.Visible = True
                txtDaysPregn.Visible = True
                txtCalvingInterval.Visible = True
                txtBirthWt.Visible = True
                lblStage_CalvingBirthWt.Text = strCalvingBirthWt
                txtCalvingFirstAge.Visible = True
                lblDaysPregnant.Visible = True
                lblStage_CalvingInterval.Visible = True
                lblStage_CalvingBirthWt.Visible = True
                lblStage_FirstCalvingAge.Visible = True
                lblDaysPregnant_Unit.Visible = True
                lblCalvingInterval_Unit.Visible = True
                lblStage_CalvingBirthWt_Unit.Visible = True
                lblFirstCalvingAge_Unit.Visible = True
                lblDaysPregnant.Location = New System.Drawing.Point(10, 23)
                lblStage_CalvingInterval.Location = New System.Drawing.Point(10, 46)
                lblStage_CalvingBirthWt.Location = New System.Drawing.Point(10, 69)
                lblStage_FirstCalvingAge.Location = New System.Drawing.Point(10, 92)
                txtDaysPregn.Location = New System.Drawing.Point(151, 23)
                txtCalvingInterval.Location = New System.Drawing.Point(151, 46)
                txtBirthWt.Location = New System.Drawing.Point(151, 69)
                txtCalvingFirstAge.Location = New System.Drawing.Point(151, 92)
                lblDaysPregnant_Unit.Location = New System.Drawing.Point(203, 23)
                lblCalvingInterval_Unit.Location = New System.Drawing.Point(203, 46)
                lblStage_CalvingBirthWt_Unit.Location = New System.Drawing.Point(203, 69)
                lblFirstCalvingAge_Unit.Location = New System.Drawing.Point(203, 92)
                grpPregnancy.Width = 244
                grpPregnancy.Height = 126

                grpLactation.Visible = True
                txtLactNum.Visible = True
                txtDaysMilk.Visible = True
                grpRelMilk.Visible = False
                txtMilkProduction.Visible = True
                txtMilkFat.Visible = True
                txtMilkProtein.Visible = True
                grpBxMilkProtein_Type.Visible = True
                lblLactatingNum.Visible = True
                lblDaysMilk.Visible = True
                lblStage_MilkProduction.Visible = True
                lblMilkProduction_Unit.Visible = True
                lblStage_MilkFat.Visible = True
                lblStage_MilkProtein.Visible = True
                lblStage_MilkFat_Unit.Visible = True
                lblStage_MilkProtein_Unit.Visible = True
                ' Lactation rows use labels at x=10 and text boxes at x=169. The fat and protein
                ' labels are indented to x=25, and every unit label sits at x=222.
                lblLactatingNum.Location = New System.Drawing.Point(10, 23)
                lblDaysMilk.Location = New System.Drawing.Point(10, 46)
                lblStage_MilkProduction.Location = New System.Drawing.Point(10, 69)
                lblMilkProduction_Unit.Location = New System.Drawing.Point(222, 69)
                lblStage_MilkFat.Location = New System.Drawing.Point(25, 92)
                lblStage_MilkFat_Unit.Location = New System.Drawing.Point(222, 92)
                lblStage_MilkProtein.Location = New System.Drawing.Point(25, 115)
                lblStage_MilkProtein_Unit.Location = New System.Drawing.Point(222, 115)
                txtLactNum.Location = New System.Drawing.Point(169, 23)
                txtDaysMilk.Location = New System.Drawing.Point(169, 46)
                txtMilkProduction.Location = New System.Drawing.Point(169, 69)
                txtMilkFat.Location = New System.Drawing.Point(169, 92)
                txtMilkProtein.Location = New System.Drawing.Point(169, 115)
                ' The protein-type group sits below the protein row at y=115. The group height of
                ' 175 leaves room for it, about 45 pixels past its top at y=130.
                grpBxMilkProtein_Type.Location = New System.Drawing.Point(35, 130)
                grpLactation.Width = 260
                grpLactation.Height = 175

            ElseIf strProdType = objRALRANIXData.DisplayData.Replacement Then

                ' Replacement cattle get the four-row pregnancy grid with the lactation group
                ' hidden. Sex and breed type are not tested in this branch.
                grpGradingSystem.Visible = False

                Dim strCalvingBirthWt As String
                strCalvingBirthWt = RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("LBL_BIRTH_WT_CALF")
                If strCalvingBirthWt Is Nothing Then
                    strCalvingBirthWt = "Calf birth weight"
                End If

                grpPregnancy.Visible = True
                txtDaysPregn.Visible = True
                txtCalvingInterval.Visible = True
                txtBirthWt.Visible = True
                lblStage_CalvingBirthWt.Text = strCalvingBirthWt
                txtCalvingFirstAge.Visible = True
                lblDaysPregnant.Visible = True
                lblStage_CalvingInterval.Visible = True
                lblStage_CalvingBirthWt.Visible = True
                lblStage_FirstCalvingAge.Visible = True
                lblDaysPregnant_Unit.Visible = True
                lblCalvingInterval_Unit.Visible = True
                lblStage_CalvingBirthWt_Unit.Visible = True
                lblFirstCalvingAge_Unit.Visible = True
                lblDaysPregnant.Location = New System.Drawing.Point(10, 23)
                lblStage_CalvingInterval.Location = New System.Drawing.Point(10, 46)
                lblStage_CalvingBirthWt.Location = New System.Drawing.Point(10, 69)
                lblStage_FirstCalvingAge.Location = New System.Drawing.Point(10, 92)
                txtDaysPregn.Location = New System.Drawing.Point(151, 23)
                txtCalvingInterval.Location = New System.Drawing.Point(151, 46)
                txtBirthWt.Location = New System.Drawing.Point(151, 69)
                txtCalvingFirstAge.Location = New System.Drawing.Point(151, 92)
                lblDaysPregnant_Unit.Location = New System.Drawing.Point(203, 23)
                lblCalvingInterval_Unit.Location = New System.Drawing.Point(203, 46)
                lblStage_CalvingBirthWt_Unit.Location = New System.Drawing.Point(203, 69)
                lblFirstCalvingAge_Unit.Location = New System.Drawing.Point(203, 92)
                grpPregnancy.Width = 244
                grpPregnancy.Height = 126

                grpLactation.Visible = False

            End If
        End If

        ' This is a separate If rather than part of the cattle chain. It applies only to female
        ' goats and sheep, and only the Lactating and Dry production types change the layout. Any
        ' other type leaves every group hidden from the start of the method.
        If (objCurrentAnimalInfo.Species = objRALRANIXData.DisplayData.SpeciesGoat Or objCurrentAnimalInfo.Species = objRALRANIXData.DisplayData.SpeciesSheep) And objCurrentAnimalInfo.Sex = objRALRANIXData.DisplayData.SexFemale Then
            grpGradingSystem.Visible = False
            If strProdType = objRALRANIXData.DisplayData.Lactating Then
                Dim strCalvingBirthWt As String
                ' The outer condition ensures the animal is a sheep or a goat, so one of the two
                ' species branches below always replaces this initial value.
                strCalvingBirthWt = ""
                ' The birth-weight label is the only text that depends on the species. Sheep use
                ' the lamb resource key and goats the kid key, each with its own English fallback.
                If objCurrentAnimalInfo.Species = objRALRANIXData.DisplayData.SpeciesSheep Then
                    strCalvingBirthWt = RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("LBL_BIRTH_WT_LAMB")
                    If strCalvingBirthWt Is Nothing Then
                        strCalvingBirthWt = "Lamb birth weight"
                    End If

                ElseIf objCurrentAnimalInfo.Species = objRALRANIXData.DisplayData.SpeciesGoat Then
                    strCalvingBirthWt = RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("LBL_BIRTH_WT_KID")
                    If strCalvingBirthWt Is Nothing Then
                        strCalvingBirthWt = "Kid birth weight"
                    End If
                End If

                ' Goats and sheep use a two-row pregnancy grid. The calving interval and first
                ' calving age controls are hidden, and only days pregnant and birth weight are
                ' shown.
                grpPregnancy.Visible = True
                txtDaysPregn.Visible = True
                txtCalvingInterval.Visible = False
                txtBirthWt.Visible = True
                lblStage_CalvingBirthWt.Text = strCalvingBirthWt
                txtCalvingFirstAge.Visible = False
                lblDaysPregnant.Visible = True
                lblStage_CalvingInterval.Visible = False
                lblStage_CalvingBirthWt.Visible = True
                lblStage_FirstCalvingAge.Visible = False
                lblDaysPregnant_Unit.Visible = True
                lblCalvingInterval_Unit.Visible = False
                lblStage_CalvingBirthWt_Unit.Visible = True
                lblFirstCalvingAge_Unit.Visible = False
                lblDaysPregnant.Location = New System.Drawing.Point(10, 23)
                ' The birth-weight row moves up from y=69 to y=46 so that no gap is left by the
                ' hidden calving-interval row.
                lblStage_CalvingBirthWt.Location = New System.Drawing.Point(10, 46)
                txtDaysPregn.Location = New System.Drawing.Point(151, 23)
                txtBirthWt.Location = New System.Drawing.Point(151, 46)
                lblDaysPregnant_Unit.Location = New System.Drawing.Point(203, 23)
                lblStage_CalvingBirthWt_Unit.Location = New System.Drawing.Point(203, 46)
                grpPregnancy.Width = 244
                ' A height of 75 fits the two rows at y=23 and y=46, compared with 126 for the
                ' four-row cattle grid.
                grpPregnancy.Height = 75

                ' The lactation group drops the lactation number and days in milk rows. Only milk
                ' yield, fat, protein and the protein-type choice are shown.
                grpLactation.Visible = True
                txtLactNum.Visible = False
                txtDaysMilk.Visible = False
                grpRelMilk.Visible = False
                txtMilkProduction.Visible = True
                txtMilkFat.Visible = True
                txtMilkProtein.Visible = True
                grpBxMilkProtein_Type.Visible = True
                lblLactatingNum.Visible = False
                lblDaysMilk.Visible = False
                lblStage_MilkProduction.Visible = True
                lblMilkProduction_Unit.Visible = True
                lblStage_MilkFat.Visible = True
                lblStage_MilkProtein.Visible = True
                lblStage_MilkFat_Unit.Visible = True
                lblStage_MilkProtein_Unit.Visible = True
                ' Each milk row sits 46 pixels higher than in the milk-breed cattle layout, for
                ' example yield at y=23 instead of y=69, because the first two rows are hidden.
                lblStage_MilkProduction.Location = New System.Drawing.Point(10, 23)
                lblMilkProduction_Unit.Location = New System.Drawing.Point(222, 23)
                lblStage_MilkFat.Location = New System.Drawing.Point(25, 46)
                lblStage_MilkFat_Unit.Location = New System.Drawing.Point(222, 46)
                lblStage_MilkProtein.Location = New System.Drawing.Point(25, 69)
                lblStage_MilkProtein_Unit.Location = New System.Drawing.Point(222, 69)
                txtMilkProduction.Location = New System.Drawing.Point(169, 23)
                txtMilkFat.Location = New System.Drawing.Point(169, 46)
                txtMilkProtein.Location = New System.Drawing.Point(169, 69)
                ' The protein-type group moves from y=130 to y=84, and the group height drops from
                ' 175 to 125, keeping the same 46 and 50 pixel shifts as the rows above.
                grpBxMilkProtein_Type.Location = New System.Drawing.Point(35, 84)
                grpLactation.Width = 260
                grpLactation.Height = 125
            ElseIf strProdType = objRALRANIXData.DisplayData.Dry Then
                ' Dry female goats and sheep get the same two-row pregnancy grid as in the
                ' lactating case, with the species-specific birth-weight label.
                Dim strCalvingBirthWt As String
                strCalvingBirthWt = ""
                If objCurrentAnimalInfo.Species = objRALRANIXData.DisplayData.SpeciesSheep Then
                    strCalvingBirthWt = RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("LBL_BIRTH_WT_LAMB")
                    If strCalvingBirthWt Is Nothing Then
                        strCalvingBirthWt = "Lamb birth weight"
                    End If

                ElseIf objCurrentAnimalInfo.Species = objRALRANIXData.DisplayData.SpeciesGoat Then
                    strCalvingBirthWt = RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("LBL_BIRTH_WT_KID")
                    If strCalvingBirthWt Is Nothing Then
                        strCalvingBirthWt = "Kid birth weight"
                    End If
                End If

                grpPregnancy.Visible = True
                txtDaysPregn.Visible = True
                txtCalvingInterval.Visible = False
                txtBirthWt.Visible = True
                lblStage_CalvingBirthWt.Text = strCalvingBirthWt
                txtCalvingFirstAge.Visible = False
                lblDaysPregnant.Visible = True
                lblStage_CalvingInterval.Visible = False
                lblStage_CalvingBirthWt.Visible = True
                lblStage_FirstCalvingAge.Visible = False
                lblDaysPregnant_Unit.Visible = True
                lblCalvingInterval_Unit.Visible = False
                lblStage_CalvingBirthWt_Unit.Visible = True
                lblFirstCalvingAge_Unit.Visible = False
                lblDaysPregnant.Location = New System.Drawing.Point(10, 23)
                lblStage_CalvingBirthWt.Location = New System.Drawing.Point(10, 46)
                txtDaysPregn.Location = New System.Drawing.Point(151, 23)
                txtBirthWt.Location = New System.Drawing.Point(151, 46)
                lblDaysPregnant_Unit.Location = New System.Drawing.Point(203, 23)
                lblStage_CalvingBirthWt_Unit.Location = New System.Drawing.Point(203, 46)
                grpPregnancy.Width = 244
                grpPregnancy.Height = 75

                ' Unlike dry cattle, which keep a lactation-number row, dry goats and sheep show
                ' no lactation group at all.
                grpLactation.Visible = False
            End If
        End If

    End Sub
End Class
