Partial Class frmMixOptimize
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMixOptimize))
        Me.tabOptimize = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.tabLevel_0 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.KryptonSplitContainer1 = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.KryptonSplitContainer2 = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvOptimizeMixIngredients = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkBxClear = New System.Windows.Forms.CheckBox()
        Me.btnMixReturn = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtOptIteration = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.btnLpsolve = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Gp_Optimize = New System.Windows.Forms.GroupBox()
        Me.txtOptMaxIter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtOptTimeOut = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOptConverge = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rdOpt_Dual = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdOpt_Primal = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdOpt_LPSolve = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdOpt_Glpk = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdOpt_Intpt = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdOpt_Simplex = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.frmmix_opt_lb1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOptCost = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkBxSave = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvOptimizeMixProperty = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.tabLevel_1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.C1PrintPreviewControl1 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument1 = New C1.C1Preview.C1PrintDocument()
        Me.tabLevel_2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.C1PrintPreviewControl2 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument2 = New C1.C1Preview.C1PrintDocument()
        Me.tabLevel_3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.C1PrintPreviewControl3 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument3 = New C1.C1Preview.C1PrintDocument()
        Me.tabLevel_4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.C1PrintPreviewControl4 = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.C1PrintDocument4 = New C1.C1Preview.C1PrintDocument()
        Me.ChkBoxSave = New System.Windows.Forms.CheckBox()
        Me.chk_save = New System.Windows.Forms.CheckBox()
        CType(Me.tabOptimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOptimize.SuspendLayout()
        CType(Me.tabLevel_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLevel_0.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.KryptonSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonSplitContainer1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonSplitContainer1.Panel1.SuspendLayout()
        CType(Me.KryptonSplitContainer1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonSplitContainer1.Panel2.SuspendLayout()
        Me.KryptonSplitContainer1.SuspendLayout()
        CType(Me.KryptonSplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonSplitContainer2.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonSplitContainer2.Panel1.SuspendLayout()
        CType(Me.KryptonSplitContainer2.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonSplitContainer2.Panel2.SuspendLayout()
        Me.KryptonSplitContainer2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvOptimizeMixIngredients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Gp_Optimize.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvOptimizeMixProperty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabLevel_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLevel_1.SuspendLayout()
        CType(Me.C1PrintPreviewControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl1.SuspendLayout()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabLevel_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLevel_2.SuspendLayout()
        CType(Me.C1PrintPreviewControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl2.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl2.SuspendLayout()
        CType(Me.C1PrintDocument2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabLevel_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLevel_3.SuspendLayout()
        CType(Me.C1PrintPreviewControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl3.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl3.SuspendLayout()
        CType(Me.C1PrintDocument3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabLevel_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLevel_4.SuspendLayout()
        CType(Me.C1PrintPreviewControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPreviewControl4.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl4.SuspendLayout()
        CType(Me.C1PrintDocument4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabOptimize
        '
        Me.tabOptimize.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.tabOptimize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabOptimize.Location = New System.Drawing.Point(0, 0)
        Me.tabOptimize.Name = "tabOptimize"
        Me.tabOptimize.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.tabLevel_0, Me.tabLevel_1, Me.tabLevel_2, Me.tabLevel_3, Me.tabLevel_4})
        Me.tabOptimize.SelectedIndex = 1
        Me.tabOptimize.Size = New System.Drawing.Size(692, 466)
        Me.tabOptimize.TabIndex = 0
        Me.tabOptimize.Text = "KryptonNavigator1"
        '
        'tabLevel_0
        '
        Me.tabLevel_0.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabLevel_0.Controls.Add(Me.Panel1)
        Me.tabLevel_0.Flags = 65534
        Me.tabLevel_0.LastVisibleSet = True
        Me.tabLevel_0.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabLevel_0.Name = "tabLevel_0"
        Me.tabLevel_0.Size = New System.Drawing.Size(690, 439)
        Me.tabLevel_0.Text = "Optimizer"
        Me.tabLevel_0.ToolTipTitle = "Page ToolTip"
        Me.tabLevel_0.UniqueName = "F20FBC843F7D437518B658CD19613C7B"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.KryptonSplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(690, 439)
        Me.Panel1.TabIndex = 0
        '
        'KryptonSplitContainer1
        '
        Me.KryptonSplitContainer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.KryptonSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonSplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.KryptonSplitContainer1.IsSplitterFixed = True
        Me.KryptonSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonSplitContainer1.Name = "KryptonSplitContainer1"
        '
        'KryptonSplitContainer1.Panel1
        '
        Me.KryptonSplitContainer1.Panel1.Controls.Add(Me.KryptonSplitContainer2)
        '
        'KryptonSplitContainer1.Panel2
        '
        Me.KryptonSplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.KryptonSplitContainer1.Size = New System.Drawing.Size(688, 437)
        Me.KryptonSplitContainer1.SplitterDistance = 335
        Me.KryptonSplitContainer1.SplitterWidth = 1
        Me.KryptonSplitContainer1.TabIndex = 0
        '
        'KryptonSplitContainer2
        '
        Me.KryptonSplitContainer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.KryptonSplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonSplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.KryptonSplitContainer2.IsSplitterFixed = True
        Me.KryptonSplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.KryptonSplitContainer2.Name = "KryptonSplitContainer2"
        Me.KryptonSplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'KryptonSplitContainer2.Panel1
        '
        Me.KryptonSplitContainer2.Panel1.Controls.Add(Me.Panel3)
        '
        'KryptonSplitContainer2.Panel2
        '
        Me.KryptonSplitContainer2.Panel2.Controls.Add(Me.Panel2)
        Me.KryptonSplitContainer2.Size = New System.Drawing.Size(335, 437)
        Me.KryptonSplitContainer2.SplitterDistance = 214
        Me.KryptonSplitContainer2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.dgvOptimizeMixIngredients)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(335, 214)
        Me.Panel3.TabIndex = 2
        '
        'dgvOptimizeMixIngredients
        '
        Me.dgvOptimizeMixIngredients.AllowUserToAddRows = False
        Me.dgvOptimizeMixIngredients.AllowUserToDeleteRows = False
        Me.dgvOptimizeMixIngredients.AllowUserToResizeColumns = False
        Me.dgvOptimizeMixIngredients.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOptimizeMixIngredients.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvOptimizeMixIngredients.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgvOptimizeMixIngredients.GridStyles.Style = ComponentFactory.Krypton.Toolkit.DataGridViewStyle.Sheet
        Me.dgvOptimizeMixIngredients.GridStyles.StyleBackground = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.dgvOptimizeMixIngredients.GridStyles.StyleColumn = ComponentFactory.Krypton.Toolkit.GridStyle.Sheet
        Me.dgvOptimizeMixIngredients.GridStyles.StyleDataCells = ComponentFactory.Krypton.Toolkit.GridStyle.Sheet
        Me.dgvOptimizeMixIngredients.GridStyles.StyleRow = ComponentFactory.Krypton.Toolkit.GridStyle.Sheet
        Me.dgvOptimizeMixIngredients.Location = New System.Drawing.Point(3, 3)
        Me.dgvOptimizeMixIngredients.Name = "dgvOptimizeMixIngredients"
        Me.dgvOptimizeMixIngredients.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2007Black
        Me.dgvOptimizeMixIngredients.RowHeadersVisible = False
        Me.dgvOptimizeMixIngredients.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.dgvOptimizeMixIngredients.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvOptimizeMixIngredients.Size = New System.Drawing.Size(326, 204)
        Me.dgvOptimizeMixIngredients.StateCommon.BackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.dgvOptimizeMixIngredients.StateCommon.HeaderColumn.Content.MultiLine = ComponentFactory.Krypton.Toolkit.InheritBool.[True]
        Me.dgvOptimizeMixIngredients.StateCommon.HeaderColumn.Content.MultiLineH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.dgvOptimizeMixIngredients.StateNormal.HeaderColumn.Content.MultiLine = ComponentFactory.Krypton.Toolkit.InheritBool.[True]
        Me.dgvOptimizeMixIngredients.StateNormal.HeaderColumn.Content.MultiLineH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.dgvOptimizeMixIngredients.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkBxClear)
        Me.Panel2.Controls.Add(Me.btnMixReturn)
        Me.Panel2.Controls.Add(Me.txtOptIteration)
        Me.Panel2.Controls.Add(Me.KryptonLabel3)
        Me.Panel2.Controls.Add(Me.btnLpsolve)
        Me.Panel2.Controls.Add(Me.Gp_Optimize)
        Me.Panel2.Controls.Add(Me.frmmix_opt_lb1)
        Me.Panel2.Controls.Add(Me.txtOptCost)
        Me.Panel2.Controls.Add(Me.chkBxSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(335, 218)
        Me.Panel2.TabIndex = 1
        '
        'chkBxClear
        '
        Me.chkBxClear.AutoSize = True
        Me.chkBxClear.Checked = True
        Me.chkBxClear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBxClear.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkBxClear.Location = New System.Drawing.Point(223, 161)
        Me.chkBxClear.Name = "chkBxClear"
        Me.chkBxClear.Size = New System.Drawing.Size(97, 17)
        Me.chkBxClear.TabIndex = 4
        Me.chkBxClear.Text = "Clear Report"
        Me.chkBxClear.UseVisualStyleBackColor = True
        '
        'btnMixReturn
        '
        Me.btnMixReturn.Location = New System.Drawing.Point(253, 184)
        Me.btnMixReturn.Name = "btnMixReturn"
        Me.btnMixReturn.Size = New System.Drawing.Size(75, 25)
        Me.btnMixReturn.TabIndex = 8
        Me.btnMixReturn.Values.Text = "Return"
        '
        'txtOptIteration
        '
        Me.txtOptIteration.Location = New System.Drawing.Point(80, 191)
        Me.txtOptIteration.Name = "txtOptIteration"
        Me.txtOptIteration.ReadOnly = True
        Me.txtOptIteration.Size = New System.Drawing.Size(52, 23)
        Me.txtOptIteration.StateCommon.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.txtOptIteration.TabIndex = 6
        Me.txtOptIteration.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(8, 192)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel3.TabIndex = 5
        Me.KryptonLabel3.Values.Text = "Iterations"
        '
        'btnLpsolve
        '
        Me.btnLpsolve.Location = New System.Drawing.Point(172, 184)
        Me.btnLpsolve.Name = "btnLpsolve"
        Me.btnLpsolve.Size = New System.Drawing.Size(75, 25)
        Me.btnLpsolve.TabIndex = 7
        Me.btnLpsolve.Values.Text = "Solve"
        '
        'Gp_Optimize
        '
        Me.Gp_Optimize.Controls.Add(Me.txtOptMaxIter)
        Me.Gp_Optimize.Controls.Add(Me.txtOptTimeOut)
        Me.Gp_Optimize.Controls.Add(Me.KryptonLabel4)
        Me.Gp_Optimize.Controls.Add(Me.txtOptConverge)
        Me.Gp_Optimize.Controls.Add(Me.KryptonLabel1)
        Me.Gp_Optimize.Controls.Add(Me.GroupBox3)
        Me.Gp_Optimize.Controls.Add(Me.GroupBox2)
        Me.Gp_Optimize.Controls.Add(Me.KryptonLabel2)
        Me.Gp_Optimize.Controls.Add(Me.GroupBox1)
        Me.Gp_Optimize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gp_Optimize.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Gp_Optimize.Location = New System.Drawing.Point(8, 3)
        Me.Gp_Optimize.Name = "Gp_Optimize"
        Me.Gp_Optimize.Size = New System.Drawing.Size(320, 139)
        Me.Gp_Optimize.TabIndex = 0
        Me.Gp_Optimize.TabStop = False
        Me.Gp_Optimize.Text = "Options"
        '
        'txtOptMaxIter
        '
        Me.txtOptMaxIter.Location = New System.Drawing.Point(10, 113)
        Me.txtOptMaxIter.Name = "txtOptMaxIter"
        Me.txtOptMaxIter.Size = New System.Drawing.Size(85, 23)
        Me.txtOptMaxIter.TabIndex = 6
        Me.txtOptMaxIter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOptTimeOut
        '
        Me.txtOptTimeOut.Location = New System.Drawing.Point(112, 113)
        Me.txtOptTimeOut.Name = "txtOptTimeOut"
        Me.txtOptTimeOut.Size = New System.Drawing.Size(85, 23)
        Me.txtOptTimeOut.TabIndex = 7
        Me.txtOptTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(6, 91)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(88, 20)
        Me.KryptonLabel4.TabIndex = 3
        Me.KryptonLabel4.Values.Text = "Max Iterations"
        '
        'txtOptConverge
        '
        Me.txtOptConverge.Location = New System.Drawing.Point(224, 113)
        Me.txtOptConverge.Name = "txtOptConverge"
        Me.txtOptConverge.Size = New System.Drawing.Size(85, 23)
        Me.txtOptConverge.TabIndex = 8
        Me.txtOptConverge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(106, 91)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel1.TabIndex = 4
        Me.KryptonLabel1.Values.Text = "Time Out, s"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdOpt_Dual)
        Me.GroupBox3.Controls.Add(Me.rdOpt_Primal)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox3.Location = New System.Drawing.Point(218, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(95, 66)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Solution"
        '
        'rdOpt_Dual
        '
        Me.rdOpt_Dual.Location = New System.Drawing.Point(6, 39)
        Me.rdOpt_Dual.Name = "rdOpt_Dual"
        Me.rdOpt_Dual.Size = New System.Drawing.Size(47, 20)
        Me.rdOpt_Dual.TabIndex = 1
        Me.rdOpt_Dual.Values.Text = "Dual"
        '
        'rdOpt_Primal
        '
        Me.rdOpt_Primal.Checked = True
        Me.rdOpt_Primal.Location = New System.Drawing.Point(6, 19)
        Me.rdOpt_Primal.Name = "rdOpt_Primal"
        Me.rdOpt_Primal.Size = New System.Drawing.Size(57, 20)
        Me.rdOpt_Primal.TabIndex = 0
        Me.rdOpt_Primal.Values.Text = "Primal"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdOpt_LPSolve)
        Me.GroupBox2.Controls.Add(Me.rdOpt_Glpk)
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox2.Location = New System.Drawing.Point(10, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(95, 66)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Engine"
        '
        'rdOpt_LPSolve
        '
        Me.rdOpt_LPSolve.Checked = True
        Me.rdOpt_LPSolve.Location = New System.Drawing.Point(9, 17)
        Me.rdOpt_LPSolve.Name = "rdOpt_LPSolve"
        Me.rdOpt_LPSolve.Size = New System.Drawing.Size(64, 20)
        Me.rdOpt_LPSolve.TabIndex = 0
        Me.rdOpt_LPSolve.Values.Text = "LPSolve"
        '
        'rdOpt_Glpk
        '
        Me.rdOpt_Glpk.Location = New System.Drawing.Point(9, 39)
        Me.rdOpt_Glpk.Name = "rdOpt_Glpk"
        Me.rdOpt_Glpk.Size = New System.Drawing.Size(51, 20)
        Me.rdOpt_Glpk.TabIndex = 1
        Me.rdOpt_Glpk.Values.Text = "GLPK"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(218, 91)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(82, 20)
        Me.KryptonLabel2.TabIndex = 5
        Me.KryptonLabel2.Values.Text = "Convergence"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdOpt_Intpt)
        Me.GroupBox1.Controls.Add(Me.rdOpt_Simplex)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox1.Location = New System.Drawing.Point(111, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(100, 66)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Algorithm"
        '
        'rdOpt_Intpt
        '
        Me.rdOpt_Intpt.Location = New System.Drawing.Point(6, 39)
        Me.rdOpt_Intpt.Name = "rdOpt_Intpt"
        Me.rdOpt_Intpt.Size = New System.Drawing.Size(94, 20)
        Me.rdOpt_Intpt.TabIndex = 1
        Me.rdOpt_Intpt.Values.Text = "Interior Point"
        '
        'rdOpt_Simplex
        '
        Me.rdOpt_Simplex.Checked = True
        Me.rdOpt_Simplex.Location = New System.Drawing.Point(6, 17)
        Me.rdOpt_Simplex.Name = "rdOpt_Simplex"
        Me.rdOpt_Simplex.Size = New System.Drawing.Size(65, 20)
        Me.rdOpt_Simplex.TabIndex = 0
        Me.rdOpt_Simplex.Values.Text = "Simplex"
        '
        'frmmix_opt_lb1
        '
        Me.frmmix_opt_lb1.Location = New System.Drawing.Point(8, 161)
        Me.frmmix_opt_lb1.Name = "frmmix_opt_lb1"
        Me.frmmix_opt_lb1.Size = New System.Drawing.Size(64, 20)
        Me.frmmix_opt_lb1.TabIndex = 2
        Me.frmmix_opt_lb1.Values.Text = "Least cost"
        '
        'txtOptCost
        '
        Me.txtOptCost.Location = New System.Drawing.Point(80, 158)
        Me.txtOptCost.Name = "txtOptCost"
        Me.txtOptCost.ReadOnly = True
        Me.txtOptCost.Size = New System.Drawing.Size(52, 23)
        Me.txtOptCost.StateCommon.Back.Color1 = System.Drawing.Color.WhiteSmoke
        Me.txtOptCost.TabIndex = 3
        Me.txtOptCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkBxSave
        '
        Me.chkBxSave.AutoSize = True
        Me.chkBxSave.Checked = True
        Me.chkBxSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBxSave.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkBxSave.Location = New System.Drawing.Point(223, 142)
        Me.chkBxSave.Name = "chkBxSave"
        Me.chkBxSave.Size = New System.Drawing.Size(110, 17)
        Me.chkBxSave.TabIndex = 1
        Me.chkBxSave.Text = "Save on return"
        Me.chkBxSave.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.dgvOptimizeMixProperty)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(352, 437)
        Me.Panel4.TabIndex = 0
        '
        'dgvOptimizeMixProperty
        '
        Me.dgvOptimizeMixProperty.AllowDrop = True
        Me.dgvOptimizeMixProperty.AllowUserToAddRows = False
        Me.dgvOptimizeMixProperty.AllowUserToDeleteRows = False
        Me.dgvOptimizeMixProperty.AllowUserToResizeColumns = False
        Me.dgvOptimizeMixProperty.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOptimizeMixProperty.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvOptimizeMixProperty.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgvOptimizeMixProperty.GridStyles.Style = ComponentFactory.Krypton.Toolkit.DataGridViewStyle.Sheet
        Me.dgvOptimizeMixProperty.GridStyles.StyleBackground = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.dgvOptimizeMixProperty.GridStyles.StyleColumn = ComponentFactory.Krypton.Toolkit.GridStyle.Sheet
        Me.dgvOptimizeMixProperty.GridStyles.StyleDataCells = ComponentFactory.Krypton.Toolkit.GridStyle.Sheet
        Me.dgvOptimizeMixProperty.GridStyles.StyleRow = ComponentFactory.Krypton.Toolkit.GridStyle.Sheet
        Me.dgvOptimizeMixProperty.Location = New System.Drawing.Point(4, 3)
        Me.dgvOptimizeMixProperty.Name = "dgvOptimizeMixProperty"
        Me.dgvOptimizeMixProperty.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2007Black
        Me.dgvOptimizeMixProperty.RowHeadersVisible = False
        Me.dgvOptimizeMixProperty.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.dgvOptimizeMixProperty.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvOptimizeMixProperty.Size = New System.Drawing.Size(342, 426)
        Me.dgvOptimizeMixProperty.StateCommon.BackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.dgvOptimizeMixProperty.StateCommon.HeaderColumn.Content.MultiLine = ComponentFactory.Krypton.Toolkit.InheritBool.[True]
        Me.dgvOptimizeMixProperty.StateCommon.HeaderColumn.Content.MultiLineH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.dgvOptimizeMixProperty.StateNormal.HeaderColumn.Content.MultiLine = ComponentFactory.Krypton.Toolkit.InheritBool.[True]
        Me.dgvOptimizeMixProperty.StateNormal.HeaderColumn.Content.MultiLineH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.dgvOptimizeMixProperty.TabIndex = 0
        '
        'tabLevel_1
        '
        Me.tabLevel_1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabLevel_1.Controls.Add(Me.C1PrintPreviewControl1)
        Me.tabLevel_1.Flags = 65534
        Me.tabLevel_1.LastVisibleSet = True
        Me.tabLevel_1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabLevel_1.Name = "tabLevel_1"
        Me.tabLevel_1.Size = New System.Drawing.Size(690, 439)
        Me.tabLevel_1.Text = "Matrix"
        Me.tabLevel_1.ToolTipTitle = "Page ToolTip"
        Me.tabLevel_1.UniqueName = "2A27B53BB9F749AAD7A05F00AA8FD1C3"
        '
        'C1PrintPreviewControl1
        '
        Me.C1PrintPreviewControl1.AvailablePreviewActions = CType(1937244018L, C1.Win.C1Preview.C1PreviewActionFlags)
        Me.C1PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl1.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl1.Name = "C1PrintPreviewControl1"
        '
        'C1PrintPreviewControl1.PreviewOutlineView
        '
        Me.C1PrintPreviewControl1.PreviewOutlineView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl1.PreviewOutlineView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl1.PreviewOutlineView.Name = "OutlineView"
        Me.C1PrintPreviewControl1.PreviewOutlineView.Size = New System.Drawing.Size(165, 427)
        Me.C1PrintPreviewControl1.PreviewOutlineView.TabIndex = 0
        Me.C1PrintPreviewControl1.PreviewPane.Document = Me.C1PrintDocument1
        Me.C1PrintPreviewControl1.PreviewPane.IntegrateExternalTools = True
        Me.C1PrintPreviewControl1.PreviewPane.TabIndex = 0
        '
        'C1PrintPreviewControl1.PreviewTextSearchPanel
        '
        Me.C1PrintPreviewControl1.PreviewTextSearchPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.C1PrintPreviewControl1.PreviewTextSearchPanel.Location = New System.Drawing.Point(530, 0)
        Me.C1PrintPreviewControl1.PreviewTextSearchPanel.MinimumSize = New System.Drawing.Size(200, 240)
        Me.C1PrintPreviewControl1.PreviewTextSearchPanel.Name = "PreviewTextSearchPanel"
        Me.C1PrintPreviewControl1.PreviewTextSearchPanel.Size = New System.Drawing.Size(200, 453)
        Me.C1PrintPreviewControl1.PreviewTextSearchPanel.TabIndex = 0
        Me.C1PrintPreviewControl1.PreviewTextSearchPanel.Visible = False
        '
        'C1PrintPreviewControl1.PreviewThumbnailView
        '
        Me.C1PrintPreviewControl1.PreviewThumbnailView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl1.PreviewThumbnailView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl1.PreviewThumbnailView.Name = "ThumbnailView"
        Me.C1PrintPreviewControl1.PreviewThumbnailView.Size = New System.Drawing.Size(165, 366)
        Me.C1PrintPreviewControl1.PreviewThumbnailView.TabIndex = 0
        Me.C1PrintPreviewControl1.PreviewThumbnailView.UseImageAsThumbnail = False
        Me.C1PrintPreviewControl1.Size = New System.Drawing.Size(690, 439)
        Me.C1PrintPreviewControl1.TabIndex = 0
        Me.C1PrintPreviewControl1.Text = "C1PrintPreviewControl1"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Size = New System.Drawing.Size(32, 22)
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.ToolTipText = "Open File"
        Me.C1PrintPreviewControl1.ToolBars.File.Open.Visible = False
        Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Name = "lblOfPages"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Size = New System.Drawing.Size(27, 22)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Tag = "C1PreviewActionEnum.GoPageCount"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.LblOfPages.Text = "of 1"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolTipPageNo = Nothing
        Me.C1PrintPreviewControl1.ToolBars.Text.Find.Image = CType(resources.GetObject("C1PrintPreviewControl1.ToolBars.Text.Find.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl1.ToolBars.Text.Find.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.C1PrintPreviewControl1.ToolBars.Text.Find.Name = "btnFind"
        Me.C1PrintPreviewControl1.ToolBars.Text.Find.Size = New System.Drawing.Size(23, 22)
        Me.C1PrintPreviewControl1.ToolBars.Text.Find.Tag = "C1PreviewActionEnum.Find"
        Me.C1PrintPreviewControl1.ToolBars.Text.Find.ToolTipText = "Find Text"
        '
        'C1PrintDocument1
        '
        Me.C1PrintDocument1.DocumentInfo.CreationTime = New Date(2011, 1, 27, 7, 36, 43, 973)
        Me.C1PrintDocument1.DocumentInfo.Creator = "C1Reports Engine version 4.6.20103.54202"
        Me.C1PrintDocument1.DocumentInfo.RevisionTime = New Date(2011, 2, 24, 8, 25, 55, 780)
        '
        'tabLevel_2
        '
        Me.tabLevel_2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabLevel_2.Controls.Add(Me.C1PrintPreviewControl2)
        Me.tabLevel_2.Flags = 65534
        Me.tabLevel_2.LastVisibleSet = True
        Me.tabLevel_2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabLevel_2.Name = "tabLevel_2"
        Me.tabLevel_2.Size = New System.Drawing.Size(690, 439)
        Me.tabLevel_2.Text = "Solution"
        Me.tabLevel_2.ToolTipTitle = "Page ToolTip"
        Me.tabLevel_2.UniqueName = "55CDD10A1D434D269CBF8B3E85069273"
        '
        'C1PrintPreviewControl2
        '
        Me.C1PrintPreviewControl2.AvailablePreviewActions = CType(1937244018L, C1.Win.C1Preview.C1PreviewActionFlags)
        Me.C1PrintPreviewControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl2.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl2.Name = "C1PrintPreviewControl2"
        '
        'C1PrintPreviewControl2.PreviewOutlineView
        '
        Me.C1PrintPreviewControl2.PreviewOutlineView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl2.PreviewOutlineView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl2.PreviewOutlineView.Name = "OutlineView"
        Me.C1PrintPreviewControl2.PreviewOutlineView.Size = New System.Drawing.Size(165, 427)
        Me.C1PrintPreviewControl2.PreviewOutlineView.TabIndex = 0
        Me.C1PrintPreviewControl2.PreviewPane.Document = Me.C1PrintDocument2
        Me.C1PrintPreviewControl2.PreviewPane.IntegrateExternalTools = True
        Me.C1PrintPreviewControl2.PreviewPane.TabIndex = 0
        '
        'C1PrintPreviewControl2.PreviewTextSearchPanel
        '
        Me.C1PrintPreviewControl2.PreviewTextSearchPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.C1PrintPreviewControl2.PreviewTextSearchPanel.Location = New System.Drawing.Point(530, 0)
        Me.C1PrintPreviewControl2.PreviewTextSearchPanel.MinimumSize = New System.Drawing.Size(200, 240)
        Me.C1PrintPreviewControl2.PreviewTextSearchPanel.Name = "PreviewTextSearchPanel"
        Me.C1PrintPreviewControl2.PreviewTextSearchPanel.Size = New System.Drawing.Size(200, 453)
        Me.C1PrintPreviewControl2.PreviewTextSearchPanel.TabIndex = 0
        Me.C1PrintPreviewControl2.PreviewTextSearchPanel.Visible = False
        '
        'C1PrintPreviewControl2.PreviewThumbnailView
        '
        Me.C1PrintPreviewControl2.PreviewThumbnailView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl2.PreviewThumbnailView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl2.PreviewThumbnailView.Name = "ThumbnailView"
        Me.C1PrintPreviewControl2.PreviewThumbnailView.Size = New System.Drawing.Size(165, 366)
        Me.C1PrintPreviewControl2.PreviewThumbnailView.TabIndex = 0
        Me.C1PrintPreviewControl2.PreviewThumbnailView.UseImageAsThumbnail = False
        Me.C1PrintPreviewControl2.Size = New System.Drawing.Size(690, 439)
        Me.C1PrintPreviewControl2.TabIndex = 0
        Me.C1PrintPreviewControl2.Text = "C1PrintPreviewControl2"
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Image = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl2.ToolBars.File.Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Size = New System.Drawing.Size(32, 22)
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.C1PrintPreviewControl2.ToolBars.File.Open.ToolTipText = "Open File"
        Me.C1PrintPreviewControl2.ToolBars.File.Open.Visible = False
        Me.C1PrintPreviewControl2.ToolBars.Navigation.LblOfPages.Name = "lblOfPages"
        Me.C1PrintPreviewControl2.ToolBars.Navigation.LblOfPages.Size = New System.Drawing.Size(27, 22)
        Me.C1PrintPreviewControl2.ToolBars.Navigation.LblOfPages.Tag = "C1PreviewActionEnum.GoPageCount"
        Me.C1PrintPreviewControl2.ToolBars.Navigation.LblOfPages.Text = "of 1"
        Me.C1PrintPreviewControl2.ToolBars.Navigation.ToolTipPageNo = Nothing
        Me.C1PrintPreviewControl2.ToolBars.Text.Find.Image = CType(resources.GetObject("C1PrintPreviewControl2.ToolBars.Text.Find.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl2.ToolBars.Text.Find.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.C1PrintPreviewControl2.ToolBars.Text.Find.Name = "btnFind"
        Me.C1PrintPreviewControl2.ToolBars.Text.Find.Size = New System.Drawing.Size(23, 22)
        Me.C1PrintPreviewControl2.ToolBars.Text.Find.Tag = "C1PreviewActionEnum.Find"
        Me.C1PrintPreviewControl2.ToolBars.Text.Find.ToolTipText = "Find Text"
        '
        'C1PrintDocument2
        '
        Me.C1PrintDocument2.DocumentInfo.CreationTime = New Date(2011, 1, 27, 7, 36, 45, 755)
        Me.C1PrintDocument2.DocumentInfo.Creator = "C1Reports Engine version 4.6.20103.54202"
        Me.C1PrintDocument2.DocumentInfo.RevisionTime = New Date(2011, 2, 24, 8, 25, 57, 36)
        '
        'tabLevel_3
        '
        Me.tabLevel_3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabLevel_3.Controls.Add(Me.C1PrintPreviewControl3)
        Me.tabLevel_3.Flags = 65534
        Me.tabLevel_3.LastVisibleSet = True
        Me.tabLevel_3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabLevel_3.Name = "tabLevel_3"
        Me.tabLevel_3.Size = New System.Drawing.Size(690, 439)
        Me.tabLevel_3.Text = "Sensitivity"
        Me.tabLevel_3.ToolTipTitle = "Page ToolTip"
        Me.tabLevel_3.UniqueName = "8A2A6BE814CF46D48187F64A570073CE"
        '
        'C1PrintPreviewControl3
        '
        Me.C1PrintPreviewControl3.AvailablePreviewActions = CType(1937244018L, C1.Win.C1Preview.C1PreviewActionFlags)
        Me.C1PrintPreviewControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl3.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl3.Name = "C1PrintPreviewControl3"
        '
        'C1PrintPreviewControl3.PreviewOutlineView
        '
        Me.C1PrintPreviewControl3.PreviewOutlineView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl3.PreviewOutlineView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl3.PreviewOutlineView.Name = "OutlineView"
        Me.C1PrintPreviewControl3.PreviewOutlineView.Size = New System.Drawing.Size(165, 427)
        Me.C1PrintPreviewControl3.PreviewOutlineView.TabIndex = 0
        Me.C1PrintPreviewControl3.PreviewPane.Document = Me.C1PrintDocument3
        Me.C1PrintPreviewControl3.PreviewPane.IntegrateExternalTools = True
        Me.C1PrintPreviewControl3.PreviewPane.TabIndex = 0
        '
        'C1PrintPreviewControl3.PreviewTextSearchPanel
        '
        Me.C1PrintPreviewControl3.PreviewTextSearchPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.C1PrintPreviewControl3.PreviewTextSearchPanel.Location = New System.Drawing.Point(530, 0)
        Me.C1PrintPreviewControl3.PreviewTextSearchPanel.MinimumSize = New System.Drawing.Size(200, 240)
        Me.C1PrintPreviewControl3.PreviewTextSearchPanel.Name = "PreviewTextSearchPanel"
        Me.C1PrintPreviewControl3.PreviewTextSearchPanel.Size = New System.Drawing.Size(200, 453)
        Me.C1PrintPreviewControl3.PreviewTextSearchPanel.TabIndex = 0
        Me.C1PrintPreviewControl3.PreviewTextSearchPanel.Visible = False
        '
        'C1PrintPreviewControl3.PreviewThumbnailView
        '
        Me.C1PrintPreviewControl3.PreviewThumbnailView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl3.PreviewThumbnailView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl3.PreviewThumbnailView.Name = "ThumbnailView"
        Me.C1PrintPreviewControl3.PreviewThumbnailView.Size = New System.Drawing.Size(165, 366)
        Me.C1PrintPreviewControl3.PreviewThumbnailView.TabIndex = 0
        Me.C1PrintPreviewControl3.PreviewThumbnailView.UseImageAsThumbnail = False
        Me.C1PrintPreviewControl3.Size = New System.Drawing.Size(690, 439)
        Me.C1PrintPreviewControl3.TabIndex = 0
        Me.C1PrintPreviewControl3.Text = "C1PrintPreviewControl3"
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Image = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl3.ToolBars.File.Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Size = New System.Drawing.Size(32, 22)
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.C1PrintPreviewControl3.ToolBars.File.Open.ToolTipText = "Open File"
        Me.C1PrintPreviewControl3.ToolBars.File.Open.Visible = False
        Me.C1PrintPreviewControl3.ToolBars.Navigation.LblOfPages.Name = "lblOfPages"
        Me.C1PrintPreviewControl3.ToolBars.Navigation.LblOfPages.Size = New System.Drawing.Size(27, 22)
        Me.C1PrintPreviewControl3.ToolBars.Navigation.LblOfPages.Tag = "C1PreviewActionEnum.GoPageCount"
        Me.C1PrintPreviewControl3.ToolBars.Navigation.LblOfPages.Text = "of 1"
        Me.C1PrintPreviewControl3.ToolBars.Navigation.ToolTipPageNo = Nothing
        Me.C1PrintPreviewControl3.ToolBars.Text.Find.Image = CType(resources.GetObject("C1PrintPreviewControl3.ToolBars.Text.Find.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl3.ToolBars.Text.Find.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.C1PrintPreviewControl3.ToolBars.Text.Find.Name = "btnFind"
        Me.C1PrintPreviewControl3.ToolBars.Text.Find.Size = New System.Drawing.Size(23, 22)
        Me.C1PrintPreviewControl3.ToolBars.Text.Find.Tag = "C1PreviewActionEnum.Find"
        Me.C1PrintPreviewControl3.ToolBars.Text.Find.ToolTipText = "Find Text"
        '
        'C1PrintDocument3
        '
        Me.C1PrintDocument3.DocumentInfo.CreationTime = New Date(2011, 1, 27, 7, 36, 47, 167)
        Me.C1PrintDocument3.DocumentInfo.Creator = "C1Reports Engine version 4.6.20103.54202"
        Me.C1PrintDocument3.DocumentInfo.RevisionTime = New Date(2011, 2, 24, 8, 25, 57, 680)
        '
        'tabLevel_4
        '
        Me.tabLevel_4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.tabLevel_4.Controls.Add(Me.C1PrintPreviewControl4)
        Me.tabLevel_4.Flags = 65534
        Me.tabLevel_4.LastVisibleSet = True
        Me.tabLevel_4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.tabLevel_4.Name = "tabLevel_4"
        Me.tabLevel_4.Size = New System.Drawing.Size(690, 439)
        Me.tabLevel_4.Text = "Limits"
        Me.tabLevel_4.ToolTipTitle = "Page ToolTip"
        Me.tabLevel_4.UniqueName = "AC0BFC4E609F4299968B34F0E6C328CC"
        '
        'C1PrintPreviewControl4
        '
        Me.C1PrintPreviewControl4.AvailablePreviewActions = CType(1937244018L, C1.Win.C1Preview.C1PreviewActionFlags)
        Me.C1PrintPreviewControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl4.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl4.Name = "C1PrintPreviewControl4"
        '
        'C1PrintPreviewControl4.PreviewOutlineView
        '
        Me.C1PrintPreviewControl4.PreviewOutlineView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl4.PreviewOutlineView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl4.PreviewOutlineView.Name = "OutlineView"
        Me.C1PrintPreviewControl4.PreviewOutlineView.Size = New System.Drawing.Size(165, 427)
        Me.C1PrintPreviewControl4.PreviewOutlineView.TabIndex = 0
        Me.C1PrintPreviewControl4.PreviewPane.Document = Me.C1PrintDocument4
        Me.C1PrintPreviewControl4.PreviewPane.IntegrateExternalTools = True
        Me.C1PrintPreviewControl4.PreviewPane.TabIndex = 0
        '
        'C1PrintPreviewControl4.PreviewTextSearchPanel
        '
        Me.C1PrintPreviewControl4.PreviewTextSearchPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.C1PrintPreviewControl4.PreviewTextSearchPanel.Location = New System.Drawing.Point(530, 0)
        Me.C1PrintPreviewControl4.PreviewTextSearchPanel.MinimumSize = New System.Drawing.Size(200, 240)
        Me.C1PrintPreviewControl4.PreviewTextSearchPanel.Name = "PreviewTextSearchPanel"
        Me.C1PrintPreviewControl4.PreviewTextSearchPanel.Size = New System.Drawing.Size(200, 453)
        Me.C1PrintPreviewControl4.PreviewTextSearchPanel.TabIndex = 0
        Me.C1PrintPreviewControl4.PreviewTextSearchPanel.Visible = False
        '
        'C1PrintPreviewControl4.PreviewThumbnailView
        '
        Me.C1PrintPreviewControl4.PreviewThumbnailView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl4.PreviewThumbnailView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreviewControl4.PreviewThumbnailView.Name = "ThumbnailView"
        Me.C1PrintPreviewControl4.PreviewThumbnailView.Size = New System.Drawing.Size(165, 366)
        Me.C1PrintPreviewControl4.PreviewThumbnailView.TabIndex = 0
        Me.C1PrintPreviewControl4.PreviewThumbnailView.UseImageAsThumbnail = False
        Me.C1PrintPreviewControl4.Size = New System.Drawing.Size(690, 439)
        Me.C1PrintPreviewControl4.TabIndex = 0
        Me.C1PrintPreviewControl4.Text = "C1PrintPreviewControl4"
        Me.C1PrintPreviewControl4.ToolBars.File.Open.Image = CType(resources.GetObject("C1PrintPreviewControl4.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl4.ToolBars.File.Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.C1PrintPreviewControl4.ToolBars.File.Open.Name = "btnFileOpen"
        Me.C1PrintPreviewControl4.ToolBars.File.Open.Size = New System.Drawing.Size(32, 22)
        Me.C1PrintPreviewControl4.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.C1PrintPreviewControl4.ToolBars.File.Open.ToolTipText = "Open File"
        Me.C1PrintPreviewControl4.ToolBars.File.Open.Visible = False
        Me.C1PrintPreviewControl4.ToolBars.Navigation.LblOfPages.Name = "lblOfPages"
        Me.C1PrintPreviewControl4.ToolBars.Navigation.LblOfPages.Size = New System.Drawing.Size(27, 22)
        Me.C1PrintPreviewControl4.ToolBars.Navigation.LblOfPages.Tag = "C1PreviewActionEnum.GoPageCount"
        Me.C1PrintPreviewControl4.ToolBars.Navigation.LblOfPages.Text = "of 1"
        Me.C1PrintPreviewControl4.ToolBars.Navigation.ToolTipPageNo = Nothing
        Me.C1PrintPreviewControl4.ToolBars.Text.Find.Image = CType(resources.GetObject("C1PrintPreviewControl4.ToolBars.Text.Find.Image"), System.Drawing.Image)
        Me.C1PrintPreviewControl4.ToolBars.Text.Find.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.C1PrintPreviewControl4.ToolBars.Text.Find.Name = "btnFind"
        Me.C1PrintPreviewControl4.ToolBars.Text.Find.Size = New System.Drawing.Size(23, 22)
        Me.C1PrintPreviewControl4.ToolBars.Text.Find.Tag = "C1PreviewActionEnum.Find"
        Me.C1PrintPreviewControl4.ToolBars.Text.Find.ToolTipText = "Find Text"
        '
        'C1PrintDocument4
        '
        Me.C1PrintDocument4.DocumentInfo.CreationTime = New Date(2011, 1, 27, 7, 36, 48, 609)
        Me.C1PrintDocument4.DocumentInfo.Creator = "C1Reports Engine version 4.6.20103.54202"
        Me.C1PrintDocument4.DocumentInfo.RevisionTime = New Date(2011, 2, 24, 8, 25, 58, 253)
        '
        'ChkBoxSave
        '
        Me.ChkBoxSave.AutoSize = True
        Me.ChkBoxSave.Checked = True
        Me.ChkBoxSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBoxSave.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ChkBoxSave.Location = New System.Drawing.Point(223, 142)
        Me.ChkBoxSave.Name = "ChkBoxSave"
        Me.ChkBoxSave.Size = New System.Drawing.Size(110, 17)
        Me.ChkBoxSave.TabIndex = 15
        Me.ChkBoxSave.Text = "Save on return"
        Me.ChkBoxSave.UseVisualStyleBackColor = True
        '
        'chk_save
        '
        Me.chk_save.AutoSize = True
        Me.chk_save.Checked = True
        Me.chk_save.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_save.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chk_save.Location = New System.Drawing.Point(223, 142)
        Me.chk_save.Name = "chk_save"
        Me.chk_save.Size = New System.Drawing.Size(110, 17)
        Me.chk_save.TabIndex = 15
        Me.chk_save.Text = "Save on return"
        Me.chk_save.UseVisualStyleBackColor = True
        '
        'frmMixOptimize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 466)
        Me.Controls.Add(Me.tabOptimize)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(700, 500)
        Me.Name = "frmMixOptimize"
        Me.Text = "Mix Optimizer"
        CType(Me.tabOptimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOptimize.ResumeLayout(False)
        CType(Me.tabLevel_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLevel_0.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.KryptonSplitContainer1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.KryptonSplitContainer1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.KryptonSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer1.ResumeLayout(False)
        CType(Me.KryptonSplitContainer2.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer2.Panel1.ResumeLayout(False)
        CType(Me.KryptonSplitContainer2.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.KryptonSplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvOptimizeMixIngredients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Gp_Optimize.ResumeLayout(False)
        Me.Gp_Optimize.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvOptimizeMixProperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabLevel_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLevel_1.ResumeLayout(False)
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl1.ResumeLayout(False)
        Me.C1PrintPreviewControl1.PerformLayout()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabLevel_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLevel_2.ResumeLayout(False)
        CType(Me.C1PrintPreviewControl2.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl2.ResumeLayout(False)
        Me.C1PrintPreviewControl2.PerformLayout()
        CType(Me.C1PrintDocument2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabLevel_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLevel_3.ResumeLayout(False)
        CType(Me.C1PrintPreviewControl3.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl3.ResumeLayout(False)
        Me.C1PrintPreviewControl3.PerformLayout()
        CType(Me.C1PrintDocument3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabLevel_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLevel_4.ResumeLayout(False)
        CType(Me.C1PrintPreviewControl4.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPreviewControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl4.ResumeLayout(False)
        Me.C1PrintPreviewControl4.PerformLayout()
        CType(Me.C1PrintDocument4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
