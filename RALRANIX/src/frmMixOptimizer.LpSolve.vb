' Builds a least-cost feed mix as a linear program, solves it with lp_solve 5.5 through the
' clsLPSolve55 wrapper, writes the optimal shares back into the feed grid and renders three print
' documents: constraint matrix, solution and sensitivity. The checked feeds in C1TrueDBGrid2
' become the model columns, each the fraction of that feed in the mix, and the checked properties
' in C1TrueDBGrid1 become pairs of limit rows. Rows are appended in a fixed order: two bound rows
' per feed, one sum row, then two rows per property. The solution and sensitivity reports compute
' their table rows from that order, so adding or reordering constraints shifts their layouts. The
' model handle lp is created once and shared by every step; on the iteration-limit, infeasible and
' optimal paths it is written to LP and MPS files and then freed with delete_lp.
Imports System.Math
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Optimization
#Region " mixOptimizer "
Partial Public Class frmMixOptimizer
    Inherits System.Windows.Forms.Form
#Region " LPSolve 5.5.2.5 Code "
#Region " LP_Simplex "
    ''' <summary>
    ''' Takes every input from form controls and the two grids and takes no arguments. Any exception
    ''' raised inside the Try, including the check below that at least one feed is checked, ends in
    ''' the single error message box at the end.
    ''' </summary>
    Private Sub LpSolve5_5_2_5_Simplex()
        Dim i As Integer
        Dim lp As IntPtr
        Dim colno(0) As Double
        ' produit_scalaire is the row buffer for the per-feed bound rows; it is refilled for each
        ' feed before being passed to add_constraint.
        Dim produit_scalaire() As Double
        Dim DisplayNames As String = String.Empty
        Dim UsedCol, UsedRow As Integer
        Dim UsedCol2 As Integer
        ' Tmp maps model column k (0-based) to its row in C1TrueDBGrid2, and Tmp3 maps the p-th
        ' checked property to its row in C1TrueDBGrid1. Every later read of a feed or property
        ' goes through these two maps.
        Dim Tmp() As Integer
        ' Tmp2, Tmp4 and Tmp5 are rows handed to lp_solve, which reads coefficients from index 1
        ' to ColNbr. Tmp6 uses the same 1-based indexing but is only read by the solution report.
        Dim Tmp2() As Double
        Dim Tmp3() As Integer
        Dim Tmp4() As Double
        Dim Tmp5() As Double
        Dim Tmp6() As Double
        Dim j, col As Integer
        Dim ColNbr, RowNbr As Integer
        ' Mat and MatConstraints get their final sizes from the ReDim statements once the feed and
        ' property counts are known.
        Dim Mat(20, 20) As Double
        Dim MatConstraints(200, 200) As Double
        Dim DbgFile As String
        Dim DbgFileMatrixTxt As String
        Dim DbgFileMatrixMPS As String
        ' VariableIndex ends as the number of checked feeds and ResultValIndex as the number of
        ' checked properties. Both also serve as write positions while the index maps are filled.
        Dim VariableIndex As Integer = 0
        Dim ResultValIndex As Integer = 0
        Dim ResultPercent As Decimal = 0
        ' Each run names three new temporary .TXT files, which the preview form shows when
        ' CheckBox3 is checked.
        DbgFile = IO.Path.ChangeExtension(My.Computer.FileSystem.GetTempFileName, ".TXT")
        DbgFileMatrixTxt = IO.Path.ChangeExtension(My.Computer.FileSystem.GetTempFileName, ".TXT")
        DbgFileMatrixMPS = IO.Path.ChangeExtension(My.Computer.FileSystem.GetTempFileName, ".TXT")
        Try
            ' Tmp is sized for every grid row, but only its first VariableIndex entries are
            ' filled, in grid order. Model column k is therefore the k-th checked feed from the
            ' top of the grid.
            ReDim Tmp(C1TrueDBGrid2.RowCount - 1)
            For i = 0 To C1TrueDBGrid2.RowCount - 1
                ' The checked cell is compared to True directly; rows whose checked cell is not
                ' True are left out of the model.
                If C1TrueDBGrid2(i, MixFeed_Checked) = True Then
                    Tmp(VariableIndex) = i
                    VariableIndex = VariableIndex + 1
                End If
            Next
            ' Only the first ResultValIndex entries of Tmp3 are used. Property p here becomes the
            ' p-th pair of property rows in the model.
            ReDim Tmp3(C1TrueDBGrid1.RowCount - 1)
            For i = 0 To C1TrueDBGrid1.RowCount - 1
                If C1TrueDBGrid1(i, MixProperty_Checked) = True Then
                    Tmp3(ResultValIndex) = i
                    ResultValIndex = ResultValIndex + 1
                End If
            Next
            ColNbr = VariableIndex ' feed ingredient columns
            ' With no checked feed the model would have no columns. The thrown exception is caught
            ' by the outer Catch and shown as the error message.
            If ColNbr = 0 Then Throw (New Exception("At least 1 feed ingredient must be checked."))
            ' RowNbr may be zero; the model then holds only the feed bounds and the sum row.
            RowNbr = ResultValIndex ' flow property rows
            ' Each buffer gets ColNbr + 1 elements, indexes 0 to ColNbr, matching the 1-based
            ' column numbering of lp_solve rows.
            ReDim produit_scalaire(ColNbr)
            ReDim Tmp2(ColNbr)
            ReDim Tmp6(ColNbr)
            ReDim Tmp4(ColNbr)
            ReDim Tmp5(ColNbr)
            ' Mat holds one row per feed and MatConstraints one row per property. Column 0 of each
            ' is left at zero.
            ReDim Mat(ColNbr - 1, ColNbr)
            ReDim MatConstraints(RowNbr - 1, ColNbr)

            ' The wrapper is initialised before any other clsLPSolve55 call in this method.
            clsLPSolve55.Init(".")
            ' make_lp starts a model with zero rows and one column per checked feed. Every row is
            ' appended by add_constraint in the order below, so model row numbers start at 1 with
            ' the first feed's upper bound.
            lp = clsLPSolve55.make_lp(0, ColNbr)
            ' When neither radio button is checked, no simplex type is set and lp_solve keeps its
            ' default.
            If RadioButton5.Checked Then clsLPSolve55.set_simplextype(lp, clsLPSolve55.lpsolve_simplextypes.SIMPLEX_PRIMAL_PRIMAL)
            If RadioButton6.Checked Then clsLPSolve55.set_simplextype(lp, clsLPSolve55.lpsolve_simplextypes.SIMPLEX_DUAL_DUAL)
            ' Timeout and epsb take their values straight from the text boxes. The TextBox3 value
            ' is reused below as the divisor for feeds and limits without a positive DM.
            clsLPSolve55.set_timeout(lp, TextBox2.Text)
            clsLPSolve55.set_epsb(lp, TextBox3.Text)
            ' print_lp writes into this file, which is the first one opened in the preview when
            ' CheckBox3 is checked.
            clsLPSolve55.set_outputfile(lp, DbgFile)
            clsLPSolve55.set_lp_name(lp, strMixName)

            '====================================================================================
            '       A D D    ( S U M ( 1 - N )  )
            '====================================================================================
            For i = 0 To ColNbr - 1
                ' Feed i gets two bound rows: model row 2i + 1 is the upper bound and 2i + 2 the
                ' lower bound. Row i of Mat holds a single 1 at column i + 1, so copying it into
                ' produit_scalaire gives a row that selects only variable i + 1.
                For j = 0 To ColNbr
                    Mat(i, i + 1) = 1
                    produit_scalaire(j) = Mat(i, j)
                Next
                ' UsedRow maps column i back to its grid row for that feed's Max and Min limits.
                UsedRow = Tmp(i)
                ' Limits are entered as percentages and divided by 100 to become fractions,
                ' clipped to the range 0 to 1. A Max of 40 gives x <= 0.4, a Max of 150 gives x <=
                ' 1, and a Min of -5 gives x >= 0.
                clsLPSolve55.add_constraint(lp, produit_scalaire, clsLPSolve55.lpsolve_constr_types.LE, Min(1, C1TrueDBGrid2(UsedRow, MixFeed_Max) / 100))
                clsLPSolve55.add_constraint(lp, produit_scalaire, clsLPSolve55.lpsolve_constr_types.GE, Max(0, C1TrueDBGrid2(UsedRow, MixFeed_Min) / 100))
            Next

            ' Every entry is set to 1, so the row adds up all feed shares and must equal 1. This
            ' is model row 2*ColNbr + 1, which the reports label SUM and underline.
            For col = 0 To ColNbr
                Tmp5(col) = 1
            Next
            clsLPSolve55.add_constraint(lp, Tmp5, clsLPSolve55.lpsolve_constr_types.EQ, 1)

            ' Prices become the objective coefficients. Tmp6 keeps each feed's DM as entered,
            ' because the solution later overwrites that grid column.
            For i = 1 To ColNbr
                UsedCol2 = Tmp(i - 1)
                Tmp2(i) = CDbl(C1TrueDBGrid2(UsedCol2, MixFeed_Price))
                Tmp6(i) = CDbl(C1TrueDBGrid2(UsedCol2, MixFeed_DM))
            Next

            '====================================================================================
            '           C O N S T R A I N T 
            '====================================================================================
            For i = 0 To RowNbr - 1
                ' For property i, column j takes the value of the FeedIngredient property whose
                ' name equals the MixProperty_Name text, read by reflection. If no property has
                ' that name, GetProperty returns Nothing and the GetValue call throws, which the
                ' outer Catch reports.
                For j = 1 To ColNbr
                    UsedRow = Tmp(j - 1)
                    UsedCol = Tmp3(i)
                    Dim Obj As RALRANIX.ClassDefinitions.FeedIngredient
                    Obj = C1TrueDBGrid2(UsedRow)
                    ' DisplayNames depends only on i, so after the inner loop it still names
                    ' property i for the limit rows added below.
                    DisplayNames = C1TrueDBGrid1(UsedCol, MixProperty_Name)

                    ' Column 0 is never used as a coefficient; Tmp4(0) keeps the zero it got from
                    ' the ReDim.
                    MatConstraints(i, 0) = 0

                    ' A DM property is modelled through its reciprocal. The coefficient is 100 /
                    ' DM, so a feed with 88 % DM gives about 1.136. The property is read twice,
                    ' once for the sign test and once for the value.
                    If DisplayNames = "DM" Then
                        If Obj.GetType().GetProperty(DisplayNames).GetValue(Obj, Nothing) > 0 Then
                            MatConstraints(i, j) = 1 / (Obj.GetType().GetProperty(DisplayNames).GetValue(Obj, Nothing) / 100)
                        Else
                            ' When a feed's DM is zero or negative, its coefficient is 1 divided
                            ' by the TextBox3 value, parsed with the invariant culture, so a zero
                            ' DM is not used as a divisor.
                            MatConstraints(i, j) = 1 / Convert.ToDouble(TextBox3.Text, System.Globalization.CultureInfo.InvariantCulture)
                        End If
                    Else
                        ' Other properties use the raw value as the coefficient. Because the
                        ' shares add up to 1, the row is the share-weighted average of that
                        ' property over the mix.
                        MatConstraints(i, j) = Obj.GetType().GetProperty(DisplayNames).GetValue(Obj, Nothing)
                    End If

                    Tmp4(j) = MatConstraints(i, j)
                Next

                ' Because 100 / DM falls as DM rises, the limits swap roles: Max becomes the GE
                ' bound and Min the LE bound, and DM rows are added GE first. With Min 85 and Max
                ' 90 the row must lie between 1.111 and 1.176.
                If DisplayNames = "DM" Then
                    If C1TrueDBGrid1(UsedCol, MixProperty_MaxValue) > 0 Then
                        clsLPSolve55.add_constraint(lp, Tmp4, clsLPSolve55.lpsolve_constr_types.GE, 1 / (C1TrueDBGrid1(UsedCol, MixProperty_MaxValue) / 100))
                    Else
                        ' A Max of zero or less leaves only the bound 0 on the reciprocal row.
                        clsLPSolve55.add_constraint(lp, Tmp4, clsLPSolve55.lpsolve_constr_types.GE, 0)
                    End If
                    If C1TrueDBGrid1(UsedCol, MixProperty_MinValue) > 0 Then
                        clsLPSolve55.add_constraint(lp, Tmp4, clsLPSolve55.lpsolve_constr_types.LE, 1 / (C1TrueDBGrid1(UsedCol, MixProperty_MinValue) / 100))
                    Else
                        ' A Min of zero or less makes the upper bound 1 divided by the TextBox3
                        ' value, the same fallback used for feeds without a positive DM.
                        clsLPSolve55.add_constraint(lp, Tmp4, clsLPSolve55.lpsolve_constr_types.LE, 1 / Convert.ToDouble(TextBox3.Text, System.Globalization.CultureInfo.InvariantCulture))
                    End If
                Else
                    ' Only non-DM properties are checked for reversed limits. Here the method
                    ' resumes the grid binding, as the normal exit does, and returns without
                    ' solving or building reports.
                    If C1TrueDBGrid1(UsedCol, MixProperty_MaxValue) < C1TrueDBGrid1(UsedCol, MixProperty_MinValue) Then
                        MessageBox.Show("The minimum limit cannot be greater than the maximum limit for " & C1TrueDBGrid1(UsedCol, MixProperty_Name), ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        C1TrueDBGrid2.ResumeBinding()
                        Exit Sub
                    End If
                    ' Each non-DM property adds its upper row first and then its lower row, with
                    ' the lower limit clipped at 0. With Min -2 and Max 18 the weighted average is
                    ' kept between 0 and 18.
                    clsLPSolve55.add_constraint(lp, Tmp4, clsLPSolve55.lpsolve_constr_types.LE, C1TrueDBGrid1(UsedCol, MixProperty_MaxValue))
                    clsLPSolve55.add_constraint(lp, Tmp4, clsLPSolve55.lpsolve_constr_types.GE, Max(0, C1TrueDBGrid1(UsedCol, MixProperty_MinValue)))
                End If
            Next

            ' prepare objective function
            clsLPSolve55.set_obj_fn(lp, Tmp2)

            '---------------------------------------------------
            '   MATRIX
            '---------------------------------------------------
            clsLPSolve55.print_lp(lp)

            '----------------------------------------------------
            '           SOLVE THE MODEL
            '----------------------------------------------------

            clsLPSolve55.solve(lp)

            '---------------------------------------------------------------
            '                 GET  SOLUTION
            '---------------------------------------------------------------
            clsLPSolve55.get_objective(lp)
            ' The model has NC = ColNbr columns and NR = 2*ColNbr + 1 + 2*RowNbr rows. With 3
            ' feeds and 2 properties that is 3 columns and 11 rows.
            Dim NC = clsLPSolve55.get_Ncolumns(lp)
            Dim NR = clsLPSolve55.get_Nrows(lp)
            ' VB array bounds are inclusive, so Variables has NC + 1 elements. get_variables fills
            ' it from index 0, so Variables(i) is the share of the i-th checked feed.
            Dim Variables(NC) As Double
            clsLPSolve55.get_variables(lp, Variables)
            ' The reports read the activity of model row r from Constraints(r - 1).
            Dim Constraints(NR) As Double
            clsLPSolve55.get_constraints(lp, Constraints)
            ' The sensitivity report reads the reduced cost of column k from Dual_Solution(NR + k
            ' + 1), which is after the entries for the NR rows.
            Dim Dual_Solution(NC + NR) As Double
            clsLPSolve55.get_dual_solution(lp, Dual_Solution)
            Dim Duals(NC + NR) As Double
            Dim From(NC + NR) As Double
            Dim Till(NC + NR) As Double
            clsLPSolve55.get_sensitivity_rhs(lp, Duals, From, Till)
            ' ReDim without Preserve clears the right-hand-side ranging just fetched and resizes
            ' From and Till to NC + 1 for objective ranging. From(k) and Till(k) then hold the
            ' lower and upper limits of column k's objective coefficient. The row ranging is
            ' fetched again just before the sensitivity report needs it.
            ReDim From(NC)
            ReDim Till(NC)
            clsLPSolve55.get_sensitivity_obj(lp, From, Till)

            '----------------------------------------------------
            '       WRITE DEBUG INFORMATION
            '----------------------------------------------------
            Dim tmpStr_dbg As String
            clsLPSolve55.get_objective(lp)
            ' The debug dump goes to a new temp file, because the output file set earlier already
            ' holds the model printed before solving.
            If CheckBox3.Checked = True Then
                ' GetTempFileName creates an empty uniquely named file. Its content is copied
                ' below to a .TXT file of the same base name for the preview form.
                tmpStr_dbg = My.Computer.FileSystem.GetTempFileName
                clsLPSolve55.set_outputfile(lp, tmpStr_dbg)
                ' print_str writes each heading into the same output file between the lp_solve
                ' print calls, so the dump reads as a series of titled sections.
                clsLPSolve55.print_str(lp, "An optimal solution was found" & Environment.NewLine)
                clsLPSolve55.print_str(lp, Environment.NewLine & "Linear Programming model" & Environment.NewLine & "------------------------" & Environment.NewLine)
                clsLPSolve55.print_lp(lp)
                clsLPSolve55.print_str(lp, Environment.NewLine & "Objective Function value" & Environment.NewLine & "------------------------" & Environment.NewLine)
                clsLPSolve55.print_objective(lp)
                clsLPSolve55.print_str(lp, Environment.NewLine & "Solution variables" & Environment.NewLine & "------------------" & Environment.NewLine)
                clsLPSolve55.print_solution(lp, 1)
                clsLPSolve55.print_str(lp, Environment.NewLine & "Constraint values" & Environment.NewLine & "-----------" & Environment.NewLine)
                clsLPSolve55.print_constraints(lp, 1)
                clsLPSolve55.print_str(lp, Environment.NewLine & "Scales" & Environment.NewLine & "------" & Environment.NewLine)
                clsLPSolve55.print_scales(lp)
                clsLPSolve55.print_str(lp, Environment.NewLine & "Tableau" & Environment.NewLine & "-------" & Environment.NewLine)
                clsLPSolve55.print_tableau(lp)
                clsLPSolve55.print_str(lp, Environment.NewLine & "Dual Solution" & Environment.NewLine & "-------" & Environment.NewLine)
                clsLPSolve55.print_duals(lp)

                Try
                    ' File.Copy throws if the .TXT name already exists. Any error here only shows
                    ' a message, and the run continues to the status checks.
                    Dim NewFile As String = (System.IO.Path.GetDirectoryName(tmpStr_dbg)) & IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileNameWithoutExtension(tmpStr_dbg) & ".TXT"
                    System.IO.File.Copy(tmpStr_dbg, NewFile)
                    Dim Preview As New frmPreview
                    Preview.strFileName = NewFile
                    Preview.boolLandscape = True
                    Preview.Show()
                Catch ex As Exception
                    MessageBox.Show("The following error occured:" & Environment.NewLine & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            ' The iteration limit in TextBox1 is not given to the solver. It is compared after
            ' solving with the number of iterations lp_solve used, after ToPoint and parsing with
            ' the invariant culture. When more iterations were used, the run counts as failed and
            ' no report is built.
            If Convert.ToSingle(ToPoint(TextBox1.Text), System.Globalization.CultureInfo.InvariantCulture) < clsLPSolve55.get_total_iter(lp) Then
                MessageBox.Show("LPSolve 5.5.2.5 says 'maximum iteration was reached'", ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

                ' The three report documents are emptied, so their previews no longer show pages
                ' from an earlier run.
                C1PrintDocument1.Clear()
                C1PrintDocument2.Clear()
                C1PrintDocument3.Clear()

                With Label8
                    .ForeColor = Color.Red
                    .Text = "Maximum iteration was reached"
                End With

                ' The model is written in LP and MPS form to the debug files, and the output file
                ' is detached, before delete_lp frees it.
                clsLPSolve55.write_lp(lp, DbgFileMatrixTxt)
                clsLPSolve55.write_mps(lp, DbgFileMatrixMPS)
                clsLPSolve55.set_outputfile(lp, Nothing)
                clsLPSolve55.delete_lp(lp)
            Else
                ' The status is read once, because the infeasible branch frees the model.
                Dim lpStatus As Integer = clsLPSolve55.get_status(lp)

                ' Status 2 is lp_solve's INFEASIBLE code and 0 is OPTIMAL. Any other status, such
                ' as unbounded, runs neither branch, so no message, report or model file is
                ' produced.
                If lpStatus = 2 Then
                    MessageBox.Show("LPSolve 5.5.2.5 says 'solution is infeasible'", ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ' Clearing the result boxes keeps a previous objective value and iteration
                    ' count from showing next to the infeasible status.
                    TextBox4.Text = ""
                    TextBox5.Text = ""

                    With Label8
                        .ForeColor = Color.Red
                        .Text = "Solution is infeasible"
                    End With

                    clsLPSolve55.write_lp(lp, DbgFileMatrixTxt)
                    clsLPSolve55.write_mps(lp, DbgFileMatrixMPS)
                    clsLPSolve55.set_outputfile(lp, Nothing)
                    clsLPSolve55.delete_lp(lp)
                End If

                '-----------------solving problem-----------------
                If lpStatus = 0 Then
                    ' The objective is the minimum total cost of one unit of mix, because lp_solve
                    ' minimises unless told otherwise and no direction is set here.
                    Dim DecResult As Decimal = CType(clsLPSolve55.get_objective(lp), Decimal)
                    Dim IntegerResult As Integer = CType(clsLPSolve55.get_total_iter(lp), Integer)

                    With Label8
                        .ForeColor = Color.Blue
                        .Text = "Optimal solution found: Solution = " & Format(DecResult, FeedNavFields_FormatString) & " & Iter = " & IntegerResult.ToString
                    End With

                    UsedRow = 0
                    ' Variables(i) is a share between 0 and 1 and is stored as a percentage in the
                    ' DM column of the feed's grid row; for example, 0.35 becomes 35. This
                    ' overwrites the DM entered for that feed, which the solution report takes
                    ' from Tmp6 instead.
                    For i = 0 To ColNbr - 1
                        UsedRow = Tmp(i)
                        ResultPercent = Variables(i) * 100
                        C1TrueDBGrid2(UsedRow, MixFeed_DM) = ResultPercent
                    Next

                    ' Unchecked feeds take no part in the mix, so their DM column is set to 0 once
                    ' the checked feeds have been written.
                    For i = 0 To C1TrueDBGrid2.RowCount - 1
                        If C1TrueDBGrid2(i, MixFeed_Checked) = False Then
                            C1TrueDBGrid2(i, MixFeed_DM) = 0
                        End If
                    Next

                    UpdateGrids()
                    ' The result boxes show the objective value and iteration count read once,
                    ' right after the status check.
                    TextBox4.Text = Format(DecResult, FeedNavFields_FormatString)
                    TextBox5.Text = IntegerResult

                    ' Each report has its own header and footer tables. The header table is passed
                    ' to MainPageHeader and then assigned as the document's page header.
                    Dim objPrintDocRenderTable1 As New C1.C1Preview.RenderTable()
                    Dim objPrintDocRenderTable2 As New C1.C1Preview.RenderTable()
                    Dim PrintDocRenderTable1 As C1.C1Preview.RenderTable
                    ' The counters are shared by all three reports and reset before each loop that
                    ' uses them.
                    Dim Counter_1 As Integer = 0
                    Dim Counter_1A As Integer = 0
                    Dim Counter_2 As Integer = 0
                    Dim Counter_3 As Integer = 0

                    '*********************************************************************************************************************
                    ' BODY 1: CONSOLE VIEW
                    '*********************************************************************************************************************
                    MainPageHeader(objPrintDocRenderTable1)
                    With C1PrintDocument1
                        ' The document is cleared first only when CheckBox2 is checked.
                        If CheckBox2.Checked = True Then .Clear()
                        .PageLayout.PageSettings.Landscape = True
                        ' The margins centre a 10 by 6.5 inch area on the landscape page. For a
                        ' page 8.5 inches high and 11 wide, top and bottom get 1 inch and left and
                        ' right get 0.5 inch.
                        Dim intPrintHeight As Single = .ConvertUnit(.PageLayout.PageSettings.Height, C1.C1Preview.UnitTypeEnum.Inch)
                        ' Each margin is formatted with the invariant culture and given an "in"
                        ' suffix, so the Unit conversion reads a period as the decimal separator
                        ' whatever the user's locale.
                        .PageLayout.PageSettings.TopMargin = CType(((intPrintHeight - 6.5) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        .PageLayout.PageSettings.BottomMargin = CType(((intPrintHeight - 6.5) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        Dim intPrintWidth As Single = .ConvertUnit(.PageLayout.PageSettings.Width, C1.C1Preview.UnitTypeEnum.Inch)
                        .PageLayout.PageSettings.LeftMargin = CType(((intPrintWidth - 10) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        .PageLayout.PageSettings.RightMargin = CType(((intPrintWidth - 10) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        .PageLayout.PageHeader = objPrintDocRenderTable1
                        .PageLayout.PageHeader.Style.FontBold = True
                    End With

                    C1PrintDocument1.StartDoc()
                    With C1PrintDocument1
                        ' The header block is rendered as its own table with a page break before
                        ' it, and the matrix follows as a second table in the body.
                        PrintDocRenderTable1 = New C1.C1Preview.RenderTable(C1PrintDocument1)
                        PrintDocRenderTable1.BreakBefore = C1.C1Preview.BreakEnum.Page
                        '------------------------------------------
                        With PrintDocRenderTable1
                            .Cols(0).Style.FontName = "Consolas"
                            .Cols(0).Style.FontSize = 8
                            .Cols(0).Style.FontBold = True
                            .Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(1).Style.FontName = "Consolas"
                            .Cols(1).Style.FontSize = 8
                            .Cols(1).Style.FontBold = True
                            .Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(2).Style.FontName = "Consolas"
                            .Cols(2).Style.FontSize = 8
                            .Cols(2).Style.FontBold = True
                            .Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(3).Style.FontName = "Consolas"
                            .Cols(3).Style.FontSize = 8
                            .Cols(3).Style.FontBold = True
                            .Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(0).Width = "40%"
                            .Cells(0, 0).Text = "Report   : Constraints and Objective Matrix"
                            .Cells(1, 0).Text = "Date/Time: " & Format(Now, "MMM dd, yyyy hh:mm:ss")
                            .Cells(0, 2).Text = "Engine: LPSolve 5.5.2.5"
                            .Cells(1, 2).Text = "Method: Simplex"
                            .Cells(0, 3).Text = "Iterations: " & clsLPSolve55.get_total_iter(lp)
                            .Cells(1, 3).Text = "Solution  : " & Format(clsLPSolve55.get_objective(lp), FeedNavFields_FormatString)
                            .Cells(2, 0).Text = Environment.NewLine & Environment.NewLine & Environment.NewLine
                        End With
                        C1PrintDocument1.RenderBlock(PrintDocRenderTable1)

                        '------------------------------------------
                        Counter_1 = 0
                        Counter_2 = 0
                        Counter_1A = 0
                        Counter_3 = 0
                        ' The matrix table mirrors the model: table row r is model row r, with row
                        ' 0 the objective, and column c is model column c. Columns ColNbr + 1 and
                        ' ColNbr + 2 hold each row's relation and right-hand side.
                        Dim newTable_2A As New C1.C1Preview.RenderTable()
                        .Body.Children.Add(newTable_2A)
                        With newTable_2A
                            With .Style
                                .FontName = "Consolas"
                                .FontSize = 8
                                .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            End With
                            .Cells(0, 0).Text = "OBJECTIVE FUNCTION"
                            With .Cols(0)
                                .SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
                                .Style.FontBold = True
                                .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            End With
                            .Rows(0).Style.Borders.Bottom = C1.C1Preview.LineDef.Default
                            ' Feed names label the first of each feed's two bound rows. The index
                            ' Counter_1 + Counter_1A grows by 2 per feed, giving rows 1, 3 and 5
                            ' for three feeds.
                            Counter_1A = 1
                            While Counter_1 <= ColNbr - 1
                                Counter_2 = Tmp(Counter_1)
                                .Cells(Counter_1 + Counter_1A, 0).Text = C1TrueDBGrid2(Counter_2, MixFeed_Name)
                                Counter_1 = Counter_1 + 1
                                Counter_1A = Counter_1A + 1
                            End While

                            ' Property labels start right after the sum row at 2*ColNbr + 1 and
                            ' also step by 2. With three feeds the first property is labelled on
                            ' row 8 and the second on row 10.
                            Counter_1 = 2 * ColNbr + 1
                            Counter_1A = 1
                            Counter_2 = 0
                            While Counter_3 <= RowNbr - 1
                                Counter_2 = Tmp3(Counter_3)
                                .Cells(Counter_1 + Counter_3 + Counter_1A, 0).Text = C1TrueDBGrid1(Counter_2, MixProperty_Acronym)
                                .Cells(Counter_1 + Counter_3 + Counter_1A, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                                Counter_3 = Counter_3 + 1
                                Counter_1A = Counter_1A + 1
                            End While

                            Counter_1 = 0
                            ' The loop runs from row 0 to NR inclusive, so the objective row is
                            ' printed along with the constraint rows; get_mat with row 0 returns
                            ' objective coefficients.
                            While Counter_1 <= NR
                                For Counter_2 = 1 To NC
                                    With .Cols(Counter_2)
                                        .Style.FontName = "Consolas"
                                        .Style.FontSize = 8
                                        .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                                    End With
                                    .Cells(Counter_1, Counter_2).Text = Format(clsLPSolve55.get_mat(lp, Counter_1, Counter_2), FeedNavFields_FormatString)
                                Next
                                Counter_1 = Counter_1 + 1
                            End While

                            Counter_1 = 0
                            ' Column ColNbr + 1 holds the relation sign, centred, and ColNbr + 2
                            ' the right-hand side.
                            With .Cols(ColNbr + 1)
                                .Style.FontName = "Consolas"
                                .Style.FontSize = 8
                                .Style.FontBold = False
                                .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
                            End With
                            With .Cols(ColNbr + 2)
                                .Style.FontName = "Consolas"
                                .Style.FontSize = 8
                                .Style.FontBold = False
                            End With

                            ' Rows 1 to NR get their relation from get_constr_type. The only EQ
                            ' row the model has is the sum of shares, which is relabelled SUM and
                            ' underlined to separate the feed bounds from the property rows.
                            While Counter_1 < NR
                                ' setting constraints type
                                If clsLPSolve55.get_constr_type(lp, Counter_1 + 1) = clsLPSolve55.lpsolve_constr_types.LE Then .Cells(Counter_1 + 1, ColNbr + 1).Text = "<="
                                If clsLPSolve55.get_constr_type(lp, Counter_1 + 1) = clsLPSolve55.lpsolve_constr_types.GE Then .Cells(Counter_1 + 1, ColNbr + 1).Text = ">="
                                If clsLPSolve55.get_constr_type(lp, Counter_1 + 1) = clsLPSolve55.lpsolve_constr_types.EQ Then
                                    .Cells(Counter_1 + 1, 0).Text = "SUM"
                                    .Cells(Counter_1 + 1, ColNbr + 1).Text = "="
                                    .Rows(Counter_1 + 1).Style.Borders.Bottom = C1.C1Preview.LineDef.Default
                                End If
                                ' setting constraint values
                                .Cells(Counter_1 + 1, ColNbr + 2).Text = Format(clsLPSolve55.get_rh(lp, Counter_1 + 1), IIf(Abs(clsLPSolve55.get_rh(lp, Counter_1 + 1)) < 10000, FeedNavFields_FormatString, "E1"))
                                .Cells(Counter_1 + 1, ColNbr + 2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                                Counter_1 = Counter_1 + 1
                            End While

                            ' Every other row from row 0 is shaded, so the objective row is
                            ' shaded.
                            For i = 0 To .Rows.Count - 1 Step 2
                                .Rows(i).Style.BackColor = Color.WhiteSmoke
                            Next
                        End With

                        '..... PAGE FOOTER ......
                        With C1PrintDocument1
                            ' MainPageFooter is called once for each page the document has at this
                            ' point, each time on the same footer table, which is then set as the
                            ' page footer.
                            For i = 0 To .Pages.Count - 1
                                MainPageFooter(objPrintDocRenderTable2)
                            Next
                            .PageLayout.PageFooter = objPrintDocRenderTable2
                            .PageLayout.PageFooter.Style.TextColor = Color.Black
                            .PageLayout.PageFooter.Style.FontBold = True
                            .PageLayout.PageFooter.Style.FontName = "Consolas"
                            .PageLayout.PageFooter.Style.FontSize = 8

                            ' EndDoc closes the document opened by StartDoc before Generate builds
                            ' the pages.
                            .EndDoc()
                            .Generate()
                        End With
                    End With

                    '*********************************************************************************************************************
                    ' BODY 2: SOLUTION
                    '*********************************************************************************************************************
                    Dim objPrintDocRenderTable1A As New C1.C1Preview.RenderTable()
                    Dim objPrintDocRenderTable2A As New C1.C1Preview.RenderTable()
                    Dim PrintDocRenderTable1A As C1.C1Preview.RenderTable
                    MainPageHeader(objPrintDocRenderTable1A)
                    With C1PrintDocument2
                        If CheckBox2.Checked = True Then .Clear()
                        ' The solution report uses a portrait area of 6.5 by 10 inches. An 8.5 by
                        ' 11 inch page gets 0.5 inch top and bottom and 1 inch left and right.
                        Dim intPrintHeight As Single = .ConvertUnit(.PageLayout.PageSettings.Height, C1.C1Preview.UnitTypeEnum.Inch)
                        .PageLayout.PageSettings.TopMargin = CType(((intPrintHeight - 10) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        .PageLayout.PageSettings.BottomMargin = CType(((intPrintHeight - 10) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        Dim intPrintWidth As Single = .ConvertUnit(.PageLayout.PageSettings.Width, C1.C1Preview.UnitTypeEnum.Inch)
                        .PageLayout.PageSettings.LeftMargin = CType(((intPrintWidth - 6.5) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        .PageLayout.PageSettings.RightMargin = CType(((intPrintWidth - 6.5) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        .PageLayout.PageHeader = objPrintDocRenderTable1A
                        .PageLayout.PageHeader.Style.FontBold = True
                    End With

                    C1PrintDocument2.StartDoc()
                    PrintDocRenderTable1A = New C1.C1Preview.RenderTable(C1PrintDocument2)
                    With PrintDocRenderTable1A
                        .BreakBefore = C1.C1Preview.BreakEnum.Page
                        '------------------------------------------
                        .Cols(0).Style.FontName = "Consolas"
                        .Cols(0).Style.FontSize = 8
                        .Cols(0).Style.FontBold = True
                        .Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                        .Cols(1).Style.FontName = "Consolas"
                        .Cols(1).Style.FontSize = 8
                        .Cols(1).Style.FontBold = True
                        .Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                        .Cols(2).Style.FontName = "Consolas"
                        .Cols(2).Style.FontSize = 8
                        .Cols(2).Style.FontBold = True
                        .Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                        .Cols(3).Style.FontName = "Consolas"
                        .Cols(3).Style.FontSize = 8
                        .Cols(3).Style.FontBold = True
                        .Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left

                        .Cells(0, 0).Text = "Report   : Solution"
                        ' Rows 0 and 1 are the report header. Rows 2 to 4 stay empty, row 5 titles
                        ' the variable section and row 6 holds its column headings.
                        .Cells(1, 0).Text = "Date/Time: " & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                        .Cells(1, 0).SpanCols = 2
                        .Cells(0, 2).Text = "Engine: LPSolve 5.5.2.5"
                        .Cells(1, 2).Text = "Method: Simplex"
                        .Cells(0, 3).Text = "Iterations: " & clsLPSolve55.get_total_iter(lp)
                        .Cells(1, 3).Text = "Solution  : " & Format(clsLPSolve55.get_objective(lp), FeedNavFields_FormatString)

                        With .Cells(5, 0)
                            .SpanCols = 2
                            .Text = Environment.NewLine & "Variable Cells" & Environment.NewLine
                            .Style.FontSize = 10
                            .Style.FontBold = True
                            .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                        End With

                        .Cells(6, 0).SpanCols = 2
                        .Cells(6, 0).Text = "Feed Name"
                        .Cells(6, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                        .Cells(6, 2).Text = "Given DM %"
                        .Cells(6, 2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                        .Cells(6, 3).Text = "Optimal DM%"
                        .Cells(6, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                        With .Rows(6).Style
                            .FontSize = 9
                            .FontBold = True
                            .Borders.Bottom = C1.C1Preview.LineDef.Default
                        End With

                        Counter_1 = 0
                        Counter_2 = 0
                        Counter_1A = 1
                        ' Feed k is listed on row 7 + k. The entered DM comes from Tmp6 at index k
                        ' + 1, because Tmp6 is 1-based, and the optimal share now stored in the DM
                        ' column sits beside it.
                        While Counter_1 <= ColNbr - 1
                            Counter_2 = Tmp(Counter_1)
                            .Cells(Counter_1 + 7, 0).SpanCols = 2
                            .Cells(Counter_1 + 7, 0).Text = C1TrueDBGrid2(Counter_2, MixFeed_Name)
                            .Cells(Counter_1 + 7, 2).Text = Format(Tmp6(Counter_1 + 1), FeedNavFields_FormatString)
                            With .Cells(Counter_1 + 7, 2).Style
                                .FontBold = False
                                .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            End With
                            .Cells(Counter_1 + 7, 3).Text = Format(C1TrueDBGrid2(Counter_2, MixFeed_DM), FeedNavFields_FormatString)
                            With .Cells(Counter_1 + 7, 3).Style
                                .FontBold = False
                                .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            End With
                            Counter_1 = Counter_1 + 1
                            Counter_1A = Counter_1A + 1
                        End While
                        ' Rows 6, 8 and so on up to 6 + ColNbr are shaded, starting with the
                        ' heading row.
                        For i = 6 To Counter_1 + 6 Step 2
                            .Rows(i).Style.BackColor = Color.WhiteSmoke
                        Next
                        ' Counter_4 is the first row after the feed list. From Counter_4 + 2 on,
                        ' the constraint section follows model row order, with model row r on
                        ' table row Counter_4 + 1 + r.
                        Dim Counter_4 As Integer = 7 + ColNbr

                        With .Cells(Counter_4, 0)
                            .SpanCols = 2
                            .Text = Environment.NewLine & "Constraint Cells" & Environment.NewLine
                            .Style.FontSize = 10
                            .Style.FontBold = True
                            .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                        End With

                        .Cells(Counter_4 + 1, 0).SpanCols = 2
                        .Cells(Counter_4 + 1, 0).Text = "Constraint Name"
                        .Cells(Counter_4 + 1, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                        .Cells(Counter_4 + 1, 2).Text = "Cell Value"
                        .Cells(Counter_4 + 1, 2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                        .Cells(Counter_4 + 1, 3).Text = "Slack"
                        .Cells(Counter_4 + 1, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                        With .Rows(Counter_4 + 1).Style
                            .FontSize = 9
                            .FontBold = True
                            .Borders.Bottom = C1.C1Preview.LineDef.Default
                        End With
                        Counter_1 = 0
                        Counter_1A = 1
                        Counter_2 = 0
                        ' Each feed fills two rows. Its upper bound row, 2k + Counter_4 + 2, gets
                        ' the name and Max minus the optimal percentage, and the row below gets
                        ' the optimal percentage minus Min. With three feeds Counter_4 is 10, so
                        ' feed 0 uses rows 12 and 13 and the SUM row is 18.
                        While Counter_1 <= ColNbr - 1
                            Counter_2 = Tmp(Counter_1)
                            .Cells((2 * Counter_1) + Counter_4 + 2, 0).SpanCols = 2
                            .Cells((2 * Counter_1) + Counter_4 + 2, 0).Text = C1TrueDBGrid2(Counter_2, MixFeed_Name)
                            .Cells((2 * Counter_1) + Counter_4 + 2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cells((2 * Counter_1) + Counter_4 + 2, 3).Text = Format(C1TrueDBGrid2(Counter_2, MixFeed_Max) - C1TrueDBGrid2(Counter_2, MixFeed_DM), FeedNavFields_FormatString)
                            With .Cells((2 * Counter_1) + Counter_4 + 2, 3).Style
                                .FontBold = False
                                .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            End With

                            .Cells(Counter_4 + 2 + Counter_1 + Counter_1A, 3).Text = Format(C1TrueDBGrid2(Counter_2, MixFeed_DM) - C1TrueDBGrid2(Counter_2, MixFeed_Min), FeedNavFields_FormatString)
                            With .Cells(Counter_4 + 2 + Counter_1 + Counter_1A, 3).Style
                                .FontBold = False
                                .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            End With

                            Counter_1 = Counter_1 + 1
                            Counter_1A = Counter_1A + 1
                        End While
                        ' After the loop Counter_1 + Counter_1A - 1 equals 2*ColNbr, so the border
                        ' falls under the SUM row at Counter_4 + 2 + 2*ColNbr.
                        .Rows(Counter_4 + 2 + Counter_1 + Counter_1A - 1).Style.Borders.Bottom = C1.C1Preview.LineDef.Default
                        ' Property p is labelled on row Counter_4 + 2*ColNbr + 2p + 3, the first
                        ' of its two model rows. Constraints(2*ColNbr + 2p + 1) is that row's
                        ' activity.
                        Counter_1 = 2 * ColNbr
                        Counter_1A = 1
                        Counter_2 = 0
                        Counter_3 = 0
                        While Counter_3 <= RowNbr - 1
                            Counter_2 = Tmp3(Counter_3)
                            .Cells(Counter_1 + Counter_3 + Counter_1A + Counter_4 + 2, 0).Text = C1TrueDBGrid1(Counter_2, MixProperty_Acronym)
                            With .Cells(Counter_1 + Counter_3 + Counter_1A + Counter_4 + 2, 0).Style
                                .FontBold = True
                                .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            End With
                            ' Max minus the activity goes on the row below the label, and the
                            ' activity minus Min goes on the labelled row itself.
                            .Cells(Counter_1 + Counter_3 + Counter_1A + Counter_4 + 3, 3).Text = Format(C1TrueDBGrid1(Counter_2, MixProperty_MaxValue) - Constraints(Counter_1 + Counter_3 + Counter_1A), FeedNavFields_FormatString)
                            With .Cells(Counter_1 + Counter_3 + Counter_1A + Counter_4 + 3, 3).Style
                                .FontBold = False
                                .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            End With

                            .Cells(Counter_1 + Counter_3 + Counter_1A + Counter_4 + 2, 3).Text = Format(Constraints(Counter_1 + Counter_3 + Counter_1A) - C1TrueDBGrid1(Counter_2, MixProperty_MinValue), FeedNavFields_FormatString)
                            With .Cells(Counter_1 + Counter_3 + Counter_1A + Counter_4 + 2, 3).Style
                                .FontBold = False
                                .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            End With

                            Counter_3 = Counter_3 + 1
                            Counter_1A = Counter_1A + 1
                        End While

                        Counter_1 = 0
                        ' Cell Value lists the activity of every model row in order. Constraints(r
                        ' - 1) lands on table row Counter_4 + 1 + r, in line with the labels
                        ' above.
                        While Counter_1 < NR
                            ' setting constraint values
                            .Cells(Counter_1 + Counter_4 + 2, 2).Text = Format(Constraints(Counter_1), FeedNavFields_FormatString)
                            With .Cells(Counter_1 + Counter_4 + 2, 2).Style
                                .FontBold = False
                                .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            End With
                            Counter_1 = Counter_1 + 1
                        End While
                        ' Shading starts at the heading row and steps by 2 down through the
                        ' constraint rows.
                        For i = Counter_4 + 1 To Counter_1 + Counter_4 + 2 Step 2
                            .Rows(i).Style.BackColor = Color.WhiteSmoke
                        Next
                    End With

                    With C1PrintDocument2
                        ' The table is rendered only after all its cells are filled, and the
                        ' footer is set afterwards.
                        .RenderBlock(PrintDocRenderTable1A)

                        '..... PAGE FOOTER ......
                        For i = 0 To .Pages.Count - 1
                            MainPageFooter(objPrintDocRenderTable2A)
                        Next
                        .PageLayout.PageFooter = objPrintDocRenderTable2A
                        .PageLayout.PageFooter.Style.TextColor = Color.Black
                        .PageLayout.PageFooter.Style.FontBold = True
                        .PageLayout.PageFooter.Style.FontName = "Consolas"
                        .PageLayout.PageFooter.Style.FontSize = 8

                        .EndDoc()
                        .Generate()
                    End With

                    '*********************************************************************************************************************
                    ' BODY 3: SENSITIVITY
                    '*********************************************************************************************************************
                    Dim objPrintDocRenderTable1B As New C1.C1Preview.RenderTable()
                    Dim objPrintDocRenderTable2B As New C1.C1Preview.RenderTable()
                    Dim PrintDocRenderTable1B As C1.C1Preview.RenderTable
                    MainPageHeader(objPrintDocRenderTable1B)
                    With C1PrintDocument3
                        If CheckBox2.Checked = True Then .Clear()
                        Dim intPrintHeight As Single = .ConvertUnit(.PageLayout.PageSettings.Height, C1.C1Preview.UnitTypeEnum.Inch)
                        ' The sensitivity report uses the same centred portrait area as the
                        ' solution report.
                        .PageLayout.PageSettings.TopMargin = CType(((intPrintHeight - 10) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        .PageLayout.PageSettings.BottomMargin = CType(((intPrintHeight - 10) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        Dim intPrintWidth As Single = .ConvertUnit(.PageLayout.PageSettings.Width, C1.C1Preview.UnitTypeEnum.Inch)
                        .PageLayout.PageSettings.LeftMargin = CType(((intPrintWidth - 6.5) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        .PageLayout.PageSettings.RightMargin = CType(((intPrintWidth - 6.5) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in", C1.C1Preview.Unit)
                        .PageLayout.PageHeader = objPrintDocRenderTable1B
                        .PageLayout.PageHeader.Style.FontBold = True
                    End With

                    C1PrintDocument3.StartDoc()
                    With C1PrintDocument3
                        PrintDocRenderTable1B = New C1.C1Preview.RenderTable(C1PrintDocument3)
                        PrintDocRenderTable1B.BreakBefore = C1.C1Preview.BreakEnum.Page
                        With PrintDocRenderTable1B
                            '------------------------------------------
                            .Cols(0).Style.FontName = "Consolas"
                            .Cols(0).Style.FontSize = 8
                            .Cols(0).Style.FontBold = True
                            .Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(1).Style.FontName = "Consolas"
                            .Cols(1).Style.FontSize = 8
                            .Cols(1).Style.FontBold = True
                            .Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(2).Style.FontName = "Consolas"
                            .Cols(2).Style.FontSize = 8
                            .Cols(2).Style.FontBold = True
                            .Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(3).Style.FontName = "Consolas"
                            .Cols(3).Style.FontSize = 8
                            .Cols(3).Style.FontBold = True
                            .Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(4).Style.FontName = "Consolas"
                            .Cols(4).Style.FontSize = 8
                            .Cols(4).Style.FontBold = True
                            .Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(5).Style.FontName = "Consolas"
                            .Cols(5).Style.FontSize = 8
                            .Cols(5).Style.FontBold = True
                            .Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left

                            .Cells(0, 0).Text = "Report   : Sensitivity"
                            .Cells(0, 0).SpanCols = 3
                            .Cells(1, 0).Text = "Date/Time: " & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                            .Cells(1, 0).SpanCols = 3
                            .Cells(0, 3).Text = "Engine: LPSolve 5.5.2.5"
                            .Cells(0, 3).SpanCols = 2
                            .Cells(1, 3).Text = "Method: Simplex"
                            .Cells(1, 3).SpanCols = 2

                            .Cells(0, 5).Text = "Iterations: " & clsLPSolve55.get_total_iter(lp)
                            .Cells(0, 5).SpanCols = 2
                            .Cells(1, 5).Text = "Solution  : " & Format(clsLPSolve55.get_objective(lp), FeedNavFields_FormatString)
                            .Cells(1, 5).SpanCols = 2
                        End With
                        C1PrintDocument3.RenderBlock(PrintDocRenderTable1B)
                        ' The explanatory notes form one cell of a one-column table, rendered
                        ' between the header block and the sensitivity table.
                        Dim newTable_2B As New C1.C1Preview.RenderTable()
                        .Body.Children.Add(newTable_2B)
                        Dim MyTable As C1.C1Preview.RenderTable = newTable_2B
                        With MyTable
                            .Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
                            .Cols(0).Style.FontName = "Consolas"
                            .Cols(0).Style.FontSize = 8
                            .Cols(0).Style.FontBold = False
                            .Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Justify
                        End With

                        MyTable.Cells(1, 0).Text = Environment.NewLine & "(1) Reduced cost (opportunity cost): It is an estimate of how much the objective function will change if that variable is forced to be non-zero." & Environment.NewLine & Environment.NewLine &
                                                   "(2) Objective coefficient: It is the current cost (price) of the feed." & Environment.NewLine & Environment.NewLine &
                                                   "(3) Allowable decrease/increase: The solution will not change if the cost of the feed is between the allowable cost range." & Environment.NewLine & Environment.NewLine &
                                                   "(4) Shadow price: It is an estimate of how much the objective function will change if the right-hand side (RHS) of that variable is changed within the allowable range." & Environment.NewLine

                        C1PrintDocument3.RenderBlock(MyTable)

                        Dim newTable_2C As New C1.C1Preview.RenderTable()
                        .Body.Children.Add(newTable_2C)
                        Dim MyTable2 As C1.C1Preview.RenderTable = newTable_2C
                        With MyTable2
                            .Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
                            .Cols(0).Style.FontName = "Consolas"
                            .Cols(0).Style.FontSize = 8
                            .Cols(0).Style.FontBold = True
                            .Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            .Cols(1).Style.FontName = "Consolas"
                            .Cols(1).Style.FontSize = 8
                            .Cols(1).Style.FontBold = False
                            .Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            .Cols(2).Style.FontName = "Consolas"
                            .Cols(2).Style.FontSize = 8
                            .Cols(2).Style.FontBold = False
                            .Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            .Cols(3).Style.FontName = "Consolas"
                            .Cols(3).Style.FontSize = 8
                            .Cols(3).Style.FontBold = False
                            .Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            .Cols(4).Style.FontName = "Consolas"
                            .Cols(4).Style.FontSize = 8
                            .Cols(4).Style.FontBold = False
                            .Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                            .Cols(5).Style.FontName = "Consolas"
                            .Cols(5).Style.FontSize = 8
                            .Cols(5).Style.FontBold = False
                            .Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

                            ' In the variable section, rows 3 and 4 carry the two-line column
                            ' headings and feed k sits on row 5 + k.
                            With .Cells(2, 0)
                                .SpanCols = 2
                                .Text = Environment.NewLine & "Variable Cells" & Environment.NewLine
                                .Style.FontSize = 10
                                .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            End With
                            With .Cells(3, 0)
                                .Text = "Feed"
                                .Style.FontBold = True
                            End With
                            With .Cells(4, 0)
                                .Text = "Name"
                                .Style.FontBold = True
                            End With

                            With .Cells(3, 1)
                                .Text = "Final"
                                .Style.FontBold = True
                            End With
                            With .Cells(4, 1)
                                .Text = "Value"
                                .Style.FontBold = True
                            End With

                            With .Cells(3, 2)
                                .Text = "Reduced"
                                .Style.FontBold = True
                            End With
                            With .Cells(4, 2)
                                .Text = "Cost"
                                .Style.FontBold = True
                            End With

                            With .Cells(3, 3)
                                .Text = "Objective"
                                .Style.FontBold = True
                            End With
                            With .Cells(4, 3)
                                .Text = "Coeffic."
                                .Style.FontBold = True
                            End With

                            With .Cells(3, 4)
                                .Text = "Allowable"
                                .Style.FontBold = True
                            End With
                            With .Cells(4, 4)
                                .Text = "Decrease"
                                .Style.FontBold = True
                            End With

                            With .Cells(3, 5)
                                .Text = "Allowable"
                                .Style.FontBold = True
                            End With
                            With .Cells(4, 5)
                                .Text = "Increase"
                                .Style.FontBold = True
                            End With

                            With .Rows(3).Style           'Line 1
                                .FontSize = 15
                                .FontBold = True
                            End With
                            With .Rows(4).Style           'Line 2
                                .FontSize = 20
                                .FontBold = True
                                .Borders.Bottom = C1.C1Preview.LineDef.Default
                            End With

                            Counter_1 = 0
                            Counter_1A = 1
                            Counter_2 = 0
                            While Counter_1 <= ColNbr - 1
                                Counter_2 = Tmp(Counter_1)

                                ' Feed names, final percentages and prices come from the grid
                                ' through Tmp. The final value is the optimal share already
                                ' written back to the DM column.
                                .Cells(Counter_1 + 5, 0).Text = C1TrueDBGrid2(Counter_2, MixFeed_Name)
                                .Cells(Counter_1 + 5, 1).Text = Format(C1TrueDBGrid2(Counter_2, MixFeed_DM), FeedNavFields_FormatString)
                                ' The reduced cost of column k + 1 comes from Dual_Solution after
                                ' its NR row entries. From and Till here still hold the objective
                                ' ranging from get_sensitivity_obj.
                                .Cells(Counter_1 + 5, 2).Text = Format(Dual_Solution(NR + Counter_1 + 1), FeedNavFields_FormatString)
                                .Cells(Counter_1 + 5, 3).Text = Format(C1TrueDBGrid2(Counter_2, MixFeed_Price), FeedNavFields_FormatString)
                                ' Range limits of 10000 or more, such as the very large values
                                ' lp_solve reports for an unlimited side, switch to E1 notation.
                                .Cells(Counter_1 + 5, 4).Text = Format(From(Counter_1), IIf(Abs(From(Counter_1)) < 10000, FeedNavFields_FormatString, "E1"))
                                .Cells(Counter_1 + 5, 5).Text = Format(Till(Counter_1), IIf(Abs(Till(Counter_1)) < 10000, FeedNavFields_FormatString, "E1"))

                                Counter_1A = Counter_1A + 1
                                Counter_1 = Counter_1 + 1
                            End While
                            ' TmpInt is the row right after the feed list, where the Constraints
                            ' section title goes; with three feeds that is row 8.
                            Dim TmpInt As Integer = 5 + ColNbr
                            With .Rows(3).Style
                                .BackColor = Color.WhiteSmoke
                            End With
                            With .Rows(4).Style
                                .BackColor = Color.WhiteSmoke
                            End With
                            ' Feed rows 6, 8 and onward up to ColNbr + 4 are shaded; rows 3 and 4
                            ' were shaded just above.
                            For i = 6 To Counter_1 + 5 - 1 Step 2
                                .Rows(i).Style.BackColor = Color.WhiteSmoke
                            Next

                            With .Cells(TmpInt, 0)
                                .SpanCols = 2
                                .Text = Environment.NewLine & "Constraints" & Environment.NewLine
                                .Style.FontSize = 10
                                .Style.FontBold = True
                                .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                            End With
                            With .Cells(TmpInt + 1, 0)
                                .Text = "Constraint"
                                .Style.FontBold = True
                            End With
                            With .Cells(TmpInt + 2, 0)
                                .Text = "Name"
                                .Style.FontBold = True
                            End With

                            With .Cells(TmpInt + 1, 1)
                                .Text = "Final"
                                .Style.FontBold = True
                            End With
                            With .Cells(TmpInt + 2, 1)
                                .Text = "Value"
                                .Style.FontBold = True
                            End With

                            With .Cells(TmpInt + 1, 2)
                                .Text = "Shadow"
                                .Style.FontBold = True
                            End With
                            With .Cells(TmpInt + 2, 2)
                                .Text = "Price"
                                .Style.FontBold = True
                            End With

                            With .Cells(TmpInt + 1, 3)
                                .Text = "Constr."
                                .Style.FontBold = True
                            End With
                            With .Cells(TmpInt + 2, 3)
                                .Text = "RHS"
                                .Style.FontBold = True
                            End With

                            With .Cells(TmpInt + 1, 4)
                                .Text = "Allowable"
                                .Style.FontBold = True
                            End With
                            With .Cells(TmpInt + 2, 4)
                                .Text = "Decrease"
                                .Style.FontBold = True
                            End With

                            With .Cells(TmpInt + 1, 5)
                                .Text = "Allowable"
                                .Style.FontBold = True
                            End With
                            With .Cells(TmpInt + 2, 5)
                                .Text = "Increase"
                                .Style.FontBold = True
                            End With

                            With .Rows(TmpInt + 1).Style           'Line 1
                                .FontSize = 9
                                .FontBold = True
                                .BackColor = Color.WhiteSmoke
                            End With
                            With .Rows(TmpInt + 2).Style           'Line 2
                                .FontSize = 9
                                .FontBold = True
                                .BackColor = Color.WhiteSmoke
                                .Borders.Bottom = C1.C1Preview.LineDef.Default
                            End With
                            ' From here model row r appears on table row 7 + ColNbr + r, so row 8
                            ' + ColNbr is model row 1, the first feed's upper bound. Each feed
                            ' name labels its upper bound row, 2k + 8 + ColNbr.
                            TmpInt = 8 + ColNbr

                            Counter_1 = 0
                            Counter_1A = 1
                            Counter_2 = 0
                            While Counter_1 <= ColNbr - 1
                                Counter_2 = Tmp(Counter_1)
                                .Cells(2 * Counter_1 + TmpInt, 0).Text = C1TrueDBGrid2(Counter_2, MixFeed_Name)
                                .Cells(2 * Counter_1 + TmpInt, 0).Style.FontBold = True
                                Counter_1A = Counter_1A + 1
                                Counter_1 = Counter_1 + 1
                            End While
                            ' After the loop 2*Counter_1 + TmpInt is the SUM row, 3*ColNbr + 8,
                            ' which gets the bottom border.
                            With .Rows(2 * Counter_1 + TmpInt).Style
                                .Borders.Bottom = C1.C1Preview.LineDef.Default
                            End With

                            ' Property p is labelled on row 3*ColNbr + 9 + 2p, the first of its
                            ' two model rows; with three feeds the first label is on row 18.
                            TmpInt = 9 + ColNbr
                            Counter_1 = 2 * ColNbr
                            Counter_1A = 0
                            Counter_2 = 0
                            Counter_3 = 0
                            While Counter_3 <= RowNbr - 1
                                Counter_2 = Tmp3(Counter_3)
                                .Cells(Counter_1 + Counter_3 + Counter_1A + TmpInt, 0).Text = C1TrueDBGrid1(Counter_2, MixProperty_Acronym)
                                Counter_3 = Counter_3 + 1
                                Counter_1A = Counter_1A + 1
                            End While

                            ' From and Till were resized for the objective ranging, so Duals, From
                            ' and Till are resized to NC + NR + 1 and refilled with the
                            ' right-hand-side ranging before the row values are written.
                            ReDim Duals(NC + NR)
                            ReDim From(NC + NR)
                            ReDim Till(NC + NR)

                            clsLPSolve55.get_sensitivity_rhs(lp, Duals, From, Till)

                            ' Duals(r - 1), From(r - 1) and Till(r - 1) are read as the shadow
                            ' price and the right-hand-side range of model row r, and get_rh gives
                            ' that row's right-hand side.
                            Counter_1 = 0
                            TmpInt = 8 + ColNbr
                            While Counter_1 < NR
                                .Cells(Counter_1 + TmpInt, 1).Text = Format(Constraints(Counter_1), FeedNavFields_FormatString) 'Final value
                                .Cells(Counter_1 + TmpInt, 2).Text = Format(Duals(Counter_1), FeedNavFields_FormatString) 'shadow price
                                .Cells(Counter_1 + TmpInt, 3).Text = Format(clsLPSolve55.get_rh(lp, Counter_1 + 1), IIf(Abs(clsLPSolve55.get_rh(lp, Counter_1 + 1)) < 10000, FeedNavFields_FormatString, "E1")) 'constraint RHS
                                .Cells(Counter_1 + TmpInt, 4).Text = Format(From(Counter_1), IIf(Abs(From(Counter_1)) < 10000, FeedNavFields_FormatString, "E1"))
                                .Cells(Counter_1 + TmpInt, 5).Text = Format(Till(Counter_1), IIf(Abs(Till(Counter_1)) < 10000, FeedNavFields_FormatString, "E1"))

                                With .Rows(Counter_1 + TmpInt).Style
                                    .FontBold = False
                                    .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                                End With
                                Counter_1 = Counter_1 + 1
                            End While
                            ' Shading runs from the first constraint row in steps of 2 up to NR +
                            ' 8 + ColNbr.
                            For i = 8 + ColNbr To Counter_1 + 8 + ColNbr Step 2
                                .Rows(i).Style.BackColor = Color.WhiteSmoke
                            Next
                        End With
                        C1PrintDocument3.RenderBlock(MyTable2)

                        '..... PAGE FOOTER ......
                        For i = 0 To .Pages.Count - 1
                            MainPageFooter(objPrintDocRenderTable2B)
                        Next
                        ' The footer is assigned after MainPageFooter has run once for each page
                        ' counted so far, as in the other two reports.
                        .PageLayout.PageFooter = objPrintDocRenderTable2B
                        .PageLayout.PageFooter.Style.TextColor = Color.Black
                        .PageLayout.PageFooter.Style.FontBold = True
                        .PageLayout.PageFooter.Style.FontName = "Consolas"
                        .PageLayout.PageFooter.Style.FontSize = 8

                        .EndDoc()
                        .Generate()

                    End With

                    ' On the optimal path the model is also written to the LP and MPS debug files
                    ' before delete_lp frees it, and lp is not used afterwards.
                    clsLPSolve55.write_lp(lp, DbgFileMatrixTxt)
                    clsLPSolve55.write_mps(lp, DbgFileMatrixMPS)
                    clsLPSolve55.set_outputfile(lp, Nothing)
                    clsLPSolve55.delete_lp(lp)

                End If
            End If

            ' The feed grid's binding is resumed after the solution and the zeroed DM values have
            ' been written to it.
            C1TrueDBGrid2.ResumeBinding()

            ' Opens the solver output and the model in LP and MPS form in the preview form. The last
            ' two are missing unless a branch above wrote them, and then the preview stays empty.
            If CheckBox3.Checked = True Then
                For Each tempFile As String In {DbgFile, DbgFileMatrixTxt, DbgFileMatrixMPS}
                    ' Each file gets its own preview form, shown without waiting, in addition to
                    ' the dump preview opened above when its copy succeeded.
                    Dim Preview As New frmPreview
                    Preview.strFileName = tempFile
                    Preview.Show()
                Next
            End If

        Catch ex As Exception
            ' Every exception raised in the Try ends here, including the no-feed check and a
            ' property name that matches no FeedIngredient property, and its message is shown to
            ' the user.
            MessageBox.Show("The following error occured:" & Environment.NewLine & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#End Region
End Class
#End Region
