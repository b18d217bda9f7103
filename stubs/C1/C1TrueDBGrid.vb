' Stand-in for ComponentOne's C1.Win.C1TrueDBGrid: a DataGridView bound through DataSource, with
' the grid's own way of reaching cells: grid(row, col) reads and writes a value (converted to the
' column's type), grid(row) is the row's bound item, Columns(name|i) are the data columns and
' Splits(0).DisplayColumns(caption|name|i) the columns in display order. Bookmark is the current
' row, which MoveNext advances. The print, preview and layout (PropBag) settings are kept but unused.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1TrueDBGrid

    ''' <summary>
    ''' This stub has only Near and Far, whereas the ComponentOne AlignHorzEnum also has General,
    ''' Center and Justify.
    ''' </summary>
    Public Enum AlignHorzEnum
        Near
        Far
    End Enum

    Public Enum AlignVertEnum
        Center
    End Enum

    Public Enum MarqueeEnum
        HighlightCell
        HighlightRow
        HighlightRowRaiseCell
    End Enum

    Public Enum RowSizingEnum
        AllRows
    End Enum

    Public Enum DirectionAfterEnterEnum
        MoveDown
    End Enum

    Public Enum VisualStyle
        Office2010Blue
    End Enum

    Public Class PrintInfo
        Public Enum MeasurementDeviceEnum
            Screen
            Printer
        End Enum

        Public Property MeasurementDevice As MeasurementDeviceEnum
        Public Property MeasurementPrinterName As String
    End Class

    Public Class PreviewInfo
        Public Property Location As Point
        Public Property Size As Size
        Public Property ZoomFactor As Double
    End Class

    Public Class ColEventArgs
        Inherits EventArgs

        Public ReadOnly Property ColIndex As Integer

        Public Sub New(colIndex As Integer)
            Me.ColIndex = colIndex
        End Sub
    End Class

    ''' <summary>A style over the cell style it stands for.</summary>
    Public Class Style
        Private ReadOnly _cellStyle As DataGridViewCellStyle
        Private _horizontalAlignment As AlignHorzEnum

        Friend Sub New(cellStyle As DataGridViewCellStyle)
            _cellStyle = cellStyle
        End Sub

        Public Property Font As Font
            Get
                Return _cellStyle.Font
            End Get
            Set(value As Font)
                _cellStyle.Font = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _cellStyle.BackColor
            End Get
            Set(value As Color)
                _cellStyle.BackColor = value
            End Set
        End Property

        Public Property HorizontalAlignment As AlignHorzEnum
            Get
                Return _horizontalAlignment
            End Get
            Set(value As AlignHorzEnum)
                _horizontalAlignment = value
                _cellStyle.Alignment = If(value = AlignHorzEnum.Far, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.MiddleLeft)
            End Set
        End Property

        ''' <summary>Cells are always centred vertically.</summary>
        Public Property VerticalAlignment As AlignVertEnum
    End Class

    ''' <summary>A data column: its caption, format and values.</summary>
    Public Class C1DataColumn
        Private ReadOnly _grid As C1TrueDBGrid
        Friend ReadOnly Column As DataGridViewColumn

        Friend Sub New(grid As C1TrueDBGrid, column As DataGridViewColumn)
            _grid = grid
            Me.Column = column
        End Sub

        Public Property Caption As String
            Get
                Return Column.HeaderText
            End Get
            Set(value As String)
                Column.HeaderText = value
            End Set
        End Property

        Public Property NumberFormat As String
            Get
                Return Column.DefaultCellStyle.Format
            End Get
            Set(value As String)
                ' The string becomes the .NET cell format as it stands, so named formats that the
                ' ComponentOne grid accepts, such as Currency or Percent, are not translated by
                ' this stub.
                Column.DefaultCellStyle.Format = value
            End Set
        End Property

        ''' <summary>The value in the current row.</summary>
        Public Property Value As Object
            Get
                Return _grid(_grid.Bookmark, Column.Index)
            End Get
            Set(value As Object)
                _grid(_grid.Bookmark, Column.Index) = value
            End Set
        End Property

        Public Function CellValue(row As Integer) As Object
            Return _grid(row, Column.Index)
        End Function
    End Class

    Public Class C1DataColumnCollection
        Private ReadOnly _grid As C1TrueDBGrid

        Friend Sub New(grid As C1TrueDBGrid)
            _grid = grid
        End Sub

        Private ReadOnly Property GridColumns As DataGridViewColumnCollection
            Get
                Return DirectCast(_grid, DataGridView).Columns
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As C1DataColumn
            Get
                Return New C1DataColumn(_grid, GridColumns(index))
            End Get
        End Property

        ''' <summary>The column bound to the named field (any letter case); an unknown name throws.</summary>
        Default Public ReadOnly Property Item(name As String) As C1DataColumn
            Get
                For Each column As DataGridViewColumn In GridColumns
                    If String.Equals(column.DataPropertyName, name, StringComparison.OrdinalIgnoreCase) OrElse
                       String.Equals(column.Name, name, StringComparison.OrdinalIgnoreCase) Then
                        Return New C1DataColumn(_grid, column)
                    End If
                Next
                Throw New ArgumentException("No column named " & name & ".")
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return GridColumns.Count
            End Get
        End Property

        Public Function IndexOf(column As C1DataColumn) As Integer
            Return column.Column.Index
        End Function
    End Class

    ''' <summary>A column as the split shows it. Its Visible is kept while it is out of the split.</summary>
    Public Class C1DisplayColumn
        Friend ReadOnly Column As DataGridViewColumn
        Private _visible As Boolean = True

        Public ReadOnly Property Style As Style

        Friend Sub New(column As DataGridViewColumn)
            Me.Column = column
            Style = New Style(column.DefaultCellStyle)
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Column.Visible = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Column.Width
            End Get
            Set(value As Integer)
                Column.Width = value
            End Set
        End Property

        Public Property Frozen As Boolean
            Get
                Return Column.Frozen
            End Get
            Set(value As Boolean)
                Column.Frozen = value
            End Set
        End Property

        Public Property AllowSizing As Boolean
            Get
                Return Column.Resizable <> DataGridViewTriState.False
            End Get
            Set(value As Boolean)
                Column.Resizable = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return Column.ReadOnly
            End Get
            Set(value As Boolean)
                Column.ReadOnly = value
            End Set
        End Property

        ''' <summary>Fits the width to the header and all cells.</summary>
        Public Sub AutoSize()
            Column.DataGridView.AutoResizeColumn(Column.Index, DataGridViewAutoSizeColumnMode.AllCells)
        End Sub
    End Class

    ''' <summary>The split's columns in display order; one removed is hidden until inserted again.</summary>
    Public Class C1DisplayColumnCollection
        Private ReadOnly _columns As New List(Of C1DisplayColumn)

        Default Public ReadOnly Property Item(index As Integer) As C1DisplayColumn
            Get
                Return _columns(index)
            End Get
        End Property

        ''' <summary>The column with this caption, else the one bound to this field (any letter case).</summary>
        Default Public ReadOnly Property Item(name As String) As C1DisplayColumn
            Get
                Dim found As C1DisplayColumn = _columns.Find(Function(c) String.Equals(c.Column.HeaderText, name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then found = _columns.Find(Function(c) String.Equals(c.Column.DataPropertyName, name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(c.Column.Name, name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then Throw New ArgumentException("No column named " & name & ".")
                Return found
            End Get
        End Property

        Public Sub RemoveAt(index As Integer)
            Dim removed As C1DisplayColumn = _columns(index)
            _columns.RemoveAt(index)
            removed.Column.Visible = False
            Reorder()
        End Sub

        Public Sub Insert(index As Integer, column As C1DisplayColumn)
            _columns.Insert(index, column)
            column.Column.Visible = column.Visible
            Reorder()
        End Sub

        Friend Sub Add(column As DataGridViewColumn)
            _columns.Add(New C1DisplayColumn(column))
        End Sub

        Friend Sub Remove(column As DataGridViewColumn)
            _columns.RemoveAll(Function(c) c.Column Is column)
        End Sub

        ''' <summary>
        ''' Moves each column of the list to the end in turn, so the grid shows them in the list's
        ''' order. Mono sorts columns by DisplayIndex without breaking ties, so only an index past
        ''' the last is sure to put a column last there; .NET refuses that and takes Count - 1.
        ''' </summary>
        Private Sub Reorder()
            If _columns.Count = 0 Then Return
            Dim last As Integer = _columns(0).Column.DataGridView.Columns.Count - If(Type.GetType("Mono.Runtime") Is Nothing, 1, 0)
            For Each column As C1DisplayColumn In _columns
                column.Column.DisplayIndex = last
            Next
        End Sub
    End Class

    Public Class Split
        Private ReadOnly _grid As DataGridView

        Public ReadOnly Property DisplayColumns As New C1DisplayColumnCollection
        ''' <summary>
        ''' CaptionStyle wraps a cell style that no part of the grid uses, so settings made through
        ''' it show nothing in this stub, whereas in ComponentOne they style the split's caption
        ''' bar.
        ''' </summary>
        Public ReadOnly Property CaptionStyle As New Style(New DataGridViewCellStyle)
        Public ReadOnly Property HeadingStyle As Style

        Friend Sub New(grid As DataGridView)
            _grid = grid
            HeadingStyle = New Style(grid.ColumnHeadersDefaultCellStyle)
        End Sub

        Public Property ColumnCaptionHeight As Integer
            Get
                Return _grid.ColumnHeadersHeight
            End Get
            Set(value As Integer)
                _grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
                _grid.ColumnHeadersHeight = value
            End Set
        End Property
    End Class

    ''' <summary>The rows added by the code and the rows the user selected, in row order.</summary>
    Public Class SelectedRowCollection
        Implements IEnumerable

        Private ReadOnly _grid As DataGridView
        Private ReadOnly _added As New List(Of Integer)

        Friend Sub New(grid As DataGridView)
            _grid = grid
        End Sub

        Public Sub Add(row As Integer)
            ' A row added here is only listed and is not highlighted in the grid, whereas adding a
            ' row to the ComponentOne collection selects it on screen.
            _added.Add(row)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim rows As New SortedSet(Of Integer)(_added)
            For Each row As DataGridViewRow In _grid.SelectedRows
                rows.Add(row.Index)
            Next
            Return rows.GetEnumerator()
        End Function
    End Class

    Public Class C1TrueDBGrid
        Inherits DataGridView

        ''' <summary>Raised when an edit of a cell has ended; ColIndex is its column.</summary>
        Public Event AfterColEdit As EventHandler(Of ColEventArgs)

        Private _row As Integer
        Private _marqueeStyle As MarqueeEnum
        Private _allowRowSizing As RowSizingEnum

        Public Shadows ReadOnly Property Columns As C1DataColumnCollection
        Public Shadows ReadOnly Property SelectedRows As SelectedRowCollection
        Public ReadOnly Property Splits As Split()
        Public ReadOnly Property Images As New List(Of Image)
        Public ReadOnly Property PreviewInfo As New PreviewInfo
        Public ReadOnly Property PrintInfo As New PrintInfo
        Public Property DirectionAfterEnter As DirectionAfterEnterEnum
        Public Property PropBag As String
        Public Property UseCompatibleTextRendering As Boolean
        ''' <summary>
        ''' VisualStyle is only stored, so the grid keeps the DataGridView's look, whereas the
        ''' ComponentOne grid applies the chosen theme.
        ''' </summary>
        Public Property VisualStyle As VisualStyle

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            Columns = New C1DataColumnCollection(Me)
            SelectedRows = New SelectedRowCollection(Me)
            Splits = {New Split(Me)}
        End Sub

        ''' <summary>The value of a cell; a value written is converted to the column's type.</summary>
        Default Public Shadows Property Item(row As Integer, col As Integer) As Object
            Get
                Return Rows(row).Cells(col).Value
            End Get
            Set(value As Object)
                Dim item As Object = Rows(row).DataBoundItem
                Dim field As String = MyBase.Columns(col).DataPropertyName
                Dim prop As PropertyDescriptor = If(item Is Nothing OrElse field = "", Nothing, TypeDescriptor.GetProperties(item).Find(field, True))
                If prop Is Nothing Then
                    Rows(row).Cells(col).Value = value
                    Return
                End If
                If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not prop.PropertyType.IsInstanceOfType(value) Then
                    value = Convert.ChangeType(value, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType))
                End If
                prop.SetValue(item, value)
                InvalidateRow(row)
            End Set
        End Property

        ''' <summary>The item the row is bound to.</summary>
        Default Public Shadows ReadOnly Property Item(row As Integer) As Object
            Get
                Return Rows(row).DataBoundItem
            End Get
        End Property

        ''' <summary>The current row.</summary>
        Public ReadOnly Property Bookmark As Integer
            Get
                ' Code cannot set Bookmark in this stub, whereas the ComponentOne grid lets code
                ' set it to move the current row; here only MoveNext, a new DataSource or a change
                ' of the current cell moves it.
                Return _row
            End Get
        End Property

        Public Property MarqueeStyle As MarqueeEnum
            Get
                Return _marqueeStyle
            End Get
            Set(value As MarqueeEnum)
                _marqueeStyle = value
                SelectionMode = If(value = MarqueeEnum.HighlightCell, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            End Set
        End Property

        Public Property AllowRowSizing As RowSizingEnum
            Get
                Return _allowRowSizing
            End Get
            Set(value As RowSizingEnum)
                _allowRowSizing = value
                AllowUserToResizeRows = (value = RowSizingEnum.AllRows)
            End Set
        End Property

        Public Property RowHeight As Integer
            Get
                Return RowTemplate.Height
            End Get
            Set(value As Integer)
                RowTemplate.Height = value
                For Each row As DataGridViewRow In Rows
                    row.Height = value
                Next
            End Set
        End Property

        ''' <summary>Makes the next row the current one.</summary>
        Public Sub MoveNext()
            _row += 1
            Dim column As DataGridViewColumn = MyBase.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            If _row < RowCount AndAlso column IsNot Nothing Then CurrentCell = Rows(_row).Cells(column.Index)
        End Sub

        Public Sub ResumeBinding()
            If DataSource IsNot Nothing Then BindingContext(DataSource, DataMember).ResumeBinding()
        End Sub

        Protected Overrides Sub OnDataSourceChanged(e As EventArgs)
            _row = 0
            MyBase.OnDataSourceChanged(e)
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            If CurrentCellAddress.Y >= 0 Then _row = CurrentCellAddress.Y
            MyBase.OnCurrentCellChanged(e)
        End Sub

        ''' <summary>
        ''' A bound column can be edited unless its field is read-only (Mono's DataGridView locks
        ''' every column bound to a list that is not an IBindingList).
        ''' </summary>
        Protected Overrides Sub OnColumnAdded(e As DataGridViewColumnEventArgs)
            If e.Column.DataPropertyName <> "" AndAlso DataSource IsNot Nothing AndAlso BindingContext IsNot Nothing Then
                Dim list As CurrencyManager = DirectCast(BindingContext(DataSource, DataMember), CurrencyManager)
                Dim prop As PropertyDescriptor = list.GetItemProperties().Find(e.Column.DataPropertyName, True)
                If prop IsNot Nothing Then e.Column.ReadOnly = prop.IsReadOnly
            End If
            Splits(0).DisplayColumns.Add(e.Column)
            MyBase.OnColumnAdded(e)
        End Sub

        Protected Overrides Sub OnColumnRemoved(e As DataGridViewColumnEventArgs)
            Splits(0).DisplayColumns.Remove(e.Column)
            MyBase.OnColumnRemoved(e)
        End Sub

        ''' <summary>A tick ends its edit at once, so it is written and reported straight away.</summary>
        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then EndEdit()
        End Sub

        Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            RaiseEvent AfterColEdit(Me, New ColEventArgs(e.ColumnIndex))
        End Sub
    End Class

End Namespace
