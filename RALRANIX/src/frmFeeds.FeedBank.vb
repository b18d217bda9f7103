' Fills the form's feed tree with the user's saved feeds as top-level nodes, then mixes marked
' with a trailing asterisk, optionally followed by their ingredients as child nodes. Each node's
' Tag holds the FeedBank, FeedMix or FeedIngredient it shows, and the other methods decide what a
' node is by its Tag type name and its Level. Menu handlers act on the selected node: they remove
' or duplicate a feed, or add a feed or mix to the stage selected in the map form. Removing a node
' leaves the rest of the tree in place, while duplicating and toggling ingredients rebuild the
' whole tree. The owner-drawn paint handler marks the selected node with a coloured band and a
' bold font.
Imports System.Drawing.Drawing2D
Imports WebUpdate
Imports System.Data.SqlClient
Imports C1.Win.C1Input
Imports RALRANIX.Optimization.frmOptimization
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the tree from scratch and then picks the selection. A positive FeedID selects that
    ''' feed. Otherwise selectLastRow chooses between the first and the last feed node. For example,
    ''' FeedID = 7 selects the node whose feed has ID 7.
    ''' </summary>
    Public Sub LoadUserFeedBank(Optional ByVal selectLastRow As Boolean = False, Optional ByVal FeedID As Int64 = -1)
        Try

            ' Clearing first keeps repeated calls from adding the same feeds again.
            TreeView1.Nodes.Clear()
            Dim objGlobal As New RALRANIXGlobal
            Dim ObjFDM As FeedBank
            Dim firstNode As TreeNode = Nothing
            Dim lastNode As TreeNode = Nothing
            Dim selectedNode As TreeNode = Nothing
            ' Each feed is wrapped in a new FeedBank, so the node's Tag carries the ID, the name
            ' and the library item that AddFeedItemToRation and DuplicateFeedItem read later.
            For Each objFeed As FeedLibItemCal In objGlobal.Feeds
                ObjFDM = New FeedBank
                ObjFDM.FeedID = objFeed.FeedID
                ObjFDM.FeedName = objFeed.FeedName
                ObjFDM.FeedLibItem = objFeed
                Dim objTreeNode As New TreeNode
                objTreeNode.Text = ObjFDM.FeedName
                objTreeNode.ToolTipText = ObjFDM.FeedName
                objTreeNode.Tag = ObjFDM
                TreeView1.Nodes.Add(objTreeNode)
                ' When a FeedID is given, firstNode and lastNode stay Nothing. If no feed matches,
                ' the fallback below then picks Nodes(0) or the last node, and that node can be a
                ' mix.
                If FeedID > 0 Then
                    If ObjFDM.FeedID = FeedID Then 'the one that was updated - receives focus
                        selectedNode = objTreeNode
                    End If
                Else
                    If firstNode Is Nothing Then 'first one is saved - will receive focus if user wants to get to the top
                        firstNode = objTreeNode
                    End If
                    lastNode = objTreeNode 'last one is saved - will receive focus if user wants to get to the bottom
                End If
            Next

            ' Mixes are added after all feeds, so they always sit below them. The asterisk marks a
            ' mix only in the visible text; the tooltip shows the plain name.
            For Each objMix As FeedMix In objGlobal.FeedMixes

                Dim objTreeNode As New TreeNode
                objTreeNode.Text = objMix.MixName & "*"
                objTreeNode.ToolTipText = objMix.MixName
                objTreeNode.Tag = objMix
                TreeView1.Nodes.Add(objTreeNode)
                ' Ingredient nodes are level-1 children, which delete and duplicate refuse to act
                ' on.
                If CheckBox5.Checked Then
                    For Each objIng As FeedIngredient In objMix.IngredientFeeds

                        Dim objIngTreeNode As New TreeNode
                        objIngTreeNode.Text = objIng.FeedName
                        objIngTreeNode.ToolTipText = objIngTreeNode.Text
                        objIngTreeNode.Tag = objIng
                        objTreeNode.Nodes.Add(objIngTreeNode)

                    Next
                End If
            Next

            If Not selectedNode Is Nothing Then 'select a specified node
                TreeView1.SelectedNode = selectedNode
            ElseIf TreeView1.Nodes.Count > 0 And selectLastRow = False Then
                If Not firstNode Is Nothing Then 'select very first element
                    TreeView1.SelectedNode = firstNode
                Else
                    TreeView1.SelectedNode = TreeView1.Nodes(0)
                End If

            ElseIf TreeView1.Nodes.Count > 0 And selectLastRow = True Then

                ' lastNode is the last feed, not the last node. With 3 feeds and 2 mixes,
                ' selectLastRow = True selects the third feed. Nodes(Count - 1) is used only when
                ' no feed node was recorded.
                If Not lastNode Is Nothing Then 'select last node
                    TreeView1.SelectedNode = lastNode
                Else
                    TreeView1.SelectedNode = TreeView1.Nodes(TreeView1.Nodes.Count - 1)
                End If

            End If

            ' With no feeds, the current feed and the feed tabs are cleared. The mix tab is
            ' cleared as well only when there are no mixes either.
            If objGlobal.Feeds.Count = 0 Then
                objCurrentFeed = Nothing
                FeedNavTabs_Disable()
                FeedNavFields_Clear()


                If objGlobal.FeedMixes.Count = 0 Then
                    MixTabFields_Clear()
                    MixTab_Disable()
                End If

            End If

        Catch ex As Exception


            ' Each message is looked up by resource key, and the English text is used when the key
            ' is missing.
            Dim msg As String
            msg = languageResourceManager.GetString("ERR_LOAD_FEED_COLLECTION")
            If msg Is Nothing Then
                msg = "Unable to load your Feed Collection, Please add them from the Feed Library."
            End If

            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            ' This runs in Finally, so the tree is expanded even after a load error, and
            ' ingredient children stay visible.
            TreeView1.ExpandAll()

        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected top-level feed after the user confirms. Mixes and ingredients are
    ''' turned away with a pointer to the Mixes tab.
    ''' </summary>
    Public Sub DeleteFeedItem()
        Dim node As TreeNode = TreeView1.SelectedNode
        Try

            Dim feedName As String
            Dim feedId As Int64
            If node Is Nothing Then
                Dim msg As String
                msg = languageResourceManager.GetString("ERR_SELECT_FEED_TO_RMV")
                If msg Is Nothing Then
                    msg = "Please select a feed to remove."
                End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The mix check comes before the level check because mixes are also level 0. It gives
            ' mixes their own message.
            If node.Tag.GetType.Name = "FeedMix" Then

                Dim msg As String
                msg = languageResourceManager.GetString("ERR_MIX_NO_DELETE")
                If msg Is Nothing Then
                    msg = "Please use options in Mixes tab to remove a mix."
                End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf node.Level <> 0 Then

                Dim msg As String
                msg = languageResourceManager.GetString("ERR_MIX_INGREDIENT_NO_DELETE")
                If msg Is Nothing Then
                    msg = "Please use options in Mixes tab to remove a feed from mix."
                End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            End If
            Dim objFeed As FeedBank
            ' Only a level-0 node that is not a mix reaches this point, so its Tag is taken to be
            ' a FeedBank.
            objFeed = CType(node.Tag, FeedBank)
            feedName = objFeed.FeedName
            feedId = objFeed.FeedID

            Dim msg0 As String, msg1 As String
            msg0 = languageResourceManager.GetString("QN_RMV_SELECTED_FEED_PART_1")
            If msg0 Is Nothing Then
                msg0 = "The selected feed ("
            End If

            msg1 = languageResourceManager.GetString("QN_RMV_SELECTED_FEED_PART_2")
            If msg1 Is Nothing Then
                msg1 = ") will be also be removed from your Feed Collection and from all the animal stages. Do you want to continue?"
            End If

            Dim dlgResult As DialogResult = MessageBox.Show(msg0 & feedName & msg1, ApplicationTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            ' Only Cancel stops the removal; OK goes on.
            If dlgResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            RALRANIXGlobal.RemoveFeedItem(CStr(feedId))

            ' The node is removed directly instead of reloading the tree. The rations are then
            ' reloaded so that stages no longer list the feed.
            node.Remove()
            Call frmMDI.ReLoadRations()

        Catch ex As Exception

            Dim msg As String
            msg = languageResourceManager.GetString("ERR_DELETE_SELECTED_FEED")
            If msg Is Nothing Then
                msg = "Unable to Delete Selected Item"
            End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Unlike delete, this quietly ignores mixes and ingredient nodes.
    ''' </summary>
    Private Sub DuplicateFeedItem()
        Try
            Dim node As TreeNode = TreeView1.SelectedNode
            If node Is Nothing Then
                Dim msg As String
                msg = languageResourceManager.GetString("ERR_SELECT_FEED_TO_DUPLICATE")
                If msg Is Nothing Then
                    msg = "Please select a feed to duplicate."
                End If
                MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf node.Tag.GetType.Name = "FeedMix" Then
                Exit Sub
            ElseIf node.Level <> 0 Then
                Exit Sub

            End If
            Dim objFeed As FeedBank
            objFeed = CType(node.Tag, FeedBank)
            Dim feedId As Int64 = objFeed.FeedID

            Dim objGlobal As New RALRANIXGlobal
            RALRANIXGlobal.DuplicateFeedLibItem(feedId)
            ' Reloading with the original feedId selects the original feed, not the new copy, and
            ' FillFeedProperties then shows the original's properties.
            LoadUserFeedBank(False, feedId)
            FillFeedProperties(objFeed.FeedLibItem)

        Catch ex As Exception
            Dim msg As String
            msg = languageResourceManager.GetString("ERR_DUPLICATE_SELECTED_ITEM")
            If msg Is Nothing Then
                msg = "Unable to Duplicate selected item"
            End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Acts only on a level-0 node and does nothing when no node is selected. The map form's
    ''' current node must hold a StageInfo, compared by type name, or a warning is shown. A FeedBank
    ''' is added by its library FeedID and a FeedMix by its name, and then the ration form is
    ''' reloaded with the stage's items.
    ''' </summary>
    Public Sub AddFeedItemToRation()
        Dim node As TreeNode = TreeView1.SelectedNode
        If Not node Is Nothing Then
            If node.Level = 0 Then
                Dim objStage As New StageInfo
                If Not frmMap.CurrentNode.Tag Is Nothing AndAlso frmMap.CurrentNode.Tag.GetType.Name = objStage.GetType.Name Then
                    objStage = CType(frmMap.CurrentNode.Tag, StageInfo)
                    Dim typeName As String = node.Tag.GetType.Name
                    If typeName = "FeedBank" Then
                        Dim feedbankItem As FeedBank

                        feedbankItem = CType(node.Tag, FeedBank)
                        objStage.AddRation(feedbankItem.FeedLibItem.FeedID)
                    ElseIf typeName = "FeedMix" Then

                        Dim FeedMix As FeedMix

                        FeedMix = CType(node.Tag, FeedMix)
                        objStage.AddRation(FeedMix.MixName)

                    End If
                    frmRation.LoadRation(objStage.RationItems, 0)
                Else
                    Dim msg As String
                    msg = languageResourceManager.GetString("ERR_ADD_FEED_TO_STAGE")
                    If msg Is Nothing Then
                        msg = "You can only add a feed to an animal's stage of development."
                    End If
                    MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches only top-level nodes and stops at the first feed whose library FeedID equals
    ''' feedId. If nothing matches, the selection stays as it was.
    ''' </summary>
    Public Sub selectFeedNode(feedId As Decimal)

        For Each vNode As TreeNode In TreeView1.Nodes
            If vNode.Tag.GetType.Name = "FeedBank" Then
                Dim objFeedBank As FeedBank = vNode.Tag
                If objFeedBank.FeedLibItem.FeedID = feedId Then
                    TreeView1.SelectedNode = vNode
                    Exit For
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Works like selectFeedNode, but matches mixes by MixName among the top-level nodes.
    ''' </summary>
    Public Sub selectMixNode(mixName As String)

        For Each vNode As TreeNode In TreeView1.Nodes
            If vNode.Tag.GetType.Name = "FeedMix" Then
                Dim objFeedMix As FeedMix = vNode.Tag
                If objFeedMix.MixName = mixName Then
                    TreeView1.SelectedNode = vNode
                    Exit For
                End If
            End If
        Next

    End Sub
    Private Sub AddToRationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToRationToolStripMenuItem.Click

        AddFeedItemToRation()
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveToolStripMenuItem.Click
        DeleteFeedItem()
    End Sub

    Private Sub DuplicateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicateToolStripMenuItem.Click

        DuplicateFeedItem()
    End Sub

    Private Sub RenameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameToolStripMenuItem.Click
        RenameFeedItem()
    End Sub

    ''' <summary>
    ''' Stores the checkbox state in ShowMixIngredients and rebuilds the tree with selectLastRow =
    ''' True, so the selection moves to the last feed node.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged

        Try
            Dim objSettings As New RALRANIXSettings()
            objSettings.UserSettings.ShowMixIngredients = CheckBox5.Checked

            LoadUserFeedBank(True)

        Catch ex As Exception

            Dim msg As String
            msg = languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then
                msg = "An exception has occured."
            End If
            MessageBox.Show(msg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Owner-drawn painting. A selected node gets a coloured band and a bold NodeFont; every other
    ''' node gets a white band and a regular font.
    ''' </summary>
    Private Sub TreeView1_DrawNode(sender As Object, e As DrawTreeNodeEventArgs) Handles TreeView1.DrawNode
        Try

            ' With an empty tree there is nothing to paint.
            If TreeView1.Nodes.Count = 0 Then Exit Sub


            If (e.State And TreeNodeStates.Selected) <> 0 Then
                Dim statusColor As Color = Color.FromArgb(255, 216, 108)
                ' The band starts one pixel right of the node's bounds and keeps the full width.
                e.Graphics.FillRectangle(New SolidBrush(statusColor), e.Bounds.X + 1, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                ' The font is set only when it changes: under Mono each new NodeFont repaints the
                ' node, which would draw it again without end.
                If e.Node.NodeFont Is Nothing OrElse Not e.Node.NodeFont.Bold Then e.Node.NodeFont = New Font(TreeView1.Font, FontStyle.Bold)
                TextRenderer.DrawText(e.Graphics, e.Node.Text, TreeView1.Font, e.Bounds, Color.FromArgb(30, 57, 91), Color.Empty, TextFormatFlags.VerticalCenter)
            Else
                e.Graphics.FillRectangle(Brushes.White, e.Bounds.X + 1, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                ' As in the selected branch, the font is replaced only when it is unset or still
                ' bold. This avoids the repaint loop caused by assigning a new NodeFont.
                If e.Node.NodeFont Is Nothing OrElse e.Node.NodeFont.Bold Then e.Node.NodeFont = New Font(TreeView1.Font, FontStyle.Regular)
                TextRenderer.DrawText(e.Graphics, e.Node.Text, e.Node.NodeFont, e.Bounds, Color.FromArgb(30, 57, 91), Color.Empty, TextFormatFlags.VerticalCenter)
            End If
        Catch ex As Exception
            ' Errors while painting are shown without a localized prefix, only the exception text.
            MessageBox.Show(Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
