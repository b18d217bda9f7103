<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrev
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Blend3 As System.Drawing.Drawing2D.Blend = New System.Drawing.Drawing2D.Blend
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrev))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.C1Editor1 = New C1.Win.C1Editor.C1Editor()
        Me.C1EditorToolStripMain1 = New C1.Win.C1Editor.ToolStrips.C1EditorToolStripMain()
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.Panel1.SuspendLayout()
        CType(Me.C1Editor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.C1Sizer1)
        Me.Panel1.Controls.Add(Me.C1EditorToolStripMain1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 662)
        Me.Panel1.TabIndex = 0
        '
        'KryptonButton1
        '
        Me.KryptonButton1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.KryptonButton1.Location = New System.Drawing.Point(597, 598)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(75, 27)
        Me.KryptonButton1.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KryptonButton1.StateCommon.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KryptonButton1.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KryptonButton1.StateCommon.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonButton1.TabIndex = 77
        Me.KryptonButton1.Values.Text = "Close"
        '
        'C1Editor1
        '
        Me.C1Editor1.Location = New System.Drawing.Point(4, 4)
        Me.C1Editor1.Name = "C1Editor1"
        Me.C1Editor1.Size = New System.Drawing.Size(676, 590)
        Me.C1Editor1.TabIndex = 1
        Me.C1Editor1.XmlExtensions = Nothing
        '
        'C1EditorToolStripMain1
        '
        Me.C1EditorToolStripMain1.Editor = Me.C1Editor1
        Me.C1EditorToolStripMain1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.C1EditorToolStripMain1.Location = New System.Drawing.Point(0, 0)
        Me.C1EditorToolStripMain1.Name = "C1EditorToolStripMain1"
        Me.C1EditorToolStripMain1.Size = New System.Drawing.Size(684, 25)
        Me.C1EditorToolStripMain1.TabIndex = 0
        Me.C1EditorToolStripMain1.Text = "C1EditorToolStripMain1"
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.C1Editor1)
        Me.C1Sizer1.Controls.Add(Me.KryptonButton1)
        Blend3.Factors = New Single() {0.0!, 1.0!}
        Blend3.Positions = New Single() {0.0!, 1.0!}
        Me.C1Sizer1.Gradient.Blend = Blend3
        Me.C1Sizer1.GridDefinition = "92.6216640502355:False:False;4.23861852433281:False:True;0.627943485086342:False:" & _
                                      "True;" & vbTab & "86.1111111111111:False:False;10.9649122807018:False:True;0.584795321637427:False:Tr" & _
                                      "ue;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 25)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(684, 637)
        Me.C1Sizer1.TabIndex = 78
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'frmPrev
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 662)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrev"
        Me.Text = "RALRANIX for R Output Preview"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.C1Editor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents C1Editor1 As C1.Win.C1Editor.C1Editor
    Friend WithEvents C1EditorToolStripMain1 As C1.Win.C1Editor.ToolStrips.C1EditorToolStripMain
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
End Class
