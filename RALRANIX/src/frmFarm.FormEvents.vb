' Event handlers for the farm input window: a shared flag suppresses resize bookkeeping while the
' designer builds the controls. Closing the window only minimizes it, and unchecks the matching
' main-window menu items. Restoring it to normal size checks those items again. The three level
' tabs start disabled, so the tab-change handler can offer to create the missing location, animal
' or stage in the map tree before the change is allowed.
Option Explicit On 
Imports System.Runtime.InteropServices
Imports RALRANIX.ClassDefinitions

Partial Public Class frmFarm
    Inherits System.Windows.Forms.Form

    Private blnChangingBirthWeight As Boolean = False
    Private blnAllowManualChangesBreedValues As Boolean = False
    ''' <summary>
    ''' Shared across all instances; it is true only while InitializeComponent runs, so Resize
    ''' events raised during layout do not overwrite the stored size or touch the main window's menu
    ''' state.
    ''' </summary>
    Public Shared Constructing As Boolean

    Public Sub New()
        MyBase.New()

        Try
            Constructing = True
            InitializeComponent()
            Constructing = False
        Catch ee As Exception
            ' Cleared here as well so that a failed build does not leave later resizes ignored for
            ' good.
            Constructing = False
            MessageBox.Show(If(ee.InnerException IsNot Nothing, ee.InnerException.Message, ee.Message), CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub frmFarm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' And binds tighter than Or, so this reads (not exiting and not an MDI close) or a user
        ' close; a user close is therefore always turned into a minimize, even while the
        ' application is exiting.
        If (Not frmMDI.ExitingRALRANIX) And (e.CloseReason <> CloseReason.MdiFormClosing) Or (e.CloseReason = CloseReason.UserClosing) Then
            frmMDI.InputsToolStripMenuItem.Checked = False
            frmMDI.C1Command3.Pressed = False

            Me.WindowState = FormWindowState.Minimized
            e.Cancel = True
        End If
    End Sub

    Private Sub frmFarm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A minimized form is only restored here and skips initialization; the lists and tab
        ' states are set up on the non-minimized path.
        If WindowState = FormWindowState.Minimized Then
            WindowState = FormWindowState.Normal
        Else
            Dim globalRALRANIX As New RALRANIXGlobal 'Load some common variables
            Dim progressMSG As String = CommonHelper.languageResourceManager.GetString("PROGRESS_MSG_LOADING_LEGACY")
            If progressMSG Is Nothing Then progressMSG = "Loading Legacy Data..."
            frmMDI.UpdateProgress(80, progressMSG)
            LoadComboBoxes()
            LoadLanguageList()
            progressMSG = CommonHelper.languageResourceManager.GetString("PROGRESS_MSG_OPEN_APPLICATION")
            If progressMSG Is Nothing Then progressMSG = "Opening Application..."
            frmMDI.UpdateProgress(110, progressMSG)
            lblBacteriaEdit.Visible = False
            lblAminoEdit.Visible = False

            'Select first page
            C1DockingTab1.SelectedIndex = 0
            _currentPage = C1DockingTab1.SelectedTab
            ' These level tabs stay disabled until nodes exist, and a disabled tab is handled by
            ' SelectedIndexChanging instead of being shown.
            C1DockingTab1.TabPages(CommonHelper.GROUP_LEVEL).Enabled = False
            C1DockingTab1.TabPages(CommonHelper.ANIMAL_LEVEL).Enabled = False
            C1DockingTab1.TabPages(CommonHelper.STAGE_LEVEL).Enabled = False
        End If
    End Sub

    Private Sub frmFarm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' Position and size go into shared settings on every change so other code can read the
        ' last window geometry.
        CommonHelper.frmFarm_Top = Me.Top
        CommonHelper.frmFarm_Left = Me.Left
    End Sub

    Private Sub frmFarm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Not Constructing Then
            CommonHelper.frmFarm_Height = Me.Height
            CommonHelper.frmFarm_Width = Me.Width
            ' Returning to normal size re-checks the menu items that FormClosing cleared when it
            ' minimized the form.
            If Me.WindowState = FormWindowState.Normal Then
                frmMDI.InputsToolStripMenuItem.Checked = True
                frmMDI.C1Command3.Pressed = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scale factors are relative to 144 DPI and are handed back ByRef. At 96 DPI each factor is
    ''' 0.667, giving about 680 by 567 pixels; at 144 DPI the size is 1020 by 850. The minimum size
    ''' is pinned to the result, so the window cannot be shrunk below it.
    ''' </summary>
    Private Sub SetLocation(Optional ByRef DPIxF As Single = 1, Optional ByRef DPIyF As Single = 1)
        Dim g As Graphics = Me.CreateGraphics()
        DPIxF = g.DpiX / 144
        DPIyF = g.DpiY / 144
        g.Dispose()

        Me.Size = New Size(1020 * DPIxF, 850 * DPIyF)
        Me.MinimumSize = Me.Size
    End Sub

    Private Sub Controls_MouseHover(ByVal Sender As Object, ByVal e As System.EventArgs) Handles C1DockingTabPage1.MouseHover, C1DockingTabPage2.MouseHover, C1DockingTabPage3.MouseHover, C1DockingTabPage4.MouseHover
        If CommonHelper.blnAutoSelect Then
            Me.BringToFront()
        End If
    End Sub

    Private Sub C1DockingTab1_SelectedIndexChanging(ByVal sender As Object, ByVal e As C1.Win.C1Command.SelectedIndexChangingEventArgs) Handles C1DockingTab1.SelectedIndexChanging
        Try
            Dim newNode As TreeNode
            ' Without a selected map node there is no context to navigate from, so every tab
            ' change is refused.
            If frmMap.CurrentNode Is Nothing Then
                e.Cancel = True
                Exit Sub
            End If
            ' Enabled tabs change normally; a disabled one means no node exists at that level, so
            ' the user may create one.
            If Not C1DockingTab1.TabPages(e.NewIndex).Enabled Then
                newNode = Nothing
                If e.NewIndex = CommonHelper.GROUP_LEVEL Then
                    If MessageBox.Show("No Locations present. Do you like to add a new Location?", _
                                       If(CommonHelper.languageResourceManager.GetString("INFO_NAV_DISABLED"), "Navigation disabled!"), _
                                       MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        newNode = frmMap.AddChildNode(frmMap.FarmNode)
                    End If
                ElseIf e.NewIndex = CommonHelper.ANIMAL_LEVEL Then
                    If MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("INFO_NO_ANIMALS"), "No animals present. Do you like to add a new animal?"), _
                                       If(CommonHelper.languageResourceManager.GetString("INFO_NAV_DISABLED"), "Navigation disabled!"), _
                                       MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        Dim gNode As TreeNode
                        ' The new animal goes under the current location if one is selected,
                        ' otherwise under the first location, which is created if none exists.
                        If frmMap.CurrentNode.Level = CommonHelper.GROUP_LEVEL Then
                            gNode = frmMap.CurrentNode
                        Else
                            gNode = frmMap.FirstGroupNode(frmMap.FarmNode)
                            If gNode Is Nothing Then
                                gNode = frmMap.AddChildNode(frmMap.FarmNode)
                            End If
                        End If
                        newNode = frmMap.AddChildNode(gNode)
                    End If
                ElseIf e.NewIndex = CommonHelper.STAGE_LEVEL Then
                    If MessageBox.Show(If(CommonHelper.languageResourceManager.GetString("INFO_NO_STAGES"), "No stages present. Do you like to add a new stage of development?"), _
                                       If(CommonHelper.languageResourceManager.GetString("INFO_NAV_DISABLED"), "Navigation disabled!"), _
                                       MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        Dim aNode As TreeNode
                        ' Missing ancestors are created along the way. For example, from the farm
                        ' node with no locations, one confirmation adds a location, an animal
                        ' under it and then the stage.
                        If frmMap.CurrentNode.Level = CommonHelper.GROUP_LEVEL Then
                            aNode = frmMap.FirstAnimalNode(frmMap.CurrentNode)
                            If aNode Is Nothing Then
                                aNode = frmMap.AddChildNode(frmMap.CurrentNode)
                            End If
                        ElseIf frmMap.CurrentNode.Level = CommonHelper.ANIMAL_LEVEL Then
                            aNode = frmMap.CurrentNode
                        Else
                            Dim gNode As TreeNode
                            gNode = frmMap.FirstGroupNode(frmMap.FarmNode)
                            If gNode Is Nothing Then
                                gNode = frmMap.AddChildNode(frmMap.FarmNode)
                                aNode = frmMap.AddChildNode(gNode)
                            Else
                                aNode = frmMap.FirstAnimalNode(gNode)
                                If aNode Is Nothing Then
                                    aNode = frmMap.AddChildNode(gNode)
                                End If
                            End If
                        End If
                        newNode = frmMap.AddChildNode(aNode)
                    End If
                End If
                ' Declining the prompt leaves newNode empty and cancels the change. Otherwise the
                ' new node is selected, opened for label editing and expanded.
                If newNode Is Nothing Then
                    e.Cancel = True
                Else
                    frmMap.TreeView1.SelectedNode = newNode
                    frmMap.TreeView1.SelectedNode.BeginEdit()
                    frmMap.TreeView1.SelectedNode.Expand()
                End If
            End If
        Catch ee As Exception
            ' Any exception is only shown in a message; e.Cancel keeps whatever value it had
            ' before the error.
            MessageBox.Show(ee.Message)
        End Try
    End Sub
End Class
