' Handles the main MDI window's menu items and their matching toolbar commands. Each pair is wired
' to one handler, so the menu item's Checked and the command's Pressed are set together. Most
' handlers show, minimize or restore one child window through its default instance, using
' DPI-scaled sizes, and RestoreChildWindow and ToggleChildWindow hold the shared restore and
' toggle steps. Other handlers compact an Access database through the Jet engine in up to three
' password stages, check for and install updates, show registration status, set the auto-save
' interval and preview .RNSr files. SerializeSettingsData writes a fixed default layout to the
' user settings.
Imports System.IO
Imports C1.Win.C1Command
Imports CryptoRegLib
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Foundation.Classes

Partial Public Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the frmFarm default instance in three cases. A minimized window is restored and
    ''' checked, and a shown one is minimized and unchecked. A hidden one is sized to 1020 by 850
    ''' scaled units, placed at the top just right of the map window, made an MDI child and shown.
    ''' </summary>
    Private Sub InputsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InputsToolStripMenuItem.Click, C1Command3.Click
        Dim dForm As frmFarm

        dForm = frmFarm
        If dForm.Visible = True Then
            If dForm.WindowState = FormWindowState.Minimized Then
                ' Rectangle takes x, y, width, height, so the fallback bounds give the same place
                ' and size as the hidden case.
                RestoreChildWindow(dForm, New Rectangle(frmMap.Width, 0, 1020 * DPIyF, 850 * DPIxF))
                InputsToolStripMenuItem.Checked = True
                C1Command3.Pressed = True
                dForm.BringToFront()
            Else
                InputsToolStripMenuItem.Checked = False
                C1Command3.Pressed = False
                dForm.WindowState = FormWindowState.Minimized
            End If
        Else
            InputsToolStripMenuItem.Checked = True
            C1Command3.Pressed = True
            dForm.Height = 850 * DPIxF
            dForm.Width = 1020 * DPIyF
            dForm.Top = 0
            dForm.Left = frmMap.Width
            ' MdiParent is set before Show so the form opens inside this window.
            dForm.MdiParent = Me
            dForm.Show()
            dForm.BringToFront()
        End If

        ' Only this local reference is cleared; the default instance lives on for the next click.
        dForm = Nothing
    End Sub

    ''' <summary>
    ''' Same three-way toggle as the Inputs window, here for frmFeeds: 1350 by 930 scaled units, 100
    ''' from the top, just right of the ration window's width.
    ''' </summary>
    Private Sub FeedsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FeedsToolStripMenuItem.Click, C1Command4.Click
        Dim dForm As frmFeeds

        dForm = frmFeeds
        If dForm.Visible = True Then
            If dForm.WindowState = FormWindowState.Minimized Then
                ' The fallback bounds match the position and size of the hidden case.
                RestoreChildWindow(dForm, New Rectangle(frmRation.Width, 100, 1350 * DPIyF, 930 * DPIxF))
                FeedsToolStripMenuItem.Checked = True
                C1Command4.Pressed = True
                dForm.BringToFront()
            Else
                FeedsToolStripMenuItem.Checked = False
                C1Command4.Pressed = False
                dForm.WindowState = FormWindowState.Minimized
            End If
        Else
            FeedsToolStripMenuItem.Checked = True
            C1Command4.Pressed = True
            dForm.Height = 930 * DPIxF
            dForm.Width = 1350 * DPIyF
            dForm.Top = 100
            dForm.Left = frmRation.Width
            dForm.MdiParent = Me
            dForm.Show()
            dForm.BringToFront()
        End If

        dForm = Nothing
    End Sub

    ''' <summary>
    ''' Puts the map window at the origin, 580 scaled high and 530 wide; ToggleChildWindow takes
    ''' height before width.
    ''' </summary>
    Private Sub MapGASToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MapGASToolStripMenuItem.Click, C1Command1.Click
        ToggleChildWindow(frmMap, MapGASToolStripMenuItem, C1Command1, 580 * DPIxF, 530 * DPIyF, 0, 0)
    End Sub

    Private Sub RationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RationToolStripMenuItem.Click, C1Command2.Click
        ' The ration window starts under the map window, since its top is frmMap.Height. For
        ' example, with a map 580 high the ration window starts at y 580.
        ToggleChildWindow(frmRation, RationToolStripMenuItem, C1Command2, 630 * DPIxF, 530 * DPIyF, frmMap.Height, 0)
    End Sub

    ''' <summary>
    ''' The RALRANIX for R window, placed as the default layout places it: at the top, its right
    ''' edge on the Feeds window's.
    ''' </summary>
    Private Sub C1Command7_Click(sender As Object, e As EventArgs) Handles C1Command7.Click, RALRANIXForRToolStripMenuItem.Click
        ' Example with scale factors of 1: if Feeds is at left 530 with width 1350, left is 530 +
        ' 1350 − 1040 = 840. The window then ends at x 1880, Feeds' right edge. CInt keeps the
        ' subtraction in Integer.
        ToggleChildWindow(frmR, RALRANIXForRToolStripMenuItem, C1Command7, 890 * DPIxF, 1040 * DPIyF, 0, frmFeeds.Left + frmFeeds.Width - CInt(1040 * DPIyF))
    End Sub

    ''' <summary>
    ''' Brings a minimized child window back. Under Mono a minimized MDI child set to Normal can keep
    ''' its minimized size: it then gets the bounds its Bounds held while minimized, or when those
    ''' are the minimized ones too, the given default bounds.
    ''' </summary>
    Private Sub RestoreChildWindow(dForm As Form, Optional defaultBounds As Rectangle = Nothing)
        ' Read before the state change, because setting WindowState alters Bounds.
        Dim normalBounds As Rectangle = dForm.Bounds
        Dim minimizedHeight As Integer = SystemInformation.MinimizedWindowSize.Height

        dForm.WindowState = FormWindowState.Normal
        ' Example with a minimized height of 30: a form still 30 high after Normal gets the saved
        ' bounds if they are, say, 850 high. If those are 30 high too, it gets defaultBounds. When
        ' the caller passed none, Nothing gives an empty Rectangle and the form is left as it is.
        If dForm.Height <= minimizedHeight Then
            If normalBounds.Height > minimizedHeight Then
                dForm.Bounds = normalBounds
            ElseIf Not defaultBounds.IsEmpty Then
                dForm.Bounds = defaultBounds
            End If
        End If
    End Sub

    ''' <summary>
    ''' The toggle of the Inputs and Feeds windows for another child window: a minimized window is
    ''' restored, a shown one minimized, and a hidden one sized, placed and shown.
    ''' </summary>
    Private Sub ToggleChildWindow(dForm As Form, menuItem As ToolStripMenuItem, command As C1Command, height As Integer, width As Integer, top As Integer, left As Integer)
        ' Only a visible, non-minimized window is minimized. A minimized window and a hidden one
        ' both go to Else, where Visible tells a restore from a first show.
        If dForm.Visible = True AndAlso dForm.WindowState <> FormWindowState.Minimized Then
            menuItem.Checked = False
            command.Pressed = False
            dForm.WindowState = FormWindowState.Minimized
        Else
            menuItem.Checked = True
            command.Pressed = True
            If dForm.Visible = True Then
                ' Rectangle wants x, y, width, height, so the parameters are put in that order
                ' here.
                RestoreChildWindow(dForm, New Rectangle(left, top, width, height))
            Else
                dForm.Height = height
                dForm.Width = width
                dForm.Top = top
                dForm.Left = left
                dForm.MdiParent = Me
                dForm.Show()
            End If
            dForm.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens a new, non-MDI Feed Library form on each click, so several can be open at once.
    ''' </summary>
    Private Sub FeedLibraryToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FeedLibraryToolStripMenuItem.Click, C1Command12.Click
        Dim dForm As frmFeedLibrary

        dForm = New frmFeedLibrary
        dForm.Show()
    End Sub

    ''' <summary>
    ''' Modal, so the main window waits until the dialog closes.
    ''' </summary>
    Private Sub ManagementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManagementToolStripMenuItem.Click
        frmFeedLibraryDatabases.ShowDialog()
    End Sub

    ''' <summary>
    ''' Compacts the chosen Access database into a temp file through the late-bound JRO Jet engine,
    ''' then puts the result in place of the original. Passwords are tried in order: none, a
    ''' built-in one, then what the user types, until one works or the user cancels. bRepairDatabase
    ''' records success; only then is the original replaced.
    ''' </summary>
    Private Sub RepairCompressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RepairCompressToolStripMenuItem.Click
        Dim strDatabasePath As String = String.Empty
        Dim strConnection1 As String = ""
        Dim strConnection2 As String = ""
        Dim PWD As String = ""

        With openFileDialog
            .InitialDirectory = CommonHelper.path_Default_DatabaseData
            .Multiselect = False
            .CheckFileExists = True
            .FileName = ""
            .Filter = "Access Files (*.mdb;*.accdb)|*.mdb;*.accdb"
        End With

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            'Get the database path
            strDatabasePath = openFileDialog.FileName

            ' Get a temp database name to work with
            Dim strBackupFilePath As String = System.IO.Path.GetTempFileName()
            ' Delete the temp file, compact and repair will fail (silently) if database already exists!
            File.Delete(strBackupFilePath)

            'Create a Jet engine to work with
            Dim bRepairDatabase As Boolean = False 'Flag
            ' CreateObject needs the JRO COM component to be registered; a failure here is outside
            ' the Try below.
            Dim oJetEngine = CreateObject("JRO.JetEngine")

            Try
                ' Source and destination strings carry the same engine type.
                strConnection1 = CommonHelper.Conn_Provider & strDatabasePath & ";Jet OLEDB:Engine Type=5"
                strConnection2 = CommonHelper.Conn_Provider & strBackupFilePath & ";Jet OLEDB:Engine Type=5"

                'Compact db withOUT password
                oJetEngine.CompactDatabase(strConnection1, strConnection2)

                bRepairDatabase = True

            Catch ex As Exception
                ' The next stage starts only when the message text is exactly this. Any other
                ' error, or this error worded differently, is shown, and bRepairDatabase stays
                ' False.
                If ex.Message = "Not a valid password." Then
                    ' The built-in password for the second attempt, decrypted only after a
                    ' compaction without a password has failed.
                    Dim strPWDDB As String = New clsCrypto().StringDecrypt("rW/7rLDjPXwceasOLGA73Q==", CommonHelper.Keytext)
                    Dim strOLEDBProviderPWD As String = "Jet OLEDB:Database Password=" & strPWDDB & ";"
                    Try
                        strConnection1 = CommonHelper.Conn_Provider & strDatabasePath & ";Jet OLEDB:Engine Type=5;" & strOLEDBProviderPWD
                        strConnection2 = CommonHelper.Conn_Provider & strBackupFilePath & ";Jet OLEDB:Engine Type=5;" & strOLEDBProviderPWD

                        'Compact db with password
                        oJetEngine.CompactDatabase(strConnection1, strConnection2)

                        bRepairDatabase = True

                    Catch ex2 As Exception
                        ' The loop's first pass uses PWD while it is still empty, so it fails and
                        ' leads to the "Password required!" prompt. Later failures show "Invalid
                        ' password!".
                        If ex2.Message = "Not a valid password." Then
                            Do
                                Try
                                    strConnection1 = CommonHelper.Conn_Provider & strDatabasePath & ";Jet OLEDB:Engine Type=5;Jet OLEDB:Database Password=" & PWD & ";"
                                    strConnection2 = CommonHelper.Conn_Provider & strBackupFilePath & ";Jet OLEDB:Engine Type=5;Jet OLEDB:Database Password=" & PWD & ";"

                                    'Compact db with password
                                    oJetEngine.CompactDatabase(strConnection1, strConnection2)

                                    bRepairDatabase = True

                                    Exit Do

                                Catch exLoop As Exception
                                    If exLoop.Message = "Not a valid password." Then
                                        Dim frm As frmPromptPassword

                                        ' A password made only of spaces counts as none, so the
                                        ' first prompt wording appears again.
                                        If PWD.Trim = "" Then
                                            'ask for password
                                            frm = New frmPromptPassword("Password required!", "The selected database is password protected. Please enter" & Environment.NewLine & _
                                                                     "password to continue the database compression and repair.")
                                            frm.ShowDialog()
                                        Else
                                            'try again decrypting
                                            frm = New frmPromptPassword("Invalid password!", "The password entered is incorrect. Please enter the correct" & Environment.NewLine & _
                                                                  "password to continue the database compression and repair.")
                                            frm.ShowDialog()
                                        End If

                                        ' Cancel leaves the loop with bRepairDatabase False, which
                                        ' is reported below as a cancelled compaction.
                                        If frm.BtnPressed = "Cancel" Then
                                            Exit Do
                                        Else
                                            ' The typed password is used as entered on the loop's
                                            ' next pass.
                                            PWD = frm.Password
                                        End If
                                    Else
                                        'not a decrypting error
                                        MessageBox.Show("Error encountered while compressing and repairing database." & Environment.NewLine & _
                                                        exLoop.Message, "Compress & Repair", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Do
                                    End If
                                End Try
                            Loop
                        Else
                            'not a decrypting error
                            MessageBox.Show("Error encountered while compressing and repairing database." & Environment.NewLine & _
                                            ex2.Message, "Compress & Repair", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Try
                        End If
                    End Try
                Else
                    'not a decrypting error
                    MessageBox.Show("Error encountered while compressing and repairing database." & Environment.NewLine & _
                                    ex.Message, "Compress & Repair", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Try
                End If
            End Try

            ' The temp file exists only if CompactDatabase wrote it, since it was deleted
            ' beforehand.
            If bRepairDatabase Then
                'Check for the files (Temp and the selected file from the dialog)
                If File.Exists(strBackupFilePath) AndAlso File.Exists(strDatabasePath) Then
                    'Delete the original file from the dialog
                    Try
                        ' The original is deleted first because File.Copy without an overwrite
                        ' flag throws when the target exists. If the copy then fails, the
                        ' compacted copy is still at the temp path.
                        File.Delete(strDatabasePath)
                        'Copy the temp file to the original file location with the original filename
                        File.Copy(strBackupFilePath, strDatabasePath)
                        'Delete the temp file
                        File.Delete(strBackupFilePath)
                        MessageBox.Show("Database was compressed and repaired successfully.", "Compress & Repair", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show("Error encountered while copying compressed database." & Environment.NewLine & _
                                        ex.Message, "Compress & Repair", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Else
                ' Also reached after any stage's error message, since those leave the flag False.
                MessageBox.Show("Database compression and repair was cancelled.", "Compress & Repair", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub DefaultLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultLayoutToolStripMenuItem.Click
        Call Me.ResetWindows()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Asks clsWebUpdate whether a newer build than the running assembly's version exists, then
    ''' offers to download and install it. After each call the object's blnError and strErrorMsg are
    ''' checked, and its webmessage, webpath and isinstalling steer the next step. Any exception is
    ''' shown, and then the download page opens.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateToolStripMenuItem.Click
        Dim strmsg As String
        Dim dlgResult As DialogResult
        Dim blnError As Boolean
        Dim blnresult As Boolean
        Dim obj As WebUpdate.clsWebUpdate

        blnError = False

        Try
            'Create new object
            obj = New WebUpdate.clsWebUpdate

            'Define object
            obj.url = My.Settings.RuminantSystemURL
            obj.updatefile = "update.txt"
            obj.setupfilename = "ralranix_setup.zip"
            obj.appname = "ralranix"
            obj.runfilename = "ralranix_setup.exe"
            obj.appdescription = "Ruminant Nutrition System"
            obj.appmajor = My.Application.Info.Version.Major
            obj.appminor = My.Application.Info.Version.Minor
            obj.appbuild = My.Application.Info.Version.Build
            obj.apprevision = My.Application.Info.Version.Revision
            obj.downloadit = False
            obj.savedownloadedfile = True
            obj.installit = True

            'Chek update
            blnresult = obj.CheckUpdate()
            ' Errors are checked before the result, so a failed check never reports "latest
            ' version".
            If obj.blnError = True Then
                MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & obj.strErrorMsg, "Update RALRANIX", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If blnresult = True Then
                    strmsg = String.Empty
                    If obj.webmessage.Length > 0 Then
                        strmsg = Environment.NewLine & Environment.NewLine & obj.webmessage
                    End If

                    dlgResult = MessageBox.Show("Do you want to download and install the latest version?" & strmsg, "Update RALRANIX", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If dlgResult = DialogResult.Yes Then
                        blnresult = False

                        ' A non-empty webpath from the check replaces the URL used for the
                        ' download.
                        If obj.webpath.Length > 0 Then
                            obj.url = obj.webpath
                        End If

                        blnresult = obj.DownloadUpdate_Progress()
                        If blnresult = False Then
                            If obj.blnError = True Then
                                MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & obj.strErrorMsg, "Update RALRANIX", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show("The download and installation failed", "Update RALRANIX", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Else
                            dlgResult = MessageBox.Show("The download was successful and the installation will start soon. This instance will be closed. Do you want to save the simulation file?", "Update RALRANIX", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If dlgResult = DialogResult.Yes Then
                                If UnsavedChangesExist() Then
                                    ' MessageBox.Show returns a DialogResult that is stored as
                                    ' MsgBoxResult. Yes, No and Cancel have equal values in both
                                    ' enums, so the comparisons below hold.
                                    Dim response As MsgBoxResult = MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("INFO_SAVE_CHANGES_TO"), "Save changes to") & " " & CommonHelper.CurrentSimulationFile & "?", CommonHelper.ApplicationTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                                    If response = MsgBoxResult.Yes Then
                                        'save
                                        Save()
                                    ElseIf response = MsgBoxResult.Cancel Then
                                        'user cancelled
                                        Exit Sub
                                    ElseIf response = MsgBoxResult.No And CommonHelper.FirstSave Then
                                        ' Declining to save while CommonHelper.FirstSave is set
                                        ' removes the current simulation file.
                                        CommonHelper.RemoveFile(CommonHelper.CurrentSimulationFile)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    MessageBox.Show("The current version is the latest version", "Update RALRANIX", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            ' isinstalling is read even when nothing was downloaded. When it is set, the window
            ' closes and End stops the whole process at once.
            If obj.isinstalling Then
                Me.Close()
                Me.Dispose()
                End
            End If

            obj = Nothing
        Catch ex As Exception
            blnError = True
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message, "RALRANIX", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally runs on every path, but only the Catch sets blnError, so the page opens only
            ' after an exception.
            If blnError Then Process.Start("https://www.ruminant-system.example/ralranix.html#Download")
        End Try
    End Sub

    Private Sub WebsiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WebsiteToolStripMenuItem.Click
        Try
            ' The system's opener (xdg-open) shows the page in the user's browser.
            System.Diagnostics.Process.Start("xdg-open", "https://www.ruminant-system.example/ralranix.html")
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message, "RALRANIX", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Configures the registration object and reports its state. ProtectionType 1 and
    ''' Protectionvalue "0" are set before CheckReg, which may change both. Example: a True result
    ''' with type 2 and value "12" shows "Evaluations days left: 12". An empty value opens the
    ''' registration dialog instead, and a False result shows nothing.
    ''' </summary>
    Private Sub RegisterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegisterToolStripMenuItem.Click
        Try
            Dim obj As CryptoRegLib.clsReg
            obj = New clsReg()
            obj.MaxAttempt = 5
            obj.ProtectionType = 1
            obj.Protectionvalue = "0"
            obj.LinkRegistration = "https://www.ruminant-system.example/ralranix.html"

            'registry
            obj.Pathname = My.Application.Info.DirectoryPath
            obj.RegAppName = "CiaLOT8"
            obj.RegSectionName = "Registration"
            ' CInt throws when Keytext is not numeric text; the Catch below shows that error.
            obj.Passwordcode = CInt(CommonHelper.Keytext)
            obj.ApplicationName = "Ruminant Nutrition System"
            obj.RegisterNow = True

            If obj.CheckReg() = True Then
                If obj.Protectionvalue = "" Then
                    obj.ShowReg()
                Else
                    ' Types 1, 2 and 3 report evaluations left, days left and an end date; any
                    ' other type reports failure.
                    Select Case CInt(obj.ProtectionType)
                        Case 1
                            MessageBox.Show("Evaluations left: " & obj.Protectionvalue, "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Case 2
                            MessageBox.Show("Evaluations days left: " & obj.Protectionvalue, "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Case 3
                            MessageBox.Show("Evaluation until: " & obj.Protectionvalue, "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Case Else
                            MessageBox.Show("Registration failed", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Select
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message, "RALRANIX", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all five interval items, and the seconds come from the clicked item's
    ''' exact Text. A label worded differently matches none, and the stored interval is kept.
    ''' Example: "5 minutes" gives 300 seconds and a timer interval of 300000 ms.
    ''' </summary>
    Private Sub MinuteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MinuteToolStripMenuItem.Click, _
                                                                                        MinutesToolStripMenuItem.Click, _
                                                                                        MinutesToolStripMenuItem1.Click, _
                                                                                        MinutesToolStripMenuItem2.Click, _
                                                                                        MinutesToolStripMenuItem3.Click
        Dim seconds As Integer
        Dim settingsData As RALRANIXSettings

        settingsData = New RALRANIXSettings
        seconds = settingsData.UserSettings.AutoSave.Interval
        If DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Text = "1 minute" Then seconds = 60
        If DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Text = "2 minutes" Then seconds = 120
        If DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Text = "5 minutes" Then seconds = 300
        If DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Text = "10 minutes" Then seconds = 600
        If DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Text = "20 minutes" Then seconds = 1200

        ' The loop variable's type casts every drop-down entry to ToolStripMenuItem, so the menu
        ' may hold only such items. Clearing all checks and then checking the sender leaves one
        ' choice checked.
        For Each item As System.Windows.Forms.ToolStripMenuItem In AutoSaveToolStripMenuItem1.DropDownItems
            item.Checked = False
        Next

        DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Checked = True
        ' The value is written to the RALRANIXSettings instance created in this handler.
        settingsData.UserSettings.AutoSave.Interval = seconds
        ' No interval chosen yet (0) keeps the timer's, as a timer refuses 0.
        If seconds > 0 Then timerAutoSave.Interval = seconds * 1000
    End Sub

    ''' <summary>
    ''' The preview form is created before the dialog and is never shown if the user cancels. Both
    ''' flags are set False before Show.
    ''' </summary>
    Private Sub DocPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocPreviewToolStripMenuItem.Click
        Dim frmRNSr As RALRANIX.frmRNSforRPreview

        frmRNSr = New RALRANIX.frmRNSforRPreview
        With openFileDialog
            .Filter = "RALRANIX for R (*.RNSr)|*.RNSr|All Files (*.*)|*.*"
            .Title = "Open"
            .CheckFileExists = True
            .Multiselect = False
        End With
        If openFileDialog.ShowDialog() = DialogResult.OK Then
            frmRNSr.strFileName = openFileDialog.FileName
            frmRNSr.boolProcessRNSr = False
            frmRNSr.boolOpenRNSfile = False
            frmRNSr.Show()
        End If
    End Sub

    ''' <summary>
    ''' The toolbar twin of the Doc Preview item, with the same steps, so a change to one belongs in
    ''' both.
    ''' </summary>
    Private Sub C1Command5_Click(sender As Object, e As EventArgs) Handles C1Command5.Click
        Dim frmRNSr As RALRANIX.frmRNSforRPreview

        frmRNSr = New RALRANIX.frmRNSforRPreview
        With openFileDialog
            .Filter = "RALRANIX for R (*.RNSr)|*.RNSr|All Files (*.*)|*.*"
            .Title = "Open"
            .CheckFileExists = True
            .Multiselect = False
        End With
        If openFileDialog.ShowDialog() = DialogResult.OK Then
            frmRNSr.strFileName = openFileDialog.FileName
            frmRNSr.boolProcessRNSr = False
            frmRNSr.boolOpenRNSfile = False
            frmRNSr.Show()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other toggles, restoring here passes no fallback bounds, and a shown window is
    ''' hidden rather than minimized. A menu-item click (a ToolStripDropDownItem) hides a shown
    ''' window. A toolbar click only keeps it shown and brings it forward.
    ''' </summary>
    Private Sub C1Command6_Click(sender As Object, e As EventArgs) Handles C1Command6.Click, ParametersToolStripMenuItem.Click
        Dim dForm As frmParms

        dForm = frmParms
        If dForm.Visible = True Then
            If dForm.WindowState = FormWindowState.Minimized Then
                RestoreChildWindow(dForm)
                ParametersToolStripMenuItem.Checked = True
                C1Command6.Pressed = True
                dForm.BringToFront()
            Else
                If TypeOf sender Is ToolStripDropDownItem Then
                    ParametersToolStripMenuItem.Checked = False
                    C1Command6.Pressed = False
                    dForm.Hide()
                Else
                    ParametersToolStripMenuItem.Checked = True
                    C1Command6.Pressed = True
                    dForm.BringToFront()
                End If
            End If
        Else
            ' A hidden window can still have WindowState Minimized, so it is restored before it is
            ' shown again.
            If dForm.WindowState = FormWindowState.Minimized Then
                RestoreChildWindow(dForm)
            End If

            ParametersToolStripMenuItem.Checked = True
            C1Command6.Pressed = True
            dForm.MdiParent = Me
            dForm.Show()
            dForm.BringToFront()
        End If

        dForm = Nothing
    End Sub

    Private Sub FromCPMDairy308ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FromCPMDairy308ToolStripMenuItem.Click
        ' frmImport reads the CPM-Dairy ration file (.ssn) named by CurrentImportFile.
        importFileDialog.FileName = ""
        If importFileDialog.ShowDialog() = DialogResult.OK Then
            CommonHelper.CurrentImportFile = importFileDialog.FileName
            ' A new import form is created for each file chosen and shown modeless.
            Dim dForm As New frmImport
            dForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Writes fixed default layout values rather than the windows' current positions. The sizes are
    ''' the scaled ones the toggles use, and every Top and Left is 0. Decimal precision and the
    ''' mix-ingredient flag come from frmFeeds controls, and AutoSave is replaced by a new AutoSave.
    ''' Returns True after CommonHelper.SerializeSettingsData; a failure is rethrown, so it never
    ''' returns False.
    ''' </summary>
    Private Function SerializeSettingsData() As Boolean
        Dim settingsData As RALRANIXSettings

        settingsData = New RALRANIXSettings
        Try
            settingsData.UserSettings.DecimalPrecision = Convert.ToInt32(frmFeeds.NumericUpDown1.Value)
            settingsData.UserSettings.AutoSave = New AutoSave
            settingsData.UserSettings.ShowMixIngredients = frmFeeds.CheckBox5.Checked
            settingsData.UserSettings.RationPercentageAdjustOption = CommonHelper.RationPercentage_ManualAdjust

            settingsData.UserSettings.FormMdi_Height = 1080 * DPIxF
            settingsData.UserSettings.FormMdi_Width = 1550 * DPIyF
            settingsData.UserSettings.FormMdi_Top = 0
            settingsData.UserSettings.FormMdi_Left = 0
            settingsData.UserSettings.FormFarm_Height = 850 * DPIxF
            settingsData.UserSettings.FormFarm_Width = 1020 * DPIyF
            settingsData.UserSettings.FormFarm_Top = 0
            settingsData.UserSettings.FormFarm_Left = 0
            settingsData.UserSettings.FormFeeds_Height = 930 * DPIxF
            settingsData.UserSettings.FormFeeds_Width = 1350 * DPIyF
            settingsData.UserSettings.FormFeeds_Top = 0
            settingsData.UserSettings.FormFeeds_Left = 0
            settingsData.UserSettings.FormMap_Height = 580 * DPIxF
            settingsData.UserSettings.FormMap_Width = 530 * DPIyF
            settingsData.UserSettings.FormMap_Top = 0
            settingsData.UserSettings.FormMap_Left = 0
            settingsData.UserSettings.FormRation_Height = 630 * DPIxF
            settingsData.UserSettings.FormRation_Width = 530 * DPIyF
            settingsData.UserSettings.FormRation_Top = 0
            settingsData.UserSettings.FormRation_Left = 0
            settingsData.UserSettings.FormReports_Height = 500 * DPIxF
            settingsData.UserSettings.FormReports_Width = 500 * DPIyF
            settingsData.UserSettings.FormReports_Top = 0
            settingsData.UserSettings.FormReports_Left = 0

            CommonHelper.SerializeSettingsData(settingsData)

            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' The dialog's result is not used here.
    ''' </summary>
    Private Sub PrinterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrinterToolStripMenuItem.Click
        PrintDialog.ShowDialog()
    End Sub
End Class
