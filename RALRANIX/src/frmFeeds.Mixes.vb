' Runs the Mixes tab of the feeds form and the feed panels beside it. Edits to an ingredient's
' amount or percentage in DataGridView1 are turned into the paired dry matter and as-fed values
' and the percentages of every row, before the totals (loadMixIngredientsSummary) and the
' composition grid are refreshed. The selected item of ListBox1 is the FeedMix that nearly every
' handler reads, so adding, removing or renaming a mix reloads the list and reselects by MixName.
' The form fields strKp, AdjBCAAforTP and mixCompositionGridSetup hold the last bound Kp text, the
' last bound checkbox state and whether DataGridView3's columns exist, letting handlers skip
' repeated work.
Imports System.ComponentModel
Imports C1.Win.C1Input
Imports RALRANIX.ClassDefinitions

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The edited column decides which value is the input: an amount edit derives the other amount
    ''' of that row and then both percentages of all rows; a percentage edit scales the mix total
    ''' into amounts and recomputes only the other kind of percentage. The DM cell holds a
    ''' percentage, so it is divided by 100 to give a fraction. For example, DM 40 gives 0.4, so a
    ''' dry matter amount of 2 gives an as-fed amount of 2 / 0.4 = 5, and back again 5 * 0.4 = 2.
    ''' </summary>
    Private Sub datagridview1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Try
            Dim rowIndex As Integer
            Dim TotalDM, DMAmount, DMAmountRow, DM, TotalAsFed, AsFedAmount As Decimal
            ' The percentages are Doubles as FeedIngredient holds them; the bound cells take them as they are.
            Dim DMPercent, AsFedPercent As Double

            ' Amounts and percentages are rounded to ten decimal places, with halves rounded away
            ' from zero.
            Dim Accuracy As Integer = 10

            ' Commits the edit so the cell Value read below holds what was just typed.
            DataGridView1.EndEdit()

            If DataGridView1.Columns(e.ColumnIndex).Name = "DryMatterAmount" Then

                'get total amount of dry matter and asfed amounts
                For rowIndex = 0 To DataGridView1.Rows.Count - 1
                    ' Every row, the edited one included, adds its stored dry matter amount. Only
                    ' as-fed amounts need recomputing for the edited row.
                    TotalDM = TotalDM + DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value
                    AsFedAmount = 0
                    If rowIndex = e.RowIndex Then
                        ' With a DM of zero or less, the as-fed amount stays 0 rather than
                        ' dividing by zero.
                        DM = DataGridView1.Rows(rowIndex).Cells("DM").Value / 100
                        If DM > 0 Then
                            AsFedAmount = Math.Round(DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value / DM, Accuracy, MidpointRounding.AwayFromZero)
                        End If
                        DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value = AsFedAmount
                    Else
                        ' Other rows keep their stored as-fed amount. The edited row contributes
                        ' the value just computed, so TotalAsFed already reflects the edit.
                        AsFedAmount = DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value
                    End If
                    TotalAsFed = TotalAsFed + AsFedAmount
                Next

                'calculate the percent
                For rowIndex = 0 To DataGridView1.Rows.Count - 1
                    ' Second pass: percentages are each row's share of the column total. For
                    ' example, dry matter amounts 2 and 6 give 2 * 100 / 8 = 25 and 75.
                    DMAmountRow = DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value
                    AsFedAmount = DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value

                    DMPercent = 0
                    AsFedPercent = 0

                    ' A zero total leaves every percentage at 0, so an empty or all-zero mix does
                    ' not divide by zero.
                    If TotalDM > 0 Then
                        DMPercent = Math.Round(DMAmountRow * 100 / TotalDM, Accuracy, MidpointRounding.AwayFromZero)
                    End If

                    If TotalAsFed > 0 Then
                        AsFedPercent = Math.Round(AsFedAmount * 100 / TotalAsFed, Accuracy, MidpointRounding.AwayFromZero)
                    End If

                    DataGridView1.Rows(rowIndex).Cells("DryMatterPercent").Value = DMPercent
                    DataGridView1.Rows(rowIndex).Cells("AsFedPercent").Value = AsFedPercent
                Next

                ' Refreshes the summary from the selected mix's ingredients once all the cells
                ' hold their new values.
                Call loadMixIngredientsSummary(CType(ListBox1.SelectedItem, FeedMix).IngredientFeeds)

            ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "AsFedAmount" Then

                'get total amount of dry matter and asfed amounts
                For rowIndex = 0 To DataGridView1.Rows.Count - 1
                    ' Mirrors the dry matter branch: as-fed totals come straight from the cells,
                    ' while the edited row's dry matter amount is rebuilt as as-fed times the DM
                    ' fraction.
                    TotalAsFed = TotalAsFed + DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value
                    DMAmount = 0
                    If rowIndex = e.RowIndex Then
                        DM = DataGridView1.Rows(rowIndex).Cells("DM").Value / 100
                        ' No DM guard is needed here because multiplying by a zero fraction just
                        ' gives 0.
                        DMAmount = Math.Round(DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value * DM, Accuracy, MidpointRounding.AwayFromZero)
                        DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value = DMAmount
                    Else
                        DMAmount = DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value
                    End If

                    TotalDM = TotalDM + DMAmount
                Next

                'calculate the percent
                For rowIndex = 0 To DataGridView1.Rows.Count - 1
                    DMAmountRow = DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value
                    AsFedAmount = DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value

                    DMPercent = 0
                    AsFedPercent = 0

                    If TotalDM > 0 Then
                        DMPercent = Math.Round(DMAmountRow * 100 / TotalDM, Accuracy, MidpointRounding.AwayFromZero)
                    End If

                    If TotalAsFed > 0 Then
                        AsFedPercent = Math.Round(AsFedAmount * 100 / TotalAsFed, Accuracy, MidpointRounding.AwayFromZero)
                    End If

                    DataGridView1.Rows(rowIndex).Cells("DryMatterPercent").Value = DMPercent
                    DataGridView1.Rows(rowIndex).Cells("AsFedPercent").Value = AsFedPercent
                Next

                Call loadMixIngredientsSummary(CType(ListBox1.SelectedItem, FeedMix).IngredientFeeds)

            ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "DryMatterPercent" Then

                ' The first row of DataGridView2, cell 1, serves as the total that the edited dry
                ' matter percentage is a share of. For example, 25% of 200 gives an amount of 50.
                Dim TotalAmount As Object = DataGridView2.Rows(0).Cells(1).Value
                ' A zero total is replaced by 1, so the amount becomes percent / 100 rather than
                ' always 0.
                If TotalAmount = 0 Then TotalAmount = 1

                ' Totals are rebuilt from scratch because the edited row's amounts change inside
                ' the loop.
                TotalDM = 0
                TotalAsFed = 0

                For rowIndex = 0 To DataGridView1.Rows.Count - 1
                    If rowIndex = e.RowIndex Then
                        ' Only the edited row's amounts are derived from its percentage. Other
                        ' rows contribute their stored amounts unchanged.
                        DMAmount = DataGridView1.Rows(rowIndex).Cells("DryMatterPercent").Value * TotalAmount / 100
                        DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value = DMAmount

                        DM = DataGridView1.Rows(rowIndex).Cells("DM").Value / 100
                        AsFedAmount = 0
                        If DM > 0 Then
                            AsFedAmount = Math.Round(DMAmount / DM, Accuracy, MidpointRounding.AwayFromZero)
                        End If
                        DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value = AsFedAmount
                    Else
                        DMAmount = DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value
                        AsFedAmount = DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value
                    End If

                    TotalDM = TotalDM + DMAmount
                    TotalAsFed = TotalAsFed + AsFedAmount
                Next

                'calculate the percent
                For rowIndex = 0 To DataGridView1.Rows.Count - 1
                    ' Only as-fed percentages are recalculated. Dry matter percentages of the
                    ' other rows stay as they were, and the edited one stays as typed.
                    AsFedAmount = DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value

                    AsFedPercent = 0
                    If TotalAsFed > 0 Then
                        AsFedPercent = Math.Round(AsFedAmount * 100 / TotalAsFed, Accuracy, MidpointRounding.AwayFromZero)
                    End If

                    DataGridView1.Rows(rowIndex).Cells("AsFedPercent").Value = AsFedPercent
                Next

                Call loadMixIngredientsSummary(CType(ListBox1.SelectedItem, FeedMix).IngredientFeeds)

            ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "AsFedPercent" Then

                ' Same as the dry matter percentage branch, but the total comes from cell 3 of
                ' DataGridView2's first row and the roles of the two amounts are swapped.
                Dim TotalAmount As Object = DataGridView2.Rows(0).Cells(3).Value
                If TotalAmount = 0 Then TotalAmount = 1

                TotalDM = 0
                TotalAsFed = 0

                For rowIndex = 0 To DataGridView1.Rows.Count - 1
                    If rowIndex = e.RowIndex Then
                        ' For example, 30% of a total of 50 gives an as-fed amount of 15, and with
                        ' DM 40 a dry matter amount of 15 * 0.4 = 6.
                        AsFedAmount = DataGridView1.Rows(rowIndex).Cells("AsFedPercent").Value * TotalAmount / 100
                        DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value = AsFedAmount

                        DM = DataGridView1.Rows(rowIndex).Cells("DM").Value / 100
                        DMAmount = Math.Round(AsFedAmount * DM, Accuracy, MidpointRounding.AwayFromZero)
                        DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value = DMAmount
                    Else
                        DMAmount = DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value
                        AsFedAmount = DataGridView1.Rows(rowIndex).Cells("AsFedAmount").Value
                    End If

                    TotalDM = TotalDM + DMAmount
                    TotalAsFed = TotalAsFed + AsFedAmount
                Next

                'calculate the percent
                For rowIndex = 0 To DataGridView1.Rows.Count - 1
                    ' Only dry matter percentages are recalculated here, keeping the as-fed
                    ' percentages as entered.
                    DMAmount = DataGridView1.Rows(rowIndex).Cells("DryMatterAmount").Value

                    DMPercent = 0
                    If TotalDM > 0 Then
                        DMPercent = Math.Round(DMAmount * 100 / TotalDM, Accuracy, MidpointRounding.AwayFromZero)
                    End If

                    DataGridView1.Rows(rowIndex).Cells("DryMatterPercent").Value = DMPercent
                Next

                Call loadMixIngredientsSummary(CType(ListBox1.SelectedItem, FeedMix).IngredientFeeds)

            ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "FeedName" Then
                ' A changed feed name reloads the user feed bank. The -1 sits where
                ' C1Button8_Click passes a FeedID.
                Call LoadUserFeedBank(True, -1)

            End If

            ' Edits in the first two columns skip the composition reload. All other columns
            ' rebuild DataGridView3 from the mix.
            If e.ColumnIndex <> 0 And e.ColumnIndex <> 1 Then Call loadMixComposition()

        Catch ex As Exception
            ' Any failure above is reported, but values already written to cells before it stay in
            ' place.
            Dim msg = CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If msg Is Nothing Then
                msg = "An exception has occured."
            End If
            MessageBox.Show(msg & System.Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the composition grid for the selected mix. With no selection or no ingredients, the
    ''' grid is unbound and left empty.
    ''' </summary>
    Private Sub loadMixComposition()
        ' Columns are created only on the first call; later calls return at once thanks to
        ' mixCompositionGridSetup.
        Call setupMixCompositionGrid()

        If ListBox1.SelectedIndex < 0 Then
            DataGridView3.DataBindings.Clear()
            DataGridView3.DataSource = Nothing
            DataGridView3.Refresh()
            Exit Sub
        End If

        Dim SelectedMix = CType(ListBox1.SelectedItem, FeedMix)

        If SelectedMix.IngredientFeeds.Count = 0 Then
            DataGridView3.DataBindings.Clear()
            DataGridView3.DataSource = Nothing
            DataGridView3.Refresh()
            Exit Sub
        End If

        ' The mix computes its composition before it is bound, so the grid shows values matching
        ' the current ingredients.
        SelectedMix.CalculateMixComposition()

        'store the temporary feed
        Dim bs As BindingSource = New BindingSource
        bs.DataSource = SelectedMix.MixFeedLibraryProperties

        ' Detach datasource before setting databinding for Datagrid
        If Not DataGridView3.DataSource Is Nothing Then
            ' Suspends the binding of the old source so the grid does not react while the source
            ' is swapped.
            DataGridView3.BindingContext(DataGridView3.DataSource).SuspendBinding()
        End If

        DataGridView3.DataBindings.Clear()
        DataGridView3.DataSource = bs

        'resume the datasource bound to datagrid
        If DataGridView3.BindingContext(DataGridView3.DataSource).IsBindingSuspended Then
            DataGridView3.BindingContext(DataGridView3.DataSource).ResumeBinding()
        End If

        ' Bind Kp and AdjBCAAforTP to txtAssumeKp and CheckBox3 respectively
        txtAssumeKp.DataBindings.Clear()
        ' Kp and AdjBCAAforTP are bound to the selected mix, and strKp and AdjBCAAforTP then
        ' record the bound values. The LostFocus and CheckedChanged handlers compare against these
        ' to act only on a change made by the user.
        txtAssumeKp.DataBindings.Add("Text", SelectedMix, "Kp")
        strKp = txtAssumeKp.Text
        CheckBox3.DataBindings.Clear()
        CheckBox3.DataBindings.Add("Checked", SelectedMix, "AdjBCAAforTP")
        AdjBCAAforTP = CheckBox3.Checked
    End Sub
    'setup mix composition grid view
    Private Sub setupMixCompositionGrid()
        ' Runs once per form: the flag stops later calls from clearing and re-adding columns,
        ' which would drop the bound layout.
        If mixCompositionGridSetup = True Then
            Exit Sub
        End If
        mixCompositionGridSetup = True

        DataGridView3.Columns.Clear()
        ' Manual columns map to the properties of the bound items: Property shows AcronymUnit, and
        ' the hidden Name column feeds the row colouring in datagridview3_DataBindingComplete.
        DataGridView3.AutoGenerateColumns = False
        DataGridView3.ReadOnly = True

        Dim strName As String
        ' Each header comes from the language resources, falling back to an English word when the
        ' key is missing.
        strName = CommonHelper.languageResourceManager.GetString("STR_PROPERTY")
        If strName Is Nothing Then
            strName = "Property"
        End If
        DataGridView3.Columns.Add("Property", strName)
        strName = CommonHelper.languageResourceManager.GetString("STR_UNIT")
        If strName Is Nothing Then
            strName = "Unit"
        End If
        DataGridView3.Columns.Add("Unit", strName)
        strName = CommonHelper.languageResourceManager.GetString("STR_VALUE")
        If strName Is Nothing Then
            strName = "Value"
        End If
        DataGridView3.Columns.Add("Value", strName)

        DataGridView3.Columns.Add("Name", "Name")

        DataGridView3.Columns("Property").DataPropertyName = "AcronymUnit"
        DataGridView3.Columns("Unit").DataPropertyName = "Unit"
        DataGridView3.Columns("Value").DataPropertyName = "Value"
        DataGridView3.Columns("Name").DataPropertyName = "Name"

        Dim scaleW, scaleH As Single
        scaleW = 1
        scaleH = 1
        ' Both scale factors start at 1 before SetLocation. Widths below are multiplied by scaleW,
        ' so a factor of 1.5 would make the Property column 180 wide.
        SetLocation(scaleW, scaleH)

        DataGridView3.DefaultCellStyle.Font = New System.Drawing.Font(DataGridView3.Font, System.Drawing.FontStyle.Regular)

        With DataGridView3.Columns("Property")
            .Width = 120 * scaleW
            .MinimumWidth = 120 * scaleW
            .Resizable = DataGridViewTriState.[False]
        End With

        With DataGridView3.Columns("Unit")
            .Width = 30 * scaleW
            .MinimumWidth = 30 * scaleW
            .Resizable = DataGridViewTriState.True
            .Visible = False
        End With

        With DataGridView3.Columns("Value")
            .Width = 60 * scaleW
            .MinimumWidth = 60 * scaleW
            .Resizable = DataGridViewTriState.True
            ' Value is typed as Decimal so the shared feed format string applies to it as a
            ' number.
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString
        End With

        DataGridView3.Columns("Name").Visible = False

        DataGridView3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridView3.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView3.AllowUserToResizeRows = False

        DataGridView3.CellBorderStyle = DataGridViewCellBorderStyle.[Single]

    End Sub

    ''' <summary>
    ''' Colours the Property and Value cells of each row by the group that
    ''' CommonHelper.GetFeedLibColorCode finds for its hidden Name. countList follows the row
    ''' position, since rows are visited in order.
    ''' </summary>
    Private Sub datagridview3_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView3.DataBindingComplete
        Dim countList As Integer = 0
        For Each row As DataGridViewRow In DataGridView3.Rows
            Dim color As Color
            color = CommonHelper.GetFeedLibColorCode(row.Cells("Name").Value)
            DataGridView3.Item("Property", countList).Style.BackColor = color
            DataGridView3.Item("Value", countList).Style.BackColor = color
            countList = countList + 1
        Next
        ' Columns are resized after colouring, based on the cells currently displayed.
        DataGridView3.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
    End Sub
    Private Sub txtAssumeKp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAssumeKp.KeyPress
        Try
            ' Each key is checked against the current text. A rejected key beeps and is marked
            ' handled, so it never reaches the box.
            If CommonHelper.IsValidNum(Asc(e.KeyChar), txtAssumeKp.Text, False) = False Then
                Beep()
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Commits a typed Kp to the selected mix and recomputes the composition when the text has
    ''' changed and parses as a Decimal.
    ''' </summary>
    Private Sub txtAssumeKp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssumeKp.LostFocus
        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim SelectedMix = CType(ListBox1.SelectedItem, FeedMix)

        ' Unchanged text, including the text the binding just set, does nothing, avoiding a
        ' needless rebuild.
        If strKp = txtAssumeKp.Text Then
            Exit Sub
        End If

        Dim newKp As Decimal
        ' Unparsable text is ignored without a message. strKp is not updated, so a later valid
        ' entry is still seen as a change.
        If Not Decimal.TryParse(txtAssumeKp.Text, newKp) Then Exit Sub

        strKp = txtAssumeKp.Text
        SelectedMix.Kp = newKp
        Call loadMixComposition()
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim SelectedMix = CType(ListBox1.SelectedItem, FeedMix)

        ' The checked state set by the binding matches AdjBCAAforTP, so only a user click gets
        ' past this test.
        If AdjBCAAforTP = CheckBox3.Checked Then Exit Sub

        AdjBCAAforTP = CheckBox3.Checked
        SelectedMix.AdjBCAAforTP = CheckBox3.Checked
        ' Rebuilding the composition re-binds CheckBox3 and records its state in AdjBCAAforTP
        ' again.
        Call loadMixComposition()
    End Sub
    Public Sub MixTab_Enable(ByVal selectMixTab As Boolean)
        Me.C1DockingTabPage6.Enabled = True
        ' Selecting the tab is optional. When asked, the docking tab at index 5 is brought to the
        ' front.
        If selectMixTab = True Then Me.C1DockingTab1.SelectedIndex = 5
    End Sub
    Public Sub MixTab_Disable()
        Me.C1DockingTabPage6.Enabled = False
    End Sub
    ''' <summary>
    ''' Unbinds the mix list and both mix grids so none of them shows data from a previous load.
    ''' </summary>
    Public Sub MixTabFields_Clear()
        'clear the data in listbox1, datagridview1 and datagridview3
        ListBox1.DataBindings.Clear()
        ListBox1.DataSource = Nothing
        ListBox1.Refresh()

        DataGridView1.DataBindings.Clear()
        DataGridView1.DataSource = Nothing
        DataGridView1.Refresh()

        DataGridView3.DataBindings.Clear()
        DataGridView3.DataSource = Nothing
        DataGridView3.Refresh()
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The ingredients, their totals and the composition follow the selected mix.
        loadMixIngredients()
        loadMixComposition()
    End Sub
    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        ' A new mix takes the next free name ("New Mix", "New Mix 1", ...) and is selected.
        Dim mix As New FeedMix
        ' The new FeedMix is added before the list reloads, so selectMixNode can find it by its
        ' MixName.
        RALRANIXGlobal.AddFeedMix(mix)
        LoadMixesList()
        LoadUserFeedBank(False, -1)
        selectMixNode(mix.MixName)
    End Sub
    ''' <summary>
    ''' Removes the selected mix after confirmation. Rations are reloaded afterwards, since the
    ''' message warns the mix is also taken out of the animal stages.
    ''' </summary>
    Private Sub C1Button2_Click(sender As Object, e As EventArgs) Handles C1Button2.Click
        If ListBox1.SelectedIndex < 0 Then
            MessageBox.Show("Please select a mix to remove.", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim mix As FeedMix = CType(ListBox1.SelectedItem, FeedMix)
        ' Any answer other than OK leaves the mix untouched.
        If MessageBox.Show("The selected mix (" & mix.MixName & ") will also be removed from all the animal stages. Do you want to continue?", CommonHelper.ApplicationTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> DialogResult.OK Then Exit Sub

        RALRANIXGlobal.RemoveFeedMix(mix)
        LoadMixesList()
        LoadUserFeedBank(False, -1)
        ' The list, the feed bank and the rations are reloaded in that order, after the removal.
        frmMDI.ReLoadRations()
    End Sub
    Private Sub C1Button3_Click(sender As Object, e As EventArgs) Handles C1Button3.Click
        ' The name is edited in a box laid over the selected mix; leaving the box commits it.
        If ListBox1.SelectedIndex < 0 Then
            MessageBox.Show("Please select a mix to rename.", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The edit box is placed over the selected item's rectangle, offset by ListBox1's own
        ' position plus one pixel, so it covers the item text.
        Dim r As Rectangle = ListBox1.GetItemRectangle(ListBox1.SelectedIndex)
        txtEditMixName.SetBounds(ListBox1.Left + r.Left + 1, ListBox1.Top + r.Top + 1, r.Width, txtEditMixName.Height)
        txtEditMixName.Text = CType(ListBox1.SelectedItem, FeedMix).MixName
        txtEditMixName.Visible = True
        txtEditMixName.BringToFront()
        txtEditMixName.Focus()
        txtEditMixName.SelectAll()
    End Sub
    ''' <summary>
    ''' Commits the name typed over a mix in the list.
    ''' </summary>
    Private Sub txtEditMixName_Leave(sender As Object, e As EventArgs) Handles txtEditMixName.Leave
        ' The box is hidden first, so every exit path below leaves it hidden.
        txtEditMixName.Visible = False
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        Dim mix As FeedMix = CType(ListBox1.SelectedItem, FeedMix)
        Dim newName As String = txtEditMixName.Text.Trim
        ' A blank name after trimming, or the same name, is discarded without any message.
        If newName = "" OrElse newName = mix.MixName Then Exit Sub

        ' A False result from RenameFeedMix is reported as a name already in use, and the list is
        ' left as it was.
        If Not RALRANIXGlobal.RenameFeedMix(mix, newName) Then
            MessageBox.Show("A mix named '" & newName & "' already exists. Please enter another name.", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        LoadMixesList()
        LoadUserFeedBank(False, -1)
        ' The list is reloaded before reselecting by the new name, since the mix is found again by
        ' MixName.
        selectMixNode(mix.MixName)
        frmMDI.ReLoadRations()
    End Sub
    Private Sub dgvFeedProperties_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvFeedProperties_1.DataBindingComplete, dgvFeedProperties_2.DataBindingComplete
        ' As datagridview3_DataBindingComplete: each row takes the colour of its nutrient group.
        ' The grid makes its columns again on each binding: the feed id, the same on every row,
        ' and the acronym, the same as the name, stay hidden, and values take the set precision.
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' A column looked up by a name that does not exist is Nothing, so grids without a Value
        ' column are left alone before FeedID and Acronym are touched.
        If Not dgv.Columns.Contains("Value") Then Exit Sub
        dgv.Columns("FeedID").Visible = False
        dgv.Columns("Acronym").Visible = False
        dgv.Columns("Value").DefaultCellStyle.Format = CommonHelper.FeedNavFields_FormatString
        For Each row As DataGridViewRow In dgv.Rows
            Dim color As Color = CommonHelper.GetFeedLibColorCode(row.Cells("Name").Value)
            row.Cells("Name").Style.BackColor = color
            row.Cells("Value").Style.BackColor = color
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds ListBox1 from the simulation's current mixes.
    ''' </summary>
    Public Sub LoadMixesList()
        ' The list is rebound to the simulation's mixes, so it shows mixes added, removed or
        ' renamed since the last load. ListBox1_DrawItem paints each mix by its MixName. A new
        ' BindingSource each time: a position kept from the list as it was (Mono) would select a
        ' mix that is no longer there.
        Dim globalData As New RALRANIXGlobal
        ' Clearing the data source before setting DisplayMember keeps the old source from being
        ' displayed with the new member.
        ListBox1.DataSource = Nothing
        ListBox1.DisplayMember = "MixName"
        ListBox1.DataSource = New BindingSource With {.DataSource = globalData.FeedMixes}
    End Sub
    ''' <summary>
    ''' The feed pages and the feed boxes above them, which only a selected feed or mix
    ''' ingredient fills. The Mixes page has its own MixTab_Enable and MixTab_Disable.
    ''' </summary>
    Private Function FeedNavControls() As Control()
        Return New Control() {C1DockingTabPage1, C1DockingTabPage2, C1DockingTabPage3, C1DockingTabPage4, C1DockingTabPage5, C1DockingTabPage7,
                              txtDM, txtCost, txtForage, txtPurchased, C1ComboBox1}
    End Function
    Public Sub FeedNavTabs_Enable()
        For Each c As Control In FeedNavControls()
            c.Enabled = True
        Next
        ' FeedNavFields_ApplyFormat formats the fields only while a feed is shown in them.
        CommonHelper.FeedNavFields_Active = True
    End Sub
    Public Sub FeedNavTabs_Disable()
        ' The LostFocus handlers write into objCurrentFeed, so the fields are closed while no feed
        ' is selected.
        For Each c As Control In FeedNavControls()
            c.Enabled = False
        Next
        CommonHelper.FeedNavFields_Active = False
    End Sub
    ''' <summary>
    ''' Clears the feed panels so no values from the last feed remain.
    ''' </summary>
    Public Sub FeedNavFields_Clear()
        ' Empties every text box of the feed pages and feed boxes, nested group boxes included, the
        ' feed type and the two feed properties grids.
        Dim containers As New Stack(Of Control)(FeedNavControls())
        ' The stack walks the control tree without recursion, popping a control and pushing its
        ' children until every nested container has been visited.
        While containers.Count > 0
            Dim c As Control = containers.Pop()
            If TypeOf c Is TextBox Then
                c.Text = ""
            ElseIf Not TypeOf c Is UpDownBase Then  ' a spinner's own text box keeps its value
                For Each child As Control In c.Controls
                    containers.Push(child)
                Next
            End If
        End While
        ' The combo box is not a TextBox, so the loop visits only its children. Its own text is
        ' cleared here.
        C1ComboBox1.Text = ""

        dgvFeedProperties_1.DataSource = Nothing
        dgvFeedProperties_2.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Fills the two feed property grids from the given library feed.
    ''' </summary>
    Public Sub FillFeedProperties(ByVal objFeed As FeedLibItem)
        ' Group 1 (description, level 0 and carbohydrates) fills the left grid, and group 2
        ' (protein, lipids, defensive compounds and minerals) the right one. Each row holds
        ' Name, Unit and Value (dgvFeedProperties_DataBindingComplete). The units follow the
        ' farm's, so without a farm the grids stay empty.
        Dim noFarm As Boolean = New RALRANIXGlobal().Farm Is Nothing
        dgvFeedProperties_1.DataSource = If(noFarm, Nothing, RALRANIXGlobal.GetFeedProperties(objFeed, 1))
        dgvFeedProperties_2.DataSource = If(noFarm, Nothing, RALRANIXGlobal.GetFeedProperties(objFeed, 2))
    End Sub
    ''' <summary>
    ''' Creates a new library feed from the selected mix after checking that a mix is selected, that
    ''' it has ingredients, that Kp is not 0 and that the percentages total 100.
    ''' </summary>
    Private Sub C1Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button8.Click
        'convert the mix composition data to feeds in feed library
        Try
            'check before calling the method
            If ListBox1.SelectedIndex < 0 Then
                MessageBox.Show("Please Select a mix To convert.", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim SelectedMix = CType(ListBox1.SelectedItem, FeedMix)

            If SelectedMix.IngredientFeeds.Count = 0 Then
                MessageBox.Show("The selected mix does Not have any feed ingredient. Please add ingredient(s).", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If SelectedMix.Kp = 0 Then
                MessageBox.Show("Please enter a value For Kp To be used In Mix.", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Cell 2 of DataGridView2's first row must be within 0.001 of 100. For example,
            ' 99.9995 passes while 99.99 is refused.
            If Math.Abs(DataGridView2.Rows(0).Cells(2).Value - 100) > 0.001 Then  'Check if composition percent add up
                MessageBox.Show("The ingredients Of the current mix does Not add up To 100%", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim newFeedItem As FeedLibItemCal = SelectedMix.ConvertToFeed()
            RALRANIXGlobal.AddFeedLibraryItem(newFeedItem)
            ' The feed bank is reloaded with the new FeedID so that feed can be shown once it
            ' exists in the library.
            LoadUserFeedBank(False, newFeedItem.FeedID)

            MessageBox.Show("A New feed '" & newFeedItem.FeedName & "' has been created successfully from the mix '" & SelectedMix.MixName & "'", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' The error text falls back to English when the resource manager is missing or has no
            ' entry.
            Dim msg As String = Nothing
            If CommonHelper.languageResourceManager IsNot Nothing Then
                msg = CommonHelper.languageResourceManager.GetString("ERR_CONVERT_MIX_TO_FEED")
            End If
            If msg Is Nothing Then
                msg = "An error has occurred while creating a feed from the mix."
            End If
            MessageBox.Show(msg & System.Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the mix optimizer for the selected mix.
    ''' </summary>
    Private Sub C1Button6_Click(sender As Object, e As EventArgs) Handles C1Button6.Click
        If ListBox1.SelectedIndex = -1 Then
            MessageBox.Show("Please select a mix for optimization.", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim mix = CType(ListBox1.SelectedItem, FeedMix)
            ' The optimizer composition is built only while it is empty, so one built earlier is
            ' reused when the dialog opens again.
            If mix.OptimizerMixComposition.Count = 0 Then
                mix.CreateOptimizerMixComposition()
            End If
            ' ShowDialog blocks until the optimizer closes. C1Button7's Click then runs as if it
            ' had been pressed, after any changes made in the dialog.
            frmMixOptimizer.ShowDialog()
            C1Button7.PerformClick()
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine &
                            ex.Message, "Optimizer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally restores the cursor whether the dialog succeeds or throws.
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Sets the unit labels of the feed panels from the farm's mass and energy units. Without a
    ''' farm the labels keep their current text.
    ''' </summary>
    Public Sub setUnitCaptions()
        Dim globalData As New RALRANIXGlobal

        If globalData.Farm Is Nothing Then Exit Sub

        Dim FarmUnit As String = globalData.Farm.Unit
        Dim FarmEnergyUnit As String = globalData.Farm.EnergyUnit

        lblFeedCost_Unit.Text = CommonHelper.GetUnit_FeedPrice(FarmUnit)

        ' Vitamin A and D are per thousand IU and vitamin E per IU, each per the farm's level 1
        ' mass unit.
        lblVitA_Unit.Text = "kIU/" & CommonHelper.GetUnit_Mass_Level_1(FarmUnit)
        lblVitD_Unit.Text = "kIU/" & CommonHelper.GetUnit_Mass_Level_1(FarmUnit)
        lblVitE_Unit.Text = "IU/" & CommonHelper.GetUnit_Mass_Level_1(FarmUnit)

        Dim netEnergy As String = Nothing
        If CommonHelper.languageResourceManager IsNot Nothing Then
            netEnergy = CommonHelper.languageResourceManager.GetString("STR_NET_ENERGY")
        End If
        If netEnergy Is Nothing Then
            netEnergy = "Net energy (NE)"
        End If
        ' With the fallback caption, both labels read "Net energy (NE), " followed by the farm's
        ' energy unit, a slash and the level 1 mass unit.
        lblNE_SolnLevel_0.Text = netEnergy & ", " & FarmEnergyUnit & "/" & CommonHelper.GetUnit_Mass_Level_1(FarmUnit)
        lblNE_SolnLevel_1.Text = netEnergy & ", " & FarmEnergyUnit & "/" & CommonHelper.GetUnit_Mass_Level_1(FarmUnit)
    End Sub
    ''' <summary>
    ''' Does the net energy part of setUnitCaptions on its own, leaving the cost and vitamin labels
    ''' as they are.
    ''' </summary>
    Public Sub setEnergyUnitCaptions()
        Dim globalData As New RALRANIXGlobal
        If globalData.Farm Is Nothing Then Exit Sub
        Dim FarmUnit As String = globalData.Farm.Unit
        Dim FarmEnergyUnit As String = globalData.Farm.EnergyUnit
        Dim netEnergy As String = Nothing
        If CommonHelper.languageResourceManager IsNot Nothing Then
            netEnergy = CommonHelper.languageResourceManager.GetString("STR_NET_ENERGY")
        End If
        If netEnergy Is Nothing Then
            netEnergy = "Net energy (NE)"
        End If
        lblNE_SolnLevel_0.Text = netEnergy & ", " & FarmEnergyUnit & "/" & CommonHelper.GetUnit_Mass_Level_1(FarmUnit)
        lblNE_SolnLevel_1.Text = netEnergy & ", " & FarmEnergyUnit & "/" & CommonHelper.GetUnit_Mass_Level_1(FarmUnit)
    End Sub
    ''' <summary>
    ''' Owner-draws each mix by MixName. A selected item gets a filled background and bold text. An
    ''' item with no state flags gets the default background and regular text.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        Try
            ' With an empty list there is no item at e.Index to cast, so drawing stops at once.
            If ListBox1.Items.Count = 0 Then
                Exit Sub
            End If

            ' State is a flag set, so Selected is tested by masking. The ElseIf covers only a
            ' state of exactly 0, and items with other flags but not Selected get just the focus
            ' rectangle.
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                Dim cMixSelectedBack = System.Drawing.Color.FromArgb(255, 216, 108)
                ' Brushes and fonts are created per draw and disposed by Using, since this runs
                ' for each item repaint.
                Using selectedBrush As New System.Drawing.SolidBrush(cMixSelectedBack)
                    e.Graphics.FillRectangle(selectedBrush, e.Bounds)
                End Using
                Using boldFont As New Font(ListBox1.Font, FontStyle.Bold)
                    TextRenderer.DrawText(e.Graphics, CType(ListBox1.Items(e.Index), FeedMix).MixName, boldFont, e.Bounds, System.Drawing.Color.FromArgb(30, 57, 91), Color.Empty, TextFormatFlags.VerticalCenter)
                End Using
            ElseIf e.State = 0 Then
                e.DrawBackground()
                Using regularFont As New Font(ListBox1.Font, FontStyle.Regular)
                    TextRenderer.DrawText(e.Graphics, CType(ListBox1.Items(e.Index), FeedMix).MixName, regularFont, e.Bounds, System.Drawing.Color.FromArgb(30, 57, 91), Color.Empty, TextFormatFlags.VerticalCenter)
                End Using

            End If
            e.DrawFocusRectangle()
        Catch ex As Exception
            MessageBox.Show(Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the add feed hint in the first item of the main window's status strip. The strip is
    ''' found by name anywhere in frmMDI's control tree.
    ''' </summary>
    Private Sub btnAdd_MouseEnter(sender As Object, e As EventArgs) Handles btnAdd.MouseEnter
        Dim controls() As Control = frmMDI.Controls.Find("statusStripMDI", True)
        ' When no control of that name is found, the hint is simply not shown.
        If Not controls Is Nothing AndAlso controls.Length > 0 Then
            Dim statusStrip As StatusStrip = CType(controls(0), StatusStrip)
            ' This resource lookup has no Nothing check on the manager itself, unlike the
            ' converter and caption code, and falls back to English text only when the key is
            ' missing.
            Dim ToolTip As String = CommonHelper.languageResourceManager.GetString("TTIP_ADD_FEED")
            If ToolTip Is Nothing Then
                ToolTip = "Add a feed from Feed Library"
            End If
            statusStrip.Items(0).Text = ToolTip
        End If
    End Sub


End Class
