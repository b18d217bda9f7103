' Stand-in for ComponentOne's C1.Win.TreeView.C1CheckList: a CheckedListBox whose SelectedItems
' are the ticked entries, each giving back through Value the object that was added.
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.TreeView

    Public Class CheckListItem
        Public ReadOnly Property Value As Object

        Friend Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class CheckListStyles
        Private ReadOnly _owner As Control

        Friend Sub New(owner As Control)
            _owner = owner
        End Sub

        Public Property Font As Font
            Get
                Return _owner.Font
            End Get
            Set(value As Font)
                _owner.Font = value
            End Set
        End Property
    End Class

    Public Class C1CheckList
        Inherits CheckedListBox

        ''' <summary>
        ''' BorderColor is only stored in this stub and never drawn, whereas the ComponentOne check
        ''' list paints its border in this colour.
        ''' </summary>
        Public Property BorderColor As Color
        Public ReadOnly Property Styles As CheckListStyles

        Public Sub New()
            CheckOnClick = True
            Styles = New CheckListStyles(Me)
        End Sub

        Public Shadows ReadOnly Property SelectedItems As List(Of CheckListItem)
            Get
                Dim ticked As New List(Of CheckListItem)
                For Each item As Object In CheckedItems
                    ticked.Add(New CheckListItem(item))
                Next
                Return ticked
            End Get
        End Property

        Public Sub SelectAll()
            SetAll(True)
        End Sub

        Public Sub UnselectAll()
            SetAll(False)
        End Sub

        Private Sub SetAll(ticked As Boolean)
            For i As Integer = 0 To Items.Count - 1
                SetItemChecked(i, ticked)
            Next
        End Sub
    End Class

End Namespace
