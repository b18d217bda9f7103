' Handles the feeds form's toolbar and feed tree. Each toolbar button's hover handlers put a
' localized hint into the first item of the MDI window's status strip and clear it when the
' pointer leaves. The click handlers add, delete, duplicate, rename, save, reorder, export, import
' and quick-edit feeds, either directly or through other forms. The tree handlers react to
' selection, right-clicks and drags. Several form fields are shared among them: isMoving stops
' AfterSelect from rebinding while a node is moved, objCurrentFeed is set by AfterSelect and read
' by Save, and dragging and draggedItem are set by ItemDrag and cleared by MouseUp.
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Optimization
Imports System
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms.ToolTip

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region "Toolbar Button Events"

    ''' <summary>
    ''' Controls.Find searches the MDI form's child controls recursively by name. If the strip is
    ''' not there, the array is empty and nothing happens. Otherwise the hint in the strip's first
    ''' item is reset to an empty string.
    ''' </summary>
    Private Sub btnAdd_MouseLeave(sender As Object, e As EventArgs) Handles btnAdd.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Every MouseEnter handler below follows this pattern, differing only in the resource key and
    ''' the English fallback text.
    ''' </summary>
    Private Sub btnQuickEdit_MouseEnter(sender As Object, e As EventArgs) Handles btnQuickEdit.MouseEnter
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            Dim statusStripMDI As StatusStrip = CType(sbc(0), StatusStrip)

            ' ResourceManager.GetString returns Nothing when the key has no entry for the current
            ' culture or any fallback culture, so the literal on the next line is used.
            Dim ttipFeed As String = CommonHelper.languageResourceManager.GetString("TTIP_EDIT_FEED")
            If ttipFeed Is Nothing Then ttipFeed = "Quick edit all feeds"

            statusStripMDI.Items.Item(0).Text = ttipFeed
        End If
    End Sub

    ''' <summary>
    ''' Undoes the matching MouseEnter by emptying the same item, so the hint does not stay after
    ''' the pointer leaves the button.
    ''' </summary>
    Private Sub btnQuickEdit_MouseLeave(sender As Object, e As EventArgs) Handles btnQuickEdit.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub

    Private Sub btnDelete_MouseEnter(sender As Object, e As EventArgs) Handles btnDelete.MouseEnter
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            Dim statusStripMDI As StatusStrip = CType(sbc(0), StatusStrip)

            ' Only the key and the default differ from the handler above. Item(0) is assumed to be
            ' the item that all of these hints share.
            Dim ttipFeed As String = CommonHelper.languageResourceManager.GetString("TTIP_RMV_FEED")
            If ttipFeed Is Nothing Then ttipFeed = "Remove the feed from list"

            statusStripMDI.Items.Item(0).Text = ttipFeed
        End If
    End Sub

    Private Sub btnDelete_MouseLeave(sender As Object, e As EventArgs) Handles btnDelete.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub

    Private Sub btnDuplicate_MouseEnter(sender As Object, e As EventArgs) Handles btnDuplicate.MouseEnter
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            Dim statusStripMDI As StatusStrip = CType(sbc(0), StatusStrip)

            ' If a translation returns an empty string rather than Nothing, the fallback is not
            ' used and the strip shows nothing.
            Dim ttipFeed As String = CommonHelper.languageResourceManager.GetString("TTIP_DUP_FEED")
            If ttipFeed Is Nothing Then ttipFeed = "Duplicate the selected feed item"

            statusStripMDI.Items.Item(0).Text = ttipFeed
        End If
    End Sub

    Private Sub btnDuplicate_MouseLeave(sender As Object, e As EventArgs) Handles btnDuplicate.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub

    Private Sub btnSave_MouseEnter(sender As Object, e As EventArgs) Handles btnSave.MouseEnter
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            Dim statusStripMDI As StatusStrip = CType(sbc(0), StatusStrip)

            ' The hint text describes the save button, but the click handler opens frmExport for
            ' the selected feed.
            Dim ttipFeed As String = CommonHelper.languageResourceManager.GetString("TTIP_SAVE_FEED")
            If ttipFeed Is Nothing Then ttipFeed = "Save the selected feed item into a user database"

            statusStripMDI.Items.Item(0).Text = ttipFeed
        End If
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub


    Private Sub btnRename_MouseEnter(sender As Object, e As EventArgs) Handles btnRename.MouseEnter
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            Dim statusStripMDI As StatusStrip = CType(sbc(0), StatusStrip)

            Dim ttipFeed As String = CommonHelper.languageResourceManager.GetString("TTIP_RNM_FEED")
            If ttipFeed Is Nothing Then ttipFeed = "Rename the selected feed item"

            statusStripMDI.Items.Item(0).Text = ttipFeed
        End If
    End Sub

    Private Sub btnRename_MouseLeave(sender As Object, e As EventArgs) Handles btnRename.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub

    Private Sub btnUp_MouseEnter(sender As Object, e As EventArgs) Handles btnUp.MouseEnter
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            Dim statusStripMDI As StatusStrip = CType(sbc(0), StatusStrip)

            ' The up and down hints describe moving the selected node; the click handlers below do
            ' nothing for mixes and ingredients.
            Dim ttipFeed As String = CommonHelper.languageResourceManager.GetString("TTIP_MOVE_FEED_UP")
            If ttipFeed Is Nothing Then ttipFeed = "Move the selected feed item up"

            statusStripMDI.Items.Item(0).Text = ttipFeed
        End If
    End Sub

    Private Sub btnUp_MouseLeave(sender As Object, e As EventArgs) Handles btnUp.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub

    Private Sub btnDown_MouseEnter(sender As Object, e As EventArgs) Handles btnDown.MouseEnter
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            Dim statusStripMDI As StatusStrip = CType(sbc(0), StatusStrip)

            Dim ttipFeed As String = CommonHelper.languageResourceManager.GetString("TTIP_MOVE_FEED_DOWN")
            If ttipFeed Is Nothing Then ttipFeed = "Move the selected feed item down"

            statusStripMDI.Items.Item(0).Text = ttipFeed
        End If
    End Sub

    Private Sub btnDown_MouseLeave(sender As Object, e As EventArgs) Handles btnDown.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub

    Private Sub btnExport_MouseEnter(sender As Object, e As EventArgs) Handles btnExport.MouseEnter
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            Dim statusStripMDI As StatusStrip = CType(sbc(0), StatusStrip)

            Dim ttipFeed As String = CommonHelper.languageResourceManager.GetString("TTIP_EXPORT_FEED")
            ' Export and import hints share the wording of the file format that the serializer
            ' helpers read and write.
            If ttipFeed Is Nothing Then ttipFeed = "Export feeds into an RALRANIX file"

            statusStripMDI.Items.Item(0).Text = ttipFeed
        End If
    End Sub

    Private Sub btnExport_MouseLeave(sender As Object, e As EventArgs) Handles btnExport.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub

    Private Sub btnImport_MouseEnter(sender As Object, e As EventArgs) Handles btnImport.MouseEnter
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            Dim statusStripMDI As StatusStrip = CType(sbc(0), StatusStrip)

            Dim ttipFeed As String = CommonHelper.languageResourceManager.GetString("TTIP_IMPORT_FEED")
            If ttipFeed Is Nothing Then ttipFeed = "Import feeds from an RALRANIX file"

            statusStripMDI.Items.Item(0).Text = ttipFeed
        End If
    End Sub

    Private Sub btnImport_MouseLeave(sender As Object, e As EventArgs) Handles btnImport.MouseLeave
        Dim sbc() = frmMDI.Controls.Find("statusStripMDI", True)
        If sbc IsNot Nothing AndAlso sbc.Length > 0 Then
            CType(sbc(0), StatusStrip).Items.Item(0).Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Show is modeless, so this handler returns at once and the library form runs alongside this
    ''' one. Each click creates a new instance.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim libFrm As New frmFeedLibrary()
        libFrm.Show()

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        DeleteFeedItem()
    End Sub

    Private Sub btnDuplicate_Click(sender As Object, e As EventArgs) Handles btnDuplicate.Click
        DuplicateFeedItem()
    End Sub

    ''' <summary>
    ''' objCurrentFeed is Nothing after a mix is selected or the tree is empty, because AfterSelect
    ''' clears it in those cases. It holds a feed for both feed and mix-ingredient nodes. A new
    ''' FeedBank wrapper copies the ID, item and name, and frmExport receives it in a modal dialog.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If objCurrentFeed Is Nothing Then

            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_SELECT_FEED_TO_SAVE")
            If msg Is Nothing Then msg = "Please select a Feed to save"

            MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim fb As New FeedBank
        fb.FeedID = objCurrentFeed.FeedID
        fb.FeedLibItem = objCurrentFeed
        fb.FeedName = objCurrentFeed.FeedName

        Dim frmexp As New frmExport(fb)
        frmexp.ShowDialog()

    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        RenameFeedItem()
    End Sub

    ''' <summary>
    ''' Three guards run in this order: no selection, a mix node, then any node below the top level,
    ''' such as a mix ingredient. Only a top-level node passes all three, and its Tag is then cast
    ''' to FeedBank. Any exception raised inside the Try, including a failed cast, is shown with the
    ''' localized message.
    ''' </summary>
    Private Sub RenameFeedItem()
        Dim currentNode As TreeNode
        currentNode = TreeView1.SelectedNode
        Try
            If currentNode Is Nothing Then

                Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_SELECT_FEED_TO_RENAME")
                If msg Is Nothing Then msg = "Please select a feed to rename."

                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If currentNode.Tag.GetType().Name = "FeedMix" Then

                Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_MIX_NO_RENAMe")
                If msg Is Nothing Then msg = "Please use options in Mixes tab to rename a mix."

                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If currentNode.Level <> 0 Then

                Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_MIX_INGREDIENT_NO_RENAME")
                If msg Is Nothing Then msg = "Please use options in Mixes tab to rename a mix ingredient."

                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim fb As FeedBank = CType(currentNode.Tag, FeedBank)
            Dim oldName As String = fb.FeedName

            ' The ID is read before the dialog so that the same ID can drive the reload and the
            ' ration update after it.
            Dim feedID As Int64 = fb.FeedID

            Dim fp As New PopUpFeedName(fb)

            ' Only an OK result refreshes anything. The feed bank is reloaded with this feed's ID,
            ' then UpdateRationNameForFeed is called with the same ID, and then the MDI form
            ' reloads its rations. Cancel leaves everything as it was.
            Dim result As DialogResult = fp.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                LoadUserFeedBank(False, feedID)
                RALRANIXGlobal.UpdateRationNameForFeed(feedID)
                frmMDI.ReLoadRations()
            End If
        Catch ex As Exception

            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_RENAME_SELECTED_FEED")
            If msg Is Nothing Then msg = "Unable to rename the selected item"

            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same guards as RenameFeedItem but returns silently. isMoving is set before the tree
    ''' is changed because Remove, Insert and setting SelectedNode can raise AfterSelect, which
    ''' returns early while the flag is True. That skips SaveFeedInputData and rebinding in the
    ''' middle of the move.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        Dim currentNode As TreeNode
        currentNode = TreeView1.SelectedNode
        Try
            If currentNode Is Nothing Then Exit Sub
            If currentNode.Tag.GetType().Name = "FeedMix" Then Exit Sub
            If currentNode.Level <> 0 Then Exit Sub
            isMoving = True
            Dim fbank As FeedBank = CType(currentNode.Tag, FeedBank)

            'do the GUI bit.
            Dim nodeindex As Integer = TreeView1.Nodes.IndexOf(currentNode)
            ' The first node, index 0, cannot move up, so neither the tree nor the data list
            ' changes.
            If nodeindex > 0 Then
                ' The node is cloned, removed and the clone inserted one place higher. For
                ' example, a node at index 3 is removed and its clone goes in at index 2. The
                ' clone is then selected because the old node is no longer in the tree.
                Dim newNode As TreeNode = CType(currentNode.Clone, TreeNode)
                TreeView1.Nodes.Remove(currentNode)
                TreeView1.Nodes.Insert(nodeindex - 1, newNode)
                TreeView1.SelectedNode = newNode

                'now do the data bit.
                'currentNode represents the currently selected node in the tree.
                'The 'Tag' of the node is the feedbank. The data collection to which the feedbank
                'belongs to is the RalranixGlobal.Feeds collection.

                Dim ralranixData As New RALRANIXGlobal
                ' IndexOf locates the item in the Feeds list with the item's equality, so the tree
                ' index and the list index are looked up separately. If the item is first in the
                ' list or not found (-1), the list is left alone even though the tree node has
                ' moved.
                Dim feedindex As Integer = ralranixData.Feeds.IndexOf(fbank.FeedLibItem)
                If feedindex > 0 Then
                    ralranixData.Feeds.RemoveAt(feedindex)
                    ralranixData.Feeds.Insert(feedindex - 1, fbank.FeedLibItem)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every exit, including the early Exit Sub guards and exceptions, so
            ' AfterSelect is never left suppressed.
            isMoving = False
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors btnUp_Click, moving one place down. The same guards apply, and isMoving is again
    ''' raised around the tree edits and cleared in Finally.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        Dim currentNode As TreeNode
        currentNode = TreeView1.SelectedNode
        Try
            If currentNode Is Nothing Then Exit Sub
            If currentNode.Tag.GetType().Name = "FeedMix" Then Exit Sub
            If currentNode.Level <> 0 Then Exit Sub
            isMoving = True
            Dim fbank As FeedBank = CType(currentNode.Tag, FeedBank)

            'do the GUI bit.
            Dim nodeindex As Integer = TreeView1.Nodes.IndexOf(currentNode)
            Dim ralranixData As New RALRANIXGlobal
            ' The bound comes from Feeds.Count, not Nodes.Count: the mixes follow the feeds in the
            ' tree, so the last feed stays above them. With 5 feeds, only nodes at indices 0 to 3
            ' can move down.
            If nodeindex >= 0 And nodeindex < ralranixData.Feeds.Count - 1 Then
                ' With 5 feeds, a node at index 2 is removed and its clone is inserted at index 3.
                ' A node at index 4 fails the bound above and stays where it is.
                Dim newNode As TreeNode = CType(currentNode.Clone, TreeNode)
                TreeView1.Nodes.Remove(currentNode)
                TreeView1.Nodes.Insert(nodeindex + 1, newNode)
                TreeView1.SelectedNode = newNode

                'now do the data bit.
                'currentNode represents the currently selected node in the tree.
                'The 'Tag' of the node is the feedbank. The data collection to which the feedbank
                'belongs to is the RalranixGlobal.Feeds collection.


                Dim feedindex As Integer = ralranixData.Feeds.IndexOf(fbank.FeedLibItem)
                ' The data list is checked on its own because the item's index there may differ
                ' from the node's index in the tree. An item at the last list index, or one not
                ' found, is not moved.
                If feedindex >= 0 And feedindex < ralranixData.Feeds.Count - 1 Then
                    ralranixData.Feeds.RemoveAt(feedindex)
                    ralranixData.Feeds.Insert(feedindex + 1, fbank.FeedLibItem)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            isMoving = False
        End Try
    End Sub

    ''' <summary>
    ''' Stops with a warning when the feed list is empty. Otherwise it asks for a destination,
    ''' serializes the whole Feeds list, and reports the file the serializer wrote. Any exception,
    ''' including one from the serializer, is shown together with the localized export error.
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Try
            Dim ralranixData As New RALRANIXGlobal

            If ralranixData.Feeds.Count = 0 Then

                Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_EXPORT_FEED_LIST_EMPTY")
                If msg Is Nothing Then msg = "No feeds to export. Feed list empty"

                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim fPath As String

            ' SelectedPath gives a folder rather than a file. The serializer receives that folder
            ' and returns the file name it used, which is shown in the success message.
            If dlgExportFeeds.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                fPath = dlgExportFeeds.SelectedPath
            Else
                Exit Sub
            End If

            Dim ralranixFeedstor As New RALRANIXFeeds
            'copy collection of user selected feeds.
            ralranixFeedstor.Feeds = ralranixData.Feeds
            ' Every feed in the list is exported, in its current order, so any moves made with the
            ' up and down buttons are kept in the file.
            Dim fileName As String = SerializeRALRANIXFeedsData(ralranixFeedstor, fPath)

            Dim msg1 As String = CommonHelper.languageResourceManager.GetString("INFO_EXPORT_SUCCESS")
            If msg1 Is Nothing Then msg1 = "Successfully exported feeds to"

            ' Trim removes surrounding spaces from the translated text, so exactly one space
            ' separates it from the file name.
            MessageBox.Show(Trim(msg1) & " " & fileName, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception

            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_EXPORT_FEEDS")
            If msg Is Nothing Then msg = "Unable to export Feeds list"

            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling the file dialog does nothing. This handler has no Try, so an exception from
    ''' deserializing or adding feeds is not caught here.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim importedFeeds As New RALRANIXFeeds
        If ofdFeeds.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            importedFeeds = DeSerializeRALRANIXFeedsData(ofdFeeds.FileName)

            ' A file that deserializes to an empty Feeds list is reported and nothing is reloaded.
            If importedFeeds.Feeds.Count = 0 Then

                Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_FEED_INFO_NOT_FOUND")
                If msg Is Nothing Then msg = "No Feed Information found in the RALRANIX Feeds File"

                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim bDupFound As Boolean = False
            ' Each feed is offered to AddFeedLibraryItem, and a False return is counted as a
            ' duplicate. The loop still continues, so for example a file with 3 feeds, 1 of them
            ' already present, adds 2 and then shows the duplicate warning.
            For Each Feed As FeedLibItemCal In importedFeeds.Feeds
                If Not RALRANIXGlobal.AddFeedLibraryItem(Feed) Then
                    bDupFound = True
                End If
            Next

            If bDupFound Then

                Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_DUPLICATE_FEEDS_IMPORT")
                If msg Is Nothing Then msg = "We detected a few duplicate feeds and they were not imported"

                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else

                Dim msg As String = CommonHelper.languageResourceManager.GetString("INFO_FEED_IMPORT_SUCCESS")
                If msg Is Nothing Then msg = "Successfully Imported the Feeds"

                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The reload runs after either message, so feeds that were added appear in the tree
            ' even when duplicates were skipped.
            LoadUserFeedBank(True, -1) 'reload all user feeds.
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so this form waits until the quick-edit window is closed.
    ''' </summary>
    Private Sub btnQuickEdit_Click(sender As Object, e As EventArgs) Handles btnQuickEdit.Click
        Dim frmQuickEdit As New frmQuickEdit()
        frmQuickEdit.ShowDialog()
    End Sub

#End Region

#Region "TreeView Events"

    ''' <summary>
    ''' Accepts only data offered in the TreeNode format, and marks it as a copy. Anything else is
    ''' refused with None.
    ''' </summary>
    Private Sub TreeView1_DragEnter(sender As Object, e As DragEventArgs) Handles TreeView1.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
            e.Effect = DragDropEffects.Copy

        Else
            e.Effect = DragDropEffects.None

        End If
    End Sub

    ''' <summary>
    ''' Only top-level nodes can start a drag. draggedItem holds the FeedMix itself for a mix node,
    ''' or the FeedLibItem wrapped by a FeedBank node. For any other Tag type it stays the plain
    ''' Object created just before. The dragging flag raised here is cleared in TreeView1_MouseUp.
    ''' </summary>
    Private Sub TreeView1_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles TreeView1.ItemDrag
        Dim currentNode As TreeNode = CType(e.Item, TreeNode)
        Try
            If currentNode Is Nothing Then Exit Sub
            If currentNode.Level <> 0 Then Exit Sub

            dragging = True
            draggedItem = New Object

            If currentNode.Tag.GetType().Name = "FeedMix" Then
                draggedItem = CType(currentNode.Tag, FeedMix)
            End If
            If currentNode.Tag.GetType().Name = "FeedBank" Then
                draggedItem = CType(currentNode.Tag, FeedBank).FeedLibItem
            End If

            ' Selecting the dragged node raises AfterSelect, so the previous feed's input is saved
            ' and the dragged feed is bound before the drag goes on.
            TreeView1.SelectedNode = currentNode
            ' Under Mono the tree keeps the mouse, so the release over the ration never reaches it.
            TreeView1.Capture = False

            Dim dragButton As MouseButtons = e.Button
        Catch ex As Exception

            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then msg = "An exception has occured."

            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Ends a drag started in ItemDrag by clearing the flag and restoring the default cursor,
    ''' whatever the drop outcome.
    ''' </summary>
    Private Sub TreeView1_MouseUp(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseUp
        dragging = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles right-clicks only; any other button leaves the context menu as it is. The Bounds
    ''' test requires the click to fall on the node's label, not just anywhere on its row.
    ''' </summary>
    Private Sub TreeView1_MouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim tvn As TreeNode = TreeView1.GetNodeAt(e.Location)
                If tvn Is Nothing Or tvn.Bounds.Contains(e.Location) = False Then Exit Sub

                ' Mix nodes and ingredient nodes clear the form's context menu, so right-clicking
                ' them shows no menu.
                If tvn.Tag.GetType().Name = "FeedMix" Then
                    Me.ContextMenuStrip = Nothing
                    Exit Sub
                ElseIf tvn.Level <> 0 Then
                    Me.ContextMenuStrip = Nothing
                    Exit Sub
                Else
                    ' The menu is assigned to the form, not to the tree, and only for top-level
                    ' feed nodes. Its items act on the selected node, so the clicked one is
                    ' selected first.
                    TreeView1.SelectedNode = tvn
                    Me.ContextMenuStrip = cmsFeedsCollection
                End If
            End If
        Catch ex As Exception

            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then msg = "An exception has occured"

            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' currentNode is updated before the isMoving test, so the field follows the newest node even
    ''' during a move. Before switching, SaveFeedInputData writes back the edits of the feed being
    ''' left, which objCurrentFeed still refers to at this point. The Tag's type name then chooses
    ''' how the tabs are filled. A Tag of any other type changes nothing after the save.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            currentNode = e.Node
            If isMoving Then Exit Sub
            If Not objCurrentFeed Is Nothing Then SaveFeedInputData()

            'see if we are not in the middle of a reordering operation.
            If Not isMoving Then
                ' An empty tree leaves nothing to bind, so both the feed tabs and the mix tab are
                ' cleared and disabled.
                If TreeView1.Nodes.Count = 0 Then
                    objCurrentFeed = Nothing
                    FeedNavFields_Clear()
                    FeedNavTabs_Disable()
                    MixTabFields_Clear()
                    MixTab_Disable()

                    Exit Sub
                End If

                Select Case currentNode.Tag.GetType().Name
                    ' A mix has no single feed to edit. The feed tabs are cleared and disabled,
                    ' the mix tab is enabled, and ListBox1 is pointed at the same mix object so
                    ' both views agree.
                    Case "FeedMix"
                        objCurrentFeed = Nothing
                        FeedNavFields_Clear()
                        FeedNavTabs_Disable()
                        MixTab_Enable(True)
                        ListBox1.SelectedItem = currentNode.Tag

                    Case "FeedIngredient"
                        Dim ingredient As FeedIngredient = CType(currentNode.Tag, FeedIngredient)

                        ' DoEvents lets the wait cursor appear before the slower work of filling
                        ' and binding the fields.
                        Cursor = Cursors.WaitCursor : Application.DoEvents()

                        FillFeedProperties(ingredient)
                        ' The ingredient is assigned without a cast and then handled as a
                        ' FeedLibItemCal, so saving and export treat it like any other feed.
                        Dim [lib] As FeedLibItemCal = ingredient
                        objCurrentFeed = [lib]
                        ' Fractions are calculated before SetDataBindings so the bound fields show
                        ' the computed values, and the format is applied only after binding.
                        [lib].Calculate_RALRANIX_Fractions()

                        SetDataBindings([lib])
                        FeedNavTabs_Enable()
                        MixTab_Enable(False)

                        FeedNavFields_ApplyFormat()

                        Dim sel As String = CommonHelper.languageResourceManager.GetString("STR_SELECTED_MIX_INGREDIENT")
                        If sel Is Nothing Then sel = "Selected Mix Ingredient:"
                        UpdateStatusMessage(Trim(sel) & " " & [lib].FeedName, frmMDI)
                        ' The title notes the mix so that an ingredient can be told apart from a
                        ' top-level feed of the same name.
                        Text = "Feeds - " & [lib].FeedName & " (of a mix)"

                        Cursor = Cursors.Default : Application.DoEvents()

                    Case "FeedBank"
                        Dim fbank As FeedBank = CType(currentNode.Tag, FeedBank)
                        Dim feedID As Int64 = fbank.FeedID

                        Cursor = Cursors.WaitCursor : Application.DoEvents()

                        ' For a top-level feed the wrapped FeedLibItem is used, not the FeedBank,
                        ' so objCurrentFeed always holds a FeedLibItemCal.
                        FillFeedProperties(fbank.FeedLibItem)

                        Dim [lib] As FeedLibItemCal = fbank.FeedLibItem

                        objCurrentFeed = [lib]
                        [lib].Calculate_RALRANIX_Fractions()
                        SetDataBindings([lib])
                        FeedNavTabs_Enable()
                        MixTab_Enable(False)

                        FeedNavFields_ApplyFormat()

                        Dim sel As String = CommonHelper.languageResourceManager.GetString("STR_SELECTED_FEED")
                        If sel Is Nothing Then sel = "Selected Feed:"

                        UpdateStatusMessage(Trim(sel) & " " & [lib].FeedName, frmMDI)
                        Me.Text = "Feeds - " & [lib].FeedName

                        Cursor = Cursors.Default : Application.DoEvents()
                End Select
            End If
        Catch ex As Exception
            ' Restores the cursor first, because an exception in either feed branch skips the line
            ' that would reset it.
            Cursor = Cursors.Default : Application.DoEvents()

            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then msg = "An exception has occured"

            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
