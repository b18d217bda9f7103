Partial Class frmMixOptimizer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMixOptimizer))
        Me.C1PrintPreviewControl1 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument1 = New C1.C1Preview.C1PrintDocument()
        Me.Detach1 = New System.Windows.Forms.ToolStripButton()
        Me.NavigationPane1 = New System.Windows.Forms.ToolStripButton()
        Me.C1PrintPreviewControl2 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument2 = New C1.C1Preview.C1PrintDocument()
        Me.Detach2 = New System.Windows.Forms.ToolStripButton()
        Me.NavigationPane2 = New System.Windows.Forms.ToolStripButton()
        Me.C1PrintPreviewControl3 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument3 = New C1.C1Preview.C1PrintDocument()
        Me.Detach3 = New System.Windows.Forms.ToolStripButton()
        Me.NavigationPane3 = New System.Windows.Forms.ToolStripButton()
        Me.Gp_Optimize = New System.Windows.Forms.GroupBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.ChkBoxSave = New System.Windows.Forms.CheckBox()
        Me.chk_save = New System.Windows.Forms.CheckBox()
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1SplitContainer1 = New C1.Win.C1SplitContainer.C1SplitContainer()
        Me.C1SplitterPanel1 = New C1.Win.C1SplitContainer.C1SplitterPanel()
        Me.C1SplitContainer2 = New C1.Win.C1SplitContainer.C1SplitContainer()
        Me.C1SplitterPanel3 = New C1.Win.C1SplitContainer.C1SplitterPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.C1TrueDBGrid2 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1SplitterPanel4 = New C1.Win.C1SplitContainer.C1SplitterPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.C1Button3 = New C1.Win.C1Input.C1Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1Button2 = New C1.Win.C1Input.C1Button()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.C1Button1 = New C1.Win.C1Input.C1Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.C1SplitterPanel2 = New C1.Win.C1SplitContainer.C1SplitterPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.C1TrueDBGrid1 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1DockingTabPage4 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        CType(Me.C1PrintPreviewControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl1.SuspendLayout()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl2.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl2.SuspendLayout()
        CType(Me.C1PrintDocument2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl3.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl3.SuspendLayout()
        CType(Me.C1PrintDocument3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gp_Optimize.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        CType(Me.C1SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1SplitContainer1.SuspendLayout()
        Me.C1SplitterPanel1.SuspendLayout()
        CType(Me.C1SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1SplitContainer2.SuspendLayout()
        Me.C1SplitterPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.C1TrueDBGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1SplitterPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.C1Button3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1SplitterPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.C1DockingTabPage3.SuspendLayout()
        Me.C1DockingTabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1PrintPreviewControl1
        '
        Me.C1PrintPreviewControl1.AvailablePreviewActions = CType(2234209565409266, C1.Win.C1Preview.C1PreviewActionFlags)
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
        'C1PrintPreviewControl1.ToolBars.File.ToolStrip
        '
        CType(Me.C1PrintPreviewControl1.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        CType(Me.C1PrintPreviewControl1.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        CType(Me.C1PrintPreviewControl1.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Detach1, Me.C1PrintPreviewControl1.ToolBars.File.Open, Me.C1PrintPreviewControl1.ToolBars.File.Save, Me.C1PrintPreviewControl1.ToolBars.File.PageSetup, Me.C1PrintPreviewControl1.ToolBars.File.Print, Me.C1PrintPreviewControl1.ToolBars.File.Reflow})
        CType(Me.C1PrintPreviewControl1.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Location"), System.Drawing.Point)
        CType(Me.C1PrintPreviewControl1.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Name = "fileStrip"
        CType(Me.C1PrintPreviewControl1.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.Size"), System.Drawing.Size)
        CType(Me.C1PrintPreviewControl1.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.ToolStrip.TabIndex"), Integer)
        '
        'C1PrintPreviewControl1.ToolBars.Navigation
        '
        CType(Me.C1PrintPreviewControl1.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        CType(Me.C1PrintPreviewControl1.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        CType(Me.C1PrintPreviewControl1.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NavigationPane1, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoFirst, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoPrev, Me.C1PrintPreviewControl1.ToolBars.Navigation.LblPage, Me.C1PrintPreviewControl1.ToolBars.Navigation.PageNo, Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoNext, Me.C1PrintPreviewControl1.ToolBars.Navigation.GoLast, Me.C1PrintPreviewControl1.ToolBars.Navigation.HistoryPrev, Me.C1PrintPreviewControl1.ToolBars.Navigation.HistoryNext})
        CType(Me.C1PrintPreviewControl1.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Location"), System.Drawing.Point)
        CType(Me.C1PrintPreviewControl1.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Name = "navigationStrip"
        CType(Me.C1PrintPreviewControl1.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Size"), System.Drawing.Size)
        CType(Me.C1PrintPreviewControl1.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.TabIndex"), Integer)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolTipPageNo = Nothing
        '
        'Detach1
        '
        Me.Detach1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Detach1.Image = My.Resources.Resources.ni0113_48
        resources.ApplyResources(Me.Detach1, "Detach1")
        Me.Detach1.Name = "Detach1"
        '
        'NavigationPane1
        '
        Me.NavigationPane1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NavigationPane1.Image = My.Resources.Resources.navigation_panel_32
        resources.ApplyResources(Me.NavigationPane1, "NavigationPane1")
        Me.NavigationPane1.Name = "NavigationPane1"
        '
        'C1PrintPreviewControl2
        '
        Me.C1PrintPreviewControl2.AvailablePreviewActions = CType(2234209565409266, C1.Win.C1Preview.C1PreviewActionFlags)
        resources.ApplyResources(Me.C1PrintPreviewControl2, "C1PrintPreviewControl2")
        Me.C1PrintPreviewControl2.Name = "C1PrintPreviewControl2"
        '
        'C1PrintPreviewControl2.PreviewPane
        '
        Me.C1PrintPreviewControl2.PreviewPane.Document = Me.C1PrintDocument2
        Me.C1PrintPreviewControl2.PreviewPane.IntegrateExternalTools = True
        resources.ApplyResources(Me.C1PrintPreviewControl2.PreviewPane, "C1PrintPreviewControl2.PreviewPane")
        '
        'C1PrintPreviewControl2.ToolBars.File.Open
        '
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Image = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl2.ToolBars.File.Open.ImageTransparentColor = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.File.Open.ImageTransparentColor"), System.Drawing.Color)
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Size = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.File.Open.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.C1PrintPreviewControl2.ToolBars.File.Open.ToolTipText = resources.GetString("C1PrintPreviewControl2.ToolBars.File.Open.ToolTipText")
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Visible = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.File.Open.Visible"), Boolean)
        '
        'C1PrintPreviewControl2.ToolBars.File.ToolStrip
        '
        CType(Me.C1PrintPreviewControl2.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.File.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        CType(Me.C1PrintPreviewControl2.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        CType(Me.C1PrintPreviewControl2.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Detach2, Me.C1PrintPreviewControl2.ToolBars.File.Open, Me.C1PrintPreviewControl2.ToolBars.File.Save, Me.C1PrintPreviewControl2.ToolBars.File.PageSetup, Me.C1PrintPreviewControl2.ToolBars.File.Print, Me.C1PrintPreviewControl2.ToolBars.File.Reflow})
        CType(Me.C1PrintPreviewControl2.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.File.ToolStrip.Location"), System.Drawing.Point)
        CType(Me.C1PrintPreviewControl2.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Name = "fileStrip"
        CType(Me.C1PrintPreviewControl2.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.File.ToolStrip.Size"), System.Drawing.Size)
        CType(Me.C1PrintPreviewControl2.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.File.ToolStrip.TabIndex"), Integer)
        '
        'C1PrintPreviewControl2.ToolBars.Navigation
        '
        CType(Me.C1PrintPreviewControl2.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.Navigation.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        CType(Me.C1PrintPreviewControl2.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        CType(Me.C1PrintPreviewControl2.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NavigationPane2, Me.C1PrintPreviewControl2.ToolBars.Navigation.GoFirst, Me.C1PrintPreviewControl2.ToolBars.Navigation.GoPrev, Me.C1PrintPreviewControl2.ToolBars.Navigation.LblPage, Me.C1PrintPreviewControl2.ToolBars.Navigation.PageNo, Me.C1PrintPreviewControl2.ToolBars.Navigation.LblOfPages, Me.C1PrintPreviewControl2.ToolBars.Navigation.GoNext, Me.C1PrintPreviewControl2.ToolBars.Navigation.GoLast, Me.C1PrintPreviewControl2.ToolBars.Navigation.HistoryPrev, Me.C1PrintPreviewControl2.ToolBars.Navigation.HistoryNext})
        CType(Me.C1PrintPreviewControl2.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.Navigation.ToolStrip.Location"), System.Drawing.Point)
        CType(Me.C1PrintPreviewControl2.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Name = "navigationStrip"
        CType(Me.C1PrintPreviewControl2.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.Navigation.ToolStrip.Size"), System.Drawing.Size)
        CType(Me.C1PrintPreviewControl2.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.Navigation.ToolStrip.TabIndex"), Integer)
        Me.C1PrintPreviewControl2.ToolBars.Navigation.ToolTipPageNo = Nothing
        '
        'Detach2
        '
        Me.Detach2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Detach2.Image = My.Resources.Resources.ni0113_48
        resources.ApplyResources(Me.Detach2, "Detach2")
        Me.Detach2.Name = "Detach2"
        '
        'NavigationPane2
        '
        Me.NavigationPane2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NavigationPane2.Image = My.Resources.Resources.navigation_panel_32
        resources.ApplyResources(Me.NavigationPane2, "NavigationPane2")
        Me.NavigationPane2.Name = "NavigationPane2"
        '
        'C1PrintPreviewControl3
        '
        Me.C1PrintPreviewControl3.AvailablePreviewActions = CType(2234209565409266, C1.Win.C1Preview.C1PreviewActionFlags)
        resources.ApplyResources(Me.C1PrintPreviewControl3, "C1PrintPreviewControl3")
        Me.C1PrintPreviewControl3.Name = "C1PrintPreviewControl3"
        '
        'C1PrintPreviewControl3.PreviewPane
        '
        Me.C1PrintPreviewControl3.PreviewPane.Document = Me.C1PrintDocument3
        Me.C1PrintPreviewControl3.PreviewPane.IntegrateExternalTools = True
        resources.ApplyResources(Me.C1PrintPreviewControl3.PreviewPane, "C1PrintPreviewControl3.PreviewPane")
        '
        'C1PrintPreviewControl3.ToolBars.File.Open
        '
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Image = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl3.ToolBars.File.Open.ImageTransparentColor = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.File.Open.ImageTransparentColor"), System.Drawing.Color)
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Size = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.File.Open.Size"), System.Drawing.Size)
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.C1PrintPreviewControl3.ToolBars.File.Open.ToolTipText = resources.GetString("C1PrintPreviewControl3.ToolBars.File.Open.ToolTipText")
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Visible = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.File.Open.Visible"), Boolean)
        '
        'C1PrintPreviewControl3.ToolBars.File.ToolStrip
        '
        CType(Me.C1PrintPreviewControl3.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.File.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        CType(Me.C1PrintPreviewControl3.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        CType(Me.C1PrintPreviewControl3.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Detach3, Me.C1PrintPreviewControl3.ToolBars.File.Open, Me.C1PrintPreviewControl3.ToolBars.File.Save, Me.C1PrintPreviewControl3.ToolBars.File.PageSetup, Me.C1PrintPreviewControl3.ToolBars.File.Print, Me.C1PrintPreviewControl3.ToolBars.File.Reflow})
        CType(Me.C1PrintPreviewControl3.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.File.ToolStrip.Location"), System.Drawing.Point)
        CType(Me.C1PrintPreviewControl3.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Name = "fileStrip"
        CType(Me.C1PrintPreviewControl3.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.File.ToolStrip.Size"), System.Drawing.Size)
        CType(Me.C1PrintPreviewControl3.ToolBars.File, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.File.ToolStrip.TabIndex"), Integer)
        '
        'C1PrintPreviewControl3.ToolBars.Navigation
        '
        CType(Me.C1PrintPreviewControl3.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Dock = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.Navigation.ToolStrip.Dock"), System.Windows.Forms.DockStyle)
        CType(Me.C1PrintPreviewControl3.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        CType(Me.C1PrintPreviewControl3.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NavigationPane3, Me.C1PrintPreviewControl3.ToolBars.Navigation.GoFirst, Me.C1PrintPreviewControl3.ToolBars.Navigation.GoPrev, Me.C1PrintPreviewControl3.ToolBars.Navigation.LblPage, Me.C1PrintPreviewControl3.ToolBars.Navigation.PageNo, Me.C1PrintPreviewControl3.ToolBars.Navigation.LblOfPages, Me.C1PrintPreviewControl3.ToolBars.Navigation.GoNext, Me.C1PrintPreviewControl3.ToolBars.Navigation.GoLast, Me.C1PrintPreviewControl3.ToolBars.Navigation.HistoryPrev, Me.C1PrintPreviewControl3.ToolBars.Navigation.HistoryNext})
        CType(Me.C1PrintPreviewControl3.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Location = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.Navigation.ToolStrip.Location"), System.Drawing.Point)
        CType(Me.C1PrintPreviewControl3.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Name = "navigationStrip"
        CType(Me.C1PrintPreviewControl3.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.Size = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.Navigation.ToolStrip.Size"), System.Drawing.Size)
        CType(Me.C1PrintPreviewControl3.ToolBars.Navigation, C1.Win.C1Preview.C1PrintPreviewControl.PreviewToolBar).ToolStrip.TabIndex = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.Navigation.ToolStrip.TabIndex"), Integer)
        Me.C1PrintPreviewControl3.ToolBars.Navigation.ToolTipPageNo = Nothing
        '
        'Detach3
        '
        Me.Detach3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Detach3.Image = My.Resources.Resources.ni0113_48
        resources.ApplyResources(Me.Detach3, "Detach3")
        Me.Detach3.Name = "Detach3"
        '
        'NavigationPane3
        '
        Me.NavigationPane3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NavigationPane3.Image = My.Resources.Resources.navigation_panel_32
        resources.ApplyResources(Me.NavigationPane3, "NavigationPane3")
        Me.NavigationPane3.Name = "NavigationPane3"
        '
        'Gp_Optimize
        '
        Me.Gp_Optimize.Controls.Add(Me.TextBox3)
        Me.Gp_Optimize.Controls.Add(Me.TextBox2)
        Me.Gp_Optimize.Controls.Add(Me.TextBox1)
        Me.Gp_Optimize.Controls.Add(Me.GroupBox3)
        Me.Gp_Optimize.Controls.Add(Me.Label3)
        Me.Gp_Optimize.Controls.Add(Me.GroupBox1)
        Me.Gp_Optimize.Controls.Add(Me.Label2)
        Me.Gp_Optimize.Controls.Add(Me.Label1)
        Me.Gp_Optimize.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.Gp_Optimize, "Gp_Optimize")
        Me.Gp_Optimize.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Gp_Optimize.Name = "Gp_Optimize"
        Me.Gp_Optimize.TabStop = False
        '
        'TextBox3
        '
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.Name = "TextBox3"
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton6)
        Me.GroupBox3.Controls.Add(Me.RadioButton5)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'RadioButton6
        '
        resources.ApplyResources(Me.RadioButton6, "RadioButton6")
        Me.RadioButton6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        resources.ApplyResources(Me.RadioButton5, "RadioButton5")
        Me.RadioButton5.Checked = True
        Me.RadioButton5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkSlateGray
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RadioButton3
        '
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.Checked = True
        Me.RadioButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        resources.ApplyResources(Me.RadioButton4, "RadioButton4")
        Me.RadioButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'ChkBoxSave
        '
        resources.ApplyResources(Me.ChkBoxSave, "ChkBoxSave")
        Me.ChkBoxSave.Checked = True
        Me.ChkBoxSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBoxSave.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ChkBoxSave.Name = "ChkBoxSave"
        Me.ChkBoxSave.UseVisualStyleBackColor = True
        '
        'chk_save
        '
        resources.ApplyResources(Me.chk_save, "chk_save")
        Me.chk_save.Checked = True
        Me.chk_save.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_save.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chk_save.Name = "chk_save"
        Me.chk_save.UseVisualStyleBackColor = True
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage4)
        resources.ApplyResources(Me.C1DockingTab1, "C1DockingTab1")
        Me.C1DockingTab1.HotTrack = True
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Padding = New System.Drawing.Point(10, 3)
        Me.C1DockingTab1.SelectedTabBold = True
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.C1SplitContainer1)
        resources.ApplyResources(Me.C1DockingTabPage1, "C1DockingTabPage1")
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage1.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage1.TabForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1DockingTabPage1.TabForeColorSelected = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        '
        'C1SplitContainer1
        '
        Me.C1SplitContainer1.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        Me.C1SplitContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        resources.ApplyResources(Me.C1SplitContainer1, "C1SplitContainer1")
        Me.C1SplitContainer1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1SplitContainer1.Name = "C1SplitContainer1"
        Me.C1SplitContainer1.Panels.Add(Me.C1SplitterPanel1)
        Me.C1SplitContainer1.Panels.Add(Me.C1SplitterPanel2)
        Me.C1SplitContainer1.ToolTipGradient = C1.Win.C1SplitContainer.ToolTipGradient.Office2007
        Me.C1SplitContainer1.UseParentVisualStyle = False
        '
        'C1SplitterPanel1
        '
        Me.C1SplitterPanel1.Controls.Add(Me.C1SplitContainer2)
        resources.ApplyResources(Me.C1SplitterPanel1, "C1SplitterPanel1")
        Me.C1SplitterPanel1.KeepRelativeSize = False
        Me.C1SplitterPanel1.Location = New System.Drawing.Point(0, 0)
        Me.C1SplitterPanel1.Name = "C1SplitterPanel1"
        Me.C1SplitterPanel1.Size = New System.Drawing.Size(516, 837)
        '
        'C1SplitContainer2
        '
        Me.C1SplitContainer2.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        Me.C1SplitContainer2.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.C1SplitContainer2, "C1SplitContainer2")
        Me.C1SplitContainer2.Name = "C1SplitContainer2"
        Me.C1SplitContainer2.Panels.Add(Me.C1SplitterPanel3)
        Me.C1SplitContainer2.Panels.Add(Me.C1SplitterPanel4)
        Me.C1SplitContainer2.ToolTipGradient = C1.Win.C1SplitContainer.ToolTipGradient.Office2007
        Me.C1SplitContainer2.UseParentVisualStyle = False
        '
        'C1SplitterPanel3
        '
        Me.C1SplitterPanel3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.C1SplitterPanel3.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.C1SplitterPanel3, "C1SplitterPanel3")
        Me.C1SplitterPanel3.Location = New System.Drawing.Point(0, 0)
        Me.C1SplitterPanel3.Name = "C1SplitterPanel3"
        Me.C1SplitterPanel3.Resizable = False
        Me.C1SplitterPanel3.Size = New System.Drawing.Size(516, 360)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.C1TrueDBGrid2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'C1TrueDBGrid2
        '
        resources.ApplyResources(Me.C1TrueDBGrid2, "C1TrueDBGrid2")
        Me.C1TrueDBGrid2.BackColor = System.Drawing.Color.White
        Me.C1TrueDBGrid2.DirectionAfterEnter = C1.Win.C1TrueDBGrid.DirectionAfterEnterEnum.MoveDown
        Me.C1TrueDBGrid2.Images.Add(CType(resources.GetObject("C1TrueDBGrid2.Images"), System.Drawing.Image))
        Me.C1TrueDBGrid2.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell
        Me.C1TrueDBGrid2.Name = "C1TrueDBGrid2"
        Me.C1TrueDBGrid2.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGrid2.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGrid2.PreviewInfo.ZoomFactor = 75.0R
        Me.C1TrueDBGrid2.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.C1TrueDBGrid2.PrintInfo.MeasurementPrinterName = Nothing
        Me.C1TrueDBGrid2.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.C1TrueDBGrid2.PropBag = resources.GetString("C1TrueDBGrid2.PropBag")
        '
        'C1SplitterPanel4
        '
        Me.C1SplitterPanel4.BackColor = System.Drawing.Color.AliceBlue
        Me.C1SplitterPanel4.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.C1SplitterPanel4, "C1SplitterPanel4")
        Me.C1SplitterPanel4.Location = New System.Drawing.Point(0, 361)
        Me.C1SplitterPanel4.Name = "C1SplitterPanel4"
        Me.C1SplitterPanel4.Resizable = False
        Me.C1SplitterPanel4.Size = New System.Drawing.Size(516, 476)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.Gp_Optimize)
        Me.GroupBox4.Controls.Add(Me.CheckBox4)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.CheckBox1)
        Me.GroupBox4.Controls.Add(Me.TextBox4)
        Me.GroupBox4.Controls.Add(Me.C1Button3)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.CheckBox2)
        Me.GroupBox4.Controls.Add(Me.TextBox7)
        Me.GroupBox4.Controls.Add(Me.TextBox5)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.C1Button2)
        Me.GroupBox4.Controls.Add(Me.TextBox6)
        Me.GroupBox4.Controls.Add(Me.C1Button1)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.CheckBox3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CheckBox4.Name = "CheckBox4"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox4, resources.GetString("CheckBox4.ToolTip"))
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CheckBox1.Name = "CheckBox1"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox1, resources.GetString("CheckBox1.ToolTip"))
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        '
        'C1Button3
        '
        resources.ApplyResources(Me.C1Button3, "C1Button3")
        Me.C1Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button3.Image = My.Resources.Resources.vn0085_32
        Me.C1Button3.Name = "C1Button3"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button3, resources.GetString("C1Button3.ToolTip"))
        Me.C1Button3.UseVisualStyleBackColor = True
        Me.C1Button3.UseVisualStyleForeColor = False
        Me.C1Button3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label5.Name = "Label5"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label8.Name = "Label8"
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        resources.ApplyResources(Me.TextBox7, "TextBox7")
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        '
        'TextBox5
        '
        resources.ApplyResources(Me.TextBox5, "TextBox5")
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label7.Name = "Label7"
        '
        'C1Button2
        '
        resources.ApplyResources(Me.C1Button2, "C1Button2")
        Me.C1Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button2.Image = My.Resources.Resources.ni0043_32
        Me.C1Button2.Name = "C1Button2"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button2, resources.GetString("C1Button2.ToolTip"))
        Me.C1Button2.UseVisualStyleBackColor = True
        Me.C1Button2.UseVisualStyleForeColor = False
        Me.C1Button2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.TextBox6, "TextBox6")
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        '
        'C1Button1
        '
        resources.ApplyResources(Me.C1Button1, "C1Button1")
        Me.C1Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button1.Image = My.Resources.Resources.wi0138_32
        Me.C1Button1.Name = "C1Button1"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button1, resources.GetString("C1Button1.ToolTip"))
        Me.C1Button1.UseVisualStyleBackColor = True
        Me.C1Button1.UseVisualStyleForeColor = False
        Me.C1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label6.Name = "Label6"
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'C1SplitterPanel2
        '
        Me.C1SplitterPanel2.BackColor = System.Drawing.Color.AliceBlue
        Me.C1SplitterPanel2.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.C1SplitterPanel2, "C1SplitterPanel2")
        Me.C1SplitterPanel2.KeepRelativeSize = False
        Me.C1SplitterPanel2.Location = New System.Drawing.Point(520, 0)
        Me.C1SplitterPanel2.Name = "C1SplitterPanel2"
        Me.C1SplitterPanel2.Size = New System.Drawing.Size(556, 837)
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.Controls.Add(Me.C1TrueDBGrid1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'C1TrueDBGrid1
        '
        resources.ApplyResources(Me.C1TrueDBGrid1, "C1TrueDBGrid1")
        Me.C1TrueDBGrid1.BackColor = System.Drawing.Color.White
        Me.C1TrueDBGrid1.DirectionAfterEnter = C1.Win.C1TrueDBGrid.DirectionAfterEnterEnum.MoveDown
        Me.C1TrueDBGrid1.Images.Add(CType(resources.GetObject("C1TrueDBGrid1.Images"), System.Drawing.Image))
        Me.C1TrueDBGrid1.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell
        Me.C1TrueDBGrid1.Name = "C1TrueDBGrid1"
        Me.C1TrueDBGrid1.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.ZoomFactor = 75.0R
        Me.C1TrueDBGrid1.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.C1TrueDBGrid1.PrintInfo.MeasurementPrinterName = Nothing
        Me.C1TrueDBGrid1.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.C1TrueDBGrid1.PropBag = resources.GetString("C1TrueDBGrid1.PropBag")
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Controls.Add(Me.C1PrintPreviewControl1)
        resources.ApplyResources(Me.C1DockingTabPage2, "C1DockingTabPage2")
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage2.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage2.TabForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1DockingTabPage2.TabForeColorSelected = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.Controls.Add(Me.C1PrintPreviewControl2)
        resources.ApplyResources(Me.C1DockingTabPage3, "C1DockingTabPage3")
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage3.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage3.TabForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1DockingTabPage3.TabForeColorSelected = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        '
        'C1DockingTabPage4
        '
        Me.C1DockingTabPage4.Controls.Add(Me.C1PrintPreviewControl3)
        resources.ApplyResources(Me.C1DockingTabPage4, "C1DockingTabPage4")
        Me.C1DockingTabPage4.Name = "C1DockingTabPage4"
        Me.C1DockingTabPage4.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage4.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage4.TabForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1DockingTabPage4.TabForeColorSelected = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("wi0138-32.png", CType(resources.GetObject("C1SuperTooltip1.Images"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("ni0043-32.png", CType(resources.GetObject("C1SuperTooltip1.Images1"), System.Drawing.Image)))
        Me.C1SuperTooltip1.Images.Add(New C1.Win.C1SuperTooltip.ImageEntry("vn0085-32.png", CType(resources.GetObject("C1SuperTooltip1.Images2"), System.Drawing.Image)))
        Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        '
        'frmMixOptimizer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.C1DockingTab1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMixOptimizer"
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl1.ResumeLayout(False)
        Me.C1PrintPreviewControl1.PerformLayout()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl2.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl2.ResumeLayout(False)
        Me.C1PrintPreviewControl2.PerformLayout()
        CType(Me.C1PrintDocument2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl3.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl3.ResumeLayout(False)
        Me.C1PrintPreviewControl3.PerformLayout()
        CType(Me.C1PrintDocument3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gp_Optimize.ResumeLayout(False)
        Me.Gp_Optimize.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        CType(Me.C1SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitContainer1.ResumeLayout(False)
        Me.C1SplitterPanel1.ResumeLayout(False)
        CType(Me.C1SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitContainer2.ResumeLayout(False)
        Me.C1SplitterPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.C1TrueDBGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitterPanel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.C1Button3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitterPanel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.C1DockingTabPage3.ResumeLayout(False)
        Me.C1DockingTabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
