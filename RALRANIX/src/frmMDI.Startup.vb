' Starts the main MDI window. On load it picks an installed ACE OLEDB provider from the registry,
' scales the toolbar to the screen DPI, and shows a progress panel on its own background thread
' while a simulation file opens. The file comes from a /f command-line argument, else from the
' last-used file, else from a new default path, and the program exits if none is chosen; the feed
' databases are loaded after that. Once the window is shown, a registration check runs that can
' end the program, followed by web checks for a newer release and for R scripts missing locally.
' Move and Resize handlers keep the window's bounds in CommonHelper, and setCultureInfo switches
' the UI language from saved settings.
Imports System.Threading
Imports C1.Win.C1Command
Imports WebUpdate
Imports CryptoRegLib
Imports System.Globalization
Imports System.IO
Imports System.Data
Imports Microsoft.Win32
Imports System.Net
Imports System.Text
Imports RALRANIX.ClassDefinitions

Partial Public Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Progress panel that OpenProgressWindow creates and shows modally on the threadProgress
    ''' thread; it is shared so it outlives that method.
    ''' </summary>
    Private Shared objModal As frmProgressPanel
    ''' <summary>
    ''' Background thread that owns the progress panel's message loop during startup.
    ''' </summary>
    Private Shared threadProgress As Thread

    ''' <summary>
    ''' Path of the previously used simulation file; Load reopens it only when no file came from the
    ''' command line and the file still exists on disk.
    ''' </summary>
    Private Shared LastFileName As String

    ''' <summary>
    ''' Runs the whole startup sequence. The inner Try covers file and database loading, so a
    ''' failure there shows a message and startup still goes on to show the window; anything failing
    ''' later, including the registration and web checks, lands in the outer Catch.
    ''' </summary>
    Private Sub frmMDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Picks the ACE OLEDB provider by scanning registered class names. Subkeys are visited
            ' in the order GetSubKeyNames returns them, and the first one naming version 12.0,
            ' 14.0, 15.0 or 16.0 wins; if none does, Conn_Provider keeps whatever value it already
            ' had.
            Dim regKey = Registry.LocalMachine.OpenSubKey("Software\Classes")
            If regKey IsNot Nothing Then
                Dim arrSubKeys() As String = regKey.GetSubKeyNames

                For Each strKey In arrSubKeys
                    If strKey.Contains("Microsoft.ACE.OLEDB") Then
                        If strKey.Contains("Microsoft.ACE.OLEDB.12.0") Then

                            ' The stored value ends in Data Source=, ready for a database path to
                            ' be appended.
                            CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.12.0;" & "Data Source="
                            Exit For
                        ElseIf strKey.Contains("Microsoft.ACE.OLEDB.14.0") Then

                            CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.14.0;" & "Data Source="
                            Exit For
                        ElseIf strKey.Contains("Microsoft.ACE.OLEDB.15.0") Then

                            CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.15.0;" & "Data Source="
                            Exit For
                        ElseIf strKey.Contains("Microsoft.ACE.OLEDB.16.0") Then

                            CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.16.0;" & "Data Source="
                            Exit For
                        End If
                    End If
                Next
            End If

            'Setting the DPI factor based on the current screen's DPI settings.
            SetLocation(DPIxF, DPIyF)

            With C1ToolBar1
                ' Sizes scale with the factor from SetLocation. At 96 DPI the factor is 0.667,
                ' giving a 43-pixel minimum button, a 64-pixel width and heights between 43 and
                ' 85; at 144 DPI the factor is 1 and the base numbers are used unchanged.
                .MinButtonSize = CInt(64 * DPIxF)
                .ButtonWidth = CInt(96 * DPIxF)

                ' A width of 0 leaves the width unbounded, so only the toolbar height is limited.
                .MaximumSize = New System.Drawing.Size(0, Convert.ToInt32(128 * DPIxF))
                .MinimumSize = New System.Drawing.Size(0, Convert.ToInt32(64 * DPIxF))
            End With

            ' The panel runs on its own thread so it keeps repainting while this thread is busy
            ' loading files; IsBackground lets the process end without waiting for it.
            threadProgress = New Thread(AddressOf OpenProgressWindow)
            threadProgress.IsBackground = True
            threadProgress.Start()
            threadProgress.Name = "ProgressReporter"

            Dim strMessage As String

            Try
                ' Command() is the raw argument string; arguments are parsed only when it is
                ' non-empty.
                If Command() <> "" Then
                    strMessage = CommonHelper.languageResourceManager.GetString("PROGRESS_MSG_OPENING_FILE")
                    If strMessage Is Nothing Then strMessage = "Opening Simulation File..."

                    UpdateProgress(30, strMessage)    'This frmMDI_Load may take some time, so this is for the progress status for the respective forms.

                    Dim iCount As Integer = My.Application.CommandLineArgs.Count
                    Dim i As Integer = 0
                    Dim arg As String = String.Empty
                    ' Each argument is a two-character switch followed directly by its value, with
                    ' no space: /Fherd.xml gives the switch /f and the file herd.xml. Switches are
                    ' matched case-insensitively, and unknown ones are ignored.
                    Do While i < iCount
                        arg = My.Application.CommandLineArgs(i)
                        Select Case arg.Substring(0, 2).ToLower() '' Convert strArgument to lower case
                            Case "/f"
                                Dim strFile As String = arg.Substring(2)

                                ' Files that do not exist are skipped silently. When several /f
                                ' arguments name existing files, each is loaded in turn and added
                                ' to the recent files list, and the last one stays current.
                                If File.Exists(strFile) Then
                                    CommonHelper.CurrentSimulationFile = strFile
                                    ' FirstSave is False for a file opened from disk and True only
                                    ' in the new-file branch further down.
                                    CommonHelper.FirstSave = False

                                    RALRANIXGlobal.ClearData()
                                    DeSerializeUserData()

                                    ' The version flag is tested only after the file has been
                                    ' deserialized; the same notice is repeated in the last-file
                                    ' and new-file branches.
                                    If CommonHelper.RALRANIXPreviousVersion Then

                                        strMessage = CommonHelper.languageResourceManager.GetString("PREVIOUS_VERSION_DETECTED")
                                        If strMessage Is Nothing Then strMessage = "The current simulation file was updated to the latest version of RALRANIX. The original simulation was saved as .BAK file"

                                        MessageBox.Show(strMessage, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If

                                    ' Takes the file name after the last directory separator. For
                                    ' C:\Sims\Herd.rns, LastIndexOf gives 7, so position is 8 and
                                    ' strSimFile is Herd.rns; with no separator, LastIndexOf gives
                                    ' -1, position is 0 and the whole string is kept.
                                    Dim position As Integer = CommonHelper.CurrentSimulationFile.LastIndexOf(Path.DirectorySeparatorChar) + 1
                                    Dim strSimFile As String = CommonHelper.CurrentSimulationFile.Substring(position)

                                    addToRecentFilesList(strSimFile, CommonHelper.CurrentSimulationFile)
                                    refreshRecentFilesList()

                                    frmFeeds.LoadUserFeedBank(True, -1)
                                    frmRation.SetOptions()
                                    frmMap.RefreshMap()

                                    frmFeeds.LoadMixesList()
                                End If

                            ' The /r switch hands the file to the R Script preview form instead of
                            ' loading it as the current simulation, so CurrentSimulationFile stays
                            ' empty and the last-file fallback below still runs.
                            Case "/r"   'Pass the filename associated for opening RALRANIX for R Script feature 
                                Dim strRALRANIXFile As String = arg.Substring(2)

                                If File.Exists(strRALRANIXFile) Then

                                    Dim objPreviewForm As New frmRNSforRPreview With {
                                                                                        .strFileName = strRALRANIXFile,
                                                                                        .boolProcessRNSr = False,
                                                                                        .boolOpenRNSfile = True
                                                                                     }
                                    objPreviewForm.Show()
                                End If
                        End Select

                        i += 1
                    Loop
                End If

                ' setNewLastFile runs before LastFileName is tested, so the test uses the value as
                ' that call leaves it.
                setNewLastFile()

                ' Reopens the previous file only when no /f argument loaded one and the last file
                ' still exists.
                If CommonHelper.CurrentSimulationFile = String.Empty And File.Exists(LastFileName) Then
                    strMessage = CommonHelper.languageResourceManager.GetString("PROGRESS_MSG_OPENING_PREVIOUS_FILE")
                    If strMessage Is Nothing Then strMessage = "Opening Previous Simulation File..."
                    UpdateProgress(30, strMessage)    'This frmMDI_Load may take some time, so this is for the progress status for the respective forms.
                    ' Lets this thread process pending window messages before the long
                    ' deserialization starts.
                    Application.DoEvents()
                    CommonHelper.CurrentSimulationFile = LastFileName
                    CommonHelper.FirstSave = False

                    RALRANIXGlobal.ClearData()
                    DeSerializeUserData()

                    If CommonHelper.RALRANIXPreviousVersion Then

                        strMessage = CommonHelper.languageResourceManager.GetString("PREVIOUS_VERSION_DETECTED")
                        If strMessage Is Nothing Then strMessage = "The current simulation file was updated to the latest version of RALRANIX. The original simulation was saved as .BAK file"

                        MessageBox.Show(strMessage, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                    ' Settings read for LastFileName are applied to the feed form before
                    ' LoadMixesList runs: decimal precision goes into NumericUpDown1 and the
                    ' show-mix-ingredients flag into CheckBox5.
                    Dim objSettings As RALRANIXSettings = CommonHelper.DeSerializeSettingsData(LastFileName)

                    With frmFeeds
                        ' Each child form is restored to Normal window state before it is
                        ' refreshed.
                        .WindowState = FormWindowState.Normal
                        .LoadUserFeedBank(True, -1)
                        .NumericUpDown1.Value = objSettings.UserSettings.DecimalPrecision
                        .CheckBox5.Checked = objSettings.UserSettings.ShowMixIngredients

                        .LoadMixesList()
                    End With

                    frmFarm.WindowState = FormWindowState.Normal

                    With frmRation
                        .WindowState = FormWindowState.Normal
                        .SetOptions()
                    End With

                    With frmMap
                        .WindowState = FormWindowState.Normal
                        .RefreshMap()
                    End With

                    If frmR.Visible Then
                        frmR.C1Button5.PerformClick()
                    End If
                End If

                ' Reached when neither the command line nor the last file supplied a simulation.
                If CommonHelper.CurrentSimulationFile = String.Empty Then
                    strMessage = CommonHelper.languageResourceManager.GetString("PROGRESS_MSG_NEW_FILE")
                    If strMessage Is Nothing Then strMessage = "Creating New Simulation File..."
                    UpdateProgress(30, strMessage)    'This frmMDI_Load may take some time, so this is for the progress status for the respective forms.

                    CommonHelper.CurrentSimulationFile = CommonHelper.GetDefaultSimFilePath()  ' If the user selects Cancel for the open file dialog then close the application.

                    ' An empty path stops startup. ForceExit is set, Application.Exit is requested
                    ' and Return leaves Load at once, so no database, registration or web check
                    ' runs; the Finally still resets the cursor.
                    If CommonHelper.CurrentSimulationFile = String.Empty Then
                        CommonHelper.ForceExit = True
                        Application.Exit()
                        Return
                    Else
                        ' FirstSave True marks the simulation as new; the two branches that open
                        ' an existing file set it False.
                        CommonHelper.FirstSave = True

                        DeSerializeUserData()

                        If CommonHelper.RALRANIXPreviousVersion Then

                            strMessage = CommonHelper.languageResourceManager.GetString("PREVIOUS_VERSION_DETECTED")
                            If strMessage Is Nothing Then strMessage = "The current simulation file was updated to the latest version of RALRANIX. The original simulation was saved as .BAK file"

                            MessageBox.Show(strMessage, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If

                '******************************************************************************************
                ' DeSerializing XML when application initializes. 
                '******************************************************************************************
                If File.Exists(CommonHelper.GetDBXMlFileLocation) Then  'Older version

                    ' When the database XML exists, its saved list is read first and the master
                    ' feed library is added only if that list comes back empty.
                    CommonHelper.DeSerializeAppDBData()
                    If RALRANIX_DB_Global.Count = 0 Then
                        Dim strLibdb As String = CommonHelper.GetMasterDBLocation

                        ' A missing master library only shows an error, and startup continues
                        ' without a database.
                        If File.Exists(strLibdb) Then

                            RALRANIX_DB_Global.InsertUserDatabase(strLibdb, "RALRANIX Feed Library", False, "tblFeedLibrary")
                        Else
                            strMessage = CommonHelper.languageResourceManager.GetString("ERR_NO_DATABASE_DETECTED")
                            If strMessage Is Nothing Then strMessage = "No Database detected, add a database manually or contact the Administrator"

                            MessageBox.Show(strMessage, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If

                Else
                    ' With no saved database list to read, the master library is always added if
                    ' its file exists.
                    Dim strLibdb As String = CommonHelper.GetMasterDBLocation

                    If File.Exists(strLibdb) Then

                        RALRANIX_DB_Global.InsertUserDatabase(strLibdb, "RALRANIX Feed Library", False, "tblFeedLibrary")
                    Else
                        strMessage = CommonHelper.languageResourceManager.GetString("ERR_NO_DATABASE_DETECTED")
                        If strMessage Is Nothing Then strMessage = "No Database detected, add a database manually or contact the Administrator"

                        MessageBox.Show(strMessage, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If

            Catch ex As Exception
                ' Any failure while opening the simulation or loading databases ends up here. The
                ' message is shown together with the exception text, and startup still goes on to
                ' show the window.
                strMessage = CommonHelper.languageResourceManager.GetString("ERR_LOAD_PREVIOUS_SESSION_DATA")
                If strMessage Is Nothing Then strMessage = "Unable to read the previous session data."

                MessageBox.Show(strMessage & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK)
            End Try

            ' Window layout and menu check states are applied after the simulation load, whether
            ' or not that load succeeded.
            LoadUserWindowInfo()

            InputsToolStripMenuItem.Checked = True
            RationToolStripMenuItem.Checked = True
            MapGASToolStripMenuItem.Checked = True
            FeedsToolStripMenuItem.Checked = True

            refreshRecentFilesList()
            setAutoSelect()
            setAutoSaveStatus()
            setToolbarStatus()

            SetApplicationTitle(True)

            ' Shows and paints the main window before the registration check, whose dialogs and
            ' status text come next.
            MyBase.Show()
            Application.DoEvents()

            ' The clsReg object is configured first, and then CheckReg decides whether startup
            ' continues.
            Dim frm As New CryptoRegLib.clsReg

            frm.MaxAttempt = 5   'number of days
            frm.ProtectionType = clsReg.REGProtectionEnum.Limited_Evaluations 'type of regostration
            frm.Protectionvalue = "10"  ' MaxAttempt
            frm.LinkRegistration = "https://www.vendor.example/ralranix.html"
            frm.Pathname = My.Application.Info.DirectoryPath 'system path
            frm.RegAppName = "CiaLOT8"
            frm.RegSectionName = "Registration"
            ' Keytext is converted with CInt, so it must hold an integer string; otherwise the
            ' conversion throws into the outer Catch.
            frm.Passwordcode = CInt(CommonHelper.Keytext)
            frm.ApplicationName = "Ruminant Nutrition System"
            frm.ModelName = "RALRANIX"
            frm.RegisterNow = False

            If frm.CheckReg = True Then
                ' After a successful check, an empty Protectionvalue is treated as a registered
                ' copy, and the user's name goes into the first item of the status strip found by
                ' name.
                If frm.Protectionvalue = "" Then
                    Dim found() As Control
                    ' Controls.Find with True also searches nested controls, and the length check
                    ' covers a strip that is not found.
                    found = Controls.Find("statusStripMDI", True)
                    If found IsNot Nothing AndAlso found.Length > 0 Then
                        Dim statusStripMDI As StatusStrip = CType(found(0), StatusStrip)

                        Dim userMessage As String = "Program registered to " & frm.UserName & "."
                        statusStripMDI.Items(0).Text = userMessage
                        Application.DoEvents()

                    End If
                Else
                    ' Otherwise the remaining evaluation allowance is reported according to
                    ' ProtectionType. Each message box is owned by a hidden TopMost form so it
                    ' appears above other windows, and the Using block disposes that form
                    ' afterwards.
                    Using msgboxer As New Form With {.TopMost = True}

                        Select Case CInt(frm.ProtectionType)
                            Case clsReg.REGProtectionEnum.Limited_Evaluations
                                MessageBox.Show(msgboxer, "Evaluations left: " & CStr(frm.Protectionvalue), "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Case clsReg.REGProtectionEnum.Limited_days
                                MessageBox.Show(msgboxer, "Evaluations days left: " & CStr(frm.Protectionvalue), "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Case clsReg.REGProtectionEnum.End_date
                                MessageBox.Show(msgboxer, "Evaluation until: " & CStr(frm.Protectionvalue), "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Case Else
                                MessageBox.Show(msgboxer, "Registration failed", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Select

                    End Using
                End If

            Else
                ' A failed check shows the expiry message, and End stops the application at once,
                ' so nothing after this line runs.
                Using msgboxer As New Form With {.TopMost = True}
                    MessageBox.Show(msgboxer, "Evaluation period has expired! Please register your software.", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Using
                End
            End If


            '--------------------------------------------------------------------------------------------------------------------------------------------
            'Check the current version with the version hosted. If update is available, a prompt will be given to the user for download.
            Dim updater As New clsWebUpdate
            ' The updater only compares the running assembly's version parts with the hosted one;
            ' downloading, saving and installing are all turned off.
            With updater
                .url = My.Settings.VendorURL
                .updatefile = "update.txt"
                .setupfilename = "ralranix_setup.zip"
                .appname = "ralranix"
                .runfilename = "ralranix_setup.exe"
                .appdescription = "Ruminant Nutrition System"

                .appmajor = My.Application.Info.Version.Major
                .appminor = My.Application.Info.Version.Minor
                .appbuild = My.Application.Info.Version.Build
                .apprevision = My.Application.Info.Version.Revision

                .downloadit = False ' ok, we do not want to download it you can use this option to download directly using the path below
                .savedownloadedfile = False
                .installit = False ' you must download to install !
                If .CheckUpdate = True Then  ' Method to check update

                    Dim strWebMsg As String = String.Empty
                    ' Any hosted message is appended after a blank line; an empty one adds
                    ' nothing.
                    If .webmessage.Length > 0 Then strWebMsg = Environment.NewLine & Environment.NewLine & .webmessage
                    Using msgboxer As New Form With {.TopMost = True}
                        MessageBox.Show(msgboxer, "A newer version is available for download in Help/Update" + strWebMsg, "Update RALRANIX", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using

                End If

            End With
            updater = Nothing

            ' Downloads the hosted list of R script names on this thread, with no timeout set
            ' here; failing to reach the server sends control to the outer Catch.
            Dim RNSforRScriptsWebVersion As WebClient = New WebClient()
            Dim reader As StreamReader = New StreamReader(RNSforRScriptsWebVersion.OpenRead(My.Settings.VendorURL & "rscripts/RNSforRScripts.txt"))
            Dim strWhatsNew As String
            strWhatsNew = reader.ReadToEnd()
            reader.Close()

            If strWhatsNew <> "" Then
                ' Line breaks are turned into semicolons so that both act as separators: A;B
                ' followed by a new line and C splits into A, B and C. Empty entries from doubled
                ' separators are skipped below.
                Dim arrScripts() As String = strWhatsNew.Replace(Environment.NewLine, ";").Split(";")

                For Each strScript In arrScripts
                    ' A script counts as missing only if its .ZZX file is in neither the user
                    ' script folder nor the Scripts folder under the application directory. The
                    ' first missing script shows the notice once, and the loop then stops.
                    If Not String.IsNullOrEmpty(strScript) And Not File.Exists(CommonHelper.path_Dir_RNSforRScripts & Path.DirectorySeparatorChar & strScript & ".ZZX") _
                        AndAlso Not File.Exists(My.Application.Info.DirectoryPath & Path.DirectorySeparatorChar & "Scripts" & Path.DirectorySeparatorChar & strScript & ".ZZX") Then

                        Using msgboxer As New Form With {.TopMost = True}
                            MessageBox.Show(msgboxer, "There is a newer version of RALRANIX for R Script for download in Settings/Program/Download RALRANIX for R Script", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Using

                        Exit For
                    End If
                Next
            End If

            RNSforRScriptsWebVersion = Nothing
            Return

        Catch ex As Exception
            ' For this one HResult value the message adds a hint to check the Internet connection;
            ' other errors show their text alone.
            If ex.HResult = -2146233079 Then
                MessageBox.Show(ex.Message & Environment.NewLine & "Check the Internet connection.", "Critical Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show(ex.Message, "Critical Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Finally
            ' Runs on every exit path, including the early Return when no simulation file is
            ' chosen.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Computes scale factors relative to 144 DPI (96 × 1.5) and writes them back through the ByRef
    ''' parameters: 96 DPI gives 0.667, 144 DPI gives 1.0 and 192 DPI gives 1.333.
    ''' </summary>
    Private Sub SetLocation(Optional ByRef DPIxF As Single = 1, Optional ByRef DPIyF As Single = 1)
        Dim g As System.Drawing.Graphics = Me.CreateGraphics()

        DPIxF = g.DpiX / (1.0F * 96 * 1.5F)
        DPIyF = g.DpiY / (1.0F * 96 * 1.5F)
    End Sub
    ''' <summary>
    ''' Records the window's current position in CommonHelper on every move.
    ''' </summary>
    Private Sub frmMdi_Move(sender As Object, e As EventArgs) Handles Me.Move
        CommonHelper.frmMdi_Top = Me.Top()
        CommonHelper.frmMdi_Left = Me.Left()
    End Sub
    ''' <summary>
    ''' Records the window's current size in CommonHelper on every resize; minimizing and maximizing
    ''' also raise this event.
    ''' </summary>
    Private Sub frmMdi_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        CommonHelper.frmMdi_Height = Me.Height()
        CommonHelper.frmMdi_Width = Me.Width()
    End Sub
    ''' <summary>
    ''' Chooses the UI language from the initial settings. Each known language maps to a two-letter
    ''' culture code; any other value falls back to CommonHelper.DefaultCulture, resets the stored
    ''' language to the default and serializes the initial settings. A file-based resource manager
    ''' is then built for RALRANIX.&lt;code&gt;.resources in the languages folder, and the thread's
    ''' UI culture is set last.
    ''' </summary>
    Private Sub setCultureInfo()
        Try
            Dim objSettings As New RALRANIXSettings
            objSettings = CommonHelper.DeSerializeInitSettingsData()

            Dim strCulture As String

            Select Case objSettings.UserSettings.Language
                Case CommonHelper.Language_English
                    strCulture = "en"

                Case CommonHelper.Language_Spanish
                    strCulture = "es"

                Case CommonHelper.Language_Italian
                    strCulture = "it"

                Case CommonHelper.Language_Portuguese
                    strCulture = "pt"
                Case Else
                    strCulture = CommonHelper.DefaultCulture
                    objSettings.UserSettings.Language = CommonHelper.DefaultLanguage
                    CommonHelper.SerializeInitSettingsData()
            End Select

            Dim strFileName As String = "RALRANIX." & strCulture

            ' The path is joined without a separator, so path_Dir_Languages must end with one. For
            ' Spanish the file looked for is path_Dir_Languages & "RALRANIX.es.resources".
            If System.IO.File.Exists(CommonHelper.path_Dir_Languages & strFileName & ".resources") Then
                CommonHelper.languageResourceManager = Resources.ResourceManager.CreateFileBasedResourceManager(strFileName, CommonHelper.path_Dir_Languages, Nothing)
            Else
                ' When the resource file is missing, the current resource manager is kept and
                ' supplies the message, with built-in English text if it lacks the key.
                Dim strErrMsg As String = CommonHelper.languageResourceManager.GetString("ERR_LANGUAGE_RES_FILE_NOT_FOUND")
                If strErrMsg Is Nothing Then strErrMsg = "Language resource file not found. Some of the text messages will not appear properly."

                MessageBox.Show(strErrMsg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            SetApplicationTitle(True)

            ' Only the calling thread's UI culture is changed.
            Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(strCulture)

        Catch ex As Exception
            ' Any error, including an invalid culture code, is reported here and leaves the
            ' thread's UI culture as it was.
            Dim strMessage As String = CommonHelper.languageResourceManager.GetString("ERR_CULTURE_SETTING")
            If strMessage Is Nothing Then strMessage = "Error in setting culture information! "
            MessageBox.Show(strMessage & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on threadProgress; ShowDialog blocks that thread and pumps its messages until the panel
    ''' is closed.
    ''' </summary>
    Private Sub OpenProgressWindow()
        objModal = New frmProgressPanel()
        objModal.ShowDialog()
    End Sub

End Class
