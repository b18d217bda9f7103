' Manages the tree of the user's feed collection: top-level nodes hold FeedBank wrappers around
' each feed library item, followed by FeedMix nodes whose names end in "*" and, when the checkbox
' is ticked, FeedIngredient children under each mix. LoadUserFeedBank rebuilds the tree from
' RALRANIXGlobal and picks a node, and that selection drives tvFeedsCollection_AfterSelect, which
' saves the previously bound feed in frmFeeds and binds the new one. Toolbar buttons and
' context-menu items route to shared rename, delete, duplicate, move, import, export and
' add-to-ration routines; rename, delete, duplicate and the move buttons act only on top-level
' feed nodes. The isMoving flag suppresses AfterSelect while a node is reordered, and button hover
' handlers write localized hints to the MDI status strip.
Imports RALRANIX.ClassDefinitions

Public Class FeedsCollection

    ''' <summary>
    ''' Raised by btnUp_Click and btnDown_Click around their remove-and-insert of a node, so the
    ''' AfterSelect events those steps fire return before saving or rebinding frmFeeds; it is reset
    ''' in their Finally blocks so an exception cannot leave it stuck True.
    ''' </summary>
    Dim isMoving As Boolean = False
    ''' <summary>
    ''' Last node handed to AfterSelect, written there even while a move is in progress; methods
    ''' that declare a local currentNode shadow this field and read the tree's SelectedNode instead.
    ''' </summary>
    Dim currentNode As TreeNode = Nothing

    ''' <summary>
    ''' Set True by tvFeedsCollection_ItemDrag for a top-level node and back to False by
    ''' tvFeedsCollection_MouseUp; being Public, it can be read from outside this form.
    ''' </summary>
    Public dragging As Boolean = False  ' Indicates a drag is in progress
    ''' <summary>
    ''' Holds the FeedMix itself for a mix node or the FeedLibItem inside the FeedBank for a feed
    ''' node; any other tag type leaves the placeholder New Object assigned in ItemDrag.
    ''' </summary>
    Public draggedItem As Object         ' The drag object

    ''' <summary>
    ''' Passing a Boolean picks that overload of LoadUserFeedBank, so the first feed node is
    ''' selected and AfterSelect fills frmFeeds with it as soon as the form opens.
    ''' </summary>
    Private Sub FeedsCollection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadUserFeedBank(False)
    End Sub

    Private Sub btnAdd_MouseEnter(VbSender As Object, e As EventArgs) Handles btnAdd.MouseEnter
        ' Find with True searches all nested controls of the MDI form; if no control named
        ' statusStripMDI exists the handler does nothing, and the hint always goes into the
        ' strip's first item.
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_ADD_FEED")
                ' A missing resource key returns Nothing, so the English text is used as a
                ' fallback; every hover handler below follows this lookup-then-fallback pattern
                ' with its own key.
                If ttip Is Nothing Then : ttip = "Add a feed from Feed Library" : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each MouseLeave handler blanks the same first status item that its MouseEnter counterpart
    ''' filled, so a hint shows only while the pointer is over its button.
    ''' </summary>
    Private Sub btnAdd_MouseLeave(VbSender As Object, e As EventArgs) Handles btnAdd.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub
    Private Sub btnQuickEdit_MouseEnter(VbSender As Object, e As EventArgs) Handles btnQuickEdit.MouseEnter
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_EDIT_FEED")
                If ttip Is Nothing Then : ttip = "Quick edit all feeds." : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    Private Sub btnQuickEdit_MouseLeave(VbSender As Object, e As EventArgs) Handles btnQuickEdit.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub
    Private Sub btnDelete_MouseEnter(VbSender As Object, e As EventArgs) Handles btnDelete.MouseEnter
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_RMV_FEED")
                If ttip Is Nothing Then : ttip = "Remove the feed from list." : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    Private Sub btnDelete_MouseLeave(VbSender As Object, e As EventArgs) Handles btnDelete.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub
    Private Sub btnDuplicate_MouseEnter(VbSender As Object, e As EventArgs) Handles btnDuplicate.MouseEnter
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_DUP_FEED")
                If ttip Is Nothing Then : ttip = "Duplicate the selected feed item." : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    Private Sub btnDuplicate_MouseLeave(VbSender As Object, e As EventArgs) Handles btnDuplicate.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub
    Private Sub btnSave_MouseEnter(VbSender As Object, e As EventArgs) Handles btnSave.MouseEnter
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_SAVE_FEED")
                If ttip Is Nothing Then : ttip = "Save the selected feed item into a user database." : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    Private Sub btnSave_MouseLeave(VbSender As Object, e As EventArgs) Handles btnSave.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub
    Private Sub btnRename_MouseEnter(VbSender As Object, e As EventArgs) Handles btnRename.MouseEnter
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_RNM_FEED")
                If ttip Is Nothing Then : ttip = "Rename the selected feed item." : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    Private Sub btnRename_MouseLeave(VbSender As Object, e As EventArgs) Handles btnRename.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub
    Private Sub btnUp_MouseEnter(VbSender As Object, e As EventArgs) Handles btnUp.MouseEnter
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_MOVE_FEED_UP")
                If ttip Is Nothing Then : ttip = "Move the selected feed item up." : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    Private Sub btnUp_MouseLeave(VbSender As Object, e As EventArgs) Handles btnUp.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub
    Private Sub btnDown_MouseEnter(VbSender As Object, e As EventArgs) Handles btnDown.MouseEnter
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_MOVE_FEED_DOWN")
                If ttip Is Nothing Then : ttip = "Move the selected feed item down." : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    Private Sub btnDown_MouseLeave(VbSender As Object, e As EventArgs) Handles btnDown.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub

    Private Sub btnExport_MouseEnter(VbSender As Object, e As EventArgs) Handles btnExport.MouseEnter
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_EXPORT_FEED")
                If ttip Is Nothing Then : ttip = "Export feeds into an RALRANIX file" : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    Private Sub btnExport_MouseLeave(VbSender As Object, e As EventArgs) Handles btnExport.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub
    Private Sub btnImport_MouseEnter(VbSender As Object, e As EventArgs) Handles btnImport.MouseEnter
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                Dim ttip = languageResourceManager.GetString("TTIP_IMPORT_FEED")
                If ttip Is Nothing Then : ttip = "Import feeds from an RALRANIX file" : End If
                s.Items(0).Text = ttip
            End If
        End If
    End Sub
    Private Sub btnImport_MouseLeave(VbSender As Object, e As EventArgs) Handles btnImport.MouseLeave
        Dim c() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        If c IsNot Nothing Then
            If c.Length > 0 Then
                Dim s = CType(c(0), StatusStrip)
                s.Items(0).Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the feed library form modelessly, so this handler returns at once and the collection
    ''' tree is not reloaded here.
    ''' </summary>
    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        Dim addForm As New frmFeedLibrary
        addForm.Show()
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        DeleteFeedItem()
    End Sub

    Private Sub btnDuplicate_Click(sender As System.Object, e As System.EventArgs) Handles btnDuplicate.Click
        DuplicateFeedItem()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' objCurrentFeed is set by AfterSelect for a selected feed or a selected mix ingredient
        ' and cleared for a mix or an empty tree, so selecting a mix lands in this warning.
        If frmFeeds.objCurrentFeed Is Nothing Then
            Dim msg = languageResourceManager.GetString("ERR_SELECT_FEED_TO_SAVE")
            If msg Is Nothing Then : msg = "Please select a Feed to save" : End If

            MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' frmExport takes a FeedBank, so the current feed is wrapped the same way LoadUserFeedBank
        ' wraps library items, with ID and name copied from the item it carries.
        Dim fd As New FeedBank
        fd.FeedID = frmFeeds.objCurrentFeed.FeedID
        fd.FeedLibItem = frmFeeds.objCurrentFeed
        fd.FeedName = frmFeeds.objCurrentFeed.FeedName

        Dim frm As New frmExport(fd)
        frm.ShowDialog()

    End Sub

    Private Sub btnRename_Click(sender As System.Object, e As System.EventArgs) Handles btnRename.Click
        RenameFeedItem()
    End Sub

    ''' <summary>
    ''' Rename is allowed only for a top-level feed node: a null selection, a mix, or any deeper
    ''' node (a mix ingredient) each gets its own localized message and returns.
    ''' </summary>
    Private Sub RenameFeedItem()
        Dim currentNode As TreeNode = tvFeedsCollection.SelectedNode

        Try
            If currentNode Is Nothing Then
                Dim msg = languageResourceManager.GetString("ERR_SELECT_FEED_TO_RENAME")
                If msg Is Nothing Then : msg = "Please select a feed to rename." : End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' Mixes are top-level nodes too, so this type-name test has to come before the Level
            ' test; otherwise a mix would pass the level check and reach the FeedBank assignment
            ' below.
            If currentNode.Tag.GetType.Name = "FeedMix" Then
                Dim msg = languageResourceManager.GetString("ERR_MIX_NO_RENAMe")
                If msg Is Nothing Then : msg = "Please use options in Mixes tab to rename a mix." : End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If currentNode.Level <> 0 Then ' if level = 0, only it is a feed. There is possibility to assign another object to treenode.tag
                Dim msg = languageResourceManager.GetString("ERR_MIX_INGREDIENT_NO_RENAME")
                If msg Is Nothing Then : msg = "Please use options in Mixes tab to rename a mix ingredient." : End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim fd As FeedBank
            ' Only FeedBank tags remain at this point, because mixes returned above and ingredient
            ' nodes sit at level 1; the ID is captured before the dialog so the same feed can be
            ' reselected after the rebuild.
            fd = currentNode.Tag
            Dim FeedName As String = fd.FeedName
            Dim feedId As Long = fd.FeedID

            Dim pf As New PopUpFeedName(fd)

            ' Nothing is refreshed when the dialog is cancelled; on OK the Long overload of
            ' LoadUserFeedBank rebuilds the tree and reselects the renamed feed by ID, then
            ' rations using that feed are updated and the MDI form reloads its rations.
            If pf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' here we send primary key or the guid of selected line if we want 
                ' to get the same line after load
                LoadUserFeedBank(feedId)

                ' Update any rations that may be using the feed
                RALRANIXGlobal.UpdateRationNameForFeed(feedId)          ' Update any rations that have the feed
                frmMDI.ReLoadRations()
            End If
        Catch ex As Exception
            Dim msg = languageResourceManager.GetString("ERR_RENAME_SELECTED_FEED")
            If msg Is Nothing Then : msg = "Unable to rename the selected item" : End If
            ' The exception text goes on a new line under the localized message; every error
            ' handler in this form uses this message-plus-exception layout.
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected top-level feed one place up in both the tree and the feed list, with the
    ''' same guard order as rename but returning without a message.
    ''' </summary>
    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        Dim currentNode As TreeNode = tvFeedsCollection.SelectedNode
        Dim i As Integer
        Dim tmpNode As TreeNode
        Dim fd As FeedBank
        Dim j As Integer

        Try
            If currentNode Is Nothing Then : Return : End If
            If currentNode.Tag.GetType.Name = "FeedMix" Then
                Return
            End If
            If currentNode.Level <> 0 Then ' if level = 0, only it is a feed. There is possibility to assign another object to treenode.tag
                Return
            End If

            ' Set before Remove and Insert because both change the selection and would otherwise
            ' fire AfterSelect, saving and rebinding frmFeeds in the middle of the move.
            isMoving = True
            fd = currentNode.Tag
            ' The Level check above guarantees the node sits in the root collection, so IndexOf
            ' finds it there.
            i = tvFeedsCollection.Nodes.IndexOf(currentNode)

            ' Example: a feed at tree index 3 is removed and its clone inserted at index 2, then
            ' reselected; at index 0 nothing moves. Feeds are added to the tree before mixes, so
            ' after a load a feed's tree index matches its position in g.Feeds.
            If i > 0 Then
                tmpNode = currentNode.Clone
                tvFeedsCollection.Nodes.Remove(currentNode)
                tvFeedsCollection.Nodes.Insert(i - 1, tmpNode)
                tvFeedsCollection.SelectedNode = tmpNode    ' Restore selection to the inserted node

                Dim g As New RALRANIXGlobal
                ' The list position is looked up separately from the tree index and the
                ' FeedLibItem is reinserted one slot earlier, mirroring the tree move; a j of 0,
                ' or -1 when not found, leaves the list as it was.
                j = g.Feeds.IndexOf(fd.FeedLibItem)
                If j > 0 Then
                    g.Feeds.RemoveAt(j)
                    g.Feeds.Insert(j - 1, fd.FeedLibItem)
                End If

            End If

        Catch ex As Exception
        Finally
            isMoving = False
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnUp_Click that moves the selected top-level feed one place down, with the same
    ''' guards and the same isMoving bracketing.
    ''' </summary>
    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click
        Dim currentNode As TreeNode = tvFeedsCollection.SelectedNode
        Dim i As Integer
        Dim tmpNode As TreeNode
        Dim fd As FeedBank
        Dim j As Integer

        Try
            If currentNode Is Nothing Then : Return : End If
            If currentNode.Tag.GetType.Name = "FeedMix" Then
                Return
            End If
            If currentNode.Level <> 0 Then ' if level = 0, only it is a feed. There is possibility to assign another object to treenode.tag
                Return
            End If

            isMoving = True
            fd = currentNode.Tag
            i = tvFeedsCollection.Nodes.IndexOf(currentNode)
            Dim g = New RALRANIXGlobal
            ' The upper bound uses the feed count rather than the node count, so the last feed
            ' never moves below the first mix. Example: with 5 feeds, nodes at indexes 0 to 3 can
            ' move down and index 4 cannot.
            If i >= 0 And i < g.Feeds.Count - 1 Then
                tmpNode = currentNode.Clone
                tvFeedsCollection.Nodes.Remove(currentNode)
                tvFeedsCollection.Nodes.Insert(i + 1, tmpNode)
                tvFeedsCollection.SelectedNode = tmpNode    ' Restore selection to the inserted node

                j = g.Feeds.IndexOf(fd.FeedLibItem)
                ' The same bound is applied to the list index; a feed not found (-1) or already
                ' last leaves g.Feeds as it was.
                If j >= 0 And j < g.Feeds.Count - 1 Then
                    g.Feeds.RemoveAt(j)
                    g.Feeds.Insert(j + 1, fd.FeedLibItem)
                End If
            End If

        Catch ex As Exception
        Finally
            isMoving = False
        End Try

    End Sub

    ''' <summary>
    ''' Exports the whole feed list, not only the selection, into a folder chosen in dlgExportFeeds.
    ''' </summary>
    Private Sub btnExport_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click
        Try
            Dim g As New RALRANIXGlobal

            ' An empty list is reported before any dialog opens, so the user is never asked for a
            ' folder with nothing to write.
            If g.Feeds.Count = 0 Then
                Dim msg = languageResourceManager.GetString("ERR_EXPORT_FEED_LIST_EMPTY")
                If msg Is Nothing Then : msg = "No feeds to export. Feed list empty." : End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            Dim path As String
            If dlgExportFeeds.ShowDialog() = Windows.Forms.DialogResult.OK Then
                path = dlgExportFeeds.SelectedPath
            Else
                Return
            End If

            ' The feed list is placed in a RALRANIXFeeds container for CommonHelper's serializer,
            ' and the string it returns is appended to the success message.
            Dim ralranix As New RALRANIXFeeds
            ralranix.Feeds = g.Feeds
            Dim s As String = CommonHelper.SerializeRALRANIXFeedsData(ralranix, path)

            Dim msgok = languageResourceManager.GetString("INFO_EXPORT_SUCCESS")
            If msgok Is Nothing Then : msgok = "Successfully exported feeds to" : End If
            ' Trim strips surrounding spaces from the resource text so exactly one space separates
            ' it from the returned string.
            MessageBox.Show(Trim(msgok) & " " & s, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            Dim msg = languageResourceManager.GetString("ERR_EXPORT_FEEDS")
            If msg Is Nothing Then : msg = "Unable to export Feeds list." : End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Imports feeds from a file picked in ofdFeeds; a cancelled dialog does nothing at all.
    ''' </summary>
    Private Sub btnImport_Click(sender As System.Object, e As System.EventArgs) Handles btnImport.Click
        Dim ralranix As New RALRANIXFeeds
        If ofdFeeds.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ralranix = CommonHelper.DeSerializeRALRANIXFeedsData(ofdFeeds.FileName)
            ' A file that deserializes to zero feeds is reported and the tree is not reloaded.
            If ralranix.Feeds.Count = 0 Then
                Dim msg1 = languageResourceManager.GetString("ERR_FEED_INFO_NOT_FOUND")
                If msg1 Is Nothing Then : msg1 = "No Feed Information found in the RALRANIX Feeds File" : End If
                MessageBox.Show(msg1, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            Dim duplicateItemsRemoved As Boolean = False
            ' Each feed goes through AddFeedLibraryItem; a False result only raises the duplicate
            ' flag and the loop continues, so the other feeds in the same file are still added.
            For Each item In ralranix.Feeds
                If RALRANIXGlobal.AddFeedLibraryItem(item) = False Then : duplicateItemsRemoved = True : End If
            Next

            If duplicateItemsRemoved = True Then
                Dim msg = languageResourceManager.GetString("ERR_DUPLICATE_FEEDS_IMPORT")
                If msg Is Nothing Then : msg = "We detected a few duplicate feeds and they were not imported" : End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Dim msg2 = languageResourceManager.GetString("INFO_FEED_IMPORT_SUCCESS")
                If msg2 Is Nothing Then : msg2 = "Successfully Imported the Feeds" : End If
                MessageBox.Show(msg2, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            LoadUserFeedBank(True)      ' Reload but set last row as selected.

        End If

    End Sub

    ''' <summary>
    ''' Opens the quick-edit form modally; the tree is not rebuilt after it closes.
    ''' </summary>
    Private Sub btnQuickEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnQuickEdit.Click
        Dim qe As New frmQuickEdit
        qe.ShowDialog()
    End Sub


#Region "Drag - Drop - Copy"
    ''' <summary>
    ''' Accepts a drop only when the data carries a TreeNode under its full type name, and then only
    ''' as a copy; all other data gets the no-drop effect.
    ''' </summary>
    Private Sub tvFeedsCollection_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles tvFeedsCollection.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Records what is being dragged; only top-level nodes (feeds and mixes) start a drag, and
    ''' ingredient nodes return without touching dragging or draggedItem.
    ''' </summary>
    Private Sub tvFeedsCollection_ItemDrag(sender As System.Object, e As System.Windows.Forms.ItemDragEventArgs) Handles tvFeedsCollection.ItemDrag
        Dim currentNode As TreeNode = e.Item
        Try

            If currentNode Is Nothing Then : Return : End If
            If currentNode.Level <> 0 Then : Return : End If

            dragging = True  ' The drag just started
            draggedItem = New Object  ' Create a new dragged object
            ' Two separate type-name tests choose what draggedItem holds; a tag of any other type
            ' keeps the placeholder object.
            If currentNode.Tag.GetType.Name = "FeedMix" Then
                Dim fd As FeedMix = currentNode.Tag
                draggedItem = fd
            End If

            If currentNode.Tag.GetType.Name = "FeedBank" Then
                Dim fd As FeedBank = currentNode.Tag
                draggedItem = fd.FeedLibItem


            End If

            ' Making the dragged node the selection fires AfterSelect when it differs from the
            ' current one, so frmFeeds shows the dragged item.
            tvFeedsCollection.SelectedNode = currentNode


            If e.Button = Windows.Forms.MouseButtons.Left Then
            End If

        Catch ex As Exception
            Dim msg = languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then : msg = "An exception has occured." : End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Any mouse release over the tree ends the drag state and restores the form's default cursor.
    ''' </summary>
    Private Sub tvFeedsCollection_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tvFeedsCollection.MouseUp
        dragging = False   ' The mouse button was released, ending the drag
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' On a right click, a top-level feed node is selected and the form's context menu set to
    ''' cmsFeedsCollection; mixes and ingredient nodes clear the form's context menu, so no feed
    ''' actions are offered for them.
    ''' </summary>
    Private Sub tvFeedsCollection_MouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvFeedsCollection.NodeMouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim currentNode As TreeNode = tvFeedsCollection.GetNodeAt(e.Location)

                ' GetNodeAt returns the node on the clicked row even beside its label, so the
                ' Bounds test limits the menu to clicks on the label itself.
                If currentNode Is Nothing Or Not currentNode.Bounds.Contains(e.Location) Then
                    Exit Sub
                End If

                If currentNode.Tag.GetType.Name = "FeedMix" Then : ContextMenuStrip = Nothing : Exit Sub : End If
                If currentNode.Level <> 0 Then : ContextMenuStrip = Nothing : Exit Sub : End If

                tvFeedsCollection.SelectedNode = currentNode
                ContextMenuStrip = cmsFeedsCollection
            End If

        Catch ex As Exception
            Dim msg = languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then : msg = "An exception has occured." : End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "Load Data"
    ''' <summary>
    ''' Central loader for frmFeeds: every selection change, whether by click, by LoadUserFeedBank,
    ''' by a move or by the select helpers, ends up here.
    ''' </summary>
    Private Sub tvFeedsCollection_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvFeedsCollection.AfterSelect
        Dim fd As FeedBank
        Dim fdi As FeedIngredient
        Dim n As String ' node tag name
        Dim feedId As Long

        Try
            currentNode = e.Node

            ' During a move the node is recorded but nothing is saved or bound.
            If isMoving = True Then : Return : End If   ' We not load values when columns being moved
            ' The previously bound feed's edits are saved before frmFeeds is switched to the new
            ' node.
            If frmFeeds.objCurrentFeed IsNot Nothing Then
                frmFeeds.SaveFeedInputData()
            End If
            If isMoving = True Then  ' We do not save data when Node is being moved
                Return
            End If

            ' Empty tree: both the feed and the mix panels of frmFeeds are cleared and disabled.
            If tvFeedsCollection.Nodes.Count = 0 Then
                frmFeeds.objCurrentFeed = Nothing
                frmFeeds.FeedNavFields_Clear()
                frmFeeds.FeedNavTabs_Disable()

                frmFeeds.MixTabFields_Clear()
                frmFeeds.MixTab_Disable()
                Return
            End If

            n = currentNode.Tag.GetType.Name


            ' The tag's type name picks the panel: FeedMix enables the mix tab with no current
            ' feed, while FeedIngredient and FeedBank run the same fill, calculate, bind and
            ' format sequence on their feed item; any other type name changes nothing.
            Select Case n
                Case "FeedMix"
                    frmFeeds.objCurrentFeed = Nothing

                    frmFeeds.FeedNavFields_Clear()
                    frmFeeds.FeedNavTabs_Disable()
                    frmFeeds.MixTab_Enable(True)
                    ' we need to enable Mix Tab on the control and create 
                    ' the mix property canvas on frmFeeds. But we are not doing that here. 
                    ' that is done in MixTab_Enable()

                Case "FeedIngredient"
                    fdi = CType(currentNode.Tag, FeedIngredient)
                    ' DoEvents lets the wait cursor paint before the slower fill and binding steps
                    ' run.
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Order matters: properties are filled, the item made current, fractions
                    ' calculated, then bindings set, so the bound fields show computed fractions;
                    ' the window title marks the item as part of a mix.
                    frmFeeds.FillFeedProperties(fdi)   ' Puts the values into the LibItem
                    Dim objCurrent As FeedLibItemCal = fdi       ' Cast to FeedLibItemCal
                    frmFeeds.objCurrentFeed = objCurrent
                    objCurrent.Calculate_RALRANIX_Fractions()       ' Must calculate fractions before calling SetDataBinds()
                    frmFeeds.SetDataBindings(objCurrent)      ' Sets the bindings in frmFeeds
                    frmFeeds.FeedNavTabs_Enable()

                    frmFeeds.FeedNavFields_ApplyFormat()

                    frmFeeds.MixTab_Enable(False)
                    Dim l = languageResourceManager.GetString("STR_SELECTED_MIX_INGREDIENT")
                    If l Is Nothing Then : l = "Selected Mix Ingredient:" : End If
                    UpdateStatusMessage(Trim(l) & " " & objCurrent.FeedName, frmMDI)
                    frmFeeds.Text = "Feeds - " & objCurrent.FeedName & " (of a mix)"
                    Me.Cursor = Cursors.[Default]
                    Application.DoEvents()

                Case "FeedBank"

                    ' A feed node binds the FeedLibItem inside its FeedBank wrapper, not the
                    ' wrapper itself.
                    fd = CType(currentNode.Tag, FeedBank)
                    feedId = fd.FeedID

                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    frmFeeds.FillFeedProperties(fd.FeedLibItem)   ' Puts the values into the LibItem
                    Dim objCurrent As FeedLibItemCal = fd.FeedLibItem        ' Cast to FeedLibItemCal
                    frmFeeds.objCurrentFeed = objCurrent
                    objCurrent.Calculate_RALRANIX_Fractions()       ' Must calculate fractions before calling SetDataBinds()
                    frmFeeds.SetDataBindings(objCurrent)      ' Sets the bindings in frmFeeds
                    frmFeeds.FeedNavTabs_Enable()

                    frmFeeds.FeedNavFields_ApplyFormat()

                    frmFeeds.MixTab_Enable(False)
                    Dim l = languageResourceManager.GetString("STR_SELECTED_FEED")
                    If l Is Nothing Then : l = "Selected Feed:" : End If
                    UpdateStatusMessage(Trim(l) & " " & objCurrent.FeedName, frmMDI)
                    frmFeeds.Text = "Feeds - " & objCurrent.FeedName
                    Me.Cursor = Cursors.[Default]
                    Application.DoEvents()

            End Select

        Catch ex As Exception
            ' The cursor is reset here too, because an exception between WaitCursor and the normal
            ' reset would otherwise leave the wait cursor showing.
            Me.Cursor = Cursors.[Default]
            Application.DoEvents()
            Dim msg = languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then : msg = "An exception has occured." : End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Reload Collection"
    ''' <summary>
    ''' Writes the checkbox state into the user settings, then rebuilds the tree so ingredient
    ''' children appear or vanish; the last feed is selected afterwards.
    ''' </summary>
    Private Sub chkBxShowMixIngredients_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxShowMixIngredients.CheckedChanged
        Try
            Dim rnss = New RALRANIXSettings
            rnss.UserSettings.ShowMixIngredients = chkBxShowMixIngredients.Checked
            LoadUserFeedBank(True)

        Catch ex As Exception
            Dim msg = languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then : msg = "An exception has occured." : End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Reload treeview with Feed Bank
    Public Sub LoadUserFeedBank(selectLastRow As Boolean)
        ' Rebuilds the whole tree from RALRANIXGlobal; the two LoadUserFeedBank overloads are
        ' chosen by argument type, so True or False selects by position and a Long feed ID selects
        ' by ID.
        Try
            tvFeedsCollection.Nodes.Clear()

            Dim g = New RALRANIXGlobal
            ' Parent Node for Treeview
            Dim fd As FeedBank
            Dim firstFeed As TreeNode = Nothing
            Dim lastFeed As TreeNode = Nothing

            ' Add the feeds
            For Each item In g.Feeds
                ' Each library item is wrapped in a new FeedBank copying its ID and name and
                ' holding the item itself, and that wrapper is the node Tag read everywhere else
                ' in this form.
                fd = New FeedBank
                fd.FeedID = item.FeedID
                fd.FeedName = item.FeedName
                fd.FeedLibItem = item

                Dim child = New TreeNode
                child.Text = fd.FeedName
                child.Tag = fd
                tvFeedsCollection.Nodes.Add(child)
                ' firstFeed and lastFeed track only feed nodes, so the selection step below
                ' prefers feeds over mixes.
                If firstFeed Is Nothing Then
                    firstFeed = child
                End If
                lastFeed = child
            Next

            ' Add the mixes
            For Each mix As FeedMix In g.FeedMixes
                Dim child As New TreeNode
                ' The trailing asterisk marks mix nodes in the tree; their Tag is the FeedMix
                ' itself.
                child.Text = mix.MixName & "*"
                child.Tag = mix

                tvFeedsCollection.Nodes.Add(child)

                'Fall down to each ingredients and the treelist below mix, if property in Setting 
                If chkBxShowMixIngredients.Checked = True Then
                    ' Ingredient children are added under the mix at level 1 only when the
                    ' checkbox is ticked, which is what lets the Level checks elsewhere tell them
                    ' from feeds.
                    For Each ingred In mix.IngredientFeeds
                        Dim subchild As New TreeNode
                        subchild.Text = ingred.FeedName
                        subchild.Tag = ingred
                        child.Nodes.Add(subchild)
                    Next
                End If
            Next

            ' Example: 3 feeds and 2 mixes give nodes 0 to 4; False selects node 0 and True
            ' selects node 2, the last feed. With no feeds but 2 mixes, False selects node 0 and
            ' True node 1, the last mix. An empty tree selects nothing.
            If tvFeedsCollection.Nodes.Count > 0 And selectLastRow = False Then
                If firstFeed IsNot Nothing Then
                    tvFeedsCollection.SelectedNode = firstFeed
                Else
                    tvFeedsCollection.SelectedNode = tvFeedsCollection.Nodes(0)
                End If
            ElseIf tvFeedsCollection.Nodes.Count > 0 And selectLastRow = True Then
                If lastFeed IsNot Nothing Then
                    tvFeedsCollection.SelectedNode = lastFeed
                Else
                    tvFeedsCollection.SelectedNode = tvFeedsCollection.Nodes(tvFeedsCollection.Nodes.Count - 1)
                End If
            End If

            ' With no feeds the feed panel is cleared even if a mix was just selected; the mix
            ' panel is cleared only when there are no mixes either.
            If g.Feeds.Count = 0 Then
                frmFeeds.objCurrentFeed = Nothing
                frmFeeds.FeedNavTabs_Disable()
                frmFeeds.FeedNavFields_Clear()

                If g.FeedMixes.Count = 0 Then
                    frmFeeds.MixTabFields_Clear()
                    frmFeeds.MixTab_Disable()
                End If

            End If
        Catch ex As Exception
            Dim msg = languageResourceManager.GetString("ERR_LOAD_FEED_COLLECTION")
            If msg Is Nothing Then : msg = "Unable to load your Feed Collection, Please add them from the Feed Library." : End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs even after a load error, so whatever nodes were added are shown expanded.
            tvFeedsCollection.ExpandAll()
        End Try
    End Sub

    'Reload treeview with Feed Bank
    Public Sub LoadUserFeedBank(feedId As Long)
        ' Same rebuild as the Boolean overload, except that the node to select is found by FeedID.
        Try
            tvFeedsCollection.Nodes.Clear()

            Dim g = New RALRANIXGlobal
            ' Parent Node for Treeview
            Dim fd As FeedBank
            Dim firstFeed As TreeNode = Nothing

            ' Add the feeds
            For Each item In g.Feeds
                fd = New FeedBank
                fd.FeedID = item.FeedID
                fd.FeedName = item.FeedName
                fd.FeedLibItem = item

                Dim child = New TreeNode
                child.Text = fd.FeedName
                child.Tag = fd
                tvFeedsCollection.Nodes.Add(child)
                ' If several feeds share the ID, the loop keeps overwriting firstFeed, so the
                ' later one ends up selected.
                If fd.FeedID = feedId Then
                    firstFeed = child
                End If
            Next

            ' Add the mixes
            For Each mix In g.FeedMixes
                Dim child As New TreeNode
                child.Text = mix.MixName & "*"
                child.Tag = mix

                tvFeedsCollection.Nodes.Add(child)

                'Fall down to each ingredients and the treelist below mix, if property in Setting 
                If chkBxShowMixIngredients.Checked = True Then
                    For Each ingred In mix.IngredientFeeds
                        Dim subchild As New TreeNode
                        subchild.Text = ingred.FeedName
                        subchild.Tag = ingred
                        child.Nodes.Add(subchild)
                    Next
                End If
            Next

            ' An ID with no matching feed falls back to the first node, whether feed or mix.
            If firstFeed IsNot Nothing Then
                tvFeedsCollection.SelectedNode = firstFeed
            ElseIf tvFeedsCollection.Nodes.Count > 0 Then
                tvFeedsCollection.SelectedNode = tvFeedsCollection.Nodes(0)
            End If

            If g.Feeds.Count = 0 Then
                frmFeeds.objCurrentFeed = Nothing
                frmFeeds.FeedNavTabs_Disable()
                frmFeeds.FeedNavFields_Clear()

                If g.FeedMixes.Count = 0 Then
                    frmFeeds.MixTabFields_Clear()
                    frmFeeds.MixTab_Disable()
                End If

            End If
        Catch ex As Exception
            Dim msg = languageResourceManager.GetString("ERR_LOAD_FEED_COLLECTION")
            If msg Is Nothing Then : msg = "Unable to load your Feed Collection, Please add them from the Feed Library." : End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            tvFeedsCollection.ExpandAll()
        End Try
    End Sub
#End Region

#Region "Modify, delete and duplicate the items"

    'The public sub to accept user request delete
    Public Sub DeleteFeedItem()
        ' Removal is limited to top-level feed nodes with the same guard order as RenameFeedItem,
        ' and it asks for confirmation naming the feed.
        Dim currentNode As TreeNode = tvFeedsCollection.SelectedNode

        Try
            If currentNode Is Nothing Then
                Dim msg = languageResourceManager.GetString("ERR_SELECT_FEED_TO_RMV")
                If msg Is Nothing Then : msg = "Please select a feed to remove." : End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If currentNode.Tag.GetType.Name = "FeedMix" Then
                Dim msg = languageResourceManager.GetString("ERR_MIX_NO_DELETE")
                If msg Is Nothing Then : msg = "Please use options in Mixes tab to remove a mix." : End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            If currentNode.Level <> 0 Then ' if level = 0, only it is a feed. There is possibility to assign another object to treenode.tag
                Dim msg = languageResourceManager.GetString("ERR_MIX_INGREDIENT_NO_DELETE")
                If msg Is Nothing Then : msg = "Please use options in Mixes tab to remove a feed from mix." : End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim fd As FeedBank
            fd = currentNode.Tag
            Dim FeedName As String = fd.FeedName
            Dim feedId As Long = fd.FeedID
            Dim msg1 = languageResourceManager.GetString("QN_RMV_SELECTED_FEED_PART_1")
            If msg1 Is Nothing Then : msg1 = "The selected feed (" : End If
            Dim msg2 = languageResourceManager.GetString("QN_RMV_SELECTED_FEED_PART_2")
            If msg2 Is Nothing Then : msg2 = ") will be also be removed from your Feed Collection and from all the animal stages. Do you want to continue?" : End If
            ' The prompt is built from two localized halves around the feed name; Cancel returns
            ' with nothing removed.
            If MessageBox.Show(msg1 & FeedName & msg2, ApplicationTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            ' The feed leaves the global data first, then only its node leaves the tree without a
            ' full rebuild, and the MDI rations are reloaded since the prompt says the feed also
            ' leaves all animal stages.
            RALRANIXGlobal.RemoveFeedItem(feedId)
            currentNode.Remove()
            frmMDI.ReLoadRations()

        Catch ex As Exception
            Dim msg = languageResourceManager.GetString("ERR_DELETE_SELECTED_FEED")
            If msg Is Nothing Then : msg = "Unable to Delete Selected Item" : End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Duplicates the selected top-level feed through RALRANIXGlobal; mix and ingredient nodes
    ''' return without a message.
    ''' </summary>
    Private Sub DuplicateFeedItem()
        Try
            Dim currentNode As TreeNode = tvFeedsCollection.SelectedNode

            If currentNode Is Nothing Then
                Dim msg = languageResourceManager.GetString("ERR_SELECT_FEED_TO_DUPLICATE")
                If msg Is Nothing Then : msg = "Please select a feed to duplicate." : End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If currentNode.Tag.GetType.Name = "FeedMix" Then
                ' No action when someone duplicates mix
                Return
            End If

            If currentNode.Level <> 0 Then ' if level = 0, only it is a feed. There is possibility to assign another object to treenode.tag
                Return
            End If

            Dim fd As FeedBank
            fd = currentNode.Tag
            Dim feedId = fd.FeedID

            Dim g = New RALRANIXGlobal
            ' After the call the tree is rebuilt with the source feed's ID, so the original feed
            ' stays selected, and its properties are filled into frmFeeds again.
            RALRANIXGlobal.DuplicateFeedLibItem(feedId)
            LoadUserFeedBank(feedId)

            frmFeeds.FillFeedProperties(fd.FeedLibItem)   ' Puts the values into the LibItem

        Catch ex As Exception
            Dim msg = languageResourceManager.GetString("ERR_DUPLICATE_SELECTED_ITEM")
            If msg Is Nothing Then : msg = "Unable to Duplicate selected item" : End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Add Feed Item to Ration"
    ''' <summary>
    ''' Adds the selected top-level node to the ration of the stage selected in frmMap; an empty
    ''' selection or an ingredient node does nothing.
    ''' </summary>
    Private Sub AddFeedItemToRation()
        Dim currentNode As TreeNode = tvFeedsCollection.SelectedNode
        ' We have to make sure the current node is not null and their Level is zero - only under FeedBank
        ' Feeds from FeedMix are not allowed to add to Stage's Ration.
        If Not currentNode Is Nothing AndAlso currentNode.Level = 0 Then
            ' To add a feed to a stage's ration, we need to know which stage it is being created for.
            ' CurrentNode of frmMap holds selected animal state so we check it's existence.
            Dim s As New StageInfo  ' Xml class for a stage information
            ' The stage check compares type names, so only a StageInfo tag on frmMap's current
            ' node passes; anything else gets the message that feeds go only to a stage.
            If frmMap.CurrentNode.Tag IsNot Nothing AndAlso frmMap.CurrentNode.Tag.GetType.Name = s.GetType.Name Then
                s = frmMap.CurrentNode.Tag
                'add the selected feed item in to the Stage' Rations
                Select Case currentNode.Tag.GetType.Name
                    ' Feeds enter the ration by FeedID and mixes by MixName, so AddRation receives
                    ' a number or a string depending on the node kind.
                    Case "FeedBank"
                        Dim fd As FeedBank
                        fd = currentNode.Tag
                        s.AddRation(fd.FeedLibItem.FeedID)
                    Case "FeedMix"
                        Dim fm As FeedMix
                        fm = currentNode.Tag
                        s.AddRation(fm.MixName)
                End Select

                'we refresh rations with updated information
                ' The stage's updated list is passed so the ration view shows the added item.
                frmRation.LoadRation(s.RationItems, 0)
            Else
                Dim msg = languageResourceManager.GetString("ERR_ADD_FEED_TO_STAGE")
                If msg Is Nothing Then : msg = "You can only add a feed to an animal's stage of development." : End If
                MsgBox(msg, MsgBoxStyle.Exclamation, ApplicationTitle)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Selects the first top-level feed whose library item FeedID equals feedId; ingredient
    ''' children are not searched, a miss leaves the selection as it was, and a hit fires
    ''' AfterSelect.
    ''' </summary>
    Public Sub selectFeedNode(feedId As Decimal)
        For Each cNode As TreeNode In tvFeedsCollection.Nodes
            If cNode.Tag.GetType.Name = "FeedBank" Then
                Dim fn As FeedBank = cNode.Tag
                If fn.FeedLibItem.FeedID = feedId Then
                    tvFeedsCollection.SelectedNode = cNode
                    Exit For
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Same lookup for mixes by name; only top-level mix nodes are compared and the first match
    ''' wins.
    ''' </summary>
    Public Sub selectMixNode(mixName As String)
        For Each cNode As TreeNode In tvFeedsCollection.Nodes

            If cNode.Tag.GetType.Name = "FeedMix" Then
                Dim fn As FeedMix = cNode.Tag
                If fn.MixName = mixName Then
                    tvFeedsCollection.SelectedNode = cNode
                    Exit For
                End If

            End If
        Next

    End Sub
#End Region
#Region "List Item Context Menu and ToolStrip"

    ''' <summary>
    ''' The context-menu items call the same routines as the toolbar buttons, so both paths apply
    ''' the same guards and messages.
    ''' </summary>
    Private Sub AddToRationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddToRationToolStripMenuItem.Click
        AddFeedItemToRation()
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        DeleteFeedItem()
    End Sub

    Private Sub DuplicateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DuplicateToolStripMenuItem.Click
        DuplicateFeedItem()
    End Sub

    Private Sub RenameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        RenameFeedItem()
    End Sub
#End Region
End Class
