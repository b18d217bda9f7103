Imports RALRANIX.ClassDefinitions

''' <summary>
''' The farm tree (Map/GAS window). Nodes(0) names the simulation file and has no Tag. Nodes(1) is
''' the farm (FarmNode): its children are the groups (locations), theirs the animals and theirs the
''' stages, so a node's Level runs from FARM_LEVEL to STAGE_LEVEL. Each node's Tag is the FarmInfo,
''' GroupInfo, AnimalInfo or StageInfo of RALRANIXGlobal.Farm that it shows.
''' </summary>
Public Class frmMap

    ''' <summary>
    ''' True while the map itself moves frmFarm's quick-jump list, so that the list does not select a
    ''' node in turn.
    ''' </summary>
    Public Shared IgnoreAnGrStSelection As Boolean = False

    ''' <summary>
    ''' The node whose object frmFarm and frmRation show. RefreshMap clears it, so the first
    ''' selection after a rebuild saves nothing into the objects of the previous file.
    ''' </summary>
    Public CurrentNode As TreeNode
    Public FarmNode As TreeNode

    Private Sub frmMap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal : Exit Sub
        ' frmMDI shows this form after frmFarm, so the tabs set here are not reset by frmFarm_Load.
        RefreshMap()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from RALRANIXGlobal.Farm and selects the farm node.
    ''' </summary>
    Public Sub RefreshMap()
        Dim objGlobal As New RALRANIXGlobal

        CurrentNode = Nothing
        TreeView1.Nodes.Clear()
        ' frmFarm's tab changes go back to these nodes, which are no longer in the tree.
        frmFarm.objPreviousGroupNode = Nothing
        frmFarm.objPreviousAnimalNode = Nothing
        frmFarm.objPreviousStageNode = Nothing
        If objGlobal.Farm Is Nothing Then Exit Sub

        TreeView1.BeginUpdate()
        TreeView1.Nodes.Add(System.IO.Path.GetFileName(CommonHelper.CurrentSimulationFile))
        FarmNode = AddNode(TreeView1.Nodes, objGlobal.Farm)
        For Each objGroup As GroupInfo In objGlobal.Farm.Groups
            Dim groupNode As TreeNode = AddNode(FarmNode.Nodes, objGroup)
            For Each objAnimal As AnimalInfo In objGroup.Animals
                Dim animalNode As TreeNode = AddNode(groupNode.Nodes, objAnimal)
                For Each objStage As StageInfo In objAnimal.Stages
                    AddNode(animalNode.Nodes, objStage)
                Next
            Next
        Next
        TreeView1.ExpandAll()
        TreeView1.EndUpdate()

        TreeView1.SelectedNode = FarmNode
        ' Before the window has a handle the selection raises no AfterSelect.
        If CurrentNode IsNot FarmNode Then ShowNode(FarmNode)
    End Sub

    ''' <summary>
    ''' Adds a node named after objInfo (FarmInfo, GroupInfo, AnimalInfo or StageInfo) with objInfo
    ''' as its Tag.
    ''' </summary>
    Private Function AddNode(ByVal colNodes As TreeNodeCollection, ByVal objInfo As Object) As TreeNode
        Dim newNode As TreeNode = colNodes.Add(objInfo.Name)
        newNode.Tag = objInfo
        Return newNode
    End Function

    ''' <summary>
    ''' Adds a new group to a farm, animal to a group or stage to an animal, named uniquely after
    ''' the new object's default name, and returns its node. Stage nodes and the file node get no
    ''' child, and Nothing is returned.
    ''' </summary>
    Public Function AddChildNode(ByVal parentNode As TreeNode) As TreeNode
        Dim objChild As Object

        Select Case TypeName(parentNode.Tag)
            Case "FarmInfo"
                Dim objFarm As FarmInfo = parentNode.Tag
                Dim objGroup As New GroupInfo(True)
                objGroup.Name = objFarm.GetNextGroupName(objGroup.Name)
                objFarm.Groups.Add(objGroup)
                objChild = objGroup
            Case "GroupInfo"
                Dim objGroup As GroupInfo = parentNode.Tag
                Dim objAnimal As New AnimalInfo(True)
                objAnimal.Name = objGroup.GetNextAnimalName(objAnimal.Name)
                objGroup.Animals.Add(objAnimal)
                objChild = objAnimal
            Case "AnimalInfo"
                Dim objAnimal As AnimalInfo = parentNode.Tag
                Dim objStage As New StageInfo(True, objAnimal)
                objStage.Name = objAnimal.GetNextStageName(objStage.Name)
                objAnimal.Stages.Add(objStage)
                objChild = objStage
            Case Else
                Return Nothing
        End Select
        ' The defaults are metric: on an English farm they are converted as a unit change does.
        ' A group's walking distances come from the activity table, which is in the farm's unit
        ' already: they are taken from it again, as choosing an activity does.
        Dim objGlobal As New RALRANIXGlobal
        If objGlobal.Farm.Unit = CommonHelper.Unit_English Then
            objGlobal.Farm.Unit_Previous = CommonHelper.Unit_Metric
            objChild.ConvertUnits()
            objGlobal.Farm.Unit_Previous = CommonHelper.Unit_English
            If TypeOf objChild Is GroupInfo Then
                Dim objParams As EnvironParameters = New RALRANIXData().DisplayData.EnvironParams(objChild.PhysicalActivityType)
                objChild.WalkHorizontal = Decimal.Parse(objParams.WalkingFlat)
                objChild.WalkVertical = Decimal.Parse(objParams.WalkingSlope)
            End If
        End If

        parentNode.Expand()
        Return AddNode(parentNode.Nodes, objChild)
    End Function

    Public Function FirstGroupNode(ByVal node As TreeNode) As TreeNode
        Return FirstNodeAtLevel(node, CommonHelper.GROUP_LEVEL)
    End Function

    Public Function FirstAnimalNode(ByVal node As TreeNode) As TreeNode
        Return FirstNodeAtLevel(node, CommonHelper.ANIMAL_LEVEL)
    End Function

    Public Function FirstStageNode(ByVal node As TreeNode) As TreeNode
        Return FirstNodeAtLevel(node, CommonHelper.STAGE_LEVEL)
    End Function

    ''' <summary>
    ''' The first node of the level at or below node, searched depth first; Nothing if none.
    ''' </summary>
    Private Function FirstNodeAtLevel(ByVal node As TreeNode, ByVal intLevel As Integer) As TreeNode
        If node Is Nothing OrElse node.Level > intLevel Then Return Nothing
        If node.Level = intLevel Then Return node
        For Each childNode As TreeNode In node.Nodes
            Dim foundNode As TreeNode = FirstNodeAtLevel(childNode, intLevel)
            If foundNode IsNot Nothing Then Return foundNode
        Next
        Return Nothing
    End Function

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ShowNode(e.Node)
    End Sub

    ''' <summary>
    ''' Saves the level frmFarm shows, then loads the node's object into frmFarm (on its tab) and
    ''' its ration into frmRation. The farm node and the file node both show the whole farm.
    ''' </summary>
    Private Sub ShowNode(ByVal node As TreeNode)
        Dim objGlobal As New RALRANIXGlobal
        Dim lstRation As List(Of RationInfo)

        ' frmFarm's tab change handler only records the page while this is set.
        CommonHelper.MapNodeChanged = True
        IgnoreAnGrStSelection = True
        Try
            If CurrentNode IsNot Nothing Then frmFarm.SaveInputs()
            ' The loads below replace frmFarm's bindings. Under Mono a binding that
            ' DataBindings.Clear removes still writes its control's value back into its object
            ' when the control validates, so the old ones are stopped first.
            StopBindings(frmFarm)
            CurrentNode = node

            Select Case TypeName(node.Tag)
                Case "GroupInfo"
                    frmFarm.LoadGroupInfo(node.Tag)
                    lstRation = CType(node.Tag, GroupInfo).RationItems(True)
                Case "AnimalInfo"
                    frmFarm.LoadAnimalInfo(node.Tag)
                    lstRation = CType(node.Tag, AnimalInfo).RationItems(True)
                Case "StageInfo"
                    frmFarm.LoadStageInfo(node.Tag, node.Parent.Tag)
                    lstRation = CType(node.Tag, StageInfo).RationItems
                Case Else
                    frmFarm.LoadFarmInfo(objGlobal.Farm)
                    lstRation = objGlobal.Farm.RationItems(True)
            End Select

            ' A level's tab is open while the farm has a node of that level.
            With frmFarm.C1DockingTab1
                .TabPages(CommonHelper.GROUP_LEVEL).Enabled = FirstGroupNode(FarmNode) IsNot Nothing
                .TabPages(CommonHelper.ANIMAL_LEVEL).Enabled = FirstAnimalNode(FarmNode) IsNot Nothing
                .TabPages(CommonHelper.STAGE_LEVEL).Enabled = FirstStageNode(FarmNode) IsNot Nothing
                .SelectedIndex = node.Level
            End With

            ' Only a stage's own ration is edited; the others are its sums.
            frmRation.LoadRation(lstRation)
            frmRation.SetStageLevelUI(If(node.Tag, objGlobal.Farm).GetType.Name)

            SelectInQuickJump(node)
        Catch ex As Exception
            MessageBox.Show(ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            IgnoreAnGrStSelection = False
            CommonHelper.MapNodeChanged = False
        End Try
    End Sub

    ''' <summary>
    ''' The menu acts on the node under the pointer, which it selects first, and offers its child
    ''' level: a location under the farm, an animal under a location, a stage under an animal.
    ''' </summary>
    Private Sub cmsMap_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsMap.Opening
        Dim node As TreeNode = TreeView1.GetNodeAt(TreeView1.PointToClient(Cursor.Position))
        If node IsNot Nothing Then TreeView1.SelectedNode = node
        Select Case TypeName(If(TreeView1.SelectedNode Is Nothing, Nothing, TreeView1.SelectedNode.Tag))
            Case "FarmInfo"
                AddToolStripMenuItem.Text = "Add location"
            Case "GroupInfo"
                AddToolStripMenuItem.Text = "Add animal"
            Case "AnimalInfo"
                AddToolStripMenuItem.Text = "Add stage"
            Case Else
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' Adds the child, selects it and opens its name for editing, as frmFarm does for a first entry.
    ''' </summary>
    Private Sub AddToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click
        Dim newNode As TreeNode = AddChildNode(TreeView1.SelectedNode)
        TreeView1.SelectedNode = newNode
        newNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' Rebuilds frmFarm's quick-jump list ("group/animal/stage", from the objects' names) and
    ''' selects the node's entry when the list shows its level. The caller sets
    ''' IgnoreAnGrStSelection, so that the list does not select a node in turn.
    ''' </summary>
    Private Sub SelectInQuickJump(ByVal node As TreeNode)
        frmFarm.getGrAnSt()
        Dim strPath As String = ""
        Dim pathNode As TreeNode = node
        Do While pathNode IsNot Nothing AndAlso pathNode.Level > CommonHelper.FARM_LEVEL
            strPath = pathNode.Tag.Name & If(strPath = "", "", "/" & strPath)
            pathNode = pathNode.Parent
        Loop
        For i As Integer = 0 To frmFarm.C1ComboBox2.Items.Count - 1
            If CStr(frmFarm.C1ComboBox2.Items(i)) = strPath Then frmFarm.C1ComboBox2.SelectedIndex = i
        Next
    End Sub

    Private Sub StopBindings(ByVal ctl As Control)
        For Each ctlBinding As Binding In ctl.DataBindings
            ctlBinding.DataSourceUpdateMode = DataSourceUpdateMode.Never
        Next
        For Each child As Control In ctl.Controls
            StopBindings(child)
        Next
    End Sub

    Private Sub TreeView1_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit
        ' The file node is named by the file.
        If e.Node.Tag Is Nothing Then e.CancelEdit = True
    End Sub

    ''' <summary>
    ''' A new label renames the node's object. A blank label or a sibling's name is refused, as the
    ''' inputs find nodes by their names.
    ''' </summary>
    Private Sub TreeView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit
        ' Label is Nothing when the edit ends without a change.
        If e.Label Is Nothing Then Exit Sub
        If e.Label.Trim = String.Empty Then e.CancelEdit = True : Exit Sub
        For Each siblingNode As TreeNode In If(e.Node.Parent Is Nothing, TreeView1.Nodes, e.Node.Parent.Nodes)
            If siblingNode IsNot e.Node AndAlso siblingNode.Text = e.Label Then e.CancelEdit = True : Exit Sub
        Next

        e.Node.Tag.Name = e.Label
        ' Keeps frmFarm from writing the old farm name back on its next save.
        If e.Node Is FarmNode Then frmFarm.txtSetnFarmName.Text = e.Label
        ' The edit may end inside a selection, which keeps the flag up itself.
        Dim blnIgnore As Boolean = IgnoreAnGrStSelection
        IgnoreAnGrStSelection = True
        SelectInQuickJump(e.Node)
        IgnoreAnGrStSelection = blnIgnore
    End Sub

    Private Sub frmMap_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' As frmFarm and frmRation, closing minimizes unless the application or the MDI parent
        ' closes.
        If (frmMDI.ExitingRALRANIX = False And e.CloseReason <> CloseReason.MdiFormClosing) Or e.CloseReason = CloseReason.UserClosing Then
            frmMDI.MapGASToolStripMenuItem.Checked = False
            frmMDI.C1Command1.Pressed = False
            Me.WindowState = FormWindowState.Minimized
            e.Cancel = True
        End If
    End Sub

    Private Sub frmMap_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        CommonHelper.frmMap_Top = Me.Top
        CommonHelper.frmMap_Left = Me.Left
    End Sub

    Private Sub frmMap_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        CommonHelper.frmMap_Height = Me.Height
        CommonHelper.frmMap_Width = Me.Width
        If Me.WindowState = FormWindowState.Normal Then
            frmMDI.MapGASToolStripMenuItem.Checked = True
            frmMDI.C1Command1.Pressed = True
        End If
    End Sub

    Private Sub TreeView1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.MouseHover
        If CommonHelper.blnAutoSelect Then Me.BringToFront()
    End Sub
End Class
