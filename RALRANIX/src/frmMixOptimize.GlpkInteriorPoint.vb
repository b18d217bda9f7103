#Region "Imports"
Imports C1.C1Report
Imports C1.C1Preview
Imports System.IO
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Optimization
#End Region

Partial Public Class frmMixOptimize
    Inherits System.Windows.Forms.Form

#Region "GLPK"
    ''' <summary>
    ''' Builds and solves the blend LP over the checked ingredients (columns) and checked nutrients.
    ''' The row layout, with n feeds and p nutrients, is: 1..n upper share, n+1..2n lower share,
    ''' 2n+1 total dry matter = 1, 2n+2..2n+1+p nutrient maximum, 2n+2+p..2n+1+2p nutrient minimum.
    ''' With n=5 and p=3 that gives rows 1-5, 6-10, 11, 12-14 and 15-17. The four reports are built
    ''' only when the solver status is GLPK_T_OPT.
    ''' </summary>
    Private Sub GLPKCall_Intpt()
        Dim FdCount As Integer
        Dim PrpCount As Integer
        Dim i As Integer
        Dim j As Integer
        Dim FeedRow As Integer
        Dim PropRow As Integer

        Dim AnotherString As String

        ' Sized to the full grid, but only the first FdCount slots are filled. Slot i maps solver
        ' column i+1 back to its grid row, so later loops must stop at FdCount - 1.
        Dim MainFeedCheck(dgvOptimizeMixIngredients.Rows.Count - 1) As Integer
        FdCount = 0

        For i = 0 To dgvOptimizeMixIngredients.Rows.Count - 1
            If dgvOptimizeMixIngredients.Rows(i).Cells("Checked").Value = True Then
                MainFeedCheck(FdCount) = i
                FdCount = FdCount + 1
            End If
        Next

        ' Same mapping for the nutrient grid. Slot i maps to the nutrient whose rows are numbered
        ' from 2n+2+i.
        Dim PropCheck(dgvOptimizeMixProperty.Rows.Count - 1) As Integer
        PrpCount = 0
        For i = 0 To dgvOptimizeMixProperty.Rows.Count - 1
            If dgvOptimizeMixProperty.Rows(i).Cells("Checked").Value = True Then
                PropCheck(PrpCount) = i
                PrpCount = PrpCount + 1
            End If
        Next

        'Below 3 variables are used for Loadmatrix Parameter.
        Dim NewFeedCount As Integer
        NewFeedCount = FdCount
        Dim NewPropertyCount As Integer
        NewPropertyCount = PrpCount
        ' These are 1-based triplet arrays (row index, column index, value); slot 0 is never
        ' filled. They are sized for a dense matrix of all rows times all columns. With 5 feeds
        ' and 3 nutrients there are 2*5+1+2*3 = 17 rows and 17*5 = 85 entries, so each array runs
        ' 0..85.
        Dim ia((2 * NewFeedCount + 1 + 2 * NewPropertyCount) * NewFeedCount) As Integer
        Dim ja((2 * NewFeedCount + 1 + 2 * NewPropertyCount) * NewFeedCount) As Integer
        Dim ar((2 * NewFeedCount + 1 + 2 * NewPropertyCount) * NewFeedCount) As Double
        Dim AA(NewFeedCount - 1, NewFeedCount - 1) As Double ' there will be a array[][] equivalent that i will use like AA[][], this is only Double variable with size like double [][] AA

        'Build Constraint LHS matrix
        Dim BValue(200, 200) As Double


        Dim lp As Integer


        lp = clsGLPK.glpk_create_prob()    'i create an object of this GLPK class as it is not in this library, So glpk_create_prob() not work directory


        'It will return an object pointer (address) turned as integer and assigned to LP. Method glpk_set_prob_name(integer,String)
        clsGLPK.glpk_set_prob_name(lp, "Test")

        'Method glpk_set_obj_dir(integer,integer)
        clsGLPK.glpk_set_obj_dir(lp, clsGLPK.GLPK_MIN)


        'Constraints or NUmber of rows
        'Method glpk_add_rows(integer,integer)
        clsGLPK.glpk_add_rows(lp, 2 * NewFeedCount + 1 + 2 * NewPropertyCount)

        'Variables or Number of Columns
        'Method glpk_add_cols(integer,integer)
        clsGLPK.glpk_add_cols(lp, NewFeedCount)

        'For Each Constraints and Variables as they are in rows and Cols for matrix LHS 	or row wise Variables and colm wise constraints
        'here filling of rows are not wise so we fill colm wise making the constraint into dual value columns (vertical)

        'Set Constraint RHS values and type whether equal, less or greater
        For i = 0 To NewFeedCount - 1
            ' The AsOptMax and AsOptMin cells hold percentages. Dividing by 100 turns them into
            ' fractions on the same scale as the dry-matter total of 1, so 40 becomes 0.4.
            FeedRow = MainFeedCheck(i)

            'Method glpk_set_row_bnds(integer,integer,integer,double,double)
            clsGLPK.glpk_set_row_bnds(lp, i + 1, clsGLPK.GLPK_UP, 0, dgvOptimizeMixIngredients.Rows(FeedRow).Cells("AsOptMax").Value / 100)
            'RowBounds(LP,i,<=,double)

            'Method glpk_set_row_bnds(integer,integer,integer,double,double)
            clsGLPK.glpk_set_row_bnds(lp, i + NewFeedCount + 1, clsGLPK.GLPK_LO, dgvOptimizeMixIngredients.Rows(FeedRow).Cells("AsOptMin").Value / 100, 0)
            'NewFeedCount is the number of Feed ingredients, if there are 5 ingredients, then NewFeedCount=5. So, in our case (i + NewFeedCount +1)=(i + 6). 
            'Look at the VBA code from where this code is adapted as next highlighted line: objRatio.RowBounds(i + NewMachine + 1, ">=", dgvOptMaterial.Rows(FeedRow).Cells("AsOptMin").Value / 100, 0)

            'RowBounds(LP,i,>=,double,double) chane low as 0 for real velue or Int value
            'Method glpk_set_col_bnds(integer,integer,integer,double,double)
            clsGLPK.glpk_set_col_bnds(lp, i + 1, clsGLPK.GLPK_LO, 0, 0)
            'ColBounds(LP,i,<=,double,double)

            'Method glpk_set_obj_coef(integer,integer,float)
            clsGLPK.glpk_set_obj_coef(lp, i + 1, CType(dgvOptimizeMixIngredients.Rows(FeedRow).Cells("FeedPrice").Value, Double))
        Next

        For i = 0 To NewPropertyCount - 1
            PropRow = PropCheck(i)

            'Method glpk_set_row_bnds(integer,integer,integer,double,double)
            clsGLPK.glpk_set_row_bnds(lp, 2 * NewFeedCount + i + 2, clsGLPK.GLPK_UP, 0, dgvOptimizeMixProperty.Rows(PropRow).Cells("AsMaxValue").Value)
            'NewFeedCount=5 is the number of Feed ingredients.

            'Method glpk_set_row_bnds(integer,integer,integer,double,double)
            clsGLPK.glpk_set_row_bnds(lp, 2 * NewFeedCount + NewPropertyCount + i + 2, clsGLPK.GLPK_LO, dgvOptimizeMixProperty.Rows(PropRow).Cells("AsMinValue").Value, 0)
            'NewFeedCount=5 is the number of Feed ingredients. 

            'Method glpk_set_col_bnds(integer,integer,integer,double,double)
            clsGLPK.glpk_set_col_bnds(lp, i + 1, clsGLPK.GLPK_LO, 0, 0)
            'NewFeedCount=5 is the number of Feed ingredients.

            'Above 2 statement for lower and upper boundary of Non-ingredient constraints (having no columns)
        Next

        'Now Dry Matter Nutrient portion is the last part of Constraints. So, here the lowerBound is 1 and upperBound is also 1 and type is EQUAL '= 
        clsGLPK.glpk_set_row_bnds(lp, 2 * NewFeedCount + 1, clsGLPK.GLPK_FX, 1, 1)


        'Constraint Matrix from LHS
        Dim count As Integer
        Dim tnz As Integer
        Dim row As Integer
        ' Two n×n blocks are filled in one pass, with n = NewFeedCount. Entries 1..n² go to rows
        ' 1..n (the upper share limits) and entries n²+1..2n² go to rows n+1..2n (the lower share
        ' limits). With 5 feeds, count covers entries 1..25 and tnz covers entries 26..50.
        tnz = NewFeedCount * NewFeedCount + 1
        count = 1
        For i = 0 To NewFeedCount - 1
            For j = 0 To NewFeedCount - 1
                ' AA(i, i) is set before row i is read, and nothing else in AA is written. Each
                ' share row therefore gets 1 under its own feed's column and 0 under every other
                ' column, so it limits only that feed.
                AA(i, i) = 1
                ja(count) = j + 1
                ja(tnz) = j + 1
                ia(count) = i + 1
                ia(tnz) = NewFeedCount + i + 1
                ar(tnz) = AA(i, j)
                ar(count) = AA(i, j)
                count = count + 1
                tnz = tnz + 1
            Next
        Next

        ' After the double loop, tnz equals 2n²+1. These n entries form the single dry-matter row.
        ' Its row number is the last lower-limit row plus one (2n+1), and every column has
        ' coefficient 1. With the equality bounds of 1 and 1, the shares must add up to exactly 1.
        For row = 0 To NewFeedCount - 1
            ja(tnz + row) = row + 1
            ia(tnz + row) = ia(tnz - 1) + 1
            ar(tnz + row) = 1 'create the upper and lowebound all 1 in diagonal elemnt
        Next


        'The constraint LHS part is done here as each Vars are like dual vars (2 in one column).
        'So, we need to take 2 rows with the column for the (2 * k * NewFeedCount)

        'Set the constraint LHS for the Ingredients Diagonal part
        ReDim BValue(0 To NewPropertyCount - 1, 0 To NewFeedCount) 'Like int [][]   BValue=int[NewPropertyCount][NewFeedCount+1]
        For i = 0 To NewPropertyCount - 1
            For j = 1 To NewFeedCount
                Dim FI As FeedIngredient = CType(dgvOptimizeMixIngredients.Rows(MainFeedCheck(j - 1)).DataBoundItem, FeedIngredient)
                PropRow = PropCheck(i)
                AnotherString = dgvOptimizeMixProperty.Rows(PropRow).Cells("AnotherProperty").Value
                ' The AnotherProperty cell must hold the exact name of a public property of
                ' FeedIngredient. If it does not, GetProperty returns Nothing and the GetValue
                ' call throws.
                BValue(i, j) = FI.GetType().GetProperty(AnotherString).GetValue(FI, Nothing)

                'B = 2(count column) * 5(rowLoop)
                ja(j + row - 1 + tnz + 2 * i * NewFeedCount) = j
                ' The For loop over row above has ended, so row now holds NewFeedCount. That makes j
                ' + row - 1 + tnz start right after the dry-matter entries. ia(tnz + row - 1) is
                ' the dry-matter row number, 2n+1.
                ia(j + row - 1 + tnz + 2 * i * NewFeedCount) = ia(tnz + row - 1) + 1 + 2 * i 'tnz = 51(max) & row=10

                'next column multiply by rowloop 
                ar(j + row - 1 + tnz + i * NewFeedCount) = BValue(i, j)
                ia(j + row + tnz + NewFeedCount - 1 + 2 * i * NewFeedCount) = ia(tnz + row - 1) + 2 + 2 * i
                ja(j + row + tnz + NewFeedCount - 1 + 2 * i * NewFeedCount) = j
                ar(j + row + tnz - 1 + i * NewFeedCount + PrpCount * NewFeedCount) = BValue(i, j)
            Next
        Next

        'Sets the constraint LHS with the values from the matrix
        'How many rows and columns in the constraint matrix?

        clsGLPK.glpk_load_matrix(lp, (2 * NewFeedCount + 1 + 2 * NewPropertyCount) * NewFeedCount, ia(0), ja(0), ar(0))
        'load all the constraint matrix from ia[], ja[], ar[]


        'STEP ? : Now time to call the solver and find the solution
        '--------------------------------------------------------------------------------------------------
        'if you wanna first call another simplex algo to find a good start basis for ipm

        'Method glpk_interior(lp)
        clsGLPK.glpk_interior(lp)

        '--------------------------------------------------------------------------------------------------

        If txtOptMaxIter.Text < clsGLPK.glpk_get_int_parm(lp, clsGLPK.GLPK_K_ITCNT) Then
            ' Reached when the iteration count read through parameter GLPK_K_ITCNT is above the number
            ' typed in txtOptMaxIter. That text is compared as a number, so it must parse as one.
            ' All four reports are emptied so none from an earlier run stays on screen, and the
            ' method returns before the status is read.
            MsgBox("Maximum Iterations Exceeded")
            C1PrintDocument1.Clear()
            C1PrintDocument2.Clear()
            C1PrintDocument3.Clear()
            C1PrintDocument4.Clear()
            Exit Sub
        End If

        ' Any status other than GLPK_T_OPT falls through to the infeasible message, and no report is
        ' touched in that case.
        If clsGLPK.glpk_ipt_status(lp) = clsGLPK.GLPK_T_OPT Then
            ' DryMatterPercent is captured here, before NewloadOptimizeMixProperty runs. The
            ' solution report prints these values as Given DM % and reads the same cells again
            ' afterwards as Optimal DM%.
            Dim lbFirst(NewFeedCount) As Decimal
            'to store the DM value of the variable cells in the solution
            FeedRow = 0

            For i = 0 To NewFeedCount - 1
                FeedRow = MainFeedCheck(i)
                lbFirst(i) = dgvOptimizeMixIngredients.Rows(FeedRow).Cells("DryMatterPercent").Value
            Next

            ' Unchecked ingredients are not columns in the model, so their share is set to 0
            ' rather than left at an earlier value.
            For i = 0 To dgvOptimizeMixIngredients.Rows.Count - 1
                If dgvOptimizeMixIngredients.Rows(i).Cells("Checked").Value = False Then
                    dgvOptimizeMixIngredients.Rows(i).Cells("DryMatterPercent").Value = 0
                End If
            Next

            MsgBox("Optimal Solution Found")
            Call NewloadOptimizeMixProperty()
            Dim TotalCost As Decimal
            TotalCost = clsGLPK.glpk_ipt_obj_val(lp)

            ' The total cost is rounded to Precision digits for display only; the report headers
            ' print the unrounded objective value.
            txtOptCost.Text = Math.Round(TotalCost, Precision)
            txtOptIteration.Text = clsGLPK.glpk_get_int_parm(lp, clsGLPK.GLPK_K_ITCNT)

            ' When chkBxClear is off, the new report is appended to the previous ones. BreakBefore
            ' = Page on the header table makes each run start on a fresh page.
            If chkBxClear.Checked = True Then
                C1PrintDocument1.Clear()
            End If
            MainPageHeader()

            With C1PrintDocument1
                .PageLayout.PageSettings.TopMargin = "0.5in"
                .PageLayout.PageSettings.BottomMargin = "0.5in" 'MainPageFooter must be cheanged accordingly
                .PageLayout.PageHeader = tabHeader
                .PageLayout.PageHeader.Style.FontBold = True
                .PageLayout.PageFooter = tabFooter
                .PageLayout.PageFooter.Style.TextColor = Color.Black
                .PageLayout.PageFooter.Style.FontBold = True
                .PageLayout.PageFooter.Style.BackColor = Color.WhiteSmoke
            End With

            ' Runs once per page already in the document, so not at all when the document holds
            ' none.
            For i = 0 To C1PrintDocument1.Pages.Count - 1
                MainPageFooter()
            Next

            C1PrintDocument1.StartDoc()

            Dim tblHeaderReport As New RenderTable(C1PrintDocument1)
            With tblHeaderReport
                .BreakBefore = BreakEnum.Page
                .Cells(0, 0).Text = "Report: Constraints and Objective Matrix"
                .Cells(0, 0).SpanCols = 2
                .Cells(0, 2).Text = "Engine: GLPK"
                .Cells(0, 3).Text = "Iterations:" & Space(1) & clsGLPK.glpk_get_int_parm(lp, clsGLPK.GLPK_K_ITCNT)
                .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                .Cells(1, 0).SpanCols = 2
                .Cells(1, 2).Text = "Method: Simplex"
                .Cells(1, 3).Text = "Solution:" & Space(1) & clsGLPK.glpk_ipt_obj_val(lp)
                .Rows(0).Style.FontName = "Courier New"
                .Rows(1).Style.FontName = "Courier New"
                .Rows(0).Style.FontSize = 8
                .Rows(1).Style.FontSize = 8
                .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
                .Cells(2, 0).Text = System.Environment.NewLine & System.Environment.NewLine & System.Environment.NewLine
                .Style.FontBold = True
            End With

            C1PrintDocument1.RenderBlock(tblHeaderReport) 'Used to print Report Header only

            ' Table rows match GLPK row numbers one to one. Column 0 holds the name, columns 1..n
            ' the coefficients, column n+1 the relation sign and column n+2 the bound.
            Dim dtxRatio As New C1.C1Preview.RenderTable()
            C1PrintDocument1.Body.Children.Add(dtxRatio)
            Dim count1 As Integer = 1
            Dim index As Integer
            Dim FeedRow2 As Integer

            For index = 0 To NewFeedCount - 1
                FeedRow2 = MainFeedCheck(index)
                dtxRatio.Cells(index + 1, 0).Text = dgvOptimizeMixIngredients.Rows(FeedRow2).Cells("FeedName").Value
                ' Each feed is named twice: once on its upper-limit row i+1 and once on its
                ' lower-limit row n+i+1.
                dtxRatio.Cells(index + NewFeedCount + 1, 0).Text = dgvOptimizeMixIngredients.Rows(FeedRow2).Cells("FeedName").Value
                dtxRatio.Rows(index + count1).Style.BackColor = Color.WhiteSmoke
                count1 = count1 + 1
            Next

            ' The nutrient names start after the dry-matter row 2n+1. The maximum rows begin at
            ' 2n+2 and the minimum rows p rows further down, matching the bounds set earlier.
            index = 2 * NewFeedCount + 1
            count1 = 1
            FeedRow2 = 0

            Dim index1 As Integer
            While index1 <= NewPropertyCount - 1
                FeedRow2 = PropCheck(index1)
                dtxRatio.Cells(index + index1 + 1, 0).Text = dgvOptimizeMixProperty.Rows(FeedRow2).Cells("PropertyName").Value
                dtxRatio.Cells(index + index1 + 1 + NewPropertyCount, 0).Text = dgvOptimizeMixProperty.Rows(FeedRow2).Cells("PropertyName").Value
                dtxRatio.Rows(index + index1 + count1 + 1).Style.BackColor = Color.WhiteSmoke
                index1 = index1 + 1
                count1 = count1 + 1
            End While
            index = 0
            count1 = 1
            Dim col1 As Integer = 1
            Dim rowsNumber As Integer = clsGLPK.glpk_get_num_rows(lp)

            ' ar is read in order from entry 1, n values per row, so table cell (r, c) receives
            ' entry (r-1)*n + c. This depends on the triplets having been written row by row.
            For index = 1 To rowsNumber  'or we can put as well 2 * NewFeedCount + 1 + 2 * NewPropertyCount
                col1 = 1
                Do Until col1 > clsGLPK.glpk_get_num_cols(lp)
                    dtxRatio.Cells(index, col1).Text = ar(count1)
                    col1 = col1 + 1
                    count1 = count1 + 1
                Loop
            Next

            index = 0
            Dim rowsNumber2 As Integer = clsGLPK.glpk_get_num_rows(lp)
            For index = 1 To rowsNumber2  'or we can put as well 2 * NewFeedCount + 1 + 2 * NewPropertyCount
                ' The relation sign is read back from the solver's row type rather than from the
                ' grids. GLPK_UP prints as <=, GLPK_LO as >=, and GLPK_FX, the dry-matter equality, as =.
                If clsGLPK.glpk_get_row_type(lp, index) = clsGLPK.GLPK_UP Then
                    dtxRatio.Cells(index, NewFeedCount + 1).Text = "<=" 'for <=
                End If
                If clsGLPK.glpk_get_row_type(lp, index) = clsGLPK.GLPK_LO Then
                    dtxRatio.Cells(index, NewFeedCount + 1).Text = ">=" 'for >=
                End If
                If clsGLPK.glpk_get_row_type(lp, index) = clsGLPK.GLPK_FX Then
                    dtxRatio.Cells(index, NewFeedCount + 1).Text = "=" 'for =
                    dtxRatio.Rows(index).Style.BackColor = Color.WhiteSmoke
                End If
            Next

            index = 0
            Dim numVar As Integer = NewFeedCount
            For index = 1 To numVar
                dtxRatio.Cells(index, NewFeedCount + 2).Text = clsGLPK.glpk_get_row_ub(lp, index)
                dtxRatio.Cells(index + NewFeedCount, NewFeedCount + 2).Text = clsGLPK.glpk_get_row_lb(lp, index + NewFeedCount)
            Next
            ' The dry-matter row is fixed at 1 in both bounds, so one value stands for both.
            dtxRatio.Cells(2 * NewFeedCount + 1, NewFeedCount + 2).Text = 1 'for the upper and lowebound (=1) in Dry Matter

            index = 0
            index1 = 2 * NewFeedCount + 1
            Dim endIndex = NewPropertyCount
            ' index + index1 is 2n+1+index. This reads the nutrient upper bounds from rows 2n+2
            ' onward and the lower bounds p rows further down.
            For index = 1 To endIndex
                dtxRatio.Cells(index + index1, NewFeedCount + 2).Text = clsGLPK.glpk_get_row_ub(lp, index + index1)
                dtxRatio.Cells(index + index1 + NewPropertyCount, NewFeedCount + 2).Text = clsGLPK.glpk_get_row_lb(lp, index + index1 + NewPropertyCount)
            Next
            C1PrintDocument1.EndDoc() 'This is saving the report to Temp Solution
            C1PrintDocument1.Generate() 'This is saving the first instance of the report template by generating it

            'Printing the Solution Report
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
            End With

            For i = 0 To C1PrintDocument2.Pages.Count - 1
                MainPageFooter()
            Next

            C1PrintDocument2.StartDoc()

            Dim tblReport As New RenderTable(C1PrintDocument2)

            With tblReport
                .BreakBefore = BreakEnum.Page
                .Cells(0, 0).Text = "Report: Solution"
                .Cells(0, 2).Text = "Engine: GLPK"
                .Cells(0, 3).Text = "Iterations:" & Space(1) & clsGLPK.glpk_get_int_parm(lp, clsGLPK.GLPK_K_ITCNT)

                .Cells(1, 2).Text = "Method: Simplex"

                .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                .Cells(1, 0).SpanCols = 2
                .Cells(1, 3).Text = "Solution:" & Space(1) & clsGLPK.glpk_ipt_obj_val(lp)
                .Rows(0).Style.FontName = "Courier New"
                .Rows(1).Style.FontName = "Courier New"
                .Rows(0).Style.FontSize = 8
                .Rows(1).Style.FontSize = 8
                .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
                .Rows(1).Style.TextAlignHorz = AlignHorzEnum.Left

                .Cells(5, 0).Text = System.Environment.NewLine & "Variable Cells" & System.Environment.NewLine & System.Environment.NewLine
                .Cells(5, 0).Style.FontSize = 14
                .Cells(6, 0).Text = "Feed Name"
                .Cells(6, 1).Text = "Given DM %"
                .Cells(6, 2).Text = "Optimal DM%"

                .Rows(6).Style.BackColor = Color.WhiteSmoke
            End With

            i = 0
            Dim FeedRow3 As Integer = 0
            Dim index4 As Integer = 1

            Do While i <= NewFeedCount - 1
                FeedRow3 = MainFeedCheck(i)
                tblReport.Cells(i + 7, 0).Text = dgvOptimizeMixIngredients.Rows(FeedRow3).Cells("FeedName").Value
                tblReport.Cells(i + 7, 1).Text = lbFirst(i)
                tblReport.Cells(i + 7, 2).Text = dgvOptimizeMixIngredients.Rows(FeedRow3).Cells("DryMatterPercent").Value
                tblReport.Rows(i + 7).Style.FontBold = False 'interior headers
                tblReport.Rows(i + 7 + index4).Style.BackColor = Color.WhiteSmoke
                i = i + 1
                index4 = index4 + 1
            Loop

            'Solution Report Constraint Cells
            tblReport.Cells(7 + NewFeedCount, 0).Text = System.Environment.NewLine & "Constraint Cells" & System.Environment.NewLine & System.Environment.NewLine
            tblReport.Cells(7 + NewFeedCount, 0).Style.FontSize = 14
            tblReport.Rows(7 + NewFeedCount).Style.BackColor = Color.White
            tblReport.Cells(7 + NewFeedCount + 1, 0).Text = "Constraint Name"
            tblReport.Cells(7 + NewFeedCount + 1, 1).Text = "Cell Value"
            tblReport.Cells(7 + NewFeedCount + 1, 2).Text = "Slack"
            tblReport.Rows(7 + NewFeedCount + 1).Style.BackColor = Color.WhiteSmoke

            i = 0
            index4 = 1
            Dim FeedRow4 As Integer = 0

            Do While i <= NewFeedCount - 1
                FeedRow4 = MainFeedCheck(i)
                tblReport.Cells(2 * i + 7 + NewFeedCount + 2, 0).Text = dgvOptimizeMixIngredients.Rows(FeedRow4).Cells("FeedName").Value
                ' Each feed takes two consecutive table rows: the upper-limit slack (AsOptMax
                ' minus the share) and then the lower-limit slack (the share minus AsOptMin). Both
                ' are divided by 100 to match the fractional scale. With 5 feeds, feed 0 uses rows
                ' 14 and 15.
                tblReport.Cells(2 * i + 7 + NewFeedCount + 2, 2).Text = (dgvOptimizeMixIngredients.Rows(FeedRow4).Cells("AsOptMax").Value - dgvOptimizeMixIngredients.Rows(FeedRow4).Cells("DryMatterPercent").Value) / 100 'It will multiply as 1 is for DM
                ' index4 is i + 1 at this point, so this row is always the one right below the
                ' upper-slack row written above.
                tblReport.Cells(7 + NewFeedCount + 2 + i + index4, 2).Text = (dgvOptimizeMixIngredients.Rows(FeedRow4).Cells("DryMatterPercent").Value - dgvOptimizeMixIngredients.Rows(FeedRow4).Cells("AsOptMin").Value) / 100
                tblReport.Rows(2 * i + 7 + NewFeedCount + 2).Style.FontBold = False 'interior headers
                tblReport.Rows(2 * i + 7 + NewFeedCount + 2).Style.BackColor = Color.White
                tblReport.Rows(7 + NewFeedCount + 2 + i + index4).Style.BackColor = Color.WhiteSmoke
                tblReport.Cells(7 + NewFeedCount + 2 + i + index4, 2).Style.FontBold = False
                i = i + 1
                index4 = index4 + 1
            Loop

            i = 2 * NewFeedCount
            index4 = 1
            Dim index6 As Integer = 0
            Dim PropRow2 As Integer = 0

            While index6 <= NewPropertyCount - 1
                PropRow2 = PropCheck(index6)
                tblReport.Cells(i + index4 + 7 + NewFeedCount + 2, 0).Text = dgvOptimizeMixProperty.Rows(PropRow2).Cells("PropertyName").Value
                tblReport.Cells(i + NewPropertyCount + index4 + 7 + NewFeedCount + 2, 0).Text = dgvOptimizeMixProperty.Rows(PropRow2).Cells("PropertyName").Value
                tblReport.Cols(2).Style.FontBold = False
                tblReport.Cols(0).Style.FontBold = False
                index6 = index6 + 1
                index4 = index4 + 1
            End While

            i = 0
            While i < clsGLPK.glpk_get_num_rows(lp)
                ' The cell values are the row activities of the interior-point solution. Report
                ' rows pair each feed's max and min, while the solver rows group them, so report
                ' row i shows solver row i \ 2 + 1 for a feed and i + 1 from the sum row on.
                tblReport.Cells(i + 7 + NewFeedCount + 2, 1).Text = clsGLPK.glpk_ipt_row_prim(lp, If(i < 2 * NewFeedCount, i \ 2 + 1, i + 1))
                tblReport.Cells(i + 7 + NewFeedCount + 2, 1).Style.FontBold = False
                i = i + 1
            End While

            tblReport.Style.FontBold = True
            tblReport.Style.TextAlignHorz = AlignHorzEnum.Center

            C1PrintDocument2.RenderBlock(tblReport) 'Used to print the solution report header
            C1PrintDocument2.EndDoc()
            C1PrintDocument2.Generate()
            'End of Solution Report Generation

            'STEP 6 : Printing the Sensitivity report here
            'Here the variable min and max values i.e. the variable cell values
            'and the lagrangian values(shadow price) of constraints or constraint cell value
            'Beacsue Coming from simplex, all values are from base solution
            '--------------------------------------------------------------------------------------------------
            'First Printing the Sensitivity Report Header 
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
            End With

            For i = 0 To C1PrintDocument3.Pages.Count - 1
                MainPageFooter()
            Next

            C1PrintDocument3.StartDoc()

            Dim tblVariable As New RenderTable(C1PrintDocument3)

            With tblVariable
                .BreakBefore = BreakEnum.Page
                .Cells(0, 0).Text = "Report: Sensitivity"
                .Cells(0, 0).SpanCols = 3
                .Cells(0, 3).Text = "Engine: GLPK"
                .Cells(0, 3).SpanCols = 2
                .Cells(0, 5).Text = "Iterations:" & Space(1) & clsGLPK.glpk_get_int_parm(lp, clsGLPK.GLPK_K_ITCNT)
                .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                .Cells(1, 0).SpanCols = 3

                .Cells(1, 3).Text = "Method: Simplex"
                .Cells(1, 5).Text = "Solution:" & Space(1) & clsGLPK.glpk_ipt_obj_val(lp)

                .Rows(0).Style.FontName = "Courier New"
                .Rows(1).Style.FontName = "Courier New"
                .Rows(0).Style.FontSize = 8
                .Rows(1).Style.FontSize = 8
                .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
                .Rows(1).Style.TextAlignHorz = AlignHorzEnum.Left
                .Cells(2, 0).Text = System.Environment.NewLine & "Variable Cells" & System.Environment.NewLine & System.Environment.NewLine
                .Cells(2, 0).Style.FontSize = 14
                .Cells(2, 0).SpanCols = 2
                'End of printing the sensitivity report template header for the objective row
                
                'First Sensitivity Report Cells
                '--------------------------------------------------------------------------------------------------
                'variable cells sub-header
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
            End With

            'Here in GLPK all Constraint or Vars cells are done with horizontally for constraints or variables
            i = 0
            Dim FeedRow6 As Integer = 0
            Dim index8 As Integer = 1

            While i <= NewFeedCount - 1
                FeedRow6 = MainFeedCheck(i)
                tblVariable.Cells(i + 5, 0).Text = dgvOptimizeMixIngredients.Rows(FeedRow6).Cells("FeedName").Value
                tblVariable.Cells(i + 5, 1).Text = dgvOptimizeMixIngredients.Rows(FeedRow6).Cells("DryMatterPercent").Value
                ' The sensitivity table lists one row per checked feed in MainFeedCheck order,
                ' starting at row 5 below the two heading rows.
                tblVariable.Cells(i + 5, 2).Text = 0 ' reduce cost is 0 in LP (this is diffrent in IPT)
                tblVariable.Cells(i + 5, 3).Text = dgvOptimizeMixIngredients.Rows(FeedRow6).Cells("FeedPrice").Value
                tblVariable.Rows(i + 5).Style.FontBold = False
                tblVariable.Rows(i + 5 + index8).Style.BackColor = Color.WhiteSmoke
                index8 = index8 + 1
                i = i + 1
            End While

            'Second Sensitivity Report Cells
            '--------------------------------------------------------------------------------------------------
            'constraint cells sub-header
            tblVariable.Cells(5 + NewFeedCount, 0).Text = System.Environment.NewLine & "Constraints" & System.Environment.NewLine & System.Environment.NewLine
            tblVariable.Cells(5 + NewFeedCount, 0).Style.FontSize = 14
            tblVariable.Cells(5 + NewFeedCount, 0).SpanCols = 2
            tblVariable.Rows(5 + NewFeedCount).Style.BackColor = Color.White
            tblVariable.Cells(5 + NewFeedCount + 1, 0).Text = "Constraint"
            tblVariable.Cells(5 + NewFeedCount + 2, 0).Text = "Name"
            tblVariable.Cells(5 + NewFeedCount + 1, 1).Text = "Final"
            tblVariable.Cells(5 + NewFeedCount + 2, 1).Text = "Value"
            tblVariable.Cells(5 + NewFeedCount + 1, 2).Text = "Shadow"
            tblVariable.Cells(5 + NewFeedCount + 2, 2).Text = "Price"
            tblVariable.Cells(5 + NewFeedCount + 1, 3).Text = "Constraint"
            tblVariable.Cells(5 + NewFeedCount + 2, 3).Text = "RHS"
            tblVariable.Cells(5 + NewFeedCount + 1, 4).Text = "Allowable"
            tblVariable.Cells(5 + NewFeedCount + 2, 4).Text = "Increase"
            tblVariable.Cells(5 + NewFeedCount + 1, 5).Text = "Allowable"
            tblVariable.Cells(5 + NewFeedCount + 2, 5).Text = "Decrease"
            tblVariable.Rows(5 + NewFeedCount + 1).Style.BackColor = Color.WhiteSmoke
            tblVariable.Rows(5 + NewFeedCount + 2).Style.BackColor = Color.WhiteSmoke

            ' The constraint list starts at row 8 + n, right after the two sub-header rows. Each
            ' feed takes two rows: its name goes on the first row and the second row is shaded.
            i = 8 + NewFeedCount
            '------------------------------
            index6 = 0
            index8 = 1
            Dim FeedRow7 As Integer = 0


            Do While index6 <= NewFeedCount - 1
                FeedRow7 = MainFeedCheck(index6)
                tblVariable.Cells(2 * index6 + i, 0).Text = dgvOptimizeMixIngredients.Rows(FeedRow7).Cells("FeedName").Value
                tblVariable.Cells(2 * index6 + i, 0).Style.FontBold = False 'interior headers
                tblVariable.Rows(index6 + i + index8).Style.BackColor = Color.WhiteSmoke
                index8 = index8 + 1
                index6 = index6 + 1
            Loop

            i = 9 + NewFeedCount
            index6 = 2 * NewFeedCount
            index8 = 1
            '------------------------------------
            Dim index9 As Integer = 0
            Dim PropRow9 As Integer = 0

            While index9 <= NewPropertyCount - 1
                PropRow9 = PropCheck(index9)
                tblVariable.Cells(index6 + index9 + index8 + i, 0).Text = dgvOptimizeMixProperty.Rows(PropRow9).Cells("PropertyName").Value
                tblVariable.Cells(index6 + index9 + index8 + i, 0).Style.FontBold = False
                index9 = index9 + 1
                index8 = index8 + 1
            End While
            '------------------------------------

            i = 0
            index6 = 8 + NewFeedCount
            ' One row is unbolded for each GLPK row, starting at the first constraint row. This
            ' keeps the body rows plain while the headers stay bold.
            Do While i < clsGLPK.glpk_get_num_rows(lp)
                tblVariable.Rows(i + index6).Style.FontBold = False
                i = i + 1
            Loop

            tblVariable.CellStyle.TextAlignHorz = AlignHorzEnum.Center

            tblVariable.Style.FontBold = True
            C1PrintDocument3.RenderBlock(tblVariable) 'Used to print the Sensitivity Report Header
            C1PrintDocument3.EndDoc()
            C1PrintDocument3.Generate()

            'STEP 7 :Printing the Limits Report
            '--------------------------------------------------------------------------------------------------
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
            End With

            For i = 0 To C1PrintDocument4.Pages.Count - 1
                MainPageFooter()
            Next

            C1PrintDocument4.StartDoc()

            Dim tblReport2 As New RenderTable(C1PrintDocument4)

            With tblReport2
                .BreakBefore = BreakEnum.Page
                .Cells(0, 0).Text = "Report: Limits"
                .Cells(0, 2).Text = "Engine: GLPK"
                .Cells(0, 3).Text = "Iterations:" & Space(1) & clsGLPK.glpk_get_int_parm(lp, clsGLPK.GLPK_K_ITCNT)
                .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                .Cells(1, 0).SpanCols = 2
                .Cells(1, 2).Text = "Method: Simplex"
                .Cells(1, 3).Text = "Solution:" & Space(1) & clsGLPK.glpk_ipt_obj_val(lp)
                .Rows(0).Style.FontName = "Courier New"
                .Rows(1).Style.FontName = "Courier New"
                .Rows(0).Style.FontSize = 8
                .Rows(1).Style.FontSize = 8
                .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
                .Cells(2, 0).Text = System.Environment.NewLine
                .Style.FontBold = True
            End With
            C1PrintDocument4.RenderBlock(tblReport2) 'Used to print limits Report Header

            'Limit Report Cells
            '--------------------------------------------------------------------------------------------------
            'variable cells sub-header
            Dim tblReport3 As New RenderTable(C1PrintDocument4)
            tblReport3.Cells(2, 0).Text = "Variable Name"
            tblReport3.Cells(2, 1).Text = "Solution(DM %)"
            tblReport3.Cells(2, 2).Text = "Lower limit "
            tblReport3.Cells(2, 3).Text = "Upper limit "
            tblReport3.Cells(2, 4).Text = "Objective result"
            tblReport3.Style.BackColor = Color.WhiteSmoke
            tblReport3.Style.FontBold = True
            C1PrintDocument4.RenderBlock(tblReport3)

            'table in main report
            Dim tblReport4 As New C1.C1Preview.RenderTable()
            ' The table is attached to the body before it is filled; the cells written afterwards
            ' still appear when the document is generated.
            C1PrintDocument4.Body.Children.Add(tblReport4)

            i = 0
            Dim FeedRow9 As Integer = 0
            ' Only the name and the solved share are filled in. The limit and objective columns
            ' from the heading block stay empty.
            While i <= NewFeedCount - 1
                FeedRow9 = MainFeedCheck(i)
                tblReport4.Cells(i, 0).Text = dgvOptimizeMixIngredients.Rows(FeedRow9).Cells("FeedName").Value
                tblReport4.Cells(i, 1).Text = dgvOptimizeMixIngredients.Rows(FeedRow9).Cells("DryMatterPercent").Value
                i = i + 1
            End While

            C1PrintDocument4.EndDoc()
            C1PrintDocument4.Generate()

        Else

            MsgBox("Optimization model is Infeasible")

        End If

    End Sub
#End Region

End Class
