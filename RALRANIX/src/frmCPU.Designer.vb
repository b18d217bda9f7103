<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCPU
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblCPU = New System.Windows.Forms.Label()
        Me.pbCPU = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblCPU
        '
        Me.lblCPU.Location = New System.Drawing.Point(8, 8)
        Me.lblCPU.Name = "lblCPU"
        Me.lblCPU.Size = New System.Drawing.Size(204, 20)
        Me.lblCPU.Text = "RALRANIX: - % CPU"
        '
        'pbCPU
        '
        Me.pbCPU.Location = New System.Drawing.Point(8, 32)
        Me.pbCPU.Name = "pbCPU"
        Me.pbCPU.Size = New System.Drawing.Size(204, 20)
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmCPU
        '
        Me.ClientSize = New System.Drawing.Size(220, 60)
        Me.Controls.Add(Me.lblCPU)
        Me.Controls.Add(Me.pbCPU)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmCPU"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CPU Usage"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCPU As System.Windows.Forms.Label
    Friend WithEvents pbCPU As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
