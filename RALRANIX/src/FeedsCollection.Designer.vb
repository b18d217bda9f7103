<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeedsCollection
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FeedsCollection))
        Me.cmsFeedsCollection = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToRationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ttFeeds = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRename = New System.Windows.Forms.Button()
        Me.btnDuplicate = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnQuickEdit = New System.Windows.Forms.Button()
        Me.pnlFeedsCollection = New System.Windows.Forms.Panel()
        Me.tvFeedsCollection = New ComponentFactory.Krypton.Toolkit.KryptonTreeView()
        Me.chkBxShowMixIngredients = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.spltFeedList = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dlgExportFeeds = New System.Windows.Forms.FolderBrowserDialog()
        Me.ofdFeeds = New System.Windows.Forms.OpenFileDialog()
        Me.cmsFeedsCollection.SuspendLayout()
        Me.pnlFeedsCollection.SuspendLayout()
        CType(Me.spltFeedList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltFeedList.Panel1.SuspendLayout()
        Me.spltFeedList.Panel2.SuspendLayout()
        Me.spltFeedList.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsFeedsCollection
        '
        resources.ApplyResources(Me.cmsFeedsCollection, "cmsFeedsCollection")
        Me.cmsFeedsCollection.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToRationToolStripMenuItem, Me.RemoveToolStripMenuItem, Me.DuplicateToolStripMenuItem, Me.RenameToolStripMenuItem})
        Me.cmsFeedsCollection.Name = "ContextMenuStrip1"
        '
        'AddToRationToolStripMenuItem
        '
        Me.AddToRationToolStripMenuItem.Name = "AddToRationToolStripMenuItem"
        resources.ApplyResources(Me.AddToRationToolStripMenuItem, "AddToRationToolStripMenuItem")
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        resources.ApplyResources(Me.RemoveToolStripMenuItem, "RemoveToolStripMenuItem")
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        resources.ApplyResources(Me.DuplicateToolStripMenuItem, "DuplicateToolStripMenuItem")
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        resources.ApplyResources(Me.RenameToolStripMenuItem, "RenameToolStripMenuItem")
        '
        'btnRename
        '
        Me.btnRename.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnRename, "btnRename")
        Me.btnRename.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRename.FlatAppearance.BorderSize = 0
        Me.btnRename.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnRename.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnRename.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnRename.Image = My.Resources.Resources.wi0062_24
        Me.btnRename.Name = "btnRename"
        Me.ttFeeds.SetToolTip(Me.btnRename, resources.GetString("btnRename.ToolTip"))
        Me.btnRename.UseVisualStyleBackColor = False
        '
        'btnDuplicate
        '
        Me.btnDuplicate.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnDuplicate, "btnDuplicate")
        Me.btnDuplicate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDuplicate.FlatAppearance.BorderSize = 0
        Me.btnDuplicate.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnDuplicate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDuplicate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDuplicate.Image = My.Resources.Resources.nd0065_24
        Me.btnDuplicate.Name = "btnDuplicate"
        Me.ttFeeds.SetToolTip(Me.btnDuplicate, resources.GetString("btnDuplicate.ToolTip"))
        Me.btnDuplicate.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnSave.Image = My.Resources.Resources.wi0056_24
        Me.btnSave.Name = "btnSave"
        Me.ttFeeds.SetToolTip(Me.btnSave, resources.GetString("btnSave.ToolTip"))
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDelete.Image = My.Resources.Resources.vn0085_24
        Me.btnDelete.Name = "btnDelete"
        Me.ttFeeds.SetToolTip(Me.btnDelete, resources.GetString("btnDelete.ToolTip"))
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnDown
        '
        resources.ApplyResources(Me.btnDown, "btnDown")
        Me.btnDown.BackColor = System.Drawing.Color.Transparent
        Me.btnDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDown.FlatAppearance.BorderSize = 0
        Me.btnDown.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnDown.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDown.Image = My.Resources.Resources.vn0091_24
        Me.btnDown.Name = "btnDown"
        Me.ttFeeds.SetToolTip(Me.btnDown, resources.GetString("btnDown.ToolTip"))
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImport.FlatAppearance.BorderSize = 0
        Me.btnImport.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnImport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnImport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnImport.Image = My.Resources.Resources.import_24
        Me.btnImport.Name = "btnImport"
        Me.ttFeeds.SetToolTip(Me.btnImport, resources.GetString("btnImport.ToolTip"))
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        resources.ApplyResources(Me.btnUp, "btnUp")
        Me.btnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUp.FlatAppearance.BorderSize = 0
        Me.btnUp.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnUp.Image = My.Resources.Resources.vn0092_24
        Me.btnUp.Name = "btnUp"
        Me.ttFeeds.SetToolTip(Me.btnUp, resources.GetString("btnUp.ToolTip"))
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnExport, "btnExport")
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnExport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnExport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnExport.Image = My.Resources.Resources.export_24
        Me.btnExport.Name = "btnExport"
        Me.ttFeeds.SetToolTip(Me.btnExport, resources.GetString("btnExport.ToolTip"))
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Image = My.Resources.Resources.vn0083_24
        Me.btnAdd.Name = "btnAdd"
        Me.ttFeeds.SetToolTip(Me.btnAdd, resources.GetString("btnAdd.ToolTip"))
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnQuickEdit
        '
        Me.btnQuickEdit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnQuickEdit, "btnQuickEdit")
        Me.btnQuickEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnQuickEdit.FlatAppearance.BorderSize = 0
        Me.btnQuickEdit.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnQuickEdit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnQuickEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnQuickEdit.Image = My.Resources.Resources.ni0113_24
        Me.btnQuickEdit.Name = "btnQuickEdit"
        Me.ttFeeds.SetToolTip(Me.btnQuickEdit, resources.GetString("btnQuickEdit.ToolTip"))
        Me.btnQuickEdit.UseVisualStyleBackColor = False
        '
        'pnlFeedsCollection
        '
        resources.ApplyResources(Me.pnlFeedsCollection, "pnlFeedsCollection")
        Me.pnlFeedsCollection.Controls.Add(Me.tvFeedsCollection)
        Me.pnlFeedsCollection.Controls.Add(Me.chkBxShowMixIngredients)
        Me.pnlFeedsCollection.Name = "pnlFeedsCollection"
        '
        'tvFeedsCollection
        '
        Me.tvFeedsCollection.BackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ButtonInputControl
        Me.tvFeedsCollection.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonInputControl
        Me.tvFeedsCollection.HideSelection = False
        Me.tvFeedsCollection.ItemHeight = 21
        Me.tvFeedsCollection.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.InputControl
        resources.ApplyResources(Me.tvFeedsCollection, "tvFeedsCollection")
        Me.tvFeedsCollection.Name = "tvFeedsCollection"
        Me.tvFeedsCollection.OverrideFocus.Node.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        '
        'chkBxShowMixIngredients
        '
        Me.chkBxShowMixIngredients.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        resources.ApplyResources(Me.chkBxShowMixIngredients, "chkBxShowMixIngredients")
        Me.chkBxShowMixIngredients.Name = "chkBxShowMixIngredients"
        Me.chkBxShowMixIngredients.Values.Text = resources.GetString("chkBxShowMixIngredients.Values.Text")
        '
        'spltFeedList
        '
        Me.spltFeedList.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        resources.ApplyResources(Me.spltFeedList, "spltFeedList")
        Me.spltFeedList.Name = "spltFeedList"
        '
        'spltFeedList.Panel1
        '
        Me.spltFeedList.Panel1.Controls.Add(Me.pnlFeedsCollection)
        '
        'spltFeedList.Panel2
        '
        Me.spltFeedList.Panel2.Controls.Add(Me.Panel1)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnQuickEdit)
        Me.Panel1.Controls.Add(Me.btnRename)
        Me.Panel1.Controls.Add(Me.btnDuplicate)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnDown)
        Me.Panel1.Controls.Add(Me.btnImport)
        Me.Panel1.Controls.Add(Me.btnUp)
        Me.Panel1.Controls.Add(Me.btnExport)
        Me.Panel1.Controls.Add(Me.btnAdd)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ofdFeeds
        '
        Me.ofdFeeds.DefaultExt = "RNSF"
        resources.ApplyResources(Me.ofdFeeds, "ofdFeeds")
        '
        'FeedsCollection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.spltFeedList)
        Me.Name = "FeedsCollection"
        Me.cmsFeedsCollection.ResumeLayout(False)
        Me.pnlFeedsCollection.ResumeLayout(False)
        Me.pnlFeedsCollection.PerformLayout()
        Me.spltFeedList.Panel1.ResumeLayout(False)
        Me.spltFeedList.Panel1.PerformLayout()
        Me.spltFeedList.Panel2.ResumeLayout(False)
        CType(Me.spltFeedList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltFeedList.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmsFeedsCollection As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToRationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ttFeeds As System.Windows.Forms.ToolTip
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents pnlFeedsCollection As System.Windows.Forms.Panel
    Friend WithEvents spltFeedList As System.Windows.Forms.SplitContainer
    Friend WithEvents dlgExportFeeds As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ofdFeeds As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDuplicate As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents chkBxShowMixIngredients As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents btnQuickEdit As System.Windows.Forms.Button
    Friend WithEvents tvFeedsCollection As ComponentFactory.Krypton.Toolkit.KryptonTreeView

End Class
