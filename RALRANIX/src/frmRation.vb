' Shows and edits the ration of the node selected in the map window. The first grid holds one row
' per feed or mix, with its daily amount and percentage, and is bound directly to a List(Of
' RationInfo). A one-row totals grid sits below it, and its columns follow the first grid's
' widths. LoadRation is the entry point: it builds both grids once, binds the list and fills the
' totals row, which later edit handlers read back as the current total amount and percentage.
' Editing an amount recomputes every percentage, while editing a percentage rescales amounts and
' may redistribute other rows toward 100 according to the option checked in the percentage menu.
' Radio buttons switch the farm's ration basis, mass unit and energy unit, and each choice is
' mirrored on the farm form.
Imports RALRANIX.ClassDefinitions

Public Class frmRation
    Dim userInput As Boolean = False
    Dim currRationRow As Integer = -1
    ''' <summary>
    ''' Set to True before checking a unit radio button from code, so the matching CheckedChanged
    ''' handler exits once without converting. The handler clears the flag itself, so it covers only
    ''' the next event. The flags are public so that other forms can raise them before changing
    ''' these buttons.
    ''' </summary>
    Public ChangingMassUnit As Boolean = True
    Public ChangingRationBasis As Boolean = True
    Public ChangingEnergyUnit As Boolean = True
    ''' <summary>
    ''' These build-once guards let setupRationGrid and setupRationSummary create their columns a
    ''' single time. Load clears both guards so that the next LoadRation rebuilds the columns, for
    ''' example to pick up the farm's current mass unit in the Amount header.
    ''' </summary>
    Dim RationGridSetup As Boolean = False
    Dim RationSummarySetup As Boolean = False
    ''' <summary>
    ''' At most one of these four mode flags is set by setRationPercentage_AdjustOptions from the
    ''' saved user settings. getRationPercentage_AdjustOptions reloads them from the menu checks,
    ''' where none may be checked, and in that case all four are False.
    ''' </summary>
    Dim RationPercentage_ManualAdjust As Boolean = False
    Dim RationPercentage_AdjustAllRows As Boolean = False
    Dim RationPercentage_AdjustAllRowsAbove As Boolean = False
    Dim RationPercentage_AdjustAllRowsBelow As Boolean = False

    Private Sub frmRation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A load that arrives while the form is minimized only restores the window and skips the
        ' setup below.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal : Exit Sub

        Dim RALRANIXGlobal As New RALRANIXGlobal

        ' Without a loaded farm the grids and radio buttons are left untouched.
        If Not RALRANIXGlobal.Farm Is Nothing Then

            RationGridSetup = False
            RationSummarySetup = False

            ' The flag is raised around the programmatic check and cleared explicitly afterwards.
            ' If the radio button was already in that state, no event fires to consume the flag,
            ' and a leftover True would otherwise swallow the user's next real change.
            ChangingRationBasis = True
            If RALRANIXGlobal.Farm.RationBasis = CommonHelper.RationBasis_DM Then
                RadioButton1.Checked = True
            Else
                RadioButton2.Checked = True
            End If
            ChangingRationBasis = False

            ChangingMassUnit = True
            If RALRANIXGlobal.Farm.Unit = CommonHelper.Unit_Metric Then
                RadioButton3.Checked = True
            Else
                RadioButton4.Checked = True
            End If
            ChangingMassUnit = False

            ChangingEnergyUnit = True
            If RALRANIXGlobal.Farm.EnergyUnit = CommonHelper.EnergyUnit_Mcal Then
                RadioButton5.Checked = True
            Else
                RadioButton6.Checked = True
            End If
            ChangingEnergyUnit = False

            ' Loads the saved percentage adjustment option into the mode flags and ticks the
            ' matching item in the percentage options menu.
            setRationPercentage_AdjustOptions()
        End If
    End Sub


    Private Sub frmRation_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' The form's geometry is kept in CommonHelper on every move and resize, so the rest of the
        ' program can read the last known position and size.
        CommonHelper.frmRation_Height = Me.Height
        CommonHelper.frmRation_Width = Me.Width
        CommonHelper.frmRation_Top = Me.Top
        CommonHelper.frmRation_Left = Me.Left
    End Sub
    Private Sub frmRation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        SetLocation()
        CommonHelper.frmRation_Height = Me.Height
        CommonHelper.frmRation_Width = Me.Width
        CommonHelper.frmRation_Top = Me.Top
        CommonHelper.frmRation_Left = Me.Left
        ' The form comes back from being hidden by returning to Normal (FormClosing minimizes it
        ' instead of closing), so the MDI menu item and command are marked active again here.
        If Me.WindowState = FormWindowState.Normal Then
            frmMDI.RationToolStripMenuItem.Checked = True
            frmMDI.C1Command2.Pressed = True
        End If

    End Sub

    Private Sub SetLocation(Optional ByRef DPIxF As Single = 1, Optional ByRef DPIyF As Single = 1)
        ' The scale factors are relative to 144 DPI, so 96 DPI gives about 0.667, 144 gives 1 and
        ' 192 gives about 1.333. The parameters are ByRef so that setupRationGrid and
        ' setupRationSummary receive the same factors for header and row heights.
        Dim g As Graphics = Me.CreateGraphics
        DPIxF = g.DpiX / 144
        DPIyF = g.DpiY / 144

        ' Both panel heights use the horizontal factor. At 144 DPI the top panel is the container
        ' height minus 155 pixels, and at 96 DPI it is the container height minus about 103.
        C1SplitterPanel1.Height = C1SplitContainer1.Height - 155 * DPIxF
        C1SplitterPanel3.Height = C1SplitContainer2.Height - 30 * DPIxF

        ' The five buttons sit in one row at fixed offsets that are scaled by the factors. For
        ' example, the 384 pixel offset becomes 256 at 96 DPI.
        C1Button4.Location = New Point(3 * DPIxF, 7 * DPIyF)
        C1Button5.Location = New Point(112 * DPIxF, 7 * DPIyF)
        C1Button3.Location = New Point(137 * DPIxF, 7 * DPIyF)
        C1Button2.Location = New Point(260 * DPIxF, 7 * DPIyF)
        C1Button1.Location = New Point(384 * DPIxF, 7 * DPIyF)
    End Sub
    Private Sub frmRation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is turned into hiding. Unless the application is exiting or the MDI parent is
        ' closing, the form is minimized and the close is cancelled, and a close by the user is
        ' always cancelled. The MDI menu item and command are cleared so that Resize can set them
        ' again when the form is restored.
        If (frmMDI.ExitingRALRANIX = False And e.CloseReason <> CloseReason.MdiFormClosing) Or e.CloseReason = CloseReason.UserClosing Then
            frmMDI.RationToolStripMenuItem.Checked = False
            frmMDI.C1Command2.Pressed = False
            Me.WindowState = FormWindowState.Minimized
            e.Cancel = True
        End If
    End Sub
    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        ' This instance is made only to get the StageInfo type name, which is compared with the
        ' type name of the map node's tag.
        Dim TheType As New StageInfo

        ' Dropped files are refused. A drag is accepted as a copy only when the map's current node
        ' carries a StageInfo, because a ration can only be added at stage level.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.None
        ElseIf Not frmMap.CurrentNode.Tag Is Nothing Then
            If frmMap.CurrentNode.Tag.GetType().Name = TheType.GetType.Name Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Else ' data setup not correct...do not allow drop
            e.Effect = DragDropEffects.None
        End If

    End Sub
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        Dim TheType As New StageInfo

        If Not frmMap.CurrentNode.Tag Is Nothing AndAlso frmMap.CurrentNode.Tag.GetType().Name = TheType.GetType.Name Then
            'Get the data from the DataObject.
            TheType = CType(frmMap.CurrentNode.Tag, StageInfo)
            ' The drag payload is read as a Long feed ID. After it is added to the stage, the grid
            ' is reloaded from the stage's RationItems so that the new row and the new totals
            ' appear.
            Dim FeedID As Long = CLng(e.Data.GetData(GetType(Long)))
            TheType.AddRation(FeedID)
            LoadRation(TheType.RationItems)
        Else
            ' If the resource lookup returns Nothing, the English text is used instead. Every
            ' message in this form follows the same pattern.
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_ADD_FEED_TO_STAGE")
            If msg Is Nothing Then msg = "You can only add a feed to an animal's stage of development."
            MessageBox.Show(msg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub
    Private Sub DataGridView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        Try
            ' A right click selects the row under the pointer and shows the ration menu there,
            ' with its items set for that row. The menu is attached only while it is being shown
            ' and detached right after, so the grid has no context menu the rest of the time.
            If (e.Button = Windows.Forms.MouseButtons.Right) Then
                Dim hit = DataGridView1.HitTest(e.X, e.Y)
                If hit.Type = DataGridViewHitTestType.Cell AndAlso hit.RowIndex >= 0 Then
                    DataGridView1.ClearSelection()
                    DataGridView1.Rows(hit.RowIndex).Selected = True
                    DataGridView1.ContextMenuStrip = Me.cmsRation
                    setContextMenuItems(hit.RowIndex)
                    DataGridView1.ContextMenuStrip.Show(DataGridView1, New Point(e.X, e.Y))
                End If
                DataGridView1.ContextMenuStrip = Nothing
            ElseIf Not frmFeeds.dragging Then
                Dim hit = DataGridView1.HitTest(e.X, e.Y)
                If hit.Type = DataGridViewHitTestType.Cell AndAlso hit.RowIndex >= 0 Then
                    DataGridView1.ClearSelection()
                    DataGridView1.Rows(hit.RowIndex).Selected = True
                End If
            Else
                ' This branch handles a button released over this grid while the feeds window
                ' reports a drag in progress. The dragged item is handled by its type name: a
                ' library feed is added by its FeedID and a mix by its MixName. Any other type
                ' adds nothing, but the ration is still reloaded.
                Dim TheType As New StageInfo

                If Not frmMap.CurrentNode.Tag Is Nothing AndAlso frmMap.CurrentNode.Tag.GetType().Name = TheType.GetType.Name Then
                    TheType = CType(frmMap.CurrentNode.Tag, StageInfo)

                    Select Case frmFeeds.draggedItem.GetType().Name
                        Case "FeedLibItemCal"
                            Dim fi = CType(frmFeeds.draggedItem, FeedLibItemCal)
                            TheType.AddRation(fi.FeedID)
                        Case "FeedMix"
                            Dim fm = CType(frmFeeds.draggedItem, FeedMix)
                            TheType.AddRation(fm.MixName)
                    End Select

                    LoadRation(TheType.RationItems)
                Else
                    Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_ADD_FEED_TO_STAGE")
                    If msg Is Nothing Then msg = "You can only add a feed to an animal's stage of development."
                    MessageBox.Show(msg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                frmFeeds.dragging = False
            End If
        Catch ex As Exception
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then msg = "An exception has occured."
            MessageBox.Show(msg & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The drag flag and the cursor are reset whether the add succeeded, failed or never
            ' ran, so a failed drop cannot leave the feeds window believing a drag is still going
            ' on.
            frmFeeds.dragging = False
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The list is bound to the grid rather than copied into it. Grid edits therefore write into
    ''' the RationInfo objects themselves, and the move up and move down actions reorder this same
    ''' list. firstDisplayedRow lets callers keep the scroll position, and it must be a valid row
    ''' index whenever the list is not empty.
    ''' </summary>
    Public Sub LoadRation(ByRef lstRation As List(Of RationInfo), Optional firstDisplayedRow As Integer = 0)

        Dim rationBS As New BindingSource()
        Dim TotalAmount As Decimal = 0
        Dim TotalPercent As Decimal = 0

        Try
            ' The columns and their DataPropertyName mappings must exist before the data source is
            ' bound, or the grid would show no bound values.
            setupRationGrid()

            ' The totals are summed from the list itself, not from the grid, before binding. They
            ' are then handed to the summary row.
            For Each row In lstRation
                TotalAmount = TotalAmount + row.FeedAmount
                TotalPercent = TotalPercent + row.FeedPercent
            Next

            rationBS.DataSource = lstRation
            If DataGridView1.DataSource IsNot Nothing Then
                ' Binding on the old source is suspended before the source is replaced, and
                ' binding on the new source is resumed if it comes in suspended.
                DataGridView1.BindingContext(DataGridView1.DataSource).SuspendBinding()
            End If
            DataGridView1.DataBindings.Clear()
            DataGridView1.DataSource = rationBS
            If DataGridView1.BindingContext(DataGridView1.DataSource).IsBindingSuspended Then
                DataGridView1.BindingContext(DataGridView1.DataSource).ResumeBinding()
            End If

            If DataGridView1.Rows.Count > 0 Then
                ' The scroll index is set only when rows exist, because the grid accepts only an
                ' index of an existing row.
                DataGridView1.FirstDisplayedScrollingRowIndex = firstDisplayedRow
            End If
            ' Under Mono the grid does not repaint by itself for a new data source.
            DataGridView1.Refresh()

            loadRationSummary(TotalAmount, TotalPercent)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' This method does its work only while RationGridSetup is False. The Amount header follows the
    ''' farm's mass unit at build time, and later unit changes update that header in the
    ''' RadioButton3 handler instead.
    ''' </summary>
    Private Sub setupRationGrid()
        If RationGridSetup = False Then
            Dim DPIxF As Single = 1
            Dim DPIyF As Single = 1
            SetLocation(DPIxF, DPIyF)
            RationGridSetup = True
            ' The totals columns copy these widths, so they are rebuilt after them; until then the
            ' width handler leaves them alone.
            RationSummarySetup = False
            With DataGridView1
                ' Automatic column generation is turned off so that only the five columns below
                ' appear. Each column is tied to a RationInfo property through DataPropertyName.
                .AutoGenerateColumns = False
                .Columns.Clear()

                Dim strColName As String = CommonHelper.languageResourceManager.GetString("STR_FEED_NAME")
                If strColName Is Nothing Then strColName = "Feed Name"
                .Columns.Add("FeedName", strColName)

                Dim RALRANIXGlobal As New RALRANIXGlobal
                If RALRANIXGlobal.Farm.Unit = CommonHelper.Unit_Metric Then
                    strColName = CommonHelper.languageResourceManager.GetString("STR_AMOUNT_KG_DAY")
                    If strColName Is Nothing Then strColName = "kg/day"
                Else
                    strColName = CommonHelper.languageResourceManager.GetString("STR_AMOUNT_LB_DAY")
                    If strColName Is Nothing Then strColName = "lb/day"
                End If
                ' The column names used here (FeedName, Amount, Percentage, FeedID, MixName) are
                ' the keys that every handler in this form uses to read and write cells, so
                ' renaming one means changing all of those lookups.
                .Columns.Add("Amount", strColName)

                strColName = CommonHelper.languageResourceManager.GetString("STR_PERCENT")
                If strColName Is Nothing Then strColName = "%"
                .Columns.Add("Percentage", strColName)

                strColName = CommonHelper.languageResourceManager.GetString("STR_FEED_ID")
                If strColName Is Nothing Then strColName = "Feed ID"
                .Columns.Add("FeedID", strColName)

                strColName = CommonHelper.languageResourceManager.GetString("STR_MIX_NAME")
                If strColName Is Nothing Then strColName = "Mix Name"
                .Columns.Add("MixName", strColName)

                .Columns("FeedName").DataPropertyName = "FeedName"
                .Columns("Amount").DataPropertyName = "FeedAmount"
                .Columns("Percentage").DataPropertyName = "FeedPercent"
                .Columns("FeedID").DataPropertyName = "FeedID"
                .Columns("MixName").DataPropertyName = "MixName"

                ' The feed name is read-only. Amount and Percentage are editable and typed as
                ' Decimal, so the validation and end-edit handlers can treat their values as
                ' numbers.
                With .Columns("FeedName")
                    .MinimumWidth = 110
                    .Resizable = DataGridViewTriState.True
                    .ReadOnly = True
                    .DefaultCellStyle.BackColor = Color.LightSteelBlue
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                With .Columns("Amount")
                    .MinimumWidth = 90
                    .Resizable = DataGridViewTriState.True
                    .ReadOnly = False
                    .ValueType = GetType(Decimal)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString
                End With

                With .Columns("Percentage")
                    .MinimumWidth = 90
                    .Resizable = DataGridViewTriState.True
                    .ReadOnly = False
                    .ValueType = GetType(Decimal)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString
                End With

                ' FeedID and MixName are bound but hidden, so each row still carries its
                ' identifiers without showing them.
                .Columns("FeedID").Visible = False
                .Columns("MixName").Visible = False
                ' Mono's fill also shares the width out to hidden columns; these take none of it.
                .Columns("FeedID").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .Columns("MixName").AutoSizeMode = DataGridViewAutoSizeColumnMode.None

                ' The header and row heights are 30 pixels at 144 DPI, scaled by the same factor
                ' as the panels, for example 20 pixels at 96 DPI.
                .ColumnHeadersHeight = 30 * DPIxF
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .RowTemplate.Height = 30 * DPIxF
                .ColumnHeadersHeight = 30 * DPIxF
                .AllowUserToResizeRows = True

                .CellBorderStyle = DataGridViewCellBorderStyle.Single

            End With
        End If
    End Sub
    ''' <summary>
    ''' Replaces the single totals row with the given totals under the literal label "Total". The
    ''' percentage turns red only when it is positive and more than 0.001 away from 100. For
    ''' example, 99.5 is red, 100.0005 stays black, and 0 stays black because an empty or all-zero
    ''' ration is not flagged.
    ''' </summary>
    Private Sub loadRationSummary(ByVal totalAmount As Decimal, ByVal totalPercent As Decimal)
        Const PercentThreshold As Decimal = 0.001D
        setupRationSummary()
        DataGridView2.Rows.Clear()
        DataGridView2.Rows.Add("Total", totalAmount, totalPercent)
        If totalPercent > 0 AndAlso Math.Abs(totalPercent - 100) > PercentThreshold Then
            DataGridView2.Columns("TotalPercentage").DefaultCellStyle.ForeColor = Color.Red
        Else
            DataGridView2.Columns("TotalPercentage").DefaultCellStyle.ForeColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' This method runs only while RationSummarySetup is False. It copies the first three ration
    ''' column widths at build time, and DataGridView1_ColumnWidthChanged keeps them in step
    ''' afterwards. Because it reads DataGridView1's columns by name, it needs setupRationGrid to
    ''' have run first.
    ''' </summary>
    Private Sub setupRationSummary()
        If RationSummarySetup = False Then
            Dim DPIxF As Single = 1
            Dim DPIyF As Single = 1
            SetLocation(DPIxF, DPIyF)

            RationSummarySetup = True
            With DataGridView2
                .Columns.Clear()

                Dim col As New DataGridViewTextBoxColumn
                col.Name = "Total"
                col.Width = DataGridView1.Columns("FeedName").Width
                col.ReadOnly = True
                col.DefaultCellStyle.BackColor = Color.LightSteelBlue
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Dim style As New DataGridViewCellStyle
                ' The bold label font is built from the totals grid's own font family and size.
                style.Font = New Font(.Font.FontFamily, .Font.Size, FontStyle.Bold)
                col.DefaultCellStyle.ApplyStyle(style)

                .Columns.Add(col)

                col = New DataGridViewTextBoxColumn
                col.Name = "TotalAmount"
                col.ValueType = GetType(Decimal)
                col.Width = DataGridView1.Columns("Amount").Width
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString
                .Columns.Add(col)

                col = New DataGridViewTextBoxColumn
                col.Name = "TotalPercentage"
                col.ValueType = GetType(Decimal)
                col.Width = DataGridView1.Columns("Percentage").Width
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString
                .Columns.Add(col)

                .RowTemplate.Height = 30 * DPIxF
            End With
        End If
    End Sub
    ''' <summary>
    ''' This handler acts only after the summary columns exist. Before that, the lookups by name
    ''' would find no columns.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        If RationSummarySetup = True Then
            DataGridView2.Columns("Total").Width = DataGridView1.Columns("FeedName").Width
            DataGridView2.Columns("TotalAmount").Width = DataGridView1.Columns("Amount").Width
            DataGridView2.Columns("TotalPercentage").Width = DataGridView1.Columns("Percentage").Width
        End If
    End Sub
    ''' <summary>
    ''' A total amount must parse as a decimal and be zero or more, and a total percentage must be
    ''' between 0 and 100. Setting e.Cancel keeps the cell in edit mode until a valid value is
    ''' entered.
    ''' </summary>
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        Try
            Dim AmtDecimal As Decimal = 0
            Dim PercentDecimal As Decimal = 0

            If DataGridView2.Columns(e.ColumnIndex).Name = "TotalAmount" Then
                If Not Decimal.TryParse(e.FormattedValue.ToString(), AmtDecimal) OrElse AmtDecimal < 0 Then
                    Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_POSITIVE_INTEGER_REQD")
                    If msg Is Nothing Then msg = "Please enter a positive integer value."
                    MessageBox.Show(msg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "TotalPercentage" Then
                If Not Decimal.TryParse(e.FormattedValue.ToString(), PercentDecimal) OrElse PercentDecimal < 0 OrElse PercentDecimal > 100 Then
                    Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_INVALID_PERCENTAGE_VALUE")
                    If msg Is Nothing Then msg = "Please enter a valid percentage value from 0 - 100."
                    MessageBox.Show(msg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then msg = "An exception has occured."
            MessageBox.Show(msg & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Spreads a typed total back onto the ration rows. Each branch first ends the edit so that the
    ''' typed value has been committed to the cell before it is read.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        Try
            DataGridView2.EndEdit()
            Dim RowNum As Integer

            If DataGridView2.Columns(e.ColumnIndex).Name = "TotalAmount" Then
                Dim AmtDecimal As Decimal = CType(DataGridView2.Rows(e.RowIndex).Cells("TotalAmount").Value, Decimal)

                DataGridView2.Columns("TotalAmount").DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString

                ' A zero total amount clears every row's amount and percentage, and also the total
                ' percentage.
                If AmtDecimal = 0 Then
                    For RowNum = 0 To DataGridView1.Rows.Count - 1
                        DataGridView1.Rows(RowNum).Cells("Amount").Value = 0
                        DataGridView1.Rows(RowNum).Cells("Percentage").Value = 0
                    Next
                    DataGridView2.Rows(e.RowIndex).Cells("TotalPercentage").Value = CType(0, Decimal)
                Else
                    Dim PercentDecimal As Decimal = CType(DataGridView2.Rows(e.RowIndex).Cells("TotalPercentage").Value, Decimal)
                    ' Each row's amount becomes its share of the current total percentage times
                    ' the new total, and row percentages stay as they are. For example, with a new
                    ' total of 20 and a total percentage of 100, a row at 25 gets an amount of 5.
                    If PercentDecimal > 0 Then
                        Dim RowAmt As Decimal = 0
                        For RowNum = 0 To DataGridView1.Rows.Count - 1
                            RowAmt = (DataGridView1.Rows(RowNum).Cells("Percentage").Value / PercentDecimal) * AmtDecimal
                            DataGridView1.Rows(RowNum).Cells("Amount").Value = RowAmt
                        Next
                    Else
                        ' spread evenly across all rows when percentage is zero
                        Dim RowPer As Decimal = 0
                        ' With four rows, RowPer is 25, so a total of 20 gives each row 0.25 × 20
                        ' = 5. With no rows, RowPer stays 0 and the loop does nothing.
                        If DataGridView1.Rows.Count > 0 Then RowPer = 100 / DataGridView1.Rows.Count
                        For RowNum = 0 To DataGridView1.Rows.Count - 1
                            DataGridView1.Rows(RowNum).Cells("Amount").Value = (RowPer / 100) * AmtDecimal
                            DataGridView1.Rows(RowNum).Cells("Percentage").Value = RowPer
                        Next
                        DataGridView2.Rows(e.RowIndex).Cells("TotalPercentage").Value = 100
                    End If
                End If
            ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "TotalPercentage" Then
                Dim TotalAmount As Decimal = 0
                Dim TotalPercent As Decimal = 0
                ' A typed total percentage of zero clears all rows. Any other value only scales
                ' every amount by value/100, so 50 halves them. Row percentages are not touched,
                ' which is why the percentage cell is then overwritten with the sum of the row
                ' percentages, and the total amount with the sum of the new amounts.
                Dim PercentDecimal As Decimal = CType(DataGridView2.Rows(e.RowIndex).Cells("TotalPercentage").Value, Decimal)

                DataGridView2.Columns("TotalPercentage").DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString

                If PercentDecimal = 0 Then
                    For RowNum = 0 To DataGridView1.Rows.Count - 1
                        DataGridView1.Rows(RowNum).Cells("Amount").Value = 0
                        DataGridView1.Rows(RowNum).Cells("Percentage").Value = 0
                    Next
                    DataGridView2.Rows(e.RowIndex).Cells("TotalAmount").Value = CType(0, Decimal)
                Else
                    Dim AmtNew As Decimal

                    For RowNum = 0 To DataGridView1.Rows.Count - 1
                        TotalPercent = TotalPercent + DataGridView1.Rows(RowNum).Cells("Percentage").Value
                    Next

                    For RowNum = 0 To DataGridView1.Rows.Count - 1
                        AmtNew = CType((PercentDecimal / 100) * DataGridView1.Rows(RowNum).Cells("Amount").Value, Decimal)
                        DataGridView1.Rows(RowNum).Cells("Amount").Value = AmtNew
                        TotalAmount = TotalAmount + AmtNew
                    Next

                    DataGridView2.Rows(e.RowIndex).Cells("TotalAmount").Value = TotalAmount
                    DataGridView2.Rows(e.RowIndex).Cells("TotalPercentage").Value = TotalPercent
                End If
            End If
        Catch ex As Exception
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then msg = "An exception has occured."
            MessageBox.Show(msg & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same rules as the totals grid: amounts must be zero or more, and percentages
    ''' must be between 0 and 100. Setting e.Cancel keeps the editor open.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Try
            Dim AmtDecimal As Decimal = 0
            Dim PercentDecimal As Decimal = 0
            If DataGridView1.Columns(e.ColumnIndex).Name = "Amount" Then
                If Not Decimal.TryParse(e.FormattedValue.ToString(), AmtDecimal) OrElse AmtDecimal < 0 Then
                    Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_POSITIVE_INTEGER_REQD")
                    If msg Is Nothing Then msg = "Please enter a positive integer value."
                    MessageBox.Show(msg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "Percentage" Then
                If Not Decimal.TryParse(e.FormattedValue.ToString(), PercentDecimal) OrElse PercentDecimal > 100 OrElse PercentDecimal < 0 Then
                    Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_INVALID_PERCENTAGE_VALUE")
                    If msg Is Nothing Then msg = "Please enter a valid percentage value from 0 - 100"
                    MessageBox.Show(msg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then msg = "An exception has occured."
            MessageBox.Show(msg & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Try
            DataGridView1.EndEdit()
            Dim RowNum As Integer
            ' After an amount edit, the amounts are summed after rounding each to
            ' CommonHelper.Precision, and each percentage becomes amount × 100 / total. For
            ' example, amounts 3 and 1 give 75 and 25. When the total is zero, every percentage is
            ' set to 0.
            If DataGridView1.Columns(e.ColumnIndex).Name = "Amount" Then
                Dim AmtTotal As Decimal = 0
                Dim PercentTotal As Decimal = 0
                DataGridView1.Columns("Amount").DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString

                For RowNum = 0 To DataGridView1.Rows.Count - 1
                    AmtTotal = AmtTotal + Decimal.Round(DataGridView1.Rows(RowNum).Cells("Amount").Value, CommonHelper.Precision)
                Next
                For RowNum = 0 To DataGridView1.Rows.Count - 1
                    Dim PercentRow As Decimal = 0
                    If AmtTotal > 0 Then PercentRow = CType(DataGridView1.Rows(RowNum).Cells("Amount").Value, Decimal) * 100 / AmtTotal
                    PercentTotal = PercentTotal + PercentRow
                    DataGridView1.Rows(RowNum).Cells("Percentage").Value = Decimal.Round(PercentRow, CommonHelper.Precision)
                Next
                loadRationSummary(AmtTotal, PercentTotal)
            ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "Percentage" Then
                Dim TotalAmount As Decimal = 0
                Dim TotalPercent As Decimal = 0
                Dim NewAmount As Decimal = 0
                Dim NewAmount_Current As Decimal = 0
                Dim OldAmount_Current As Decimal = 0
                Dim delta As Decimal = 0.001D

                DataGridView1.Columns("Percentage").DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString

                ' The totals row still holds the values from before this edit, so NewAmount is the
                ' amount that 100 percent represents. For example, a total of 10 at 100 percent
                ' gives 10, and a total of 10 at 50 percent gives 20.
                TotalAmount = DataGridView2.Rows(0).Cells("TotalAmount").Value
                TotalPercent = DataGridView2.Rows(0).Cells("TotalPercentage").Value
                If TotalPercent > 0 Then NewAmount = 100 / TotalPercent * TotalAmount

                ' The total percentage is rebuilt from the rows, which now include the edited
                ' value.
                TotalPercent = 0

                'add all the percentages together and recalculate the amounts 
                For RowNum = 0 To DataGridView1.Rows.Count - 1
                    TotalPercent = TotalPercent + Decimal.Round(DataGridView1.Rows(RowNum).Cells("Percentage").Value, CommonHelper.Precision)
                Next

                ' The edited row's amount follows its new percentage. Raising a row from 50 to 60
                ' in a ration of 10 at 100 percent gives 60 × 10 / 100 = 6.
                NewAmount_Current = CType(DataGridView1.Rows(e.RowIndex).Cells("Percentage").Value, Decimal) * NewAmount / 100
                OldAmount_Current = DataGridView1.Rows(e.RowIndex).Cells("Amount").Value

                DataGridView1.Rows(e.RowIndex).Cells("Amount").Value = Decimal.Round(NewAmount_Current, CommonHelper.Precision)

                ' The new total replaces the edited row's old amount with its unrounded new
                ' amount. Continuing the example, 10 − 5 + 6 = 11, shown against a total
                ' percentage of 110.
                NewAmount = TotalAmount - OldAmount_Current + NewAmount_Current

                loadRationSummary(NewAmount, TotalPercent)

                ' When the total percentage lands more than 0.001 away from 100, the checked menu
                ' option is read. Any state except manual, including no option checked, calls
                ' SetPercentageTo100 for the edited row. The example total of 110 would be brought
                ' back to 100 there.
                If Math.Abs(TotalPercent - 100) > delta Then
                    ' need to sync the other rows
                    getRationPercentage_AdjustOptions()

                    If RationPercentage_ManualAdjust = False Then
                        SetPercentageTo100(e.RowIndex)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then msg = "An exception has occured."
            MessageBox.Show(msg & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' DataSource.DataSource reaches through the BindingSource to the bound List(Of RationInfo), so
    ''' the row's position can be found. Remove is offered at any level. Move up and move down,
    ''' together with their separator, appear only when the current node is a stage, and they are
    ''' disabled for the first and the last row respectively.
    ''' </summary>
    Private Sub setContextMenuItems(ByVal RowNum As Integer)
        Dim RationList As List(Of RationInfo) = DataGridView1.DataSource.DataSource
        Dim RowRation As RationInfo = DataGridView1.Rows(RowNum).DataBoundItem

        cmsRation.Items("RemoveFromRationToolStripMenuItem").Visible = True
        cmsRation.Items("RemoveFromRationToolStripMenuItem").Enabled = True
        If Not frmMap.CurrentNode Is Nothing AndAlso Not frmMap.CurrentNode.Tag Is Nothing AndAlso frmMap.CurrentNode.Tag.GetType().Name = "StageInfo" Then
            cmsRation.Items("MoveUpRationToolStripMenuItem").Visible = True
            cmsRation.Items("MoveDownRationToolStripMenuItem").Visible = True
            cmsRation.Items("SeparatorToolStripMenuItem").Visible = True
            cmsRation.Items("MoveUpRationToolStripMenuItem").Enabled = True
            cmsRation.Items("MoveDownRationToolStripMenuItem").Enabled = True
            cmsRation.Items("SeparatorToolStripMenuItem").Enabled = True

            Dim I_Position As Integer = RationList.IndexOf(RowRation)

            If I_Position = 0 Then
                cmsRation.Items("MoveUpRationToolStripMenuItem").Enabled = False
            End If
            If I_Position = RationList.Count - 1 Then
                cmsRation.Items("MoveDownRationToolStripMenuItem").Enabled = False
            End If
        Else
            cmsRation.Items("MoveUpRationToolStripMenuItem").Visible = False
            cmsRation.Items("MoveDownRationToolStripMenuItem").Visible = False
            cmsRation.Items("SeparatorToolStripMenuItem").Visible = False
            cmsRation.Items("MoveUpRationToolStripMenuItem").Enabled = False
            cmsRation.Items("MoveDownRationToolStripMenuItem").Enabled = False
            cmsRation.Items("SeparatorToolStripMenuItem").Enabled = False
        End If

    End Sub
    Private Sub RemoveFromRationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFromRationToolStripMenuItem.Click
        Try
            If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
            ' The row's bound RationInfo is the object that its owner is asked to remove.
            Dim R_Selected As RationInfo = DataGridView1.SelectedRows(0).DataBoundItem

            Dim blnChanged As Boolean = False
            Dim strNodeType As String = ""
            ' The owner is chosen by the type name of the current node's tag. When there is no
            ' current node or no tag, the farm node's tag type is used, and the FarmInfo case
            ' reads the farm node directly. A tag of any other type changes nothing.
            If Not frmMap.CurrentNode Is Nothing AndAlso Not frmMap.CurrentNode.Tag Is Nothing Then
                strNodeType = frmMap.CurrentNode.Tag.GetType().Name
            Else
                strNodeType = frmMap.FarmNode.Tag.GetType().Name
            End If

            Select Case strNodeType
                Case GetType(StageInfo).Name
                    Dim S_Stage As StageInfo = CType(frmMap.CurrentNode.Tag, StageInfo)
                    S_Stage.RemoveRation(R_Selected)
                    blnChanged = True
                Case GetType(AnimalInfo).Name
                    Dim A_Animal As AnimalInfo = CType(frmMap.CurrentNode.Tag, AnimalInfo)
                    A_Animal.RemoveRation(R_Selected)
                    blnChanged = True
                Case GetType(GroupInfo).Name
                    Dim G_Group As GroupInfo = CType(frmMap.CurrentNode.Tag, GroupInfo)
                    G_Group.RemoveRation(R_Selected)
                    blnChanged = True
                Case GetType(FarmInfo).Name
                    Dim F_Farm As FarmInfo = CType(frmMap.FarmNode.Tag, FarmInfo)
                    F_Farm.RemoveRation(R_Selected)
                    blnChanged = True
            End Select

            If blnChanged Then
                ' After a removal, all rations are reloaded through the MDI form instead of only
                ' this grid.
                frmMDI.ReLoadRations()
            End If

        Catch ex As Exception
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_REMOVE_RATION")
            If msg Is Nothing Then msg = "An error has occured while removing the selected diet."
            MessageBox.Show(msg & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected RationInfo one place earlier in the bound list. A List(Of T) raises no
    ''' change notifications, so the grid is refreshed explicitly. The first row stays where it is
    ''' and remains selected through Math.Max.
    ''' </summary>
    Private Sub MoveUpRationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveUpRationToolStripMenuItem.Click
        Try
            If DataGridView1.SelectedRows.Count = 0 Then Exit Sub

            Dim RationList As List(Of RationInfo) = DataGridView1.DataSource.DataSource
            Dim R_Selected As RationInfo = DataGridView1.SelectedRows(0).DataBoundItem

            Dim I_Position As Integer = RationList.IndexOf(R_Selected)

            If I_Position > 0 Then
                RationList.RemoveAt(I_Position)
                RationList.Insert(I_Position - 1, R_Selected)
            End If
            DataGridView1.Refresh()
            DataGridView1.ClearSelection()
            DataGridView1.Rows(Math.Max(I_Position - 1, 0)).Selected = True
        Catch ex As Exception
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_MOVE_RATION")
            If msg Is Nothing Then msg = "An error has occured while moving the selected diet."
            MessageBox.Show(msg & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected RationInfo one place later in the bound list. The last row stays where it
    ''' is, and Math.Min keeps the reselected row inside the grid.
    ''' </summary>
    Private Sub MoveDownRationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveDownRationToolStripMenuItem.Click
        Try
            If DataGridView1.SelectedRows.Count = 0 Then Exit Sub

            Dim RationList As List(Of RationInfo) = DataGridView1.DataSource.DataSource
            Dim R_Selected As RationInfo = DataGridView1.SelectedRows(0).DataBoundItem

            Dim I_Position As Integer = RationList.IndexOf(R_Selected)

            If I_Position >= 0 And I_Position < RationList.Count - 1 Then
                RationList.RemoveAt(I_Position)
                RationList.Insert(I_Position + 1, R_Selected)
            End If
            DataGridView1.Refresh()
            DataGridView1.ClearSelection()
            DataGridView1.Rows(Math.Min(I_Position + 1, RationList.Count - 1)).Selected = True
        Catch ex As Exception
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_MOVE_RATION")
            If msg Is Nothing Then msg = "An error has occured while moving the selected diet."
            MessageBox.Show(msg & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' select feed node when ration grid row is selected
        If DataGridView1.SelectedRows.Count > 0 Then
            Dim R_Selected As RationInfo = DataGridView1.SelectedRows(0).DataBoundItem
            ' A row with a mix name selects that mix in the feeds window. A row whose MixName is
            ' String.Empty is a single feed and is looked up by its FeedID.
            If Not (R_Selected.MixName Is String.Empty) Then
                ' mix selected
                frmFeeds.selectMixNode(R_Selected.MixName)
            Else
                frmFeeds.selectFeedNode(R_Selected.FeedID)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the basis radio buttons from the farm without raising ChangingRationBasis. When the
    ''' checked state really changes, the conversion handler therefore runs. A basis equal to
    ''' neither constant leaves both buttons as they are.
    ''' </summary>
    Public Sub ChangeRationBasis()
        Dim RALRANIXGlobal As New RALRANIXGlobal
        Try
            If RALRANIXGlobal.Farm.RationBasis = CommonHelper.RationBasis_DM Then
                RadioButton1.Checked = True
            ElseIf RALRANIXGlobal.Farm.RationBasis = CommonHelper.RationBasis_AF Then
                RadioButton2.Checked = True
            End If
        Catch ex As Exception
            MessageBox.Show(Err.Description, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The basis buttons toggle together, so this handler fires for a change in either direction.
    ''' RadioButton2 being unchecked means the DM basis was chosen.
    ''' </summary>
    Private Sub radiobutton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Try
            If ChangingRationBasis Then ChangingRationBasis = False : Exit Sub

            Dim RALRANIXGlobal As New RALRANIXGlobal
            Dim TheStage As New StageInfo
            Dim TheAnimal As New AnimalInfo
            Dim TheGroup As New GroupInfo
            Dim TheFarm As New FarmInfo
            Dim ration As List(Of RationInfo) = RALRANIXGlobal.Farm.RationItems(False)

            If Not RadioButton2.Checked Then
                RALRANIXGlobal.Farm.RationBasis = CommonHelper.RationBasis_DM
                frmFarm.ChangeRationBasis()
                ' Amounts are converted only when the new basis differs from RationBasis_Previous.
                ' RationBasis_Previous is brought up to date after the conversion, so a repeated
                ' event for the same basis converts nothing.
                If RALRANIXGlobal.Farm.RationBasis <> RALRANIXGlobal.Farm.RationBasis_Previous Then
                    For Each R_Row As RationInfo In ration
                        If R_Row.MixName Is String.Empty Then
                            ' convert AF to DM
                            R_Row.FeedAmount = Decimal.Round(R_Row.FeedAmount * CType(RALRANIXGlobal.GetFeedLibraryItemByID(CInt(R_Row.FeedID)), FeedLibItem).DM / 100, CommonHelper.Precision)
                        Else
                            Dim m As FeedMix = RALRANIXGlobal.GetFeedMixByName(R_Row.MixName)
                            ' convert AF to DM
                            ' need to store the current fa_of_dm amount in a temp variable
                            Dim FAofDM As Decimal = R_Row.FeedAmount
                            ' For a mix, the factor is the sum, over its ingredients, of each
                            ' ingredient's share times its DM fraction. Two ingredients at 50
                            ' percent each with DM 40 and 80 give 0.5 × 0.4 + 0.5 × 0.8 = 0.6, so
                            ' 10 becomes 6.
                            Dim weightedFADM As Decimal = 0.0
                            R_Row.FeedAmount = 0
                            For Each fif As FeedIngredient In m.IngredientFeeds
                                weightedFADM += (fif.DryMatterPercent / 100) * (CType(fif, FeedLibItem).DM / 100)
                            Next
                            R_Row.FeedAmount += FAofDM * weightedFADM
                            R_Row.FeedAmount = Decimal.Round(R_Row.FeedAmount, CommonHelper.Precision)
                        End If
                    Next
                End If
            ElseIf RadioButton2.Checked Then
                RALRANIXGlobal.Farm.RationBasis = CommonHelper.RationBasis_AF
                frmFarm.ChangeRationBasis()
                If RALRANIXGlobal.Farm.RationBasis <> RALRANIXGlobal.Farm.RationBasis_Previous Then
                    'convert from DM --> AF
                    For Each R_Row As RationInfo In ration
                        If R_Row.MixName Is String.Empty Then
                            ' convert DM to AF
                            R_Row.FeedAmount = Decimal.Round(R_Row.FeedAmount * 100 / CType(RALRANIXGlobal.GetFeedLibraryItemByID(CInt(R_Row.FeedID)), FeedLibItem).DM, CommonHelper.Precision)
                        Else
                            Dim m As FeedMix = RALRANIXGlobal.GetFeedMixByName(R_Row.MixName)
                            ' convert DM to AF
                            ' need to store the current fa_of_dm amount in a temp variable
                            Dim FAofDM As Decimal = R_Row.FeedAmount
                            Dim weightedFADM As Decimal = 0.0
                            R_Row.FeedAmount = 0
                            For Each fif As FeedIngredient In m.IngredientFeeds
                                weightedFADM += (fif.DryMatterPercent / 100) * (CType(fif, FeedLibItem).DM / 100)
                            Next
                            ' convert DM to AF
                            If weightedFADM > 0 Then R_Row.FeedAmount += FAofDM / weightedFADM
                            R_Row.FeedAmount = Decimal.Round(R_Row.FeedAmount, CommonHelper.Precision)
                        End If
                    Next
                End If
            End If

            RALRANIXGlobal.Farm.RationBasis_Previous = RALRANIXGlobal.Farm.RationBasis
            ' After the reload, the percentages are recomputed from the total amount in the totals
            ' row as it stands at that point, and the summary is redrawn with those figures.
            frmMDI.ReLoadRations()

            ' adjust the percentages
            Dim TotalPercent As Decimal = 0
            Dim TotalAmount As Decimal = DataGridView2.Rows(0).Cells("TotalAmount").Value
            For RowNum = 0 To DataGridView1.Rows.Count - 1
                Dim PercentNew As Decimal = 0
                If TotalAmount > 0 Then PercentNew = DataGridView1.Rows(RowNum).Cells("Amount").Value * 100 / TotalAmount
                TotalPercent = TotalPercent + PercentNew
                DataGridView1.Rows(RowNum).Cells("Percentage").Value = Decimal.Round(PercentNew, CommonHelper.Precision)
            Next
            loadRationSummary(TotalAmount, TotalPercent)

        Catch ex As Exception
            Dim msg As String = CommonHelper.languageResourceManager.GetString("ERR_RATION_BASIS")
            If msg Is Nothing Then msg = "Error in converting ration basis"
            MessageBox.Show(msg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The mass unit buttons toggle together, so this handler fires for both directions, with
    ''' RadioButton3 checked meaning metric. It updates the farm's unit and the Amount header,
    ''' mirrors the choice on the farm form's buttons while frmFarm.ChangingMassUnit is raised, then
    ''' refreshes the unit captions and calls frmFarm.ConvertAllUnits.
    ''' </summary>
    Private Sub radiobutton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged

        If ChangingMassUnit Then ChangingMassUnit = False : Exit Sub

        Dim RALRANIXGlobal As New RALRANIXGlobal
        If RadioButton3.Checked Then
            RALRANIXGlobal.Farm.Unit = CommonHelper.Unit_Metric

            Dim strColName As String = CommonHelper.languageResourceManager.GetString("STR_AMOUNT_KG_DAY")
            If strColName Is Nothing Then strColName = "kg/day"
            DataGridView1.Columns("Amount").HeaderText = strColName
        Else
            RALRANIXGlobal.Farm.Unit = CommonHelper.Unit_English

            Dim strColName As String = CommonHelper.languageResourceManager.GetString("STR_AMOUNT_LB_DAY")
            If strColName Is Nothing Then strColName = "lb/day"
            DataGridView1.Columns("Amount").HeaderText = strColName
        End If

        frmFarm.ChangingMassUnit = True
        If RadioButton3.Checked Then
            frmFarm.RadioButton4.Checked = True
        Else
            frmFarm.RadioButton5.Checked = True
        End If
        frmFarm.ChangingMassUnit = False

        frmFarm.setUnitCaptions()
        frmFeeds.setUnitCaptions()
        frmFarm.ConvertAllUnits()
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged

        If ChangingEnergyUnit Then ChangingEnergyUnit = False : Exit Sub

        Dim RALRANIXGlobal As New RALRANIXGlobal
        ' The previous energy unit is recorded before the new one is set, so that the later
        ' conversion step can see both units.
        RALRANIXGlobal.Farm.EnergyUnit_Previous = RALRANIXGlobal.Farm.EnergyUnit

        If RadioButton5.Checked Then
            RALRANIXGlobal.Farm.EnergyUnit = CommonHelper.EnergyUnit_Mcal
        Else
            RALRANIXGlobal.Farm.EnergyUnit = CommonHelper.EnergyUnit_MJ
        End If

        frmFarm.ChangingEnergyUnit = True
        If RadioButton5.Checked Then
            frmFarm.RadioButton8.Checked = True
        Else
            frmFarm.RadioButton9.Checked = True
        End If
        frmFarm.ChangingEnergyUnit = False

        ' The order of steps is: mirror the choice on the farm form, relabel the feeds window,
        ' save the feeds, convert the energy units, and refresh the feeds on the farm form.
        frmFeeds.setEnergyUnitCaptions()

        frmFarm.SaveFeeds()

        RALRANIXGlobal.ConvertEnergyUnits()

        frmFarm.RefreshFeeds()
    End Sub
    ''' <summary>
    ''' Like ChangeRationBasis, this method does not raise the Changing flag, so a real change in
    ''' the checked button runs the unit handler.
    ''' </summary>
    Public Sub ChangeMetric()
        Dim RALRANIXGlobal As New RALRANIXGlobal
        If RALRANIXGlobal.Farm.Unit = CommonHelper.Unit_Metric Then
            RadioButton3.Checked = True
        ElseIf RALRANIXGlobal.Farm.Unit = CommonHelper.Unit_English Then
            RadioButton4.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Like ChangeMetric, this method does not raise ChangingEnergyUnit, so a real change in the
    ''' checked button runs the energy unit conversion.
    ''' </summary>
    Public Sub ChangeEnergyUnit()
        Dim RALRANIXGlobal As New RALRANIXGlobal
        If RALRANIXGlobal.Farm.EnergyUnit = CommonHelper.EnergyUnit_Mcal Then
            RadioButton5.Checked = True
        ElseIf RALRANIXGlobal.Farm.EnergyUnit = CommonHelper.EnergyUnit_MJ Then
            RadioButton6.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Brings the total percentage back to 100 after CurrentRow was edited, by rescaling only the
    ''' rows that the chosen option allows. The percentages of all other rows are kept fixed.
    ''' Nothing happens for a row index outside the grid, or when the total is already within 0.001
    ''' of 100.
    ''' </summary>
    Private Sub SetPercentageTo100(ByVal CurrentRow As Integer)
        ' adjust all the rows so that the total is 100

        If CurrentRow >= 0 AndAlso CurrentRow < DataGridView1.Rows.Count Then
            Dim TotalPercent As Decimal = 0
            Dim TotalPercent_New As Decimal = 0
            Dim TotalPercent_Base As Decimal = 0
            Dim TotalAmount As Decimal = 0
            Dim TotalAmount_New As Decimal = 0
            Dim delta As Decimal = 0.001
            Dim ThisPercent As Decimal = 0
            Dim lst As List(Of RationInfo)

            ' These are the totals that the caller has just written through loadRationSummary.
            TotalAmount = DataGridView2.Rows(0).Cells("TotalAmount").Value
            TotalPercent = DataGridView2.Rows(0).Cells("TotalPercentage").Value

            If Math.Abs(TotalPercent - 100) > delta Then
                ' adjustment is required

                If TotalPercent > 0 Then TotalAmount_New = TotalAmount / TotalPercent * 100
                ThisPercent = DataGridView1.Rows(CurrentRow).Cells("Percentage").Value
                TotalPercent_New = 100
                Dim RowNum As Integer
                lst = New List(Of RationInfo)
                TotalPercent_Base = 0

                ' get all the list of rows that need their amounts adjusted
                getRationPercentage_AdjustOptions()

                ' Rows are split into two groups. Adjustable rows go into lst, and their
                ' percentages are summed into TotalPercent_Base. Fixed rows, which always include
                ' CurrentRow, have their percentages subtracted from 100 to give TotalPercent_New,
                ' the share left for the adjustable rows. In the above mode the adjustable rows
                ' are those before CurrentRow, in the below mode those after it, and with no mode
                ' set nothing is adjusted.
                If RationPercentage_AdjustAllRows Then
                    For RowNum = 0 To DataGridView1.Rows.Count - 1
                        If RowNum <> CurrentRow Then
                            Dim R_Row As RationInfo = DataGridView1.Rows(RowNum).DataBoundItem
                            lst.Add(R_Row)
                            TotalPercent_Base = TotalPercent_Base + R_Row.FeedPercent
                        Else
                            TotalPercent_New = TotalPercent_New - DataGridView1.Rows(RowNum).Cells("Percentage").Value
                        End If
                    Next
                ElseIf RationPercentage_AdjustAllRowsAbove Then
                    For RowNum = 0 To DataGridView1.Rows.Count - 1
                        If RowNum <= CurrentRow - 1 Then
                            Dim R_Row As RationInfo = DataGridView1.Rows(RowNum).DataBoundItem
                            lst.Add(R_Row)
                            TotalPercent_Base = TotalPercent_Base + R_Row.FeedPercent
                        Else
                            TotalPercent_New = TotalPercent_New - DataGridView1.Rows(RowNum).Cells("Percentage").Value
                        End If
                    Next
                ElseIf RationPercentage_AdjustAllRowsBelow Then
                    For RowNum = 0 To DataGridView1.Rows.Count - 1
                        If RowNum >= CurrentRow + 1 Then
                            Dim R_Row As RationInfo = DataGridView1.Rows(RowNum).DataBoundItem
                            lst.Add(R_Row)
                            TotalPercent_Base = TotalPercent_Base + R_Row.FeedPercent
                        Else
                            TotalPercent_New = TotalPercent_New - DataGridView1.Rows(RowNum).Cells("Percentage").Value
                        End If
                    Next
                End If

                ' now do the adjustments

                For Each R_Row As RationInfo In lst
                    ' Each adjustable row keeps its proportion of TotalPercent_New. For example,
                    ' with rows at 60, 30 and 20 and row 0 edited, TotalPercent_New is 40 and the
                    ' base is 50, so 30 becomes 24 with amount 2.4 and 20 becomes 16 with amount
                    ' 1.6. When nothing is left, the rows are zeroed. When the base is zero, each
                    ' percentage stays as it is and its amount follows from it.
                    If TotalPercent_New <= 0 Then
                        R_Row.FeedPercent = 0
                        R_Row.FeedAmount = 0
                    Else
                        If TotalPercent_Base > 0 Then
                            R_Row.FeedPercent = (R_Row.FeedPercent / TotalPercent_Base) * TotalPercent_New
                        End If
                        R_Row.FeedAmount = R_Row.FeedPercent * TotalAmount_New / 100
                    End If
                Next

                ' recalculate the total percent and amount
                DataGridView1.Refresh()

                TotalAmount = 0
                TotalPercent = 0

                ' The totals are summed again from the bound objects. In the example above, 6 +
                ' 2.4 + 1.6 = 10 and 60 + 24 + 16 = 100.
                For RowNum = 0 To DataGridView1.Rows.Count - 1
                    Dim R_Row As RationInfo = DataGridView1.Rows(RowNum).DataBoundItem
                    TotalAmount += R_Row.FeedAmount
                    TotalPercent += R_Row.FeedPercent
                Next

                loadRationSummary(TotalAmount, TotalPercent)
            End If
        End If
    End Sub
    Private Sub C1Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button5.Click
        ' The percentage options menu opens at the button's bottom-right corner.
        cmsPercentageOptions.Show(C1Button5, C1Button5.Width, C1Button5.Height)
    End Sub
    Private Sub cmsPercentageOptions_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsPercentageOptions.ItemClicked
        ' make sure only one option is checked

        For Each MenuItem As ToolStripMenuItem In cmsPercentageOptions.Items
            ' The check is cleared on every item other than the clicked one, and on the clicked
            ' item too if it is checked at this point.
            If MenuItem.Text = e.ClickedItem.ToString And MenuItem.Checked Then
                MenuItem.Checked = False
            End If
            If MenuItem.Text <> e.ClickedItem.ToString Then
                MenuItem.Checked = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' The items are matched by position: item 0 is manual, item 1 is all rows, item 2 is rows
    ''' above and item 3 is rows below. Reordering the menu changes the meaning of each item. A
    ''' saved option matching none of the four leaves every flag and check off.
    ''' </summary>
    Private Sub setRationPercentage_AdjustOptions()
        Dim ToolStripMenuItem1 As ToolStripMenuItem = CType(cmsPercentageOptions.Items(0), ToolStripMenuItem)
        Dim ToolStripMenuItem2 As ToolStripMenuItem = CType(cmsPercentageOptions.Items(1), ToolStripMenuItem)
        Dim ToolStripMenuItem3 As ToolStripMenuItem = CType(cmsPercentageOptions.Items(2), ToolStripMenuItem)
        Dim ToolStripMenuItem4 As ToolStripMenuItem = CType(cmsPercentageOptions.Items(3), ToolStripMenuItem)

        RationPercentage_ManualAdjust = False
        RationPercentage_AdjustAllRows = False
        RationPercentage_AdjustAllRowsAbove = False
        RationPercentage_AdjustAllRowsBelow = False

        Dim oSettings As New RALRANIXSettings
        Select Case oSettings.UserSettings.RationPercentageAdjustOption
            Case CommonHelper.RationPercentage_ManualAdjust
                RationPercentage_ManualAdjust = True
            Case CommonHelper.RationPercentage_AdjustAllRows
                RationPercentage_AdjustAllRows = True
            Case CommonHelper.RationPercentage_AdjustAllRowsAbove
                RationPercentage_AdjustAllRowsAbove = True
            Case CommonHelper.RationPercentage_AdjustAllRowsBelow
                RationPercentage_AdjustAllRowsBelow = True
        End Select

        ToolStripMenuItem1.Checked = RationPercentage_ManualAdjust
        ToolStripMenuItem2.Checked = RationPercentage_AdjustAllRows
        ToolStripMenuItem3.Checked = RationPercentage_AdjustAllRowsAbove
        ToolStripMenuItem4.Checked = RationPercentage_AdjustAllRowsBelow
    End Sub
    ''' <summary>
    ''' This is the reverse of setRationPercentage_AdjustOptions. It uses the same positional order,
    ''' so the checks made in the menu become the active mode.
    ''' </summary>
    Private Sub getRationPercentage_AdjustOptions()
        Dim ToolStripMenuItem1 As ToolStripMenuItem = CType(cmsPercentageOptions.Items(0), ToolStripMenuItem)
        Dim ToolStripMenuItem2 As ToolStripMenuItem = CType(cmsPercentageOptions.Items(1), ToolStripMenuItem)
        Dim ToolStripMenuItem3 As ToolStripMenuItem = CType(cmsPercentageOptions.Items(2), ToolStripMenuItem)
        Dim ToolStripMenuItem4 As ToolStripMenuItem = CType(cmsPercentageOptions.Items(3), ToolStripMenuItem)

        RationPercentage_ManualAdjust = ToolStripMenuItem1.Checked
        RationPercentage_AdjustAllRows = ToolStripMenuItem2.Checked
        RationPercentage_AdjustAllRowsAbove = ToolStripMenuItem3.Checked
        RationPercentage_AdjustAllRowsBelow = ToolStripMenuItem4.Checked
    End Sub

    ''' <summary>
    ''' Amounts, percentages, totals and the five buttons are editable only when the node type name
    ''' is StageInfo. At any other level they are read-only and shaded with
    ''' CommonHelper.Color_ReadOnly. This method looks up columns of both grids by name, so the
    ''' grids must already have been built.
    ''' </summary>
    Public Sub SetStageLevelUI(nodeType As String)
        Dim blnReadOnly As Boolean
        Dim theType As New StageInfo

        If nodeType <> theType.GetType.Name Then
            blnReadOnly = True
            DataGridView1.Columns("Amount").ReadOnly = blnReadOnly
            DataGridView1.Columns("Percentage").ReadOnly = blnReadOnly

            DataGridView2.Columns("TotalAmount").ReadOnly = blnReadOnly
            DataGridView2.Columns("TotalPercentage").ReadOnly = blnReadOnly
            C1Button5.Enabled = Not blnReadOnly
            C1Button4.Enabled = Not blnReadOnly

            C1Button3.Enabled = Not blnReadOnly
            C1Button2.Enabled = Not blnReadOnly
            C1Button1.Enabled = Not blnReadOnly

            DataGridView1.Columns("Percentage").DefaultCellStyle.BackColor = CommonHelper.Color_ReadOnly
            DataGridView1.Columns("Amount").DefaultCellStyle.BackColor = CommonHelper.Color_ReadOnly
            DataGridView2.Columns("TotalAmount").DefaultCellStyle.BackColor = CommonHelper.Color_ReadOnly
            DataGridView2.Columns("TotalPercentage").DefaultCellStyle.BackColor = CommonHelper.Color_ReadOnly

            DataGridView1.Columns("Amount").DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString
        Else
            blnReadOnly = False
            DataGridView1.Columns("Amount").ReadOnly = blnReadOnly
            DataGridView1.Columns("Percentage").ReadOnly = blnReadOnly

            DataGridView2.Columns("TotalAmount").ReadOnly = blnReadOnly
            DataGridView2.Columns("TotalPercentage").ReadOnly = blnReadOnly
            C1Button5.Enabled = Not blnReadOnly
            C1Button4.Enabled = Not blnReadOnly

            C1Button3.Enabled = Not blnReadOnly
            C1Button2.Enabled = Not blnReadOnly
            C1Button1.Enabled = Not blnReadOnly

            DataGridView1.Columns("Percentage").DefaultCellStyle.BackColor = Color.White
            DataGridView1.Columns("Amount").DefaultCellStyle.BackColor = Color.White
            DataGridView2.Columns("TotalAmount").DefaultCellStyle.BackColor = Color.White
            DataGridView2.Columns("TotalPercentage").DefaultCellStyle.BackColor = Color.White

            DataGridView1.Columns("Amount").DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString
        End If


    End Sub
    ''' <summary>
    ''' Brings all three radio groups into line with the farm's current settings. Setting a button
    ''' to the state it already has raises no CheckedChanged, so only real differences reach the
    ''' conversion handlers.
    ''' </summary>
    Public Sub SetOptions()
        ChangeRationBasis()
        ChangeMetric()
        ChangeEnergyUnit()
    End Sub

    ''' <summary>
    ''' Recomputes every percentage from its row's amount against the total amount in the totals
    ''' row, rather than against a fresh sum of the rows. For example, a total of 8 with amounts 2
    ''' and 6 gives 25 and 75.
    ''' </summary>
    Private Sub C1Button4_Click(sender As Object, e As EventArgs) Handles C1Button4.Click
        Dim TotalPercent As Decimal = 0
        Dim TotalAmount As Decimal = DataGridView2.Rows(0).Cells("TotalAmount").Value

        For RowNum = 0 To DataGridView1.Rows.Count - 1
            Dim PercentNew As Decimal = 0
            If TotalAmount > 0 Then PercentNew = CType(DataGridView1.Rows(RowNum).Cells("Amount").Value, Decimal) * 100 / TotalAmount
            TotalPercent = TotalPercent + PercentNew
            DataGridView1.Rows(RowNum).Cells("Percentage").Value = Decimal.Round(PercentNew, CommonHelper.Precision)
        Next

        loadRationSummary(TotalAmount, TotalPercent)
    End Sub

    ''' <summary>
    ''' Adds the feed or mix selected in the Feeds window to the selected stage's ration, as the
    ''' Feeds window's own "add to ration" does.
    ''' </summary>
    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        frmFeeds.AddFeedItemToRation()
    End Sub

    Private Sub Controls_MouseHover(sender As Object, e As EventArgs) Handles DataGridView1.MouseHover, DataGridView2.MouseHover
        ' Hovering over either grid brings the form to the front, but only when
        ' CommonHelper.blnAutoSelect is set.
        If CommonHelper.blnAutoSelect Then Me.BringToFront()
    End Sub
End Class
