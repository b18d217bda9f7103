Imports System.Windows.Forms
Imports RALRANIX.ClassDefinitions

''' <summary>
''' The least-cost mix optimiser as frmFeeds opens it for the selected mix, solved with lp_solve
''' and GLPK on small mixes whose optimum is worked out by hand. Prices are per tonne in the mix
''' ($/kg in the optimiser), CP in % DM.
''' </summary>
<Collection("Program")>
Public Class MixOptimizerTests

    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    ''' <summary>
    ''' A new mix of the feeds (name, price, CP, max %) at equal shares, selected in frmFeeds,
    ''' with CP checked in its optimiser limits between cpMin and 100.
    ''' </summary>
    Private Function NewMix(cpMin As Decimal, ParamArray feeds() As (Name As String, Price As Decimal, CP As Decimal, Max As Double)) As FeedMix
        Dim mix As New FeedMix()
        For i As Integer = 0 To feeds.Length - 1
            mix.IngredientFeeds.Add(New FeedIngredient() With {.FeedID = 9000 + i, .FeedName = feeds(i).Name, .FeedPrice = feeds(i).Price, .DM = 90,
                                    .CP = feeds(i).CP, .Checked = True, .DryMatterPercent = 100 / feeds.Length, .OptMin = 0, .OptMax = feeds(i).Max})
        Next
        mix.CalculateMixComposition()
        mix.CreateOptimizerMixComposition()
        With mix.OptimizerMixComposition.Find(Function(p) p.Name = "CP")
            .Checked = True
            .Min = cpMin
            .Max = 100
        End With
        Dim globalData As New RALRANIXGlobal
        globalData.FeedMixes.Add(mix)
        With RALRANIX.My.MyProject.Forms.frmFeeds
            .LoadMixesList()
            .ListBox1.SelectedItem = mix
        End With
        program.Pump(200)
        Return mix
    End Function

    ''' <summary>The optimiser opened on the selected mix, the engine chosen.</summary>
    Private Function Open(glpk As Boolean) As RALRANIX.frmMixOptimizer
        Dim frm As RALRANIX.frmMixOptimizer = RALRANIX.My.MyProject.Forms.frmMixOptimizer
        frm.Show()
        program.Pump(200)
        frm.RadioButton2.Checked = glpk
        frm.RadioButton1.Checked = Not glpk
        Return frm
    End Function

    ''' <summary>Soln % of each feed in the optimiser's feed grid, to two decimals as it shows them.</summary>
    Private Function Shares(frm As RALRANIX.frmMixOptimizer) As Double()
        Dim column As C1.Win.C1TrueDBGrid.C1DataColumn = frm.C1TrueDBGrid2.Columns("DryMatterPercent")
        Return Enumerable.Range(0, frm.C1TrueDBGrid2.RowCount).Select(Function(r) Math.Round(CDbl(column.CellValue(r)), 2)).ToArray()
    End Function

    ' Hay is cheaper and richer in CP than corn, so it takes its 60 % maximum; corn and soybean
    ' meal share the rest so that 9 c + 48 s + 15 * 0.6 = 16 with c + s = 0.4: s = 3.4 / 39.
    <Fact>
    Public Sub LpSolveFindsTheCheapestSharesAndApplyWritesThemToTheMix()
        Dim mix As FeedMix = NewMix(16, ("Corn", 200, 9, 100), ("Soybean meal", 450, 48, 100), ("Hay", 150, 15, 60))
        Dim cost As String = Nothing
        ' The optimiser is a dialog: it is driven from the dialog's own message loop.
        Dim driver As New Timer With {.Interval = 300}
        AddHandler driver.Tick, Sub()
                                    Dim frm As RALRANIX.frmMixOptimizer = RALRANIX.My.MyProject.Forms.frmMixOptimizer
                                    If Not frm.Visible Then Return
                                    driver.Stop()
                                    frm.C1Button1.PerformClick()
                                    cost = frm.TextBox4.Text
                                    frm.C1Button2.PerformClick()
                                End Sub
        driver.Start()
        RALRANIX.My.MyProject.Forms.frmFeeds.C1Button6.PerformClick()
        driver.Dispose()
        Assert.Equal("0.19", cost)
        Assert.Equal({31.28, 8.72, 60}, mix.IngredientFeeds.Select(Function(f) Math.Round(f.DryMatterPercent, 2)))
    End Sub

    ' 9 c + 48 (1 - c) = 16 gives c = 32 / 39; cost 0.2 c + 0.45 (1 - c).
    <Fact>
    Public Sub GlpkFindsTheCheapestSharesOfTwoFeedsAndOneProteinLimit()
        NewMix(16, ("Corn", 200, 9, 100), ("Soybean meal", 450, 48, 100))
        Dim frm As RALRANIX.frmMixOptimizer = Open(glpk:=True)
        Try
            frm.C1Button1.PerformClick()
            Assert.Equal({82.05, 17.95}, Shares(frm))
            Assert.Equal("0.24", frm.TextBox4.Text)
        Finally
            frm.C1Button3.PerformClick()
        End Try
    End Sub

    ' A DM maximum of 0 sets no upper limit, so lp_solve finds the same shares as without DM.
    <Fact>
    Public Sub LpSolveTakesADryMatterMaximumOfZeroAsNoLimit()
        Dim mix As FeedMix = NewMix(16, ("Corn", 200, 9, 100), ("Soybean meal", 450, 48, 100))
        With mix.OptimizerMixComposition.Find(Function(p) p.Name = "DM")
            .Checked = True
            .Max = 0
        End With
        Dim frm As RALRANIX.frmMixOptimizer = Open(glpk:=False)
        Try
            frm.C1Button1.PerformClick()
            Assert.Equal({82.05, 17.95}, Shares(frm))
        Finally
            frm.C1Button3.PerformClick()
        End Try
    End Sub

    ' CP 50 is above every feed's CP: each engine says so in its own box, and the shares stay.
    <Fact>
    Public Sub AProteinLimitNoFeedReachesShowsEachEnginesMessage()
        NewMix(50, ("Corn", 200, 9, 100), ("Soybean meal", 450, 48, 100))
        Dim frm As RALRANIX.frmMixOptimizer = Open(glpk:=False)
        Try
            Dim before As Integer = program.Messages.Count
            frm.C1Button1.PerformClick()
            Assert.Equal("Solution is infeasible", frm.Label8.Text)
            frm.RadioButton2.Checked = True
            frm.C1Button1.PerformClick()
            program.Pump(200)
            Dim boxes As String() = program.Messages.Skip(before).ToArray()
            Assert.Equal(2, boxes.Length)
            Assert.EndsWith(CommonHelper.ApplicationTitle, boxes(0))
            Assert.EndsWith("Mix Optimizer - GPLK 4.65", boxes(1))
            Assert.Equal("", frm.TextBox4.Text)
            Assert.Equal({50.0, 50.0}, Shares(frm))
        Finally
            frm.C1Button3.PerformClick()
        End Try
    End Sub

    ' Each grid edit solves again (CheckBox4). Without corn, 48 s + 15 (1 - s) = 20 gives s = 5 / 33;
    ' with hay at most 80 %, s = 0.2.
    <Fact>
    Public Sub UncheckingTheFirstFeedOrEditingALimitSolvesAgain()
        NewMix(20, ("Corn", 100, 9, 100), ("Soybean meal", 450, 48, 100), ("Hay", 150, 15, 100))
        Dim frm As RALRANIX.frmMixOptimizer = Open(glpk:=True)
        Try
            Dim grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid = frm.C1TrueDBGrid2
            grid.CurrentCell = grid.Rows(0).Cells(grid.Columns.IndexOf(grid.Columns("Checked")))
            grid.BeginEdit(True)
            CType(grid.CurrentCell, DataGridViewCheckBoxCell).EditingCellFormattedValue = False
            grid.EndEdit()
            program.Pump(200)
            Assert.Equal({0, 15.15, 84.85}, Shares(frm))
            grid.CurrentCell = grid.Rows(2).Cells(grid.Columns.IndexOf(grid.Columns("OptMax")))
            grid.BeginEdit(True)
            grid.EditingControl.Text = "80"
            grid.EndEdit()
            program.Pump(200)
            Assert.Equal({0, 20.0, 80}, Shares(frm))
        Finally
            frm.C1Button3.PerformClick()
        End Try
    End Sub

End Class
