Namespace ctrlGroupBox
    Partial Public Class Form1
        Inherits System.Windows.Forms.Form

        Private Sub InitializeComponent()
            SuspendLayout()
            ClientSize = New System.Drawing.Size(120, 25)
            Name = "Form1"
            ResumeLayout(False)
        End Sub

    End Class
End Namespace
