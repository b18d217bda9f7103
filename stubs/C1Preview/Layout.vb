' Part of the report-engine stand-in (see C1PrintDocument.vb): lays a document out into pages of plain drawing
' items (texts, filled boxes, lines and images, in points from the page's top-left corner), which the preview,
' the printer and the PDF writer draw alike. Blocks stack top to bottom; a block that no longer fits starts a new
' page, as do BreakBefore, BreakAfter and NewPage. The page header and footer are laid out on every page with
' their [PageNo]/[PageCount] expressions filled in.
Imports System.Drawing
Imports System.Text.RegularExpressions

Namespace C1.C1Preview

    ''' <summary>A style with every value resolved.</summary>
    Friend Class Look
        Friend FontName As String = "Arial"
        Friend FontSize As Single = 10
        Friend Bold, Underline, BorderBottom As Boolean
        Friend TextColor As Color = Color.Black
        Friend BackColor As Color = Color.Empty
        Friend Align As AlignHorzEnum
        Friend ImageHorz As ImageAlignHorzEnum
        Friend ImageVert As ImageAlignVertEnum
        Friend KeepAspect As Boolean = True
        Friend StretchHorz, StretchVert As Boolean

        Friend Function [With](s As Style) As Look
            Dim l As Look = DirectCast(MemberwiseClone(), Look)
            If s.FontNameV IsNot Nothing Then l.FontName = s.FontNameV
            If s.FontSizeV.HasValue AndAlso s.FontSizeV.Value > 0 Then l.FontSize = s.FontSizeV.Value
            If s.FontBoldV.HasValue Then l.Bold = s.FontBoldV.Value
            If s.FontUnderlineV.HasValue Then l.Underline = s.FontUnderlineV.Value
            If s.TextColorV.HasValue Then l.TextColor = s.TextColorV.Value
            If s.BackColorV.HasValue Then l.BackColor = s.BackColorV.Value
            If s.TextAlignHorzV.HasValue Then l.Align = s.TextAlignHorzV.Value
            If s.Borders.Bottom IsNot Nothing Then l.BorderBottom = True
            With s.ImageAlign
                If .AlignHorzV.HasValue Then l.ImageHorz = .AlignHorzV.Value
                If .AlignVertV.HasValue Then l.ImageVert = .AlignVertV.Value
                If .KeepAspectRatioV.HasValue Then l.KeepAspect = .KeepAspectRatioV.Value
                If .StretchHorzV.HasValue Then l.StretchHorz = .StretchHorzV.Value
                If .StretchVertV.HasValue Then l.StretchVert = .StretchVertV.Value
            End With
            Return l
        End Function
    End Class

    Friend Enum ItemKind
        Text
        Fill
        Frame
        Line
        Image
    End Enum

    ''' <summary>One thing drawn on a page: a text line at (X, Y), a box, a line from (X, Y) to (X + W, Y + H), or an image.</summary>
    Friend Class PageItem
        Friend Kind As ItemKind
        Friend X, Y, W, H As Double
        Friend Text As String
        Friend Look As Look
        Friend Color As Color
        Friend Image As Image
    End Class

    Friend Class PageData
        Friend ReadOnly Width, Height As Double
        Friend ReadOnly Items As New List(Of PageItem)

        Friend Sub New(width As Double, height As Double)
            Me.Width = width
            Me.Height = height
        End Sub
    End Class

    ''' <summary>A slice of a block that is never split across pages: a text line, a table row, an image.</summary>
    Friend Class Band
        Friend Height As Double
        Friend ReadOnly Items As New List(Of PageItem)

        Friend Function Add(kind As ItemKind, x As Double, y As Double, w As Double, h As Double, Optional look As Look = Nothing) As PageItem
            Dim it As New PageItem With {.Kind = kind, .X = x, .Y = y, .W = w, .H = h, .Look = look}
            Items.Add(it)
            Return it
        End Function
    End Class

    Friend Class Layout
        Private Const Pad As Double = 2
        Private ReadOnly _doc As C1PrintDocument
        Private ReadOnly _em As Double
        Private _pageNo, _pageCount As Integer
        ''' <summary>Height of a page's body; an image box is never taller (0 while the header and footer are measured).</summary>
        Private _bodyHeight As Double

        Friend Sub New(doc As C1PrintDocument)
            _doc = doc
            _em = If(doc.Style.FontSize > 0, doc.Style.FontSize, 10)
        End Sub

        Friend Function Run() As List(Of PageData)
            Dim ps As C1PageSettings = _doc.PageLayout.PageSettings
            Dim pw As Double = ps.Width.Value * 72, ph As Double = ps.Height.Value * 72
            Dim left As Double = ps.LeftMargin.ToPoints(pw, _em), top As Double = ps.TopMargin.ToPoints(ph, _em)
            Dim bottom As Double = ps.BottomMargin.ToPoints(ph, _em)
            Dim width As Double = pw - left - ps.RightMargin.ToPoints(pw, _em)
            Dim docLook As Look = New Look().With(_doc.Style)
            Dim header As RenderObject = _doc.PageLayout.PageHeader, footer As RenderObject = _doc.PageLayout.PageFooter

            _pageNo = 1 : _pageCount = 1
            Dim bodyTop As Double = top + Bands(header, docLook, width).Sum(Function(b) b.Height)
            Dim bodyBottom As Double = ph - bottom - Bands(footer, docLook, width).Sum(Function(b) b.Height)
            _pageNo = 0
            _bodyHeight = bodyBottom - bodyTop

            Dim pages As New List(Of PageData)
            Dim page As PageData = Nothing, y As Double, used As Boolean, breakNext As Boolean
            Dim newPage As Action = Sub()
                                        page = New PageData(pw, ph)
                                        pages.Add(page)
                                        y = bodyTop
                                        used = False
                                    End Sub
            newPage()
            For Each obj As RenderObject In _doc.Body.Children
                If (breakNext OrElse obj.BreakBefore = BreakEnum.Page) AndAlso used Then newPage()
                breakNext = obj.BreakAfter = BreakEnum.Page
                For Each b As Band In Bands(obj, docLook, width)
                    If used AndAlso y + b.Height > bodyBottom Then newPage()
                    Place(b, page, left, y)
                    y += b.Height
                    used = True
                Next
            Next

            _pageCount = pages.Count
            For Each page In pages
                _pageNo += 1
                y = top
                For Each b As Band In Bands(header, docLook, width)
                    Place(b, page, left, y)
                    y += b.Height
                Next
                Dim foot As List(Of Band) = Bands(footer, docLook, width)
                y = ph - bottom - foot.Sum(Function(b) b.Height)
                For Each b As Band In foot
                    Place(b, page, left, y)
                    y += b.Height
                Next
            Next
            Return pages
        End Function

        Private Shared Sub Place(b As Band, page As PageData, x As Double, y As Double)
            For Each it As PageItem In b.Items
                it.X += x
                it.Y += y
                page.Items.Add(it)
            Next
        End Sub

        Private Function Bands(obj As RenderObject, parent As Look, width As Double) As List(Of Band)
            Dim result As New List(Of Band)
            If obj Is Nothing Then Return result
            Dim l As Look = parent.With(obj.Style)
            If TypeOf obj Is RenderText Then
                TextBands(DirectCast(obj, RenderText).Text, l, width, result)
            ElseIf TypeOf obj Is RenderTable Then
                TableBands(DirectCast(obj, RenderTable), l, width, result)
            ElseIf TypeOf obj Is RenderImage Then
                ImageBand(DirectCast(obj, RenderImage), l, width, result)
            ElseIf TypeOf obj Is RenderToc Then
                For Each item As KeyValuePair(Of String, Integer) In DirectCast(obj, RenderToc).Items
                    Dim b As New Band With {.Height = Fonts.LineHeight(l)}
                    b.Add(ItemKind.Text, 0, 0, width, b.Height, l).Text = item.Key
                    Dim number As String = item.Value.ToString()
                    Dim nw As Double = Fonts.Width(number, l)
                    b.Add(ItemKind.Text, width - nw, 0, nw, b.Height, l).Text = number
                    result.Add(b)
                Next
            End If
            Return result
        End Function

        Private Sub TextBands(text As String, l As Look, width As Double, result As List(Of Band))
            Dim lh As Double = Fonts.LineHeight(l)
            For Each line As String In Wrap(Eval(text), l, width)
                Dim b As New Band With {.Height = lh}
                If Not l.BackColor.IsEmpty Then b.Add(ItemKind.Fill, 0, 0, width, lh).Color = l.BackColor
                AddLine(b, line, l, 0, 0, width)
                result.Add(b)
            Next
        End Sub

        ''' <summary>Adds a text item placed by the look's alignment within [x, x + width].</summary>
        Private Shared Sub AddLine(b As Band, line As String, l As Look, x As Double, y As Double, width As Double)
            If line.Trim().Length = 0 Then Return
            Dim tw As Double = Fonts.Width(line, l)
            Select Case l.Align
                Case AlignHorzEnum.Center : x += (width - tw) / 2
                Case AlignHorzEnum.Right : x += width - tw
            End Select
            b.Add(ItemKind.Text, x, y, tw, Fonts.LineHeight(l), l).Text = line
        End Sub

        Private Sub TableBands(t As RenderTable, l As Look, width As Double, result As List(Of Band))
            Dim nCols As Integer = t.Cols.List.Count
            If nCols = 0 Then Return
            Dim widths() As Double = ColumnWidths(t, l, width)
            For r As Integer = 0 To t.Rows.Count - 1
                Dim row As TableRow = t.Rows(r)
                Dim b As New Band With {.Height = If(row.Height Is Nothing, 0, row.Height.ToPoints(width, _em))}
                Dim boxes As New List(Of Tuple(Of Double, Double, Look, List(Of String), TableCell))
                Dim x As Double = 0, c As Integer = 0
                While c < nCols
                    Dim cell As TableCell = Nothing
                    t.Cells.Map.TryGetValue(New Point(c, r), cell)
                    Dim span As Integer = If(cell Is Nothing, 1, Math.Max(1, Math.Min(cell.SpanCols, nCols - c)))
                    Dim cw As Double = 0
                    For k As Integer = c To c + span - 1
                        cw += widths(k)
                    Next
                    Dim cl As Look = CellLook(t, l, r, c, cell)
                    Dim lines As List(Of String) = Wrap(Eval(cell?.Text), cl, cw - 2 * Pad)
                    Dim h As Double = Math.Max(1, lines.Count) * Fonts.LineHeight(cl) + 2 * Pad
                    If cell?.Image IsNot Nothing AndAlso row.Height Is Nothing Then
                        Dim nat As SizeF = NaturalSize(cell.Image)
                        h = Math.Max(h, nat.Height * Math.Min(1, (cw - 2 * Pad) / nat.Width) + 2 * Pad)
                    End If
                    b.Height = Math.Max(b.Height, h)
                    boxes.Add(Tuple.Create(x, cw, cl, lines, cell))
                    x += cw
                    c += span
                End While
                For Each box In boxes
                    Dim bx As Double = box.Item1, cw As Double = box.Item2, cl As Look = box.Item3
                    If Not cl.BackColor.IsEmpty Then b.Add(ItemKind.Fill, bx, 0, cw, b.Height).Color = cl.BackColor
                    If box.Item5?.Image IsNot Nothing Then
                        ImageItem(b, box.Item5.Image, cl, New RectangleF(CSng(bx + Pad), CSng(Pad), CSng(cw - 2 * Pad), CSng(b.Height - 2 * Pad)))
                    End If
                    Dim y As Double = Pad
                    For Each line As String In box.Item4
                        AddLine(b, line, cl, bx + Pad, y, cw - 2 * Pad)
                        y += Fonts.LineHeight(cl)
                    Next
                    ' Every cell gets a thin silver frame here whatever its style says, unlike
                    ' C1's RenderTable, which draws cell borders only where grid lines or borders
                    ' are set.
                    b.Add(ItemKind.Frame, bx, 0, cw, b.Height).Color = Color.Silver
                    If cl.BorderBottom Then b.Add(ItemKind.Line, bx, b.Height, cw, 0).Color = Color.Black
                Next
                result.Add(b)
            Next
        End Sub

        ''' <summary>Cell style over row style over column style over table style.</summary>
        Private Shared Function CellLook(t As RenderTable, l As Look, r As Integer, c As Integer, cell As TableCell) As Look
            Dim cl As Look = l.With(t.CellStyle).With(t.Cols(c).Style).With(t.Rows(r).Style)
            Return If(cell Is Nothing, cl, cl.With(cell.Style))
        End Function

        ''' <summary>Set widths (absolute or % of the table) first; Auto columns take their widest text; the
        ''' other columns share what is left.</summary>
        Private Function ColumnWidths(t As RenderTable, l As Look, width As Double) As Double()
            Dim n As Integer = t.Cols.List.Count
            Dim widths(n - 1) As Double
            Dim rest As Double = width
            Dim flexible As New List(Of Integer)
            For c As Integer = 0 To n - 1
                If t.Cols(c).Width IsNot Nothing Then
                    widths(c) = t.Cols(c).Width.ToPoints(width, _em)
                    rest -= widths(c)
                End If
            Next
            For c As Integer = 0 To n - 1
                If t.Cols(c).Width IsNot Nothing Then Continue For
                If t.Cols(c).SizingMode = TableSizingModeEnum.Auto Then
                    Dim want As Double = 0
                    For Each kv As KeyValuePair(Of Point, TableCell) In t.Cells.Map
                        If kv.Key.X = c AndAlso kv.Value.SpanCols <= 1 AndAlso kv.Value.Text IsNot Nothing Then
                            Dim cl As Look = CellLook(t, l, kv.Key.Y, c, kv.Value)
                            For Each line As String In Wrap(kv.Value.Text, cl, Double.MaxValue)
                                want = Math.Max(want, Fonts.Width(line, cl) + 2 * Pad + 1)
                            Next
                        End If
                    Next
                    widths(c) = Math.Max(0, Math.Min(want, rest))
                    rest -= widths(c)
                Else
                    flexible.Add(c)
                End If
            Next
            For Each c As Integer In flexible
                widths(c) = Math.Max(0, rest / flexible.Count)
            Next
            Return widths
        End Function

        Private Sub ImageBand(ri As RenderImage, l As Look, width As Double, result As List(Of Band))
            If ri.Image Is Nothing Then Return
            Dim nat As SizeF = NaturalSize(ri.Image)
            Dim scale As Double = Math.Min(1, width / nat.Width)
            Dim w As Double = If(ri.Width Is Nothing, nat.Width * scale, ri.Width.ToPoints(width, _em))
            Dim h As Double = If(ri.Height Is Nothing, nat.Height * scale, ri.Height.ToPoints(width, _em))
            If _bodyHeight > 0 Then h = Math.Min(h, _bodyHeight)
            Dim b As New Band With {.Height = h}
            Dim x As Double = {0, (width - w) / 2, width - w}(l.ImageHorz)
            ImageItem(b, ri.Image, l, New RectangleF(CSng(x), 0, CSng(w), CSng(h)))
            result.Add(b)
        End Sub

        ''' <summary>Places an image in a box: stretched or at its own size (never beyond the box), keeping its
        ''' aspect ratio if asked, aligned as the look says.</summary>
        Private Shared Sub ImageItem(b As Band, img As Image, l As Look, box As RectangleF)
            Dim nat As SizeF = NaturalSize(img)
            Dim w As Double = If(l.StretchHorz, box.Width, Math.Min(nat.Width, box.Width))
            Dim h As Double = If(l.StretchVert, box.Height, Math.Min(nat.Height, box.Height))
            If l.KeepAspect Then
                Dim s As Double = Math.Min(w / nat.Width, h / nat.Height)
                w = nat.Width * s
                h = nat.Height * s
            End If
            Dim x As Double = box.X + {0, (box.Width - w) / 2, box.Width - w}(l.ImageHorz)
            Dim y As Double = box.Y + {0, (box.Height - h) / 2, box.Height - h}(l.ImageVert)
            b.Add(ItemKind.Image, x, y, w, h).Image = img
        End Sub

        ''' <summary>The image's size in points at its own resolution.</summary>
        Private Shared Function NaturalSize(img As Image) As SizeF
            Dim dx As Single = If(img.HorizontalResolution > 0, img.HorizontalResolution, 96)
            Dim dy As Single = If(img.VerticalResolution > 0, img.VerticalResolution, 96)
            Return New SizeF(Math.Max(1, img.Width * 72 / dx), Math.Max(1, img.Height * 72 / dy))
        End Function

        ''' <summary>Splits text into lines that fit the width, breaking after spaces where it can.</summary>
        Private Shared Function Wrap(text As String, l As Look, width As Double) As List(Of String)
            Dim result As New List(Of String)
            For Each raw As String In If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
                Dim line As String = ExpandTabs(raw)
                Do
                    If line.Length <= 1 OrElse Fonts.Width(line, l) <= width Then
                        result.Add(line)
                        Exit Do
                    End If
                    Dim lo As Integer = 1, hi As Integer = line.Length - 1
                    While lo < hi
                        Dim m As Integer = (lo + hi + 1) \ 2
                        If Fonts.Width(line.Substring(0, m), l) <= width Then lo = m Else hi = m - 1
                    End While
                    Dim space As Integer = line.LastIndexOf(" "c, lo - 1)
                    If space > 0 Then lo = space + 1
                    result.Add(line.Substring(0, lo).TrimEnd())
                    line = line.Substring(lo)
                Loop
            Next
            Return result
        End Function

        ''' <summary>Tabs go to the next multiple of 8 columns; other control characters are dropped.</summary>
        Private Shared Function ExpandTabs(line As String) As String
            Dim sb As New System.Text.StringBuilder()
            For Each ch As Char In line
                If ch = vbTab Then
                    sb.Append(" "c, 8 - sb.Length Mod 8)
                ElseIf ch >= " "c Then
                    sb.Append(ch)
                End If
            Next
            Return sb.ToString()
        End Function

        ' ---- [expression] fields: iif(…, …, …), "text", numbers, PageNo, PageCount, & and = ----

        Private _tokens As List(Of String)
        Private _pos As Integer

        ''' <summary>Fills in bracketed expressions that name PageNo or PageCount (header and footer only);
        ''' any other bracketed text stays as it is.</summary>
        Private Function Eval(text As String) As String
            If text Is Nothing OrElse _pageNo = 0 OrElse text.IndexOf("["c) < 0 Then Return text
            Return Regex.Replace(text, "\[([^\[\]]*Page(No|Count)[^\[\]]*)\]", Function(m) Evaluate(m.Groups(1).Value, m.Value), RegexOptions.IgnoreCase)
        End Function

        Private Function Evaluate(expression As String, fallback As String) As String
            _tokens = Regex.Matches(expression, """(?:[^""]|"""")*""|\w+|\S").Cast(Of Match)().Select(Function(m) m.Value).ToList()
            _pos = 0
            Try
                Dim v As String = Compare()
                If _pos = _tokens.Count Then Return v
            Catch ex As ArgumentOutOfRangeException
            Catch ex As FormatException
            End Try
            Return fallback
        End Function

        Private Function Compare() As String
            Dim v As String = Concat()
            If _pos < _tokens.Count AndAlso _tokens(_pos) = "=" Then
                _pos += 1
                Return If(v = Concat(), "True", "False")
            End If
            Return v
        End Function

        Private Function Concat() As String
            Dim v As String = Term()
            While _pos < _tokens.Count AndAlso _tokens(_pos) = "&"
                _pos += 1
                v &= Term()
            End While
            Return v
        End Function

        Private Function Term() As String
            Dim t As String = _tokens(_pos)
            _pos += 1
            If t.StartsWith("""") Then Return t.Substring(1, t.Length - 2).Replace("""""", """")
            Select Case t.ToLowerInvariant()
                Case "pageno" : Return _pageNo.ToString()
                Case "pagecount" : Return _pageCount.ToString()
                Case "("
                    Dim v As String = Compare()
                    Expect(")")
                    Return v
                Case "iif"
                    Expect("(")
                    Dim condition As String = Compare()
                    Expect(",")
                    Dim a As String = Compare()
                    Expect(",")
                    Dim b As String = Compare()
                    Expect(")")
                    Return If(condition = "True", a, b)
            End Select
            If t.All(AddressOf Char.IsDigit) Then Return t
            Throw New FormatException(t)
        End Function

        Private Sub Expect(token As String)
            If _tokens(_pos) <> token Then Throw New FormatException(token)
            _pos += 1
        End Sub
    End Class

End Namespace
