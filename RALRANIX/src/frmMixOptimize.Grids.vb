' Sets up and fills the two grids of the mix optimisation form and starts the chosen solver. The
' ingredient grid lists candidate feeds with price, solution percent and min/max limits; the
' property grid lists the mix's computed properties with editable min/max bounds. Each grid's
' columns are built only once, guarded by a form-level flag. loadOptimizeMixProperty resets the
' solver settings, recalculates cloneobjFeedMix's composition, binds it sorted by PropRank and
' fills in default bounds. After that, editing the solution percent of an ingredient calls
' NewloadOptimizeMixProperty, which recalculates and rebinds while keeping the user's bounds and
' ticks row by row. btnLpsolve_Click uses the solver and method radio buttons to pick one of three
' solver routines.
Imports System.Text
Imports ComponentFactory.Krypton.Toolkit
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Optimization

Partial Public Class frmMixOptimize
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the ingredient grid's columns once. The order they are added in fixes their indexes:
    ''' 0 Checked, 1 FeedName, 2 FeedPrice, 3 DryMatterPercent, 4 AsOptMin, 5 AsOptMax, 6 FeedId.
    ''' dgvOptimizeMixIngredients_CellEndEdit depends on these numbers, so adding or reordering
    ''' columns here changes which edits trigger a recalculation.
    ''' </summary>
    Private Sub setupOptimizeMixIngredientsGrid()
        Dim colCheck As DataGridViewCheckBoxColumn
        Dim txtCol As String
        ' The flag is set before any column is added, so later calls skip straight to the end and
        ' never add duplicate columns.
        If optimizemixIngredientGridSetup = False Then
            optimizemixIngredientGridSetup = True

            ' With auto-generation off, binding a list shows only the columns added here, linked
            ' through their DataPropertyName.
            dgvOptimizeMixIngredients.AutoGenerateColumns = False

            colCheck = New DataGridViewCheckBoxColumn(False)
            colCheck.Name = "Checked"
            colCheck.HeaderText = ""
            dgvOptimizeMixIngredients.Columns.Add(colCheck)


            ' Each header comes from the language resources; GetString returns Nothing for a
            ' missing key, so the English text is used in that case.
            txtCol = CommonHelper.languageResourceManager.GetString("STR_FEED_NAME")
            If txtCol Is Nothing Then
                txtCol = "Feeds"
            End If
            dgvOptimizeMixIngredients.Columns.Add("FeedName", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_FEED_PRICE")
            If txtCol Is Nothing Then
                txtCol = "$/Kg"
            End If
            dgvOptimizeMixIngredients.Columns.Add("FeedPrice", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_DRY_PERCENT")
            If txtCol Is Nothing Then
                txtCol = "Soln %"
            End If
            dgvOptimizeMixIngredients.Columns.Add("DryMatterPercent", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_OPT_MIN")
            If txtCol Is Nothing Then
                txtCol = "Min"
            End If
            dgvOptimizeMixIngredients.Columns.Add("AsOptMin", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_OPT_MAX")
            If txtCol Is Nothing Then
                txtCol = "Max"
            End If
            dgvOptimizeMixIngredients.Columns.Add("AsOptMax", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_FEED_ID")
            If txtCol Is Nothing Then
                txtCol = "Feed Id"
            End If
            ' FeedId takes index 6 and is hidden below, but its value stays in each row for code
            ' that needs to identify the feed.
            dgvOptimizeMixIngredients.Columns.Add("FeedId", txtCol)


            ' Each column is tied to the bound item's property of the same name, so edits in the
            ' grid are written back to those properties.
            dgvOptimizeMixIngredients.Columns("Checked").DataPropertyName = "Checked"
            dgvOptimizeMixIngredients.Columns("FeedName").DataPropertyName = "FeedName"
            dgvOptimizeMixIngredients.Columns("FeedPrice").DataPropertyName = "FeedPrice"
            dgvOptimizeMixIngredients.Columns("DryMatterPercent").DataPropertyName = "DryMatterPercent"
            dgvOptimizeMixIngredients.Columns("AsOptMin").DataPropertyName = "AsOptMin"
            dgvOptimizeMixIngredients.Columns("AsOptMax").DataPropertyName = "AsOptMax"
            dgvOptimizeMixIngredients.Columns("FeedId").DataPropertyName = "FeedId"

            dgvOptimizeMixIngredients.Columns("Checked").MinimumWidth = 15
            dgvOptimizeMixIngredients.Columns("Checked").Resizable = DataGridViewTriState.[False]
            dgvOptimizeMixIngredients.Columns("Checked").ReadOnly = False
            ' A row whose bound Checked value is null is drawn with a tick.
            dgvOptimizeMixIngredients.Columns("Checked").DefaultCellStyle.NullValue = True

            dgvOptimizeMixIngredients.Columns("FeedName").MinimumWidth = 80
            dgvOptimizeMixIngredients.Columns("FeedName").Resizable = DataGridViewTriState.True
            dgvOptimizeMixIngredients.Columns("FeedName").ReadOnly = False

            dgvOptimizeMixIngredients.Columns("FeedPrice").MinimumWidth = 50
            dgvOptimizeMixIngredients.Columns("FeedPrice").Resizable = DataGridViewTriState.True
            dgvOptimizeMixIngredients.Columns("FeedPrice").ReadOnly = False

            dgvOptimizeMixIngredients.Columns("DryMatterPercent").MinimumWidth = 50
            dgvOptimizeMixIngredients.Columns("DryMatterPercent").Resizable = DataGridViewTriState.True
            dgvOptimizeMixIngredients.Columns("DryMatterPercent").ReadOnly = False
            ' With a Decimal value type, typed text is parsed as a number before it reaches the
            ' bound property.
            dgvOptimizeMixIngredients.Columns("DryMatterPercent").ValueType = GetType(Decimal)
            dgvOptimizeMixIngredients.Columns("DryMatterPercent").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgvOptimizeMixIngredients.Columns("AsOptMin").MinimumWidth = 40
            dgvOptimizeMixIngredients.Columns("AsOptMin").Resizable = DataGridViewTriState.True
            dgvOptimizeMixIngredients.Columns("AsOptMin").ReadOnly = False
            dgvOptimizeMixIngredients.Columns("AsOptMin").ValueType = GetType(Decimal)
            dgvOptimizeMixIngredients.Columns("AsOptMin").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            dgvOptimizeMixIngredients.Columns("AsOptMax").MinimumWidth = 40
            dgvOptimizeMixIngredients.Columns("AsOptMax").Resizable = DataGridViewTriState.True
            dgvOptimizeMixIngredients.Columns("AsOptMax").ReadOnly = False
            dgvOptimizeMixIngredients.Columns("AsOptMax").ValueType = GetType(Decimal)
            dgvOptimizeMixIngredients.Columns("AsOptMax").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvOptimizeMixIngredients.Columns("FeedId").Visible = False
            dgvOptimizeMixIngredients.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dgvOptimizeMixIngredients.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvOptimizeMixIngredients.AllowUserToResizeRows = False
            dgvOptimizeMixIngredients.CellBorderStyle = DataGridViewCellBorderStyle.Single

        End If
    End Sub
    ''' <summary>
    ''' Resets the solver settings to their defaults, then rebuilds the property grid from a freshly
    ''' recalculated mix and seeds every row's bounds. Any bounds or ticks the user entered before
    ''' are overwritten here; NewloadOptimizeMixProperty is the path that keeps them.
    ''' </summary>
    Private Sub loadOptimizeMixProperty()
        ' The numbers become text through VB's implicit conversion.
        txtOptTimeOut.Text = 100
        txtOptConverge.Text = 0.0000000001
        txtOptMaxIter.Text = 10
        ' Interior point is disabled only when LP Solve is selected; nothing here turns it back on
        ' for the other solver.
        If rdOpt_LPSolve.Checked = True Then
            rdOpt_Intpt.Enabled = False
        End If
        Call setupOptimizeMixPropertyGrid()
        ' With no feed selected in frmFeeds, or with no ingredients in the mix, the grid is
        ' unbound and emptied and no bounds are seeded.
        If frmFeeds.ListBox1.SelectedIndex < 0 Then
            dgvOptimizeMixProperty.DataBindings.Clear()
            'This line is needed to turn off the databinding so that changes are no longer written to the outdated datascource.
            dgvOptimizeMixProperty.DataSource = Nothing

            dgvOptimizeMixProperty.Refresh()
            Exit Sub
        End If

        If cloneobjFeedMix.IngredientFeeds.Count = 0 Then
            dgvOptimizeMixProperty.DataBindings.Clear()
            'this line is needed to turn off the databinding so that changes are no longer written to the outdated datascource.
            dgvOptimizeMixProperty.DataSource = Nothing
            dgvOptimizeMixProperty.Refresh()
            Exit Sub
        End If
        ' The composition is recalculated before binding so that the Value column matches the
        ' current ingredients.
        Call cloneobjFeedMix.CalculateMixComposition()

        ' A BindingSource wraps the filtered composition so that it can be sorted by rank; the
        ' Sort string only takes effect if the underlying list supports sorting.
        Dim bnd As New BindingSource
        bnd.DataSource = cloneobjFeedMix.FilteredMixComposition
        bnd.Sort = "PropRank ASC"

        ' Binding to the old source is suspended before the swap so that the grid stops pushing
        ' edits into it.
        If dgvOptimizeMixProperty.DataSource IsNot Nothing Then
            dgvOptimizeMixProperty.BindingContext(dgvOptimizeMixProperty.DataSource).SuspendBinding()
        End If
        dgvOptimizeMixProperty.DataBindings.Clear()
        dgvOptimizeMixProperty.DataSource = bnd
        dgvOptimizeMixProperty.Refresh()

        ' Every row starts with bounds 0.000 to 100. The eight trace minerals listed get a maximum
        ' of 1000000 instead; for example, a Zn row ends at 0.000 to 1000000 while a Ca row stays
        ' at 0.000 to 100.
        For idx As Integer = 0 To dgvOptimizeMixProperty.Rows.Count - 1
            dgvOptimizeMixProperty.Rows(idx).Cells("AsMinValue").Value = "0.000"
            dgvOptimizeMixProperty.Rows(idx).Cells("AsMaxValue").Value = "100"
            ' The PropertyName column is bound to Acronym, so these tests compare the property's
            ' acronym, not its display text.
            If (dgvOptimizeMixProperty.Rows(idx).Cells("PropertyName").Value = "Fe") Or _
                (dgvOptimizeMixProperty.Rows(idx).Cells("PropertyName").Value = "Zn") Or _
                (dgvOptimizeMixProperty.Rows(idx).Cells("PropertyName").Value = "Cu") Or _
                (dgvOptimizeMixProperty.Rows(idx).Cells("PropertyName").Value = "Mn") Or _
                (dgvOptimizeMixProperty.Rows(idx).Cells("PropertyName").Value = "Se") Or _
                (dgvOptimizeMixProperty.Rows(idx).Cells("PropertyName").Value = "Co") Or _
                (dgvOptimizeMixProperty.Rows(idx).Cells("PropertyName").Value = "I") Or _
                (dgvOptimizeMixProperty.Rows(idx).Cells("PropertyName").Value = "Cr") Then
                dgvOptimizeMixProperty.Rows(idx).Cells("AsMaxValue").Value = "1000000"
            End If
        Next
        ' Sorting happens after seeding, so each row's bounds are tied to that row's own acronym
        ' whatever its position.
        dgvOptimizeMixProperty.Columns("PropRank").SortMode = DataGridViewColumnSortMode.Automatic
        dgvOptimizeMixProperty.Sort(dgvOptimizeMixProperty.Columns("PropRank"), System.ComponentModel.ListSortDirection.Ascending)
        dgvOptimizeMixProperty.Columns("PropRank").HeaderCell.SortGlyphDirection = SortOrder.Ascending
        ' Binding is resumed only if the binding manager of the source now in place reports that
        ' it is suspended.
        If dgvOptimizeMixProperty.BindingContext(dgvOptimizeMixProperty.DataSource).IsBindingSuspended Then
            dgvOptimizeMixProperty.BindingContext(dgvOptimizeMixProperty.DataSource).ResumeBinding()
        End If

    End Sub
    ''' <summary>
    ''' Recalculates the mix and rebinds the property grid without losing the user's input. Min, max
    ''' and tick are saved by row index and written back to the same index after the rebind, so the
    ''' rows are assumed to come back in the same order. The grid is bound straight to the list
    ''' here, so the BindingSource's PropRank sort from loadOptimizeMixProperty is not reapplied.
    ''' </summary>
    Private Sub NewloadOptimizeMixProperty()
        'Fix the following error.
        '            Value too large or too small.
        'occurs when you select Possible Feeds from the drop-down, then click the AsMax cell for calcium and type a value and hit TAB.
        '(The error occurs when the focus would move to the AsFed cell.)
        'The problem appears to result from the CalculateMixComposition statement in LoadOptimizeMixProperty.

        cloneobjFeedMix.CalculateMixComposition()
        ' Each array gets Rows.Count elements; with no rows, the upper bound is -1 and the array
        ' is empty.
        Dim asminvalue(dgvOptimizeMixProperty.Rows.Count - 1) As Decimal
        Dim asmaxvalue(dgvOptimizeMixProperty.Rows.Count - 1) As Decimal
        Dim chkvalue(dgvOptimizeMixProperty.Rows.Count - 1) As Integer
        'To retain the value of AsMinValue and AsMaxValue after checking the property names of the Mixproperty no need to load from cloneobj just rebind the updated feedmix to the grid
        For j = 0 To dgvOptimizeMixProperty.Rows.Count - 1
            ' The cell value is implicitly converted to Decimal; a Nothing value becomes 0.
            asminvalue(j) = dgvOptimizeMixProperty.Rows(j).Cells("AsMinValue").Value
            asmaxvalue(j) = dgvOptimizeMixProperty.Rows(j).Cells("AsMaxValue").Value
            ' The ticks in the Checked column of the property grid are saved here and written
            ' back afterwards, so they are kept across the rebind.
            If dgvOptimizeMixProperty.Rows(j).Cells("Checked").Value = True Then
                chkvalue(j) = 1
            Else
                chkvalue(j) = 0
            End If
        Next

        ' Assigning a new DataSource recreates the rows from the recalculated list, which is why
        ' the saved values have to be written back.
        dgvOptimizeMixProperty.DataSource = cloneobjFeedMix.FilteredMixComposition
        For i = 0 To dgvOptimizeMixProperty.Rows.Count - 1
            dgvOptimizeMixProperty.Rows(i).Cells("AsMinValue").Value = asminvalue(i)
            dgvOptimizeMixProperty.Rows(i).Cells("AsMaxValue").Value = asmaxvalue(i)
            If chkvalue(i) = 1 Then
                dgvOptimizeMixProperty.Rows(i).Cells("Checked").Value = True
            Else
                dgvOptimizeMixProperty.Rows(i).Cells("Checked").Value = False
            End If

        Next

    End Sub
    ''' <summary>
    ''' Commits the edit, then recalculates the property grid only for columns outside the listed
    ''' indexes. That leaves 3 (DryMatterPercent) and the hidden 6 (FeedId). For example, editing a
    ''' feed's price (index 2) or its min limit (index 4) triggers nothing, while changing its
    ''' solution percent (index 3) recomputes the mix composition.
    ''' </summary>
    Private Sub dgvOptimizeMixIngredients_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOptimizeMixIngredients.CellEndEdit
        ' The edit is committed first so that the recalculation sees the new value.
        dgvOptimizeMixIngredients.EndEdit()
        Select Case e.ColumnIndex
            Case 0, 1, 2, 4, 5

            Case Else
                Call NewloadOptimizeMixProperty()
        End Select

    End Sub

    ''' <summary>
    ''' Builds the property grid's columns once. Unlike the ingredient grid, it removes any existing
    ''' columns first. Several column names differ from the data they show; the mapping is set
    ''' further down.
    ''' </summary>
    Private Sub setupOptimizeMixPropertyGrid()
        Dim colCheck As DataGridViewCheckBoxColumn
        Dim txtCol As String
        If optimizemixPropertyGridSetup = False Then
            optimizemixPropertyGridSetup = True

            dgvOptimizeMixProperty.Columns.Clear()
            dgvOptimizeMixProperty.AutoGenerateColumns = False
            dgvOptimizeMixProperty.ReadOnly = False

            colCheck = New DataGridViewCheckBoxColumn(False)
            colCheck.Name = "Checked"
            colCheck.HeaderText = "Select"
            dgvOptimizeMixProperty.Columns.Add(colCheck)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_PROPERTY")
            If txtCol Is Nothing Then
                txtCol = "Property"
            End If
            dgvOptimizeMixProperty.Columns.Add("Property", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_AN_PROPERTY")
            If txtCol Is Nothing Then
                txtCol = "Another Property"
            End If
            dgvOptimizeMixProperty.Columns.Add("AnotherProperty", txtCol)


            txtCol = CommonHelper.languageResourceManager.GetString("STR_UNIT")
            If txtCol Is Nothing Then
                txtCol = "Unit"
            End If
            dgvOptimizeMixProperty.Columns.Add("Unit", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_PROPERTY_NAME")
            If txtCol Is Nothing Then
                txtCol = "Item"
            End If
            dgvOptimizeMixProperty.Columns.Add("PropertyName", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_VALUE")
            If txtCol Is Nothing Then
                txtCol = "Value"
            End If
            dgvOptimizeMixProperty.Columns.Add("Value", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_MIN")
            If txtCol Is Nothing Then
                txtCol = "Min"
            End If
            dgvOptimizeMixProperty.Columns.Add("AsMinValue", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_MAX")
            If txtCol Is Nothing Then
                txtCol = "Max"
            End If
            dgvOptimizeMixProperty.Columns.Add("AsMaxValue", txtCol)

            txtCol = CommonHelper.languageResourceManager.GetString("STR_RANK")
            If txtCol Is Nothing Then
                txtCol = "PropRank"
            End If
            dgvOptimizeMixProperty.Columns.Add("PropRank", txtCol)

            'Bind the columns to the data
            dgvOptimizeMixProperty.Columns("Checked").DataPropertyName = "Checked"
            ' Note the crossed names: column AnotherProperty shows PropertyName, column Property
            ' shows DisplayText, and column PropertyName shows Acronym. Code that reads
            ' Cells("PropertyName") gets the acronym.
            dgvOptimizeMixProperty.Columns("AnotherProperty").DataPropertyName = "PropertyName"
            dgvOptimizeMixProperty.Columns("Property").DataPropertyName = "DisplayText"
            dgvOptimizeMixProperty.Columns("PropertyName").DataPropertyName = "Acronym"
            dgvOptimizeMixProperty.Columns("Unit").DataPropertyName = "Unit"
            dgvOptimizeMixProperty.Columns("Value").DataPropertyName = "Value"
            dgvOptimizeMixProperty.Columns("AsMinValue").DataPropertyName = "AsMinValue"
            dgvOptimizeMixProperty.Columns("AsMaxValue").DataPropertyName = "AsMaxValue"
            dgvOptimizeMixProperty.Columns("PropRank").DataPropertyName = "PropRank"

            dgvOptimizeMixProperty.Columns("Checked").MinimumWidth = 15
            dgvOptimizeMixProperty.Columns("Checked").Resizable = DataGridViewTriState.[False]
            dgvOptimizeMixProperty.Columns("Checked").ReadOnly = False

            dgvOptimizeMixProperty.Columns("Property").MinimumWidth = 100
            dgvOptimizeMixProperty.Columns("Property").Resizable = DataGridViewTriState.[False]
            dgvOptimizeMixProperty.Columns("Property").ReadOnly = True

            dgvOptimizeMixProperty.Columns("AnotherProperty").MinimumWidth = 100
            dgvOptimizeMixProperty.Columns("AnotherProperty").Resizable = DataGridViewTriState.False
            ' Hidden columns still keep their bound values, so code can read them even though the
            ' user cannot see them.
            dgvOptimizeMixProperty.Columns("AnotherProperty").Visible = False

            dgvOptimizeMixProperty.Columns("PropertyName").MinimumWidth = 100
            dgvOptimizeMixProperty.Columns("PropertyName").Resizable = DataGridViewTriState.False
            dgvOptimizeMixProperty.Columns("PropertyName").Visible = False

            dgvOptimizeMixProperty.Columns("Unit").MinimumWidth = 30
            dgvOptimizeMixProperty.Columns("Unit").Resizable = DataGridViewTriState.[True]
            dgvOptimizeMixProperty.Columns("Unit").Visible = False

            dgvOptimizeMixProperty.Columns("Value").MinimumWidth = 50
            dgvOptimizeMixProperty.Columns("Value").Resizable = DataGridViewTriState.True
            dgvOptimizeMixProperty.Columns("Value").ValueType = GetType(Decimal)
            dgvOptimizeMixProperty.Columns("Value").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Value is the computed composition, so it is read-only; only the bounds and the tick
            ' can be edited.
            dgvOptimizeMixProperty.Columns("Value").ReadOnly = True

            dgvOptimizeMixProperty.Columns("AsMinValue").MinimumWidth = 50
            dgvOptimizeMixProperty.Columns("AsMinValue").Resizable = DataGridViewTriState.True
            dgvOptimizeMixProperty.Columns("AsMinValue").ValueType = GetType(Decimal)
            dgvOptimizeMixProperty.Columns("AsMinValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvOptimizeMixProperty.Columns("AsMinValue").ReadOnly = False

            dgvOptimizeMixProperty.Columns("AsMaxValue").MinimumWidth = 50
            dgvOptimizeMixProperty.Columns("AsMaxValue").Resizable = DataGridViewTriState.True
            dgvOptimizeMixProperty.Columns("AsMaxValue").ValueType = GetType(Decimal)
            dgvOptimizeMixProperty.Columns("AsMaxValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvOptimizeMixProperty.Columns("AsMaxValue").ReadOnly = False

            dgvOptimizeMixProperty.Columns("PropRank").MinimumWidth = 40
            dgvOptimizeMixProperty.Columns("PropRank").Resizable = DataGridViewTriState.True
            ' With a Decimal value type, PropRank sorts by number, not by text, so rank 10 follows
            ' rank 9.
            dgvOptimizeMixProperty.Columns("PropRank").ValueType = GetType(Decimal)
            dgvOptimizeMixProperty.Columns("PropRank").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvOptimizeMixProperty.Columns("PropRank").Visible = True
            dgvOptimizeMixProperty.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dgvOptimizeMixProperty.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvOptimizeMixProperty.AllowUserToResizeRows = False
            dgvOptimizeMixProperty.CellBorderStyle = DataGridViewCellBorderStyle.Single
        End If
    End Sub
    ''' <summary>
    ''' Initialises the LP solve wrapper on every click, then runs the solver routine that matches
    ''' the two radio groups. Only three pairs are handled: LP Solve with simplex, GLPK with
    ''' simplex, and GLPK with interior point. Any other pair, such as LP Solve with interior point,
    ''' runs nothing.
    ''' </summary>
    Private Sub btnLpsolve_Click(sender As System.Object, e As System.EventArgs) Handles btnLpsolve.Click
        clsLPSolve55.Init(".")
        If rdOpt_LPSolve.Checked And rdOpt_Simplex.Checked Then
            Call LpSolveCall()
        End If
        If rdOpt_Glpk.Checked And rdOpt_Simplex.Checked Then
            Call GLPKCall()
        End If
        If rdOpt_Glpk.Checked And rdOpt_Intpt.Checked Then
            Call GLPKCall_Intpt()
        End If
    End Sub
    ''' <summary>
    ''' Callback that receives solver log text and does nothing with it.
    ''' </summary>
    Private Sub logfunc(ByVal lp As Int32, ByVal userhandle As Int32, ByVal Buf As String)
    End Sub
    ''' <summary>
    ''' Returns -1, the integer value of VB's True, on every call, without reading its arguments.
    ''' </summary>
    Private Function ctrlcfunc(ByVal lp As Int32, ByVal userhandle As Int32) As Int32
        'Check input and if requested to abort the solver code return TRUE
        Return -1
    End Function
    ''' <summary>
    ''' Callback for solver messages; whatever mask it receives is ignored.
    ''' </summary>
    Private Sub msgfunc(ByVal lp As Int32, ByVal userhandle As Int32, ByVal message As clsLPSolve55.lpsolve_msgmask)

    End Sub
End Class
