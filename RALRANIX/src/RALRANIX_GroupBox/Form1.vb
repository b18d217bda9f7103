' On form load, creates a captioned group box with a white border and adds it to the form.
Namespace RALRANIX_GroupBox
Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub GroupBoxTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim gbox As New RALRANIXGroupBox
        gbox.Text = "GroupBox1"
        gbox.BorderColor = Color.White
        Me.Controls.Add(gbox)
    End Sub
End Class
End Namespace
