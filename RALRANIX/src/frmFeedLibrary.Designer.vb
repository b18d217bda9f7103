<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedLibrary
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
        Me.lblLibrary = New System.Windows.Forms.Label()
        Me.cmbBxFeedLibs = New System.Windows.Forms.ComboBox()
        Me.dgvFeeds = New System.Windows.Forms.DataGridView()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.dgvFeeds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLibrary
        '
        Me.lblLibrary.AutoSize = True
        Me.lblLibrary.Location = New System.Drawing.Point(12, 15)
        Me.lblLibrary.Name = "lblLibrary"
        Me.lblLibrary.Text = "Feed library:"
        '
        'cmbBxFeedLibs
        '
        Me.cmbBxFeedLibs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxFeedLibs.Location = New System.Drawing.Point(100, 12)
        Me.cmbBxFeedLibs.Name = "cmbBxFeedLibs"
        Me.cmbBxFeedLibs.Size = New System.Drawing.Size(320, 21)
        Me.cmbBxFeedLibs.TabIndex = 0
        '
        'dgvFeeds
        '
        Me.dgvFeeds.AllowUserToAddRows = False
        Me.dgvFeeds.AllowUserToDeleteRows = False
        Me.dgvFeeds.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFeeds.Location = New System.Drawing.Point(12, 44)
        Me.dgvFeeds.Name = "dgvFeeds"
        Me.dgvFeeds.ReadOnly = True
        Me.dgvFeeds.RowHeadersVisible = False
        Me.dgvFeeds.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFeeds.Size = New System.Drawing.Size(760, 366)
        Me.dgvFeeds.TabIndex = 1
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(560, 420)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(100, 28)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add to Feeds"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(672, 420)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 28)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        '
        'frmFeedLibrary
        '
        Me.AcceptButton = Me.btnAdd
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(784, 460)
        Me.Controls.Add(Me.lblLibrary)
        Me.Controls.Add(Me.cmbBxFeedLibs)
        Me.Controls.Add(Me.dgvFeeds)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnClose)
        Me.MinimumSize = New System.Drawing.Size(480, 300)
        Me.Name = "frmFeedLibrary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Feed Library"
        CType(Me.dgvFeeds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLibrary As System.Windows.Forms.Label
    Friend WithEvents cmbBxFeedLibs As System.Windows.Forms.ComboBox
    Friend WithEvents dgvFeeds As System.Windows.Forms.DataGridView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
