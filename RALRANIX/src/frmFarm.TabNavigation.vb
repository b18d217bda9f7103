' Keeps the docking tabs and the map tree in step: when the selected tab changes, the handler
' saves the farm, group, animal or stage object attached to the map's current node, then selects a
' tree node that fits the new tab. It remembers the last group, animal and stage nodes it saved,
' so returning to a tab restores that earlier node while its path still exists, and otherwise
' falls back to the first suitable node. Two shared flags, blnJustSaved and ManualTextChangeFlag,
' mark the spans where this code is changing selection or text itself. The last two routines build
' a numeric display format from a spinner and rewrite a set of text boxes in that format.
Imports RALRANIX.ClassDefinitions
Imports System.Globalization
Imports C1.C1PrintDocument
Imports C1.Win.FlexGrid
Imports C1.Win.C1Input
Imports C1.Win.C1Command
Imports RALRANIX.Foundation.Classes

Partial Public Class frmFarm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles every tab change. It picks the branch from the type name of the current node's Tag.
    ''' Each branch saves that object and then moves the tree selection to a node at the depth the
    ''' new tab works on: farm, group, animal or stage.
    ''' </summary>
    Private Sub C1DockingTab1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1DockingTab1.SelectedTabChanged
        ' Static, so the value lasts across calls. While it is True, any nested call that the tree
        ' selections below set off returns at once instead of saving and navigating again.
        Static blnSaving As Boolean = False

        ' The sender is the docking tab control itself, so its SelectedTab is already the page
        ' being moved to.
        Dim NewSelectedTab As C1DockingTabPage = DirectCast(DirectCast(sender, C1DockingTab).SelectedTab, C1DockingTabPage)

        If blnSaving Then
            Exit Sub
        End If

        'forces map change evt so not to process it twice
        If CommonHelper.MapNodeChanged Or blnSaving Then
            ' When the tab change comes from a map node change, only the page is recorded. Nothing
            ' is saved or reselected.
            _currentPage = NewSelectedTab
            Exit Sub
        End If
        ' Set before any selection is made. The Finally block clears it again even if a save
        ' throws.
        blnSaving = True
        Try
        ' With no current node, or a node with no data object, there is nothing to save. The tab
        ' is matched to a default node below the farm node instead.
        If frmMap.CurrentNode Is Nothing OrElse frmMap.CurrentNode.Tag Is Nothing Then
            'just set to what it should be
            'make sure items are present...
            Select Case NewSelectedTab.ToString
                ' Pages are compared by their ToString text here, but by Name in the save branch
                ' below.
                Case C1DockingTabPage1.ToString
                    frmMap.TreeView1.SelectedNode = frmMap.FarmNode
                Case C1DockingTabPage2.ToString
                    ' A farm with no groups (or animals or stages below) leaves the selection as
                    ' it is rather than selecting Nothing.
                    If frmMap.FirstGroupNode(frmMap.FarmNode) IsNot Nothing Then
                        frmMap.TreeView1.SelectedNode = frmMap.FirstGroupNode(frmMap.FarmNode)
                    End If

                Case C1DockingTabPage3.ToString
                    If frmMap.FirstAnimalNode(frmMap.FarmNode) IsNot Nothing Then
                        frmMap.TreeView1.SelectedNode = frmMap.FirstAnimalNode(frmMap.FarmNode)
                    End If

                Case C1DockingTabPage4.ToString
                    If frmMap.FirstStageNode(frmMap.FarmNode) IsNot Nothing Then
                        frmMap.TreeView1.SelectedNode = frmMap.FirstStageNode(frmMap.FarmNode)
                    End If

                Case Else
                    Exit Select
            End Select
        Else 'can simply save, it is the same node...
            'start save animal info
            'start save group info


            blnJustSaved = False 'reset flag


            Dim GroupNode As TreeNode
            Dim AnimalNode As TreeNode
            ' Found is shared by all the searches below. Only one inner Case runs per call, so it
            ' starts each search as False.
            Dim Found As Boolean = False
            ' Dispatch is on the runtime type name of the Tag object, so a type that is renamed or
            ' subclassed lands in no branch and nothing is saved.
            Select Case frmMap.CurrentNode.Tag.GetType.Name
                Case "FarmInfo"
                    ' The farm branch saves but keeps no "previous" node. Only the group, animal
                    ' and stage branches record one for later tab switches.
                    SaveFarmInfo(CType(frmMap.CurrentNode.Tag, FarmInfo))
                    blnJustSaved = True

                    'save first
                    'then check where we are moving to (node or tab does not matter)
                    Select Case NewSelectedTab.Name.ToString
                        Case C1DockingTabPage2.Name.ToString
                            'FirstGroupNode
                            'Came from Group Nav, go back to previous group
                            If Not objPreviousGroupNode Is Nothing Then
                                ' Groups are searched among the children of the second root node
                                ' of the tree. FullPath is split on Chr(92), the backslash
                                ' separator. For a path such as Root\Group A the group name is
                                ' segment 1.
                                For Each GroupNode In frmMap.TreeView1.Nodes(1).Nodes
                                    ' Only the group name is compared. The stored node is restored
                                    ' as long as a group with the same text still exists.
                                    If GroupNode.Text = objPreviousGroupNode.FullPath.Split(Chr(92))(1) Then
                                        Found = True
                                        Exit For
                                    End If
                                Next
                                If Found Then
                                    ' The stored node object is selected, not the matched node
                                    ' found by the loop.
                                    frmMap.TreeView1.SelectedNode = objPreviousGroupNode
                                Else
                                    ' If the remembered group was renamed or removed, the first
                                    ' group under the current node is used instead.
                                    If frmMap.FirstGroupNode(frmMap.CurrentNode) IsNot Nothing Then
                                        frmMap.TreeView1.SelectedNode = frmMap.FirstGroupNode(frmMap.CurrentNode)
                                    End If
                                End If
                            Else
                                If frmMap.FirstGroupNode(frmMap.CurrentNode) IsNot Nothing Then
                                    frmMap.TreeView1.SelectedNode = frmMap.FirstGroupNode(frmMap.CurrentNode)
                                End If
                            End If

                        Case C1DockingTabPage3.Name.ToString
                            'FirstAnimalNode 
                            'Came from Animal Nav, go back to previous animal
                            If Not objPreviousAnimalNode Is Nothing Then
                                For Each GroupNode In frmMap.TreeView1.Nodes(1).Nodes
                                    ' The group must match the remembered animal's group. It must
                                    ' also pass CheckNodeText against the current path, so an
                                    ' animal in another group is not restored when the current
                                    ' path already names a group.
                                    If GroupNode.Text = objPreviousAnimalNode.FullPath.Split(Chr(92))(1) And CheckNodeText(frmMap.CurrentNode.FullPath, 1, objPreviousAnimalNode.FullPath.Split(Chr(92))(1)) Then
                                        For Each AnimalNode In GroupNode.Nodes
                                            If AnimalNode.Text = objPreviousAnimalNode.FullPath.Split(Chr(92))(2) Then
                                                Found = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    ' Leaves the outer loop as soon as the inner loop has found
                                    ' the animal. Without this check the group loop would carry
                                    ' on.
                                    If Found Then Exit For
                                Next
                                If Found Then
                                    frmMap.TreeView1.SelectedNode = objPreviousAnimalNode
                                Else
                                    If frmMap.FirstAnimalNode(frmMap.CurrentNode) IsNot Nothing Then
                                        frmMap.TreeView1.SelectedNode = frmMap.FirstAnimalNode(frmMap.CurrentNode)
                                    End If
                                End If
                            Else
                                If frmMap.FirstAnimalNode(frmMap.CurrentNode) IsNot Nothing Then
                                    frmMap.TreeView1.SelectedNode = frmMap.FirstAnimalNode(frmMap.CurrentNode)
                                End If
                            End If

                        Case C1DockingTabPage4.Name.ToString
                            'FirstStageNode
                            'Came from Stage Nav, go back to previous stage
                            If Not objPreviousStageNode Is Nothing Then

                                For Each GroupNode In frmMap.TreeView1.Nodes(1).Nodes
                                    ' A stage is restored only if its group and animal both still
                                    ' exist by name and agree with the current path. For example,
                                    ' previous stage Root\Group A\Cow 7\Stage 2 is checked as
                                    ' segments 1, 2 and 3.
                                    If GroupNode.Text = objPreviousStageNode.FullPath.Split(Chr(92))(1) And CheckNodeText(frmMap.CurrentNode.FullPath, 1, objPreviousStageNode.FullPath.Split(Chr(92))(1)) Then
                                        For Each AnimalNode In GroupNode.Nodes
                                            ' Level 2 is also checked against the current path.
                                            ' This keeps the restored stage under the current
                                            ' animal when the current path is deep enough to name
                                            ' one.
                                            If AnimalNode.Text = objPreviousStageNode.FullPath.Split(Chr(92))(2) And CheckNodeText(frmMap.CurrentNode.FullPath, 2, objPreviousStageNode.FullPath.Split(Chr(92))(2)) Then
                                                Dim StageNode As TreeNode
                                                For Each StageNode In AnimalNode.Nodes
                                                    If StageNode.Text = objPreviousStageNode.FullPath.Split(Chr(92))(3) Then
                                                        Found = True
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                            If Found Then Exit For
                                        Next
                                    End If
                                    If Found Then Exit For
                                Next
                                If Found Then
                                    frmMap.TreeView1.SelectedNode = objPreviousStageNode
                                Else
                                    If frmMap.FirstStageNode(frmMap.CurrentNode) IsNot Nothing Then
                                        frmMap.TreeView1.SelectedNode = frmMap.FirstStageNode(frmMap.CurrentNode)
                                    End If
                                End If
                            Else
                                If frmMap.FirstStageNode(frmMap.CurrentNode) IsNot Nothing Then
                                    frmMap.TreeView1.SelectedNode = frmMap.FirstStageNode(frmMap.CurrentNode)
                                End If
                            End If

                        ' Staying on the farm tab, or moving to any other page, selects nothing
                        ' new.
                        Case Else

                    End Select

                Case "GroupInfo"
                    SaveGroupInfo(CType(frmMap.CurrentNode.Tag, GroupInfo))
                    ' The group just saved is remembered as both data and node. Coming back to the
                    ' group tab later restores it.
                    objPreviousGroupInfo = DirectCast(frmMap.CurrentNode.Tag, GroupInfo)
                    objPreviousGroupNode = frmMap.CurrentNode
                    blnJustSaved = True

                    Select Case NewSelectedTab.Name.ToString
                        Case C1DockingTabPage1.Name.ToString
                            'GroupNav --> FarmNav
                            frmMap.TreeView1.SelectedNode = frmMap.FarmNode
                        Case C1DockingTabPage3.Name.ToString
                            'GroupNav --> AnimalNav
                            If Not objPreviousAnimalNode Is Nothing Then
                                For Each GroupNode In frmMap.TreeView1.Nodes(1).Nodes
                                    ' From a group node, segment 1 of the current path is the
                                    ' group itself. So the remembered animal is restored only if
                                    ' it belongs to this group. For example, current Root\Group B
                                    ' and previous animal in Group A gives False, and the first
                                    ' animal is used instead.
                                    If GroupNode.Text = objPreviousAnimalNode.FullPath.Split(Chr(92))(1) And CheckNodeText(frmMap.CurrentNode.FullPath, 1, objPreviousAnimalNode.FullPath.Split(Chr(92))(1)) Then
                                        For Each AnimalNode In GroupNode.Nodes
                                            If AnimalNode.Text = objPreviousAnimalNode.FullPath.Split(Chr(92))(2) Then
                                                Found = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    If Found Then Exit For
                                Next
                                If Found Then
                                    frmMap.TreeView1.SelectedNode = objPreviousAnimalNode
                                Else
                                    ' Falls back to the first animal under the current group. If
                                    ' it has none, the selection stays unchanged.
                                    If frmMap.FirstAnimalNode(frmMap.CurrentNode) IsNot Nothing Then
                                        frmMap.TreeView1.SelectedNode = frmMap.FirstAnimalNode(frmMap.CurrentNode)
                                    End If
                                End If
                            Else
                                If frmMap.FirstAnimalNode(frmMap.CurrentNode) IsNot Nothing Then
                                    frmMap.TreeView1.SelectedNode = frmMap.FirstAnimalNode(frmMap.CurrentNode)
                                End If
                            End If

                        Case C1DockingTabPage4.Name.ToString
                            'GroupNav --> StageNav
                            If Not objPreviousStageNode Is Nothing Then
                                For Each GroupNode In frmMap.TreeView1.Nodes(1).Nodes
                                    ' From a group node, the current path has no segment 2. So the
                                    ' level 2 check in the next condition always passes, and only
                                    ' the group must match.
                                    If GroupNode.Text = objPreviousStageNode.FullPath.Split(Chr(92))(1) And CheckNodeText(frmMap.CurrentNode.FullPath, 1, objPreviousStageNode.FullPath.Split(Chr(92))(1)) Then
                                        For Each AnimalNode In GroupNode.Nodes
                                            If AnimalNode.Text = objPreviousStageNode.FullPath.Split(Chr(92))(2) And CheckNodeText(frmMap.CurrentNode.FullPath, 2, objPreviousStageNode.FullPath.Split(Chr(92))(2)) Then
                                                Dim StageNode As TreeNode
                                                For Each StageNode In AnimalNode.Nodes
                                                    If StageNode.Text = objPreviousStageNode.FullPath.Split(Chr(92))(3) Then
                                                        Found = True
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                            If Found Then Exit For
                                        Next
                                    End If
                                    If Found Then Exit For
                                Next
                                If Found Then
                                    frmMap.TreeView1.SelectedNode = objPreviousStageNode
                                Else
                                    If frmMap.FirstStageNode(frmMap.CurrentNode) IsNot Nothing Then
                                        frmMap.TreeView1.SelectedNode = frmMap.FirstStageNode(frmMap.CurrentNode)
                                    End If
                                End If
                            Else
                                If frmMap.FirstStageNode(frmMap.CurrentNode) IsNot Nothing Then
                                    frmMap.TreeView1.SelectedNode = frmMap.FirstStageNode(frmMap.CurrentNode)
                                End If
                            End If

                        Case Else

                    End Select

                Case "AnimalInfo"
                    SaveAnimalInfo(CType(frmMap.CurrentNode.Tag, AnimalInfo))
                    objPreviousAnimalInfo = DirectCast(frmMap.CurrentNode.Tag, AnimalInfo)
                    ' Remembers the saved animal so the animal tab can later return to it from the
                    ' farm, group or stage branches.
                    objPreviousAnimalNode = frmMap.CurrentNode
                    blnJustSaved = True

                    Select Case NewSelectedTab.Name.ToString
                        Case C1DockingTabPage1.Name.ToString
                            'AnimalNav --> FarmNav
                            'just select the farm node
                            frmMap.TreeView1.SelectedNode = frmMap.FarmNode

                        Case C1DockingTabPage2.Name.ToString
                            'AnimalNav --> GroupNav
                            'select the animal's group
                            frmMap.TreeView1.SelectedNode = frmMap.CurrentNode.Parent

                        Case C1DockingTabPage4.Name.ToString
                            'AnimalNav --> StageNav
                            'go to previous stage if any exist
                            'try selecting the animal's group/animal then previously selected stage

                            If Not objPreviousStageNode Is Nothing Then
                                For Each GroupNode In frmMap.TreeView1.Nodes(1).Nodes
                                    ' From an animal node both levels of the current path exist.
                                    ' The remembered stage is restored only if it sits under this
                                    ' same group and animal.
                                    If GroupNode.Text = objPreviousStageNode.FullPath.Split(Chr(92))(1) And CheckNodeText(frmMap.CurrentNode.FullPath, 1, objPreviousStageNode.FullPath.Split(Chr(92))(1)) Then
                                        For Each AnimalNode In GroupNode.Nodes
                                            If AnimalNode.Text = objPreviousStageNode.FullPath.Split(Chr(92))(2) And CheckNodeText(frmMap.CurrentNode.FullPath, 2, objPreviousStageNode.FullPath.Split(Chr(92))(2)) Then
                                                Dim StageNode As TreeNode
                                                For Each StageNode In AnimalNode.Nodes
                                                    If StageNode.Text = objPreviousStageNode.FullPath.Split(Chr(92))(3) Then
                                                        Found = True
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                            If Found Then Exit For
                                        Next
                                    End If
                                    If Found Then Exit For
                                Next
                                If Found Then
                                    frmMap.TreeView1.SelectedNode = objPreviousStageNode
                                Else
                                    If frmMap.FirstStageNode(frmMap.CurrentNode) IsNot Nothing Then
                                        ' Otherwise the first stage under the current animal is
                                        ' chosen. If it has none, the selection is left unchanged.
                                        frmMap.TreeView1.SelectedNode = frmMap.FirstStageNode(frmMap.CurrentNode)
                                    End If
                                End If
                            Else
                                If frmMap.FirstStageNode(frmMap.CurrentNode) IsNot Nothing Then
                                    frmMap.TreeView1.SelectedNode = frmMap.FirstStageNode(frmMap.CurrentNode)
                                End If
                            End If

                        Case Else
                    End Select

                Case "StageInfo"
                    SaveStageInfo(CType(frmMap.CurrentNode.Tag, StageInfo))
                    objPreviousStageInfo = DirectCast(frmMap.CurrentNode.Tag, StageInfo)
                    ' Remembers the stage so the stage tab can later return to it from other tabs.
                    objPreviousStageNode = frmMap.CurrentNode
                    blnJustSaved = True
                    Select Case NewSelectedTab.Name.ToString
                        Case C1DockingTabPage1.Name.ToString
                            'StageNav -> FarmNav
                            frmMap.TreeView1.SelectedNode = frmMap.FarmNode
                        Case C1DockingTabPage2.Name.ToString
                            '2 steps to GroupNav -> AnimalsNav -> GroupNav
                            frmMap.TreeView1.SelectedNode = frmMap.CurrentNode.Parent.Parent
                        Case C1DockingTabPage3.Name.ToString
                            '1 step to AnimalsNav -> StageNav -> AnimalsNav
                            frmMap.TreeView1.SelectedNode = frmMap.CurrentNode.Parent
                        Case Else
                    End Select

            End Select

        End If 'end all save logic...

        ' Recorded only after a normal finish. If a save throws, _currentPage keeps its old value.
        _currentPage = C1DockingTab1.SelectedTab()


        Finally
        ' Both flags are reset here, so blnJustSaved is True only during the node selections made
        ' above.
        blnSaving = False
        blnJustSaved = False
        End Try
    End Sub


    ''' <summary>
    ''' Compares segment intNode of a backslash path with strText. A path too short to have that
    ''' segment counts as a match. For example, "Root\Group A" at index 2 gives True, "Group A" at
    ''' index 1 gives True, and "Group B" at index 1 gives False.
    ''' </summary>
    Function CheckNodeText(ByVal strNode As String, ByVal intNode As Integer, ByVal strText As String) As String
        'checks current node text with text, used in nav logic
        If UBound(strNode.Split(Chr(92))) >= intNode Then
            If strNode.Split(Chr(92))(intNode) = strText Then
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Shared, so one value is seen by every frmFarm instance. The tab handler sets it only between
    ''' its Save call and the end of that call.
    ''' </summary>
    Public Shared blnJustSaved As Boolean
    ''' <summary>
    ''' Shared across instances. The formatting routine sets it False while it writes text itself
    ''' and sets it back to True afterwards.
    ''' </summary>
    Public Shared ManualTextChangeFlag As Boolean

    ''' <summary>
    ''' Rewrites each text box in GroupBox16 and GroupBox18, plus nine named text boxes, in the
    ''' current FeedNavFields_FormatString. The value is parsed with the invariant culture, so a
    ''' point is the decimal separator.
    ''' </summary>
    Public Sub FarmNavFields_ApplyFormat()
        Try
            ' Only direct TextBox children are reformatted. Other controls, and text boxes nested
            ' inside child containers, are skipped.
            For Each ctl As Control In GroupBox16.Controls
                If TypeOf (ctl) Is TextBox Then
                    Me.ManualTextChangeFlag = False
                    ' The "0" prefix turns empty text into 0 and ".5" into "0.5". For example,
                    ' text "3.456" with format "0.##" becomes "03.456", parses as 3.456 and is
                    ' written back as "3.46".
                    ctl.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + ctl.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                    Me.ManualTextChangeFlag = True
                End If
            Next
            For Each ctl As Control In GroupBox18.Controls
                If TypeOf (ctl) Is TextBox Then
                    Me.ManualTextChangeFlag = False
                    ctl.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + ctl.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
                    Me.ManualTextChangeFlag = True
                End If
            Next
            ' One flag change covers all nine named boxes below, instead of toggling it around
            ' each assignment.
            Me.ManualTextChangeFlag = False
            'Group Performance
            txtBweight.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + txtBweight.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
            txtPeakMilk.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + txtPeakMilk.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
            txtFirstConcWeight.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + txtFirstConcWeight.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
            txtCleanWoolProduce.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + txtCleanWoolProduce.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
            txtHairDepth.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + txtHairDepth.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
            txtWW.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + txtWW.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
            txtBirthWt.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + txtBirthWt.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
            txtMilkProduction.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + txtMilkProduction.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
            txtADG.Text = Format(Convert.ToDouble(RALRANIX.ClassDefinitions.CommonHelper.ToPoint("0" + txtADG.Text), System.Globalization.CultureInfo.InvariantCulture), RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
            Me.ManualTextChangeFlag = True
        Catch ex As Exception
            ' On any exception, the boxes not yet reached keep their text. The flag is still
            ' restored so later edits count as manual again.
            Me.ManualTextChangeFlag = True
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the format string actually changed. This tells the caller whether the
    ''' fields need reformatting. An unchanged value or an exception returns False.
    ''' </summary>
    Private Function SetFarmNavFieldsFormatString() As Boolean
        'does validation then also resets the farm navigation fields
        Try
            Dim strFF As String = ""
            ' One "#" per decimal place chosen in NumericUpDown1. For example, a value of 3 gives
            ' "###".
            For i As Integer = 1 To NumericUpDown1.Value
                strFF &= "#"
            Next
            If strFF.Length > 0 Then
                ' "#" places are optional, so "0.###" shows up to three decimals and drops
                ' trailing zeros. A value of 0 gives "0", which shows whole numbers only.
                strFF = "0." & strFF
            Else
                strFF = "0"
            End If
            If RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString <> strFF Then
                ' The shared CommonHelper format is replaced. The format routine above uses the
                ' new value on its next run.
                RALRANIX.ClassDefinitions.CommonHelper.FeedNavFields_FormatString = strFF
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function
End Class
