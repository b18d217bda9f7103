' Lets the user set limits on a copy of the feed mix selected in frmFeeds, run a linear optimizer
' on it, and then write the accepted values back into the original mix and into frmFeeds' grids.
' The Load handler clones the selected mix and sets up the layout. It then binds C1TrueDBGrid2 to
' the clone's ingredient feeds and C1TrueDBGrid1 to the clone's optimizer properties, in that
' order. The ingredient grid must be bound first because the property loader ends in UpdateGrids,
' which reads C1TrueDBGrid2 through the MixFeed_* column indexes that only the ingredient loader
' sets. Edits in the ingredient grid recalculate the clone and can rerun the solver through the
' Optimize button. The accept button copies grid values into the original mix by row index and
' closes the form.
Imports System.Globalization
Imports RALRANIX.ClassDefinitions

Partial Public Class frmMixOptimizer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on a clone of the mix selected in frmFeeds.ListBox1, so grid edits and solver runs
    ''' leave the original mix unchanged until C1Button2_Click copies values back.
    ''' </summary>
    Private Sub frmMixOptimize_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only the English unit setting changes IsMetric here; any other unit leaves IsMetric at
        ' the value it already had.
        If New RALRANIXGlobal().Farm.Unit = CommonHelper.Unit_English Then
            IsMetric = False
        End If

        Dim obj As FeedMix = CType(frmFeeds.ListBox1.SelectedItem, FeedMix)

        strMixName = obj.MixName
        ' From here on, all edits go to cloneobjFeedMix; obj itself is read only for its name.
        cloneobjFeedMix = CType(CommonHelper.CloneObject(obj), FeedMix)

        ' Create a copy of the selected Feed Mix Ingredients that can be used to make optimizations

        If cloneobjFeedMix.OptimizerMixComposition.Count = 0 Then
            ' The optimizer composition is built before binding, because loadOptimizeMixProperty
            ' binds C1TrueDBGrid1 to this list and UpdateGrids iterates over it.
            cloneobjFeedMix.CreateOptimizerMixComposition()
        End If

        ' SetLocation overwrites both factors through ByRef with the screen DPI divided by 144.
        ' For example, 96 DPI gives about 0.667 and 144 DPI gives 1.
        Dim DPIxF As Single = 1
        Dim DPIyF As Single = 1
        SetLocation(DPIxF, DPIyF)
        C1SplitterPanel1.MinWidth = 516 * DPIyF

        TextBox1.Text = 100
        TextBox2.Text = 100
        TextBox3.Text = 1E-10
        TextBox4.Text = "N/A"
        TextBox5.Text = "N/A"

        Label8.Text = ""

        If RadioButton1.Checked Then
            RadioButton4.Enabled = False
        End If
        ' Each loader exits at once when its flag is set, so both flags are cleared here to force
        ' a full bind.
        optimizemixIngredientGridSetup = False
        ' This call must come first, because it sets the MixFeed_* indexes that UpdateGrids uses
        ' at the end of loadOptimizeMixProperty.
        loadOptimizeMixIngredients(DPIxF, DPIyF)

        optimizemixPropertyGridSetup = False
        loadOptimizeMixProperty(DPIxF, DPIyF)

        frmFeeds.LoadUserFeedBank(True, -1L)

        CenterToParent()
        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Computes DPI scale factors relative to 144 DPI and returns them through the ByRef
    ''' parameters. It then sizes the splitter panels, grid rows and captions from those factors and
    ''' centres GroupBox4. Because Resize also calls it, the layout follows the form size.
    ''' </summary>
    Private Sub SetLocation(Optional ByRef DPIxF As Single = 1, Optional ByRef DPIyF As Single = 1)

        Dim dpiGraphics As Graphics = CreateGraphics()
        ' The Graphics object is only needed to read DPI and is disposed straight afterwards.
        DPIxF = dpiGraphics.DpiX / 144
        DPIyF = dpiGraphics.DpiY / 144
        dpiGraphics.Dispose()

        ' The right panel gets whatever the container has beyond a scaled 580. For example, a
        ' 1600-wide container at 144 DPI gives 1020.
        C1SplitterPanel2.Width = C1SplitContainer1.Width - (580 * DPIyF)
        C1SplitterPanel3.Height = C1SplitContainer2.Height - (475 * DPIxF)

        ' Both grids get the same row and caption height: 30 scaled, which is 20 at 96 DPI.
        With C1TrueDBGrid2
            .RowHeight = 30 * DPIxF
            .Splits(0).ColumnCaptionHeight = 30 * DPIxF
            .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
            .MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightCell
        End With
        With C1TrueDBGrid1
            .RowHeight = 30 * DPIxF
            .Splits(0).ColumnCaptionHeight = 30 * DPIxF
            .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
            .MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightCell
        End With
        With GroupBox4
            ' X uses / and then Convert.ToInt16, which rounds half to even; Y uses \, which
            ' truncates. For example, a gap of 199 gives X 100, and a gap of 99 gives Y 49.
            .Location = New Point(Convert.ToInt16((C1SplitterPanel4.Width - .Width) / 2), Convert.ToInt16((C1SplitterPanel4.Height - .Height) \ 2))
        End With
    End Sub

    ''' <summary>
    ''' Recomputes the layout on every resize; the returned DPI factors are not used here, only the
    ''' sizing side effects matter.
    ''' </summary>
    Private Sub frmMixOptimize_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        Dim DPIxF As Single = 1
        Dim DPIyF As Single = 1
        SetLocation(DPIxF, DPIyF)

    End Sub

    Private Sub radiobutton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
    End Sub

    ''' <summary>
    ''' Checked is not tested, so RadioButton4 is disabled whenever RadioButton1 changes state,
    ''' whether it becomes checked or unchecked.
    ''' </summary>
    Private Sub radiobutton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        RadioButton4.Enabled = False
    End Sub


    ''' <summary>
    ''' RadioButton1 or RadioButton2 picks the solver, and RadioButton3 must also be checked. Each
    ''' branch is tested on its own, so with RadioButton3 unchecked a click does nothing.
    ''' </summary>
    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click

        'Global Optimal Solution, LPsolve Simplex       LP_Solve
        If RadioButton1.Checked = True And RadioButton3.Checked = True Then
            LpSolve5_5_2_5_Simplex()
        End If

        'Global Optimal Solution, GLPK Branch & Bound enhanced          GLPK Interopt
        If RadioButton2.Checked = True And RadioButton3.Checked = True Then
            GLPK4_65()
        End If

    End Sub
    ''' <summary>
    ''' Row i of C1TrueDBGrid2, row i of frmFeeds.DataGridView1 and thisFeedMix.IngredientFeeds(i)
    ''' are matched by index only. All three must list the same feeds in the same order.
    ''' </summary>
    Private Sub C1Button2_Click(sender As Object, e As EventArgs) Handles C1Button2.Click
        ' thisFeedMix is the original selected mix, not the clone, so the writes below change what
        ' frmFeeds holds.
        Dim thisFeedMix As FeedMix = CType(frmFeeds.ListBox1.SelectedItem, FeedMix)

        Dim totalAsFedAmount As Decimal = 0
        Dim totalDMAmount As Decimal = 0
        Dim AsFedAmount As Decimal = 0
        Dim DMAmount As Decimal = 0
        Dim DMPercent As Decimal = 0
        Dim AsFedPercent As Decimal = 0
        Dim MixAmount As Decimal = frmFeeds.DataGridView2.Rows(0).Cells(1).Value
        ' A zero mix amount is treated as 1, so DM amounts come out as DMPercent/100 instead of
        ' all zero.
        If MixAmount = 0 Then MixAmount = 1
        For Row As Int32 = 0 To frmFeeds.DataGridView1.Rows.Count - 1
            ' Compute DM Amount and Percent for each Feed and insert into the main Nutrition Calculator screen
            DMPercent = Convert.ToDecimal(CommonHelper.ToPoint(CStr(C1TrueDBGrid2.Item(Row, MixFeed_DM))), CultureInfo.InvariantCulture)
            ' The percent columns are bound to Double fields, which Mono's grid does not convert to.
            frmFeeds.DataGridView1.Rows(Row).Cells("DryMatterPercent").Value = CDbl(DMPercent)
            ' For example, a DM share of 40 with a mix amount of 25 gives a DM amount of 10.
            DMAmount = (DMPercent * MixAmount) / 100
            frmFeeds.DataGridView1.Rows(Row).Cells("DryMatterAmount").Value = DMAmount

            ' Prices are written back only when CheckBox1 is checked. The grid shows a per-unit
            ' price, and this multiplies by 1000 (metric) or 2000 (English), undoing the division
            ' in loadOptimizeMixIngredients. For example, 0.25 in the grid is stored as 250 in
            ' metric.
            If CheckBox1.Checked Then
                If IsMetric Then
                    CType(thisFeedMix.IngredientFeeds(Row), FeedLibItem).FeedPrice = (Convert.ToDecimal(CommonHelper.ToPoint(CStr(C1TrueDBGrid2.Item(Row, MixFeed_Price))), CultureInfo.InvariantCulture) * 1000)
                Else
                    CType(thisFeedMix.IngredientFeeds(Row), FeedLibItem).FeedPrice = (Convert.ToDecimal(CommonHelper.ToPoint(CStr(C1TrueDBGrid2.Item(Row, MixFeed_Price))), CultureInfo.InvariantCulture) * 2000)
                End If
            End If

            ' DMPercent is reused here for the feed's own dry-matter fraction from the DM column,
            ' not the mix share read above. For example, DM 80 gives 0.8, so a DM amount of 10
            ' gives an as-fed amount of 12.5.
            DMPercent = (frmFeeds.DataGridView1.Rows(Row).Cells("DM").Value / 100)
            AsFedAmount = 0
            ' A feed whose DM is zero or negative gets an as-fed amount of 0, which avoids
            ' dividing by zero.
            If DMPercent > 0 Then
                AsFedAmount = DMAmount / DMPercent
            End If

            ' Update As Fed Amount on main Nutrition Calculator screen for this Feed
            frmFeeds.DataGridView1.Rows(Row).Cells("AsFedAmount").Value = AsFedAmount

            totalDMAmount += DMAmount
            totalAsFedAmount += AsFedAmount
        Next
        'Now calculte the as fed percentage
        For Row As Int32 = 0 To frmFeeds.DataGridView1.Rows.Count - 1
            ' A second pass is needed because each percentage needs the as-fed total of all rows.
            ' For example, as-fed amounts of 12.5 and 37.5 give 25% and 75%.
            AsFedAmount = frmFeeds.DataGridView1.Rows(Row).Cells("AsFedAmount").Value
            AsFedPercent = 0
            ' If the as-fed total is zero, every as-fed percentage is set to 0.
            If totalAsFedAmount > 0 Then
                AsFedPercent = ((AsFedAmount * 100) / totalAsFedAmount)
            End If
            frmFeeds.DataGridView1.Rows(Row).Cells("AsFedPercent").Value = CDbl(AsFedPercent)
        Next

        ' copy cloned mix Optimizer variables into the current mix Feed Ingredients
        For i As Int32 = 0 To frmFeeds.DataGridView1.Rows.Count - 1
            ' Select, Min and Max go into the original ingredients at the same index. The Min and
            ' Max values are converted with the invariant culture.
            thisFeedMix.IngredientFeeds(i).Checked = CType(C1TrueDBGrid2.Item(i, MixFeed_Checked), Boolean)
            thisFeedMix.IngredientFeeds(i).OptMin = Convert.ToDouble(C1TrueDBGrid2.Item(i, MixFeed_Min), CultureInfo.InvariantCulture)
            thisFeedMix.IngredientFeeds(i).OptMax = Convert.ToDouble(C1TrueDBGrid2.Item(i, MixFeed_Max), CultureInfo.InvariantCulture)
        Next

        ' The original mix may not have an optimizer composition yet. It is created here so the
        ' indexed writes below have items to write to.
        If thisFeedMix.OptimizerMixComposition.Count = 0 Then
            thisFeedMix.CreateOptimizerMixComposition()
        End If
        ' Rows of C1TrueDBGrid1 come from the clone's composition and are written to the
        ' original's list at the same index. Both lists must therefore have the same length and
        ' order.
        For i As Int32 = 0 To C1TrueDBGrid1.RowCount - 1
            thisFeedMix.OptimizerMixComposition.Item(i).Checked = CType(C1TrueDBGrid1.Item(i, MixProperty_Checked), Boolean)
            thisFeedMix.OptimizerMixComposition.Item(i).Value = Convert.ToDouble(C1TrueDBGrid1.Item(i, MixProperty_Value), CultureInfo.InvariantCulture)
            thisFeedMix.OptimizerMixComposition.Item(i).Min = Convert.ToDouble(C1TrueDBGrid1.Item(i, MixProperty_MinValue), CultureInfo.InvariantCulture)
            thisFeedMix.OptimizerMixComposition.Item(i).Max = Convert.ToDouble(C1TrueDBGrid1.Item(i, MixProperty_MaxValue), CultureInfo.InvariantCulture)
        Next
        Me.Close()

    End Sub
    ''' <summary>
    ''' Binds C1TrueDBGrid2 to the clone's IngredientFeeds and shows only Select, feed name, price,
    ''' DM %, Min and Max. It converts stored prices to per-unit prices and records the MixFeed_*
    ''' indexes that the other methods use. It also fills the checked-row totals in TextBox6 and
    ''' TextBox7. Any exception is shown in a message box.
    ''' </summary>
    Private Sub loadOptimizeMixIngredients(DPIxF As Single, DPIyF As Single)

        Try
            If optimizemixIngredientGridSetup Then
                Exit Sub
            End If

            ' With no mix selected, the grid is unbound and the setup flag stays False, so a later
            ' call can still bind.
            If frmFeeds.ListBox1.SelectedIndex < 0 Then
                C1TrueDBGrid2.DataBindings.Clear()
                C1TrueDBGrid2.DataSource = Nothing
                C1TrueDBGrid2.Refresh()
                Exit Sub
            End If

            ' The flag is set before binding starts, so a failure partway through still blocks
            ' rebinding until Load clears the flag again.
            optimizemixIngredientGridSetup = True
            Dim TotalMixIngredientDMPercentRatio As Decimal = 0
            Dim TotalMixIngredientAsFedPercentRatio As Decimal = 0
            Dim bindingSource = New BindingSource With {
                .Sort = Nothing, 'Sort critical for unbound column formulas with bound columns in HiearchyRow
                .DataSource = Nothing
            }
            ' The grid receives only bindingSource.DataSource. The loop further down reads items
            ' through bindingSource.Item(i).
            bindingSource.DataSource = cloneobjFeedMix.IngredientFeeds

            With C1TrueDBGrid2
                ' Binding on any previous source is suspended before the grid switches sources,
                ' and it is resumed after the columns are set up.
                If Not .DataSource Is Nothing Then .BindingContext(.DataSource).SuspendBinding()
                .DataBindings.Clear()
                .DataSource = bindingSource.DataSource
                .Refresh()
            End With

            With C1TrueDBGrid2
                Dim caption As String
                'Hide all column fields
                For i As Integer = 0 To C1TrueDBGrid2.Columns.Count - 1
                    With .Splits(0).DisplayColumns(i)
                        .Visible = False
                        .AllowSizing = False
                    End With
                Next i
                ' Display columns are looked up by caption. The caption must therefore be set on
                ' the column before DisplayColumns(caption) is used, and both must use the same
                ' string.
                .Columns("Checked").Caption = "Select"
                With .Splits(0).DisplayColumns("Select")
                    .Visible = True
                    .AllowSizing = False
                End With
                ' A missing resource string falls back to an English caption.
                caption = CommonHelper.languageResourceManager.GetString("STR_FEED_NAME")
                If caption Is Nothing Then
                    caption = "Feeds"
                End If

                .Columns("FeedName").Caption = caption
                With .Splits(0).DisplayColumns(caption)
                    .Visible = True
                    .AllowSizing = True
                    .Locked = True
                    .Style.BackColor = Color.LightSteelBlue
                End With

                caption = CommonHelper.languageResourceManager.GetString("STR_FEED_PRICE")
                ' The fallback caption follows the unit setting, because the price shown is per kg
                ' or per lb.
                If IsMetric Then
                    If caption Is Nothing Then
                        caption = "$/kg"
                    End If
                Else
                    If caption Is Nothing Then
                        caption = "$/lb"
                    End If
                End If
                With .Columns("FeedPrice")
                    .Caption = caption
                    .NumberFormat = CommonHelper.FeedNavFields_FormatString
                End With
                With .Splits(0).DisplayColumns(caption)
                    .Visible = True
                    .Locked = False
                    .AllowSizing = True
                End With

                caption = CommonHelper.languageResourceManager.GetString("STR_DRY_PERCENT")
                If caption Is Nothing Then
                    caption = "Soln %"
                End If
                With .Columns("DryMatterPercent")
                    .Caption = caption
                    .NumberFormat = CommonHelper.FeedNavFields_FormatString
                End With
                With .Splits(0).DisplayColumns(caption)
                    .Visible = True
                    .Locked = False
                    .AllowSizing = True
                End With

                caption = CommonHelper.languageResourceManager.GetString("STR_OPT_MIN")
                If caption Is Nothing Then
                    caption = "Min"
                End If
                With .Columns("OptMin")
                    .Caption = caption
                    .NumberFormat = CommonHelper.FeedNavFields_FormatString
                End With
                With .Splits(0).DisplayColumns(caption)
                    .Visible = True
                    .Locked = False
                    .AllowSizing = True
                End With

                caption = CommonHelper.languageResourceManager.GetString("STR_OPT_MAX")
                If caption Is Nothing Then
                    caption = "Max"
                End If
                With .Columns("OptMax")
                    .Caption = caption
                    .NumberFormat = CommonHelper.FeedNavFields_FormatString
                End With
                With .Splits(0).DisplayColumns(caption)
                    .Visible = True
                    .Locked = False
                    .AllowSizing = True
                End With

                caption = CommonHelper.languageResourceManager.GetString("STR_FEED_ID")
                If caption Is Nothing Then
                    caption = "Feed ID"
                End If
                .Columns("FeedID").Caption = caption
                With .Splits(0).DisplayColumns(caption)
                    .Visible = False
                    .Locked = True
                    .AllowSizing = False
                End With

                ' MoveNext advances the current row after each pass, so each .Columns(...).Value
                ' write lands on row i.
                For i As Integer = 0 To .RowCount - 1
                    .Columns("Checked").Value = bindingSource.Item(i).Checked
                    ' A Min below 0 or at least 100 is reset to 0, and a Max at or below 0 or
                    ' above 100 is reset to 100. For example, OptMin 120 becomes 0 and OptMax 0
                    ' becomes 100.
                    If bindingSource.Item(i).OptMin >= 100 Or bindingSource.Item(i).OptMin < 0 Then .Columns("OptMin").Value = "0"
                    If bindingSource.Item(i).OptMax > 100 Or bindingSource.Item(i).OptMax <= 0 Then .Columns("OptMax").Value = "100"
                    ' For example, a stored English price of 300 shows as 0.15 per lb, and a
                    ' stored metric price of 300 shows as 0.3 per kg.
                    If IsMetric Then
                        .Columns("FeedPrice").Value = bindingSource.Item(i).FeedPrice / 1000
                    Else
                        .Columns("FeedPrice").Value = bindingSource.Item(i).FeedPrice / 2000
                    End If
                    .MoveNext()
                Next i

                ' Every column is auto-sized first, then FeedName is fixed at a scaled 160.
                For i As Integer = 0 To .Columns.Count - 1
                    .Splits(0).DisplayColumns(i).Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                    .Splits(0).DisplayColumns(i).AutoSize()
                Next
                .Splits(0).DisplayColumns("FeedName").Width = 160 * DPIyF

                'FeedID has to change location at the end of adding custom columns
                'No error checking is performed on sequencing individual columns, because User should not be initiating moves
                Dim MyColumn As C1.Win.C1TrueDBGrid.C1DisplayColumn = .Splits(0).DisplayColumns(184) 'FeedID
                ' Positions 184 and 186 depend on the field layout of the bound item type. After
                ' RemoveAt(184) and Insert(1), the items after 184 are back at their old
                ' positions, so the original 186 is still at 186 when it moves to position 2.
                .Splits(0).DisplayColumns.RemoveAt(184)
                .Splits(0).DisplayColumns.Insert(1, MyColumn)

                MyColumn = .Splits(0).DisplayColumns(186) 'FeedAnimalSourceCode
                .Splits(0).DisplayColumns.RemoveAt(186)
                .Splits(0).DisplayColumns.Insert(2, MyColumn)

                'resume binding
                If .BindingContext(.DataSource).IsBindingSuspended Then .BindingContext(.DataSource).ResumeBinding()

                ' These indexes come from the Columns collection. The display moves above do not
                ' change them, and Item(row, index) reads by them.
                MixFeed_Checked = C1TrueDBGrid2.Columns.IndexOf(C1TrueDBGrid2.Columns("Checked"))
                MixFeed_Name = C1TrueDBGrid2.Columns.IndexOf(C1TrueDBGrid2.Columns("FeedName"))
                MixFeed_Price = C1TrueDBGrid2.Columns.IndexOf(C1TrueDBGrid2.Columns("FeedPrice"))
                MixFeed_DM = C1TrueDBGrid2.Columns.IndexOf(C1TrueDBGrid2.Columns("DryMatterPercent"))
                MixFeed_Min = C1TrueDBGrid2.Columns.IndexOf(C1TrueDBGrid2.Columns("OptMin"))
                MixFeed_Max = C1TrueDBGrid2.Columns.IndexOf(C1TrueDBGrid2.Columns("OptMax"))
                ' Only checked rows count. For example, checked rows with DM 60 at price 0.20 and
                ' DM 40 at price 0.30 give TextBox7 100 and TextBox6 0.12 + 0.12 = 0.24.
                For rowIndex As Integer = 0 To C1TrueDBGrid2.RowCount - 1
                    If CType(C1TrueDBGrid2.Item(rowIndex, MixFeed_Checked), Boolean) = True Then
                        TotalMixIngredientDMPercentRatio += C1TrueDBGrid2.Item(rowIndex, MixFeed_DM)
                        TotalMixIngredientAsFedPercentRatio += ((C1TrueDBGrid2.Item(rowIndex, MixFeed_DM) / 100) * C1TrueDBGrid2.Item(rowIndex, MixFeed_Price))
                    End If
                Next rowIndex

            End With

            TextBox6.Text = Format(TotalMixIngredientAsFedPercentRatio, CommonHelper.FeedNavFields_FormatString)
            TextBox7.Text = Format(TotalMixIngredientDMPercentRatio, CommonHelper.FeedNavFields_FormatString)
            ' TextBox7 turns red unless the DM total, rounded to CommonHelper.Precision digits, is
            ' exactly 100.
            If System.Math.Abs((Math.Round(TotalMixIngredientDMPercentRatio, CommonHelper.Precision) - 100)) > 0 Then
                TextBox7.BackColor = Color.Red
            Else
                TextBox7.BackColor = Color.WhiteSmoke
            End If
        Catch ex As Exception
            Dim title As String = CommonHelper.languageResourceManager.GetString("INFO_APPLICATION_TITLE")
            If title Is Nothing Then
                title = "Ruminant Nutrition System"
            End If
            MessageBox.Show(ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Binds C1TrueDBGrid1 to the clone's optimizer properties: Select, Property, Value, Min and
    ''' Max are shown, and the MixProperty_* indexes point at the bound fields.
    ''' </summary>
    Private Sub loadOptimizeMixProperty(DPIxF As Single, DPIyF As Single)

        Try
            If optimizemixPropertyGridSetup Then
                Exit Sub
            End If

            ' With no mix selected, the grid is unbound and the setup flag stays False, as in the
            ' ingredient loader.
            If frmFeeds.ListBox1.SelectedIndex < 0 Then
                C1TrueDBGrid1.DataBindings.Clear()
                C1TrueDBGrid1.DataSource = Nothing
                C1TrueDBGrid1.Refresh()
                Exit Sub
            End If

            optimizemixPropertyGridSetup = True

            With C1TrueDBGrid1
                If Not .DataSource Is Nothing Then .BindingContext(.DataSource).SuspendBinding()
                .DataBindings.Clear()
                ' The grid binds straight to the clone's list, so its edits land in the same
                ' FeedMixProperty items that UpdateGrids rewrites.
                .DataSource = cloneobjFeedMix.OptimizerMixComposition
                .Refresh()

                For i As Integer = 0 To .Columns.Count - 1
                    With .Splits(0).DisplayColumns(i)
                        .Visible = False
                        .AllowSizing = False
                    End With
                Next i
                .Columns("Checked").Caption = "Select"
                .Splits(0).DisplayColumns("Select").Visible = True

                ' Field, language key and default caption of each shown column. Property and
                ' Value are read-only, Min and Max are the limits the user edits.
                Dim fields() As String = {"AcronymUnit", "Value", "Min", "Max"}
                Dim keys() As String = {"STR_PROPERTY", "STR_VALUE", "STR_MIN", "STR_MAX"}
                Dim captions() As String = {"Property", "Value", "Min", "Max"}
                ' Every field except AcronymUnit gets the number format. Only the first two are
                ' locked, and only the first gets the highlight colour. The display column is
                ' found by the caption just set.
                For i As Integer = 0 To fields.Length - 1
                    Dim caption As String = CommonHelper.languageResourceManager.GetString(keys(i))
                    If caption Is Nothing Then
                        caption = captions(i)
                    End If
                    .Columns(fields(i)).Caption = caption
                    If i > 0 Then .Columns(fields(i)).NumberFormat = CommonHelper.FeedNavFields_FormatString
                    With .Splits(0).DisplayColumns(caption)
                        .Visible = True
                        .Locked = (i < 2)
                        .AllowSizing = True
                        If i = 0 Then .Style.BackColor = Color.LightSteelBlue
                    End With
                Next i
                ' Property, then Select, moves to the front. Display and data order are the same
                ' until here, and Property comes before Select in the data.
                For Each field As String In {"AcronymUnit", "Checked"}
                    ' The data index is valid as a display position because only columns before it
                    ' shift. For example, with AcronymUnit at 3 and Checked at 5, moving
                    ' AcronymUnit shifts only positions 0 to 3. Checked stays at 5 and then moves
                    ' to the front, ahead of Property.
                    Dim MyColumn As C1.Win.C1TrueDBGrid.C1DisplayColumn = .Splits(0).DisplayColumns(.Columns.IndexOf(.Columns(field)))
                    .Splits(0).DisplayColumns.RemoveAt(.Columns.IndexOf(.Columns(field)))
                    .Splits(0).DisplayColumns.Insert(0, MyColumn)
                Next

                For i As Integer = 0 To .Columns.Count - 1
                    .Splits(0).DisplayColumns(i).Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                    .Splits(0).DisplayColumns(i).AutoSize()
                Next

                If .BindingContext(.DataSource).IsBindingSuspended Then .BindingContext(.DataSource).ResumeBinding()

                ' Indexes are also kept for the hidden Name, Acronym and SortOrder fields. All of
                ' them are data positions, so the display moves do not affect them.
                MixProperty_Checked = .Columns.IndexOf(.Columns("Checked"))
                MixProperty_Name = .Columns.IndexOf(.Columns("Name"))
                MixProperty_Property = .Columns.IndexOf(.Columns("AcronymUnit"))
                MixProperty_Acronym = .Columns.IndexOf(.Columns("Acronym"))
                MixProperty_Value = .Columns.IndexOf(.Columns("Value"))
                MixProperty_MinValue = .Columns.IndexOf(.Columns("Min"))
                MixProperty_MaxValue = .Columns.IndexOf(.Columns("Max"))
                MixProperty_PropRank = .Columns.IndexOf(.Columns("SortOrder"))
            End With

            ' The values shown are those of the mix as it stands.
            UpdateGrids()
        Catch ex As Exception
            Dim title As String = CommonHelper.languageResourceManager.GetString("INFO_APPLICATION_TITLE")
            If title Is Nothing Then
                title = "Ruminant Nutrition System"
            End If
            MessageBox.Show(ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Recalculates the clone mix from the DM % in C1TrueDBGrid2, so C1TrueDBGrid1 shows the
    ''' property values of the mix as it now stands, and refreshes both grids and the totals.
    ''' </summary>
    Private Sub UpdateGrids()
        Dim TotalMixIngredientDMPercentRatio As Decimal = 0
        Dim TotalMixIngredientAsFedPercentRatio As Decimal = 0

        ' The clone's composition is recomputed first, so the values copied below reflect the
        ' current DM % and Select entries.
        cloneobjFeedMix.CalculateMixComposition()
        ' A composition read from a file holds its own copies of the properties, so each value is
        ' taken by name.
        For Each prop As FeedMixProperty In cloneobjFeedMix.OptimizerMixComposition
            ' Values are matched by Name, not by position, so the two lists may differ in order.
            prop.Value = cloneobjFeedMix.MixComposition.Find(Function(m) m.Name = prop.Name).Value
        Next

        ' The same totals as loadOptimizeMixIngredients: checked rows only.
        For rowIndex As Integer = 0 To C1TrueDBGrid2.RowCount - 1
            ' This repeats the ingredient loader's totals so TextBox6 and TextBox7 stay in step
            ' after each edit.
            If CType(C1TrueDBGrid2.Item(rowIndex, MixFeed_Checked), Boolean) = True Then
                TotalMixIngredientDMPercentRatio += C1TrueDBGrid2.Item(rowIndex, MixFeed_DM)
                TotalMixIngredientAsFedPercentRatio += ((C1TrueDBGrid2.Item(rowIndex, MixFeed_DM) / 100) * C1TrueDBGrid2.Item(rowIndex, MixFeed_Price))
            End If
        Next rowIndex
        TextBox6.Text = Format(TotalMixIngredientAsFedPercentRatio, CommonHelper.FeedNavFields_FormatString)
        TextBox7.Text = Format(TotalMixIngredientDMPercentRatio, CommonHelper.FeedNavFields_FormatString)
        If System.Math.Abs((Math.Round(TotalMixIngredientDMPercentRatio, CommonHelper.Precision) - 100)) > 0 Then
            TextBox7.BackColor = Color.Red
        Else
            TextBox7.BackColor = Color.WhiteSmoke
        End If

        ' Both grids are refreshed so the changed property values and ingredient rows are redrawn.
        C1TrueDBGrid1.Refresh()
        C1TrueDBGrid2.Refresh()
    End Sub
    Private Sub C1TrueDBGrid2_AfterColEdit(sender As Object, e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles C1TrueDBGrid2.AfterColEdit
        ' UpdateGrids runs after an edit of Select, price or DM %.
        If e.ColIndex = MixFeed_Checked Or e.ColIndex = MixFeed_Price Or e.ColIndex = MixFeed_DM Then
            UpdateGrids()
        End If
        ' After an edit of Select, price, Min or Max, CheckBox4 reruns the solver. PerformClick
        ' goes through C1Button1_Click, so the same radio button selection decides which solver runs.
        If e.ColIndex = MixFeed_Checked Or e.ColIndex = MixFeed_Price Or e.ColIndex = MixFeed_Min Or e.ColIndex = MixFeed_Max Then
            C1TrueDBGrid2.Refresh()
            If CheckBox4.Checked Then C1Button1.PerformClick()
        End If
    End Sub
End Class
