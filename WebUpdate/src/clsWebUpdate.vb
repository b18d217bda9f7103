Imports System.IO

Public Class clsWebUpdate
#Region "Public vars"
    ''' <summary>
    ''' Set to True by every Catch block in this class and never cleared here, so once any step
    ''' fails, CheckUpdate skips its automatic download until the caller resets blnError.
    ''' </summary>
    Private _blnError As Boolean = False
    ''' <summary>
    ''' Errors accumulate: each Catch appends its exception message on a new line rather than
    ''' replacing earlier ones.
    ''' </summary>
    Private _strErrorMsg As String = String.Empty
    ''' <summary>
    ''' Base address that is joined directly to updatefile and setupfilename with no separator
    ''' added, so it needs its own trailing slash.
    ''' </summary>
    Private _url As String = String.Empty
    Private _updatefile As String = String.Empty
    Private _setupfilename As String = String.Empty
    Private _appname As String = String.Empty
    Private _appdescription As String = String.Empty
    Private _appmajor As Integer = 0
    Private _appminor As Integer = 0
    Private _appbuild As Integer = 0
    Private _apprevision As Integer = 0
    Private _downloadedfile As String = String.Empty
    Private _downloadit As Boolean = False
    Private _installit As Boolean = False
    Private _isinstalling As Boolean = False
    Private _savedownloadedfile As Boolean = False
    Private _runfilename As String = String.Empty
    Private _webpath As String = String.Empty
    Private _webmessage As String = String.Empty
    ''' <summary>
    ''' The four webapp fields hold the version read from the server by CheckUpdate;
    ''' DownloadUpdate_Progress reuses them for the form label and the saved file name, so
    ''' CheckUpdate must run first.
    ''' </summary>
    Private webappmajor As Integer = 0
    Private webappminor As Integer = 0
    Private webappbuild As Integer = 0
    Private webapprevision As Integer = 0
    ''' <summary>
    ''' Shared between the download methods and InstallUpdate, which extracts into this path's
    ''' folder even after the file itself has been moved to the desktop.
    ''' </summary>
    Private tempfilename As String = String.Empty
#End Region

#Region "Public Properties"
    Public Property blnError() As Boolean
        Get
            Return _blnError
        End Get
        Set(ByVal value As Boolean)
            _blnError = value
        End Set
    End Property
    Public Property strErrorMsg() As String
        Get
            Return _strErrorMsg
        End Get
        Set(ByVal value As String)
            _strErrorMsg = value
        End Set
    End Property
    Public Property url() As String
        Get
            Return _url
        End Get
        Set(ByVal value As String)
            _url = value
        End Set
    End Property
    Public Property updatefile() As String
        Get
            Return _updatefile
        End Get
        Set(ByVal value As String)
            _updatefile = value
        End Set
    End Property
    Public Property setupfilename() As String
        Get
            Return _setupfilename
        End Get
        Set(ByVal value As String)
            _setupfilename = value
        End Set
    End Property
    Public Property runfilename() As String
        Get
            Return _runfilename
        End Get
        Set(ByVal value As String)
            _runfilename = value
        End Set
    End Property
    Public Property appname() As String
        Get
            Return _appname
        End Get
        Set(ByVal value As String)
            _appname = value
        End Set
    End Property
    Public Property appdescription() As String
        Get
            Return _appdescription
        End Get
        Set(ByVal value As String)
            _appdescription = value
        End Set
    End Property
    Public Property appmajor() As Integer
        Get
            Return _appmajor
        End Get
        Set(ByVal value As Integer)
            _appmajor = value
        End Set
    End Property
    Public Property appminor() As Integer
        Get
            Return _appminor
        End Get
        Set(ByVal value As Integer)
            _appminor = value
        End Set
    End Property
    Public Property appbuild() As Integer
        Get
            Return _appbuild
        End Get
        Set(ByVal value As Integer)
            _appbuild = value
        End Set
    End Property
    Public Property apprevision() As Integer
        Get
            Return _apprevision
        End Get
        Set(ByVal value As Integer)
            _apprevision = value
        End Set
    End Property
    Public Property downloadedfile() As String
        Get
            Return _downloadedfile
        End Get
        Set(ByVal value As String)
            _downloadedfile = value
        End Set
    End Property
    Public Property installit() As Boolean
        Get
            Return _installit
        End Get
        Set(ByVal value As Boolean)
            _installit = value
        End Set
    End Property
    ''' <summary>
    ''' Set by DownloadUpdate_Progress to the result of InstallUpdate, so it is True only once an
    ''' extracted setup program has been started.
    ''' </summary>
    Public Property isinstalling() As Boolean
        Get
            Return _isinstalling
        End Get
        Set(ByVal value As Boolean)
            _isinstalling = value
        End Set
    End Property
    Public Property downloadit() As Boolean
        Get
            Return _downloadit
        End Get
        Set(ByVal value As Boolean)
            _downloadit = value
        End Set
    End Property
    Public Property savedownloadedfile() As Boolean
        Get
            Return _savedownloadedfile
        End Get
        Set(ByVal value As Boolean)
            _savedownloadedfile = value
        End Set
    End Property
    ''' <summary>
    ''' Filled by CheckUpdate from the third field of the matching entry, lower-cased and trimmed;
    ''' left unchanged when that field is absent.
    ''' </summary>
    Public Property webpath() As String
        Get
            Return _webpath
        End Get
        Set(ByVal value As String)
            _webpath = value
        End Set
    End Property
    Public Property webmessage() As String
        Get
            Return _webmessage
        End Get
        Set(ByVal value As String)
            _webmessage = value
        End Set
    End Property
#End Region

#Region "Check for update"
    Public Function CheckUpdate() As Boolean
        Dim blnNeedsUpdate As Boolean = False
        Try
            Dim strContents As String
            Dim objStreamReader As StreamReader
            Dim objWebclient As New System.Net.WebClient

            ' The whole list is read into memory before parsing; any network or read failure goes
            ' to the Catch and the result is False.
            objStreamReader = New StreamReader(objWebclient.OpenRead(_url & _updatefile))
            strContents = objStreamReader.ReadToEnd
            objStreamReader.Close()

            If strContents <> "" Then
                Dim strEntries() As String
                strEntries = Split(strContents, ";")
                ' Only the first entry whose name matches, ignoring case and surrounding spaces,
                ' is used, because every path through the match ends in Exit For.
                For entriesindex = 0 To strEntries.GetUpperBound(0)
                    ' With an empty appname the loop returns False on the first entry without
                    ' comparing anything and without reaching the automatic download below.
                    If _appname <> "" Then
                        Dim strElements() As String
                        ' An entry with no comma has no element 1, so the Split on the next lines
                        ' throws and the Catch reports no update.
                        strElements = Split(strEntries(entriesindex), ",")
                        If strElements(0).ToLower.Trim = _appname.ToLower.Trim Then
                            ' Get app name and version number
                            Dim verstring() As String
                            verstring = Split(strElements(1), ".")
                            ' Missing or empty version parts leave the matching webapp field at
                            ' its current value, so "2.1" sets only major and minor; a non-numeric
                            ' part throws in Convert.ToInt32 and lands in the Catch.
                            If UBound(verstring) + 1 >= 1 Then If verstring(0) <> "" Then webappmajor = Convert.ToInt32(verstring(0))
                            If UBound(verstring) + 1 >= 2 Then If verstring(1) <> "" Then webappminor = Convert.ToInt32(verstring(1))
                            If UBound(verstring) + 1 >= 3 Then If verstring(2) <> "" Then webappbuild = Convert.ToInt32(verstring(2))
                            If UBound(verstring) + 1 >= 4 Then If verstring(3) <> "" Then webapprevision = Convert.ToInt32(verstring(3))

                            If webappmajor > _appmajor Then
                                blnNeedsUpdate = True
                            ElseIf webappmajor = _appmajor And webappminor > _appminor Then
                                blnNeedsUpdate = True
                            ElseIf webappmajor = _appmajor And webappminor = _appminor And webappbuild > _appbuild Then
                                blnNeedsUpdate = True
                            ElseIf webappmajor = _appmajor And webappminor = _appminor And webappbuild = _appbuild And webapprevision > _apprevision Then
                                blnNeedsUpdate = True
                            End If

                            ' A missing path field leaves the loop before the message field is
                            ' read, so webmessage is also left as it was.
                            If strElements.GetUpperBound(0) >= 2 Then
                                webpath = strElements(2).ToLower.Trim
                            Else
                                Exit For
                            End If
                            If strElements.GetUpperBound(0) >= 3 Then
                                webmessage = strElements(3).Trim
                            Else
                                Exit For
                            End If

                            Exit For
                        End If
                    Else
                        Return blnNeedsUpdate
                    End If
                Next
            End If

            objWebclient = Nothing
        Catch ex As Exception
            blnNeedsUpdate = False
            Me._blnError = True
            If Me._strErrorMsg.Length > 0 Then
                Me._strErrorMsg = Me._strErrorMsg & Environment.NewLine & ex.Message
            Else
                Me._strErrorMsg = ex.Message
            End If
        End Try
        ' Downloading starts automatically only when the caller enabled downloadit and no error is
        ' recorded, including errors left over from earlier calls.
        If blnNeedsUpdate = True And _downloadit = True And Me._blnError = False Then
            DownloadUpdate_Progress()
        End If
        Return blnNeedsUpdate
    End Function
#End Region

#Region "Download Update"
    ''' <summary>
    ''' Downloads the setup file with no progress form, to the temp file's full path with
    ''' "autoupdate.exe" appended; it does not set downloadedfile, so InstallUpdate does not see
    ''' this file.
    ''' </summary>
    Public Function DownloadUpdate() As Boolean
        Dim blnDownloaded As Boolean = False
        Try
            Dim objWebclient As New System.Net.WebClient
            ' GetTempFileName creates an empty temporary file and returns its path.
            tempfilename = My.Computer.FileSystem.GetTempFileName
            tempfilename = Path.GetFullPath(tempfilename) & "autoupdate.exe"
            objWebclient.DownloadFile(_url & _setupfilename, tempfilename)
            blnDownloaded = True
        Catch ex As Exception
            blnDownloaded = False
            Me._blnError = True
            If Me._strErrorMsg.Length > 0 Then
                Me._strErrorMsg = Me._strErrorMsg & Environment.NewLine & ex.Message
            Else
                Me._strErrorMsg = ex.Message
            End If
        End Try
        Return blnDownloaded
    End Function
    ''' <summary>
    ''' Downloads url &amp; setupfilename in 1024-byte chunks while a frmWebUpdate form shows
    ''' progress, optionally moves the result to the desktop and optionally installs it. Returns
    ''' True once the file is fully written, even if installing afterwards fails.
    ''' </summary>
    Public Function DownloadUpdate_Progress() As Boolean
        Dim objStream As System.IO.Stream
        Dim objDownStreamResponse As System.Net.WebResponse
        Dim objFileStream As System.IO.FileStream = Nothing
        Dim bytBuffer(1024) As Byte
        Dim bytRead As Integer
        Dim bytDownloaded As Integer
        Dim frm As New frmWebUpdate
        frm.Label2.Text = _appdescription
        ' The label's designer text serves as the format string and is filled with the four local
        ' version parts; Label7 gets the server parts read by CheckUpdate.
        frm.Label6.Text = String.Format(frm.Label6.Text, _appmajor.ToString, _appminor.ToString, _appbuild.ToString, _apprevision.ToString)
        frm.Label7.Text = String.Format(frm.Label7.Text, webappmajor.ToString, webappminor.ToString, webappbuild.ToString, webapprevision.ToString)
        frm.Show()
        frm.Refresh()
        Dim blnDownloaded As Boolean = False
        Try
            ' Only the folder of this temporary file is used; the real name is built next.
            tempfilename = My.Computer.FileSystem.GetTempFileName

            ' Get filename of setup executable to download to
            tempfilename = Path.GetDirectoryName(tempfilename) & Path.DirectorySeparatorChar & Path.GetFileNameWithoutExtension(_setupfilename) & "_" & webappmajor.ToString & "-" & webappminor.ToString & "-" & webappbuild.ToString & "-" & webapprevision.ToString & Path.GetExtension(_setupfilename)

            ' FileMode.Create overwrites any earlier download of the same version, since the name
            ' depends only on the setup name and version.
            objFileStream = New FileStream(tempfilename, FileMode.Create, FileAccess.Write)

            ' ContentLength is -1 when the server sends no length; FileDownloadSizeObtained then
            ' sets the bar maximum to 0 and AmountDownloadedChanged raises it as bytes arrive.
            objDownStreamResponse = System.Net.WebRequest.Create(_url & _setupfilename).GetResponse()
            FileDownloadSizeObtained(objDownStreamResponse.ContentLength, frm)

            objStream = objDownStreamResponse.GetResponseStream()
            Do
                ' Read may return fewer than 1024 bytes; only bytRead bytes are written, and a
                ' read of 0 means the end of the stream and ends the loop.
                bytRead = objStream.Read(bytBuffer, 0, 1024)
                objFileStream.Write(bytBuffer, 0, bytRead)
                bytDownloaded += bytRead
                ' A length of -1 means the server gave none; the count downloaded is shown then.
                If objDownStreamResponse.ContentLength >= 0 And objDownStreamResponse.ContentLength < bytDownloaded Then
                    AmountDownloadedChanged(objDownStreamResponse.ContentLength, frm)
                Else
                    AmountDownloadedChanged(bytDownloaded, frm)
                End If

                ' The form marks a cancel by changing its button text; the check runs after each
                ' chunk, and the thrown exception sends control to the Catch, which closes the
                ' file and form and records "User cancelled download.".
                If frm.C1Button1.Text = "Cancelled" Then
                    objFileStream.Close()
                    objFileStream = Nothing
                    Throw New ArgumentException("User cancelled download.")
                End If

                ' Lets the form repaint and handle the cancel button during the loop, which runs
                ' on the UI thread.
                Application.DoEvents()
            Loop While bytRead <> 0

            objStream.Close()
            objStream = Nothing

            objDownStreamResponse.Close()
            objDownStreamResponse = Nothing

            objFileStream.Close()
            objFileStream = Nothing

            blnDownloaded = True

            ' Move File to Desktop if requested
            If _savedownloadedfile = True Then
                _downloadedfile = My.Computer.FileSystem.SpecialDirectories.Desktop & Path.DirectorySeparatorChar & Path.GetFileName(tempfilename)
                ' The delete comes first because File.Move throws when the destination already
                ' exists.
                If File.Exists(_downloadedfile) Then File.Delete(_downloadedfile)
                File.Move(tempfilename, _downloadedfile)
            Else
                _downloadedfile = tempfilename
            End If

            If _installit = True Then
                frm.Label5.Text = "Extracting and installing..."
                frm.Label5.Refresh()
                frm.Refresh()
                Dim msg As String = String.Empty
                ' The progress form stays open during extraction and start of the setup program,
                ' but the Finally closes it right afterwards, so a failure message set below shows
                ' only briefly.
                isinstalling = InstallUpdate(msg)
                If Not isinstalling Then
                    frm.Label5.Text = msg
                End If
            End If
        Catch ex As Exception
            ' The file stream is closed before leaving, so a partial download is not left locked;
            ' the partial file itself stays on disk.
            If Not (objFileStream Is Nothing) Then
                objFileStream.Close()
                objFileStream = Nothing
            End If
            ' Clearing frm here stops the Finally from closing the form a second time.
            If Not (frm Is Nothing) Then
                frm.Close()
                frm = Nothing
            End If
            blnDownloaded = False
            Me._blnError = True
            If Me._strErrorMsg.Length > 0 Then
                Me._strErrorMsg = Me._strErrorMsg & Environment.NewLine & ex.Message
            Else
                Me._strErrorMsg = ex.Message
            End If
        Finally
            If Not (frm Is Nothing) Then
                frm.Close()
                frm = Nothing
            End If
        End Try
        Return blnDownloaded
    End Function
#End Region

#Region "Install Update"
    ''' <summary>
    ''' Extracts the downloaded archive into the temp folder and starts the extracted program. msg
    ''' receives a reason only when the archive gave no usable file; exceptions go to strErrorMsg
    ''' instead.
    ''' </summary>
    Public Function InstallUpdate(Optional ByRef msg As String = "") As Boolean
        Dim blnInstalled As Boolean = False
        Dim extractedexe As String = ""
        Try
            ' ExtractArchive returns "" when no entry matched or extraction failed;
            ' File.Exists("") is False, so msg then reads "Cannot find ''".
            extractedexe = ExtractArchive(_downloadedfile, Path.GetDirectoryName(tempfilename))
            If File.Exists(extractedexe) Then
                ' Process.Start does not wait for the setup program to finish; True means only
                ' that it was started.
                System.Diagnostics.Process.Start(extractedexe)
                blnInstalled = True
            Else
                msg = "Cannot find '" & extractedexe & "'"
            End If
        Catch ex As Exception
            blnInstalled = False
            Me._blnError = True
            If Me._strErrorMsg.Length > 0 Then
                Me._strErrorMsg = Me._strErrorMsg & Environment.NewLine & ex.Message
            Else
                Me._strErrorMsg = ex.Message
            End If
        End Try
        Return blnInstalled
    End Function

    ''' <summary>
    ''' Opens zipFilename as a zip archive and extracts every entry whose name contains runfilename,
    ''' or "setup" when runfilename is empty, into ExtractDir. Returns the path of the last entry
    ''' extracted, or "" when none matched or an error occurred.
    ''' </summary>
    Public Function ExtractArchive(ByVal zipFilename As String, ByVal ExtractDir As String) As String
        Dim strExtractedExe As String = ""
        Try
            Dim zip As C1.Zip.C1ZipFile
            zip = New C1.Zip.C1ZipFile
            zip.Open(zipFilename)
            Dim entry As C1.Zip.C1ZipEntry
            For Each entry In zip.Entries
                ' Entries with a compressed size of 0, such as folder entries, are skipped.
                If entry.SizeCompressed > 0 Then
                    If runfilename <> String.Empty Then
                        If entry.FileName.ToLower.Trim.Contains(runfilename.ToLower.Trim) Then
                            If Not IO.Directory.Exists(ExtractDir) Then
                                IO.Directory.CreateDirectory(ExtractDir)
                            End If
                            ' Throws for an entry whose name leads outside ExtractDir; the Catch
                            ' then stops the whole loop, records the error and returns "", even if
                            ' an earlier entry was already extracted.
                            strExtractedExe = GetExtractPath(ExtractDir, entry.FileName)
                            zip.Entries.Extract(entry.FileName, strExtractedExe)
                        End If
                    ElseIf entry.FileName.ToLower.Trim.Contains("setup") Then
                        If Not IO.Directory.Exists(ExtractDir) Then
                            IO.Directory.CreateDirectory(ExtractDir)
                        End If
                        strExtractedExe = GetExtractPath(ExtractDir, entry.FileName)
                        zip.Entries.Extract(entry.FileName, strExtractedExe)
                    End If
                End If
            Next
            zip = Nothing
            entry = Nothing
        Catch ex As Exception
            strExtractedExe = ""
            Me._blnError = True
            If Me._strErrorMsg.Length > 0 Then
                Me._strErrorMsg = Me._strErrorMsg & Environment.NewLine & ex.Message
            Else
                Me._strErrorMsg = ex.Message
            End If
        End Try
        Return strExtractedExe
    End Function

    ''' <summary>
    ''' Resolves entryName under ExtractDir and rejects any result that does not start with the
    ''' folder path. Example: with ExtractDir C:\Temp, "sub\setup.exe" becomes
    ''' C:\Temp\sub\setup.exe, while "..\setup.exe" resolves to C:\setup.exe and throws.
    ''' </summary>
    Private Function GetExtractPath(ByVal ExtractDir As String, ByVal entryName As String) As String
        ' The trailing separator keeps a sibling folder such as C:\Temp2 from passing the prefix
        ' test against C:\Temp.
        Dim basePath As String = Path.GetFullPath(ExtractDir & Path.DirectorySeparatorChar)
        Dim targetPath As String = Path.GetFullPath(ExtractDir & Path.DirectorySeparatorChar & entryName)
        If Not targetPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("Archive entry '" & entryName & "' lies outside the extraction folder.")
        End If
        Return targetPath
    End Function
#End Region

#Region "File Download Diagnostics"
    Private Sub FileDownloadSizeObtained(ByVal iFileSize As Long, ByRef frm As frmWebUpdate)
        frm.ProgressBar1.Value = 0
        ' A negative length (no size sent) becomes 0; a length above Int32.MaxValue makes
        ' Convert.ToInt32 throw, which ends the download in the caller's Catch.
        frm.ProgressBar1.Maximum = Convert.ToInt32(Math.Max(iFileSize, 0))
        frm.ProgressBar1.Refresh()
        frm.Refresh()
    End Sub

    Private Sub AmountDownloadedChanged(ByVal iNewProgress As Long, ByVal frm As frmWebUpdate)
        ' The maximum is raised first because ProgressBar throws when Value is set above Maximum.
        If iNewProgress > frm.ProgressBar1.Maximum Then frm.ProgressBar1.Maximum = Convert.ToInt32(iNewProgress)
        frm.ProgressBar1.Value = Convert.ToInt32(iNewProgress)
        frm.ProgressBar1.Refresh()
        frm.Label5.Text = FormatFileSize(iNewProgress) & " of " & FormatFileSize(frm.ProgressBar1.Maximum) & " downloaded"
        frm.Label5.Refresh()
        frm.Refresh()
    End Sub

    Private Sub FileDownloadComplete(ByVal frm As frmWebUpdate)
        frm.ProgressBar1.Value = frm.ProgressBar1.Maximum
        frm.ProgressBar1.Refresh()
        frm.Label5.Text = "File downloaded successfully"
        frm.Label5.Refresh()
        frm.Refresh()
    End Sub

    ''' <summary>
    ''' Formats a byte count for the progress label. Below 1024 it shows whole bytes; above that the
    ''' branch is picked by the size in kilobytes. Example: 2048 gives 2 kilobytes, which is under
    ''' 1000, so "2.00 Kb"; 5,000,000 gives about 4882.8 kilobytes, so the Mb branch shows 5,000,000
    ''' / 1,048,576 as "4.77 Mb".
    ''' </summary>
    Public Function FormatFileSize(ByVal Size As Long) As String
        Try
            ' Size constants
            Dim intKB As Long = 1024
            Dim intMB As Long = intKB * intKB

            If Size < intKB Then
                Return Size.ToString("D") & " bytes"
            Else
                ' Size / intKB is a Double division, so the Case limits compare fractional
                ' kilobytes.
                Select Case Size / intKB
                    Case Is < 1000
                        Return (Size / intKB).ToString("N") & " Kb"
                    Case Is < 1000000
                        Return (Size / intMB).ToString("N") & " Mb"
                    Case Is < 10000000
                        Return (Size / intMB / intKB).ToString("N") & " Gb"
                End Select
            End If
        Catch ex As Exception
            Return Size.ToString
        End Try
        ' Reached when no Case matches, i.e. from 10,000,000 kilobytes upward; the raw number is
        ' shown with no unit.
        Return Size.ToString
    End Function
#End Region
End Class
