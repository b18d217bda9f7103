Imports RALRANIX.ClassDefinitions
Imports System.IO
Imports System.Diagnostics
Imports Microsoft.Win32
Partial Public Class frmMDI
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ChangeMessage(lblProgress As Label, value As String)
    Private Delegate Sub ChangeProgress(progress As ProgressBar, value As Integer)

    Private Sub frmMDI_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        OpenSimulationFile(e.Data.GetData(DataFormats.FileDrop))
    End Sub

    ''' <summary>
    ''' Opens the first of the given files as the current simulation: the sequence of a file drop,
    ''' which a recent-file entry also uses.
    ''' </summary>
    Private Sub OpenSimulationFile(ByVal filePaths As String())

        ' An empty array opens nothing. Only filePaths(0) is used, so in a multi-file drop every
        ' path after the first is ignored.
        If filePaths.Count > 0 Then

            ' Dropping or picking the file that is already loaded stops here. Otherwise the steps
            ' below would clear its data and reload it from disk.
            If CommonHelper.CurrentSimulationFile = filePaths(0) Then

                MessageBox.Show("The file '" & filePaths(0) & "' is currently open.", "Open RALRANIX file",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)

                Exit Sub
            End If


            ' The user is asked about the old simulation before anything is replaced. On Yes the
            ' old file is saved, on No it is dropped, and on Cancel nothing changes.
            If UnsavedChangesExist() Then

                Dim quest As String = CommonHelper.languageResourceManager.GetString("INFO_SAVE_CHANGES_TO")

                If quest Is Nothing Then quest = "Save changes to"

                Select Case MessageBox.Show(quest & " " & CommonHelper.CurrentSimulationFile & "?", CommonHelper.ApplicationTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case vbYes
                        ' A cancelled Save dialog leaves the current simulation open, as Cancel does.
                        If Not Save() Then Exit Sub
                    Case vbCancel
                        Exit Sub
                    Case vbNo
                        ' On No, a simulation still flagged FirstSave has its current file removed
                        ' rather than kept.
                        If CommonHelper.FirstSave = True Then
                            CommonHelper.RemoveFile(CommonHelper.CurrentSimulationFile)
                        End If
                End Select
            End If

            ' This also runs when there were no unsaved changes and the prompt was skipped. It has
            ' to come before CurrentSimulationFile is reassigned, because RemoveFile is given the
            ' old path.
            If CommonHelper.FirstSave = True Then CommonHelper.RemoveFile(CommonHelper.CurrentSimulationFile)

            CommonHelper.CurrentSimulationFile = filePaths(0)
            CommonHelper.FirstSave = False

            ' Global data is cleared before DeSerializeUserData so that values from the old
            ' simulation are not mixed into the new one.
            RALRANIXGlobal.ClearData()

            ' The flag is reset first so that only this load's deserialization can set it to True
            ' for the check that follows.
            CommonHelper.RALRANIXPreviousVersion = False
            DeSerializeUserData()

            If CommonHelper.RALRANIXPreviousVersion = True Then

                Dim quest As String = CommonHelper.languageResourceManager.GetString("PREVIOUS_VERSION_DETECTED")

                If quest Is Nothing Then quest = "The current simulation file was updated to the latest version of RALRANIX. The original simulation was saved as .BAK file"

                MessageBox.Show(quest, CommonHelper.ApplicationTitle, MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)

            End If

            ' The settings are read from the opened file itself, not from the current user
            ' settings. As in LoadUserSettings, a DecimalPrecision outside NumericUpDown1's
            ' Minimum to Maximum range makes the setter on the next lines throw.
            Dim userSettings As RALRANIXSettings = CommonHelper.DeSerializeSettingsData(filePaths(0))

            frmFeeds.LoadUserFeedBank(True, -1L)
            frmFeeds.NumericUpDown1.Value = userSettings.UserSettings.DecimalPrecision
            frmFeeds.CheckBox5.Checked = userSettings.UserSettings.ShowMixIngredients
            frmRation.SetOptions()
            frmMap.RefreshMap()
            frmFeeds.LoadMixesList()

            Dim TmprnsString As String
            Dim RalranixFileIndex As Integer

            ' This takes the name after the last separator. For example, with "C:\sims\herd" the
            ' last '\' is at index 7, so Substring(8) gives "herd". A path with no separator gives
            ' -1 + 1 = 0, which keeps the whole string.
            RalranixFileIndex = CommonHelper.CurrentSimulationFile.LastIndexOf(Path.DirectorySeparatorChar) + 1
            TmprnsString = CommonHelper.CurrentSimulationFile.Substring(RalranixFileIndex)

            ' The list is updated before the menu is rebuilt from it, so the new file appears at
            ' the head of File > Recent Files.
            addToRecentFilesList(TmprnsString, CommonHelper.CurrentSimulationFile)
            refreshRecentFilesList()
            SetApplicationTitle(True)

            If frmR.Visible = True Then
                frmR.C1Button5.PerformClick()

            End If

            ' The properties window is shown with its timer already running, and Timer1_Tick stops
            ' the timer and closes the window after one tick. It is moved after Show, once its
            ' size is final, to the bottom-right corner of the working area. Setting the variable
            ' to Nothing only drops this local reference; the window stays open until the timer
            ' closes it.
            Dim frmfileProp As New frmFileProperties()
            frmfileProp.Timer1.Enabled = True
            frmfileProp.Timer1.Start()
            frmfileProp.Show()
            frmfileProp.TopMost = True
            frmfileProp.Location = New Point(SystemInformation.WorkingArea.Right - frmfileProp.Width,
                                                SystemInformation.WorkingArea.Bottom - frmfileProp.Height)
            frmfileProp = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Only file lists get the Copy effect. With None, a drop is refused, so frmMDI_DragDrop is
    ''' reached only with FileDrop data.
    ''' </summary>
    Private Sub frmMDI_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            e.Effect = DragDropEffects.Copy

        Else

            e.Effect = DragDropEffects.None

        End If

    End Sub

    ''' <summary>
    ''' The menu item toggles the CPU window. A visible minimized window is restored, a visible
    ''' normal window is closed, and a hidden one is shown. Closing disposes the default instance,
    ''' and the next access to My.Forms.frmCPU creates a new one.
    ''' </summary>
    Private Sub CPUUsageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CPUUsageToolStripMenuItem.Click
        Dim formCPU As frmCPU = My.Forms.frmCPU
        If formCPU.Visible = True Then
            If formCPU.WindowState = FormWindowState.Minimized Then
                formCPU.WindowState = FormWindowState.Normal
            Else
                formCPU.Close()
            End If
        Else
            Try
                If formCPU.WindowState = FormWindowState.Minimized Then
                    formCPU.WindowState = FormWindowState.Normal
                End If

                formCPU.Show()
                ' Location is set after Show so the form's final Height is used. This puts the
                ' window 10 pixels from the left, with its bottom on the bottom of the working
                ' area.
                formCPU.Location = New Point(10, SystemInformation.WorkingArea.Bottom - formCPU.Height)
                formCPU.TopMost = True
            Catch ex As System.Exception
                MessageBox.Show(ex.Message, "Critical Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        formCPU = Nothing
    End Sub

    ''' <summary>
    ''' The current toolbar visibility is inverted and stored in the setting. setToolbarStatus then
    ''' applies the stored setting to both the toolbar and its menu check.
    ''' </summary>
    Private Sub ToolbarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolbarToolStripMenuItem.Click
        Dim userSettings As New RALRANIXSettings

        userSettings.UserSettings.showToolbar = Not Me.C1ToolBar1.Visible

        setToolbarStatus()
    End Sub

    Private Sub frmMDI_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        InstallMCADBEE()
    End Sub

    ''' <summary>
    ''' This scans the subkey names under HKLM\Software\Classes and returns True at the first name
    ''' that contains the 12.0, 14.0, 15.0 or 16.0 ACE OLEDB identifier. InstallMCADBEE uses it to
    ''' end its wait as soon as the engine registers.
    ''' </summary>
    Function CheckMCADBE() As Boolean

        Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Classes")

        If Not regKey Is Nothing Then
            Dim registrySubkeys As String() = regKey.GetSubKeyNames

            For Each stringvalue As String In registrySubkeys
                If stringvalue.Contains("Microsoft.ACE.OLEDB") Then
                    If stringvalue.Contains("Microsoft.ACE.OLEDB.12.0") Then
                        Return True
                    End If
                    If stringvalue.Contains("Microsoft.ACE.OLEDB.14.0") Then
                        Return True
                    End If
                    If stringvalue.Contains("Microsoft.ACE.OLEDB.15.0") Then
                        Return True
                    End If
                    If stringvalue.Contains("Microsoft.ACE.OLEDB.16.0") Then
                        Return True
                    End If
                End If
            Next

        End If

        Return False

    End Function

    ''' <summary>
    ''' This does work only when no provider string is set yet. It offers to download and silently
    ''' install the database engine, then scans the registry to pick a provider. It returns False
    ''' only when no provider was found and the 12.0 default had to be assumed.
    ''' </summary>
    Function InstallMCADBEE() As Boolean

        If CommonHelper.Conn_Provider = String.Empty Then

            ' objModal is closed through Invoke, which runs Close on the thread that owns it,
            ' before the question box is shown.
            If objModal.Visible = True Then
                objModal.Invoke(New MethodInvoker(AddressOf objModal.Close))
            End If

            If MessageBox.Show("A compatible Microsoft Access Database Engine was not found in your computer. Do you want to download and install it?", _
                "Microsoft Access Database Engine", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

                Dim aUpdate As New WebUpdate.clsWebUpdate
                Dim bOK As Boolean = False

                ' An installer file already on the Desktop under this name skips the download and
                ' counts as success.
                If Not System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Desktop & "\2016AccessDatabaseEngine_0-0-0-0.exe") Then
                    ' The file is downloaded and kept but not installed by clsWebUpdate (installit
                    ' is False). This method runs it below, and bOK takes
                    ' DownloadUpdate_Progress's result.
                    With aUpdate
                        .url = My.Settings.VendorDownloadsURL & "support/"
                        .setupfilename = "2016AccessDatabaseEngine.exe"
                        .appdescription = "2016 Microsoft Access Database Engine (32 bits)"
                        .downloadit = True
                        .savedownloadedfile = True
                        .installit = False
                        bOK = .DownloadUpdate_Progress()
                    End With
                Else
                    bOK = True
                End If

                ' blnError decides whether the user sees clsWebUpdate's own error text or a
                ' general failure message.
                If bOK = False Then 'No download or download cancelled

                    If aUpdate.blnError Then
                        MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & aUpdate.strErrorMsg, _
                        "Microsoft Access Database Engine", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        'Maybe the user decided to cancel...

                        MessageBox.Show("The download and installation failed", _
                         "Microsoft Access Database Engine", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End If

                Else

                    ' When the download was skipped, downloadedfile may be empty, and File.Exists
                    ' then returns False. In that case the Desktop copy is what lets installation
                    ' proceed.
                    If System.IO.File.Exists(aUpdate.downloadedfile) Or System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Desktop & "\2016AccessDatabaseEngine_0-0-0-0.exe") Then

                        'Start the installation
                        Try

                            Dim newFile As String
                            Dim batchFile As String
                            newFile = aUpdate.downloadedfile


                            ' The Desktop copy takes precedence over the freshly downloaded file.
                            If System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Desktop & "\2016AccessDatabaseEngine_0-0-0-0.exe") Then
                                newFile = My.Computer.FileSystem.SpecialDirectories.Desktop & "\2016AccessDatabaseEngine_0-0-0-0.exe"
                            End If

                            ' A download ending in .zip, checked in upper case so any casing
                            ' matches, is renamed to .exe in the same folder. For example, "X.zip"
                            ' becomes "X.exe". File.Move throws if that .exe already exists, and
                            ' the Catch below reports it.
                            If Path.GetExtension(newFile).ToUpper = ".ZIP" Then

                                Dim strExeFile As String = Path.GetDirectoryName(newFile) & "\" & System.IO.Path.GetFileNameWithoutExtension(newFile) & ".exe"
                                System.IO.File.Move(newFile, strExeFile)

                                newFile = strExeFile

                            End If

                            ' The batch runs the installer with /quiet, then creates DONE.TXT as a
                            ' completion marker, then exits. The marker is named without a folder,
                            ' so it is resolved against the current directory.
                            batchFile = Path.GetDirectoryName(newFile) & "\runme.bat"
                            Dim fileWriter As New StreamWriter(batchFile)
                            fileWriter.WriteLine("@echo off")
                            fileWriter.WriteLine("""" & newFile & """ /quiet")
                            fileWriter.WriteLine("@echo>""DONE.TXT""")
                            fileWriter.WriteLine("exit")
                            fileWriter.Flush()
                            fileWriter.Close()

                            fileWriter.Dispose()

                            Dim myProcess As New Process()

                            Dim procErrOutput As String = String.Empty

                            Me.Cursor = Cursors.WaitCursor
                            myProcess.StartInfo.FileName = "cmd.exe"
                            ' /k would keep cmd running after the batch. The batch's final exit is
                            ' therefore what ends the process and makes HasExited True.
                            myProcess.StartInfo.Arguments = "/k """ & batchFile & """"
                            myProcess.StartInfo.UseShellExecute = True
                            myProcess.StartInfo.CreateNoWindow = True

                            myProcess.EnableRaisingEvents = False
                            myProcess.Start()

                            ' The wait ends on whichever comes first: the marker file, cmd
                            ' exiting, or the provider appearing in the registry. And evaluates
                            ' all three conditions, so the registry is rescanned on every pass.
                            ' DoEvents keeps the window responsive between the 2-second sleeps.
                            Do While System.IO.File.Exists("DONE.TXT") = False And myProcess.HasExited = False And CheckMCADBE() = False
                                Application.DoEvents()
                                Threading.Thread.Sleep(2000)
                            Loop

                            ' When the loop ended on the marker or the registry, cmd may still be
                            ' running, so it is asked to close.
                            If myProcess.HasExited = False Then
                                myProcess.CloseMainWindow()
                            End If

                            ' The installer, the batch and the marker are all deleted whatever the
                            ' outcome of the installation.
                            If System.IO.File.Exists(newFile) Then System.IO.File.Delete(newFile)
                            If System.IO.File.Exists(batchFile) Then System.IO.File.Delete(batchFile)
                            If System.IO.File.Exists("DONE.TXT") Then System.IO.File.Delete("DONE.TXT")

                            ' The text stays empty unless cmd has exited, in which case it starts
                            ' with cmd's exit code.
                            Dim strQuitReason As String = String.Empty

                            If myProcess.HasExited Then

                                If Len(procErrOutput) > 1024 Then
                                    strQuitReason = myProcess.ExitCode.ToString & Environment.NewLine & Environment.NewLine & Microsoft.VisualBasic.Left(procErrOutput, 1024) & "..." & Environment.NewLine & Environment.NewLine
                                Else
                                    strQuitReason = myProcess.ExitCode.ToString & Environment.NewLine & Environment.NewLine & procErrOutput & Environment.NewLine & Environment.NewLine
                                End If

                            End If

                            MessageBox.Show("The installation of Microsoft Access Database Engine finished." & Environment.NewLine & "Quit message: " & strQuitReason, "Microsoft Access Database Engine", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            ' Close releases the Process object's resources; it does not stop the
                            ' process.
                            myProcess.Close()
                            myProcess = Nothing

                            Me.Cursor = Cursors.Default
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Critical Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                    End If
                    aUpdate = Nothing

                End If

            End If

            ' The provider is chosen by a rescan that runs whether the install was declined,
            ' failed or succeeded. The first subkey name in GetSubKeyNames order decides, and
            ' within one name 12.0 is tested before 14.0, 15.0 and 16.0. For example, a name
            ' containing "Microsoft.ACE.OLEDB.16.0" yields "Provider=Microsoft.ACE.OLEDB.16.0;Data
            ' Source=". The string ends in "Data Source=" so a database path can be appended.
            Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Classes")

            If Not regKey Is Nothing Then
                Dim registrySubkeys As String() = regKey.GetSubKeyNames
                Dim intIndex As Integer = 0

                Do While intIndex < registrySubkeys.Length
                    Dim stringvalue As String = registrySubkeys(intIndex)
                    If stringvalue.Contains("Microsoft.ACE.OLEDB") Then
                        If stringvalue.Contains("Microsoft.ACE.OLEDB.12.0") Then
                            CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="
                            Exit Do
                        End If
                        If stringvalue.Contains("Microsoft.ACE.OLEDB.14.0") Then
                            CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.14.0;Data Source="
                            Exit Do
                        End If
                        If stringvalue.Contains("Microsoft.ACE.OLEDB.15.0") Then
                            CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.15.0;Data Source="
                            Exit Do
                        End If
                        If stringvalue.Contains("Microsoft.ACE.OLEDB.16.0") Then
                            CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.16.0;Data Source="
                            Exit Do
                        End If
                    End If
                    intIndex = intIndex + 1
                Loop

            End If

            ' With no engine found, the 12.0 prefix is still stored so that Conn_Provider is never
            ' left empty, and the user is warned.
            If CommonHelper.Conn_Provider = String.Empty Then
                CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="
                MessageBox.Show("A compatible Microsoft Access Database Engine is NOT properly installed in your computer. Access to the Ruminant Nutrition System databases may be incomplete.", _
                    "Microsoft Access Database Engine", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

        End If

        ' This is also reached when a provider was already set before the call.
        Return True

    End Function

    ''' <summary>
    ''' One handler serves both items and tells them apart by their Text, so changing either caption
    ''' stops that branch from running. Each click leaves exactly one item checked, and OpenLastFile
    ''' follows the Last file check. For example, clicking New file while it is checked switches the
    ''' choice to Last file.
    ''' </summary>
    Private Sub NewFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewFileToolStripMenuItem.Click, LastFileToolStripMenuItem.Click


        Dim userSettings As New RALRANIXSettings

        If CType(sender, ToolStripMenuItem).Text = "New file" Then
            If NewFileToolStripMenuItem.Checked Then
                NewFileToolStripMenuItem.Checked = False
                LastFileToolStripMenuItem.Checked = True
                userSettings.UserSettings.OpenLastFile = True
            Else
                NewFileToolStripMenuItem.Checked = True
                LastFileToolStripMenuItem.Checked = False
                userSettings.UserSettings.OpenLastFile = False
            End If

        End If

        If CType(sender, ToolStripMenuItem).Text = "Last file" Then
            If LastFileToolStripMenuItem.Checked Then
                NewFileToolStripMenuItem.Checked = True
                LastFileToolStripMenuItem.Checked = False
                userSettings.UserSettings.OpenLastFile = False
            Else
                NewFileToolStripMenuItem.Checked = False
                LastFileToolStripMenuItem.Checked = True
                userSettings.UserSettings.OpenLastFile = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies Settings > Program > AutoOpen: its checks, and the file to open at start when it is
    ''' Last file.
    ''' </summary>
    Private Sub setNewLastFile()
        Dim userSettings As New RALRANIXSettings

        ' The two checks are always opposite. LastFileName is filled only when the last file is to
        ' be opened, and is empty otherwise.
        NewFileToolStripMenuItem.Checked = Not userSettings.UserSettings.OpenLastFile
        LastFileToolStripMenuItem.Checked = userSettings.UserSettings.OpenLastFile
        LastFileName = If(userSettings.UserSettings.OpenLastFile, userSettings.UserSettings.LastFileName, String.Empty)
    End Sub

    Private Sub setAutoSelect()
        Dim userSettings As New RALRANIXSettings

        ' The setting is copied to the shared CommonHelper flag as well as to the menu check, so
        ' code outside this form sees the same value.
        CommonHelper.blnAutoSelect = userSettings.UserSettings.AutoSelect
        AutoSelectToolStripMenuItem.Checked = userSettings.UserSettings.AutoSelect
    End Sub

    ''' <summary>
    ''' Applies the stored autosave: the interval entry checked, the timer interval, and Autosave
    ''' on or off. An interval never chosen (0) is the entry checked by default, 2 minutes.
    ''' </summary>
    Private Sub setAutoSaveStatus()
        Dim userSettings As New RALRANIXSettings
        ' items and seconds are parallel arrays, so entry i stands for seconds(i): 1, 2, 5, 10 and
        ' 20 minutes.
        Dim items() As ToolStripMenuItem = {MinuteToolStripMenuItem, MinutesToolStripMenuItem, MinutesToolStripMenuItem1, MinutesToolStripMenuItem2, MinutesToolStripMenuItem3}
        Dim seconds() As Integer = {60, 120, 300, 600, 1200}

        With userSettings.UserSettings.AutoSave
            ' The default of 120 is written back into the settings and also keeps the timer
            ' interval above zero.
            If .Interval <= 0 Then .Interval = 120
            For i As Integer = 0 To items.Length - 1
                ' The entry whose seconds equal the stored interval is checked. For example, 300
                ' checks the third entry, and the timer below gets 300000 ms. An interval not in
                ' the list checks no entry but still drives the timer.
                items(i).Checked = (seconds(i) = .Interval)
            Next
            timerAutoSave.Interval = .Interval * 1000
            AutosaveToolStripMenuItem.Checked = .Required
            timerAutoSave.Enabled = .Required
        End With
    End Sub

    Private Sub setToolbarStatus()
        Dim userSettings As New RALRANIXSettings

        C1ToolBar1.Visible = userSettings.UserSettings.showToolbar
        ToolbarToolStripMenuItem.Checked = userSettings.UserSettings.showToolbar
    End Sub

    ''' <summary>
    ''' Puts a file at the head of the recent list, once, and keeps the ten latest.
    ''' </summary>
    Private Sub addToRecentFilesList(ByVal fileName As String, ByVal fileLocation As String)
        Dim userSettings As New RALRANIXSettings

        With userSettings.UserSettings.RecentFilesList
            ' An entry with the same location is removed before the insert, so a reopened file
            ' moves to the head instead of appearing twice. For example, with ten entries and a
            ' new file, the insert makes eleven and RemoveRange(10, 1) drops the oldest.
            .RemoveAll(Function(recent) recent.FileLocation = fileLocation)
            .Insert(0, New RecentFiles(fileName, fileLocation, DateTime.Now.ToString))
            If .Count > 10 Then .RemoveRange(10, .Count - 10)
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds File > Recent Files from the recent list; each entry opens its file.
    ''' </summary>
    Private Sub refreshRecentFilesList()
        Dim userSettings As New RALRANIXSettings

        ' The menu is cleared and rebuilt in list order. Tag carries the full path that
        ' RecentFile_Click reads back.
        RecentFilesToolStripMenuItem.DropDownItems.Clear()
        For Each recent As RecentFiles In userSettings.UserSettings.RecentFilesList
            Dim item As New ToolStripMenuItem(recent.FileName) With {.Tag = recent.FileLocation, .ToolTipText = recent.FileLocation}
            AddHandler item.Click, AddressOf RecentFile_Click
            RecentFilesToolStripMenuItem.DropDownItems.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' A file moved or deleted since is reported and leaves the list.
    ''' </summary>
    Private Sub RecentFile_Click(sender As Object, e As EventArgs)
        ' An existing file goes through the same sequence as a drop, using a single-element array.
        Dim fileLocation As String = CStr(CType(sender, ToolStripMenuItem).Tag)

        If File.Exists(fileLocation) Then
            OpenSimulationFile({fileLocation})
        Else
            MessageBox.Show("The file '" & fileLocation & "' was not found.", "Open RALRANIX file", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim userSettings As New RALRANIXSettings
            ' The missing entry is removed by location and the menu is rebuilt, so it disappears
            ' at once.
            userSettings.UserSettings.RecentFilesList.RemoveAll(Function(recent) recent.FileLocation = fileLocation)
            refreshRecentFilesList()
        End If
    End Sub


    ''' <summary>
    ''' This reads a list of script names from the download site. Each script found as a .ZZX
    ''' neither in path_Dir_RNSforRScripts nor in the application's Scripts folder, and whose zip
    ''' exists online, is downloaded and extracted into path_Dir_RNSforRScripts. A summary of what
    ''' was fetched is then shown.
    ''' </summary>
    Private Sub DownloadRNSforRScripts_Click(sender As Object, e As EventArgs) Handles DownloadRNSforRScripts.Click

        Dim wclient As New Net.WebClient
        Dim sReader As New System.IO.StreamReader(wclient.OpenRead(My.Settings.VendorDownloadsURL & "rscripts/RNSforRScripts.txt"))

        Dim txtLastVersion As String = sReader.ReadToEnd()
        sReader.Close()

        Try

            If txtLastVersion <> "" Then

                ' Both line breaks and semicolons separate names. For example, "a;b" + NewLine +
                ' "c" becomes "a;b;c", which splits into {a, b, c}. Empty pieces, such as one from
                ' a trailing line break, are skipped by the IsNullOrEmpty test below.
                Dim strTempLastVersion As String = txtLastVersion.Replace(Environment.NewLine, ";")
                Dim arrScripts() As String = strTempLastVersion.Split(";")

                Dim stringClosingMsg As String = String.Empty

                Dim Zip As New C1.Zip.C1ZipFile()
                Dim StrTempFile As String = String.Empty

                For Each strRScript As String In arrScripts

                    If Not String.IsNullOrEmpty(strRScript) And Not System.IO.File.Exists(String.Concat(CommonHelper.path_Dir_RNSforRScripts, System.IO.Path.DirectorySeparatorChar, strRScript, ".ZZX")) AndAlso Not System.IO.File.Exists(String.Concat(My.Application.Info.DirectoryPath, System.IO.Path.DirectorySeparatorChar, "Scripts", System.IO.Path.DirectorySeparatorChar, strRScript, ".ZZX")) Then

                        ' The HEAD check skips names listed in the index file whose zip is not on
                        ' the server, instead of failing the download.
                        If URLExists(String.Concat(My.Settings.VendorDownloadsURL, "rscripts/", strRScript, ".zip")) Then

                            ' GetTempFileName creates an empty file, and DownloadFile overwrites
                            ' it with the zip.
                            StrTempFile = My.Computer.FileSystem.GetTempFileName()

                            wclient.DownloadFile(String.Concat(My.Settings.VendorDownloadsURL, "rscripts/", strRScript, ".zip"), StrTempFile)

                            Zip.Open(StrTempFile)
                            For Each ze As C1.Zip.C1ZipEntry In Zip.Entries

                                ' Entries with no compressed data are skipped.
                                If ze.SizeCompressed > 0 Then

                                    ' An existing file is deleted first so that the extracted copy
                                    ' replaces it.
                                    If System.IO.File.Exists(String.Concat(CommonHelper.path_Dir_RNSforRScripts, System.IO.Path.DirectorySeparatorChar, ze.FileName)) Then
                                        System.IO.File.Delete(String.Concat(CommonHelper.path_Dir_RNSforRScripts, System.IO.Path.DirectorySeparatorChar, ze.FileName))
                                    End If

                                    Zip.Entries.Extract(ze.FileName, String.Concat(CommonHelper.path_Dir_RNSforRScripts, System.IO.Path.DirectorySeparatorChar))
                                End If
                            Next

                            ' Each fetched script is listed as "name.*", one per line, for the
                            ' closing message.
                            If String.IsNullOrEmpty(stringClosingMsg) Then
                                stringClosingMsg = strRScript & ".*"
                            Else
                                stringClosingMsg = stringClosingMsg & Environment.NewLine & strRScript & ".*"
                            End If

                        End If
                    End If
                Next

                If String.IsNullOrEmpty(stringClosingMsg) Then
                    MessageBox.Show("No RALRANIX for R Script was downloaded.", _
                                CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("The following RALRANIX for R Script(s) were downloaded and saved in '" & CommonHelper.path_Dir_RNSforRScripts & System.IO.Path.DirectorySeparatorChar & "'" & Environment.NewLine & Environment.NewLine & stringClosingMsg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                        CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            wclient = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' A HEAD request fetches only the status. GetResponse throws for error statuses and failed
    ''' connections, and the cast throws for a non-HTTP response; each of these is caught and gives
    ''' False. Only status OK returns True.
    ''' </summary>
    Function URLExists(ByVal url As String) As Boolean

        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        request.Method = "HEAD"
        Try
            If CType(request.GetResponse(), System.Net.HttpWebResponse).StatusCode.ToString() = "OK" Then
                Return True
            Else
                Return False
            End If

        Catch
            Return False
        End Try

    End Function

End Class
