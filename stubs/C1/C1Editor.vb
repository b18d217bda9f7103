' Stand-in for ComponentOne's C1.Win.C1Editor: a RichTextBox whose text is kept in the XHTML
' Document it is given (as one <pre> block in the body), with a toolbar for cut, copy and paste.
' The selection's font family and size are applied to the box, not written into the document.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml

Namespace C1.Win.C1Editor

    Public Class C1Editor
        Inherits RichTextBox
        Implements ISupportInitialize

        Private _document As XmlDocument

        Public ReadOnly Property Selection As EditorSelection
        Public Property XmlExtensions As Object

        Public Sub New()
            Selection = New EditorSelection(Me)
        End Sub

        Public Property Document As XmlDocument
            Get
                Return _document
            End Get
            Set(value As XmlDocument)
                _document = value
                WriteDocument()
            End Set
        End Property

        Public Sub PasteAsText()
            Paste(DataFormats.GetFormat(DataFormats.UnicodeText))
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            WriteDocument()
        End Sub

        Private Sub WriteDocument()
            If _document Is Nothing Then Return
            _document.LoadXml("<html xmlns=""http://www.w3.org/1999/xhtml""><head><title /></head><body><pre /></body></html>")
            _document.GetElementsByTagName("pre")(0).InnerText = Text
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class EditorSelection
        Private ReadOnly _editor As C1Editor

        Friend Sub New(editor As C1Editor)
            _editor = editor
        End Sub

        ''' <summary>Applies the CSS font-family or font-size (in points) to the selected text.</summary>
        Public Sub ApplyStyle(name As String, value As String)
            Dim font As Font = If(_editor.SelectionFont, _editor.Font)
            Select Case name
                Case "font-family"
                    _editor.SelectionFont = New Font(value, font.Size, font.Style)
                Case "font-size"
                    _editor.SelectionFont = New Font(font.FontFamily, Single.Parse(value, Globalization.CultureInfo.InvariantCulture), font.Style)
            End Select
        End Sub
    End Class

End Namespace

Namespace C1.Win.C1Editor.ToolStrips

    Public Class C1EditorToolStripMain
        Inherits ToolStrip

        Public Property Editor As C1.Win.C1Editor.C1Editor

        Public Sub New()
            MyBase.New()
            Items.Add("Cut", Nothing, Sub() Editor?.Cut())
            Items.Add("Copy", Nothing, Sub() Editor?.Copy())
            Items.Add("Paste", Nothing, Sub() Editor?.PasteAsText())
        End Sub
    End Class

End Namespace
