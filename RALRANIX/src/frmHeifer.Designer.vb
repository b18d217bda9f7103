<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHeifer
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
        Me.lblInputs = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.colEvent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDays = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInputs
        '
        Me.lblInputs.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInputs.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblInputs.Location = New System.Drawing.Point(0, 0)
        Me.lblInputs.Name = "lblInputs"
        Me.lblInputs.Padding = New System.Windows.Forms.Padding(6)
        Me.lblInputs.Size = New System.Drawing.Size(640, 48)
        Me.lblInputs.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEvent, Me.colAge, Me.colWeight, Me.colDays, Me.colGain})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 48)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(640, 172)
        Me.DataGridView1.TabIndex = 1
        '
        'colEvent
        '
        Me.colEvent.FillWeight = 180.0!
        Me.colEvent.HeaderText = "Event"
        Me.colEvent.Name = "colEvent"
        '
        'colAge
        '
        Me.colAge.HeaderText = "Age, mo"
        Me.colAge.Name = "colAge"
        '
        'colWeight
        '
        Me.colWeight.HeaderText = "Target weight"
        Me.colWeight.Name = "colWeight"
        '
        'colDays
        '
        Me.colDays.HeaderText = "Days to go"
        Me.colDays.Name = "colDays"
        '
        'colGain
        '
        Me.colGain.HeaderText = "Required gain"
        Me.colGain.Name = "colGain"
        '
        'frmHeifer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(640, 220)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblInputs)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHeifer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Heifer growth calculator"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInputs As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents colEvent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDays As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGain As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
