Imports System.IO.Compression
Imports RALRANIX.Foundation.Classes
Imports WebUpdate

Public Class LibraryTests

    <Fact>
    Public Sub WebUpdateExtractsTheSetupFromTheDownloadedZip()
        ' A random folder name under the temp path, so runs don't collide.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Dim zipPath As String = Path.Combine(dir, "ralranix_setup.zip")
        Using archive As ZipArchive = ZipFile.Open(zipPath, ZipArchiveMode.Create)
            Using w As New StreamWriter(archive.CreateEntry("ralranix_setup.exe").Open())
                w.Write("setup")
            End Using
            Using w As New StreamWriter(archive.CreateEntry("readme.txt").Open())
                w.Write("other")
            End Using
        End Using
        Dim upd As New clsWebUpdate()
        ' The assertions expect ExtractArchive to return the path of the extracted executable and
        ' to leave readme.txt out of the output folder.
        Dim exe As String = upd.ExtractArchive(zipPath, Path.Combine(dir, "out"))
        Assert.Equal("setup", File.ReadAllText(exe))
        Assert.False(File.Exists(Path.Combine(dir, "out", "readme.txt")))
    End Sub

    <Fact>
    Public Sub PasswordPromptReportsCancelUntilAPasswordIsGiven()
        ' Shown with Show rather than ShowDialog, so the test can keep running; BtnPressed reads
        ' "Cancel" until C1Button1 is clicked.
        Using frm As New frmPromptPassword("Password required!", "Enter the password")
            frm.Show()
            Assert.Equal("Cancel", frm.BtnPressed)
            frm.TextBox1.Text = "secret"
            frm.C1Button1.PerformClick()
            Assert.Equal("OK", frm.BtnPressed)
            Assert.Equal("secret", frm.Password)
        End Using
    End Sub

End Class
