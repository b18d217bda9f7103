' Finds R engines and R scripts, runs a chosen script through R on the saved simulation, and
' manages the R library folders handed to that run. Loading shows the form and then calls
' C1Button5_Click, which fills C1ComboBox3 with script paths and C1ComboBox2 with engine paths
' from semicolon-separated strings that RNSforR returns; if either list stays empty,
' OpenFileDialog1 asks for a file. C1Button3_Click builds the arguments, starts the run and keeps
' the process in LaunchedProcess, which C1Button2_Click and FormClosing can kill. Whether Run is
' enabled depends on the script path, CheckBox2 and whether LaunchedProcess is still running.
Imports RALRANIX.ClassDefinitions

Partial Public Class frmR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so every frmR instance sees it; while True, C1Button5_Click skips its empty-list
    ''' message, which keeps that message from appearing during the rescan that Load triggers.
    ''' </summary>
    Public Shared blnLoadingRNSforRForm As Boolean

    Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
    ''' <summary>
    ''' The load handler, C1Button7 and C1Button9 all reuse this one dialog, so each of them sets
    ''' FileName, Filter and folder again before showing it.
    ''' </summary>
    Private WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    Private Sub frmR_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Cleared at the end of Load; the call at C1Button5_Click below runs while it is True.
        blnLoadingRNSforRForm = True

        Dim FormXscale As Single = 1
        Dim FormYscale As Single = 1

        Me.SetLocation(FormXscale, FormYscale)
        ' With both scales fixed at 1, the list is 96 pixels high.
        ListBox1.Height = 96 * FormXscale

        Me.Cursor = Cursors.WaitCursor

        C1DockingTab1.SelectedIndex = 0


        ' The form is shown before the scans so Label5's progress text can be seen while they run.
        Me.Show()
        C1Button5_Click(sender, e)

        ProgramFilesDirectory = RNSforR.GetProgramFilesX64Directory()
        If C1ComboBox2.Items.Count = 0 Then
            MessageBox.Show("No R engine was found. Please Select the location Of RScript.EXE.", "RALRANIX For R", MessageBoxButtons.OK, MessageBoxIcon.Error)
            With OpenFileDialog1
                .FileName = "RScript.EXE"
                .InitialDirectory = ProgramFilesDirectory
                .Filter = "EXE Files (*.EXE)|*.EXE"
                .CheckPathExists = True
                ' Cancel ends Load here, so the script check and the centering that follow are
                ' skipped.
                If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                ElseIf System.IO.File.Exists(.FileName) And System.IO.Path.GetFileNameWithoutExtension(.FileName).ToLower = "rscript" Then
                    C1ComboBox2.Items.Add(.FileName)
                    C1ComboBox2.Text = CStr(C1ComboBox2.Items(0))
                End If
            End With
        Else
            ' When engines were found, the last one listed becomes the default.
            C1ComboBox2.Text = CStr(C1ComboBox2.Items(C1ComboBox2.Items.Count - 1))
        End If

        If C1ComboBox3.Items.Count = 0 Then
            MessageBox.Show("No R scripts was found. Please Select the location Of *.ZZZ Or *.ZZX files.", "RALRANIX For R", MessageBoxButtons.OK, MessageBoxIcon.Error)
            With OpenFileDialog1
                .FileName = "*.ZZX"
                .InitialDirectory = MyDocuments
                .Filter = "RALRANIX For R Files (*.ZZZ Or *.ZZX)|*.ZZZ;*.ZZX"
                .CheckPathExists = True
                If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                ElseIf System.IO.File.Exists(.FileName) Then
                    C1ComboBox3.Items.Add(.FileName)
                    C1ComboBox3.Text = CStr(C1ComboBox3.Items(0))
                End If
            End With
        Else
            ' Walks from the end so the last .ZZX path in the list is the one picked; .ZZZ entries
            ' are passed over.
            For i As Integer = C1ComboBox3.Items.Count - 1 To 0 Step -1
                If System.IO.Path.GetExtension(CStr(C1ComboBox3.Items(i))).ToLower = ".zzx" Then
                    C1ComboBox3.SelectedText = CStr(C1ComboBox3.Items(i))
                    Exit For
                End If
            Next
        End If

        Me.CenterToParent()
        blnLoadingRNSforRForm = False
    End Sub

    Private Sub c1Button8_Click(sender As Object, e As EventArgs) Handles C1Button8.Click
        If C1ComboBox2.Text <> "" Then
            ' RGui is looked for in the same folder as the chosen RScript, e.g.
            ' C:\R\bin\Rscript.exe gives C:\R\bin\Rgui.EXE.
            Dim RGuiLocation As String = System.IO.Path.GetDirectoryName(C1ComboBox2.Text) & "\Rgui.EXE"

            If System.IO.File.Exists(RGuiLocation) Then
                Dim startInfo As New ProcessStartInfo()
                Dim process As New Process()
                startInfo.FileName = RGuiLocation
                startInfo.WindowStyle = ProcessWindowStyle.Normal
                startInfo.UseShellExecute = True
                startInfo.CreateNoWindow = False
                process.StartInfo = startInfo
                process.Start()
            End If
        End If
    End Sub

    Private Sub C1Button5_Click(sender As Object, e As EventArgs) Handles C1Button5.Click
        Me.Cursor = Cursors.WaitCursor

        getGrAnSt()

        ' During Load the flag is True, so an empty stage list is reported only on a later manual
        ' rescan.
        If Me.C1ComboBox1.Items.Count = 0 And Not blnLoadingRNSforRForm Then
            Me.Cursor = Cursors.Default
            MessageBox.Show("Current simulation has no Group/Animal/Stage information", "RALRANIX for R", MessageBoxButtons.OK)
        End If

        '#######################
        '# LOAD R SCRIPT paths #
        '#######################
        Dim strText, result() As String
        Dim index As Long

        strText = String.Empty
        ' Cleared first so repeated rescans do not add the same paths twice.
        C1ComboBox3.Items.Clear()

        With Label5
            .ForeColor = Color.Red
            .Visible = True
            .Text = "Locating R scripts (*.ZZZ) in your personal folder"
            .Refresh()
        End With
        ' Lets pending window messages run before the folder scan holds the UI thread.
        Application.DoEvents()

        strText = RNSforR.getZZZfiles(CommonHelper.path_Dir_RNSforRScripts)

        If strText <> String.Empty Then
            ' Several parts are taken as paths: blank parts are skipped and nothing is checked, so
            ' "a.zzz;b.zzz;" adds two items. A single part is added only if that file exists;
            ' otherwise the text is shown as an error.
            result = strText.Split(";")
            If result.Count > 1 Then
                For index = 0 To result.Count - 1 Step 1
                    If result(index).Trim <> "" Then Me.C1ComboBox3.Items.Add(result(index))
                Next
            Else
                If IO.File.Exists(result(0)) Then
                    Me.C1ComboBox3.Items.Add(result(0))
                Else
                    MessageBox.Show(result(0), "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        With Label5
            .ForeColor = Color.Red
            .Visible = True
            .Text = "Locating R scripts (*.ZZX) in your personal folder"
            .Refresh()
        End With

        strText = RNSforR.getZZXfiles(CommonHelper.path_Dir_RNSforRScripts)

        If strText <> String.Empty Then
            ' Same parsing as for the .ZZZ list: the .ZZX paths are added after the .ZZZ ones in
            ' the same combo.
            result = strText.Split(";"c)
            If result.Count > 1 Then
                For index = 0 To result.Count - 1 Step 1
                    If result(index).Trim <> "" Then Me.C1ComboBox3.Items.Add(result(index))
                Next
            Else
                If IO.File.Exists(result(0)) Then
                    Me.C1ComboBox3.Items.Add(result(0))
                Else
                    MessageBox.Show(result(0), "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        '########################
        '# LOAD existing RENGINE #
        '########################

        C1ComboBox2.Items.Clear()
        ' Stays disabled unless at least one engine is listed, because the RGui button needs an
        ' engine folder.
        Me.C1Button8.Enabled = False

        With Label5
            .ForeColor = Color.Red
            .Visible = True
            .Text = "Locating existing R engines in your computer"
            .Refresh()
        End With
        Application.DoEvents()

        ' Same single-part rule: one returned part that is not an existing file is taken as an
        ' error text.
        strText = RNSforR.getREngines()

        If strText <> String.Empty Then
            result = strText.Split(";")
            If result.Count > 1 Then
                For index = 0 To result.Count - 1 Step 1
                    If result(index).Trim <> "" Then Me.C1ComboBox2.Items.Add(result(index))
                Next
            Else
                If System.IO.File.Exists(result(0)) Then
                    Me.C1ComboBox2.Items.Add(result(0))
                Else
                    MessageBox.Show(result(0), "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        Label5.Visible = False
        If C1ComboBox2.Items.Count > 0 Then
            C1Button8.Enabled = True
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A run still going ends with the window, without a report.
    ''' </summary>
    Private Sub frmR_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The handler is removed before Kill so the Exited event that Kill brings on does not call
        ' ProcessExited for a form that is closing.
        If LaunchedProcess IsNot Nothing AndAlso Not LaunchedProcess.HasExited Then
            RemoveHandler LaunchedProcess.Exited, AddressOf ProcessExited
            LaunchedProcess.Kill()
        End If
    End Sub

    ''' <summary>
    ''' Runs the script in R on the saved simulation for the chosen stage. Its arguments after the
    ''' stage's (GAS) are the checked options; the listed library folders go to R as R_LIBS.
    ''' ProcessExited opens the result when R ends.
    ''' </summary>
    Private Sub C1Button3_Click(sender As Object, e As EventArgs) Handles C1Button3.Click
        Dim objProcess As New Process
        Dim msg As String = String.Empty
        Dim strArguments As String

        ' SelectedIndex is -1 when the list is empty or nothing is chosen, and GAS is indexed with
        ' it below.
        If C1ComboBox1.SelectedIndex < 0 Then
            MessageBox.Show("Current simulation has no Group/Animal/Stage information", "RALRANIX for R", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' R reads the simulation from its file, so the options just set must be saved first.
        If frmMDI.UnsavedChangesExist() AndAlso Not frmMDI.Save() Then Exit Sub
        TextBox1.Text = CommonHelper.CompactPath(CommonHelper.CurrentSimulationFile, 0, TextBox1)

        ' Each checked box appends a space, a slash and its word; e.g. with only CheckBox3 and
        ' CheckBox12 checked, " /verbose" and " /graphs" follow the stage's text.
        strArguments = GAS(C1ComboBox1.SelectedIndex)
        For Each objOption As KeyValuePair(Of CheckBox, String) In New Dictionary(Of CheckBox, String) From {
                {CheckBox23, "stop"}, {CheckBox3, "verbose"}, {CheckBox4, "debug"}, {CheckBox6, "install"}, {CheckBox7, "update"},
                {CheckBox8, "inputs"}, {CheckBox9, "feeds"}, {CheckBox10, "ration"}, {CheckBox11, "requirements"},
                {CheckBox12, "graphs"}, {CheckBox13, "rdata"}}
            If objOption.Key.Checked Then strArguments &= " /" & objOption.Value
        Next
        If CheckBox5.Checked And ListBox1.Items.Count > 0 Then
            ' Folders are joined with the platform path separator, e.g. C:\a and C:\b give
            ' "C:\a;C:\b" on Windows, so R searches them in list order.
            objProcess.StartInfo.EnvironmentVariables("R_LIBS") = String.Join(IO.Path.PathSeparator, ListBox1.Items.Cast(Of String))
        End If

        ' C1Button2 sets this before killing a run; resetting it keeps a stop of an earlier run
        ' from carrying over to this one.
        UserRequestedStop = False
        ' Without EnableRaisingEvents the Exited event never fires. SynchronizingObject makes
        ' ProcessExited run on the form's thread, where it can touch controls.
        objProcess.EnableRaisingEvents = True
        objProcess.SynchronizingObject = Me
        AddHandler objProcess.Exited, AddressOf ProcessExited

        ' "?" replaces the engine or script path when CheckBox1 or CheckBox2 is checked. msg comes
        ' back holding the result file name on success or the error text on failure.
        If RNSforR.runRNSforR(CommonHelper.CurrentSimulationFile, If(CheckBox1.Checked, "?", C1ComboBox2.Text),
                              If(CheckBox2.Checked, "?", C1ComboBox3.Text), FarmSolutionLevel(), msg, strArguments, objProcess) Then
            LaunchedProcess = objProcess
            strResultFileName = msg
            ' Run stays off while R runs; C1ComboBox3_TextChanged applies the same rule whenever
            ' the script text or CheckBox2 changes.
            C1Button3.Enabled = False
            With Label5
                .Text = "R is running " & IO.Path.GetFileName(objProcess.StartInfo.FileName) & " on " & C1ComboBox1.Text
                .Visible = True
            End With
        Else
            MessageBox.Show(msg, "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' The farm's solution level, which the run and the report header name.
    ''' </summary>
    Private Function FarmSolutionLevel() As String
        Return CStr((New RALRANIXGlobal).Farm.SolutionLevel)
    End Function

    Private Sub C1Button2_Click(sender As Object, e As EventArgs) Handles C1Button2.Click
        ' The flag is set before Kill so that ProcessExited, raised by the kill, can tell a user
        ' stop from a normal end.
        If LaunchedProcess IsNot Nothing AndAlso Not LaunchedProcess.HasExited Then
            UserRequestedStop = True
            LaunchedProcess.Kill()
        End If
    End Sub

    ''' <summary>
    ''' Opens an R workspace (.RData) of the simulation's folder in RGui.
    ''' </summary>
    Private Sub C1Button7_Click(sender As Object, e As EventArgs) Handles C1Button7.Click
        With OpenFileDialog1
            .Filter = "R data (*.RData)|*.RData"
            ' Cleared because the shared dialog may still hold "RScript.EXE", "*.ZZX" or an
            ' earlier pick.
            .FileName = ""
            .CheckFileExists = True
            .InitialDirectory = IO.Path.GetDirectoryName(CommonHelper.CurrentSimulationFile)
            ' AndAlso calls OpenRData only after OK; its False result is reported as RGui.EXE
            ' missing beside the engine.
            If .ShowDialog() = DialogResult.OK AndAlso Not OpenRData(.FileName) Then
                MessageBox.Show("RGui.EXE was not found beside the R engine " & C1ComboBox2.Text, "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the last run's result, or a result file picked as C1Button4 does.
    ''' </summary>
    Private Sub C1Button6_Click(sender As Object, e As EventArgs) Handles C1Button6.Click
        ' Before any run strResultFileName names no existing file, so the picker of C1Button4 is
        ' used instead.
        If IO.File.Exists(strResultFileName) Then
            OpenRNSforRResult(strResultFileName, FarmSolutionLevel())
        Else
            C1Button4_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four drop targets and accepts only file drops; each DragDrop handler
    ''' then uses just the first dropped file.
    ''' </summary>
    Private Sub FileDragEnter(sender As Object, e As DragEventArgs) Handles C1Button6.DragEnter, C1ComboBox2.DragEnter, C1ComboBox3.DragEnter, TextBox2.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub C1Button6_DragDrop(sender As Object, e As DragEventArgs) Handles C1Button6.DragDrop
        OpenRNSforRResult(CType(e.Data.GetData(DataFormats.FileDrop), String())(0))
    End Sub

    Private Sub C1ComboBox2_DragDrop(sender As Object, e As DragEventArgs) Handles C1ComboBox2.DragDrop
        Dim strFile As String = CType(e.Data.GetData(DataFormats.FileDrop), String())(0)

        ' The name is compared without extension and in lower case, so "Rscript.exe" or
        ' "RSCRIPT.EXE" is accepted; a valid engine also enables the RGui button.
        If IO.File.Exists(strFile) And IO.Path.GetFileNameWithoutExtension(strFile).ToLower = "rscript" Then
            C1ComboBox2.Items.Add(strFile)
            C1ComboBox2.Text = strFile
            C1Button8.Enabled = True
        End If
    End Sub

    Private Sub C1ComboBox3_DragDrop(sender As Object, e As DragEventArgs) Handles C1ComboBox3.DragDrop
        Dim strFile As String = CType(e.Data.GetData(DataFormats.FileDrop), String())(0)

        ' Extensions are lowered before comparing, so ".ZZX" and ".zzx" both pass.
        If IO.File.Exists(strFile) And (IO.Path.GetExtension(strFile).ToLower = ".zzz" Or IO.Path.GetExtension(strFile).ToLower = ".zzx") Then
            C1ComboBox3.Items.Add(strFile)
            C1ComboBox3.Text = strFile
        End If
    End Sub

    ''' <summary>
    ''' Run needs an existing script, unless CheckBox2 leaves the choice to runRNSforR, and no run
    ''' going.
    ''' </summary>
    Private Sub C1ComboBox3_TextChanged(sender As Object, e As EventArgs) Handles C1ComboBox3.TextChanged, CheckBox2.CheckedChanged
        ' Checking CheckBox2 disables the combo and its browse button; Run is then enabled
        ' whenever no run is going, whatever the path text.
        C1ComboBox3.Enabled = Not CheckBox2.Checked
        C1Button9.Enabled = Not CheckBox2.Checked
        C1Button3.Enabled = (CheckBox2.Checked Or IO.File.Exists(C1ComboBox3.Text)) And
                            (LaunchedProcess Is Nothing OrElse LaunchedProcess.HasExited)
    End Sub

    Private Sub C1Button9_Click(sender As Object, e As EventArgs) Handles C1Button9.Click
        With OpenFileDialog1
            .FileName = ""
            .InitialDirectory = CommonHelper.path_Dir_RNSforRScripts
            .Filter = "RALRANIX For R Files (*.ZZZ Or *.ZZX)|*.ZZZ;*.ZZX"
            .CheckFileExists = True
            If .ShowDialog() = DialogResult.OK Then
                C1ComboBox3.Items.Add(.FileName)
                C1ComboBox3.Text = .FileName
            End If
        End With
    End Sub

    '###################################################
    '# R library folders, searched in the listed order #
    '###################################################

    Private Sub TextBox2_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox2.DragDrop
        ' Dropping only fills the text box; C1Button11 is what adds it to the list.
        TextBox2.Text = CType(e.Data.GetData(DataFormats.FileDrop), String())(0)
    End Sub

    Private Sub C1Button10_Click(sender As Object, e As EventArgs) Handles C1Button10.Click
        Using objFolderDialog As New FolderBrowserDialog
            ' The folder dialog opens at whatever path the text box holds.
            objFolderDialog.SelectedPath = TextBox2.Text
            If objFolderDialog.ShowDialog() = DialogResult.OK Then TextBox2.Text = objFolderDialog.SelectedPath
        End Using
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex >= 0 Then TextBox2.Text = CStr(ListBox1.SelectedItem)
    End Sub

    Private Sub C1Button11_Click(sender As Object, e As EventArgs) Handles C1Button11.Click
        ' Only an existing folder whose exact text is not already listed is added, so the list
        ' holds no duplicate entries.
        If IO.Directory.Exists(TextBox2.Text) And Not ListBox1.Items.Contains(TextBox2.Text) Then ListBox1.Items.Add(TextBox2.Text)
    End Sub

    Private Sub C1Button12_Click(sender As Object, e As EventArgs) Handles C1Button12.Click
        If ListBox1.SelectedIndex >= 0 Then ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
    End Sub

    ''' <summary>
    ''' C1Button13 moves the selected folder up, C1Button14 down.
    ''' </summary>
    Private Sub C1Button13_Click(sender As Object, e As EventArgs) Handles C1Button13.Click, C1Button14.Click
        Dim intIndex As Integer = ListBox1.SelectedIndex
        ' Up subtracts one and Down adds one; e.g. with index 2 selected, Up gives 1 and Down
        ' gives 3.
        Dim intNewIndex As Integer = intIndex + If(sender Is C1Button13, -1, 1)

        ' This stops the top item moving up (-1), the bottom item moving down (Count) and any move
        ' with no selection.
        If intIndex < 0 Or intNewIndex < 0 Or intNewIndex >= ListBox1.Items.Count Then Exit Sub
        ' The item is kept before RemoveAt, because removing it also clears the selection.
        Dim objItem As Object = ListBox1.SelectedItem
        ListBox1.Items.RemoveAt(intIndex)
        ListBox1.Items.Insert(intNewIndex, objItem)
        ' Selecting the moved item again lets repeated clicks keep moving the same folder.
        ListBox1.SelectedIndex = intNewIndex
    End Sub

End Class
