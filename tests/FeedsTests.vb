Imports System.Reflection
Imports System.Windows.Forms
Imports RALRANIX.ClassDefinitions

''' <summary>
''' The Feeds window (frmFeeds) of the running program: its feed tree, feed editor and Mixes tab,
''' driven through the window's own handlers. Each test adds the feeds and mixes it uses and takes
''' them out again.
''' </summary>
<Collection("Program")>
Public Class FeedsTests
    Implements IDisposable

    ''' <summary>
    ''' Fixture shared by the "Program" collection; its Messages list gathers the texts of the
    ''' message boxes the program showed, which tests search with Contains or require to be empty.
    ''' </summary>
    Private ReadOnly program As ProgramFixture
    ''' <summary>
    ''' The project's default instance of the window, so every test in the collection drives the
    ''' same frmFeeds and its state carries over between tests, which is why Dispose reloads its
    ''' lists.
    ''' </summary>
    Private ReadOnly form As RALRANIX.frmFeeds = RALRANIX.My.MyProject.Forms.frmFeeds
    ''' <summary>
    ''' The assertions rely on sim.Feeds and sim.FeedMixes showing the feeds and mixes that the
    ''' shared AddFeedLibraryItem and the window's buttons add.
    ''' </summary>
    Private ReadOnly sim As New RALRANIXGlobal()
    ''' <summary>
    ''' Snapshots that Dispose uses to tell this test's additions from what was there before;
    ''' entries are matched with Contains.
    ''' </summary>
    Private ReadOnly feedsBefore As List(Of FeedLibItemCal)
    Private ReadOnly mixesBefore As List(Of FeedMix)

    Public Sub New(program As ProgramFixture)
        Me.program = program
        ' ToList copies the list, so feeds added later by the test don't appear in the snapshot.
        feedsBefore = sim.Feeds.ToList()
        mixesBefore = sim.FeedMixes.ToList()
        ' Cleared so that Assert.Empty(program.Messages) in a test checks only the messages shown
        ' during that test.
        program.Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Takes out every feed not in the snapshot, which covers feeds from AddFeed, duplicates,
        ' imports and mixes converted to feeds.
        sim.Feeds.RemoveAll(Function(f) Not feedsBefore.Contains(f))
        sim.FeedMixes.RemoveAll(Function(m) Not mixesBefore.Contains(m))
        ' The list and tree are reloaded after the removal, so the shared window no longer shows
        ' or selects a feed or mix that is gone.
        form.LoadMixesList()
        form.LoadUserFeedBank(False, -1)
        ' Lets the window process the reload before the next test starts.
        program.Pump(100)
    End Sub

    ''' <summary>A feed as the feed library gives it, added to the simulation's feeds.</summary>
    Private Function AddFeed(name As String, dm As Decimal, cp As Decimal, ndf As Decimal) As FeedLibItemCal
        ' The composition values are fixed, so numbers asserted in the tests follow from them; for
        ' example, SP 30 (% CP) with CP 20 gives the 6 % DM shown in txtSPDM.
        Dim feed As New FeedLibItemCal() With {.FeedID = RALRANIXGlobal.GetMaxFeedID(), .FeedName = name, .DM = dm, .CP = cp,
            .NDF = ndf, .ADF = ndf / 2, .Lignin = 10, .Ash = 6, .EE = 3, .SP = 30, .NPN = 50, .NDIP = 10, .ADIP = 5, .PAF = 1, .TDNAdjFactor = 100}
        ' AddFeedLibraryItem returns False for a feed it refuses, as the import test shows for one
        ' already in the list, so each test gives its feeds their own names.
        Assert.True(RALRANIXGlobal.AddFeedLibraryItem(feed))
        Return feed
    End Function

    ''' <summary>Runs one of the window's private event handlers, as the control's event would.</summary>
    Private Sub Raise(handler As String, sender As Object)
        ' Looks up the private instance handler by name and invokes it with the given sender and
        ' EventArgs.Empty; a misspelt name makes GetMethod return Nothing and the call throw.
        GetType(RALRANIX.frmFeeds).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {sender, EventArgs.Empty})
    End Sub

    ''' <summary>Shows the Mixes tab, which a selected feed enables, so its buttons can be clicked.</summary>
    Private Sub ShowMixesTab()
        ' The feed is added and selected first because the Mixes tab is enabled only once a feed
        ' is selected.
        SelectFeed(AddFeed("Mix tab feed", 88, 20, 30))
        ' Index 5 is where the Mixes tab sits in C1DockingTab1, so every mix test depends on that
        ' tab order.
        form.C1DockingTab1.SelectedIndex = 5
        program.Pump(100)
    End Sub

    Private Function Node(text As String) As TreeNode
        ' Searches only the top-level nodes and needs an exact text match; First throws when no
        ' node matches. For example, a mix node is found as its name followed by "*".
        Return form.TreeView1.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = text)
    End Function

    ''' <summary>Selects a feed in the tree and makes it the current feed of the editor.</summary>
    Private Sub SelectFeed(feed As FeedLibItemCal)
        ' Reloading the tree with the feed's id selects that feed; the pump lets the selection
        ' handlers run and set the editor's current feed.
        form.LoadUserFeedBank(False, feed.FeedID)
        program.Pump(100)
        ' objCurrentFeed is read through the type, and Same checks it is this very object rather
        ' than an equal copy.
        Assert.Same(feed, RALRANIX.frmFeeds.objCurrentFeed)
    End Sub

    <Fact>
    Public Sub SelectingAFeedFillsTheEditorAndTheColouredPropertyGrids()
        Dim feed = AddFeed("Select test feed", 88, 20, 30)
        SelectFeed(feed)

        Assert.Equal("88", form.txtDM.Text)
        Assert.Equal("20", form.txtCPDM.Text)
        Assert.True(form.txtDM.Enabled)
        Assert.Equal("Feeds - Select test feed", form.Text)
        ' Derived values: crude fiber from NDF and lignin, 30 - 0.3 * 27 - 0.5 * 3.
        Assert.Equal(20.4, CDbl(form.txtCFDM_Level0_1.Text), 3)
        ' Both property grids hide FeedID, and each value cell's back colour must be the colour
        ' GetFeedLibColorCode returns for that row's property name.
        For Each grid As DataGridView In {form.dgvFeedProperties_1, form.dgvFeedProperties_2}
            Assert.False(grid.Columns("FeedID").Visible)
            For Each row As DataGridViewRow In grid.Rows
                Assert.Equal(CommonHelper.GetFeedLibColorCode(CStr(row.Cells("Name").Value)), row.Cells("Value").Style.BackColor)
            Next
        Next
        ' The second grid holds a CP row whose value is the feed's CP of 20.
        Assert.Contains(form.dgvFeedProperties_2.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("Name").Value) = "CP" AndAlso CDec(r.Cells("Value").Value) = 20)
        Assert.Empty(program.Messages)
    End Sub

    <Fact>
    Public Sub ValidationRejects150PercentAndAccepts45()
        Dim feed = AddFeed("Validation test feed", 88, 20, 30)
        SelectFeed(feed)

        ' GotFocus is raised before the edit, as the control would raise it, so the handler sees
        ' 88 as the value from before the edit; 150 is then refused, the box is put back to 88,
        ' and feed.DM stays 88.
        Raise("txtDM_GotFocus", form.txtDM)
        form.txtDM.Text = "150"
        Raise("txtDM_LostFocus", form.txtDM)
        Assert.Equal("88", form.txtDM.Text)
        Assert.Equal(88D, feed.DM)

        ' A valid value needs no fresh GotFocus: on LostFocus, 45 goes straight into feed.DM.
        form.txtDM.Text = "45"
        Raise("txtDM_LostFocus", form.txtDM)
        Assert.Equal(45D, feed.DM)

        ' A percentage field recalculates what depends on it: SP as % CP follows SP as % DM.
        Assert.Equal("6", form.txtSPDM.Text)
        ' With CP 20 and SP 30 % of CP, SP shows as 6 % DM; 150 is refused, restoring 6 and
        ' leaving SP at 30 % CP, then 5 % DM gives 5 / 20 * 100 = 25 % CP.
        Raise("txtSPDM_GotFocus", form.txtSPDM)
        form.txtSPDM.Text = "150"
        Raise("txtSPDM_LostFocus", form.txtSPDM)
        Assert.Equal("6", form.txtSPDM.Text)
        Assert.Equal("30", form.txtSPCP.Text)
        form.txtSPDM.Text = "5"
        Raise("txtSPDM_LostFocus", form.txtSPDM)
        Assert.Equal(25.0, CDbl(form.txtSPCP.Text), 3)
    End Sub

    <Fact>
    Public Sub AMixOfTwoFeedsGetsItsComposition()
        ' Feeds with very different DM and CP, so that the mix values show which share each one
        ' carries.
        Dim silage = AddFeed("Mix test silage", 35, 8, 45)
        Dim meal = AddFeed("Mix test meal", 90, 50, 15)
        ' Values of the library feed itself, carried into the mix by their shares.
        meal.Purchased = 100
        meal.TCT = 5
        meal.SCT = 40
        meal.Pigment = 1
        meal.Calculate_RALRANIX_Fractions()
        ' The first calculation takes the tannins off NFC, and pool B3 against the C pool it finds.
        Assert.Equal(CDbl(meal.CHO_DM - meal.NDF + meal.CP * meal.NDIP / 100 - meal.TCT), CDbl(meal.NFC), 6)
        Assert.Equal(CDbl(meal.CHO_B3_DM * 100 / meal.CHO_DM), CDbl(meal.CHO_B3_CHO), 6)
        ' This also adds "Mix tab feed", whose name doesn't start with "Mix test", so the picker
        ' leaves it unticked and the mix gets only two ingredients.
        ShowMixesTab()
        ' C1Button1 creates a mix at the end of FeedMixes and selects it in both the list and the
        ' tree.
        form.C1Button1.PerformClick()
        Dim mix As FeedMix = sim.FeedMixes.Last()
        Assert.Same(mix, form.ListBox1.SelectedItem)
        Assert.Same(mix, form.TreeView1.SelectedNode.Tag)

        ' The feeds are ticked in frmSelectFeedsForMix and added.
        Dim picker As New Timer With {.Interval = 100}
        AddHandler picker.Tick, Sub()
                                    Dim dialog = Application.OpenForms.OfType(Of RALRANIX.frmSelectFeedsForMix)().FirstOrDefault()
                                    ' Ticks do nothing until the dialog is open.
                                    If dialog Is Nothing Then Exit Sub
                                    ' Stopped before it acts, so no further tick fires while the
                                    ' dialog is being filled in and closed.
                                    picker.Stop()
                                    For i As Integer = 0 To dialog.C1CheckList1.Items.Count - 1
                                        ' Each item is cast to FeedBank; only the two "Mix test"
                                        ' feeds are ticked before C1Button3 adds them.
                                        If CType(dialog.C1CheckList1.Items(i), FeedBank).FeedName.StartsWith("Mix test") Then dialog.C1CheckList1.SetItemChecked(i, True)
                                    Next
                                    dialog.C1Button3.PerformClick()
                                End Sub
        picker.Start()
        form.C1Button4.PerformClick()
        ' The ingredients are expected in the check list's order: silage first, then meal.
        Assert.Equal({"Mix test silage", "Mix test meal"}, mix.IngredientFeeds.Select(Function(i) i.FeedName))

        ' 6 kg and 4 kg of dry matter: 60 % and 40 % of the mix.
        form.DataGridView1.Rows(0).Cells("DryMatterAmount").Value = 6D
        form.DataGridView1.Rows(1).Cells("DryMatterAmount").Value = 4D
        form.C1Button7.PerformClick()
        Assert.Equal(60.0, mix.IngredientFeeds(0).DryMatterPercent, 6)
        Assert.Equal(100.0, CDbl(form.DataGridView2.Rows(0).Cells(2).Value), 6)
        Dim cp As FeedMixProperty = mix.MixComposition.First(Function(p) p.Name = "CP")
        ' 0.6 * 8 + 0.4 * 50 = 4.8 + 20 = 24.8 % CP.
        Assert.Equal(0.6 * 8 + 0.4 * 50, CDbl(cp.Value), 3)
        Assert.Equal(40D, mix.MixComposition.First(Function(p) p.Name = "SCT").Value)
        ' Pigment, 0.4 % of the mix DM, is that share of its 3 % EE.
        Assert.Equal(0.4 * 100 / 3, CDbl(mix.MixComposition.First(Function(p) p.Name = "Pigment_EE").Value), 3)
        Assert.Contains(form.DataGridView3.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("Name").Value) = "CP")
        Assert.Empty(program.Messages)

        ' The mix becomes a feed of its own.
        form.C1Button8.PerformClick()
        Dim converted = sim.Feeds.Last()
        Assert.StartsWith(mix.MixName & "_", converted.FeedName)
        Assert.Equal(CDbl(cp.Value), CDbl(converted.CP), 3)
        Assert.Equal(40D, converted.Purchased)
        Assert.Equal(2D, converted.TCT)
        Assert.Same(converted, RALRANIX.frmFeeds.objCurrentFeed)
    End Sub

    <Fact>
    Public Sub RenamingAFeedAsksAgainAfterABlankName()
        Dim feed = AddFeed("Rename test feed", 88, 20, 30)
        SelectFeed(feed)
        ' A blank name first, which is refused with a message and asked again, then a valid name;
        ' once the queue is empty, further ticks do nothing.
        Dim names As New Queue(Of String)({"", "Renamed test feed"})
        Dim typist As New Timer With {.Interval = 100}
        AddHandler typist.Tick, Sub()
                                    Dim dialog = Application.OpenForms.OfType(Of RALRANIX.PopUpFeedName)().FirstOrDefault()
                                    If dialog Is Nothing OrElse names.Count = 0 Then Exit Sub
                                    ' The timer is stopped while the dialog is answered and
                                    ' started again afterwards, so it can answer the next prompt
                                    ' that appears after the refusal.
                                    typist.Stop()
                                    dialog.TextBox1.Text = names.Dequeue()
                                    dialog.C1Button1.PerformClick()
                                    typist.Start()
                                End Sub
        typist.Start()
        ' The click returns only after the name prompts are finished, so the feed's name can be
        ' checked right after it.
        form.btnRename.PerformClick()
        ' Stopped here so the timer doesn't keep firing into later tests.
        typist.Stop()
        Assert.Contains(program.Messages, Function(m) m.Contains("cannot be blanks"))
        Assert.Equal("Renamed test feed", feed.FeedName)
    End Sub

    <Fact>
    Public Sub RenameMixRefusesATakenName()
        ShowMixesTab()
        ' Two new mixes; the second is the selected one, and it is the one whose rename is tried.
        form.C1Button1.PerformClick()
        Dim first As FeedMix = sim.FeedMixes.Last()
        form.C1Button1.PerformClick()
        Dim second As FeedMix = sim.FeedMixes.Last()
        Assert.Same(second, form.ListBox1.SelectedItem)

        ' C1Button3 starts editing the name, showing txtEditMixName filled with the selected mix's
        ' name.
        form.C1Button3.PerformClick()
        Assert.True(form.txtEditMixName.Visible)
        Assert.Equal(second.MixName, form.txtEditMixName.Text)
        form.txtEditMixName.Text = first.MixName
        ' The Leave handler checks the typed name: a name already taken by the first mix is
        ' refused with an "already exists" message and the second keeps its own name.
        Raise("txtEditMixName_Leave", form.txtEditMixName)
        Assert.NotEqual(first.MixName, second.MixName)
        Assert.Contains(program.Messages, Function(m) m.Contains("already exists"))

        ' Editing is started again for the second attempt, which succeeds, hides the box and keeps
        ' the mix selected.
        form.C1Button3.PerformClick()
        form.txtEditMixName.Text = "Renamed test mix"
        Raise("txtEditMixName_Leave", form.txtEditMixName)
        Assert.Equal("Renamed test mix", second.MixName)
        Assert.False(form.txtEditMixName.Visible)
        Assert.Same(second, form.ListBox1.SelectedItem)
        ' The tree shows a mix under its name with "*" added.
        Assert.Same(second, Node("Renamed test mix*").Tag)
    End Sub

    <Fact>
    Public Sub ExportedFeedSetIsImportedBackWithoutDuplicates()
        ' Export and import go through files in a "Feed sets" folder under the fixture's Home.
        Dim home As String = Path.Combine(program.Home, "Feed sets")
        Directory.CreateDirectory(home)
        AddFeed("Export test hay", 88, 12, 60)
        Dim kept = AddFeed("Export test grain", 88, 9, 10)
        ' As btnExport_Click writes the simulation's feeds.
        Dim file As String = CommonHelper.SerializeRALRANIXFeedsData(New RALRANIXFeeds() With {.Feeds = sim.Feeds}, home)
        ' The hay is removed so that the import has exactly one missing feed to bring back.
        sim.Feeds.RemoveAll(Function(f) f.FeedName = "Export test hay")
        form.LoadUserFeedBank(False, -1)

        ' As btnImport_Click reads the chosen file: the missing feed comes back, the others are refused.
        Dim imported = CommonHelper.DeSerializeRALRANIXFeedsData(file)
        ' Where calls AddFeedLibraryItem for each imported feed and keeps the names it accepts;
        ' ToList runs that once, since enumerating the lazy query again would call
        ' AddFeedLibraryItem again.
        Dim added = imported.Feeds.Where(Function(f) RALRANIXGlobal.AddFeedLibraryItem(f)).Select(Function(f) f.FeedName).ToList()
        form.LoadUserFeedBank(True, -1)
        Assert.Equal({"Export test hay"}, added)
        ' The grain was still in the list, so its imported copy is refused and it appears once.
        Assert.Equal(1, sim.Feeds.Where(Function(f) f.FeedName = "Export test grain").Count())
        ' The hay that comes back carries the CP of 12 it had when written.
        Assert.Equal(12D, sim.Feeds.First(Function(f) f.FeedName = "Export test hay").CP)
        Assert.NotNull(Node("Export test hay"))
    End Sub

    <Fact>
    Public Sub DuplicatedFeedIsAddedAndMovesUp()
        Dim feed = AddFeed("Duplicate test feed", 88, 20, 30)
        SelectFeed(feed)
        ' btnDuplicate appends a copy named "Copy of " plus the original name, with the same
        ' composition.
        form.btnDuplicate.PerformClick()
        Dim copy = sim.Feeds.Last()
        Assert.Equal("Copy of Duplicate test feed", copy.FeedName)
        Assert.Equal(20D, copy.CP)

        ' The copy sits right after the original because nothing was added in between, so one move
        ' up puts it directly before the original in both the feed list and the tree.
        form.TreeView1.SelectedNode = Node("Copy of Duplicate test feed")
        form.btnUp.PerformClick()
        Assert.Equal(sim.Feeds.IndexOf(feed) - 1, sim.Feeds.IndexOf(copy))
        Assert.Equal(form.TreeView1.Nodes.IndexOf(Node("Duplicate test feed")) - 1, form.TreeView1.Nodes.IndexOf(Node("Copy of Duplicate test feed")))
    End Sub

    <Fact>
    Public Sub FeedIsAddedToTheSelectedStagesRation()
        Dim feed = AddFeed("Ration test feed", 88, 20, 30)
        With RALRANIX.My.MyProject.Forms
            ' Three nested AddChildNode calls from the farm node give the node three levels down,
            ' whose Tag the test reads as a StageInfo.
            Dim stage = .frmMap.AddChildNode(.frmMap.AddChildNode(.frmMap.AddChildNode(.frmMap.FarmNode)))
            ' Selecting it in the map window makes it the stage that AddToRation adds the current
            ' feed to; the pump lets the selection handlers run.
            .frmMap.TreeView1.SelectedNode = stage
            program.Pump(100)
            SelectFeed(feed)
            form.AddToRationToolStripMenuItem.PerformClick()
            ' The ration item is matched to the feed by FeedID.
            Assert.Contains(CType(stage.Tag, StageInfo).RationItems, Function(r) r.FeedID = feed.FeedID)
            ' Theoretical NE at level 1 needs a stage: now it is there, the boxes are no longer zero.
            form.SetDataBindings(feed)
            Assert.NotEqual(0.0, CDbl(form.txtNemBeef_soln_1.Text))
        End With
    End Sub

    <Fact>
    Public Sub KeBoxFollowsTheUserOption()
        Dim feed = AddFeed("Ke test feed", 88, 20, 30)
        ' With the user option, RadioButton1 is checked and the Ke box is editable; after
        ' switching to auto, SetDataBindings is run again to refresh the editor, and the box
        ' becomes read-only.
        feed.Ke_Opt = CommonHelper.KpOptUser
        SelectFeed(feed)
        Assert.True(form.RadioButton1.Checked)
        Assert.True(form.txtGnG1Ke.Enabled)
        feed.Ke_Opt = CommonHelper.KpOptAuto
        form.SetDataBindings(feed)
        Assert.False(form.txtGnG1Ke.Enabled)
    End Sub

    <Fact>
    Public Sub PrecisionFormatsTheFeedFieldsAndBothPropertyGrids()
        Dim feed = AddFeed("Format test feed", 88, 20, 30)
        ' A price with five decimals shows the rounding: 12.35 at two decimals and 12.346 at
        ' three.
        feed.FeedPrice = 12.34567D
        SelectFeed(feed)
        ' The value is toggled between 2 and 3 so that it always changes and its handler reformats
        ' the fields, whatever the shared window held before.
        form.NumericUpDown1.Value = If(form.NumericUpDown1.Value = 2, 3, 2)
        Dim expected As String = If(form.NumericUpDown1.Value = 2, "12.35", "12.346")
        ' Commas are turned into points so the check holds under a culture that writes a decimal
        ' comma.
        Assert.Equal(expected, form.txtCost.Text.Replace(",", "."))
        ' Both property grids' value columns use the shared format string.
        Assert.Equal(CommonHelper.FeedNavFields_FormatString, form.dgvFeedProperties_1.Columns("Value").DefaultCellStyle.Format)
        Assert.Equal(CommonHelper.FeedNavFields_FormatString, form.dgvFeedProperties_2.Columns("Value").DefaultCellStyle.Format)
        Assert.Empty(program.Messages)
    End Sub

    <Fact>
    Public Sub InvalidAshDigestibilityRestoresTheValueItHad()
        Dim feed = AddFeed("Ash test feed", 88, 20, 30)
        ' Set before selection so 40 is the value shown, and the value restored when 150 is
        ' refused.
        feed.Ash_ID = 40
        SelectFeed(feed)
        Raise("txtAshID_GotFocus", form.txtAshID)
        form.txtAshID.Text = "150"
        Raise("txtAshID_LostFocus", form.txtAshID)
        Assert.Equal("40", form.txtAshID.Text)
        Assert.Equal(40D, feed.Ash_ID)
    End Sub

    <Fact>
    Public Sub FeedShowsWithoutAFarm()
        Dim feed = AddFeed("No farm test feed", 88, 20, 30)
        ' The farm is kept and put back in Finally, even when an assertion fails, because later
        ' tests in the collection use it.
        Dim farm = sim.Farm
        Try
            sim.Farm = Nothing
            ' Captions and feed display both run with no farm, and neither may show a message or
            ' leave the adjusted TDN box empty.
            form.setEnergyUnitCaptions()
            SelectFeed(feed)
            Assert.Empty(program.Messages)
            Assert.NotEqual("", form.txtTDN_SolnLevel_1_Adjusted.Text)
        Finally
            sim.Farm = farm
        End Try
    End Sub

End Class
