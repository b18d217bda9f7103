' Stand-in for ComponentOne's C1.Win.C1SuperTooltip: a Windows Forms ToolTip that shows the HTML
' markup it is given as plain text (tags dropped, line breaks kept, entities decoded). The images
' and drawing settings are kept but not drawn.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace C1.Win.C1SuperTooltip

    Public Enum BackgroundGradient
        None
    End Enum

    Public Enum BackgroundImageLayout
        None
    End Enum

    ''' <summary>A named image the markup can show.</summary>
    Public Class ImageEntry
        Public ReadOnly Property Name As String
        Public ReadOnly Property Image As Image

        Public Sub New(name As String, image As Image)
            Me.Name = name
            Me.Image = image
        End Sub
    End Class

    Public Class C1SuperTooltip
        Inherits ToolTip

        Public ReadOnly Property Images As New List(Of ImageEntry)
        Public Property BackgroundGradient As BackgroundGradient
        Public Property BackgroundImageLayout As BackgroundImageLayout
        Public Property Font As Font
        Public Property RightToLeft As RightToLeft
        Public Property RoundedCorners As Boolean

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Shadows Sub SetToolTip(control As Control, text As String)
            MyBase.SetToolTip(control, PlainText(text))
        End Sub

        Private Shared Function PlainText(markup As String) As String
            If markup Is Nothing Then Return Nothing
            Dim text As String = Regex.Replace(markup, "\s+", " ")
            text = Regex.Replace(text, "<br\s*/?>|</(p|div|tr|li|h\d)>", vbLf, RegexOptions.IgnoreCase)
            text = WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]*>", ""))
            Dim lines As New List(Of String)
            For Each line As String In text.Split(ChrW(10))
                If line.Trim() <> "" Then lines.Add(line.Trim())
            Next
            Return String.Join(Environment.NewLine, lines)
        End Function
    End Class

End Namespace
