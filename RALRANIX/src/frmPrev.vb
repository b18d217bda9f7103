' Shows a text file in an editor preview window and saves the editor's content as a copy. The
' shared txtFile path must be set before the form loads. On load, the file's text is pasted into
' the editor through the clipboard and set in a monospaced font. The form is then shown, and the
' editor's XmlDocument is saved beside the source file. Resizing keeps a 700-pixel minimum size.
Imports System.IO
Imports System.Xml

Public Class frmPrev
    Private xmlFilename As String
    Public Shared _txtFile As String
    Public Shared Property txtFile() As String
        Get
            Return _txtFile
        End Get
        Set(value As String)
            _txtFile = value
        End Set
    End Property

    Private Sub frmPrev_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not File.Exists(_txtFile) Then
            MessageBox.Show("File '" & _txtFile & "' not found.", "RALRANIX for R", MessageBoxButtons.OK)
            ' Close is queued rather than called, so it runs after Load returns.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        Dim contents As String
        Dim xmldoc As New XmlDocument
        ' The document is attached before pasting, so the pasted text ends up in xmldoc, which is
        ' saved later.
        Me.C1Editor1.Document = xmldoc

        contents = My.Computer.FileSystem.ReadAllText(_txtFile)
        ' The editor gets the text through the clipboard, so this replaces whatever the user had
        ' copied. An empty file is not pasted, since SetText rejects empty text.
        If contents.Length > 0 Then
            Clipboard.SetText(contents)

            C1Editor1.PasteAsText()
        End If
        C1Editor1.SelectAll()
        C1Editor1.Selection.ApplyStyle("font-family", "Lucida Console")
        C1Editor1.Selection.ApplyStyle("font-size", "10")

        contents = Nothing

        Me.Show()
        Application.DoEvents()

        ' For example, C:\data\out.txt becomes C:\data\out.html.
        xmlFilename = Path.GetDirectoryName(_txtFile) & "\" & Path.GetFileNameWithoutExtension(_txtFile) & ".html"
        xmldoc.Save(xmlFilename)
    End Sub

    Private Sub frmPrev_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        With Me
            If .Width < 700 Then
                .Width = 700
            End If
            If .Height < 700 Then
                .Height = 700
            End If
            .C1Sizer1.Width = .Width - 13
            .C1Sizer1.Height = .Height - 63
        End With
    End Sub

    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        Me.Dispose()
    End Sub

End Class
