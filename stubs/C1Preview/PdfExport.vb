' Part of the report-engine stand-in (see C1PrintDocument.vb): measures text and writes the laid-out pages to a
' PDF file through PDFsharp. Fonts: every family is drawn with DejaVu Sans, or DejaVu Sans Mono for fixed-width
' names (Consolas, Courier …), falling back on Arial / Courier New where DejaVu is not installed.
Imports System.Drawing
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace C1.C1Preview

    Friend Class Fonts
        Implements IFontResolver

        Private Shared ReadOnly Files As New Dictionary(Of String, String)
        Private Shared ReadOnly Cache As New Dictionary(Of String, XFont)
        Private Shared ReadOnly Measure As XGraphics

        Shared Sub New()
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New Fonts()
            Measure = XGraphics.CreateMeasureContext(New XSize(1000, 1000), XGraphicsUnit.Point, XPageDirection.Downwards)
        End Sub

        Friend Shared Function IsFixedWidth(family As String) As Boolean
            Dim f As String = family.ToLowerInvariant()
            Return {"mono", "courier", "consolas", "console", "fixed"}.Any(Function(k) f.Contains(k))
        End Function

        ''' <summary>The font file used for a family: DejaVu Sans (Mono) where found, else Arial (Courier New).</summary>
        Friend Shared Function FontFile(fixedWidth As Boolean, bold As Boolean) As String
            Dim key As String = fixedWidth & "|" & bold
            SyncLock Files
                If Files.ContainsKey(key) Then Return Files(key)
                Dim names() As String = If(fixedWidth, {"DejaVuSansMono", "cour"}, {"DejaVuSans", "arial"})
                Dim suffixes() As String = If(bold, {"-Bold", "bd"}, {"", ""})
                For Each dir As String In {Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "/usr/share/fonts"}
                    If dir = "" OrElse Not Directory.Exists(dir) Then Continue For
                    For i As Integer = 0 To 1
                        Dim found() As String = Directory.GetFiles(dir, names(i) & suffixes(i) & ".ttf", SearchOption.AllDirectories)
                        If found.Length > 0 Then
                            Files(key) = found(0)
                            Return found(0)
                        End If
                    Next
                Next
            End SyncLock
            Throw New FileNotFoundException("No DejaVu Sans or Arial font file is installed.")
        End Function

        ''' <summary>The installed family name of the font file used for a look, for drawing on screen and printer.</summary>
        Friend Shared Function ScreenFamily(l As Look) As String
            Select Case Path.GetFileNameWithoutExtension(FontFile(IsFixedWidth(l.FontName), False)).ToLowerInvariant()
                Case "dejavusansmono" : Return "DejaVu Sans Mono"
                Case "dejavusans" : Return "DejaVu Sans"
                Case "cour" : Return "Courier New"
                Case Else : Return "Arial"
            End Select
        End Function

        Friend Shared Function PdfFont(l As Look) As XFont
            Dim key As String = String.Join("|", l.FontName, l.FontSize, l.Bold, l.Underline)
            SyncLock Cache
                If Not Cache.ContainsKey(key) Then
                    Dim style As XFontStyleEx = If(l.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular) Or If(l.Underline, XFontStyleEx.Underline, XFontStyleEx.Regular)
                    Cache(key) = New XFont(l.FontName, l.FontSize, style)
                End If
                Return Cache(key)
            End SyncLock
        End Function

        Friend Shared Function Width(text As String, l As Look) As Double
            SyncLock Measure
                Return Measure.MeasureString(text, PdfFont(l)).Width
            End SyncLock
        End Function

        Friend Shared Function LineHeight(l As Look) As Double
            Return PdfFont(l).GetHeight()
        End Function

        ''' <summary>
        ''' PDFsharp passes the italic flag so a resolver can pick an italic face; this one ignores
        ''' it, so italic text comes out upright.
        ''' </summary>
        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(FontFile(IsFixedWidth(familyName), bold))
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes(faceName)
        End Function
    End Class

    Friend Module PdfExport

        Friend Sub Write(doc As C1PrintDocument, fileName As String)
            Dim images As New Dictionary(Of Image, XImage)
            Using pdf As New PdfDocument()
                pdf.Info.Creator = doc.DocumentInfo.Creator
                For Each page As PageData In doc.Pages.List
                    Dim p As PdfPage = pdf.AddPage()
                    p.Width = XUnit.FromPoint(page.Width)
                    p.Height = XUnit.FromPoint(page.Height)
                    Using g As XGraphics = XGraphics.FromPdfPage(p)
                        For Each it As PageItem In page.Items
                            Dim color As XColor = XColor.FromArgb(If(it.Kind = ItemKind.Text, it.Look.TextColor, it.Color).ToArgb())
                            Select Case it.Kind
                                Case ItemKind.Text : g.DrawString(it.Text, Fonts.PdfFont(it.Look), New XSolidBrush(color), it.X, it.Y, XStringFormats.TopLeft)
                                Case ItemKind.Fill : g.DrawRectangle(New XSolidBrush(color), it.X, it.Y, it.W, it.H)
                                Case ItemKind.Frame : g.DrawRectangle(New XPen(color, 0.5), it.X, it.Y, it.W, it.H)
                                Case ItemKind.Line : g.DrawLine(New XPen(color, 1), it.X, it.Y, it.X + it.W, it.Y + it.H)
                                Case ItemKind.Image
                                    If Not images.ContainsKey(it.Image) Then
                                        Dim png As New MemoryStream()
                                        it.Image.Save(png, Imaging.ImageFormat.Png)
                                        png.Position = 0
                                        images(it.Image) = XImage.FromStream(png)
                                    End If
                                    g.DrawImage(images(it.Image), it.X, it.Y, it.W, it.H)
                            End Select
                        Next
                    End Using
                Next
                pdf.Save(fileName)
            End Using
        End Sub

    End Module

End Namespace
