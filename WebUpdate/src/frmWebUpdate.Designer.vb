<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebUpdate
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.C1Button1 = New C1.Win.C1Input.C1Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Text = "Application:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(138, 12)
        Me.Label2.Size = New System.Drawing.Size(294, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 36)
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.Text = "Current version:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(138, 36)
        Me.Label6.Size = New System.Drawing.Size(294, 20)
        Me.Label6.Text = "{0}.{1}.{2}.{3}"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 60)
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        Me.Label4.Text = "New version:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(138, 60)
        Me.Label7.Size = New System.Drawing.Size(294, 20)
        Me.Label7.Text = "{0}.{1}.{2}.{3}"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 90)
        Me.ProgressBar1.Size = New System.Drawing.Size(420, 22)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 118)
        Me.Label5.Size = New System.Drawing.Size(420, 20)
        Me.Label5.Text = "Downloading..."
        '
        'C1Button1
        '
        Me.C1Button1.Location = New System.Drawing.Point(342, 144)
        Me.C1Button1.Size = New System.Drawing.Size(90, 28)
        Me.C1Button1.Text = "Cancel"
        '
        'frmWebUpdate
        '
        Me.ClientSize = New System.Drawing.Size(444, 184)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Web Update"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents C1Button1 As C1.Win.C1Input.C1Button
End Class
