''' <summary>
''' Lets the user pick one entry from a DataTable shown in a grid and hands the pick back through
''' the shared frmFeedLibraryDatabases.feedLibraryTable field. Ticking a checkbox in column 1 clears
''' the checkboxes on every other row. Select copies column 0 of the ticked row into that field,
''' then closes; Cancel closes without setting it.
''' </summary>
Public Class frmSelectedFeedLibrary
    Private _dsTables As DataTable
    Public Sub New(ByRef dsTables As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _dsTables = dsTables
    End Sub
    Private Sub frmSelectedFeedLibrary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Switched off so the grid shows only its own defined columns, not one per table column.
        dgFeedCollTables.AutoGenerateColumns = False
        dgFeedCollTables.DataSource = _dsTables
        Me.CenterToParent()
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        With Me.dgFeedCollTables
            For i As Integer = 0 To dgFeedCollTables.RowCount - 1
                ' If several rows are ticked, the last one wins because each match overwrites the
                ' field.
                If .Rows(i).Cells(1).Value = True Then
                    frmFeedLibraryDatabases.feedLibraryTable = CStr(.Rows(i).Cells(0).Value)
                End If
            Next
        End With
        Me.Close()
    End Sub
    Private Sub dgFeedCollTables_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgFeedCollTables.CellContentClick
        If e.ColumnIndex = 1 Then
            With Me.dgFeedCollTables
                For i As Integer = 0 To .RowCount - 1
                    'updating value to false in all rows except row 
                    'which is clicked inside checkbox
                    If Not i = e.RowIndex Then
                        .Rows(i).Cells(e.ColumnIndex).Value = False
                    End If
                Next
            End With
        End If
    End Sub
End Class
