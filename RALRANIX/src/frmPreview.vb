' Shows a file in a print-preview window. Text files are laid out into the print document with a
' small monospaced font and a page-number footer, while .c1dx and .c1d files are loaded into it
' directly; either way the preview control then displays that document. Both properties must be
' set before the form loads, because the load handler reads the file name and the text layout
' reads the landscape flag. The Print PDF button exports whatever document is loaded and opens the
' result, and errors throughout are reported in message boxes rather than thrown.
Imports System.IO
Imports C1.C1Preview
Public Class frmPreview

    Friend _strFileName As String = String.Empty
    Friend _boolLandscape As Boolean = False

    Public Property strFileName() As String
        Get
            Return _strFileName
        End Get
        Set(ByVal Value As String)
            _strFileName = Value
            ' The title uses only the lower-cased file name, so "C:\Data\Report.TXT" shows as
            ' "File Preview - report.txt".
            Me.Text = "File Preview - " & Path.GetFileName(Value.ToLower())
        End Set
    End Property

    Public Property boolLandscape() As Boolean
        Get
            Return _boolLandscape
        End Get
        Set(ByVal Value As Boolean)
            _boolLandscape = Value
        End Set
    End Property

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            C1PrintDocument1.Clear()
            ' Extensions are compared case-insensitively, and any other extension leaves the
            ' document cleared and unassigned to the preview.
            If Path.GetExtension(_strFileName).ToLower() = ".txt" Then
                Me.Cursor = Cursors.WaitCursor
                ProcessASCDoc()
            ElseIf Path.GetExtension(_strFileName).ToLower() = ".c1dx" Then
                Me.Cursor = Cursors.WaitCursor
                C1PrintDocument1.Load(_strFileName, C1DocumentFormatEnum.C1dx)
                C1PrintPreviewControl1.Document = C1PrintDocument1
            ElseIf Path.GetExtension(_strFileName).ToLower() = ".c1d" Then
                Me.Cursor = Cursors.WaitCursor
                C1PrintDocument1.Load(_strFileName, C1DocumentFormatEnum.C1d)
                C1PrintPreviewControl1.Document = C1PrintDocument1
            End If
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message, "File Preview", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            ' Restores the cursor whether loading succeeded or failed.
            Me.Cursor = Cursors.Default
        End Try
        ' Runs after the Try block, so the form is centred even when loading failed.
        Me.CenterToParent()
    End Sub

    Private Sub PrintPDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPDF.Click
        ' The PDF is written beside the source file with the same base name, e.g. "C:\out\rep.txt"
        ' gives "C:\out\rep.PDF".
        Dim strPath As String = Path.GetDirectoryName(_strFileName) & Path.DirectorySeparatorChar & Path.GetFileNameWithoutExtension(_strFileName) & ".PDF"
        Me.Cursor = Cursors.WaitCursor
        Try
            C1PrintDocument1.Export(strPath, True)
            ' Opens the PDF with the program the system's opener (xdg-open) associates with it.
            System.Diagnostics.Process.Start("xdg-open", """" & strPath & """")
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message, "File Preview", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
        ' Outside the Try block, so the cursor is reset after both success and a reported error.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ProcessASCDoc()

        Try
            ' A missing file produces no message and leaves the preview empty.
            If System.IO.File.Exists(_strFileName) Then
                Dim contents As String = My.Computer.FileSystem.ReadAllText(_strFileName)

                Dim r As New RenderText()
                r.Text = contents
                With C1PrintDocument1
                    .Clear()

                    ' set text style
                    With C1PrintDocument1.Style
                        ' Prefers Consolas, then Courier New; if neither is installed, the style
                        ' keeps its existing font.
                        If CheckFont("Consolas") = True Then
                            .FontName = "Consolas"
                        ElseIf CheckFont("Courier New") = True Then
                            .FontName = "Courier New"
                        End If
                        .FontSize = 8
                    End With

                    ' The page setting is only ever switched on here, never back to portrait.
                    If _boolLandscape = True Then
                        C1PrintDocument1.PageLayout.PageSettings.Landscape = True
                    End If

                    ' The bracketed text is an expression the print document evaluates for each
                    ' page, so page 2 of 5 shows "Page 2 of 5".
                    Dim rtPageFooter As New RenderText("[iif(PageNo=1, ""Page "" & PageNo & "" of "" & PageCount, ""Page "" & PageNo & "" of "" & PageCount)]")

                    With rtPageFooter
                        ' The leading newline leaves a blank line between the body text and the
                        ' footer.
                        .Text = Environment.NewLine + .Text
                        .Style.TextAlignHorz = AlignHorzEnum.Right
                        .Style.FontBold = True
                    End With

                    .PageLayout.PageFooter = rtPageFooter
                    .Body.Children.Add(r)
                    ' Generate paginates the document, so it must come after the style, page
                    ' layout, footer and body are set, or they would not appear in the pages
                    ' shown.
                    .Generate()
                    C1PrintPreviewControl1.Document = C1PrintDocument1
                End With

            End If

        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message, "File Preview", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

    ''' <summary>
    ''' Matches case-insensitively on a substring of each installed family name. It returns False
    ''' when nothing matches or when enumerating the families fails.
    ''' </summary>
    Public Function CheckFont(ByVal myfont As String) As Boolean
        Try
            For Each ff As FontFamily In FontFamily.Families
                If (ff.Name.ToLower.Contains(myfont.ToLower())) Then
                    Return True
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message, "File Preview", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
        Return False
    End Function

    Private Sub NavigationPane_Clicked(sender As Object, e As EventArgs) Handles NavigationPane.Click
        ' Each click flips the navigation panel between shown and hidden.
        C1PrintPreviewControl1.NavigationPanelVisible = Not C1PrintPreviewControl1.NavigationPanelVisible
    End Sub

End Class
