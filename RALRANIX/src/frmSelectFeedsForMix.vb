' Shows a dialog that lists every feed from a new RALRANIXGlobal's Feeds collection in a checklist
' and hands the chosen ones back through the shared CommonHelper.lstFeedIngredients list. Loading
' wraps each feed in a FeedBank item. C1Button3 rebuilds the shared list from the selected items
' and closes. C1Button4 empties it and closes. Other buttons select or unselect all items.
Imports C1.Win.TreeView
Imports RALRANIX.Foundation.Classes
Imports RALRANIX.ClassDefinitions

Public Class frmSelectFeedsForMix
    Private Sub frmSelectFeedsForMix_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        loadFeedList()
        CenterToParent()
    End Sub
    Private Sub loadFeedList()
        Try
            ' Clearing first means a repeated load does not duplicate entries.
            Me.C1CheckList1.Items.Clear()

            Dim ralranixG As RALRANIX.ClassDefinitions.RALRANIXGlobal = New RALRANIX.ClassDefinitions.RALRANIXGlobal()
            For Each fed As FeedLibItemCal In ralranixG.Feeds
                ' FeedBank keeps the original FeedLibItemCal, so the confirm handler can recover
                ' it from the selected item's Value.
                Dim item As RALRANIX.ClassDefinitions.FeedBank = New RALRANIX.ClassDefinitions.FeedBank()
                item.FeedID = fed.FeedID
                item.FeedName = fed.FeedName
                item.FeedLibItem = fed
                Me.C1CheckList1.Items.Add(item)
            Next
        Catch ex As Exception
            ' If the resource lookup returns Nothing, the two-argument If falls back to the
            ' English text.
            MessageBox.Show(If(RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION"), "An exception has occured.") & Environment.NewLine + ex.Message, RALRANIX.ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub C1Button11_Click(sender As System.Object, e As System.EventArgs) Handles C1Button3.Click
        ' Clearing first makes the shared list hold only this confirmation's selection, not
        ' leftovers from an earlier dialog.
        RALRANIX.ClassDefinitions.CommonHelper.lstFeedIngredients.Clear()
        For i As Integer = 0 To C1CheckList1.SelectedItems.Count - 1

            ' The cast to FeedBank holds because loadFeedList adds only FeedBank items.
            RALRANIX.ClassDefinitions.CommonHelper.lstFeedIngredients.Add(New FeedIngredient((CType(C1CheckList1.SelectedItems(i).Value, RALRANIX.ClassDefinitions.FeedBank)).FeedLibItem))
        Next
        Me.Close()
    End Sub

    Private Sub C1Button3_Click(sender As System.Object, e As System.EventArgs) Handles C1Button4.Click
        ' Cancelling leaves the shared list empty, so a caller reading it afterwards finds no
        ' feeds.
        RALRANIX.ClassDefinitions.CommonHelper.lstFeedIngredients.Clear()
        Me.Close()
    End Sub

    Private Sub C1Button1_Click(sender As System.Object, e As System.EventArgs) Handles C1Button1.Click

        Try
            C1CheckList1.SelectAll()
        Catch ex As Exception
            MessageBox.Show(If(RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION"), "An exception has occured.") & Environment.NewLine + ex.Message, RALRANIX.ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub C1Button12_Click(sender As System.Object, e As System.EventArgs) Handles C1Button2.Click
        Try
            C1CheckList1.UnselectAll()
        Catch ex As Exception
            MessageBox.Show(If(RALRANIX.ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION"), "An exception has occured.") & Environment.NewLine + ex.Message, RALRANIX.ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
