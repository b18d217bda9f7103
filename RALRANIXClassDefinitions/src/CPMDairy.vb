''' <summary>
''' Exposes the fixed file extension "ssn" through a read-only property.
''' </summary>
Public Class CPMDairy

    Private _FileNameExt As String = "ssn"

    Public ReadOnly Property FileNameExt() As String
        Get
            Return _FileNameExt
        End Get
    End Property

End Class
