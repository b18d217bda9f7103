Imports System.Reflection
Imports System.Windows.Forms
Imports RALRANIX.ClassDefinitions

''' <summary>
''' The farm tree, the Inputs window and the Ration window, through their own handlers. Each test
''' adds the location, animal and stage it uses to the running program's farm.
''' </summary>
<Collection("Program")>
Public Class FarmTests

    ''' <summary>
    ''' Through the "Program" collection, xUnit hands every test of that collection the same fixture
    ''' and runs those tests one after another, not in parallel.
    ''' </summary>
    Private ReadOnly program As ProgramFixture
    ''' <summary>
    ''' These are the My.Forms default instances, so every test works on the same open windows and
    ''' the same farm. Anything a test changes stays for later tests unless it is restored.
    ''' </summary>
    Private ReadOnly map As RALRANIX.frmMap = RALRANIX.My.MyProject.Forms.frmMap
    Private ReadOnly inputs As RALRANIX.frmFarm = RALRANIX.My.MyProject.Forms.frmFarm
    Private ReadOnly ration As RALRANIX.frmRation = RALRANIX.My.MyProject.Forms.frmRation
    ''' <summary>
    ''' Shared and incremented before use, so the first feed gets 8101 and every feed of the run has
    ''' its own ID.
    ''' </summary>
    Private Shared nextFeedID As Integer = 8100

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    ''' <summary>A new location, animal and stage under the farm; the stage node is selected.</summary>
    Private Function NewStage() As TreeNode
        ' Each AddChildNode adds a node one level below the one passed: a location under the farm,
        ' an animal under it, then a stage under that.
        Dim stage As TreeNode = map.AddChildNode(map.AddChildNode(map.AddChildNode(map.FarmNode)))
        ' Setting SelectedNode runs the map's selection handlers as a click would, loading the
        ' Inputs and Ration windows for the stage.
        map.TreeView1.SelectedNode = stage
        Return stage
    End Function

    ''' <summary>A feed of the simulation, listed in the Feeds window, given its dry matter.</summary>
    Private Function NewFeed(dm As Decimal) As FeedLibItemCal
        nextFeedID += 1
        Dim feed As New FeedLibItemCal() With {.FeedID = nextFeedID, .FeedName = "Test feed " & nextFeedID, .DM = dm}
        RALRANIXGlobal.AddFeedLibraryItem(feed)
        ' Reloads the Feeds window so it lists the feed just added to the simulation.
        RALRANIX.My.MyProject.Forms.frmFeeds.LoadUserFeedBank()
        Return feed
    End Function

    ''' <summary>The stage's ration with one amount for each dry matter, shown in the Ration window.</summary>
    Private Function StageWithRation(ParamArray amountsAndDM As Decimal()) As StageInfo
        Dim node As TreeNode = NewStage()
        Dim stage As StageInfo = node.Tag
        ' Arguments come in pairs: amount, then dry matter. For example, (10, 50, 30, 50) adds two
        ' feeds of 50 % dry matter with amounts 10 and 30; i \ 2 is the ration row of each pair.
        For i As Integer = 0 To amountsAndDM.Length - 1 Step 2
            stage.AddRation(NewFeed(amountsAndDM(i + 1)).FeedID)
            stage.RationItems(i \ 2).FeedAmount = amountsAndDM(i)
        Next
        ' Setting SelectedNode to the node already selected raises no AfterSelect. Going to the
        ' parent and back makes the Ration window reload with the rows added after the first
        ' selection.
        map.TreeView1.SelectedNode = node.Parent
        map.TreeView1.SelectedNode = node
        Return stage
    End Function

    Private Sub Raise(control As Control, onEvent As String)
        ' Calls Control's protected OnGotFocus or OnLostFocus by reflection. This raises the event
        ' and runs the form's handlers without real keyboard focus.
        GetType(Control).GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    Private Sub EditCell(grid As DataGridView, row As Integer, column As String, text As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        ' BeginEdit(True) selects the cell's text, so the text set next replaces it rather than
        ' adding to it.
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        ' EndEdit commits the typed text, so the grid's validation and end-edit handlers run as
        ' they would after the user typed.
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub TheMapMenuAddsALocationAnAnimalAndAStageToTheFarm()
        Dim farm As FarmInfo = map.FarmNode.Tag
        Dim groups As Integer = farm.Groups.Count
        map.TreeView1.SelectedNode = map.FarmNode
        ' Three clicks starting from the farm each add a child of the current node, one level
        ' deeper. The node's level must match the Inputs tab that gets shown.
        For Each level As Integer In {CommonHelper.GROUP_LEVEL, CommonHelper.ANIMAL_LEVEL, CommonHelper.STAGE_LEVEL}
            map.AddToolStripMenuItem.PerformClick()
            Assert.Equal(level, map.CurrentNode.Level)
            Assert.Equal(level, inputs.C1DockingTab1.SelectedIndex)
        Next

        Assert.Equal(groups + 1, farm.Groups.Count)
        Dim stage As StageInfo = map.CurrentNode.Tag
        ' The new stage is the only stage of the only animal of the last location, and the Inputs
        ' window holds that same object.
        Assert.Same(stage, farm.Groups.Last.Animals.Single.Stages.Single)
        Assert.Same(stage, inputs.objCurrentStageInfo)
    End Sub

    <Fact>
    Public Sub ANewLocationAndStageOnAnEnglishFarmGetTheirDefaultsConvertedOnce()
        Dim farm As FarmInfo = map.FarmNode.Tag
        ' RadioButton4 switches the Ration window to pounds. Finally sets kilograms back with
        ' RadioButton3, so later tests see kilograms.
        ration.RadioButton4.Checked = True
        Try
            Dim stageNode As TreeNode = NewStage()
            Dim stage As StageInfo = stageNode.Tag
            ' The 350 kg weight shows once in pounds, about 771.6. Converting twice would give
            ' about 1701.
            Assert.Equal(CommonHelper.Convert_KgToLb(350), stage.BodyWeightMean, 3)
            Dim group As GroupInfo = stageNode.Parent.Parent.Tag
            Assert.Equal(68D, group.TemperatureCurrent)
            Assert.Equal(CommonHelper.Convert_MetersToFeet(1), group.WalkVertical, 2)
        Finally
            ration.RadioButton3.Checked = True
        End Try
    End Sub

    <Fact>
    Public Sub SelectingAStageShowsItsInputsAndItsRation()
        Dim stage As StageInfo = StageWithRation(12, 50)
        Dim node As TreeNode = map.CurrentNode
        map.TreeView1.SelectedNode = map.FarmNode
        ' The weight is changed in the data while another node is shown, so only the reselection
        ' below can put 640 in the box.
        stage.BodyWeightMature = 640
        map.TreeView1.SelectedNode = node

        Assert.Equal(CommonHelper.STAGE_LEVEL, inputs.C1DockingTab1.SelectedIndex)
        Assert.Equal("640", inputs.txtBodyWtMature.Text)
        Assert.Equal(1, ration.DataGridView1.Rows.Count)
        ' The ration grid shows the stage's single feed, and the totals grid shows its 12.
        Assert.Equal(12D, ration.DataGridView2.Rows(0).Cells("TotalAmount").Value)
    End Sub

    <Fact>
    Public Sub AStageShowsItsOwnWeightsNotTheLastOnesTyped()
        Dim first As StageInfo = NewStage().Tag
        ' A second stage of the same animal as the stage NewStage selected.
        Dim secondNode As TreeNode = map.AddChildNode(map.CurrentNode.Parent)
        CType(secondNode.Tag, StageInfo).BodyWeightMean = 420
        ' Weights copied from the boxes only while the flag is up; a load must not show these.
        RALRANIX.frmFarm.ManualTextChangeFlag = False
        RALRANIX.frmFarm.mean = "999"

        map.TreeView1.SelectedNode = secondNode

        ' Selecting the stage shows its own 420, not the leftover 999.
        Assert.Equal("420", inputs.txtBodyWtMean.Text)
        inputs.txtBodyWtMean.Text = "430"
        map.TreeView1.SelectedNode = secondNode.PrevNode
        ' The typed 430 goes into the second stage when the selection moves to its sibling.
        Assert.Equal(430, CType(secondNode.Tag, StageInfo).BodyWeightMean)
    End Sub

    <Fact>
    Public Sub ABoxTypedInWritesIntoNoStageShownBefore()
        Dim first As TreeNode = NewStage()
        Dim second As TreeNode = map.AddChildNode(first.Parent)
        map.TreeView1.SelectedNode = second
        ' The window is activated and messages pumped for 100 ms, so the Focus calls below really
        ' move focus and raise the focus events.
        inputs.Activate()
        program.Pump(100)
        inputs.txtStageDays.Focus()
        inputs.txtStageDays.Text = "45"
        inputs.txtNumAnimals.Focus()

        Assert.Equal("45", CStr(CType(second.Tag, StageInfo).DaysInStage))
        ' The first stage, shown earlier, keeps its 30; the typed value reaches only the stage on
        ' screen.
        Assert.Equal("30", CStr(CType(first.Tag, StageInfo).DaysInStage))
    End Sub

    <Fact>
    Public Sub TheQuickJumpListSelectsTheStageItNames()
        Dim stage As TreeNode = NewStage()
        stage.Tag.Name = "Jump target" : stage.Text = "Jump target"
        map.TreeView1.SelectedNode = map.FarmNode
        ' The button fills the quick-jump list, whose entries read "location/animal/stage".
        inputs.RadioButton3.PerformClick()

        inputs.C1ComboBox2.SelectedIndex = inputs.C1ComboBox2.Items.Cast(Of String).ToList.IndexOf(
            stage.Parent.Parent.Text & "/" & stage.Parent.Text & "/Jump target")

        Assert.Same(stage, map.CurrentNode)
    End Sub

    <Fact>
    Public Sub RenamingTheFarmOnTheInputsRenamesItsMapNode()
        Dim name As String = map.FarmNode.Text
        map.TreeView1.SelectedNode = map.FarmNode
        Try
            ' The rename is made between the focus events, as when the user enters and leaves the
            ' box.
            Raise(inputs.txtSetnFarmName, "OnGotFocus")
            inputs.txtSetnFarmName.Text = "Renamed farm"
            Raise(inputs.txtSetnFarmName, "OnLostFocus")
            Assert.Equal("Renamed farm", map.FarmNode.Text)
        Finally
            ' The farm is shared with the other tests, so both its box and its node get their name
            ' back.
            inputs.txtSetnFarmName.Text = name
            map.FarmNode.Text = name
        End Try
    End Sub

    <Fact>
    Public Sub AFarmWithoutNotesLoads()
        Dim farm As FarmInfo = map.FarmNode.Tag
        Dim notes As String = farm.Notes
        farm.Notes = Nothing
        Try
            inputs.LoadFarmInfo(farm)
            ' A Nothing note loads as an empty box instead of failing.
            Assert.Equal("", inputs.C1TextBox1.Text)
        Finally
            farm.Notes = notes
        End Try
    End Sub

    <Fact>
    Public Sub ALocationTabChangeAfterTheMapIsRebuiltGoesToALocationOfTheNewTree()
        NewStage()
        map.TreeView1.SelectedNode = map.FarmNode.FirstNode
        ' Leaving a location for the farm tab makes the Inputs window remember that location node.
        inputs.C1DockingTab1.SelectedIndex = CommonHelper.FARM_LEVEL
        Assert.NotNull(RALRANIX.frmFarm.objPreviousGroupNode)

        ' Rebuilding the map replaces its nodes, so the remembered node no longer belongs to
        ' TreeView1.
        map.RefreshMap()
        inputs.C1DockingTab1.SelectedIndex = CommonHelper.GROUP_LEVEL

        Assert.IsType(Of GroupInfo)(map.CurrentNode.Tag)
        ' A node removed from its tree has no TreeView; this checks that the location tab went to
        ' a node of the rebuilt tree.
        Assert.Same(map.TreeView1, map.CurrentNode.TreeView)
    End Sub

    <Fact>
    Public Sub TheActivityListAndItsTableGiveTheLocationItsActivityValues()
        map.TreeView1.SelectedNode = NewStage().Parent.Parent
        Dim group As GroupInfo = map.CurrentNode.Tag
        ' A new RALRANIXData gives the default display tables the windows draw from.
        Dim data As New RALRANIXData

        inputs.C1ComboBox1.SelectedIndex = 2
        inputs.C1Button4.PerformClick()
        Dim table = RALRANIX.My.MyProject.Forms.frmPhysicalActivityTable
        Try
            ' Choosing activity 2 copies that row's standing time into the location.
            Assert.Equal(CDec(data.DisplayData.EnvironParams(2).TimeStanding), group.TimeStanding)
            Assert.True(table.Visible)
            Assert.Equal(data.DisplayData.EnvironParams.Length, table.DataGridView1.Rows.Count)
            Assert.Equal(data.DisplayData.EnvironParams(2).TimeStanding, table.DataGridView1.Rows(2).Cells(1).Value)
        Finally
            ' Closing in Finally keeps the table window from staying open for other tests.
            table.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ATwoWayCrossAveragesTheBreedValuesAndTheBreedTableListsThem()
        map.TreeView1.SelectedNode = NewStage().Parent
        Dim breeds As List(Of Breed) = (New RALRANIXData).DisplayData.CattleBreed.GetBreedsDataList
        inputs.C1ComboBox10.Text = (New RALRANIXData).DisplayData.TwoWay
        inputs.C1ComboBox11.Text = breeds(0).Name
        inputs.C1ComboBox12.Text = breeds(1).Name
        ' Setting SelectedIndex after the text makes the breed choice go through the selection
        ' handler as well.
        inputs.C1ComboBox12.SelectedIndex = 1

        Assert.True(inputs.C1ComboBox12.Visible)
        ' A two-way cross shows the second breed box and hides the third.
        Assert.False(inputs.C1ComboBox13.Visible)
        ' The animal's NEma1 is the plain mean of the two breeds' NEm; for example, 0.08 and 0.09
        ' give 0.085.
        Assert.Equal((CDbl(breeds(0).NEm) + CDbl(breeds(1).NEm)) / 2, CType(map.CurrentNode.Tag, AnimalInfo).NEma1, 6)

        inputs.C1Button2.PerformClick()
        Dim table = RALRANIX.My.MyProject.Forms.frmBreedTable
        Try
            Assert.True(table.Visible)
            ' The breed table lists every cattle breed through its BindingSource.
            Assert.Equal(breeds.Count, CType(table.C1TrueDBGrid1.DataSource, BindingSource).Count)
        Finally
            table.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheProductionTypeShowsItsStageInputs()
        Dim stage As TreeNode = NewStage()
        map.TreeView1.SelectedNode = map.FarmNode
        ' Sex and breed type are set while the farm is shown, so reselecting the stage loads the
        ' Inputs window with them.
        CType(stage.Parent.Tag, AnimalInfo).Sex = (New RALRANIXData).DisplayData.SexFemale
        CType(stage.Parent.Tag, AnimalInfo).BreedType = (New RALRANIXData).DisplayData.BreedMilk
        map.TreeView1.SelectedNode = stage

        inputs.C1ComboBox14.SelectedItem = (New RALRANIXData).DisplayData.Lactating
        Assert.True(inputs.GroupBox20.Visible)
        ' Lactating shows the milk inputs, and Dry then hides the milk production box.
        Assert.True(inputs.txtMilkProduction.Visible)
        inputs.C1ComboBox14.SelectedItem = (New RALRANIXData).DisplayData.Dry
        Assert.False(inputs.txtMilkProduction.Visible)
    End Sub

    <Fact>
    Public Sub PeriodWeightsGiveTheirMean()
        NewStage()
        ' This option enables the initial and final weight boxes.
        inputs.RadioButton15.Checked = True
        Assert.True(inputs.txtBodyWtInitial.Enabled)
        inputs.txtBodyWtInitial.Text = "400"
        inputs.txtBodyWtFinal.Text = "500"
        Raise(inputs.txtBodyWtFinal, "OnLostFocus")
        ' On leaving the final weight box, the mean becomes (400 + 500) / 2 = 450.
        Assert.Equal("450", inputs.txtBodyWtMean.Text)
    End Sub

    <Fact>
    Public Sub AnEmptyAgeOrBirthWeightBoxIsTakenAsNought()
        NewStage()
        inputs.txtStageAge.Text = "18."
        ' 18 months, typed with a trailing point, shows as 18 / 12 = 1.5 years in the unit label.
        Assert.Equal(String.Format("mo ({0:F1} yr)", 1.5), inputs.lblStage_Age_Unit.Text)
        inputs.txtStageAge.Text = ""
        inputs.txtStageAge.Text = "12"
        inputs.txtBirthWt.Text = ""
        Raise(inputs.txtBirthWt, "OnLostFocus")
        ' An empty birth weight box turns to 0 when it loses focus.
        Assert.Equal("0", inputs.txtBirthWt.Text)
    End Sub

    <Fact>
    Public Sub TheHeiferCalculatorGivesTheCalvingTargetsOfTheMatureWeight()
        Dim stage As TreeNode = NewStage()
        map.TreeView1.SelectedNode = map.FarmNode
        CType(stage.Parent.Tag, AnimalInfo).Sex = (New RALRANIXData).DisplayData.SexFemale
        map.TreeView1.SelectedNode = stage
        inputs.C1ComboBox14.SelectedItem = (New RALRANIXData).DisplayData.Replacement
        inputs.txtBodyWtMature.Text = "600"
        inputs.C1Button3.PerformClick()
        Dim heifer = RALRANIX.My.MyProject.Forms.frmHeifer
        Try
            Assert.True(heifer.Visible)
            ' Row 1, column 2 holds 82 % of the mature weight: 0.82 × 600 = 492.
            Assert.Equal("492", heifer.DataGridView1.Rows(1).Cells(2).Value)
            inputs.txtBodyWtMature.Text = "700"
            ' The open calculator follows a new mature weight: 0.82 × 700 = 574.
            Assert.Equal("574", heifer.DataGridView1.Rows(1).Cells(2).Value)
        Finally
            heifer.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddFeedPutsTheFeedSelectedInTheFeedsWindowIntoTheRation()
        Dim stage As StageInfo = NewStage().Tag
        Dim feed As FeedLibItemCal = NewFeed(40)
        ' Selecting the feed in the Feeds window is what the Add Feed button takes from.
        RALRANIX.My.MyProject.Forms.frmFeeds.selectFeedNode(feed.FeedID)

        ration.C1Button1.PerformClick()

        ' The feed becomes the stage's only ration item, and the grid shows its name.
        Assert.Equal(feed.FeedID, stage.RationItems.Single.FeedID)
        Assert.Equal(feed.FeedName, ration.DataGridView1.Rows(0).Cells("FeedName").Value)
    End Sub

    <Fact>
    Public Sub AmountsGiveThePercentagesAndTheTotal()
        Dim stage As StageInfo = StageWithRation(0, 50, 0, 50)
        EditCell(ration.DataGridView1, 0, "Amount", "10")
        EditCell(ration.DataGridView1, 1, "Amount", "30")

        ' Each percentage is the row's share of the total: 10 / 40 = 25 % and 30 / 40 = 75 %.
        Assert.Equal(25D, stage.RationItems(0).FeedPercent, 3)
        Assert.Equal(75D, stage.RationItems(1).FeedPercent, 3)
        Assert.Equal(40D, ration.DataGridView2.Rows(0).Cells("TotalAmount").Value)

        ' A total percentage above 100 is refused and scales no amount.
        EditCell(ration.DataGridView2, 0, "TotalPercentage", "150")
        ' CancelEdit drops the refused 150 still held in the cell, so the grid is not left in edit
        ' mode.
        ration.DataGridView2.CancelEdit()
        Assert.Equal(10D, stage.RationItems(0).FeedAmount, 3)
    End Sub

    <Fact>
    Public Sub AChangedPercentageRebalancesTheOtherRows()
        Dim stage As StageInfo = StageWithRation(10, 50, 30, 50)
        ' Opens the percentage options; only item 1 of the first four is left checked.
        ration.C1Button4.PerformClick()
        ' Balance all other rows.
        For i As Integer = 0 To 3
            CType(ration.cmsPercentageOptions.Items(i), ToolStripMenuItem).Checked = (i = 1)
        Next

        EditCell(ration.DataGridView1, 0, "Percentage", "50")

        Assert.Equal(50D, stage.RationItems(1).FeedPercent, 3)
        ' With two rows, the other takes the remaining 50 %, so both amounts come out equal.
        Assert.Equal(stage.RationItems(0).FeedAmount, stage.RationItems(1).FeedAmount, 3)
    End Sub

    <Fact>
    Public Sub TheRowMenuRemovesAndMovesFeeds()
        Dim stage As StageInfo = StageWithRation(1, 50, 2, 50, 3, 50)
        Dim first As RationInfo = stage.RationItems(0)
        ' The fixture's message list is counted before and after, to check that no message
        ' appears.
        Dim count As Integer = program.Messages.Count

        ration.DataGridView1.Rows(0).Selected = True
        ration.MoveUpRationToolStripMenuItem.PerformClick()
        ' Moving the top row up changes nothing and shows no message.
        Assert.Equal(count, program.Messages.Count)
        ration.MoveDownRationToolStripMenuItem.PerformClick()
        ' Moving it down swaps it with the second row.
        Assert.Same(first, stage.RationItems(1))
        ration.DataGridView1.Rows(2).Selected = True
        ' Removing the third row leaves two items in the stage and two rows in the grid.
        ration.RemoveFromRationToolStripMenuItem.PerformClick()

        Assert.Equal(2, stage.RationItems.Count)
        Assert.Equal(2, ration.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub ARowRemovedAboveAStageLeavesTheRationWindow()
        Dim stage As StageInfo = StageWithRation(1, 50, 2, 50)
        ' With the animal selected, the Ration window still shows the stage's two rows.
        map.TreeView1.SelectedNode = map.CurrentNode.Parent
        Assert.Equal(2, ration.DataGridView1.Rows.Count)
        ration.DataGridView1.Rows(0).Selected = True
        ration.RemoveFromRationToolStripMenuItem.PerformClick()

        Assert.Equal(1, stage.RationItems.Count)
        ' Removing a row there still removes it from that stage.
        Assert.Equal(1, ration.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub TheRationButtonsOpenOnlyForAStage()
        Dim stage As TreeNode = NewStage()
        map.TreeView1.SelectedNode = stage.Parent
        ' The Add Feed button is disabled for an animal and enabled for a stage.
        Assert.False(ration.C1Button1.Enabled)
        map.TreeView1.SelectedNode = stage
        Assert.True(ration.C1Button1.Enabled)
    End Sub

    <Fact>
    Public Sub PoundsConvertTheAmountsAndWeightsAndKilogramsBringThemBack()
        Dim stage As StageInfo = StageWithRation(10, 50)
        Try
            ration.RadioButton4.Checked = True
            ' The Inputs window's pounds option follows the Ration window's.
            Assert.True(inputs.RadioButton5.Checked)
            Assert.Equal("lb/day", ration.DataGridView1.Columns("Amount").HeaderText)
            Assert.Equal(CommonHelper.Convert_KgToLb(10), stage.RationItems(0).FeedAmount, 3)
            ' Both the ration amount and the 350 kg default weight are converted to pounds.
            Assert.Equal(CommonHelper.Convert_KgToLb(350), stage.BodyWeightMean, 3)
        Finally
            ration.RadioButton3.Checked = True
        End Try
        ' Returning to kilograms brings 10 back to within three places, both in the stage and in
        ' the totals grid.
        Assert.Equal(10D, stage.RationItems(0).FeedAmount, 3)
        Assert.Equal(10D, ration.DataGridView2.Rows(0).Cells("TotalAmount").Value, 3)
    End Sub

    <Fact>
    Public Sub TheMassUnitChangesBeforeTheRationGridHasColumns()
        NewStage()
        ' As before the Ration window's first load: no columns, to be built by the next load.
        ration.DataGridView1.Columns.Clear()
        ' Clears the private flags on the default instance, so the next load rebuilds the grids.
        SetFlag("RationGridSetup", False)
        SetFlag("RationSummarySetup", False)
        Try
            ' Pounds on the Inputs window; Finally returns it to kilograms with RadioButton4.
            inputs.RadioButton5.Checked = True
        Finally
            inputs.RadioButton4.Checked = True
        End Try
        ' The unit change must build the ration columns itself, with the kilogram header.
        Assert.Equal("kg/day", ration.DataGridView1.Columns("Amount").HeaderText)
    End Sub

    <Fact>
    Public Sub TheRationColumnsAreRebuiltUnderTotalsAlreadyBuilt()
        StageWithRation(5, 50)
        Dim count As Integer = program.Messages.Count
        ' As frmRation_Load leaves them when a basis change has built the totals first.
        SetFlag("RationGridSetup", False)
        map.TreeView1.SelectedNode = map.FarmNode
        ' Reselecting must rebuild the ration columns without any message, giving five columns.
        Assert.Equal(count, program.Messages.Count)
        Assert.Equal(5, ration.DataGridView1.Columns.Count)
    End Sub

    Private Sub SetFlag(flag As String, value As Boolean)
        ' Sets a private instance field of the Ration window's default instance by reflection.
        GetType(RALRANIX.frmRation).GetField(flag, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(ration, value)
    End Sub

    <Fact>
    Public Sub DryMatterAndAsFedConvertByTheFeedsDryMatter()
        ' The ration is entered with RadioButton2 set, and 10 of a feed of 40 % dry matter is kept
        ' as an amount of 10.
        ration.RadioButton2.Checked = True
        Dim stage As StageInfo = StageWithRation(10, 40)
        ration.RadioButton1.Checked = True
        Try
            Assert.True(inputs.RadioButton6.Checked)
            ' After switching to RadioButton1, the amount is 10 × 40 / 100 = 4.
            Assert.Equal(4D, stage.RationItems(0).FeedAmount)
        Finally
            ration.RadioButton2.Checked = True
        End Try
        ' Switching back gives 10 again.
        Assert.Equal(10D, stage.RationItems(0).FeedAmount)
    End Sub

    <Fact>
    Public Sub TheEnergyUnitAndTheDecimalsAreFarmSettings()
        Dim farm As FarmInfo = map.FarmNode.Tag
        ' Megajoules on the Inputs window set the farm's energy unit, and the Ration window's
        ' option follows.
        inputs.RadioButton9.Checked = True
        Try
            Assert.Equal(CommonHelper.EnergyUnit_MJ, farm.EnergyUnit)
            Assert.True(ration.RadioButton6.Checked)
            inputs.NumericUpDown1.Value = 3
            Assert.Equal(3, CommonHelper.Precision)
            ' Three decimals set Precision to 3 and the feed format to "0.###". Finally sets the
            ' unit and two decimals back.
            Assert.Equal("0.###", CommonHelper.FeedNavFields_FormatString)
        Finally
            inputs.RadioButton8.Checked = True
            inputs.NumericUpDown1.Value = 2
        End Try
    End Sub

    <Fact>
    Public Sub ASavedFarmReopensWithItsTreeInputsAndRation()
        Dim stage As StageInfo = StageWithRation(7, 50)
        stage.Name = "Saved stage" : map.CurrentNode.Text = stage.Name
        stage.BodyWeightMature = 610
        Dim file As String = Path.Combine(program.Home, "Farm tree.RALRANIX")
        ' Saves the farm with the stage's name, its 610 weight and its amount of 7 to a file in
        ' the fixture's folder.
        CommonHelper.SaveSimulation(file)

        ' A drop of that file, built the way Explorer hands files to a window.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' Its question whether to save the simulation before is answered No.
        Dim closer As Timer = CType(GetType(ProgramFixture).GetField("closer", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(program), Timer)
        ' Every 20 ms it looks for open message box forms, clicks No where there is one, and
        ' otherwise closes the box.
        Dim answerer As New Timer With {.Interval = 20}
        AddHandler answerer.Tick, Sub()
                                      For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                          Dim no As Button = box.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "No")
                                          If no Is Nothing Then box.Close() Else no.PerformClick()
                                      Next
                                  End Sub
        ' The fixture's own timer is paused while the answerer runs and restarted in Finally.
        closer.Stop()
        answerer.Start()
        Try
            ' Calls the main window's private drop handler by reflection, then pumps messages
            ' until the load has run.
            GetType(RALRANIX.frmMDI).GetMethod("frmMDI_DragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(program.Main, {program.Main, drop})
            program.Pump()
        Finally
            answerer.Stop()
            closer.Start()
        End Try

        ' The saved stage was added last, so after reloading it is the last stage of the last
        ' animal of the last location.
        Dim node As TreeNode = map.FarmNode.LastNode.LastNode.LastNode
        Assert.Equal("Saved stage", node.Text)
        map.TreeView1.SelectedNode = node
        Assert.Equal("610", inputs.txtBodyWtMature.Text)
        ' The reopened stage shows its mature weight in the Inputs window and its amount of 7 as
        ' the ration total.
        Assert.Equal(7D, ration.DataGridView2.Rows(0).Cells("TotalAmount").Value)
    End Sub

End Class
