' Builds a least-cost mix linear program from the checked rows of the ingredient and property
' grids, solves it with lp_solve through the clsLPSolve55 wrapper, writes the optimal percentages
' back into the ingredient grid, and renders four C1 print documents: constraint matrix, solution,
' sensitivity and limits. Each checked ingredient becomes one model column plus two bound rows, a
' single equality row forces the columns to sum to 1, and each checked property adds an upper row
' and a lower row weighted by the ingredients' property values. The reports depend on that fixed
' row order to place names: with n ingredients, lp rows 2i+1 and 2i+2 hold ingredient i's upper
' and lower bounds, row 2n+1 the sum, and row 2n+2+2k property k's upper row. The model handle lp
' is created near the start and freed at the end, while the iteration-limit branch frees it early
' and skips the grid update and reports.
Imports System.Threading.Thread
Imports System.IO.Path
Imports C1.Win.C1Preview
Imports C1.C1Preview
Imports C1.C1Preview.Export
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Optimization.clsLPSolve55
Imports RALRANIX.Optimization

Partial Public Class frmMixOptimize
  Inherits System.Windows.Forms.Form


#Region "LP Solve Code"

  ''' <summary>
  ''' Runs the whole pipeline in one pass: model build, solve, grid write-back, report generation
  ''' and file dumps, all sharing the single lp handle and the objFunc/prevProp index maps.
  ''' </summary>
  Private Sub LpSolveCall()
    Dim i, j, k As Integer
    ' Both matrices are reallocated to their real sizes once the checked counts are known.
    Dim row As Double(,) = New Double(20, 20) {}
    Dim column As Double(,) = New Double(200, 200) {}
    Dim lp, ret As Integer
    Dim columnVal, currentIndex, numberToCompute, numberPropToCompute, feedIndex, propertyIndex, pi As Integer
    Dim val As Decimal
    Dim frd As FeedIngredient
    Dim strProp As String
    Dim fi As Integer
    Dim j3 As Integer

    ' Sized for every grid row, but only the first j1 entries are filled: objFunc(c) is the grid
    ' row index of the ingredient placed in model column c+1.
    Dim objFunc() As Integer = New Integer(dgvOptimizeMixIngredients.Rows.Count - 1) {}
    Dim j1 As Integer = 0

    For i = 0 To dgvOptimizeMixIngredients.Rows.Count - 1
      If dgvOptimizeMixIngredients.Rows(i).Cells("Checked").Value = True Then
        objFunc(j1) = i
        j1 = j1 + 1
      End If
    Next

    ' Same mapping for properties: prevProp(k) is the property grid row behind the k-th property
    ' constraint pair.
    Dim prevProp() As Integer = New Integer(dgvOptimizeMixProperty.Rows.Count - 1) {}
    Dim p1 As Integer = 0

    For i = 0 To dgvOptimizeMixProperty.Rows.Count - 1
      If dgvOptimizeMixProperty.Rows(i).Cells("Checked").Value = True Then
        prevProp(p1) = i
        p1 = p1 + 1
      End If
    Next

    numberToCompute = j1
    numberPropToCompute = p1
    ' VB bounds are inclusive, so each of these holds n+1 entries; index 0 is ignored by
    ' lp_solve's add_constraint and set_obj_fn, leaving indices 1..n for the n columns.
    Dim objCols(numberToCompute) As Double
    Dim cost(numberToCompute) As Double
    Dim dryMatter(numberToCompute) As Double
    Dim dryMatterColRow(numberToCompute) As Double
    Dim constRow(numberToCompute) As Double
    Dim constCol(numberToCompute) As Double

    ' Each row(i, ·) ends up as a unit vector with its 1 at column i+1, used to isolate one
    ' ingredient per bound constraint.
    row = New Double(numberToCompute - 1, numberToCompute) {}
    'store the upper converage in row
    column = New Double(numberPropToCompute - 1, numberToCompute) {}
    'column store others


    Dim constraints() As Double = New Double(0) {}

    ' Starts with zero rows and one column per checked ingredient; every row is appended later by
    ' add_constraint, which fixes the row order the reports rely on.
    lp = make_lp(0, numberToCompute)

    ' If neither radio button is checked, the solver keeps its own default simplex type.
    If rdOpt_Primal.Checked Then
      set_simplextype(lp, lpsolve_simplextypes.SIMPLEX_PRIMAL_PRIMAL)
    End If

    If rdOpt_Dual.Checked Then
      set_simplextype(lp, lpsolve_simplextypes.SIMPLEX_DUAL_DUAL)
    End If

    ' CInt and CDbl throw on non-numeric text, so these boxes must hold valid numbers before the
    ' call.
    set_timeout(lp, CInt(txtOptTimeOut.Text))
    set_epsb(lp, CDbl(txtOptConverge.Text))
    ' All later print_* calls write into this file in the current working directory until
    ' set_outputfile is called with Nothing.
    set_outputfile(lp, CurDir() + "\lpresult.txt")

    columnVal = numberToCompute


    ' Create tableau with row coefficients, considering that constraint cells
    ' are the same number of rows

    For i = 0 To numberToCompute - 1
      ' objCols is fully overwritten for indices 0..n each pass, so it never carries values from
      ' the previous ingredient; e.g. n=3, i=1 gives {0,0,1,0}.
      For j = 0 To columnVal
        row(i, i + 1) = 1
        objCols(j) = row(i, j)
      Next
      'add limits to constraint
      currentIndex = objFunc(i)

      ' Grid limits are percentages and the columns are fractions, so 40 becomes 0.4; the LE row
      ' goes in first (row 2i+1), then the GE row (row 2i+2).
      add_constraint(lp, objCols, lpsolve_constr_types.LE, dgvOptimizeMixIngredients.Rows(currentIndex).Cells("AsOptMax").Value / 100)
      add_constraint(lp, objCols, lpsolve_constr_types.GE, dgvOptimizeMixIngredients.Rows(currentIndex).Cells("AsOptMin").Value / 100)
    Next

    ' With columns summing to 1, the solution values read as fractions of the whole mix.
    For pi = 0 To columnVal
      constCol(pi) = 1
    Next

    'Here we equalize total mix to 100% which is sum of all percentage should be 100
    add_constraint(lp, constCol, lpsolve_constr_types.EQ, 1)
    'set the objective function

    For i = 1 To columnVal
      ' cost and dryMatter are 1-based to match model columns, so cost(i) belongs to the
      ' ingredient in grid row objFunc(i-1).
      feedIndex = objFunc(i - 1)
      cost(i) = dgvOptimizeMixIngredients.Rows(feedIndex).Cells("FeedPrice").Value
      ' Captured before the solution overwrites DryMatterPercent, so the solution report can show
      ' the given value beside the optimal one.
      dryMatter(i) = dgvOptimizeMixIngredients.Rows(feedIndex).Cells("DryMatterPercent").Value
    Next

    ' Build up the column by iterating accross ingredients
    For j = 0 To numberPropToCompute - 1
      ' Database supplies column headers in terms of the row index
      ' Recover this by querying the rowindex collection
      ' Use these indexes to thus create the column of data
      For i = 1 To columnVal
        ' The property to constrain is named by the AnotherProperty cell, and its value is read
        ' from each ingredient's bound FeedIngredient object.
        propertyIndex = prevProp(j)

        frd = dgvOptimizeMixIngredients.Rows(objFunc(i - 1)).DataBoundItem
        strProp = dgvOptimizeMixProperty.Rows(propertyIndex).Cells("AnotherProperty").Value
        'As row[i,0] contain green cells
        column(j, 0) = 0
        ' Reflection by name: if no public property matches strProp, GetProperty returns Nothing
        ' and this line throws.
        column(j, i) = frd.[GetType]().GetProperty(strProp).GetValue(frd, Nothing)
        ' dryMatterColRow is reused for every property; indices 1..n are refilled on each pass
        ' before the constraints are added.
        dryMatterColRow(i) = column(j, i)

      Next

      ' Unlike the ingredient limits, property limits are passed unscaled, so they must be in the
      ' same units as the FeedIngredient property values.
      add_constraint(lp, dryMatterColRow, lpsolve_constr_types.LE, dgvOptimizeMixProperty.Rows(propertyIndex).Cells("AsMaxValue").Value)
      add_constraint(lp, dryMatterColRow, lpsolve_constr_types.GE, dgvOptimizeMixProperty.Rows(propertyIndex).Cells("AsMinValue").Value)
    Next

    ' lp_solve minimizes by default, so the model looks for the cheapest mix meeting all rows.
    set_obj_fn(lp, cost)
    print_lp(lp)
    ret = solve(lp)
    Dim prGetObj As Double = get_objective(lp)


    ' variable values
    Dim row_primal_solution() As Double = New Double(get_Ncolumns(lp)) {}
    ' get_variables fills from index 0, so row_primal_solution(c) is the fraction for model column
    ' c+1, i.e. grid row objFunc(c).
    get_variables(lp, row_primal_solution)
    ' Also 0-based: constraints(r-1) is the activity of lp row r, e.g. constraints(2n) is the sum
    ' row (value 1 when optimal).
    constraints = New Double(get_Nrows(lp)) {}
    get_constraints(lp, constraints)

    ' Dual Solution
      Dim dualSolution() As Double = New Double((get_Ncolumns(lp) + get_Nrows(lp))) {}
    get_dual_solution(lp, dualSolution)

    dualSolution = New Double((get_Ncolumns(lp) + get_Nrows(lp))) {}
    Dim dualO As Double() = New Double((get_Ncolumns(lp) + get_Nrows(lp))) {}
    Dim dualR As Double() = New Double((get_Ncolumns(lp) + get_Nrows(lp))) {}
    ' These duals and limits are fetched again just before the sensitivity report is built.
    get_sensitivity_rhs(lp, dualSolution, dualO, dualR)

    Dim dualReducedCost() As Double = New Double(get_Ncolumns(lp)) {}
    Dim dualObjective() As Double = New Double(get_Ncolumns(lp)) {}
    get_sensitivity_obj(lp, dualReducedCost, dualObjective)

    ' print_* calls from here on append to lpresult.txt, not to the screen.
    print_str(lp, "The value is 0, this means we found an optimal solution" & vbLf)
    ' print objective function value
    print_objective(lp)
    ' print solution values of variables
      print_solution(lp, 1)
    ' print constraints
    print_constraints(lp, 1)

    ' Checked only after solve has finished; if the iteration count exceeds the box value, the
    ' documents are emptied, the output file detached and the model freed before leaving, so no
    ' grid update or report follows.
    If CDbl(txtOptMaxIter.Text) < get_total_iter(lp) Then
      MsgBox("Maximum Iterations Exceeded")
      C1PrintDocument1.Clear()
      C1PrintDocument2.Clear()
      C1PrintDocument3.Clear()
      C1PrintDocument4.Clear()
      set_outputfile(lp, Nothing)
      delete_lp(lp)
      Exit Sub
    End If

    ' Status 2 is lp_solve's infeasible code; the grid keeps its old percentages, but the reports
    ' below are still built.
    If get_status(lp) = 2 Then
      MsgBox("Optimization model is Infeasible")
      txtOptCost.Text = " "
      txtOptIteration.Text = " "
    End If

    ' Status 0 is lp_solve's optimal code, the only case in which the grid is updated.
    If get_status(lp) = 0 Then
      MsgBox("Optimal solution found")
      Dim j2 As Integer = 0
      For pi = 0 To columnVal - 1
        j2 = objFunc(pi)
        ' Fractions become percentages, e.g. 0.35 becomes 35, rounded to CommonHelper.Precision
        ' decimals.
        val = CDec(row_primal_solution(pi) * 100)
        dgvOptimizeMixIngredients.Rows(j2).Cells("DryMatterPercent").Value = Decimal.Round(val, CommonHelper.Precision)
      Next
      ' Unchecked ingredients get 0 so the grid shows the whole mix as the checked ingredients
      ' only, summing to about 100.
      For k = 0 To dgvOptimizeMixIngredients.Rows.Count - 1
        If dgvOptimizeMixIngredients.Rows(k).Cells("Checked").Value = False Then
            dgvOptimizeMixIngredients.Rows(k).Cells("DryMatterPercent").Value = 0

        End If
      Next
      ' Runs after the percentages change so it works from the new values.
      NewloadOptimizeMixProperty()
      txtOptCost.Text = get_objective(lp)
      txtOptIteration.Text = get_total_iter(lp)
    End If

    ' Only when the box is checked is the previous report content cleared; otherwise the new
    ' content follows it.
    If chkBxClear.Checked = True Then
      C1PrintDocument1.Clear()
    End If
    
    ' Called before each report's layout block, which then assigns tabHeader and tabFooter.
    MainPageHeader()
    With C1PrintDocument1
      .PageLayout.PageSettings.TopMargin = "0.5in"
      .PageLayout.PageSettings.BottomMargin = "0.5in"
      .PageLayout.PageHeader = tabHeader
      .PageLayout.PageHeader.Style.FontBold = True
      .PageLayout.PageFooter = tabFooter
      .PageLayout.PageFooter.Style.TextColor = Color.Black
      .PageLayout.PageFooter.Style.FontBold = True
      .PageLayout.PageFooter.Style.BackColor = Color.WhiteSmoke

      ' Runs once per page already in the document, so not at all when it is empty.
      For i = 0 To C1PrintDocument1.Pages.Count - 1
        MainPageFooter()
      Next

      C1PrintDocument1.StartDoc()

      'Add Header
      Dim header1 As New C1.C1Preview.RenderTable(C1PrintDocument1)
      ' Each report starts on a new page.
      header1.BreakBefore = BreakEnum.Page
      With header1
        .Cells(0, 0).Text = "Report: Constraints and Objective Matrix"
        .Cells(0, 0).SpanCols = 2
        .Cells(0, 2).Text = "Engine: LP Solver"
        .Cells(0, 3).Text = "Iterations:" & Space(1) & CStr(get_total_iter(lp))
        .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
        .Cells(1, 0).SpanCols = 2
        .Cells(1, 2).Text = "Method: Simplex"
        .Cells(1, 3).Text = "Solution:" & Space(1) & CStr(get_objective(lp))

        .Rows(0).Style.FontName = "Courier New"
        .Rows(1).Style.FontName = "Courier New"
        .Rows(0).Style.FontSize = 8
        .Rows(1).Style.FontSize = 8
        .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
        .Cells(2, 0).Text = Environment.NewLine + Environment.NewLine + Environment.NewLine
        .Style.FontBold = True
        C1PrintDocument1.RenderBlock(header1)
      End With

      ' Rows of this table mirror lp rows: table row 0 is the objective and table row r is lp row
      ' r, with matrix coefficients in columns 1..n.
      Dim constraintTable As New C1.C1Preview.RenderTable()
      C1PrintDocument1.Body.Children.Add(constraintTable)
      constraintTable.Cells(0, 0).Text = "Objective Function"

      fi = 0
      j3 = 1
      Dim p2 As Integer = 0
      ' Names land on rows 2fi+1 (1, 3, 5, ...), which are each ingredient's upper-bound row; the
      ' lower-bound row below it stays unlabeled.
      While fi <= numberToCompute - 1
        p2 = objFunc(fi)
        constraintTable.Cells(fi + j3, 0).Text = CStr(dgvOptimizeMixIngredients.Rows(p2).Cells("FeedName").Value)
        constraintTable.Rows(fi + j3).Style.BackColor = Color.WhiteSmoke
        fi += 1
        j3 += 1
      End While
      ' Property k's name goes on row 2n+2+2k, just past the sum row 2n+1; e.g. with n=3 the names
      ' sit on rows 8, 10, 12.
      fi = 2 * numberToCompute + 1
      j3 = 1
      p2 = 0
      Dim k1 As Integer = 0
      While k1 <= numberPropToCompute - 1
        p2 = prevProp(k1)
        constraintTable.Cells(fi + k1 + j3, 0).Text = CStr(dgvOptimizeMixProperty.Rows(p2).Cells("PropertyName").Value)
        k1 += 1
        j3 += 1
      End While

      ' get_mat row 0 returns objective coefficients, so the top row shows the feed prices beside
      ' the "Objective Function" label.
      For i = 0 To get_Nrows(lp)
        For j = 1 To get_Ncolumns(lp)
          constraintTable.Cells(i, j).Text = CStr(get_mat(lp, i, j))
        Next
      Next

      For i = 0 To get_Nrows(lp) - 1
        ' The constraint sign goes in column n+1 and the right-hand side in column n+2, right
        ' after the n coefficient columns; the sum row is shaded.
        If get_constr_type(lp, i + 1) = lpsolve_constr_types.LE Then constraintTable.Cells(i + 1, numberToCompute + 1).Text = "<="
        If get_constr_type(lp, i + 1) = lpsolve_constr_types.GE Then constraintTable.Cells(i + 1, numberToCompute + 1).Text = ">="
        If get_constr_type(lp, i + 1) = lpsolve_constr_types.EQ Then
          constraintTable.Cells(i + 1, numberToCompute + 1).Text = "="
          constraintTable.Rows(i + 1).Style.BackColor = Color.WhiteSmoke
        End If
        constraintTable.Cells(i + 1, numberToCompute + 2).Text = CStr(get_rh(lp, i + 1))
      Next
      C1PrintDocument1.EndDoc()
      C1PrintDocument1.Generate()
    End With

    If chkBxClear.Checked = True Then
      C1PrintDocument2.Clear()
    End If
    MainPageHeader()

    With C1PrintDocument2
      .PageLayout.PageSettings.TopMargin = "0.5in"
      .PageLayout.PageSettings.BottomMargin = "0.5in"
      .PageLayout.PageHeader = tabHeader
      .PageLayout.PageHeader.Style.FontBold = True
      .PageLayout.PageFooter = tabFooter
      .PageLayout.PageFooter.Style.TextColor = Color.Black
      .PageLayout.PageFooter.Style.FontBold = True
      .PageLayout.PageFooter.Style.BackColor = Color.WhiteSmoke

      For i = 0 To C1PrintDocument2.Pages.Count - 1
        MainPageFooter()
      Next

      C1PrintDocument2.StartDoc()

      ' Layout: rows 0–1 header, 5–6 section title and column heads, 7..6+n variables, then a
      ' Constraint Cells section where lp row r appears at table row r+8+n.
      Dim header As New C1.C1Preview.RenderTable(C1PrintDocument2)
      With header
        .BreakBefore = BreakEnum.Page
        .Cells(0, 0).Text = "Report: Solution"
        .Cells(0, 2).Text = "Engine: LP Solver"
        .Cells(0, 3).Text = "Iterations:" & Space(1) & CStr(get_total_iter(lp))
        .Cells(1, 2).Text = "Method: Simplex"
        .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
        .Cells(1, 0).SpanCols = 2
        .Cells(1, 3).Text = "Solution:" & Space(1) & CStr(get_objective(lp))

        .Rows(0).Style.FontName = "Courier New"
        .Rows(1).Style.FontName = "Courier New"
        .Rows(0).Style.FontSize = 8
        .Rows(1).Style.FontSize = 8
        .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
        .Rows(1).Style.TextAlignHorz = AlignHorzEnum.Left

        .Cells(5, 0).Text = Environment.NewLine + "Variable Cells" + Environment.NewLine + Environment.NewLine

        .Cells(5, 0).Style.FontSize = 14
        .Cells(6, 0).Text = "Feed Name"
        .Cells(6, 1).Text = "Given DM %"
        .Cells(6, 2).Text = "Optimal DM%"
        .Rows(6).Style.BackColor = Color.WhiteSmoke

        fi = 0
        feedIndex = 0
        j3 = 1
        While fi <= numberToCompute - 1
          feedIndex = objFunc(fi)
          .Cells(fi + 7, 0).Text = CStr(dgvOptimizeMixIngredients.Rows(feedIndex).Cells("FeedName").Value)
          ' dryMatter was filled before the write-back, so this is the pre-optimization value
          ' while the next column shows the updated grid value.
          .Cells(fi + 7, 1).Text = CStr(dryMatter(fi + 1))
          .Cells(fi + 7, 2).Text = CStr(dgvOptimizeMixIngredients.Rows(feedIndex).Cells("DryMatterPercent").Value)
          .Rows(fi + 7).Style.FontBold = False
          .Rows(fi + 7 + j3).Style.BackColor = Color.WhiteSmoke
          fi += 1
          j3 += 1
        End While

        ' With n ingredients, the constraint section title sits on row 7+n, its column heads on
        ' 8+n, and the data from 9+n on.
        .Cells(7 + numberToCompute, 0).Text = Environment.NewLine + "Constraint Cells" + Environment.NewLine + Environment.NewLine
        .Cells(7 + numberToCompute, 0).Style.FontSize = 14
        .Rows(7 + numberToCompute).Style.BackColor = Color.White
        .Cells(7 + numberToCompute + 1, 0).Text = "Constraint Name"
        .Cells(7 + numberToCompute + 1, 1).Text = "Cell Value"
        .Cells(7 + numberToCompute + 1, 2).Text = "Slack"
        .Rows(7 + numberToCompute + 1).Style.BackColor = Color.WhiteSmoke

        fi = 0
        j3 = 1
        feedIndex = 0
        While fi <= numberToCompute - 1
          feedIndex = objFunc(fi)
          ' Row 2fi+9+n corresponds to lp row 2fi+1, the ingredient's upper-bound row; e.g. n=3,
          ' fi=1 gives row 14.
          .Cells(2 * fi + 7 + numberToCompute + 2, 0).Text = CStr(dgvOptimizeMixIngredients.Rows(feedIndex).Cells("FeedName").Value)
          ' Upper slack is (max − current)/100 on the upper row and lower slack (current −
          ' min)/100 on the row below, both as fractions to match the constraint values.
          .Cells(2 * fi + 7 + numberToCompute + 2, 2).Text = CStr((dgvOptimizeMixIngredients.Rows(feedIndex).Cells("AsOptMax").Value - dgvOptimizeMixIngredients.Rows(feedIndex).Cells("DryMatterPercent").Value) / 100)
          .Cells(7 + numberToCompute + 2 + fi + j3, 2).Text = CStr((dgvOptimizeMixIngredients.Rows(feedIndex).Cells("DryMatterPercent").Value - dgvOptimizeMixIngredients.Rows(feedIndex).Cells("AsOptMin").Value) / 100)
          .Rows(2 * fi + 7 + numberToCompute + 2).Style.FontBold = False
          .Rows(2 * fi + 7 + numberToCompute + 2).Style.BackColor = Color.White
          .Rows(7 + numberToCompute + 2 + fi + j3).Style.BackColor = Color.WhiteSmoke
          .Cells(7 + numberToCompute + 2 + fi + j3, 2).Style.FontBold = False
          fi += 1
          j3 += 1
        End While

        fi = (2 * numberToCompute)
        j3 = 1
        feedIndex = 0
        propertyIndex = 0
        pi = 0
        While pi <= numberPropToCompute - 1
          propertyIndex = prevProp(pi)
          ' Row 3n+10+2pi corresponds to lp row 2n+2+2pi, property pi's upper row; the sum row
          ' 3n+9 gets no name.
          .Cells(fi + pi + j3 + 7 + numberToCompute + 2, 0).Text = CStr(dgvOptimizeMixProperty.Rows(propertyIndex).Cells("PropertyName").Value)
          .Cells(fi + pi + j3 + 7 + numberToCompute + 2, 0).Style.FontBold = False
          ' constraints(2n+1+2pi) is 0-based, so it holds lp row 2n+2+2pi; the same value gives
          ' the upper slack here and the lower slack on the next row.
          .Cells(fi + pi + j3 + 7 + numberToCompute + 2, 2).Text = CStr(dgvOptimizeMixProperty.Rows(propertyIndex).Cells("AsMaxValue").Value - constraints(fi + pi + j3))
          .Cells(fi + pi + j3 + 7 + numberToCompute + 3, 2).Text = CStr(constraints(fi + pi + j3) - dgvOptimizeMixProperty.Rows(propertyIndex).Cells("AsMinValue").Value)

          .Cols(2).Style.FontBold = False
          pi += 1
          j3 += 1
        End While

        ' Fills the value column for every lp row, including the unlabeled lower-bound rows and
        ' the sum row.
        For i = 0 To get_Nrows(lp) - 1
          .Cells(i + 7 + numberToCompute + 2, 1).Text = CStr(constraints(i))
          .Cells(i + 7 + numberToCompute + 2, 1).Style.FontBold = False
        Next
        .Style.FontBold = True
        .Style.TextAlignHorz = AlignHorzEnum.Center
      End With
      C1PrintDocument2.RenderBlock(header)
      C1PrintDocument2.EndDoc()
      C1PrintDocument2.Generate()
    End With

    If chkBxClear.Checked = True Then
      C1PrintDocument3.Clear()
    End If
    MainPageHeader()

    With C1PrintDocument3
      .PageLayout.PageSettings.TopMargin = "0.5in"
      .PageLayout.PageSettings.BottomMargin = "0.5in"
      .PageLayout.PageHeader = tabHeader
      .PageLayout.PageHeader.Style.FontBold = True
      .PageLayout.PageFooter = tabFooter
      .PageLayout.PageFooter.Style.TextColor = Color.Black
      .PageLayout.PageFooter.Style.FontBold = True
      .PageLayout.PageFooter.Style.BackColor = Color.WhiteSmoke

      For i = 0 To C1PrintDocument3.Pages.Count - 1
        MainPageFooter()
      Next

      C1PrintDocument3.StartDoc()

      ' Layout: rows 0–1 header, 2–4 variable section with two-line column heads, 5..4+n
      ' variables, then constraint heads at 6+n and 7+n and lp row r at table row r+7+n.
      Dim header As New C1.C1Preview.RenderTable(C1PrintDocument3)
      With header
        .BreakBefore = BreakEnum.Page
        .Cells(0, 0).Text = "Report: Sensitivity"
        .Cells(0, 0).SpanCols = 3
        .Cells(0, 3).Text = "Engine: LP Solver"
        .Cells(0, 3).SpanCols = 2
        .Cells(0, 5).Text = "Iterations:" & Space(1) & CStr(get_total_iter(lp))
        .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
        .Cells(1, 0).SpanCols = 3
        .Cells(1, 3).Text = "Method: Simplex"
        .Cells(1, 5).Text = "Solution:" & Space(1) & CStr(get_objective(lp))

        .Rows(0).Style.FontName = "Courier New"
        .Rows(1).Style.FontName = "Courier New"
        .Rows(0).Style.FontSize = 8
        .Rows(1).Style.FontSize = 8
        .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
        .Rows(1).Style.TextAlignHorz = AlignHorzEnum.Left

        .Cells(2, 0).Text = Environment.NewLine + "Variable Cells" + Environment.NewLine + Environment.NewLine
        .Cells(2, 0).Style.FontSize = 14
        .Cells(2, 0).SpanCols = 2
        .Cells(3, 0).Text = "Feed"
        .Cells(4, 0).Text = "Name"
        .Cells(3, 1).Text = "Final"
        .Cells(4, 1).Text = "Value"
        .Cells(3, 2).Text = "Reduced"
        .Cells(4, 2).Text = "Cost"
        .Cells(3, 3).Text = "Objective"
        .Cells(4, 3).Text = "Coefficient"
        .Cells(3, 4).Text = "Allowable"
        .Cells(4, 4).Text = "Increase"
        .Cells(3, 5).Text = "Allowable"
        .Cells(4, 5).Text = "Decrease"
        .Rows(3).Style.BackColor = Color.WhiteSmoke
        .Rows(4).Style.BackColor = Color.WhiteSmoke

        fi = 0
        feedIndex = 0
        j3 = 1
        While fi <= numberToCompute - 1
          feedIndex = objFunc(fi)
          .Cells(fi + 5, 0).Text = CStr(dgvOptimizeMixIngredients.Rows(feedIndex).Cells("FeedName").Value)
          .Cells(fi + 5, 1).Text = CStr(dgvOptimizeMixIngredients.Rows(feedIndex).Cells("DryMatterPercent").Value)
          ' The reduced-cost column is filled with a constant 0.
          .Cells(fi + 5, 2).Text = CStr(0)
          .Cells(fi + 5, 3).Text = CStr(dgvOptimizeMixIngredients.Rows(feedIndex).Cells("FeedPrice").Value)
          ' The third and second arrays returned by get_sensitivity_obj feed the increase and
          ' decrease columns, indexed by model column from 0.
          .Cells(fi + 5, 4).Text = CStr(dualObjective(fi))
          .Cells(fi + 5, 5).Text = CStr(dualReducedCost(fi))
          .Rows(fi + 5).Style.FontBold = False
          .Rows(fi + 5 + j3).Style.BackColor = Color.WhiteSmoke
          j3 += 1
          fi += 1
        End While

        .Cells(5 + numberToCompute, 0).Text = Environment.NewLine + "Constraints" + Environment.NewLine + Environment.NewLine
        .Cells(5 + numberToCompute, 0).Style.FontSize = 14
        .Cells(5 + numberToCompute, 0).SpanCols = 2
        .Rows(5 + numberToCompute).Style.BackColor = Color.White
        .Cells(5 + numberToCompute + 1, 0).Text = "Constraint"
        .Cells(5 + numberToCompute + 2, 0).Text = "Name"
        .Cells(5 + numberToCompute + 1, 1).Text = "Final"
        .Cells(5 + numberToCompute + 2, 1).Text = "Value"
        .Cells(5 + numberToCompute + 1, 2).Text = "Shadow"
        .Cells(5 + numberToCompute + 2, 2).Text = "Price"
        .Cells(5 + numberToCompute + 1, 3).Text = "Constraint"
        .Cells(5 + numberToCompute + 2, 3).Text = "RHS"
        .Cells(5 + numberToCompute + 1, 4).Text = "Allowable"
        .Cells(5 + numberToCompute + 2, 4).Text = "Increase"
        .Cells(5 + numberToCompute + 1, 5).Text = "Allowable"
        .Cells(5 + numberToCompute + 2, 5).Text = "Decrease"
        .Rows(5 + numberToCompute + 1).Style.BackColor = Color.WhiteSmoke
        .Rows(5 + numberToCompute + 2).Style.BackColor = Color.WhiteSmoke

        fi = 0
        feedIndex = 0
        j3 = 1
        While fi <= numberToCompute - 1
          feedIndex = objFunc(fi)
          ' Row 2fi+8+n maps to lp row 2fi+1, the ingredient's upper-bound row, matching the i+8+n
          ' placement below.
          .Cells(2 * fi + 8 + numberToCompute, 0).Text = CStr(dgvOptimizeMixIngredients.Rows(feedIndex).Cells("FeedName").Value)
          .Cells(2 * fi + 8 + numberToCompute, 0).Style.FontBold = False
          .Rows(fi + 8 + numberToCompute + j3).Style.BackColor = Color.WhiteSmoke
          j3 += 1
          fi += 1
        End While

        fi = 2 * numberToCompute
        j3 = 1
        feedIndex = 0
        propertyIndex = 0
        pi = 0
        While pi <= numberPropToCompute - 1
          propertyIndex = prevProp(pi)
          ' Row 3n+9+2pi maps to lp row 2n+2+2pi, property pi's upper row.
          .Cells(fi + pi + j3 + 8 + numberToCompute, 0).Text = CStr(dgvOptimizeMixProperty.Rows(propertyIndex).Cells("PropertyName").Value)
          .Cells(fi + pi + j3 + 8 + numberToCompute, 0).Style.FontBold = False
          pi += 1
          j3 += 1
        End While

        ' Fresh arrays sized Ncolumns+Nrows+1; the loop below reads only the first Nrows entries,
        ' one per constraint row.
        dualSolution = New Double((get_Ncolumns(lp) + get_Nrows(lp))) {}
        dualO = New Double((get_Ncolumns(lp) + get_Nrows(lp))) {}
        dualR = New Double((get_Ncolumns(lp) + get_Nrows(lp))) {}
        get_sensitivity_rhs(lp, dualSolution, dualO, dualR)

        For i = 0 To get_Nrows(lp) - 1
          .Cells(i + 8 + numberToCompute, 1).Text = CStr(constraints(i))
          .Cells(i + 8 + numberToCompute, 2).Text = CStr(dualSolution(i))
          ' get_rh is 1-based, so i+1 fetches the right-hand side of the row whose value is
          ' constraints(i).
          .Cells(i + 8 + numberToCompute, 3).Text = CStr(get_rh(lp, i + 1))
          .Cells(i + 8 + numberToCompute, 4).Text = CStr(dualR(i))
          .Cells(i + 8 + numberToCompute, 5).Text = CStr(dualO(i))
          .Rows(i + 8 + numberToCompute).Style.FontBold = False
        Next
        .CellStyle.TextAlignHorz = AlignHorzEnum.Center
        .Style.FontBold = True
      End With
      C1PrintDocument3.RenderBlock(header)
      C1PrintDocument3.EndDoc()
      C1PrintDocument3.Generate()
    End With

    If chkBxClear.Checked = True Then
      C1PrintDocument4.Clear()
    End If
    MainPageHeader()

    With C1PrintDocument4
      .PageLayout.PageSettings.TopMargin = "0.5in"
      .PageLayout.PageSettings.BottomMargin = "0.5in"
      .PageLayout.PageHeader = tabHeader
      .PageLayout.PageHeader.Style.FontBold = True
      .PageLayout.PageFooter = tabFooter
      .PageLayout.PageFooter.Style.TextColor = Color.Black
      .PageLayout.PageFooter.Style.FontBold = True
      .PageLayout.PageFooter.Style.BackColor = Color.WhiteSmoke

      For i = 0 To C1PrintDocument4.Pages.Count - 1
        MainPageFooter()
      Next

      C1PrintDocument4.StartDoc()

      Dim header3 As New C1.C1Preview.RenderTable(C1PrintDocument4)
      header3.BreakBefore = BreakEnum.Page
      With header3
        .Cells(0, 0).Text = "Report: Limits"
        .Cells(0, 2).Text = "Engine: LP Solver"
        .Cells(0, 3).Text = "Iterations:" & Space(1) & CStr(get_total_iter(lp))
        .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
        .Cells(1, 0).SpanCols = 2
        .Cells(1, 2).Text = "Method: Simplex"
        .Cells(1, 3).Text = "Solution:" & Space(1) & CStr(get_objective(lp))

        .Rows(0).Style.FontName = "Courier New"
        .Rows(1).Style.FontName = "Courier New"
        .Rows(0).Style.FontSize = 8
        .Rows(1).Style.FontSize = 8
        .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left

        .Cells(2, 0).Text = Environment.NewLine
        .Style.FontBold = True
        C1PrintDocument4.RenderBlock(header3)
      End With
      ' A header-only table rendered before the data table, with its heads on row 2 after two
      ' empty rows.
      Dim constraintTable As New C1.C1Preview.RenderTable(C1PrintDocument4)

      constraintTable.Cells(2, 0).Text = "Variable Name"
      constraintTable.Cells(2, 1).Text = "Solution(DM %)"
      constraintTable.Cells(2, 2).Text = "Lower limit "
      constraintTable.Cells(2, 3).Text = "Upper limit "
      constraintTable.Cells(2, 4).Text = "Objective result"
      constraintTable.Style.BackColor = Color.WhiteSmoke
      constraintTable.Style.FontBold = True
      C1PrintDocument4.RenderBlock(constraintTable)

      Dim report As New C1.C1Preview.RenderTable
      C1PrintDocument4.Body.Children.Add(report)

      For i = 0 To numberToCompute - 1
        feedIndex = objFunc(i)
        report.Cells(i, 0).Text = CStr(dgvOptimizeMixIngredients.Rows(feedIndex).Cells("FeedName").Value)
            report.Cells(i, 1).Text = dgvOptimizeMixIngredients.Rows(feedIndex).Cells("DryMatterPercent").Value
            ' Ingredient limits were entered as constraint rows, so these read the model's column
            ' bounds, not AsOptMin/AsOptMax.
            report.Cells(i, 2).Text = get_lowbo(lp, i + 1)
            report.Cells(i, 3).Text = get_upbo(lp, i + 1)
            ' The same total objective value repeats on every ingredient row.
            report.Cells(i, 4).Text = get_objective(lp)
      Next

      C1PrintDocument4.EndDoc()
      C1PrintDocument4.Generate()
    End With

    ' Appended to lpresult.txt after the reports, followed by the dual values themselves.
    print_str(lp, "The dual variables of the solution are printed with" + vbLf)
    print_str(lp, "clsLPSolve55.print_duals(lp)" + vbLf)
    print_duals(lp)

    ' Saves the final model in LP and MPS text formats to the current directory, overwriting
    ' earlier files with the same names.
    write_lp(lp, CurDir() & "\lp.lp")
    write_mps(lp, CurDir() & "\lp.mps")

    ' The output file is detached before delete_lp because the handle is no longer valid after it
    ' is freed.
    set_outputfile(lp, Nothing)
    delete_lp(lp)
  End Sub

#End Region


End Class
