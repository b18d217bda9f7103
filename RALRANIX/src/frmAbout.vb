''' <summary>
''' Fills the about label with the program name and application title, then, after a blank line, the
''' assembly version.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblAbout.Text = "RALRANIX" & Environment.NewLine & CommonHelper.ApplicationTitle & Environment.NewLine & Environment.NewLine & _
                        "Version " & My.Application.Info.Version.ToString()
    End Sub
End Class
