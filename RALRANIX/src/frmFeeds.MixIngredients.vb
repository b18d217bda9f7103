' Manages the ingredient list of the feed mix selected in ListBox1 and the one-row total beneath
' it. Ingredients are added by an OLE drop, by a mouse release after the form's own drag, or from
' a selection dialog, and checked rows are removed. Each change goes through the FeedMix object,
' after which loadMixIngredients rebinds DataGridView1 to the mix's IngredientFeeds and rebuilds
' DataGridView2's totals. C1Button7 instead recalculates as-fed amounts and percentages directly
' in the grid cells. The flags mixIngredientGridSetup and MixIngredientsSummarySetup make column
' creation happen once. The summary copies its widths from DataGridView1 columns by name, so the
' ingredient grid must be set up first.
Imports System.ComponentModel
Imports System.Text
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Optimization
Imports C1.Win.C1Command
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Input
Imports C1.Win.C1List
Imports C1.C1Pdf
Imports System.Linq


Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the ingredient grid's columns once. The flag is set before any column is added, so
    ''' every later call skips this block, even one made after a run that stopped partway.
    ''' </summary>
    Private Sub setupMixIngredientsGrid()
        If Not mixIngredientGridSetup Then
            mixIngredientGridSetup = True
            ' Without this, binding to the ingredient list would also add a generated column for
            ' each public property of the bound items, next to the named columns built here.
            Me.DataGridView1.AutoGenerateColumns = False
            ' Two-state check column. It must stay at index 0, because C1Button5 reads
            ' Cells.Item(0) to find the rows to remove.
            Dim dvcCheckColumn As New DataGridViewCheckBoxColumn(False)
            With dvcCheckColumn
                .Name = "Checked"
                .HeaderText = ""
            End With
            DataGridView1.Columns.Add(dvcCheckColumn)

            Dim strText As String
            ' Each header text comes from the language resources, with the English text as the
            ' fallback when the key is missing.
            strText = languageResourceManager.GetString("STR_FEED_NAME") : If strText Is Nothing Then strText = "Feed Name"
            Me.DataGridView1.Columns.Add("FeedName", strText)
            strText = languageResourceManager.GetString("STR_DRY_AMOUNT") : If strText Is Nothing Then strText = "DM, kg/d"
            Me.DataGridView1.Columns.Add("DryMatterAmount", strText)
            strText = languageResourceManager.GetString("STR_DRY_PERCENT") : If strText Is Nothing Then strText = "DM, %"
            Me.DataGridView1.Columns.Add("DryMatterPercent", strText)
            strText = languageResourceManager.GetString("STR_ASFED_AMOUNT") : If strText Is Nothing Then strText = "AF, kg/d"
            Me.DataGridView1.Columns.Add("AsFedAmount", strText)
            strText = languageResourceManager.GetString("STR_ASFED_PERCENT") : If strText Is Nothing Then strText = "AF, %"
            Me.DataGridView1.Columns.Add("AsFedPercent", strText)
            strText = languageResourceManager.GetString("STR_FEED_ID") : If strText Is Nothing Then strText = "Feed Id"
            Me.DataGridView1.Columns.Add("FeedId", strText)
            strText = languageResourceManager.GetString("STR_DM_AF") : If strText Is Nothing Then strText = "DM, %AF"
            Me.DataGridView1.Columns.Add("DM", strText)

            ' Ties each column to the bound item's property of the same name. The same names are
            ' also the cell keys used by C1Button7, CellValidating and the summary-width code, so
            ' renaming one means changing all of them.
            Me.DataGridView1.Columns.Item("Checked").DataPropertyName = "Checked"
            Me.DataGridView1.Columns.Item("FeedName").DataPropertyName = "FeedName"
            Me.DataGridView1.Columns.Item("DryMatterAmount").DataPropertyName = "DryMatterAmount"
            Me.DataGridView1.Columns.Item("DryMatterPercent").DataPropertyName = "DryMatterPercent"
            Me.DataGridView1.Columns.Item("AsFedAmount").DataPropertyName = "AsFedAmount"
            Me.DataGridView1.Columns.Item("AsFedPercent").DataPropertyName = "AsFedPercent"
            Me.DataGridView1.Columns.Item("FeedId").DataPropertyName = "FeedId"
            Me.DataGridView1.Columns.Item("DM").DataPropertyName = "DM"

            ' Every width below is a base pixel value times widthFactor. At 1 the check column is
            ' 30 wide; at 1.25 it is CInt(37.5) = 38, because CInt rounds halves to even.
            Dim widthFactor As Single = 1, heightFactor As Single = 1
            SetLocation(widthFactor, heightFactor)           'To handle screen resolution
            Me.DataGridView1.DefaultCellStyle.Font = New Font(Me.DataGridView1.Font, FontStyle.Regular)
            With Me.DataGridView1.Columns.Item("Checked")
                .Width = CInt(30 * widthFactor)
                .MinimumWidth = CInt(30 * widthFactor)
                .Resizable = DataGridViewTriState.True
                .ReadOnly = False
            End With
            With Me.DataGridView1.Columns.Item("FeedName")
                .MinimumWidth = CInt(75 * widthFactor)
                .Resizable = DataGridViewTriState.True
                .ReadOnly = False
            End With
            With Me.DataGridView1.Columns.Item("DryMatterAmount")
                .MinimumWidth = CInt(60 * widthFactor)
                .Resizable = DataGridViewTriState.True
                .ReadOnly = False
                ' Amounts are typed Decimal and percentages Double, matching the types C1Button7
                ' writes back into these cells.
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The format string only affects display. Stored values keep the 10 decimal places
                ' that C1Button7 rounds to.
                .DefaultCellStyle.Format = FeedNavFields_FormatString
            End With
            With Me.DataGridView1.Columns.Item("DryMatterPercent")
                .MinimumWidth = CInt(50 * widthFactor)
                .Resizable = DataGridViewTriState.True
                .ReadOnly = False
                .ValueType = GetType(Double)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = FeedNavFields_FormatString
            End With
            With Me.DataGridView1.Columns.Item("AsFedAmount")
                .MinimumWidth = CInt(55 * widthFactor)
                .Resizable = DataGridViewTriState.True
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = FeedNavFields_FormatString
            End With
            With Me.DataGridView1.Columns.Item("AsFedPercent")
                .MinimumWidth = CInt(50 * widthFactor)
                .Resizable = DataGridViewTriState.True
                .ReadOnly = False
                .ValueType = GetType(Double)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = FeedNavFields_FormatString
            End With
            ' FeedId and DM stay bound while hidden. C1Button7 reads DM, the dry matter percent of
            ' as-fed, for every row.
            Me.DataGridView1.Columns.Item("FeedId").Visible = False
            Me.DataGridView1.Columns.Item("DM").Visible = False
            ' Spreads the grid's width over the visible columns again (Mono keeps the shares it
            ' gave the two hidden columns until the next layout).
            Me.DataGridView1.PerformLayout()
            Me.DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me.DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'Center header text
            Me.DataGridView1.AllowUserToResizeRows = False
            Me.DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.Single
        End If
    End Sub

    ''' <summary>
    ''' Allowing a copy only while a mix is selected shows a no-drop cursor otherwise, and the drop
    ''' is then not accepted.
    ''' </summary>
    Private Sub datagridview1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        If Me.ListBox1.SelectedIndex >= 0 Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' The drag data must hold a Long feed id. CLng then CInt means an id outside the Integer range
    ''' raises OverflowException, and this handler has no Try block.
    ''' </summary>
    Private Sub datagridview1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        If Me.ListBox1.SelectedIndex >= 0 Then
            Dim objFeedLibraryItem As FeedLibItem
            Dim feedid As Integer = CInt(CLng(e.Data.GetData(GetType(Long))))
            objFeedLibraryItem = RALRANIXGlobal.GetFeedLibraryItemByID(feedid)

            ' The library item goes through Object to FeedLibItemCal, so DirectCast throws
            ' InvalidCastException if the looked-up item is of another type.
            Dim newRow As New FeedIngredient(DirectCast(CObj(objFeedLibraryItem), FeedLibItemCal))
            Dim MixLib As FeedMix = DirectCast(Me.ListBox1.SelectedItem, FeedMix)

            MixLib.AddFeedIngredient(newRow)
            ' The ingredient grid is reloaded first so its totals reflect the new row, then the
            ' composition and the user feed bank are refreshed.
            loadMixIngredients()
            loadMixComposition()
            LoadUserFeedBank(True, -1)
        End If
    End Sub

    ''' <summary>
    ''' Handles drags that the form tracks itself through the dragging and draggedItem fields rather
    ''' than through OLE drag data. The Finally block clears dragging on every exit, including the
    ''' early Exit Subs, so a later mouse-up cannot add the same item again.
    ''' </summary>
    Private Sub datagridview1_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseUp
        Try
            If Not dragging Then Exit Sub
            ' This compares the exact runtime type name, so a subclass of FeedLibItemCal is not
            ' added.
            If draggedItem.GetType().Name <> "FeedLibItemCal" Then Exit Sub
            If Me.ListBox1.SelectedIndex < 0 Then
                MessageBox.Show("Please create/Select a mix before adding a mix ingredient.", ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dragging = False
                Exit Sub
            End If
            Dim newRow As New FeedIngredient(DirectCast(draggedItem, FeedLibItemCal))
            Dim MixLib As FeedMix = DirectCast(Me.ListBox1.SelectedItem, FeedMix)

            MixLib.AddFeedIngredient(newRow)
            loadMixIngredients()
            loadMixComposition()
            LoadUserFeedBank(True, -1)
        Catch ex As System.Exception
            Dim strMsg As String = languageResourceManager?.GetString("ERR_VB_EXCEPTION") : If strMsg Is Nothing Then strMsg = "An exception has occured."
            MessageBox.Show(strMsg & System.Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dragging = False
        End Try
    End Sub

    ''' <summary>
    ''' After the modal dialog closes, the shared lstFeedIngredients list is read. An empty list
    ''' ends the handler without reloading anything.
    ''' </summary>
    Private Sub C1Button4_Click(sender As Object, e As EventArgs) Handles C1Button4.Click
        If Me.ListBox1.SelectedIndex = -1 Then
            MessageBox.Show("Please create/Select a mix before adding a mix ingredient.", ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        frmSelectFeedsForMix.ShowDialog()
        If lstFeedIngredients.Count = 0 Then Exit Sub

        Dim mix As FeedMix = DirectCast(Me.ListBox1.SelectedItem, FeedMix)

        For Each ing As FeedIngredient In lstFeedIngredients
            mix.AddFeedIngredient(ing)
        Next

        loadMixIngredients()
        loadMixComposition()
        ' The optimizer composition is created only when the mix has none yet, and only after the
        ' new ingredients are in the mix, so an existing composition is kept.
        If mix.OptimizerMixComposition.Count = 0 Then mix.CreateOptimizerMixComposition()
        LoadUserFeedBank(True, -1)
    End Sub

    ''' <summary>
    ''' Checked rows are collected first and removed afterwards, so the bound list is not changed
    ''' while the grid rows are being enumerated.
    ''' </summary>
    Private Sub C1Button5_Click(sender As Object, e As EventArgs) Handles C1Button5.Click
        If Me.ListBox1.SelectedIndex = -1 Then Exit Sub

        Dim mix As FeedMix = DirectCast(Me.ListBox1.SelectedItem, FeedMix)
        Dim lst As New List(Of FeedIngredient)

        For Each row As DataGridViewRow In DataGridView1.Rows
            ' A check cell that has never been set holds Nothing, which converts to False here, so
            ' its row is skipped.
            If row.Cells.Item(0).Value = True Then
                lst.Add(DirectCast(row.DataBoundItem, FeedIngredient))
            End If
        Next

        ' The confirmation is asked only when something is checked. With no checked row the grid
        ' and feed bank are still reloaded.
        If lst.Count > 0 Then
            Dim strMessage As String = languageResourceManager.GetString("WRN_CONFIRM_REMOVE_FEED_INGREDIENTS") : If strMessage Is Nothing Then strMessage = "The selected ingredient(s) will be removed from the mix. Do you want To proceed?"
            If MessageBox.Show(strMessage, ApplicationTitle,
                                MessageBoxButtons.OKCancel,
                                MessageBoxIcon.Question) <> DialogResult.OK Then Exit Sub
        End If

        DataGridView1.DataBindings.Clear()

        For Each ing As FeedIngredient In lst
            ' Each removal is matched on both the feed id and the feed name.
            mix.RemoveFeedIngredient(CInt(ing.FeedID), ing.FeedName)
        Next

        loadMixIngredients()
        loadMixComposition()
        LoadUserFeedBank(True, -1)
    End Sub

    ''' <summary>
    ''' Works in two passes over the grid rows because every percentage needs totals that are known
    ''' only after the first pass. For example, DM amounts 8 and 12 at DM 40% and 60% give as-fed
    ''' amounts 8/0.4 = 20 and 12/0.6 = 20. The second pass then gives DM 40% and 60%, and as-fed
    ''' 50% and 50%.
    ''' </summary>
    Private Sub C1Button7_Click(sender As Object, e As EventArgs) Handles C1Button7.Click
        Try

            Dim SumDMAmt As Decimal = 0
            Dim SumAsFedAmt As Decimal = 0
            Dim DMAmt As Decimal = 0
            Dim DMPct As Double = 0
            Dim AsFedAmt As Decimal = 0
            Dim AsFedPct As Double = 0
            Dim DM As Decimal
            Dim i As Integer
            ' Intermediate values are rounded to 10 decimals, away from zero. The column format
            ' decides how many of those digits are shown.
            Dim places As Integer = 10

            Me.DataGridView1.Columns.Item("DryMatterAmount").DefaultCellStyle.Format = FeedNavFields_FormatString
            Me.DataGridView1.Columns.Item("DryMatterPercent").DefaultCellStyle.Format = FeedNavFields_FormatString
            Me.DataGridView1.Columns.Item("AsFedAmount").DefaultCellStyle.Format = FeedNavFields_FormatString
            Me.DataGridView1.Columns.Item("AsFedPercent").DefaultCellStyle.Format = FeedNavFields_FormatString

            'Calcaulte AF and DM Amount
            For i = 0 To DataGridView1.Rows.Count - 1
                SumDMAmt += DataGridView1.Rows(i).Cells("DryMatterAmount").Value
                AsFedAmt = 0
                ' DM is stored as a percent of as-fed, so dividing by 100 gives the fraction the
                ' amount is divided by. A row whose DM is 0 or below keeps an as-fed amount of 0
                ' instead of dividing by zero.
                DM = DataGridView1.Rows(i).Cells("DM").Value / 100
                If DM > 0 Then AsFedAmt = Decimal.Round(DataGridView1.Rows(i).Cells("DryMatterAmount").Value / DM, places, MidpointRounding.AwayFromZero)
                DataGridView1.Rows(i).Cells("AsFedAmount").Value = AsFedAmt
                SumAsFedAmt += AsFedAmt
            Next

            'Calculate DM and AF percentage 
            For i = 0 To DataGridView1.Rows.Count - 1
                DMAmt = CDec(DataGridView1.Rows(i).Cells("DryMatterAmount").Value)
                AsFedAmt = CDec(DataGridView1.Rows(i).Cells("AsFedAmount").Value)
                DMPct = 0
                AsFedPct = 0
                ' When a total is 0, every percentage in that column stays 0 instead of dividing
                ' by zero.
                If SumDMAmt > 0 Then DMPct = Decimal.Round(DMAmt * 100 / SumDMAmt, places, MidpointRounding.AwayFromZero)
                If SumAsFedAmt > 0 Then AsFedPct = Decimal.Round(AsFedAmt * 100 / SumAsFedAmt, places, MidpointRounding.AwayFromZero)
                DataGridView1.Rows(i).Cells("DryMatterPercent").Value = DMPct
                DataGridView1.Rows(i).Cells("AsFedPercent").Value = AsFedPct
            Next

            'Populate MixIngredientsSummary
            loadMixIngredientsSummary(DirectCast(Me.ListBox1.SelectedItem, FeedMix).IngredientFeeds)
            ' The totals are built from the mix's IngredientFeeds list rather than from the grid
            ' cells just written.
            loadMixComposition()

        Catch ex As System.Exception
            Dim strMsg As String = languageResourceManager.GetString("ERR_VB_EXCEPTION") : If strMsg Is Nothing Then strMsg = "An exception has occured."
            MessageBox.Show(strMsg & System.Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' The columns must exist before binding, because generated columns are switched off. That is
    ''' why setup runs on every call and is a no-op after the first.
    ''' </summary>
    Private Sub loadMixIngredients()
        Call setupMixIngredientsGrid()

        ' With no mix selected, the ingredient grid and its total are emptied instead of bound.
        If ListBox1.SelectedIndex < 0 Then
            DataGridView1.DataBindings.Clear()
            DataGridView1.DataSource = Nothing
            DataGridView1.Refresh()
            ' The summary rows are cleared here, but its columns are left in place.
            DataGridView2.Rows.Clear()
            Exit Sub
        End If

        Dim SelectedMix = CType(ListBox1.SelectedItem, FeedMix)

        ' A new BindingSource on every call makes the grid show ingredients added or removed
        ' since the last load.
        Dim bs As BindingSource = New BindingSource
        bs.DataSource = SelectedMix.IngredientFeeds
        DataGridView1.DataBindings.Clear()
        DataGridView1.DataSource = bs

        ' The totals are computed from the same list the grid is bound to.
        Call loadMixIngredientsSummary(SelectedMix.IngredientFeeds)
    End Sub

    ''' <summary>
    ''' Sums the four amount and percent properties over all ingredients into a single "Total" row.
    ''' A percent total is shown in red when it is above 0 and differs from 100 by more than 0.001.
    ''' </summary>
    Private Sub loadMixIngredientsSummary(lstFeedIngredients As List(Of FeedIngredient))
        setupMixIngredientsSummary()
        Dim SumDMAmt As Decimal = 0
        Dim SumDMPct As Decimal = 0
        Dim SumAsFedAmt As Decimal = 0
        Dim SumAsFedPct As Decimal = 0

        For Each Ingredient As FeedIngredient In lstFeedIngredients
            SumDMAmt += Ingredient.DryMatterAmount
            SumDMPct += Ingredient.DryMatterPercent
            SumAsFedAmt += Ingredient.AsFedAmount
            SumAsFedPct += Ingredient.AsFedPercent

        Next
        ' Clearing first keeps the summary at exactly one row.
        DataGridView2.Rows.Clear()

        ' Values fill the five summary columns by position: the label sits under the combined
        ' check and name width, followed by the DM amount, DM %, as-fed amount and as-fed %
        ' totals.
        DataGridView2.Rows.Add("Total", SumDMAmt, SumDMPct, SumAsFedAmt, SumAsFedPct)

        Dim Limit As Decimal = 0.001D

        ' Example: a total of 99.9985 differs by 0.0015 and turns red, while 99.9995 stays black.
        ' A zero total, as for an empty mix, also stays black.
        If SumDMPct > 0 AndAlso Math.Abs(SumDMPct - 100) > Limit Then
            DataGridView2.Columns("DryMatterPercentTotal").DefaultCellStyle.ForeColor = Color.Red
        Else
            DataGridView2.Columns("DryMatterPercentTotal").DefaultCellStyle.ForeColor = Color.Black
        End If

        If SumAsFedPct > 0 AndAlso Math.Abs(SumAsFedPct - 100) > Limit Then
            DataGridView2.Columns("AsFedAmountPercent").DefaultCellStyle.ForeColor = Color.Red
        Else
            DataGridView2.Columns("AsFedAmountPercent").DefaultCellStyle.ForeColor = Color.Black
        End If
        DataGridView2.DefaultCellStyle.Font = New Font(DataGridView2.Font, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Creates the five total columns once. Each width is copied from the matching ingredient
    ''' column, so DataGridView1's named columns must already exist or the name lookups fail.
    ''' </summary>
    Private Sub setupMixIngredientsSummary()
        If Not MixIngredientsSummarySetup Then
            MixIngredientsSummarySetup = True

            Dim Col1 As New DataGridViewTextBoxColumn
            ' The first column spans both the check and the name columns. FeedId and DM are
            ' hidden, so they need no counterpart, and the totals line up under their ingredient
            ' columns.
            Col1.Width = DataGridView1.Columns("Checked").Width + DataGridView1.Columns("FeedName").Width
            Col1.ReadOnly = True
            Col1.DefaultCellStyle.BackColor = Color_ReadOnly
            Col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Dim style As New DataGridViewCellStyle()
            style.Font = New Font(DataGridView2.Font.FontFamily, DataGridView2.Font.Size, FontStyle.Bold)
            Col1.DefaultCellStyle.ApplyStyle(style)
            DataGridView2.Columns.Add(Col1)

            Dim Col2 As New DataGridViewTextBoxColumn
            Col2.Name = "DryMatterAmountTotal"
            Col2.Width = DataGridView1.Columns("DryMatterAmount").Width
            With Col2
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color_ReadOnly
                .DefaultCellStyle.Format = FeedNavFields_FormatString
            End With
            DataGridView2.Columns.Add(Col2)

            Dim Col3 As New DataGridViewTextBoxColumn
            Col3.Name = "DryMatterPercentTotal"
            Col3.Width = DataGridView1.Columns("DryMatterPercent").Width
            With Col3
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color_ReadOnly
                .DefaultCellStyle.Format = FeedNavFields_FormatString
            End With
            DataGridView2.Columns.Add(Col3)

            Dim Col4 As New DataGridViewTextBoxColumn
            Col4.Name = "AsFedAmountTotal"
            Col4.Width = DataGridView1.Columns("AsFedAmount").Width
            With Col4
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color_ReadOnly
                .DefaultCellStyle.Format = FeedNavFields_FormatString
            End With
            DataGridView2.Columns.Add(Col4)
            Dim Col5 As New DataGridViewTextBoxColumn
            Col5.Name = "AsFedAmountPercent"
            Col5.Width = DataGridView1.Columns("AsFedPercent").Width
            With Col5
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color_ReadOnly
                .DefaultCellStyle.Format = FeedNavFields_FormatString
            End With
            DataGridView2.Columns.Add(Col5)

        End If
    End Sub

    ''' <summary>
    ''' Keeps the summary aligned when the user resizes ingredient columns. Indexes 0 to 4 follow
    ''' the order in which setupMixIngredientsSummary added the columns. The flag check matters
    ''' because widths are also set during grid setup, before any summary column exists.
    ''' </summary>
    Private Sub datagridview1_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        If MixIngredientsSummarySetup Then
            DataGridView2.Columns(0).Width = DataGridView1.Columns("Checked").Width + DataGridView1.Columns("FeedName").Width
            DataGridView2.Columns(1).Width = DataGridView1.Columns("DryMatterAmount").Width
            DataGridView2.Columns(2).Width = DataGridView1.Columns("DryMatterPercent").Width
            DataGridView2.Columns(3).Width = DataGridView1.Columns("AsFedAmount").Width
            DataGridView2.Columns(4).Width = DataGridView1.Columns("AsFedPercent").Width
        End If
    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps the user in the cell until the value passes. Amounts accept any
    ''' non-negative decimal, such as 2.5, and percentages accept 0 to 100 inclusive. Parsing
    ''' follows the current culture's number format.
    ''' </summary>
    Private Sub datagridview1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Try
            If DataGridView1.Columns((e.ColumnIndex)).Name = "DryMatterAmount" Or
                DataGridView1.Columns((e.ColumnIndex)).Name = "AsFedAmount" Then
                Dim str As String = e.FormattedValue.ToString()
                Dim num As Decimal = 0
                If Not Decimal.TryParse(str, num) OrElse num < 0 Then
                    Dim strMsg As String = languageResourceManager.GetString("ERR_POSITIVE_INTEGER_REQD") : If strMsg Is Nothing Then strMsg = "Please enter a positive Integer value."
                    MessageBox.Show(strMsg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If

            ElseIf DataGridView1.Columns((e.ColumnIndex)).Name = "DryMatterPercent" Or
                DataGridView1.Columns((e.ColumnIndex)).Name = "AsFedPercent" Then
                Dim str As String = e.FormattedValue.ToString()
                Dim num As Decimal = 0
                If Not Decimal.TryParse(str, num) OrElse num < 0 OrElse num > 100 Then
                    Dim strMsg As String = languageResourceManager.GetString("ERR_INVALID_PERCENTAGE_VALUE") : If strMsg Is Nothing Then strMsg = "Please enter a valid percentage value from 0 - 100."
                    MessageBox.Show(strMsg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If

            ElseIf DataGridView1.Columns((e.ColumnIndex)).Name = "FeedName" Then
                ' The name is trimmed before the blank check, so a name made only of spaces is
                ' rejected. Other columns, including the check column, are not validated.
                Dim str As String = e.FormattedValue.ToString().Trim()
                If str = "" Then
                    Dim strMsg As String = languageResourceManager.GetString("ERR_INVALID_FEED_NAME") : If strMsg Is Nothing Then strMsg = "Feed name cannot be blanks. Please enter a valid feed name."
                    MessageBox.Show(strMsg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Dim strMsg As String = languageResourceManager?.GetString("ERR_VB_EXCEPTION") : If strMsg Is Nothing Then strMsg = "An exception has occured."
            MessageBox.Show(strMsg & System.Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
