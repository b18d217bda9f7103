Imports System.Net
Imports System.Net.Sockets
Imports RALRANIX.ClassDefinitions

''' <summary>
''' The update check and download of Help > Update, and Settings > Program > Download
''' RALRANIX-for-R scripts, against a copy of the stand-in download site (stubs/UpdateSite/site)
''' served by python3 on a free port of 127.0.0.1 that the program's URL settings point at.
''' </summary>
<Collection("Program")>
Public Class WebUpdateTests
    Implements IDisposable

    Private ReadOnly program As ProgramFixture
    ''' <summary>
    ''' Tests overwrite update.txt in this temporary copy, which leaves the source folder unchanged.
    ''' </summary>
    Private ReadOnly site As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly server As Process
    ''' <summary>
    ''' The running program's version. Listings on the site are written relative to it, and
    ''' NewUpdate reports it.
    ''' </summary>
    Private ReadOnly version As Version = RALRANIX.My.MyProject.Application.Info.Version

    Public Sub New(program As ProgramFixture)
        Me.program = program
        ' The site is four folders above the test assembly's base folder, under
        ' stubs/UpdateSite/site.
        Dim source As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "UpdateSite", "site"))
        For Each file As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            ' Cutting off the source prefix keeps each file's relative path, including subfolders,
            ' inside the copy.
            Dim copy As String = site & file.Substring(source.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(copy))
            IO.File.Copy(file, copy)
        Next
        Dim port As Integer = FreePort()
        ' Python's http.server serves the copy on loopback only. UseShellExecute False starts
        ' python3 directly, so Dispose can kill the process it gets back.
        server = Process.Start(New ProcessStartInfo("python3", $"-m http.server --bind 127.0.0.1 {port} --directory ""{site}""") With {.UseShellExecute = False})
        ' All three URL settings point at the server, so every feature that reads one of them
        ' reaches it.
        PointSettingsAt($"http://127.0.0.1:{port}/")
        ' Tries up to 50 times, 200 ms apart (about 10 seconds), until update.txt downloads, so no
        ' test starts before the server listens. If it never answers, the loop just ends and the
        ' tests report the failure.
        For i As Integer = 1 To 50
            Try
                Using client As New WebClient
                    client.DownloadString($"http://127.0.0.1:{port}/update.txt")
                End Using
                Exit For
            Catch ex As WebException
                Threading.Thread.Sleep(200)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.WaitForExit()
        Directory.Delete(site, True)
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the system choose a free port. Stopping the listener releases it for the
        ' server, though another process could take it in between.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    Private Shared Sub PointSettingsAt(url As String)
        For Each name As String In {"VendorURL", "RuminantSystemURL", "VendorDownloadsURL"}
            ' The settings are changed in memory through the indexer, for the lifetime of the test
            ' run.
            RALRANIX.My.MySettings.Default(name) = url
        Next
    End Sub

    ''' <summary>The update as Help > Update sets it up, for the running version.</summary>
    Private Function NewUpdate() As WebUpdate.clsWebUpdate
        ' The version parts come from the running program, so CheckUpdate compares the site's
        ' listing against the version under test.
        Return New WebUpdate.clsWebUpdate With {.url = RALRANIX.My.MySettings.Default.RuminantSystemURL, .updatefile = "update.txt",
            .setupfilename = "ralranix_setup.zip", .appname = "ralranix", .runfilename = "ralranix_setup.exe",
            .appmajor = version.Major, .appminor = version.Minor, .appbuild = version.Build, .apprevision = version.Revision}
    End Function

    Private Sub ListOnSite(listed As Version)
        ' Entries are separated by ";" and fields by ",". An entry for another application comes
        ' first, so the check has to find "ralranix" by name, and the fourth field is read back as
        ' webmessage.
        IO.File.WriteAllText(Path.Combine(site, "update.txt"), $"rnsrvur,9.0.0.0;ralranix,{listed},,Listed by the test")
    End Sub

    <Theory>
    <InlineData(1, True)>
    <InlineData(0, False)>
    Public Sub CheckUpdateFindsANewerVersionListedOnTheSite(newerBy As Integer, needsUpdate As Boolean)
        ' newerBy 1 lists revision + 1, which needs an update. newerBy 0 lists the same version,
        ' which does not.
        ListOnSite(New Version(version.Major, version.Minor, version.Build, version.Revision + newerBy))
        Dim update As WebUpdate.clsWebUpdate = NewUpdate()
        Assert.Equal(needsUpdate, update.CheckUpdate())
        Assert.False(update.blnError, update.strErrorMsg)
        Assert.Equal("Listed by the test", update.webmessage)
    End Sub

    <Fact>
    Public Sub CheckUpdateReportsAnErrorWhenTheSiteIsDown()
        ' A freshly freed port with no server on it, so the check's request is refused.
        PointSettingsAt($"http://127.0.0.1:{FreePort()}/")
        Dim update As WebUpdate.clsWebUpdate = NewUpdate()
        Assert.False(update.CheckUpdate())
        Assert.True(update.blnError)
        Assert.NotEmpty(update.strErrorMsg)
    End Sub

    <Fact>
    Public Sub DownloadedUpdateIsUnpackedAndItsSetupStarted()
        ' A major version one higher is newer however the other parts compare.
        ListOnSite(New Version(version.Major + 1, 0, 0, 0))
        ' The setup from the site writes this log when it runs. It is deleted first, so its
        ' appearance shows that this download started the setup.
        Dim log As String = Path.Combine(Path.GetTempPath(), "ralranix_setup.log")
        IO.File.Delete(log)
        Dim update As WebUpdate.clsWebUpdate = NewUpdate()
        update.installit = True
        Assert.True(update.CheckUpdate())
        Assert.True(update.DownloadUpdate_Progress(), update.strErrorMsg)
        Assert.True(update.isinstalling)
        Assert.Equal(Path.GetTempPath(), Path.GetDirectoryName(update.downloadedfile) & Path.DirectorySeparatorChar)
        ' Waits up to 10 seconds, in 100 ms steps, for the setup to write its log.
        For i As Integer = 1 To 100
            If IO.File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(IO.File.Exists(log), "the stand-in setup did not run")
        ' The log, the downloaded zip and the unpacked setup are all in the shared temporary
        ' folder, so each one is removed.
        For Each file As String In {log, update.downloadedfile, Path.Combine(Path.GetTempPath(), "ralranix_setup.exe")}
            IO.File.Delete(file)
        Next
    End Sub

    <Fact>
    Public Sub AnUpdateSentWithoutALengthIsDownloaded()
        ' A server that gives no Content-Length and ends the file by closing the connection.
        Dim setup As Byte() = Enumerable.Range(0, 3000).Select(Function(i) CByte(i Mod 251)).ToArray()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim serving As Task = Task.Run(Sub()
                                           Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                                               Dim reader As New StreamReader(stream)
                                               ' Reads the request headers up to the blank line. In
                                               ' Visual Basic a Nothing returned at the end of the
                                               ' stream also equals "", so the loop ends there too.
                                               Do While reader.ReadLine() <> ""
                                               Loop
                                               ' An HTTP/1.0 reply with no Content-Length. The body
                                               ' ends when Using closes the connection.
                                               Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf)
                                               stream.Write(head, 0, head.Length)
                                               stream.Write(setup, 0, setup.Length)
                                           End Using
                                       End Sub)
        Dim update As WebUpdate.clsWebUpdate = NewUpdate()
        ' The url is pointed at this listener, which answers any path with the same body.
        update.url = $"http://127.0.0.1:{CType(listener.LocalEndpoint, IPEndPoint).Port}/"
        Assert.True(update.DownloadUpdate_Progress(), update.strErrorMsg)
        ' Waits until the server has written everything and closed, before the listener is
        ' stopped.
        serving.Wait()
        listener.Stop()
        Assert.Equal(setup, IO.File.ReadAllBytes(update.downloadedfile))
        IO.File.Delete(update.downloadedfile)
    End Sub

    <Fact>
    Public Sub DownloadRScriptsExtractsTheListedScriptsIntoTheUserScriptsFolder()
        ' The folder is deleted first, so the scripts checked below can only have come from the
        ' download.
        If Directory.Exists(CommonHelper.path_Dir_RNSforRScripts) Then Directory.Delete(CommonHelper.path_Dir_RNSforRScripts, True)
        RALRANIX.My.MyProject.Forms.frmMDI.DownloadRNSforRScripts.PerformClick()
        ' Pumping lets the menu command's work and any message box finish before the files are
        ' checked.
        program.Pump()
        Assert.True(IO.File.Exists(Path.Combine(CommonHelper.path_Dir_RNSforRScripts, "RALRANIX_Demo.ZZX")))
        Assert.True(IO.File.Exists(Path.Combine(CommonHelper.path_Dir_RNSforRScripts, "RALRANIX_Demo.ZZZ")))
    End Sub

End Class
