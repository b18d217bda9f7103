<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhysicalActivityTable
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.colActivity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimeStanding = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPositionChanges = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWalkingFlat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWalkingSlope = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colActivity, Me.colTimeStanding, Me.colPositionChanges, Me.colWalkingFlat, Me.colWalkingSlope})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(640, 220)
        Me.DataGridView1.TabIndex = 0
        '
        'colActivity
        '
        Me.colActivity.FillWeight = 160.0!
        Me.colActivity.HeaderText = "Physical activity"
        Me.colActivity.Name = "colActivity"
        '
        'colTimeStanding
        '
        Me.colTimeStanding.HeaderText = "Time standing, h/d"
        Me.colTimeStanding.Name = "colTimeStanding"
        '
        'colPositionChanges
        '
        Me.colPositionChanges.HeaderText = "Position changes, /d"
        Me.colPositionChanges.Name = "colPositionChanges"
        '
        'colWalkingFlat
        '
        Me.colWalkingFlat.HeaderText = "Walking flat"
        Me.colWalkingFlat.Name = "colWalkingFlat"
        '
        'colWalkingSlope
        '
        Me.colWalkingSlope.HeaderText = "Walking slope"
        Me.colWalkingSlope.Name = "colWalkingSlope"
        '
        'frmPhysicalActivityTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(640, 220)
        Me.Controls.Add(Me.DataGridView1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPhysicalActivityTable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Physical activity - Reference Values"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents colActivity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeStanding As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPositionChanges As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWalkingFlat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWalkingSlope As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
