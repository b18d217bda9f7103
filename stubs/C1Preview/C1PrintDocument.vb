' Stand-in for ComponentOne's report engine document (C1.C1Preview.C1PrintDocument), which cannot be had here.
' It keeps what the code adds (render objects, page header and footer, page settings and style), lays it out
' into pages (Layout.vb), shows them (C1PrintPreviewControl.vb), writes them to PDF (PdfExport.vb) and saves and
' loads them in its own XML format (DocumentFile.vb). Files written by the original product cannot be read.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing

Namespace C1.C1Preview

    Public Enum AlignHorzEnum
        Left
        Center
        Right
        Justify
    End Enum

    Public Enum BreakEnum
        None
        Page
    End Enum

    Public Enum C1DocumentFormatEnum
        C1d
        C1dx
    End Enum

    Public Enum UnitTypeEnum
        Inch
        Cm
        Ch
    End Enum

    Public Enum StackingRulesEnum
        BlockTopToBottom
    End Enum

    ''' <summary>A length: inches, centimetres, characters (the document font's em) or a percentage of the
    ''' parent's width; made from strings such as "0.5in", "2cm", "5ch" or "75%".</summary>
    Public Class Unit
        Private ReadOnly _value As Double
        Friend ReadOnly Type As UnitTypeEnum
        Friend ReadOnly Percent As Boolean

        Public Sub New(value As Double, units As UnitTypeEnum)
            _value = value
            Type = units
        End Sub

        Private Sub New(value As Double, percent As Boolean)
            _value = value
            Me.Percent = percent
        End Sub

        Public ReadOnly Property Value As Double
            Get
                Return _value
            End Get
        End Property

        Public Shared Widening Operator CType(text As String) As Unit
            Dim s As String = text.Trim().ToLowerInvariant()
            Dim number As Func(Of Integer, Double) = Function(n) Double.Parse(s.Substring(0, s.Length - n).Trim(), Globalization.CultureInfo.InvariantCulture)
            If s.EndsWith("%") Then Return New Unit(number(1), True)
            If s.EndsWith("in") Then Return New Unit(number(2), UnitTypeEnum.Inch)
            If s.EndsWith("cm") Then Return New Unit(number(2), UnitTypeEnum.Cm)
            If s.EndsWith("ch") Then Return New Unit(number(2), UnitTypeEnum.Ch)
            Return New Unit(Double.Parse(s, Globalization.CultureInfo.InvariantCulture), UnitTypeEnum.Inch)
        End Operator

        ''' <summary>The length in points; whole is the parent's width for percentages, em the font size.</summary>
        Friend Function ToPoints(whole As Double, em As Double) As Double
            If Percent Then Return whole * _value / 100
            Select Case Type
                Case UnitTypeEnum.Cm : Return _value * 72 / 2.54
                Case UnitTypeEnum.Ch : Return _value * em
                Case Else : Return _value * 72
            End Select
        End Function

        Public Overrides Function ToString() As String
            If Percent Then Return _value.ToString(Globalization.CultureInfo.InvariantCulture) & "%"
            Return _value.ToString(Globalization.CultureInfo.InvariantCulture) & {"in", "cm", "ch"}(Type)
        End Function
    End Class

    ''' <summary>A border line; drawn as a 1 pt black line.</summary>
    Public Class LineDef
        Public Shared ReadOnly Property [Default] As LineDef = New LineDef()
    End Class

    Public Class DocumentInfo
        Public Property Creator As String
        Public Property CreationTime As Date
        Public Property RevisionTime As Date
    End Class

    ''' <summary>Letter paper (the only size the code sets), orientation and margins. Width and Height are in
    ''' inches and follow Landscape.</summary>
    Public Class C1PageSettings
        Public Property Landscape As Boolean
        Public Property LeftMargin As Unit = "1in"
        Public Property RightMargin As Unit = "1in"
        Public Property TopMargin As Unit = "1in"
        Public Property BottomMargin As Unit = "1in"

        Public Sub New()
        End Sub

        Public Sub New(color As Boolean, paperKind As PaperKind, landscape As Boolean, leftMargin As Unit, rightMargin As Unit, topMargin As Unit, bottomMargin As Unit,
                       paperSource As PaperSourceKind, rawPaperSource As Integer, printerName As String, resolution As PrinterResolutionKind, dpiX As Integer, dpiY As Integer)
            Me.Landscape = landscape
            Me.LeftMargin = leftMargin
            Me.RightMargin = rightMargin
            Me.TopMargin = topMargin
            Me.BottomMargin = bottomMargin
        End Sub

        Public ReadOnly Property Width As Unit
            Get
                Return New Unit(If(Landscape, 11, 8.5), UnitTypeEnum.Inch)
            End Get
        End Property

        Public ReadOnly Property Height As Unit
            Get
                Return New Unit(If(Landscape, 8.5, 11), UnitTypeEnum.Inch)
            End Get
        End Property
    End Class

    Public Class PageLayout
        Public Property PageHeader As RenderObject
        Public Property PageFooter As RenderObject
        Public Property PageSettings As New C1PageSettings()
    End Class

    Public Class PageLayouts
        Public ReadOnly Property [Default] As New PageLayout()
    End Class

    ''' <summary>The document body: its render objects in order.</summary>
    Public Class RenderArea
        Public ReadOnly Property Children As New List(Of RenderObject)
    End Class

    ''' <summary>The laid-out pages; the count first lays out a document changed since its last layout, so
    ''' that it is true while blocks are still being added.</summary>
    Public Class PageCollection
        Private ReadOnly _document As C1PrintDocument
        Friend ReadOnly List As New List(Of PageData)

        Friend Sub New(document As C1PrintDocument)
            _document = document
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                _document.EnsurePages()
                Return List.Count
            End Get
        End Property
    End Class

    Public Class C1PrintDocument
        Inherits Component
        Implements ISupportInitialize

        ''' <summary>Raised when the pages have been laid out again or the document was cleared.</summary>
        Friend Event PagesChanged As EventHandler

        Public ReadOnly Property DocumentInfo As New DocumentInfo()
        Public ReadOnly Property PageLayouts As New PageLayouts()
        Public ReadOnly Property Style As New Style() With {.FontName = "Arial", .FontSize = 10}
        Public ReadOnly Property Body As New RenderArea()
        Public ReadOnly Property Pages As New PageCollection(Me)
        Public Property Stacking As StackingRulesEnum
        Public Property AllowNonReflowableDocs As Boolean

        Public ReadOnly Property PageLayout As PageLayout
            Get
                Return PageLayouts.Default
            End Get
        End Property

        ''' <summary>Number of body objects at the last layout; -1 before the first.</summary>
        Private _laidOut As Integer = -1

        ''' <summary>Removes the body and the pages; page layout and style stay.</summary>
        Public Sub Clear()
            Body.Children.Clear()
            Pages.List.Clear()
            _laidOut = -1
            RaiseEvent PagesChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub StartDoc()
        End Sub

        Public Sub RenderBlock(obj As RenderObject)
            ' An object stands in the document once: rendering one already added moves it here.
            Body.Children.Remove(obj)
            Body.Children.Add(obj)
        End Sub

        Public Sub RenderBlockText(text As String)
            Body.Children.Add(New RenderText(text))
        End Sub

        ''' <summary>The next block starts on a new page.</summary>
        Public Sub NewPage()
            If Body.Children.Count > 0 Then Body.Children(Body.Children.Count - 1).BreakAfter = BreakEnum.Page
        End Sub

        Public Sub EndDoc()
            Generate()
        End Sub

        Public Sub Generate()
            Pages.List.Clear()
            Pages.List.AddRange(New Layout(Me).Run())
            _laidOut = Body.Children.Count
            RaiseEvent PagesChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Lays the document out if it never was or blocks were added or removed since.</summary>
        Friend Sub EnsurePages()
            If _laidOut <> Body.Children.Count Then Generate()
        End Sub

        Public Sub Reflow()
            Generate()
        End Sub

        Public Function ConvertUnit(value As Unit, units As UnitTypeEnum) As Double
            Dim points As Double = value.ToPoints(0, Style.FontSize)
            Select Case units
                Case UnitTypeEnum.Cm : Return points / 72 * 2.54
                Case UnitTypeEnum.Ch : Return points / Style.FontSize
                Case Else : Return points / 72
            End Select
        End Function

        Public Sub Save(fileName As String, format As C1DocumentFormatEnum)
            DocumentFile.Save(Me, fileName)
        End Sub

        Public Sub Load(fileName As String, format As C1DocumentFormatEnum)
            DocumentFile.Load(Me, fileName)
            Generate()
        End Sub

        ''' <summary>Writes the pages as a PDF file (the only export format the code asks for).</summary>
        Public Sub Export(fileName As String, showProgress As Boolean)
            EnsurePages()
            PdfExport.Write(Me, fileName)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
