<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgressPanel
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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgressPanel))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.C1PictureBox2 = New C1.Win.C1Input.C1PictureBox
        Me.C1PictureBox1 = New C1.Win.C1Input.C1PictureBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.progressOnLoad = New System.Windows.Forms.ProgressBar
        Me.lblProgress = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.C1PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.C1PictureBox2)
        Me.Panel1.Controls.Add(Me.C1PictureBox1)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.progressOnLoad)
        Me.Panel1.Controls.Add(Me.lblProgress)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'C1PictureBox2
        '
        Me.C1PictureBox2.Image = My.Resources.Resources.ralranix_title
        resources.ApplyResources(Me.C1PictureBox2, "C1PictureBox2")
        Me.C1PictureBox2.Name = "C1PictureBox2"
        Me.C1PictureBox2.TabStop = False
        '
        'C1PictureBox1
        '
        Me.C1PictureBox1.Image = My.Resources.Resources.brand_128
        resources.ApplyResources(Me.C1PictureBox1, "C1PictureBox1")
        Me.C1PictureBox1.Name = "C1PictureBox1"
        Me.C1PictureBox1.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.lblVersion.Name = "lblVersion"
        '
        'progressOnLoad
        '
        Me.progressOnLoad.BackColor = System.Drawing.Color.White
        Me.progressOnLoad.ForeColor = System.Drawing.Color.DodgerBlue
        resources.ApplyResources(Me.progressOnLoad, "progressOnLoad")
        Me.progressOnLoad.Name = "progressOnLoad"
        '
        'lblProgress
        '
        resources.ApplyResources(Me.lblProgress, "lblProgress")
        Me.lblProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblProgress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.lblProgress.Name = "lblProgress"
        '
        'frmProgressPanel
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgressPanel"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.C1PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents progressOnLoad As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents C1PictureBox1 As C1.Win.C1Input.C1PictureBox
    Friend WithEvents C1PictureBox2 As C1.Win.C1Input.C1PictureBox
End Class
