<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.lblFeedLibs = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbBxFeedLibs = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.dgvImportFeedVals = New System.Windows.Forms.DataGridView()
        Me.lstBxImpFeeds = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.lblImported_feeds = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lstBxRALRANIXFeeds = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Container1 = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grpBxShow = New System.Windows.Forms.GroupBox()
        Me.rdShow_All = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdShow_50 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdShow_10 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.Container2 = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnImport = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        CType(Me.cmbBxFeedLibs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvImportFeedVals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        CType(Me.Container1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Container1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Container1.Panel1.SuspendLayout()
        CType(Me.Container1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Container1.Panel2.SuspendLayout()
        Me.Container1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpBxShow.SuspendLayout()
        CType(Me.Container2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Container2.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Container2.Panel1.SuspendLayout()
        CType(Me.Container2.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Container2.Panel2.SuspendLayout()
        Me.Container2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFeedLibs
        '
        Me.lblFeedLibs.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        resources.ApplyResources(Me.lblFeedLibs, "lblFeedLibs")
        Me.lblFeedLibs.Name = "lblFeedLibs"
        Me.lblFeedLibs.Values.Text = resources.GetString("lblFeedLibs.Values.Text")
        '
        'cmbBxFeedLibs
        '
        Me.cmbBxFeedLibs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxFeedLibs.DropDownWidth = 132
        resources.ApplyResources(Me.cmbBxFeedLibs, "cmbBxFeedLibs")
        Me.cmbBxFeedLibs.Name = "cmbBxFeedLibs"
        '
        'dgvImportFeedVals
        '
        Me.dgvImportFeedVals.AllowUserToAddRows = False
        Me.dgvImportFeedVals.AllowUserToDeleteRows = False
        Me.dgvImportFeedVals.AllowUserToResizeRows = False
        Me.dgvImportFeedVals.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.dgvImportFeedVals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvImportFeedVals.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvImportFeedVals.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgvImportFeedVals, "dgvImportFeedVals")
        Me.dgvImportFeedVals.MultiSelect = False
        Me.dgvImportFeedVals.Name = "dgvImportFeedVals"
        Me.dgvImportFeedVals.RowHeadersVisible = False
        Me.dgvImportFeedVals.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'lstBxImpFeeds
        '
        resources.ApplyResources(Me.lstBxImpFeeds, "lstBxImpFeeds")
        Me.lstBxImpFeeds.Name = "lstBxImpFeeds"
        '
        'lblImported_feeds
        '
        Me.lblImported_feeds.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        resources.ApplyResources(Me.lblImported_feeds, "lblImported_feeds")
        Me.lblImported_feeds.Name = "lblImported_feeds"
        Me.lblImported_feeds.Values.Text = resources.GetString("lblImported_feeds.Values.Text")
        '
        'lstBxRALRANIXFeeds
        '
        resources.ApplyResources(Me.lstBxRALRANIXFeeds, "lstBxRALRANIXFeeds")
        Me.lstBxRALRANIXFeeds.Name = "lstBxRALRANIXFeeds"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.panel1.Controls.Add(Me.lstBxRALRANIXFeeds)
        Me.panel1.Controls.Add(Me.lblImported_feeds)
        Me.panel1.Controls.Add(Me.lstBxImpFeeds)
        Me.panel1.Controls.Add(Me.cmbBxFeedLibs)
        Me.panel1.Controls.Add(Me.Container1)
        resources.ApplyResources(Me.panel1, "panel1")
        Me.panel1.Name = "panel1"
        '
        'Container1
        '
        Me.Container1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Container1, "Container1")
        Me.Container1.Name = "Container1"
        '
        'Container1.Panel1
        '
        Me.Container1.Panel1.Controls.Add(Me.Panel2)
        '
        'Container1.Panel2
        '
        Me.Container1.Panel2.Controls.Add(Me.Container2)
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.grpBxShow)
        Me.Panel2.Controls.Add(Me.lblFeedLibs)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'grpBxShow
        '
        Me.grpBxShow.Controls.Add(Me.rdShow_All)
        Me.grpBxShow.Controls.Add(Me.rdShow_50)
        Me.grpBxShow.Controls.Add(Me.rdShow_10)
        resources.ApplyResources(Me.grpBxShow, "grpBxShow")
        Me.grpBxShow.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpBxShow.Name = "grpBxShow"
        Me.grpBxShow.TabStop = False
        '
        'rdShow_All
        '
        resources.ApplyResources(Me.rdShow_All, "rdShow_All")
        Me.rdShow_All.Name = "rdShow_All"
        Me.rdShow_All.Values.Text = resources.GetString("rdShow_All.Values.Text")
        '
        'rdShow_50
        '
        resources.ApplyResources(Me.rdShow_50, "rdShow_50")
        Me.rdShow_50.Name = "rdShow_50"
        Me.rdShow_50.Values.Text = resources.GetString("rdShow_50.Values.Text")
        '
        'rdShow_10
        '
        Me.rdShow_10.Checked = True
        resources.ApplyResources(Me.rdShow_10, "rdShow_10")
        Me.rdShow_10.Name = "rdShow_10"
        Me.rdShow_10.Values.Text = resources.GetString("rdShow_10.Values.Text")
        '
        'Container2
        '
        Me.Container2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Container2, "Container2")
        Me.Container2.Name = "Container2"
        '
        'Container2.Panel1
        '
        Me.Container2.Panel1.Controls.Add(Me.dgvImportFeedVals)
        '
        'Container2.Panel2
        '
        Me.Container2.Panel2.Controls.Add(Me.Panel3)
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnCancel)
        Me.Panel3.Controls.Add(Me.btnImport)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.OverrideDefault.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.btnCancel.Values.Text = resources.GetString("btnCancel.Values.Text")
        '
        'btnImport
        '
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Name = "btnImport"
        Me.btnImport.OverrideDefault.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.btnImport.Values.Text = resources.GetString("btnImport.Values.Text")
        '
        'frmImport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panel1)
        Me.Name = "frmImport"
        CType(Me.cmbBxFeedLibs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvImportFeedVals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        CType(Me.Container1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Container1.Panel1.ResumeLayout(False)
        CType(Me.Container1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Container1.Panel2.ResumeLayout(False)
        CType(Me.Container1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Container1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grpBxShow.ResumeLayout(False)
        Me.grpBxShow.PerformLayout()
        CType(Me.Container2.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Container2.Panel1.ResumeLayout(False)
        CType(Me.Container2.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Container2.Panel2.ResumeLayout(False)
        CType(Me.Container2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Container2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFeedLibs As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbBxFeedLibs As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents dgvImportFeedVals As System.Windows.Forms.DataGridView
    Friend WithEvents lstBxImpFeeds As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents lblImported_feeds As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lstBxRALRANIXFeeds As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents Container1 As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Container2 As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents btnCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnImport As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents grpBxShow As System.Windows.Forms.GroupBox
    Friend WithEvents rdShow_10 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdShow_All As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdShow_50 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
