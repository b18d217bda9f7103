' Stand-in for ComponentOne's report engine render objects (C1.C1Preview.RenderText, RenderTable, RenderImage,
' RenderToc) and their styles: plain holders of what the code sets, read by Layout.vb and DocumentFile.vb.
Imports System.Drawing

Namespace C1.C1Preview

    Public Enum TableSizingModeEnum
        Auto
        Fixed
    End Enum

    Public Enum ImageAlignHorzEnum
        Left
        Center
        Right
    End Enum

    Public Enum ImageAlignVertEnum
        Top
        Center
        Bottom
    End Enum

    Public Class Borders
        ''' <summary>
        ''' Only the bottom border exists here, and layout draws any non-null LineDef as a 1-point
        ''' black line; C1's Borders also has Left, Top and Right and draws each with its LineDef's
        ''' own width and color.
        ''' </summary>
        Public Property Bottom As LineDef
    End Class

    ''' <summary>How an image sits in its box; unset values fall back to top-left, natural size, aspect kept.</summary>
    Public Class ImageAlign
        Friend AlignHorzV As ImageAlignHorzEnum?
        Friend AlignVertV As ImageAlignVertEnum?
        Friend KeepAspectRatioV As Boolean?
        Friend StretchHorzV As Boolean?
        Friend StretchVertV As Boolean?

        Public Property AlignHorz As ImageAlignHorzEnum
            Get
                Return AlignHorzV.GetValueOrDefault()
            End Get
            Set(value As ImageAlignHorzEnum)
                AlignHorzV = value
            End Set
        End Property

        Public Property AlignVert As ImageAlignVertEnum
            Get
                Return AlignVertV.GetValueOrDefault()
            End Get
            Set(value As ImageAlignVertEnum)
                AlignVertV = value
            End Set
        End Property

        Public Property KeepAspectRatio As Boolean
            Get
                Return KeepAspectRatioV.GetValueOrDefault(True)
            End Get
            Set(value As Boolean)
                KeepAspectRatioV = value
            End Set
        End Property

        Public Property StretchHorz As Boolean
            Get
                Return StretchHorzV.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                StretchHorzV = value
            End Set
        End Property

        Public Property StretchVert As Boolean
            Get
                Return StretchVertV.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                StretchVertV = value
            End Set
        End Property
    End Class

    ''' <summary>Text and box settings. A value left unset is taken from the enclosing style (cell, row, column,
    ''' table, document) when the document is laid out.</summary>
    Public Class Style
        Friend FontNameV As String
        Friend FontSizeV As Single?
        Friend FontBoldV As Boolean?
        Friend FontUnderlineV As Boolean?
        Friend TextColorV As Color?
        Friend BackColorV As Color?
        Friend TextAlignHorzV As AlignHorzEnum?
        Public ReadOnly Property Borders As New Borders()
        Public ReadOnly Property ImageAlign As New ImageAlign()

        Public Property FontName As String
            Get
                Return FontNameV
            End Get
            Set(value As String)
                FontNameV = value
            End Set
        End Property

        Public Property FontSize As Single
            Get
                Return FontSizeV.GetValueOrDefault()
            End Get
            Set(value As Single)
                FontSizeV = value
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return FontBoldV.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                FontBoldV = value
            End Set
        End Property

        Public Property FontUnderline As Boolean
            Get
                Return FontUnderlineV.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                FontUnderlineV = value
            End Set
        End Property

        Public Property TextColor As Color
            Get
                Return TextColorV.GetValueOrDefault(Color.Black)
            End Get
            Set(value As Color)
                TextColorV = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return BackColorV.GetValueOrDefault()
            End Get
            Set(value As Color)
                BackColorV = value
            End Set
        End Property

        Public Property TextAlignHorz As AlignHorzEnum
            Get
                Return TextAlignHorzV.GetValueOrDefault()
            End Get
            Set(value As AlignHorzEnum)
                TextAlignHorzV = value
            End Set
        End Property
    End Class

    Public MustInherit Class RenderObject
        Public ReadOnly Property Style As New Style()
        Public Property BreakBefore As BreakEnum
        Public Property BreakAfter As BreakEnum
    End Class

    Public Class RenderText
        Inherits RenderObject
        Public Property Text As String = ""

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class RenderImage
        Inherits RenderObject
        Public Property Image As Image
        ''' <summary>Box of the image; unset means the image's own size, shrunk to the page width.</summary>
        Public Property Width As Unit
        Public Property Height As Unit
        Public Property Clip As Boolean

        Friend Sub New()
        End Sub

        Public Sub New(document As C1PrintDocument)
        End Sub
    End Class

    ''' <summary>A table of contents: one line per item with its page number.</summary>
    Public Class RenderToc
        Inherits RenderObject
        Friend ReadOnly Items As New List(Of KeyValuePair(Of String, Integer))

        Friend Sub New()
        End Sub

        Public Sub New(document As C1PrintDocument)
        End Sub

        Public Sub AddItem(text As String, pageNo As Integer)
            Items.Add(New KeyValuePair(Of String, Integer)(text, pageNo))
        End Sub
    End Class

    ''' <summary>A grid of cells; rows and columns come into being when first touched.</summary>
    Public Class RenderTable
        Inherits RenderObject
        Public ReadOnly Property Rows As New TableLineCollection(Of TableRow)()
        Public ReadOnly Property Cols As New TableLineCollection(Of TableCol)()
        Public ReadOnly Property Cells As TableCellCollection
        ''' <summary>The style of every cell, under the column, row and cell styles.</summary>
        Public ReadOnly Property CellStyle As New Style()

        Public Sub New()
            Cells = New TableCellCollection(Me)
        End Sub

        Public Sub New(document As C1PrintDocument)
            Me.New()
        End Sub
    End Class

    Public Class TableRow
        Public ReadOnly Property Style As New Style()
        Public Property Height As Unit
    End Class

    Public Class TableCol
        Public ReadOnly Property Style As New Style()
        Public Property Width As Unit
        Public Property SizingMode As TableSizingModeEnum = TableSizingModeEnum.Fixed
    End Class

    Public Class TableCell
        Public ReadOnly Property Style As New Style()
        Public Property Text As String
        Public Property Image As Image
        Public Property SpanCols As Integer = 1

        ''' <summary>The same style as Style.</summary>
        Public ReadOnly Property CellStyle As Style
            Get
                Return Style
            End Get
        End Property
    End Class

    ''' <summary>The rows or the columns of a table.</summary>
    Public Class TableLineCollection(Of T As New)
        Friend ReadOnly List As New List(Of T)

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Ensure(index)
                Return List(index)
            End Get
        End Property

        Friend Sub Ensure(index As Integer)
            While List.Count <= index
                List.Add(New T())
            End While
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
    End Class

    Public Class TableCellCollection
        Private ReadOnly _table As RenderTable
        Friend ReadOnly Map As New Dictionary(Of Point, TableCell)

        Friend Sub New(table As RenderTable)
            _table = table
        End Sub

        Default Public ReadOnly Property Item(row As Integer, col As Integer) As TableCell
            Get
                Dim key As New Point(col, row)
                If Not Map.ContainsKey(key) Then
                    Map(key) = New TableCell()
                    _table.Rows.Ensure(row)
                    _table.Cols.Ensure(col)
                End If
                Return Map(key)
            End Get
        End Property
    End Class

End Namespace
