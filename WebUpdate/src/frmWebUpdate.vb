''' <summary>
''' Progress of DownloadUpdate_Progress. The download loop reads C1Button1's text after each
''' block and stops when it says "Cancelled".
''' </summary>
Public Class frmWebUpdate

    Private Sub C1Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button1.Click
        C1Button1.Text = "Cancelled"
        C1Button1.Enabled = False
    End Sub

End Class
