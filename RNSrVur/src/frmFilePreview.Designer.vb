<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilePreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFilePreview))
        Me.C1PrintPreviewControl1 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument1 = New C1.C1Preview.C1PrintDocument()
        Me.OpenFile = New System.Windows.Forms.ToolStripButton()
        Me.PrintPDF = New System.Windows.Forms.ToolStripButton()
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
        Me.C1PrintPreviewControl1.AvailablePreviewActions = CType(2234209565409074, C1.Win.C1Preview.C1PreviewActionFlags)
        resources.ApplyResources(Me.C1PrintPreviewControl1, "C1PrintPreviewControl1")
        Me.C1PrintPreviewControl1.Name = "C1PrintPreviewControl1"
        '
        'C1PrintPreviewControl1.PreviewPane
        '
        Me.C1PrintPreviewControl1.PreviewPane.Document = Me.C1PrintDocument1
        Me.C1PrintPreviewControl1.PreviewPane.IntegrateExternalTools = True
        resources.ApplyResources(Me.C1PrintPreviewControl1.PreviewPane, "C1PrintPreviewControl1.PreviewPane")
        '
        'C1PrintPreviewControl1.ToolBars.File.Open
        '
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.ImageTransparentColor = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.ImageTransparentColor"), System.Drawing.Color)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.ToolTipText = resources.GetString("C1PrintPreviewControl1.ToolBars.File.Open.ToolTipText")
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Visible = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.Visible"), Boolean)
        '
        'C1PrintPreviewControl1.ToolBars.File.Parameters
        '
        Me.C1PrintPreviewControl1.ToolBars.File.Parameters.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Parameters.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.File.Parameters.ImageTransparentColor = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Parameters.ImageTransparentColor"), System.Drawing.Color)
        Me.C1PrintPreviewControl1.ToolBars.File.Parameters.Name = "btnParameters"
        Me.C1PrintPreviewControl1.ToolBars.File.Parameters.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Parameters.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.File.Parameters.Tag = "C1PreviewActionEnum.Parameters"
        Me.C1PrintPreviewControl1.ToolBars.File.Parameters.ToolTipText = resources.GetString("C1PrintPreviewControl1.ToolBars.File.Parameters.ToolTipText")
        Me.C1PrintPreviewControl1.ToolBars.File.Parameters.Visible = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Parameters.Visible"), Boolean)
        '
        'C1PrintPreviewControl1.ToolBars.File.PrintLayout
        '
        Me.C1PrintPreviewControl1.ToolBars.File.PrintLayout.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.PrintLayout.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.File.PrintLayout.ImageTransparentColor = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.PrintLayout.ImageTransparentColor"), System.Drawing.Color)
        Me.C1PrintPreviewControl1.ToolBars.File.PrintLayout.Name = "btnPrintLayout"
        Me.C1PrintPreviewControl1.ToolBars.File.PrintLayout.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.PrintLayout.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.File.PrintLayout.Tag = "C1PreviewActionEnum.PrintLayout"
        Me.C1PrintPreviewControl1.ToolBars.File.PrintLayout.ToolTipText = resources.GetString("C1PrintPreviewControl1.ToolBars.File.PrintLayout.ToolTipText")
        Me.C1PrintPreviewControl1.ToolBars.File.PrintLayout.Visible = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.PrintLayout.Visible"), Boolean)
        '
        'C1PrintPreviewControl1.ToolBars.File.Reflow
        '
        Me.C1PrintPreviewControl1.ToolBars.File.Reflow.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Reflow.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.File.Reflow.ImageTransparentColor = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Reflow.ImageTransparentColor"), System.Drawing.Color)
        Me.C1PrintPreviewControl1.ToolBars.File.Reflow.Name = "btnReflow"
        Me.C1PrintPreviewControl1.ToolBars.File.Reflow.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Reflow.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.File.Reflow.Tag = "C1PreviewActionEnum.Reflow"
        Me.C1PrintPreviewControl1.ToolBars.File.Reflow.ToolTipText = resources.GetString("C1PrintPreviewControl1.ToolBars.File.Reflow.ToolTipText")
        Me.C1PrintPreviewControl1.ToolBars.File.Reflow.Visible = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Reflow.Visible"), Boolean)
        '
        'C1PrintPreviewControl1.ToolBars.File.Stop
        '
        Me.C1PrintPreviewControl1.ToolBars.File.Stop.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Stop.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.File.Stop.ImageTransparentColor = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Stop.ImageTransparentColor"), System.Drawing.Color)
        Me.C1PrintPreviewControl1.ToolBars.File.Stop.Name = "btnStop"
        Me.C1PrintPreviewControl1.ToolBars.File.Stop.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Stop.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.File.Stop.Tag = "C1PreviewActionEnum.Stop"
        Me.C1PrintPreviewControl1.ToolBars.File.Stop.ToolTipText = resources.GetString("C1PrintPreviewControl1.ToolBars.File.Stop.ToolTipText")
        Me.C1PrintPreviewControl1.ToolBars.File.Stop.Visible = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Stop.Visible"), Boolean)
        '
        'C1PrintPreviewControl1.ToolBars.File.ToolStrip
        '
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Font = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Font"), System.Drawing.Font)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.C1PrintPreviewControl1.ToolBars.File.Parameters, Me.C1PrintPreviewControl1.ToolBars.File.PrintLayout, Me.C1PrintPreviewControl1.ToolBars.File.Stop, Me.C1PrintPreviewControl1.ToolBars.File.Open, Me.OpenFile, Me.C1PrintPreviewControl1.ToolBars.File.Save, Me.C1PrintPreviewControl1.ToolBars.File.PageSetup, Me.C1PrintPreviewControl1.ToolBars.File.Print, Me.C1PrintPreviewControl1.ToolBars.File.Reflow, Me.PrintPDF})
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Location"), System.Drawing.Point)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Name = "fileStrip"
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.TabIndex"), Integer)
        '
        'C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages
        '
        Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Name = "lblOfPages"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Tag = "C1PreviewActionEnum.GoPageCount"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Text = resources.GetString("C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Text")
        '
        'C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip
        '
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Font = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Font"), System.Drawing.Font)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.C1PrintPreviewControl1.ToolBars.Navigation.NavigationPane, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoFirst, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoPrev, Me.C1PrintPreviewControl1.ToolBars.Navigation.LblPage, Me.C1PrintPreviewControl1.ToolBars.Navigation.PageNo, Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoNext, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoLast, Me.C1PrintPreviewControl1.ToolBars.Navigation.HistoryPrev, Me.C1PrintPreviewControl1.ToolBars.Navigation.HistoryNext})
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Location"), System.Drawing.Point)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Name = "navigationStrip"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.TabIndex"), Integer)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolTipPageNo = Nothing
        '
        'C1PrintPreviewControl1.ToolBars.Search.CloseSearch
        '
        Me.C1PrintPreviewControl1.ToolBars.Search.CloseSearch.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.CloseSearch.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.Search.CloseSearch.Name = "btnCloseSearch"
        Me.C1PrintPreviewControl1.ToolBars.Search.CloseSearch.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.CloseSearch.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.Search.CloseSearch.Tag = "C1PreviewActionEnum.CloseSearch"
        Me.C1PrintPreviewControl1.ToolBars.Search.CloseSearch.ToolTipText = resources.GetString("C1PrintPreviewControl1.ToolBars.Search.CloseSearch.ToolTipText")
        '
        'C1PrintPreviewControl1.ToolBars.Search.SearchNext
        '
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchNext.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.SearchNext.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchNext.Name = "btnSearchNext"
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchNext.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.SearchNext.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchNext.Tag = "C1PreviewActionEnum.SearchNext"
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchNext.ToolTipText = resources.GetString("C1PrintPreviewControl1.ToolBars.Search.SearchNext.ToolTipText")
        '
        'C1PrintPreviewControl1.ToolBars.Search.SearchPrevious
        '
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchPrevious.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.SearchPrevious.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchPrevious.Name = "btnSearchPrevious"
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchPrevious.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.SearchPrevious.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchPrevious.Tag = "C1PreviewActionEnum.SearchPrevious"
        Me.C1PrintPreviewControl1.ToolBars.Search.SearchPrevious.ToolTipText = resources.GetString("C1PrintPreviewControl1.ToolBars.Search.SearchPrevious.ToolTipText")
        '
        'C1PrintPreviewControl1.ToolBars.Search.ToolStrip
        '
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.C1PrintPreviewControl1.ToolBars.Search.SearchLabel, Me.C1PrintPreviewControl1.ToolBars.Search.SearchText, Me.C1PrintPreviewControl1.ToolBars.Search.SearchNext, Me.C1PrintPreviewControl1.ToolBars.Search.SearchPrevious, Me.C1PrintPreviewControl1.ToolBars.Search.MatchCase, Me.C1PrintPreviewControl1.ToolBars.Search.MatchWholeWord, Me.C1PrintPreviewControl1.ToolBars.Search.CloseSearch})
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Location"), System.Drawing.Point)
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Name = "searchStrip"
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.ToolStrip.TabIndex"), Integer)
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Tag = "C1PreviewSearchToolStrip"
        Me.C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Visible = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Search.ToolStrip.Visible"), Boolean)
        '
        'C1PrintPreviewControl1.ToolBars.Text.ToolStrip
        '
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Font = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Font"), System.Drawing.Font)
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.C1PrintPreviewControl1.ToolBars.Text.Hand, Me.C1PrintPreviewControl1.ToolBars.Text.SelectText, Me.C1PrintPreviewControl1.ToolBars.Text.Find, Me.FontName, Me.FontSize})
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Location"), System.Drawing.Point)
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Name = "textStrip"
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Text.ToolStrip.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.Text.ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Text.ToolStrip.TabIndex"), Integer)
        '
        'C1PrintDocument1
        '
        Me.C1PrintDocument1.DocumentInfo.CreationTime = New Date(2011, 2, 1, 10, 54, 0, 969)
        Me.C1PrintDocument1.DocumentInfo.Creator = "C1Reports Engine version 4.6.20103.54206"
        Me.C1PrintDocument1.DocumentInfo.RevisionTime = New Date(2011, 2, 1, 10, 54, 0, 969)
        '
        'OpenFile
        '
        Me.OpenFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.OpenFile, "OpenFile")
        Me.OpenFile.Name = "OpenFile"
        '
        'PrintPDF
        '
        Me.PrintPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPDF.Image = My.Resources.Resources.pdf
        resources.ApplyResources(Me.PrintPDF, "PrintPDF")
        Me.PrintPDF.Name = "PrintPDF"
        '
        'FontName
        '
        Me.FontName.Name = "FontName"
        resources.ApplyResources(Me.FontName, "FontName")
        '
        'FontSize
        '
        Me.FontSize.DropDownWidth = 75
        Me.FontSize.Name = "FontSize"
        resources.ApplyResources(Me.FontSize, "FontSize")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmFilePreview
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.C1PrintPreviewControl1)
        Me.Name = "frmFilePreview"
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl1.ResumeLayout(False)
        Me.C1PrintPreviewControl1.PerformLayout()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1PrintDocument1 As C1.C1Preview.C1PrintDocument
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents FontName As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents FontSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents C1PrintPreviewControl1 As C1.Win.C1Preview.C1PrintPreviewControl
End Class
