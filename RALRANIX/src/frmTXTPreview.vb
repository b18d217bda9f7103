' Shows a plain-text file in a print preview. It splits the text into pages at form-feed
' characters and lays each page out in a monospaced font, with a "printed on" header and a footer
' table holding the version and page number. Setting txtFile stores the path and retitles the
' window. The load handler and the open-file button then call ProcessDocPages, which rebuilds
' C1PrintDocument1 and gives it to the preview control. The PDF button exports the last built
' document beside the text file. ProcessDoc builds a single reflowed version without page
' splitting, and nothing here calls it.
Imports C1.C1Preview


Public Class frmTXTPreview

    ''' <summary>
    ''' Because the field is public, writing it directly skips the window-title update done by the
    ''' property setter.
    ''' </summary>
    Public _txtFile As String

    Public Property txtFile() As String
        Get
            Return _txtFile
        End Get
        Set(ByVal value As String)
            _txtFile = value
            ' Only the title uses the lowercased name, and the stored path keeps its case. The
            ' value must not be Nothing, since ToLower is called on it.
            Me.Text = "RALRANIX for R - " & System.IO.Path.GetFileName(value.ToLower)
        End Set
    End Property


    Private Sub frmTXTPreview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If txtFile was never set or the file does not exist, ProcessDocPages does nothing and
        ' the preview stays empty.
        ProcessDocPages()
    End Sub

    Private Sub OpenFile_Click(sender As Object, e As EventArgs) Handles OpenFile.Click
        With OpenFileDialog1
            .Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
            .Title = "Open"

            .CheckFileExists = True
            .Multiselect = False

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' This sets the property, so the window title shows the new file name.
                txtFile = .FileName
                ProcessDocPages()
            End If
        End With
    End Sub

    Private Sub PrintPDF_Click(sender As Object, e As EventArgs) Handles PrintPDF.Click
        Dim outfile As String
        outfile = IO.Path.GetDirectoryName(_txtFile) & IO.Path.DirectorySeparatorChar & IO.Path.GetFileNameWithoutExtension(_txtFile) & ".PDF"
        Cursor = Cursors.WaitCursor
        C1PrintDocument1.Export(outfile, True)
        ' Opens the exported file with whatever program is associated with the .PDF extension.
        Process.Start(outfile)
        Cursor = Cursors.Default
    End Sub

    Private Sub ProcessDoc()
        If System.IO.File.Exists(_txtFile) Then
            Dim filestring As String
            Dim rt As New RenderText
            Dim rtfoot As RenderText
            Dim rthead As RenderText

            filestring = My.Computer.FileSystem.ReadAllText(_txtFile)
            ' The whole file becomes one RenderText, so form feeds are not treated as page breaks
            ' here.
            rt.Text = filestring

            With C1PrintDocument1
                .Clear()
                'in this way we do reflow the document
                If CheckFont("Consolas") Then
                    .Style.FontName = "Consolas"
                ElseIf CheckFont("Courier New") Then
                    .Style.FontName = "Courier New"
                End If
                .Style.FontSize = 8
                rthead = New RenderText("")
                With rthead
                    .Text = Now & Environment.NewLine
                    .Style.TextAlignHorz = AlignHorzEnum.Right
                    .Style.FontBold = True
                End With
                .PageLayout.PageHeader = rthead
                ' The document evaluates the bracketed expression on each page. Both iif branches
                ' give the same "Page n of m" text.
                rtfoot = New RenderText("[iif(PageNo=1, ""Page "" & PageNo & "" of "" & PageCount, ""Page "" & PageNo & "" of "" & PageCount)]")
                With rtfoot
                    ' The leading line break puts space between the body text and the footer.
                    .Text = Environment.NewLine + .Text
                    .Style.TextAlignHorz = AlignHorzEnum.Right
                    .Style.FontBold = True
                End With
                .PageLayout.PageFooter = rtfoot
                .Body.Children.Add(rt)
                .Reflow()
            End With

            C1PrintPreviewControl1.Document = C1PrintDocument1
        End If
    End Sub

    Private Sub ProcessDocPages()
        Dim rthead As RenderText
        Dim rttbl As RenderTable

        If System.IO.File.Exists(_txtFile) Then
            Dim filestring As String

            filestring = My.Computer.FileSystem.ReadAllText(_txtFile)
            'Need to split this text on form-feed character to save
            'output into multiple pages
            Dim mytext As String
            Dim allpages() As String
            Dim pagecomponent As String = String.Empty
            Dim rtc As New RenderText
            Dim rt_printedon As RenderText

            ' For example, "A" & Chr(12) & "B" & Chr(12) splits into "A", "B" and "". The empty
            ' trailing segment, like any produced by adjacent form feeds, fails the length test
            ' below and makes no page.
            allpages = filestring.Split(Chr(12))

            rt_printedon = New RenderText("Printed on: " & Now)
            rttbl = New RenderTable
            rthead = New RenderText
            rt_printedon.Style.TextAlignHorz = AlignHorzEnum.Right
            ' The expression is only copied into the footer table cell. rthead itself is never
            ' placed in the document.
            rthead.Text = "[iif(PageNo=1, ""Page "" & PageNo & "" of "" & PageCount, ""Page "" & PageNo & "" of "" & PageCount)]"

            With rttbl
                ' Only Major.Minor.Build are shown, for example 1.2.3, and the revision number is
                ' dropped.
                .Cells(0, 0).Text() = "Ruminant Nutrition System for R v. " & String.Format("{0}.{1}.{2}", My.Application.Info.Version.Major, _
                                                                                My.Application.Info.Version.Minor, _
                                                                                My.Application.Info.Version.Build)
                .Cols(0).Width = "75%"
                .Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
                .Cols(1).Width = "25%"
                .Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
                .Cells(0, 1).Text = rthead.Text
            End With

            With C1PrintDocument1
                .Clear()
                ' The pages are produced by the StartDoc, RenderBlockText and EndDoc sequence
                ' rather than as body children, so the document is flagged as allowed to be
                ' non-reflowable.
                .AllowNonReflowableDocs = True
                'in this way we do reflow the document
                .StartDoc()

                With .Style
                    ' If neither font is found, the style keeps its default font name and only the
                    ' size changes.
                    If CheckFont("Consolas") Then
                        .FontName = "Consolas"
                    ElseIf CheckFont("Courier New") Then
                        .FontName = "Courier New"
                    End If
                    .FontSize = 8
                End With
                Dim pagecount As Integer = 0

                'Process each page
                For Each mytext In allpages
                    pagecomponent = mytext

                    If pagecomponent.Length > 0 Then
                        rtc.Text = pagecomponent
                        ' The same header and footer objects are assigned on every iteration, so
                        ' all pages share them.
                        .PageLayout.PageHeader = rt_printedon
                        .PageLayout.PageFooter = rttbl
                        ' pagecount counts only non-empty segments. A new page is started before
                        ' each non-empty segment except the first, so none follows the last.
                        If pagecount > 0 Then
                            .NewPage()
                        End If
                        .RenderBlockText(rtc.Text)
                        pagecount = pagecount + 1
                    End If
                Next

                .PageLayout.PageHeader.Style.TextColor = Color.Black
                .PageLayout.PageHeader.Style.FontBold = True
                .PageLayout.PageFooter.Style.TextColor = Color.Red
                .PageLayout.PageFooter.Style.FontBold = True
                .EndDoc()
            End With

            ' When the file is missing, the preview keeps whatever document it showed before.
            C1PrintPreviewControl1.Document = C1PrintDocument1
        End If
    End Sub

    ''' <summary>
    ''' Matching is a case-insensitive substring test, so any installed family whose name contains
    ''' the text counts. Any exception while enumerating families gives False.
    ''' </summary>
    Public Function CheckFont(ByVal myfont As String) As Boolean
        Try
            For Each family As FontFamily In FontFamily.Families
                If family.Name.ToLower.Contains(myfont.ToLower) Then Return True
            Next
        Catch ex As Exception
        End Try
        Return False
    End Function

    Private Sub Thumbnail_click(sender As Object, e As EventArgs) Handles Thumbnail.Click
        ' Shows or hides the preview's navigation panel on each click.
        C1PrintPreviewControl1.NavigationPanelVisible = Not C1PrintPreviewControl1.NavigationPanelVisible
    End Sub
End Class
