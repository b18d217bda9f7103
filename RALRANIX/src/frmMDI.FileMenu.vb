' Runs the main window's file work: startup checks on folders and files, window layout, the title
' bar, the progress panel, and New, Open, Save, Save As and close. Shared state lives in
' CommonHelper: CurrentSimulationFile, FirstSave, ForceExit and the frm*_Top/Left/Width/Height
' fields that record window geometry. FirstSave marks an untitled working file that is deleted
' when the user discards it. Closing, New and the autosave timer all call UnsavedChangesExist and
' then Save. Both of those first push pending edits from the Inputs and Feeds windows into the
' simulation, so the model in memory matches the screen. ValidateRALRANIXFolders must run before
' anything reads the settings or database files, because it creates them.
Imports System.Linq
Imports System.IO
Imports System.Threading
Imports RALRANIX.Optimization.OptimizationResults
Imports RALRANIX.SharedFunctions
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports C1.C1Pdf

Partial Public Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks and creates in order: the simulation folder, the parameters file, the settings folder
    ''' and file, the database folder, the database template and the user database. Each failure
    ''' shows a message, sets ForceExit and calls Application.Exit. ForceExit lets the FormClosing
    ''' handler skip the save prompt and the settings write.
    ''' </summary>
    Private Sub ValidateRALRANIXFolders()
        Try
            If Directory.Exists(CommonHelper.path_Dir_SimulationFile) = False Then
                Directory.CreateDirectory(CommonHelper.path_Dir_SimulationFile)
            End If
        Catch ex As Exception
            MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("ERR_ACCESSING_APPLN_FOLDERS"), "Unable to access the RALRANIX simulation file folder. Exiting application") & System.Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CommonHelper.ForceExit = True
            Application.Exit()
        End Try

        If IO.File.Exists(CommonHelper.path_File_ParametersFile) = False Then
            MessageBox.Show("The default file template is not available or is corrupted. Please re-install the application", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CommonHelper.ForceExit = True
            Application.Exit()
        End If

        Try
            ' The settings folder is the settings path cut at its last separator, so
            ' "C:\a\b\settings.xml" gives "C:\a\b".
            If Directory.Exists(CommonHelper.path_File_SettingsFile.Substring(0, CommonHelper.path_File_SettingsFile.LastIndexOf(System.IO.Path.DirectorySeparatorChar))) = False Then
                Directory.CreateDirectory(CommonHelper.path_File_SettingsFile.Substring(0, CommonHelper.path_File_SettingsFile.LastIndexOf(System.IO.Path.DirectorySeparatorChar)))
            End If
        Catch ex As Exception
            MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("ERR_ACCESSING_APPLN_FOLDERS"), "Unable to access the RALRANIX settings folder. Exiting application") & System.Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CommonHelper.ForceExit = True
            Application.Exit()
        End Try
        Try
            If IO.File.Exists(CommonHelper.path_File_SettingsFile) = False Then
                ' A missing settings file is written by SerializeInitSettingsData before its
                ' attributes are touched.
                CommonHelper.SerializeInitSettingsData()
            End If
            ' Setting Normal clears read-only and hidden flags, so later writes to the settings
            ' file are not refused.
            IO.File.SetAttributes(CommonHelper.path_File_SettingsFile, IO.FileAttributes.Normal)
        Catch ex As Exception
            MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("ERR_SETTINGS_FILE_CREATE"), "The RALRANIX settings file cannot be created.") & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CommonHelper.ForceExit = True
            Application.Exit()
        End Try

        Try
            ' Path.GetDirectoryName gives the folder holding the user database, which must exist
            ' before the template is copied into it.
            If Directory.Exists(Path.GetDirectoryName(CommonHelper.path_File_DatabaseData)) = False Then
                Directory.CreateDirectory(Path.GetDirectoryName(CommonHelper.path_File_DatabaseData))
            End If
        Catch ex As Exception
            MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("ERR_ACCESSING_APPLN_FOLDERS"), "Unable to access the RALRANIX settings folder. Exiting application") & System.Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CommonHelper.ForceExit = True
            Application.Exit()
        End Try
        ' The template must exist for the copy below, so this check also leaves the method at
        ' once.
        If IO.File.Exists(CommonHelper.path_Default_DatabaseData) = False Then
            MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("ERR_DATABASE_LOCATOR_CREATION"), "The RALRANIX database template is not available or is corrupted. Please re-install the application"), CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CommonHelper.ForceExit = True
            Application.Exit()
            Exit Sub
        End If

        Try
            ' The template is copied only when the user database is absent, and File.Copy without
            ' overwrite never replaces an existing database.
            If IO.File.Exists(CommonHelper.path_File_DatabaseData) = False Then
                System.IO.File.Copy(CommonHelper.path_Default_DatabaseData, CommonHelper.path_File_DatabaseData)
            End If
            IO.File.SetAttributes(CommonHelper.path_File_DatabaseData, IO.FileAttributes.Normal)
        Catch ex As Exception
            MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("ERR_DATABASE_LOCATOR_CREATION"), "The database template is not available or is corrupted. Please re-install the application"), CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CommonHelper.ForceExit = True
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Shared so a worker thread can call it while the progress panel objModal runs its own dialog.
    ''' Each call updates the bar and the label, then pauses so the steps stay visible. Nothing
    ''' happens when objModal is Nothing.
    ''' </summary>
    Public Shared Sub UpdateProgress(ByVal percentage As Integer, ByVal message As String)
        If Not objModal Is Nothing Then
            Dim last As Boolean
            last = False
            ' A percentage above 100 marks the final step. It is shown as 100, and after a further
            ' 2000 ms pause the progress panel is closed. For example, UpdateProgress(101,
            ' "Ready") fills the bar and ends the thread about 2.2 s later.
            If percentage > 100 Then
                last = True
                percentage = 100
            End If
            ' Controls.Find with True searches nested containers too, so the named controls are
            ' found wherever they sit in the panel.
            Dim progress As ProgressBar = CType(objModal.Controls.Find("progressOnLoad", True)(0), ProgressBar)
            ' The new value goes through Invoke, so the change runs on the thread that created the
            ' panel's controls.
            If progress.InvokeRequired Then
                progress.Invoke(New ChangeProgress(AddressOf SetProgressValue), progress, percentage)
            End If

            Dim lblProgress As Label = CType(objModal.Controls.Find("lblProgress", True)(0), Label)
            If lblProgress.InvokeRequired Then
                lblProgress.Invoke(New ChangeMessage(AddressOf SetProgressMessage), lblProgress, message)
            End If

            ' Each step waits 200 ms, so quick successive calls still show on screen.
            Thread.Sleep(200)

            If last = True Then
                Thread.Sleep(2000)
                ' Closing ends the panel's ShowDialog and so its thread. Under Mono, Abort
                ' leaves the window on screen and its exception closes the whole program.
                objModal.Invoke(New MethodInvoker(AddressOf objModal.Close))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Target of the ChangeProgress delegate, run on the panel's own thread by Invoke. Percentages
    ''' above 100 have already been capped to 100 by UpdateProgress.
    ''' </summary>
    Private Shared Sub SetProgressValue(ByVal progress As ProgressBar, ByVal value As Integer)
        progress.Value = value
    End Sub

    ''' <summary>
    ''' Target of the ChangeMessage delegate, run on the label's own thread by Invoke.
    ''' </summary>
    Private Shared Sub SetProgressMessage(ByVal lblProgress As Label, ByVal value As String)
        lblProgress.Text = value
    End Sub

    ''' <summary>
    ''' Restores the default tiled layout, scaled by the DPI factors. The forms are placed in this
    ''' order because each position reads the size or place of forms set before it. Map goes top
    ''' left, Farm to its right, Ration below Map, and Feeds right of Ration.
    ''' </summary>
    Private Sub ResetWindows()
        With frmMap
            .WindowState = System.Windows.Forms.FormWindowState.Normal
            .Height = 580 * DPIxF
            .Width = 530 * DPIyF
            .Top = 0
            .Left = 0
            .MdiParent = Me
            .BringToFront()
        End With


        With frmFarm
            .WindowState = System.Windows.Forms.FormWindowState.Normal
            .Height = 850 * DPIxF
            .Width = 1020 * DPIyF
            .Top = 0
            .Left = frmMap.Width
            .MdiParent = Me
            .BringToFront()
        End With


        With frmRation

            .WindowState = System.Windows.Forms.FormWindowState.Normal
            .Height = 630 * DPIxF
            .Width = 530 * DPIyF
            .Top = frmMap.Height
            .Left = 0

            .MdiParent = Me
            .BringToFront()
        End With

        With frmFeeds
            .WindowState = System.Windows.Forms.FormWindowState.Normal
            .Height = 930 * DPIxF
            .Width = 1350 * DPIyF
            ' Feeds is bottom-aligned with Ration. At factor 1 its top is 580 + 630 - 930 = 280.
            .Top = frmRation.Top + frmRation.Height - .Height
            .Left = frmRation.Width

            .MdiParent = Me
            .BringToFront()
        End With

        ' The report window is placed only when it is already showing.
        If frmR.Visible = True Then
            With frmR
                .WindowState = System.Windows.Forms.FormWindowState.Normal
                .Height = 890 * DPIxF
                .Width = 1040 * DPIyF
                .Top = 0
                ' The report window's right edge is aligned with the Feeds window's right edge. At
                ' factor 1 its left is 530 + 1350 - 1040 = 840.
                .Left = frmFeeds.Left + (frmFeeds.Width - .Width)

                .MdiParent = Me
                .BringToFront()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shows the child windows and applies the saved geometry from the user settings. The values
    ''' used go into the CommonHelper frm*_ fields, which FormClosing later passes to
    ''' UpdateScreenSizes. A saved value of zero or less counts as unset and gets a default.
    ''' </summary>
    Private Sub LoadUserWindowInfo()
        Dim UserSettings As RALRANIX.ClassDefinitions.RALRANIXSettings = New RALRANIX.ClassDefinitions.RALRANIXSettings()
        ' Width and height are used only as a pair, and both must be positive.
        If UserSettings.UserSettings.FormMdi_Width > 0 And UserSettings.UserSettings.FormMdi_Height > 0 Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            Me.Width = UserSettings.UserSettings.FormMdi_Width
            Me.Height = UserSettings.UserSettings.FormMdi_Height
            frmMdi_Width = Me.Width
            frmMdi_Height = Me.Height
        Else
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            ' The default size is also written back into the settings object, not only onto the
            ' window.
            UserSettings.UserSettings.FormMdi_Width = 1550 * DPIxF
            UserSettings.UserSettings.FormMdi_Height = 1080 * DPIyF
            Me.Width = UserSettings.UserSettings.FormMdi_Width
            Me.Height = UserSettings.UserSettings.FormMdi_Height
            frmMdi_Width = Me.Width
            frmMdi_Height = Me.Height
        End If


        If UserSettings.UserSettings.FormMdi_Top > 0 Then
            Me.Top = UserSettings.UserSettings.FormMdi_Top
            frmMdi_Top = UserSettings.UserSettings.FormMdi_Top
        Else
            ' With no saved top, the window sits at half the working-area height, but frmMdi_Top
            ' records 0, not that position.
            Me.Top = System.Windows.Forms.SystemInformation.WorkingArea.Height / 2
            frmMdi_Top = 0
        End If


        If UserSettings.UserSettings.FormMdi_Left > 0 Then
            Me.Left = UserSettings.UserSettings.FormMdi_Left
            frmMdi_Left = UserSettings.UserSettings.FormMdi_Left
        Else
            Me.Left = System.Windows.Forms.SystemInformation.WorkingArea.Width / 2
            frmMdi_Left = 0

        End If

        ' Each child is shown before its position is set, with the MDI window as parent.
        frmFarm.WindowState = System.Windows.Forms.FormWindowState.Normal
        frmFarm.MdiParent = Me
        frmFarm.Show()

        ' A saved top is used only if it is positive and leaves room for the form's default
        ' height. At factor 1 with a 1080-high main window, a Farm top must be 1 to 229, since
        ' 1080 - 850 = 230 is excluded.
        If UserSettings.UserSettings.FormFarm_Top > 0 And UserSettings.UserSettings.FormFarm_Top < Me.Height - 850 * DPIxF Then
            frmFarm.Top = UserSettings.UserSettings.FormFarm_Top
            frmFarm_Top = UserSettings.UserSettings.FormFarm_Top
        Else
            frmFarm.Top = 0
            frmFarm_Top = 0
        End If


        If UserSettings.UserSettings.FormFarm_Left > 0 Then
            frmFarm.Left = UserSettings.UserSettings.FormFarm_Left
            frmFarm_Left = UserSettings.UserSettings.FormFarm_Left
        Else
            ' The default left reads the Map form's width as it stands now, before the Map's saved
            ' size is applied below.
            frmFarm.Left = frmMap.Width
            frmFarm_Left = frmMap.Width
        End If

        frmMap.WindowState = System.Windows.Forms.FormWindowState.Normal
        frmMap.MdiParent = Me
        frmMap.Show()

        If UserSettings.UserSettings.FormMap_Width > 0 And UserSettings.UserSettings.FormMap_Height > 0 Then
            frmMap.Width = UserSettings.UserSettings.FormMap_Width
            frmMap.Height = UserSettings.UserSettings.FormMap_Height
            frmMap_Height = UserSettings.UserSettings.FormMap_Height
            frmMap_Width = UserSettings.UserSettings.FormMap_Width
        Else
            frmMap.Width = 530 * DPIyF
            frmMap.Height = 580 * DPIxF
            frmMap_Height = frmMap.Height
            frmMap_Width = frmMap.Width
        End If


        ' At factor 1 with a 1080-high main window, a Map top must be below 1080 - 580 = 500 to be
        ' used.
        If UserSettings.UserSettings.FormMap_Top > 0 And UserSettings.UserSettings.FormMap_Top < Me.Height - 580 * DPIxF Then
            frmMap.Top = UserSettings.UserSettings.FormMap_Top
            frmMap_Top = UserSettings.UserSettings.FormMap_Top
        Else
            frmMap.Top = 0
            frmMap_Top = frmMap.Top
        End If


        If UserSettings.UserSettings.FormMap_Left > 0 Then
            frmMap.Left = UserSettings.UserSettings.FormMap_Left
            frmMap_Left = UserSettings.UserSettings.FormMap_Left
        Else
            frmMap.Left = 0
            frmMap_Left = frmMap.Left
        End If

        frmRation.WindowState = System.Windows.Forms.FormWindowState.Normal
        frmRation.MdiParent = Me
        frmRation.Show()

        If UserSettings.UserSettings.FormRation_Width > 0 And UserSettings.UserSettings.FormRation_Height > 0 Then
            frmRation.Height = UserSettings.UserSettings.FormRation_Height
            frmRation.Width = UserSettings.UserSettings.FormRation_Width
            frmRation_Height = UserSettings.UserSettings.FormRation_Height
            frmRation_Width = UserSettings.UserSettings.FormRation_Width
        Else
            frmRation.Width = 530 * DPIyF
            frmRation.Height = 630 * DPIxF
            frmRation_Height = frmRation.Height
            frmRation_Width = frmRation.Width
        End If


        ' At factor 1 the limit is 1080 - 630 = 450. The default top equals the Map height, so
        ' Ration sits under the Map.
        If UserSettings.UserSettings.FormRation_Top > 0 And UserSettings.UserSettings.FormRation_Top < Me.Height - 630 * DPIxF Then
            frmRation.Top = UserSettings.UserSettings.FormRation_Top
            frmRation_Top = UserSettings.UserSettings.FormRation_Top
        Else
            frmRation.Top = frmMap.Height
            frmRation_Top = frmRation.Top
        End If


        If UserSettings.UserSettings.FormRation_Left > 0 Then
            frmRation.Left = UserSettings.UserSettings.FormRation_Left
            frmRation_Left = UserSettings.UserSettings.FormRation_Left
        Else
            frmRation.Left = 0
            frmRation_Left = frmRation.Left
        End If

        frmFeeds.WindowState = System.Windows.Forms.FormWindowState.Normal
        frmFeeds.MdiParent = Me
        frmFeeds.Show()
        ' At factor 1 the limit is 1080 - 930 = 150. Without a usable saved top, Feeds starts 100
        ' pixels down.
        If UserSettings.UserSettings.FormFeeds_Top > 0 And UserSettings.UserSettings.FormFeeds_Top < Me.Height - 930 * DPIxF Then
            frmFeeds.Top = UserSettings.UserSettings.FormFeeds_Top
            frmFeeds_Top = UserSettings.UserSettings.FormFeeds_Top
        Else
            frmFeeds.Top = 100
            frmFeeds_Top = frmFeeds.Top
        End If


        If UserSettings.UserSettings.FormFeeds_Left > 0 Then
            frmFeeds.Left = UserSettings.UserSettings.FormFeeds_Left
            frmFeeds_Left = UserSettings.UserSettings.FormFeeds_Left
        Else
            ' By default Feeds starts beside the Map.
            frmFeeds.Left = frmMap.Width
            frmFeeds_Left = frmFeeds.Left
        End If

    End Sub


    ''' <summary>
    ''' Reads the localized title into ApplicationTitle, which every message box uses as its
    ''' caption, and appends major.minor.build. With ShowFullPath, the full path is shown, shortened
    ''' with a path ellipsis when the caption would measure over 600 pixels in the form's font.
    ''' Otherwise only the text after the last separator is shown: "C:\sims\herd.RALRANIX" gives
    ''' "herd.RALRANIX".
    ''' </summary>
    Private Sub SetApplicationTitle(ByVal ShowFullPath As Boolean)
        Dim title As String = If(CommonHelper.languageResourceManager.GetString("INFO_APPLICATION_TITLE"), "Ruminant Nutrition System")
        CommonHelper.ApplicationTitle = title
        title = title & " v. " & String.Format("{0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        Me.Text = title & " - "
        If ShowFullPath Then
            If TextRenderer.MeasureText(Me.Text & CommonHelper.CurrentSimulationFile, Me.Font).Width > 600 Then
                Me.Text = Me.Text & CompactString(CommonHelper.CurrentSimulationFile, 600, Me.Font, TextFormatFlags.PathEllipsis)
            Else
                Me.Text = Me.Text & CommonHelper.CurrentSimulationFile
            End If
        Else
            Me.Text = Me.Text & CommonHelper.CurrentSimulationFile.Substring(CommonHelper.CurrentSimulationFile.LastIndexOf(System.IO.Path.DirectorySeparatorChar) + 1)
        End If
    End Sub


    ''' <summary>
    ''' Close raises FormClosing, where the save prompt runs and can still cancel the exit.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, C1Command8.Click
        ExitingRALRANIX = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' With ForceExit set, the window closes with no prompt and no settings write. Otherwise an
    ''' unsaved simulation prompts the user. Yes saves, Cancel keeps the window, and No closes. An
    ''' untitled working file is deleted when it is discarded or was never changed. Window geometry
    ''' and the current file name are then handed to the settings. If any step throws, the user
    ''' chooses whether to close anyway.
    ''' </summary>
    Private Sub frmMDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim UserChoice As MsgBoxResult

        Try
            ExitingRALRANIX = True
            'Unsaved Changes checking
            If ForceExit Then
                Application.Exit()
                Exit Sub
            End If
            If UnsavedChangesExist() = True Then
                UserChoice = MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("INFO_SAVE_CHANGES_TO"), "Save changes to") & " " & CommonHelper.CurrentSimulationFile & "?", ApplicationTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If UserChoice = MsgBoxResult.Yes Then
                    ' A cancelled Save dialog keeps the window open, as Cancel does.
                    e.Cancel = Not Save()
                ElseIf UserChoice = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf UserChoice = MsgBoxResult.No And CommonHelper.FirstSave = True Then
                    CommonHelper.RemoveFile(CommonHelper.CurrentSimulationFile)
                End If
            ElseIf CommonHelper.FirstSave = True Then
                CommonHelper.RemoveFile(CommonHelper.CurrentSimulationFile)
            End If

            ' The recorded geometry and the current file name are given to the settings before
            ' SerializeInitSettingsData is called.
            Dim Settings As New RALRANIXSettings

            Settings.UserSettings.UpdateScreenSizes(CommonHelper.frmMdi_Height, CommonHelper.frmMdi_Width, CommonHelper.frmMdi_Top, CommonHelper.frmMdi_Left, CommonHelper.frmFarm_Height, CommonHelper.frmFarm_Width, CommonHelper.frmFarm_Top, CommonHelper.frmFarm_Left, CommonHelper.frmFeeds_Height, CommonHelper.frmFeeds_Width, CommonHelper.frmFeeds_Top, CommonHelper.frmFeeds_Left, CommonHelper.frmMap_Height, CommonHelper.frmMap_Width, CommonHelper.frmMap_Top, CommonHelper.frmMap_Left, CommonHelper.frmRation_Height, CommonHelper.frmRation_Width, CommonHelper.frmRation_Top, CommonHelper.frmRation_Left, CommonHelper.frmReports_Height, CommonHelper.frmReports_Width, CommonHelper.frmReports_Top, CommonHelper.frmReports_Left)
            Settings.UserSettings.LastFileName = CommonHelper.CurrentSimulationFile
            CommonHelper.SerializeInitSettingsData()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Choosing No cancels the close, so the user can save the settings by hand. Choosing
            ' Yes lets the close go on.
            If MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("ERR_SAVE_USER_SETTINGS"), "Unable to Save the User Settings. The entire User Data might be lost.Do you want to exit?") & vbNewLine & If(CommonHelper.languageResourceManager.GetString("ERR_SAVE_USER_SETTINGS_CONTD"), "Select 'No' to manually save the settings from the Menu."), ApplicationTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                e.Cancel = True
            Else
                e.Cancel = False
            End If
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub OpenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each call opens a new, modeless feed library window, while managing databases below is a
        ' modal dialog.
        Dim w As New frmFeedLibrary()
        w.Show()
    End Sub

    Private Sub ManageDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmFeedLibraryDatabases.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts an empty simulation. It first offers to save pending changes, where Cancel or a
    ''' cancelled Save dialog leaves everything as it was. It then gives an untitled path with
    ''' FirstSave set, clears and reloads the data, and refreshes every child window from it.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click, C1Command11.Click
        Dim UserChoice As MsgBoxResult

        If UnsavedChangesExist() Then
            UserChoice = MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("INFO_SAVE_CHANGES_TO"), "Save changes to") & " " & CommonHelper.CurrentSimulationFile & "?", ApplicationTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If UserChoice = MsgBoxResult.Yes Then
                ' A cancelled Save dialog leaves the current simulation untouched, as Cancel does.
                If Not Save() Then Exit Sub
            ElseIf UserChoice = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf UserChoice = MsgBoxResult.No And CommonHelper.FirstSave = True Then
                CommonHelper.RemoveFile(CommonHelper.CurrentSimulationFile)
            End If
        End If
        ' Any untitled working file from before is deleted here too, including when nothing was
        ' changed.
        If CommonHelper.FirstSave = True Then
            CommonHelper.RemoveFile(CommonHelper.CurrentSimulationFile)
        End If
        ' The new simulation gets the default untitled path, and FirstSave marks it as a working
        ' copy that the first Save replaces.
        CommonHelper.CurrentSimulationFile = GetDefaultSimFilePath()
        CommonHelper.FirstSave = True

        ' The global data is cleared before the user data is read in again.
        RALRANIXGlobal.ClearData()
        DeSerializeUserData()

        SetApplicationTitle(True)

        ' The Feeds controls are reset and all child windows are returned to normal state before
        ' they reload.
        frmFeeds.NumericUpDown1.Value = 6
        frmFeeds.CheckBox5.Checked = False
        frmFeeds.WindowState = Windows.Forms.FormWindowState.Normal
        frmFarm.WindowState = Windows.Forms.FormWindowState.Normal
        frmMap.WindowState = Windows.Forms.FormWindowState.Normal

        frmRation.WindowState = Windows.Forms.FormWindowState.Normal

        ' The windows reload from the cleared data: the feed bank, ration options, map and mixes
        ' list.
        frmFeeds.LoadUserFeedBank(True, -1L)
        frmRation.SetOptions()
        frmMap.RefreshMap()
        frmFeeds.Text = "Feeds"

        frmFeeds.LoadMixesList()

        ' The report window's inputs are cleared only when it is showing.
        If frmR.Visible Then
            frmR.C1ComboBox1.Items.Clear()
            frmR.TextBox1.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Saves the simulation and, beside it, its settings file (the file name with S appended). A
    ''' simulation never saved yet, or a Save As (saveAs True), first asks for a file name, which
    ''' then becomes the current file and heads the recent list. False when that dialog is cancelled.
    ''' </summary>
    Public Function Save(Optional ByVal saveAs As Boolean = False) As Boolean
        ' Edits still in the Inputs and Feeds windows go into the simulation first, as before a unit change.
        frmFarm.SaveInputs()
        frmFarm.SaveFeeds()
        ' A plain Save of a named file skips the dialog and writes straight to
        ' CurrentSimulationFile.
        If saveAs Or CommonHelper.FirstSave Then
            saveFileDialog.Filter = "RALRANIX files (*.RALRANIX)|*.RALRANIX"
            ' The dialog opens in the folder and under the name of the current file, which for an
            ' untitled simulation is the default path.
            saveFileDialog.InitialDirectory = Path.GetDirectoryName(CommonHelper.CurrentSimulationFile)
            saveFileDialog.FileName = Path.GetFileName(CommonHelper.CurrentSimulationFile)
            ' On cancel nothing is written, but the edits pushed in above stay in memory.
            If saveFileDialog.ShowDialog() <> DialogResult.OK Then Return False

            ' The untitled file of a first save is only a working copy, which the named file replaces.
            If CommonHelper.FirstSave And saveFileDialog.FileName <> CommonHelper.CurrentSimulationFile Then CommonHelper.RemoveFile(CommonHelper.CurrentSimulationFile)
            CommonHelper.CurrentSimulationFile = saveFileDialog.FileName
            CommonHelper.FirstSave = False
            ' The chosen file is added to the recent list, and the menu is rebuilt at once.
            addToRecentFilesList(Path.GetFileName(CommonHelper.CurrentSimulationFile), CommonHelper.CurrentSimulationFile)
            refreshRecentFilesList()
            ' The map's top node names the file.
            If frmMap.TreeView1.Nodes.Count > 0 Then frmMap.TreeView1.Nodes(0).Text = Path.GetFileName(CommonHelper.CurrentSimulationFile)
        End If

        ' The simulation is written before the settings, so the settings can record the final file
        ' name.
        CommonHelper.SaveSimulation(CommonHelper.CurrentSimulationFile)
        CommonHelper.SerializeSettingsData(New RALRANIXSettings)
        ' The title is rebuilt to show the new file name.
        SetApplicationTitle(True)
        Return True
    End Function

    ''' <summary>
    ''' There is no dirty flag: the simulation in memory, with the edits still in the Inputs and
    ''' Feeds windows, is serialized as SaveSimulation writes it and compared byte for byte with the
    ''' current file. A file that cannot be read counts as changed.
    ''' </summary>
    Public Function UnsavedChangesExist() As Boolean
        Try
            ' Even a check pushes the window edits into the simulation, so those edits count in
            ' the comparison.
            frmFarm.SaveInputs()
            frmFarm.SaveFeeds()
            Dim current As New MemoryStream()
            ' Disposing the writer flushes it into the MemoryStream, and ToArray still works after
            ' the stream is closed.
            Using writer As New StreamWriter(current)
                Dim x As New System.Xml.Serialization.XmlSerializer(GetType(RALRANIXGlobal))
                x.Serialize(writer, New RALRANIXGlobal)
            End Using
            ' Any difference in bytes, including encoding or formatting, counts as an unsaved
            ' change.
            Return Not current.ToArray().SequenceEqual(File.ReadAllBytes(CommonHelper.CurrentSimulationFile))
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Shows again the ration of the stage selected in the map, after its feeds, units or basis changed.
    ''' </summary>
    Public Sub ReLoadRations()
        ' A selected stage shows its own ration items.
        If frmMap.CurrentNode IsNot Nothing AndAlso TypeOf frmMap.CurrentNode.Tag Is StageInfo Then
            Dim stage As StageInfo = CType(frmMap.CurrentNode.Tag, StageInfo)
            ' The ration is loaded at index 0.
            frmRation.LoadRation(stage.RationItems, 0)
        ElseIf frmMap.CurrentNode IsNot Nothing Then
            ' The other levels show the sums of their stages' rations, as the map loads them.
            frmRation.LoadRation(If(frmMap.CurrentNode.Tag, New RALRANIXGlobal().Farm).RationItems(True), 0)
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click, C1Command9.Click
        ' The dialog is shared with Doc Preview and Repair/Compress, which leave their own filter and folder.
        With openFileDialog
            ' The filter, folder, name and title are set again on each call, since other commands
            ' reuse this dialog.
            .Filter = "RALRANIX files (*.RALRANIX)|*.RALRANIX"
            .InitialDirectory = CommonHelper.path_Dir_SimulationFile
            .FileName = ""
            .Title = "Open"
            .CheckFileExists = True
            .Multiselect = False
        End With
        ' With Multiselect off, FileNames holds only the one chosen path.
        If openFileDialog.ShowDialog() = DialogResult.OK Then OpenSimulationFile(openFileDialog.FileNames)
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click, C1Command10.Click
        Save()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click, C1Command13.Click
        Save(True)
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PropertiesToolStripMenuItem.Click
        ' ShowDialog(Me) makes the main window the owner, and Using disposes the dialog once it
        ' closes.
        Using frmfileProp As New frmFileProperties()
            frmfileProp.ShowDialog(Me)
        End Using
    End Sub

    Private Sub RecentFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecentFilesToolStripMenuItem.Click
        ' The recent-files submenu is rebuilt each time the menu item is clicked.
        refreshRecentFilesList()
    End Sub

    Private Sub AutosaveToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles AutosaveToolStripMenuItem.CheckedChanged
        Dim userSettings As New RALRANIXSettings

        ' The stored setting and the timer both follow the menu check, so autosave stays on or off
        ' together.
        userSettings.UserSettings.AutoSave.Required = AutosaveToolStripMenuItem.Checked
        timerAutoSave.Enabled = AutosaveToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Saves unasked only a simulation that has its own file name: one never saved would need the
    ''' Save dialog.
    ''' </summary>
    Private Sub timerAutoSave_Tick(sender As Object, e As EventArgs) Handles timerAutoSave.Tick
        ' AndAlso skips the serialize-and-compare step for untitled simulations on every tick.
        If Not CommonHelper.FirstSave AndAlso UnsavedChangesExist() Then Save()
    End Sub

    Private Sub AutoSelectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoSelectToolStripMenuItem.Click
        Dim userSettings As New RALRANIXSettings

        ' The setting takes the opposite of the item's Checked state as read at click time, and
        ' setAutoSelect then applies it.
        userSettings.UserSettings.AutoSelect = Not AutoSelectToolStripMenuItem.Checked
        setAutoSelect()
    End Sub

End Class
