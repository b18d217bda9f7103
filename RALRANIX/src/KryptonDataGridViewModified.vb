Imports ComponentFactory.Krypton.Toolkit

Public Class KryptonDataGridViewModified
    Inherits KryptonDataGridView

    Private _enterKeyOverride As Boolean
    Private _ignoreKeyUp As Boolean

    Public Property EnterKeyOverride() As Boolean
        Get
            Return _enterKeyOverride
        End Get
        Set(ByVal value As Boolean)
            _enterKeyOverride = value
        End Set
    End Property

    Public Sub New()
        _enterKeyOverride = False
        _ignoreKeyUp = False
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' Otherwise the base grid would move down a row on Enter.
        If EnterKeyOverride And e.KeyCode = Keys.Enter Then
            'Don't let the standard behaviour mess with the key press...
            e.Handled = True
        Else
            'Pass on other key presses such as cursors, F1 etc...
            MyBase.OnKeyDown(e)
        End If
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
        'Must ignore the key up event immediately following the performing of a move to the next row/cell...
        If _ignoreKeyUp Then
            _ignoreKeyUp = False
            Exit Sub
        End If

        If EnterKeyOverride And e.KeyCode = Keys.Enter Then
            If Me.CurrentCell IsNot Nothing Then
                ' On the last column the move goes to the next row's FeedName column, which must
                ' exist or the lookup throws. On the last row nothing moves.
                If Me.CurrentCell.ColumnIndex < Me.Columns.Count - 1 Then
                    'Move to the next cell to the right...
                    Me.CurrentCell = Me.Rows(Me.CurrentCell.RowIndex).Cells(Me.CurrentCell.ColumnIndex + 1)
                ElseIf Me.CurrentCell.RowIndex < Me.Rows.Count - 1 Then
                    'Last column of a row which has more rows below: move to the feed name cell of the next row...
                    Me.CurrentCell = Me.Rows(Me.CurrentCell.RowIndex + 1).Cells("FeedName")
                End If
            End If
        Else
            MyBase.OnKeyUp(e)
        End If
    End Sub

    ''' <summary>
    ''' Enter arrives here as Keys.Return and is handled as a right-arrow press. The flag makes
    ''' OnKeyUp skip the matching key-up, so one Enter does not move twice.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal KeyData As Keys) As Boolean
        If EnterKeyOverride And KeyData = Keys.Return Then
            _ignoreKeyUp = True
            Return ProcessRightKey(KeyData)
        Else
            Return MyBase.ProcessDialogKey(KeyData)
        End If
    End Function

End Class
