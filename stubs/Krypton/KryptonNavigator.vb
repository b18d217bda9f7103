' Stand-in for ComponentFactory's Krypton navigator, which cannot be had here: a TabControl whose
' pages are TabPages, with only the members this program uses. The bar and button settings are kept
' but the tabs are drawn by Windows Forms.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace ComponentFactory.Krypton.Navigator

    Public Enum BarItemSizing
        SameWidthAndHeight
    End Enum

    Public Enum ButtonDisplay
        Hide
    End Enum

    Public Class NavigatorBar
        Public Property ItemSizing As BarItemSizing
    End Class

    Public Class NavigatorButtons
        Public Property CloseButtonDisplay As ButtonDisplay
    End Class

    Public Class KryptonNavigator
        Inherits TabControl
        Implements ISupportInitialize

        Public ReadOnly Property Bar As New NavigatorBar
        Public ReadOnly Property Button As New NavigatorButtons
        Public Property AllowPageReorder As Boolean

        Public ReadOnly Property Pages As TabPageCollection
            Get
                Return TabPages
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class KryptonPage
        Inherits TabPage
        Implements ISupportInitialize

        Public Property AutoHiddenSlideSize As Size
        Public Property Flags As Integer
        Public Property LastVisibleSet As Boolean
        Public Property UniqueName As String
        Public Property ToolTipTitle As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
