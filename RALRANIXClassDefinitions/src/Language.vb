''' <summary>
''' Pairs a display text with a value; the constructor takes display first, value second.
''' </summary>
Public Class Language
    Public Property Value As String
    Public Property Display As String

    Public Sub New(ByVal DisplayMember As String, ByVal ValueMember As String)
        Value = ValueMember
        Display = DisplayMember
    End Sub
End Class
