' Stand-in for ComponentOne's C1.Win.C1Input controls: each derives from its Windows Forms twin
' and adds only the members this program uses. The visual-style and border settings are kept but
' the drawing stays that of Windows Forms.
Imports System.ComponentModel
Imports System.Drawing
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
        Public Property UseVisualStyleForeColor As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The drop-down colours of a C1ComboBox.</summary>
    Public Class ComboBoxStyle
        Public Property DropDownBackColor As Color
        Public Property DropDownBorderColor As Color
    End Class

    ''' <summary>The items of a C1ComboBox; AddRange takes any list.</summary>
    Public Class ComboBoxItems
        Implements IEnumerable

        Private ReadOnly _items As ComboBox.ObjectCollection

        Friend Sub New(items As ComboBox.ObjectCollection)
            _items = items
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return _items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Function Add(item As Object) As Integer
            Return _items.Add(item)
        End Function

        Public Sub AddRange(items As IEnumerable)
            For Each item As Object In items
                _items.Add(item)
            Next
        End Sub

        Public Sub Clear()
            _items.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class C1ComboBox
        Inherits ComboBox
        Implements ISupportInitialize

        Public Event SelectedItemChanged As EventHandler

        Public Shadows ReadOnly Property Items As ComboBoxItems

        ''' <summary>
        ''' Kept but never read: the up and down keys stop at the first and last item, as in a
        ''' Windows Forms ComboBox, unlike ComponentOne, where this setting lets them wrap around.
        ''' </summary>
        Public Property AllowSpinLoop As Boolean
        Public Property BorderColor As Color
        Public Property ImagePadding As Padding
        Public Property InitialSelectedIndex As Integer
        Public Property TextDetached As Boolean
        Public Property VisualStyleBaseStyle As VisualStyle
        Public ReadOnly Property Style As New ComboBoxStyle

        Public Sub New()
            Items = New ComboBoxItems(MyBase.Items)
        End Sub

        Public Property ItemsDisplayMember As String
            Get
                Return DisplayMember
            End Get
            Set(value As String)
                DisplayMember = value
            End Set
        End Property

        Public Property ItemsValueMember As String
            Get
                Return ValueMember
            End Get
            Set(value As String)
                ValueMember = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedItemChanged(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Property BorderColor As Color
        Public Property TextDetached As Boolean
        Public Property VisualStyleBaseStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>PictureBox already implements ISupportInitialize.</summary>
    Public Class C1PictureBox
        Inherits PictureBox
    End Class

End Namespace
