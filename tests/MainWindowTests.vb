Imports System.Reflection
Imports System.Windows.Forms
Imports RALRANIX.ClassDefinitions

''' <summary>
''' The main window's simulation files, autosave and window toggles, through its menu commands. A
''' timer answers their message boxes with a chosen button and their file dialogs with a path (or
''' Cancel), as a user would.
''' </summary>
<Collection("Program")>
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly program As ProgramFixture
    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own folder, which Dispose
    ''' deletes with its contents.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly mdi As RALRANIX.frmMDI = RALRANIX.My.MyProject.Forms.frmMDI
    Private ReadOnly farm As RALRANIX.frmFarm = RALRANIX.My.MyProject.Forms.frmFarm

    Public Sub New(program As ProgramFixture)
        Me.program = program
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Does the act; message boxes get the reply (one without it, e.g. a notice of the R window, is
    ''' closed), file dialogs the path or Cancel. The program's own closer of message boxes waits meanwhile.
    ''' </summary>
    Private Sub Answering(reply As String, filePath As String, act As Action)
        ' The fixture's private message-box closer is taken by reflection so it can be stopped;
        ' otherwise it could close a box before the answerer clicks the chosen reply.
        Dim closer As Timer = CType(GetType(ProgramFixture).GetField("closer", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(program), Timer)
        ' Every 20 ms, the answerer looks for open message boxes and file dialogs and answers
        ' them.
        Dim answerer As New Timer With {.Interval = 20}
        AddHandler answerer.Tick,
            Sub()
                ' OpenForms is copied first because clicking a button closes the form and would
                ' change the collection while it is being walked.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    Dim buttons = f.Controls.OfType(Of Button)()
                    ' Message boxes and file dialogs are recognised only by these form type names.
                    If f.GetType().Name = "MessageBoxForm" Then
                        ' "&" is removed from the button text, so a reply of "Yes" matches "&Yes".
                        Dim answer As Button = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = reply)
                        If answer Is Nothing Then f.Close() Else answer.PerformClick()
                    ElseIf f.GetType().Name = "DialogForm" AndAlso filePath Is Nothing Then
                        buttons.First(Function(b) b.Text = "Cancel").PerformClick()
                    ElseIf f.GetType().Name = "DialogForm" Then
                        ' The path goes into the combo box whose style isn't DropDownList, then
                        ' Save or Open is clicked.
                        f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = filePath
                        buttons.First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                    End If
                Next
            End Sub
        ' The closer is stopped before the act starts and restarted in Finally, so a failing act
        ' doesn't leave the fixture without it.
        closer.Stop()
        answerer.Start()
        Try
            act()
            ' Leaves time for dialogs that appear after the act returns to be answered.
            program.Pump(300)
        Finally
            answerer.Stop()
            closer.Start()
        End Try
    End Sub

    ''' <summary>A new simulation, the current one's changes discarded; its farm gets the name.</summary>
    Private Sub NewSimulation(farmName As String)
        ' "No" to the save question throws away the current simulation's changes.
        Answering("No", Nothing, AddressOf mdi.NewToolStripMenuItem.PerformClick)
        farm.txtSetnFarmName.Text = farmName
    End Sub

    Private Function FileFarmName(simulation As String) As String
        ' Reads the FarmName attribute straight from the file; when there is no match,
        ' Groups(1).Value is "".
        Return Text.RegularExpressions.Regex.Match(File.ReadAllText(simulation), "FarmName=""([^""]*)""").Groups(1).Value
    End Function

    <Fact>
    Public Sub DropOpensTheFileAndShowsItsFarm()
        Dim dropped As String = Path.Combine(folder, "Dropped.RALRANIX")
        ' Copies the template with the farm renamed, so the shown farm name proves which file was
        ' opened.
        File.WriteAllText(dropped, File.ReadAllText(CommonHelper.path_File_TemplateFile).Replace("FarmName=""Farm""", "FarmName=""Dropped Farm"""))
        NewSimulation("Before drop")

        ' One file in FileDrop data, passed to the window's private drop handler; "No" discards
        ' the simulation made just before.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {dropped}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Answering("No", Nothing, Sub() GetType(RALRANIX.frmMDI).GetMethod("frmMDI_DragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(mdi, {mdi, drop}))

        Assert.Equal(dropped, CommonHelper.CurrentSimulationFile)
        Assert.Equal("Dropped Farm", farm.txtSetnFarmName.Text)
        Assert.EndsWith(dropped, mdi.Text)
    End Sub

    <Fact>
    Public Sub SaveWritesTheInputsEditToTheCurrentFile()
        Dim saved As String = Path.Combine(folder, "Saved.RALRANIX")
        NewSimulation("First name")
        ' Save As gives the simulation its file; the later Save then writes there with no dialog,
        ' which the Nothing path would have cancelled.
        Answering("Yes", saved, AddressOf mdi.SaveAsToolStripMenuItem.PerformClick)
        farm.txtSetnFarmName.Text = "Second name"
        Assert.True(mdi.UnsavedChangesExist())

        Answering("Yes", Nothing, AddressOf mdi.SaveToolStripMenuItem.PerformClick)

        Assert.Equal("Second name", FileFarmName(saved))
        Assert.False(mdi.UnsavedChangesExist())
    End Sub

    <Fact>
    Public Sub SaveAsNamesTheNewSimulationWhichOpenReopens()
        Dim saved As String = Path.Combine(folder, "Green Valley.RALRANIX")
        NewSimulation("Green Valley")
        ' The untitled file's path, which must be gone once Save As has written the named file.
        Dim untitled As String = CommonHelper.CurrentSimulationFile

        Answering("Yes", saved, AddressOf mdi.SaveAsToolStripMenuItem.PerformClick)
        Assert.Equal(saved, CommonHelper.CurrentSimulationFile)
        Assert.False(File.Exists(untitled))
        Assert.Equal("Green Valley", FileFarmName(saved))
        ' Cancel to a save question would keep the file: saved, it asks none.
        Answering("Cancel", Nothing, AddressOf mdi.NewToolStripMenuItem.PerformClick)
        Assert.NotEqual(saved, CommonHelper.CurrentSimulationFile)
        ' "No" is the reply to any question about the new simulation, and the path goes into the
        ' Open dialog.
        Answering("No", saved, AddressOf mdi.OpenToolStripMenuItem.PerformClick)

        Assert.Equal(saved, CommonHelper.CurrentSimulationFile)
        Assert.Equal("Green Valley", farm.txtSetnFarmName.Text)
        ' The map's root node shows the file's name.
        Assert.Equal("Green Valley.RALRANIX", RALRANIX.My.MyProject.Forms.frmMap.TreeView1.Nodes(0).Text)
    End Sub

    <Fact>
    Public Sub RecentFilesListsTheLatestFirstAndOpensTheChosenOne()
        Dim first As String = Path.Combine(folder, "First.RALRANIX")
        Dim second As String = Path.Combine(folder, "Second.RALRANIX")
        NewSimulation("First farm")
        Answering("Yes", first, AddressOf mdi.SaveAsToolStripMenuItem.PerformClick)
        NewSimulation("Second farm")
        Answering("Yes", second, AddressOf mdi.SaveAsToolStripMenuItem.PerformClick)

        ' Clicking Recent files fills its drop-down, with the newest file first.
        mdi.RecentFilesToolStripMenuItem.PerformClick()
        Dim entries = mdi.RecentFilesToolStripMenuItem.DropDownItems
        Assert.Equal({"Second.RALRANIX", "First.RALRANIX"}, entries.Cast(Of ToolStripItem).Take(2).Select(Function(i) i.Text))
        Answering("Cancel", Nothing, AddressOf entries(1).PerformClick)

        Assert.Equal(first, CommonHelper.CurrentSimulationFile)
        Assert.Equal("First farm", farm.txtSetnFarmName.Text)
    End Sub

    <Fact>
    Public Sub AutosaveTickSavesTheNamedSimulation()
        Dim saved As String = Path.Combine(folder, "Autosaved.RALRANIX")
        NewSimulation("Before autosave")
        Answering("Yes", saved, AddressOf mdi.SaveAsToolStripMenuItem.PerformClick)
        farm.txtSetnFarmName.Text = "After autosave"
        ' The autosave timer is read by reflection as a non-public property; its interval is kept
        ' so Finally can put it back.
        Dim timer As Timer = CType(GetType(RALRANIX.frmMDI).GetProperty("timerAutoSave", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(mdi), Timer)
        Dim interval As Integer = timer.Interval

        Try
            ' The menu item turns autosave on; with the interval cut to 100 ms, the 600 ms pump
            ' lets it fire several times.
            mdi.AutosaveToolStripMenuItem.PerformClick()
            Assert.True(timer.Enabled)
            timer.Interval = 100
            program.Pump(600)
        Finally
            ' Unchecking the item is expected to stop the timer, as checked after the Finally.
            mdi.AutosaveToolStripMenuItem.Checked = False
            timer.Interval = interval
        End Try

        Assert.Equal("After autosave", FileFarmName(saved))
        Assert.False(timer.Enabled)
    End Sub

    ''' <summary>
    ''' New asks about unsaved changes: Cancel, and Yes with the Save dialog cancelled, keep the
    ''' simulation and its file; Yes on a named one saves it first.
    ''' </summary>
    <Fact>
    Public Sub NewAsksToSaveChangesAndKeepsTheSimulationUnlessItCanGo()
        NewSimulation("Kept farm")
        Dim untitled As String = CommonHelper.CurrentSimulationFile

        ' Cancel keeps the simulation, and Yes with the Save dialog cancelled keeps it too, so the
        ' untitled file is still current and on disk.
        Answering("Cancel", Nothing, AddressOf mdi.NewToolStripMenuItem.PerformClick)
        Answering("Yes", Nothing, AddressOf mdi.NewToolStripMenuItem.PerformClick)
        Assert.Equal(untitled, CommonHelper.CurrentSimulationFile)
        Assert.True(File.Exists(untitled))
        Assert.Equal("Kept farm", farm.txtSetnFarmName.Text)

        Dim named As String = Path.Combine(folder, "Named.RALRANIX")
        Answering("Yes", named, AddressOf mdi.SaveAsToolStripMenuItem.PerformClick)
        farm.txtSetnFarmName.Text = "Changed farm"
        ' Yes on a named simulation saves to its own file without a dialog, then opens a new
        ' simulation.
        Answering("Yes", Nothing, AddressOf mdi.NewToolStripMenuItem.PerformClick)
        Assert.Equal("Changed farm", FileFarmName(named))
        Assert.NotEqual(named, CommonHelper.CurrentSimulationFile)
    End Sub

    <Fact>
    Public Sub MapToggleMinimizesTheWindowAndRestoresItsSize()
        Dim map As Form = RALRANIX.My.MyProject.Forms.frmMap
        ' The size is kept to check that the second toggle restores both the Normal state and the
        ' same size.
        Dim size As Drawing.Size = map.Size

        mdi.MapGASToolStripMenuItem.PerformClick()
        program.Pump(200)
        Assert.Equal(FormWindowState.Minimized, map.WindowState)
        Assert.False(mdi.MapGASToolStripMenuItem.Checked)
        mdi.MapGASToolStripMenuItem.PerformClick()
        program.Pump(200)

        Assert.Equal(FormWindowState.Normal, map.WindowState)
        Assert.Equal(size, map.Size)
        Assert.True(mdi.MapGASToolStripMenuItem.Checked)
    End Sub

End Class
