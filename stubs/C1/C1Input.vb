' Stand-in for ComponentOne's C1.Win.C1Input controls: each derives from its Windows Forms twin
' and adds only the members this program uses.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace C1.Win.C1Input

    Public Enum VisualStyle
        Custom
        System
        Office2010Blue
        Office2016Colorful
        Office2019Colorful
    End Enum

    Public Class C1Button
        Inherits Button
        Implements ISupportInitialize

        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
