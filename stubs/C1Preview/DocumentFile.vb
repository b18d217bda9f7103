' Part of the report-engine stand-in (see C1PrintDocument.vb): saves a document (style, page settings, header,
' footer and body objects, images as PNG) as XML and reads it back, for both C1d and C1dx. Documents saved by the
' original product cannot be read.
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports System.Xml.Linq

Namespace C1.C1Preview

    Friend Module DocumentFile

        Friend Sub Save(doc As C1PrintDocument, fileName As String)
            Dim ps As C1PageSettings = doc.PageLayout.PageSettings
            Dim settings As New XElement("PageSettings", New XAttribute("Landscape", ps.Landscape),
                New XAttribute("Left", ps.LeftMargin), New XAttribute("Right", ps.RightMargin), New XAttribute("Top", ps.TopMargin), New XAttribute("Bottom", ps.BottomMargin))
            Dim root As New XElement("C1PrintDocument", StyleXml(doc.Style), settings,
                New XElement("Header", ObjectXml(doc.PageLayout.PageHeader)), New XElement("Footer", ObjectXml(doc.PageLayout.PageFooter)),
                New XElement("Body", doc.Body.Children.Select(AddressOf ObjectXml)))
            root.Save(fileName)
        End Sub

        Friend Sub Load(doc As C1PrintDocument, fileName As String)
            Dim root As XElement
            Try
                root = XElement.Load(fileName, LoadOptions.PreserveWhitespace)
            Catch ex As XmlException
                Throw New InvalidDataException(Path.GetFileName(fileName) & " is not a document saved by this program.", ex)
            End Try
            If root.Name <> "C1PrintDocument" Then Throw New InvalidDataException(Path.GetFileName(fileName) & " is not a document saved by this program.")
            doc.Clear()
            ReadStyle(root.Element("Style"), doc.Style)
            Dim s As XElement = root.Element("PageSettings")
            doc.PageLayout.PageSettings = New C1PageSettings() With {
                .Landscape = CBool(s.@Landscape),
                .LeftMargin = s.@Left, .RightMargin = s.@Right, .TopMargin = s.@Top, .BottomMargin = s.@Bottom}
            doc.PageLayout.PageHeader = ReadObject(root.Element("Header").Elements().FirstOrDefault())
            doc.PageLayout.PageFooter = ReadObject(root.Element("Footer").Elements().FirstOrDefault())
            doc.Body.Children.AddRange(root.Element("Body").Elements().Select(AddressOf ReadObject))
        End Sub

        ' ---- styles: every value set (the style's and its ImageAlign's fields ending in V) is an attribute ----

        Private Iterator Function StyleFields(s As Style) As IEnumerable(Of Tuple(Of Object, FieldInfo))
            For Each target As Object In {s, s.ImageAlign}
                For Each f As FieldInfo In target.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                    If f.Name.EndsWith("V") Then Yield Tuple.Create(target, f)
                Next
            Next
        End Function

        Private Function StyleXml(s As Style, Optional name As String = "Style") As XElement
            Dim e As New XElement(name)
            For Each tf In StyleFields(s)
                Dim v As Object = tf.Item2.GetValue(tf.Item1)
                If TypeOf v Is Color Then v = CType(v, Color).ToArgb()
                If v IsNot Nothing Then e.SetAttributeValue(tf.Item2.Name, v)
            Next
            If s.Borders.Bottom IsNot Nothing Then e.SetAttributeValue("BorderBottom", True)
            Return If(e.HasAttributes, e, Nothing)
        End Function

        Private Sub ReadStyle(e As XElement, s As Style)
            If e Is Nothing Then Return
            For Each tf In StyleFields(s)
                Dim a As XAttribute = e.Attribute(tf.Item2.Name)
                If a Is Nothing Then Continue For
                Dim t As Type = If(Nullable.GetUnderlyingType(tf.Item2.FieldType), tf.Item2.FieldType)
                Dim v As Object
                If t Is GetType(Color) Then
                    v = Color.FromArgb(Integer.Parse(a.Value, CultureInfo.InvariantCulture))
                ElseIf t.IsEnum Then
                    v = [Enum].Parse(t, a.Value)
                Else
                    v = Convert.ChangeType(a.Value, t, CultureInfo.InvariantCulture)
                End If
                tf.Item2.SetValue(tf.Item1, v)
            Next
            If e.Attribute("BorderBottom") IsNot Nothing Then s.Borders.Bottom = LineDef.Default
        End Sub

        ' ---- render objects ----

        Private Function ObjectXml(o As RenderObject) As XElement
            If o Is Nothing Then Return Nothing
            Dim e As New XElement(o.GetType().Name, StyleXml(o.Style))
            If o.BreakBefore <> BreakEnum.None Then e.SetAttributeValue("BreakBefore", o.BreakBefore)
            If o.BreakAfter <> BreakEnum.None Then e.SetAttributeValue("BreakAfter", o.BreakAfter)
            If TypeOf o Is RenderText Then
                e.Add(New XElement("Text", DirectCast(o, RenderText).Text))
            ElseIf TypeOf o Is RenderImage Then
                Dim ri As RenderImage = DirectCast(o, RenderImage)
                e.Add(New XAttribute("Clip", ri.Clip), If(ri.Width Is Nothing, Nothing, New XAttribute("Width", ri.Width)),
                      If(ri.Height Is Nothing, Nothing, New XAttribute("Height", ri.Height)), ImageXml(ri.Image))
            ElseIf TypeOf o Is RenderToc Then
                e.Add(DirectCast(o, RenderToc).Items.Select(Function(i) New XElement("Item", New XAttribute("Page", i.Value), i.Key)))
            ElseIf TypeOf o Is RenderTable Then
                Dim t As RenderTable = DirectCast(o, RenderTable)
                e.Add(StyleXml(t.CellStyle, "CellStyle"))
                For Each c As TableCol In t.Cols.List
                    e.Add(New XElement("Col", New XAttribute("SizingMode", c.SizingMode), If(c.Width Is Nothing, Nothing, New XAttribute("Width", c.Width)), StyleXml(c.Style)))
                Next
                For Each r As TableRow In t.Rows.List
                    e.Add(New XElement("Row", If(r.Height Is Nothing, Nothing, New XAttribute("Height", r.Height)), StyleXml(r.Style)))
                Next
                For Each kv As KeyValuePair(Of Point, TableCell) In t.Cells.Map
                    e.Add(New XElement("Cell", New XAttribute("Row", kv.Key.Y), New XAttribute("Col", kv.Key.X), New XAttribute("SpanCols", kv.Value.SpanCols),
                        StyleXml(kv.Value.Style), If(kv.Value.Text Is Nothing, Nothing, New XElement("Text", kv.Value.Text)), ImageXml(kv.Value.Image)))
                Next
            End If
            Return e
        End Function

        Private Function ReadObject(e As XElement) As RenderObject
            If e Is Nothing Then Return Nothing
            Dim o As RenderObject
            Select Case e.Name.LocalName
                Case "RenderText"
                    o = New RenderText(e.<Text>.Value)
                Case "RenderImage"
                    o = New RenderImage() With {.Clip = CBool(e.@Clip), .Width = UnitOf(e.@Width), .Height = UnitOf(e.@Height), .Image = ReadImage(e.Element("Image"))}
                Case "RenderToc"
                    Dim toc As New RenderToc()
                    For Each i As XElement In e.Elements("Item")
                        toc.AddItem(i.Value, Integer.Parse(i.@Page, CultureInfo.InvariantCulture))
                    Next
                    o = toc
                Case "RenderTable"
                    Dim t As New RenderTable()
                    ReadStyle(e.Element("CellStyle"), t.CellStyle)
                    For Each c As XElement In e.Elements("Col")
                        Dim col As TableCol = t.Cols(t.Cols.List.Count)
                        col.SizingMode = CType([Enum].Parse(GetType(TableSizingModeEnum), c.@SizingMode), TableSizingModeEnum)
                        col.Width = UnitOf(c.@Width)
                        ReadStyle(c.Element("Style"), col.Style)
                    Next
                    For Each r As XElement In e.Elements("Row")
                        Dim row As TableRow = t.Rows(t.Rows.Count)
                        row.Height = UnitOf(r.@Height)
                        ReadStyle(r.Element("Style"), row.Style)
                    Next
                    For Each c As XElement In e.Elements("Cell")
                        Dim cell As TableCell = t.Cells(Integer.Parse(c.@Row, CultureInfo.InvariantCulture), Integer.Parse(c.@Col, CultureInfo.InvariantCulture))
                        cell.SpanCols = Integer.Parse(c.@SpanCols, CultureInfo.InvariantCulture)
                        cell.Text = c.<Text>.Value
                        cell.Image = ReadImage(c.Element("Image"))
                        ReadStyle(c.Element("Style"), cell.Style)
                    Next
                    o = t
                Case Else
                    ' Only text, image, table of contents and table objects are read back; other
                    ' kinds, such as RenderArea or RenderParagraph of the ComponentOne engine, are
                    ' written by ObjectXml with just their style and breaks, and loading them
                    ' stops here with this error.
                    Throw New InvalidDataException("Unknown document part: " & e.Name.LocalName)
            End Select
            ReadStyle(e.Element("Style"), o.Style)
            If e.@BreakBefore IsNot Nothing Then o.BreakBefore = CType([Enum].Parse(GetType(BreakEnum), e.@BreakBefore), BreakEnum)
            If e.@BreakAfter IsNot Nothing Then o.BreakAfter = CType([Enum].Parse(GetType(BreakEnum), e.@BreakAfter), BreakEnum)
            Return o
        End Function

        Private Function UnitOf(text As String) As Unit
            Return If(text Is Nothing, Nothing, CType(text, Unit))
        End Function

        Private Function ImageXml(img As Image) As XElement
            If img Is Nothing Then Return Nothing
            Using png As New MemoryStream()
                img.Save(png, Imaging.ImageFormat.Png)
                Return New XElement("Image", Convert.ToBase64String(png.ToArray()))
            End Using
        End Function

        Private Function ReadImage(e As XElement) As Image
            If e Is Nothing Then Return Nothing
            Return Image.FromStream(New MemoryStream(Convert.FromBase64String(e.Value)))
        End Function

    End Module

End Namespace
