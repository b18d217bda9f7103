<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreview))
        Me.C1PrintPreviewControl1 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument1 = New C1.C1Preview.C1PrintDocument()
        Me.PrintPDF = New System.Windows.Forms.ToolStripButton()
        Me.NavigationPane = New System.Windows.Forms.ToolStripButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.C1TableView1 = New C1.Win.C1Schedule.C1TableView()
        CType(Me.C1PrintPreviewControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl1.SuspendLayout()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.C1TableView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1PrintPreviewControl1
        '
        Me.C1PrintPreviewControl1.AvailablePreviewActions = CType(2234209565409266, C1.Win.C1Preview.C1PreviewActionFlags)
        resources.ApplyResources(Me.C1PrintPreviewControl1, "C1PrintPreviewControl1")
        Me.C1PrintPreviewControl1.Name = "C1PrintPreviewControl1"
        '
        '
        '
        Me.C1PrintPreviewControl1.PreviewPane.Document = Me.C1PrintDocument1
        Me.C1PrintPreviewControl1.PreviewPane.IntegrateExternalTools = True
        resources.ApplyResources(Me.C1PrintPreviewControl1.PreviewPane, "C1PrintPreviewControl1.PreviewPane")
        '
        '
        '
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.ImageTransparentColor = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.ImageTransparentColor"), System.Drawing.Color)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.ToolTipText = resources.GetString("C1PrintPreviewControl1.ToolBars.File.Open.ToolTipText")
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Visible = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.Visible"), Boolean)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.C1PrintPreviewControl1.ToolBars.File.Open, Me.C1PrintPreviewControl1.ToolBars.File.Save, Me.C1PrintPreviewControl1.ToolBars.File.PageSetup, Me.C1PrintPreviewControl1.ToolBars.File.Print, Me.C1PrintPreviewControl1.ToolBars.File.Reflow, Me.PrintPDF})
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Location"), System.Drawing.Point)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Name = "fileStrip"
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.File.ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.TabIndex"), Integer)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NavigationPane, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoFirst, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoPrev, Me.C1PrintPreviewControl1.ToolBars.Navigation.LblPage, Me.C1PrintPreviewControl1.ToolBars.Navigation.PageNo, Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoNext, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoLast, Me.C1PrintPreviewControl1.ToolBars.Navigation.HistoryPrev, Me.C1PrintPreviewControl1.ToolBars.Navigation.HistoryNext})
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Location"), System.Drawing.Point)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Name = "navigationStrip"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.TabIndex"), Integer)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolTipPageNo = Nothing
        '
        'PrintPDF
        '
        Me.PrintPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPDF.Image = My.Resources.Resources.pdf
        resources.ApplyResources(Me.PrintPDF, "PrintPDF")
        Me.PrintPDF.Name = "PrintPDF"
        '
        'NavigationPane
        '
        Me.NavigationPane.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NavigationPane.Image = My.Resources.Resources.navigation_panel_428
        resources.ApplyResources(Me.NavigationPane, "NavigationPane")
        Me.NavigationPane.Name = "NavigationPane"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.C1PrintPreviewControl1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'C1TableView1
        '
        Me.C1TableView1.AllowFiltering = True
        Me.C1TableView1.EditOptions = CType((((((C1.Win.C1FlexGrid.EditFlags.AllowEditing Or C1.Win.C1FlexGrid.EditFlags.AlwaysEdit) _
            Or C1.Win.C1FlexGrid.EditFlags.KeepSelList) _
            Or C1.Win.C1FlexGrid.EditFlags.KeyBoardOnly) _
            Or C1.Win.C1FlexGrid.EditFlags.SmartHome) _
            Or C1.Win.C1FlexGrid.EditFlags.CheckBoxes), C1.Win.C1FlexGrid.EditFlags)
        Me.C1TableView1.FieldsXml = resources.GetString("C1TableView1.FieldsXml")
        resources.ApplyResources(Me.C1TableView1, "C1TableView1")
        Me.C1TableView1.Name = "C1TableView1"
        Me.C1TableView1.NullEmptyString = "(none)"
        Me.C1TableView1.ShowThemedHeaders = C1.Win.C1FlexGrid.ShowThemedHeadersEnum.All
        '
        'frmPreview
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmPreview"
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl1.ResumeLayout(False)
        Me.C1PrintPreviewControl1.PerformLayout()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.C1TableView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Panel1 As Panel
    Friend WithEvents C1TableView1 As C1.Win.C1Schedule.C1TableView
    Friend WithEvents C1PrintPreviewControl1 As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents C1PrintDocument1 As C1.C1Preview.C1PrintDocument
    Friend WithEvents PrintPDF As ToolStripButton
    Friend WithEvents NavigationPane As ToolStripButton
End Class
