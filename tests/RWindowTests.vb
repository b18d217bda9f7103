Imports System.Windows.Forms
Imports RALRANIX.ClassDefinitions

''' <summary>
''' The RALRANIX for R window (frmR) on a saved simulation: a stage's R options, a run of the test
''' script RALRANIXforRTest.ZZX with Rscript and its report in the preview, and a run refused.
''' </summary>
<Collection("Program")>
Public Class RWindowTests
    Implements IDisposable

    ''' <summary>
    ''' The shared fixture. Its Messages list records the message boxes closed during a test.
    ''' </summary>
    Private ReadOnly program As ProgramFixture
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The test script is looked for three folders above the test assembly's base folder.
    ''' GetFullPath resolves the ".." parts.
    ''' </summary>
    Private ReadOnly script As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "RALRANIXforRTest.ZZX"))
    ''' <summary>
    ''' Rscript is taken from the first PATH folder that holds a file named exactly "Rscript", with
    ''' no extension. First throws if no such file exists, so constructing this class then fails for
    ''' every test in it.
    ''' </summary>
    Private ReadOnly rscript As String = Environment.GetEnvironmentVariable("PATH").Split(Path.PathSeparator).
        Select(Function(d) Path.Combine(d, "Rscript")).First(AddressOf File.Exists)
    ''' <summary>
    ''' The StageInfo objects made by OpenOnNewStages, in the order they were added, so a test can
    ''' check the stage shown in the combo box.
    ''' </summary>
    Private ReadOnly stages As New List(Of StageInfo)

    Public Sub New(program As ProgramFixture)
        Me.program = program
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Previews opened by a run are not tracked, so every open frmRNSforRPreview is closed.
        ' ToList copies the list first because closing a form changes OpenForms.
        For Each preview In Application.OpenForms.OfType(Of RALRANIX.frmRNSforRPreview)().ToList()
            preview.Close()
        Next
        program.Pump(100)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Adds stages to a new group and animal as the Inputs window does, saves the simulation as
    ''' Herd.RALRANIX, and opens the R window (Tools) on it with Rscript and the test script; its
    ''' own question for the engine (a file dialog) is cancelled. The last new stage is selected.
    ''' </summary>
    Private Function OpenOnNewStages(ParamArray names() As String) As RALRANIX.frmR
        With RALRANIX.My.MyProject.Forms
            ' The inner AddChildNode on the farm node makes a group, and the outer one makes an
            ' animal under it. Each name then adds a stage under that animal, and the node's Tag
            ' is its StageInfo.
            Dim animal As TreeNode = .frmMap.AddChildNode(.frmMap.AddChildNode(.frmMap.FarmNode))
            For Each name As String In names
                stages.Add(.frmMap.AddChildNode(animal).Tag)
                stages.Last.Name = name
            Next
            ' A set file name with FirstSave False lets SaveSimulation write Herd.RALRANIX to the
            ' test folder. A run's Herd.TXT and Herd.RNSr are later expected beside it.
            CommonHelper.CurrentSimulationFile = Path.Combine(folder, "Herd.RALRANIX")
            CommonHelper.FirstSave = False
            CommonHelper.SaveSimulation(CommonHelper.CurrentSimulationFile)

            ' Every 300 ms the timer closes any form named "DialogForm", so the clicks below are
            ' not held up by a modal file dialog. It is stopped once the window is open.
            Dim canceller As New Timer With {.Interval = 300}
            AddHandler canceller.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "DialogForm").ToList().ForEach(Sub(f) f.Close())
            canceller.Start()
            ' frmR is a default instance shared by the tests, so the menu item is clicked only
            ' when the window is hidden or minimized.
            If Not .frmR.Visible OrElse .frmR.WindowState = FormWindowState.Minimized Then .frmMDI.RALRANIXForRToolStripMenuItem.PerformClick()
            .frmR.C1Button5.PerformClick()
            program.Pump()
            canceller.Stop()

            .frmR.C1ComboBox2.Text = rscript
            .frmR.C1ComboBox3.Text = script
            ' New stages are appended to the list, so the last item is the stage added last.
            .frmR.C1ComboBox1.SelectedIndex = .frmR.C1ComboBox1.Items.Count - 1
            Return .frmR
        End With
    End Function

    ''' <summary>
    ''' Polls for up to 60 seconds, pumping 200 ms each round so the program's events and process
    ''' callbacks run. It returns Nothing if nothing was found in time, and the caller's next use of
    ''' the result then fails.
    ''' </summary>
    Private Function WaitFor(Of T As Class)(found As Func(Of T)) As T
        Dim until As Date = Date.Now.AddSeconds(60)
        Do While found() Is Nothing AndAlso Date.Now < until
            program.Pump(200)
        Loop
        Return found()
    End Function

    <Fact>
    Public Sub RunStartsRscriptOnTheStageAndShowsItsReportInThePreview()
        Dim frm = OpenOnNewStages("R run stage")
        ' RadioButton2 sets the selected stage's CattleKp_Option to 1, which the report must then
        ' show.
        frm.RadioButton2.Checked = True
        Dim before As Integer = program.Messages.Count

        frm.C1Button3.PerformClick()
        ' The run button stays disabled while Rscript runs and must be enabled again once the
        ' preview has opened.
        Assert.False(frm.C1Button3.Enabled)
        Dim preview = WaitFor(Function() Application.OpenForms.OfType(Of RALRANIX.frmRNSforRPreview)().FirstOrDefault(Function(p) p.strFileName.StartsWith(folder)))

        Assert.Empty(program.Messages.Skip(before))
        Assert.Equal(Path.Combine(folder, "Herd.RNSr"), preview.strFileName)
        Assert.Equal(3, preview.C1PrintDocument1.Pages.Count)
        Dim report As String = File.ReadAllText(Path.Combine(folder, "Herd.TXT"))
        ' The group number is matched with \d+ because it depends on how many groups earlier tests
        ' added to the shared model.
        Assert.Matches("Group \d+, animal 1, stage 1: R run stage", report)
        Assert.Contains("CattleKp_Option=1", report)
        ' The report's lines end in a bare line feed, so a vbCrLf would not match here.
        Assert.Contains("Options: /stop" & vbLf, report)
        Assert.True(frm.C1Button3.Enabled)
    End Sub

    <Fact>
    Public Sub EachStageKeepsTheOptionsSetForItAndShowsThemAgain()
        Dim frm = OpenOnNewStages("R stage A", "R stage B")
        Dim stageB As StageInfo = stages(1)
        ' The combo box shows each stage as a path that ends in "/" and the stage name.
        Assert.EndsWith("/R stage B", frm.C1ComboBox1.Text)

        frm.RadioButton2.Checked = True
        frm.CheckBox24.Checked = True
        frm.RadioButton46.Checked = True
        ' Each control writes straight into the selected stage's StageInfo. RadioButton2 gives
        ' CattleKp_Option 1, CheckBox24 sets ForceEmpiricalMPmRequirement, and RadioButton46 gives
        ' DMROptimizer 8 with ReplacementHeifer_AdjustFatandProtein False.
        Assert.Equal(1, stageB.CattleKp_Option)
        Assert.True(stageB.ForceEmpiricalMPmRequirement)
        Assert.False(stageB.ReplacementHeifer_AdjustFatandProtein)
        Assert.Equal(8, stageB.DMROptimizer)

        ' Moving to stage A shows its untouched defaults. Moving back must restore B's choices,
        ' read again from B's StageInfo.
        frm.C1ComboBox1.SelectedIndex -= 1
        Assert.True(frm.RadioButton1.Checked)
        Assert.False(frm.CheckBox24.Checked)
        Assert.True(frm.RadioButton39.Checked)
        frm.C1ComboBox1.SelectedIndex += 1
        Assert.True(frm.RadioButton2.Checked)
        Assert.True(frm.CheckBox24.Checked)
        Assert.True(frm.RadioButton46.Checked)
    End Sub

    <Fact>
    Public Sub RunRefusesAScriptThatIsGoneAndStartsNothing()
        Dim frm = OpenOnNewStages("R refused stage")
        Dim gone As String = Path.Combine(folder, "RALRANIXGone.ZZX")
        ' The script has to exist when its path is typed so that the run button stays enabled.
        ' Deleting it afterwards leaves the button enabled on a missing file.
        File.Copy(script, gone)
        frm.C1ComboBox3.Text = gone
        Assert.True(frm.C1Button3.Enabled)
        File.Delete(gone)
        Dim before As Integer = program.Messages.Count

        frm.C1Button3.PerformClick()
        program.Pump(2000)

        ' A refused run raises exactly one message box and writes no Herd.TXT.
        Assert.Single(program.Messages.Skip(before))
        Assert.False(File.Exists(Path.Combine(folder, "Herd.TXT")))
        Dim msg As String = String.Empty
        Dim objProcess As New Process
        ' Calling runRNSforR directly shows the same refusal: it returns False, fills msg, and
        ' leaves the Process unstarted, so reading its Id throws.
        Assert.False(RNSforR.runRNSforR(CommonHelper.CurrentSimulationFile, rscript, gone, "2", msg, "", objProcess))
        Assert.Equal("Please select an ZZZ/ZZX RALRANIX for R script", msg)
        Assert.Throws(Of InvalidOperationException)(Function() objProcess.Id)
        frm.C1ComboBox3.Text = Path.Combine(folder, "RALRANIXMissing.ZZX")
        ' Typing a path that never existed disables the run button straight away.
        Assert.False(frm.C1Button3.Enabled)
    End Sub

End Class
