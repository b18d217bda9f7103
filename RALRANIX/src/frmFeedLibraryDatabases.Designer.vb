<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmFeedLibraryDatabases
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFeedLibraryDatabases))
        Me.dgFeedLibraries = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.chkSelect = New ComponentFactory.Krypton.Toolkit.KryptonDataGridViewCheckBoxColumn()
        Me.IsOptional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LibraryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LibraryLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRemove = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnImport = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnClose = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ofdDatabase = New System.Windows.Forms.OpenFileDialog()
        Me.btnCreate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.dgFeedLibraries, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgFeedLibraries
        '
        Me.dgFeedLibraries.AllowUserToAddRows = False
        Me.dgFeedLibraries.AllowUserToDeleteRows = False
        Me.dgFeedLibraries.AllowUserToResizeRows = False
        Me.dgFeedLibraries.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkSelect, Me.IsOptional, Me.ID, Me.LibraryName, Me.LibraryLocation})
        resources.ApplyResources(Me.dgFeedLibraries, "dgFeedLibraries")
        Me.dgFeedLibraries.Name = "dgFeedLibraries"
        Me.dgFeedLibraries.RowHeadersVisible = False
        Me.dgFeedLibraries.StateCommon.Background.Color1 = System.Drawing.Color.AliceBlue
        Me.dgFeedLibraries.StateCommon.BackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        '
        'chkSelect
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.NullValue = False
        Me.chkSelect.DefaultCellStyle = DataGridViewCellStyle1
        Me.chkSelect.FalseValue = Nothing
        resources.ApplyResources(Me.chkSelect, "chkSelect")
        Me.chkSelect.IndeterminateValue = Nothing
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.TrueValue = Nothing
        '
        'IsOptional
        '
        Me.IsOptional.DataPropertyName = "IsOptional"
        resources.ApplyResources(Me.IsOptional, "IsOptional")
        Me.IsOptional.Name = "IsOptional"
        Me.IsOptional.ReadOnly = True
        '
        'ID
        '
        Me.ID.DataPropertyName = "DatabaseID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LibraryName
        '
        Me.LibraryName.DataPropertyName = "LibraryName"
        resources.ApplyResources(Me.LibraryName, "LibraryName")
        Me.LibraryName.Name = "LibraryName"
        Me.LibraryName.ReadOnly = True
        Me.LibraryName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LibraryLocation
        '
        Me.LibraryLocation.DataPropertyName = "Location"
        resources.ApplyResources(Me.LibraryLocation, "LibraryLocation")
        Me.LibraryLocation.Name = "LibraryLocation"
        Me.LibraryLocation.ReadOnly = True
        Me.LibraryLocation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnRemove
        '
        resources.ApplyResources(Me.btnRemove, "btnRemove")
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Values.Text = resources.GetString("btnRemove.Values.Text")
        '
        'btnImport
        '
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Values.Text = resources.GetString("btnImport.Values.Text")
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Values.Text = resources.GetString("btnClose.Values.Text")
        '
        'ofdDatabase
        '
        resources.ApplyResources(Me.ofdDatabase, "ofdDatabase")
        '
        'btnCreate
        '
        resources.ApplyResources(Me.btnCreate, "btnCreate")
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Values.Text = resources.GetString("btnCreate.Values.Text")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.dgFeedLibraries)
        Me.Panel1.Name = "Panel1"
        '
        'frmFLDatabase
        '
        Me.AcceptButton = Me.btnCreate
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmFLDatabase"
        CType(Me.dgFeedLibraries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgFeedLibraries As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents btnRemove As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnImport As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnClose As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ofdDatabase As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnCreate As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkSelect As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewCheckBoxColumn
    Friend WithEvents IsOptional As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LibraryName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LibraryLocation As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region

End Class
