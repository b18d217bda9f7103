<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRNSforRPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRNSforRPreview))
        Me.C1PrintPreviewControl1 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument1 = New C1.C1Preview.C1PrintDocument()
        Me.OpenFile = New System.Windows.Forms.ToolStripButton()
        Me.PrintPDF = New System.Windows.Forms.ToolStripButton()
        Me.NavigationPane = New System.Windows.Forms.ToolStripButton()
        Me.FontName = New System.Windows.Forms.ToolStripComboBox()
        Me.FontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.C1PrintPreviewControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl1.SuspendLayout()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1PrintPreviewControl1
        '
        Me.C1PrintPreviewControl1.AvailablePreviewActions = CType(2234209565409266, C1.Win.C1Preview.C1PreviewActionFlags)
        Me.C1PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl1.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl1.Name = "C1PrintPreviewControl1"
        '
        'C1PrintPreviewControl1.PreviewPane
        '
        Me.C1PrintPreviewControl1.PreviewPane.Document = Me.C1PrintDocument1
        Me.C1PrintPreviewControl1.PreviewPane.IntegrateExternalTools = True
        Me.C1PrintPreviewControl1.PreviewPane.TabIndex = 0
        Me.C1PrintPreviewControl1.Size = New System.Drawing.Size(1526, 922)
        Me.C1PrintPreviewControl1.TabIndex = 0
        Me.C1PrintPreviewControl1.Text = "C1PrintPreviewControl1"
        '
        'C1PrintPreviewControl1.ToolBars.File.Open
        '
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Size = New System.Drawing.Size(45, 28)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.ToolTipText = "Open File"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Visible = False
        '
        'C1PrintPreviewControl1.ToolBars.File.ToolStrip
        '
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFile, Me.C1PrintPreviewControl1.ToolBars.File.Open, Me.C1PrintPreviewControl1.ToolBars.File.Save, Me.C1PrintPreviewControl1.ToolBars.File.PageSetup, Me.C1PrintPreviewControl1.ToolBars.File.Print, Me.C1PrintPreviewControl1.ToolBars.File.Reflow, Me.PrintPDF})
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Location = New System.Drawing.Point(3, 33)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Name = "fileStrip"
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Size = New System.Drawing.Size(180, 31)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.TabIndex = 0
        '
        'C1PrintPreviewControl1.ToolBars.Navigation
        '
        'C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip
        '
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NavigationPane, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoFirst, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoPrev, Me.C1PrintPreviewControl1.ToolBars.Navigation.LblPage, Me.C1PrintPreviewControl1.ToolBars.Navigation.PageNo, Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoNext, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoLast, Me.C1PrintPreviewControl1.ToolBars.Navigation.HistoryPrev, Me.C1PrintPreviewControl1.ToolBars.Navigation.HistoryNext})
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Location = New System.Drawing.Point(307, 33)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Name = "navigationStrip"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Size = New System.Drawing.Size(378, 31)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.TabIndex = 2
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolTipPageNo = Nothing
        '
        'C1PrintPreviewControl1.ToolBars.Search
        '
        'C1PrintPreviewControl1.ToolBars.Search.ToolStrip
        '
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.C1PrintPreviewControl1.ToolBars.Search.SearchLabel, Me.C1PrintPreviewControl1.ToolBars.Search.SearchText, Me.C1PrintPreviewControl1.ToolBars.Search.SearchNext, Me.C1PrintPreviewControl1.ToolBars.Search.SearchPrevious, Me.C1PrintPreviewControl1.ToolBars.Search.MatchCase, Me.C1PrintPreviewControl1.ToolBars.Search.MatchWholeWord, Me.C1PrintPreviewControl1.ToolBars.Search.CloseSearch})
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Name = "searchStrip"
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Size = New System.Drawing.Size(444, 25)
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.TabIndex = 6
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Tag = "C1PreviewSearchToolStrip"
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Visible = False
        '
        'C1PrintPreviewControl1.ToolBars.Text
        '
        'C1PrintPreviewControl1.ToolBars.Text.ToolStrip
        '
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.C1PrintPreviewControl1.ToolBars.Text.Hand, Me.C1PrintPreviewControl1.ToolBars.Text.SelectText, Me.C1PrintPreviewControl1.ToolBars.Text.Find, Me.FontName, Me.FontSize})
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Location = New System.Drawing.Point(430, 0)
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Name = "textStrip"
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Size = New System.Drawing.Size(296, 33)
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.TabIndex = 4
        '
        'OpenFile
        '
        Me.OpenFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenFile.Image = My.Resources.Resources.ni0045_48
        Me.OpenFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenFile.Name = "OpenFile"
        Me.OpenFile.Size = New System.Drawing.Size(28, 28)
        Me.OpenFile.Text = "ToolStripButton1"
        Me.OpenFile.ToolTipText = "Open File"
        '
        'PrintPDF
        '
        Me.PrintPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPDF.Image = My.Resources.Resources.pdf
        Me.PrintPDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintPDF.Name = "PrintPDF"
        Me.PrintPDF.Size = New System.Drawing.Size(28, 28)
        Me.PrintPDF.Text = "ToolStripButton1"
        Me.PrintPDF.ToolTipText = "Print PDF"
        '
        'NavigationPane
        '
        Me.NavigationPane.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NavigationPane.Image = My.Resources.Resources.navigation_panel_64
        Me.NavigationPane.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NavigationPane.Name = "NavigationPane"
        Me.NavigationPane.Size = New System.Drawing.Size(28, 28)
        Me.NavigationPane.Text = "ToolStripButton1"
        Me.NavigationPane.ToolTipText = "Toggle navigation pane"
        '
        'FontName
        '
        Me.FontName.Name = "FontName"
        Me.FontName.Size = New System.Drawing.Size(121, 33)
        Me.FontName.ToolTipText = "Font Name"
        '
        'FontSize
        '
        Me.FontSize.Name = "FontSize"
        Me.FontSize.Size = New System.Drawing.Size(75, 33)
        Me.FontSize.ToolTipText = "Font Size"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmRNSforRPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1526, 922)
        Me.Controls.Add(Me.C1PrintPreviewControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRNSforRPreview"
        Me.Text = "frmRNSforRPreview"
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl1.ResumeLayout(False)
        Me.C1PrintPreviewControl1.PerformLayout()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1PrintPreviewControl1 As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents C1PrintDocument1 As C1.C1Preview.C1PrintDocument
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFile As ToolStripButton
    Friend WithEvents PrintPDF As ToolStripButton
    Friend WithEvents NavigationPane As ToolStripButton
    Friend WithEvents FontName As ToolStripComboBox
    Friend WithEvents FontSize As ToolStripComboBox
End Class
