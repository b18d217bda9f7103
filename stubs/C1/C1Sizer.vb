' Stand-in for ComponentOne's C1.Win.C1Sizer.C1Sizer: a panel. Its grid definition and gradient
' are kept, but the children stay where the designer put them.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace C1.Win.C1Sizer

    Public Class Gradient
        Public Property Blend As Blend
    End Class

    Public Class C1Sizer
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Gradient As New Gradient
        Public Property GridDefinition As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
