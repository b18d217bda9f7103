' Builds a least-cost mix as a linear program from the two grids, solves it with the GLPK simplex
' through clsGLPK, writes the optimal percents back into the ingredient grid and renders four C1
' reports from the solved problem. Checked ingredient rows become the solver's variables, and
' checked property rows add pairs of bound constraints. The grid row indices chosen at the start
' are kept in RowsAssigned and RowsPropertyAssigned, and every later step uses them to map solver
' positions back to grid rows. The problem is built in a fixed order: rows and columns are added,
' then bounds and costs are set, the sparse matrix is loaded, and the problem is solved. The
' reports are built only when the status is optimal, and they read the same problem handle, the
' coordinate arrays and the grid values just written.
#Region "Imports"

Imports System.Math
Imports System.Drawing.Printing
Imports System.Reflection
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Optimization
Imports ComponentFactory.Krypton.Docking
Imports WebUpdate
Imports C1.C1Report
Imports C1.Win.C1Report
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Navigator
Imports C1.C1Preview
Imports System.Windows
#End Region

Partial Public Class frmMixOptimize
    Inherits Form

#Region " GLPK Function Call "
    ''' <summary>
    ''' Solver layout with n checked ingredients and m checked properties: columns 1..n are
    ''' ingredient fractions; rows 1..n hold the max bounds, n+1..2n the min bounds, 2n+1 the fixed
    ''' sum, and 2n+2 onward the property bounds. For example, with 3 ingredients and 2 properties
    ''' this gives 3 columns and 2*3+1+2*2 = 11 rows.
    ''' </summary>
    Private Sub GLPKCall()
        Dim i As Integer                                                'Row Number in Ingredient Datagrid
        Dim j As Integer                                                'Row Number in PropertyGrid
        Dim k As Integer                                                'Row Number in Status Datagrid
        Dim pp As Integer                                               'Property position in Grid
        Dim feedposition As Integer                                     'Feed Ingredient position in grid
        ' Ends up as the number of checked ingredients, which becomes the solver's column count.
        ' The real constraint count is derived from it as 2*nrows+1+2*ncols.
        Dim nrows As Integer                                            'Number of constraint equations
        ' Ends up as the number of checked property rows. Each one adds one upper-bound row and
        ' one lower-bound row.
        Dim ncols As Integer                                            'Number of feed ingredients-number of variables
        Dim glp_prob As Integer                                         'GLPK problem instance
        Dim objdir As Integer                                           '1 - Minimization   0 - Maximization
        Dim dm As Decimal                                               'Solution Matrix
        Dim ia_positions() As Integer                                   'GLPK instance positions
        Dim ja_positions() As Integer                                   'GLPK instance positions
        Dim ar_positions() As Double                                    'GLPK instance positions
        ' Sized and filled only in the optimal branch. It keeps each variable's grid percent from
        ' before the overwrite so the Solution report can show it as the given value.
        Dim s As Decimal()                                              'Array to hold original given dry matter percents
        Dim RowsAssigned() As Integer                                   'Array to hold rows that are invovled for optimization
        Dim RowsPropertyAssigned() As Integer                            'Array to hold rows that are involved for optimization
        Dim sumcol As Integer                                           'Column index in the sum of dry matters constraint
        Dim Fedindex As Integer
        Dim PropName As String
        Dim t(,) As Double                                              'Temporary Array to hold the diagonal values and ds condition
        Dim glpk_calcNutrientMatrix() As Double
        Dim glpk_NutrientMatrix(,) As Double

        Erase RowsAssigned
        ' Sized to the whole grid, but only the first row entries are filled, in grid order. The
        ' trailing slots stay 0, and later loops read no further than index nrows-1.
        ReDim RowsAssigned(dgvOptimizeMixIngredients.Rows.Count - 1)
        Dim row As Integer = 0
        For k = 0 To dgvOptimizeMixIngredients.Rows.Count - 1           'Loop through ingredient list in grid
            If dgvOptimizeMixIngredients.Rows(k).Cells("Checked").Value = True Then
                RowsAssigned(row) = k                                   'Store the Row related to the ingredient
                row = row + 1
            End If
        Next

        'Select Nutrient rows within the PropertyGrid
        Erase RowsPropertyAssigned
        ' The same scheme is used for properties: only the first propertyrow slots hold checked
        ' property grid indices.
        ReDim RowsPropertyAssigned(dgvOptimizeMixProperty.Rows.Count - 1)
        Dim propertyrow As Integer = 0
        For k = 0 To dgvOptimizeMixProperty.Rows.Count - 1           'Loop through property list in grid
            If dgvOptimizeMixProperty.Rows(k).Cells("Checked").Value = True Then
                RowsPropertyAssigned(propertyrow) = k                                   'Store the Row related to the property
                propertyrow = propertyrow + 1
            End If
        Next

        ' Solver column i+1 maps back to grid row RowsAssigned(i) everywhere below.
        nrows = row
        ncols = propertyrow

        Erase ia_positions      'GLPK Instance holds the row containing the participation of the element which number= 1..size of the array
        Erase ja_positions      'GLPK Instance holds the column containing the participation of the element which number= 1..size of the array
        Erase ar_positions      'GLPK Instance holds the value of the each element in the A matrix which number= 1..size of the array
        ' Entry count is 2*nrows*nrows for the two identity blocks, plus nrows for the sum row,
        ' plus 2*ncols*nrows for the property rows. Index 0 stays unused because entries are
        ' numbered from 1. With 3 ingredients and 2 properties this is (6+1+4)*3 = 33 entries, so
        ' arrays of 34.
        ReDim ia_positions((2 * nrows + 1 + 2 * ncols) * nrows)
        ReDim ja_positions((2 * nrows + 1 + 2 * ncols) * nrows)
        ReDim ar_positions((2 * nrows + 1 + 2 * ncols) * nrows)

        ' The temporary matrix is nrows by nrows and starts as all zeros. Its diagonal is set to 1
        ' below, so it acts as an identity block.
        ReDim t(nrows - 1, nrows - 1)
        ReDim glpk_calcNutrientMatrix(nrows)
        ReDim glpk_NutrientMatrix(200, 200)

        'Create problem instance
        glp_prob = clsGLPK.glpk_create_prob()
        clsGLPK.glpk_set_prob_name(glp_prob, "Test")

        'Objective function type Maximize or minimize
        objdir = clsGLPK.GLPK_MIN  'Clearly MIN
        ' With minimization and FeedPrice as the cost of each fraction, the objective is the price
        ' of one unit of mix.
        clsGLPK.glpk_set_obj_dir(glp_prob, objdir)

        'Define constraints
        clsGLPK.glpk_add_rows(glp_prob, 2 * nrows + 1 + ncols * 2)  ' 1 for total sum of dry matter
        'Define variables (activities)
        clsGLPK.glpk_add_cols(glp_prob, nrows)

        '(1)type  (2) lower/bounds    (3)Upper/bounds
        For i = 0 To nrows - 1
            ' Maps solver index i back to its grid row so the bounds and price come from the
            ' matching ingredient.
            feedposition = RowsAssigned(i)
            ' Grid percents are divided by 100 so the variables are fractions that sum to 1. For
            ' example, AsOptMax 40 becomes an upper bound of 0.4. The report maps GLPK_UP to "<="
            ' and GLPK_LO to ">=".
            clsGLPK.glpk_set_row_bnds(glp_prob, i + 1, clsGLPK.GLPK_UP, 0, dgvOptimizeMixIngredients.Rows(feedposition).Cells("AsOptMax").Value / 100)                                 'As Opt max percent input by user
            ' Min bounds go on the second block of rows, n+1..2n. For example, with 3 ingredients
            ' the min row for the first ingredient is row 4.
            clsGLPK.glpk_set_row_bnds(glp_prob, i + nrows + 1, clsGLPK.GLPK_LO, dgvOptimizeMixIngredients.Rows(feedposition).Cells("AsOptMin").Value / 100, 0)   'As Opt min percent input by user
            ' Each fraction is bounded below by 0 and left unbounded above. The max rows and the
            ' sum row are what cap it.
            clsGLPK.glpk_set_col_bnds(glp_prob, i + 1, clsGLPK.GLPK_LO, 0, 0)
            ' Each variable's cost coefficient is the ingredient's FeedPrice, so the objective
            ' value is the price per unit of mix.
            clsGLPK.glpk_set_obj_coef(glp_prob, i + 1, dgvOptimizeMixIngredients.Rows(feedposition).Cells("FeedPrice").Value)
        Next

        'Assign upper and lower bounds for all propert constraints 
        For i = 0 To ncols - 1
            pp = RowsPropertyAssigned(i)
            ' Property bounds are passed as entered, not divided by 100. They must be in the same
            ' units as the ingredient property values read further down. Upper rows are
            ' 2n+2..2n+1+m and lower rows follow them.
            clsGLPK.glpk_set_row_bnds(glp_prob, 2 * nrows + i + 2, clsGLPK.GLPK_UP, 0, dgvOptimizeMixProperty.Rows(pp).Cells("AsMaxValue").Value)
            clsGLPK.glpk_set_row_bnds(glp_prob, 2 * nrows + ncols + i + 2, clsGLPK.GLPK_LO, dgvOptimizeMixProperty.Rows(pp).Cells("AsMinValue").Value, 0)
            clsGLPK.glpk_set_col_bnds(glp_prob, i + 1, clsGLPK.GLPK_LO, 0, 0)
        Next

        'Constraint - Sum of dry matters(column) must always be equal to one
        clsGLPK.glpk_set_row_bnds(glp_prob, 2 * nrows + 1, clsGLPK.GLPK_FX, 1, 1)

        'Assign proper values to all constraint matrics
        Dim v As Integer = 1
        ' v fills entries 1..nrows^2 for the max rows, and w fills entries nrows^2+1..2*nrows^2
        ' for the min rows. The two pointers advance together in the loop.
        Dim w As Integer = nrows * nrows + 1

        For i = 0 To nrows - 1
            For j = 0 To nrows - 1
                ' The diagonal is set before t(i,j) is read for that row, so each entry is 1 when
                ' j=i and 0 otherwise. The zeros are loaded as explicit entries. For example, with
                ' 2 ingredients, entries 1..4 are 1,0,0,1 on rows 1 and 2, and entries 5..8 are
                ' the same on rows 3 and 4.
                t(i, i) = 1                                     'variable assigned
                ja_positions(v) = j + 1                         'Column position of variables 
                ja_positions(w) = j + 1
                ia_positions(v) = i + 1
                ia_positions(w) = nrows + (i + 1)               'row position of constraints
                ar_positions(w) = t(i, j)                       'Initialising the  matrices for the free variables
                ar_positions(v) = t(i, j)
                v = v + 1
                w = w + 1
            Next j
        Next i

        'Sum of dry matters
        For sumcol = 0 To nrows - 1
            ' After the identity loops, w equals 2*nrows^2+1, so the sum row's nrows entries
            ' follow directly after the min-row block.
            ja_positions(w + sumcol) = sumcol + 1                         'Column positions
            ' ia_positions(w-1) is the last min-row entry, which is row 2*nrows. That places every
            ' sum entry on row 2*nrows+1, the row fixed to 1. Coefficient 1 on each column makes
            ' the fractions add up to one.
            ia_positions(w + sumcol) = ia_positions(w - 1) + 1       'Row positions
            ar_positions(w + sumcol) = 1
        Next sumcol

        'Property Values
        'Dim array to hold all nutrient percents
        ReDim glpk_NutrientMatrix(ncols - 1, nrows)

        ' Outer loop is over properties and inner loop over ingredients, so each property
        ' contributes nrows coefficients per constraint row.
        For i = 0 To ncols - 1

            For j = 1 To nrows
                Dim ingredient As FeedIngredient
                ' The ingredient object comes from the grid row's data binding, using the same
                ' RowsAssigned mapping as the column bounds.
                ingredient = dgvOptimizeMixIngredients.Rows(RowsAssigned(j - 1)).DataBoundItem
                pp = RowsPropertyAssigned(i)
                ' The cell value must name a public property of FeedIngredient. GetProperty
                ' returns Nothing for an unknown name, and the GetValue call that follows would
                ' then throw.
                PropName = dgvOptimizeMixProperty.Rows(pp).Cells("AnotherProperty").Value
                'currently depends on Nutrients only 
                glpk_NutrientMatrix(i, j) = ingredient.GetType().GetProperty(PropName).GetValue(ingredient, Nothing)

                ' When the sum loop ends, sumcol equals nrows, so j+sumcol+w-1 continues right
                ' after the sum entries. For example, with 3 ingredients w is 19, the sum entries
                ' are 19..21, and the first property entry is 22 on row ia_positions(21)+1 = 8.
                ja_positions(j + sumcol + w - 1 + 2 * i * nrows) = j
                ia_positions(j + sumcol + w - 1 + 2 * i * nrows) = ia_positions(w + sumcol - 1) + 1 + 2 * i
                ' Values are placed property by property, nrows apart, and the second copy sits
                ' ncols*nrows further on. The constraints report later prints ar_positions in this
                ' order, nrows values per row.
                ar_positions(j + sumcol + w - 1 + i * nrows) = glpk_NutrientMatrix(i, j)
                ' The second row index is one past the first, so each property writes two rows of
                ' coefficients that differ only in their row number.
                ia_positions(j + sumcol + w + nrows - 1 + 2 * i * nrows) = ia_positions(w + sumcol - 1) + 2 + 2 * i  '+ increases the constraint number if adding more constaints
                ja_positions(j + sumcol + w + nrows - 1 + 2 * i * nrows) = j
                ar_positions(j + sumcol + w - 1 + i * nrows + ncols * nrows) = glpk_NutrientMatrix(i, j)

            Next
        Next

        'Initialise the matrices just defined above
        clsGLPK.glpk_load_matrix(glp_prob, (2 * nrows + 1 + 2 * ncols) * nrows, ia_positions(0), ja_positions(0), ar_positions(0))

        ' Solves the LP. Status and values are read back through the same handle below.
        clsGLPK.glpk_simplex(glp_prob)  'Solving

        'Calling for maximum iterations
        If txtOptMaxIter.Text < clsGLPK.glpk_get_int_parm(glp_prob, clsGLPK.GLPK_K_ITCNT) Then
            ' The text box limit is compared only after glpk_simplex has returned, so it rejects a
            ' finished solve rather than stopping it early. When it is exceeded, all four report
            ' documents are emptied and the grid is left untouched.
            MsgBox("Maximum Iterations Exceeded")
            C1PrintDocument1.Clear()
            C1PrintDocument2.Clear()
            C1PrintDocument3.Clear()
            C1PrintDocument4.Clear()
            Exit Sub
        End If

        ' Only status GLPK_OPT is handled as a solution, as the message shows. Every other status falls
        ' to the infeasible message.
        If clsGLPK.glpk_get_status(glp_prob) = clsGLPK.GLPK_OPT Then

            ' Holds the original percent per variable, indexed like RowsAssigned.
            ReDim s(nrows)

            Fedindex = 0
            For i = 0 To nrows - 1

                'copy out of original of cellbase
                Fedindex = RowsAssigned(i)
                ' The primal value is a fraction of the mix, so it is scaled back to a percent.
                ' For example, 0.25 becomes 25.
                dm = clsGLPK.glpk_get_col_prim(glp_prob, i + 1) * 100
                ' The grid value is saved here before the next line overwrites it. Swapping the
                ' two lines would lose the given percent.
                s(i) = dgvOptimizeMixIngredients.Rows(Fedindex).Cells("DryMatterPercent").Value  'Original values
                ' Rounded to CommonHelper.Precision decimal places. The reports below read this
                ' rounded value, not the raw solver value.
                dgvOptimizeMixIngredients.Rows(Fedindex).Cells("DryMatterPercent").Value = Decimal.Round(dm, CommonHelper.Precision)

            Next

            ' Unchecked ingredients are not variables, so they are set to 0. The grid then
            ' describes only the solved mix.
            For k = 0 To dgvOptimizeMixIngredients.Rows.Count - 1           'Loop through ingredient list in grid
                If dgvOptimizeMixIngredients.Rows(k).Cells("Checked").Value = False Then
                    dgvOptimizeMixIngredients.Rows(k).Cells("DryMatterPercent").Value = 0
                End If
            Next


            MsgBox("Optimal Solution Found")
            NewloadOptimizeMixProperty()

            ' The objective value is the sum of each price times its optimal fraction.
            txtOptCost.Text = clsGLPK.glpk_get_obj_val(glp_prob)
            txtOptIteration.Text = clsGLPK.glpk_get_int_parm(glp_prob, clsGLPK.GLPK_K_ITCNT)

            'Creating report for constraints and objective matrix
            If chkBxClear.Checked = True Then
                ' If the box is not ticked, the previous report is not cleared before the new one
                ' is built.
                C1PrintDocument1.Clear()
            End If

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


                ' Runs once for each page the document already has, so the count depends on
                ' whether the document was cleared just above.
                For i = 0 To C1PrintDocument1.Pages.Count - 1
                    MainPageFooter()
                Next

                .StartDoc()
                ' The header block is rendered at once with RenderBlock. The matrix table below is
                ' attached to the document body instead.
                Dim tb0 As New RenderTable(C1PrintDocument1)
                tb0.BreakBefore = BreakEnum.Page
                With tb0
                    .Cells(0, 0).Text = "Report: Constraints and Objective Matrix"
                    .Cells(0, 0).SpanCols = 2
                    .Cells(0, 2).Text = "Engine: GLPK"
                    .Cells(0, 3).Text = "Iterations:" & Space(1) & clsGLPK.glpk_get_int_parm(glp_prob, clsGLPK.GLPK_K_ITCNT)
                    .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                    .Cells(1, 0).SpanCols = 2
                    .Cells(1, 2).Text = "Method: Simplex"
                    .Cells(1, 3).Text = "Solution:" & Space(1) & clsGLPK.glpk_get_obj_val(glp_prob)
                    .Rows(0).Style.FontName = "Courier New"
                    .Rows(1).Style.FontName = "Courier New"
                    .Rows(0).Style.FontSize = 8
                    .Rows(1).Style.FontSize = 8
                    .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
                    .Cells(2, 0).Text = Environment.NewLine + Environment.NewLine + Environment.NewLine
                    .Style.FontBold = True
                End With
                C1PrintDocument1.RenderBlock(tb0)

                Dim tbl As New RenderTable()
                C1PrintDocument1.Body.Children.Add(tbl)

                Dim j1 As Integer
                Dim j2 As Integer = 0
                Dim length As Integer = 1
                Dim l As Integer

                ' Report row j1+1 holds the max row of variable j1, and row nrows+j1+1 holds its
                ' min row. This matches solver rows i+1 and n+i+1.
                For j1 = 0 To nrows - 1
                    'copy out of original of cellbase
                    j2 = RowsAssigned(j1)
                    'Align the grid values to C1 report
                    'left side variable names-row
                    tbl.Cells(j1 + 1, 0).Text = dgvOptimizeMixIngredients.Rows(j2).Cells("FeedName").Value
                    'nrows varaible
                    tbl.Cells(nrows + j1 + 1, 0).Text = dgvOptimizeMixIngredients.Rows(j2).Cells("FeedName").Value
                    ' length grows with j1, so rows 1, 3, 5 and so on are shaded, giving
                    ' alternating bands.
                    tbl.Rows(j1 + length).Style.BackColor = Color.WhiteSmoke
                    length = length + 1
                Next
                'Assigning the properties 
                'Align the grid values to C1 report
                j1 = 2 * nrows + 1                     'seperate as property in which row
                ' Property names start at report row 2*nrows+2, right after the unlabeled sum row
                ' 2*nrows+1. The upper rows come first, then the lower rows offset by ncols.
                length = 1
                j2 = 0
                For l = 0 To ncols - 1
                    j2 = RowsPropertyAssigned(l)
                    'left side variable names-row
                    tbl.Cells(j1 + l + 1, 0).Text = dgvOptimizeMixProperty.Rows(j2).Cells("PropertyName").Value  'Property Name
                    'nrows varaible
                    tbl.Cells(j1 + l + 1 + ncols, 0).Text = dgvOptimizeMixProperty.Rows(j2).Cells("PropertyName").Value
                    ' This shades rows 2*nrows+3, 2*nrows+5 and so on, alternating through the
                    ' property section.
                    tbl.Rows(j1 + l + length + 1).Style.BackColor = Color.WhiteSmoke  'for highlighting the grid text
                    length = length + 1
                Next

                Dim rowcell As Integer
                Dim k1 As Integer
                Dim v1 As Integer = 1
                k = 0

                ' Prints ar_positions in storage order, one value per solver column. Each report
                ' row therefore takes the next nrows entries, starting at entry 1 like the load.
                For k1 = 1 To clsGLPK.glpk_get_num_rows(glp_prob)
                    For k = 1 To clsGLPK.glpk_get_num_cols(glp_prob)
                        tbl.Cells(k1, k).Text = ar_positions(v1)
                        v1 = v1 + 1
                    Next

                Next

                ' The relation sign goes in column nrows+1, right after the variable columns. The
                ' fixed sum row is also shaded.
                For rowcell = 1 To clsGLPK.glpk_get_num_rows(glp_prob)
                    If clsGLPK.glpk_get_row_type(glp_prob, rowcell) = clsGLPK.GLPK_UP Then
                        tbl.Cells(rowcell, nrows + 1).Text = "<="
                    End If

                    If clsGLPK.glpk_get_row_type(glp_prob, rowcell) = clsGLPK.GLPK_LO Then
                        tbl.Cells(rowcell, nrows + 1).Text = ">="
                    End If

                    If clsGLPK.glpk_get_row_type(glp_prob, rowcell) = clsGLPK.GLPK_FX Then
                        tbl.Cells(rowcell, nrows + 1).Text = "="
                        tbl.Rows(rowcell).Style.BackColor = Color.WhiteSmoke
                    End If
                Next


                ' The RHS column is nrows+2. It shows the upper bound for the max rows and the
                ' lower bound for the min rows, matching the bound type of each.
                For rowcell = 1 To nrows
                    tbl.Cells(rowcell, nrows + 2).Text = clsGLPK.glpk_get_row_ub(glp_prob, rowcell)
                    tbl.Cells(rowcell + nrows, nrows + 2).Text = clsGLPK.glpk_get_row_lb(glp_prob, rowcell + nrows)
                Next
                ' The sum row's right-hand side is written as the literal 1, the value it was
                ' fixed to.
                tbl.Cells(2 * nrows + 1, nrows + 2).Text = 1
                Dim i1 As Integer

                j1 = 2 * nrows + 1

                For i1 = 1 To ncols   'Change the loop counter to ncols

                    ' i1+j1 is solver row 2*nrows+1+i1, a property upper row. Adding ncols gives
                    ' the matching lower row.
                    tbl.Cells(i1 + j1, nrows + 2).Text = clsGLPK.glpk_get_row_ub(glp_prob, i1 + j1)  'Assigning of values in the program
                    tbl.Cells(i1 + j1 + ncols, nrows + 2).Text = clsGLPK.glpk_get_row_lb(glp_prob, i1 + j1 + ncols)

                Next
                ' Ends the document started with StartDoc and generates the pages for preview.
                .EndDoc()
                .Generate()
            End With
            'End of Report for constraints and objective matrix

            'Creating report for solution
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


                .StartDoc()

                Dim tb0 As New RenderTable(C1PrintDocument2)

                tb0.BreakBefore = BreakEnum.Page
                With tb0
                    .Cells(0, 0).Text = "Report: Solution"
                    .Cells(0, 2).Text = "Engine: GLPK"
                    .Cells(0, 3).Text = "Iterations:" & Space(1) & clsGLPK.glpk_get_int_parm(glp_prob, clsGLPK.GLPK_K_ITCNT)
                    .Cells(1, 2).Text = "Method: Simplex"
                    .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                    .Cells(1, 0).SpanCols = 2
                    .Cells(1, 3).Text = "Solution:" & Space(1) & clsGLPK.glpk_get_obj_val(glp_prob)
                    .Rows(0).Style.FontName = "Courier New"
                    .Rows(1).Style.FontName = "Courier New"
                    .Rows(0).Style.FontSize = 8
                    .Rows(1).Style.FontSize = 8
                    .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
                    .Rows(1).Style.TextAlignHorz = AlignHorzEnum.Left
                    ' Rows 2 to 4 stay empty and act as spacing before the variable section.
                    .Cells(5, 0).Text = Environment.NewLine + "Variable Cells" + Environment.NewLine + Environment.NewLine
                    .Cells(5, 0).Style.FontSize = 14
                    .Cells(6, 0).Text = "Feed Name"
                    .Cells(6, 1).Text = "Given DM %"
                    .Cells(6, 2).Text = "Optimal DM%"
                    .Rows(6).Style.BackColor = Color.WhiteSmoke

                End With
                Dim k1 As Integer
                Dim k2 As Integer
                Dim l As Integer
                Dim j1 As Integer

                k1 = 0
                k2 = 0
                l = 1

                ' Variables occupy table rows 7..6+nrows. The row k1+7+l is shaded, which gives
                ' rows 8, 10 and so on.
                While k1 <= nrows - 1
                    k2 = RowsAssigned(k1)
                    tb0.Cells(k1 + 7, 0).Text = dgvOptimizeMixIngredients.Rows(k2).Cells("FeedName").Value                          'String as such for the name of the feed
                    ' Shows the percent saved before the overwrite, next to the new rounded
                    ' percent.
                    tb0.Cells(k1 + 7, 1).Text = s(k1)
                    tb0.Cells(k1 + 7, 2).Text = dgvOptimizeMixIngredients.Rows(k2).Cells("DryMatterPercent").Value                        'New dry matter percent after the optimization
                    tb0.Rows(k1 + 7).Style.FontBold = False
                    tb0.Rows(k1 + 7 + l).Style.BackColor = Color.WhiteSmoke
                    k1 = k1 + 1
                    l = l + 1
                End While

                ' Constraint rows start at constraintrow+2. Each ingredient takes two consecutive
                ' rows, max first, then min.
                Dim constraintrow As Integer = 7 + nrows
                tb0.Cells(7 + nrows, 0).Text = Environment.NewLine + "Constraint Cells" + Environment.NewLine + Environment.NewLine
                tb0.Cells(7 + nrows, 0).Style.FontSize = 14

                tb0.Rows(7 + nrows).Style.BackColor = Color.White
                tb0.Cells(8 + nrows, 0).Text = "Constraint Name"
                tb0.Cells(8 + nrows, 1).Text = "Cell Value"
                tb0.Cells(8 + nrows, 2).Text = "Slack"
                tb0.Rows(8 + nrows).Style.BackColor = Color.WhiteSmoke

                k1 = 0
                l = 1
                k2 = 0
                While k1 <= nrows - 1
                    k2 = RowsAssigned(k1)
                    ' The feed name is written only on the max row. The min row below it holds
                    ' only its slack.
                    tb0.Cells(2 * k1 + constraintrow + 2, 0).Text = dgvOptimizeMixIngredients.Rows(k2).Cells("FeedName").Value
                    ' Max slack as a fraction: for example, AsOptMax 40 and an optimal 25 give
                    ' (40-25)/100 = 0.15.
                    tb0.Cells(2 * k1 + constraintrow + 2, 2).Text = (dgvOptimizeMixIngredients.Rows(k2).Cells("AsOptMax").Value - dgvOptimizeMixIngredients.Rows(k2).Cells("DryMatterPercent").Value) / 100     'The slack
                    ' constraintrow+2+k1+l equals 2*k1+constraintrow+3, the row just under the max
                    ' row. For example, an optimal 25 and AsOptMin 10 give 0.15.
                    tb0.Cells(constraintrow + 2 + k1 + l, 2).Text = (dgvOptimizeMixIngredients.Rows(k2).Cells("DryMatterPercent").Value - dgvOptimizeMixIngredients.Rows(k2).Cells("AsOptMin").Value) / 100     'The slack
                    tb0.Rows(2 * k1 + constraintrow + 2).Style.FontBold = False
                    tb0.Rows(2 * k1 + constraintrow + 2).Style.BackColor = Color.White
                    tb0.Rows(constraintrow + 2 + k1 + l).Style.BackColor = Color.WhiteSmoke
                    tb0.Cells(constraintrow + 2 + k1 + l, 2).Style.FontBold = False
                    k1 = k1 + 1
                    l = l + 1
                End While

                j1 = 0
                ' v is reused as a row offset of 2*nrows. The offset skips the ingredient pairs,
                ' so report row constraintrow+2+2*nrows is the sum row and properties follow it.
                v = 2 * nrows
                k2 = 0
                l = 1
                While j1 <= ncols - 1
                    k2 = RowsPropertyAssigned(j1)
                    tb0.Cells(v + l + constraintrow + 2, 0).Text = dgvOptimizeMixProperty.Rows(k2).Cells("PropertyName").Value
                    tb0.Cells(v + ncols + l + constraintrow + 2, 0).Text = dgvOptimizeMixProperty.Rows(k2).Cells("PropertyName").Value
                    ' Solver row v+1+l is 2*nrows+1+l, the property's upper row. Its activity
                    ' feeds both slacks: activity minus min on the first block and max minus
                    ' activity on the second block.
                    tb0.Cells(v + l + constraintrow + 2 + ncols, 2).Text = dgvOptimizeMixProperty.Rows(k2).Cells("AsMaxValue").Value - clsGLPK.glpk_get_row_prim(glp_prob, v + 1 + l) 'Slack=maxvalue-glpk_get_row_prim
                    tb0.Cells(v + l + constraintrow + 2, 2).Text = clsGLPK.glpk_get_row_prim(glp_prob, v + 1 + l) - dgvOptimizeMixProperty.Rows(k2).Cells("AsMinValue").Value
                    tb0.Cols(2).Style.FontBold = False
                    tb0.Cols(0).Style.FontBold = False
                    j1 = j1 + 1
                    l = l + 1
                End While

                'Assigning the cell values in the program
                ' Report rows pair each ingredient's max and min, while the solver rows group them,
                ' so report row k1 shows solver row k1 \ 2 + 1 for an ingredient and k1 + 1 from
                ' the sum row on.
                For k1 = 0 To clsGLPK.glpk_get_num_rows(glp_prob) - 1
                    ' For example, with 3 ingredients, k1 = 4 and k1 = 5 both read solver row 3,
                    ' and k1 = 6 reads row 7, the fixed sum row. A max row and its min row share
                    ' identity coefficients, so they have the same activity.
                    tb0.Cells(k1 + constraintrow + 2, 1).Text = clsGLPK.glpk_get_row_prim(glp_prob, If(k1 < 2 * nrows, k1 \ 2 + 1, k1 + 1))
                    tb0.Cells(k1 + constraintrow + 2, 1).Style.FontBold = False
                Next

                tb0.Style.FontBold = True
                tb0.Style.TextAlignHorz = AlignHorzEnum.Center
                ' The whole solution table is built in memory and rendered once at the end, after
                ' all its cells are set.
                C1PrintDocument2.RenderBlock(tb0)
                C1PrintDocument2.EndDoc()
                C1PrintDocument2.Generate()
            End With


            'Creating Report for Sensitivity report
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


                .StartDoc()
                Dim tb0 As New RenderTable(C1PrintDocument3)
                tb0.BreakBefore = BreakEnum.Page
                With tb0
                    .Cells(0, 0).Text = "Report: Sensitivity"
                    ' This report uses six columns, so the title and date span three cells and the
                    ' engine spans two.
                    .Cells(0, 0).SpanCols = 3
                    .Cells(0, 3).Text = "Engine: GLPK"
                    .Cells(0, 3).SpanCols = 2
                    .Cells(0, 5).Text = "Iterations:" & Space(1) & clsGLPK.glpk_get_int_parm(glp_prob, clsGLPK.GLPK_K_ITCNT)
                    .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                    .Cells(1, 0).SpanCols = 3
                    .Cells(1, 3).Text = "Method: Simplex"
                    .Cells(1, 5).Text = "Solution:" & Space(1) & clsGLPK.glpk_get_obj_val(glp_prob)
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

                End With

                Dim k1 As Integer
                Dim k2 As Integer
                Dim l As Integer
                Dim j1 As Integer

                k1 = 0
                k2 = 0
                l = 1
                ' Variables occupy rows 5..4+nrows, with the same alternating shading scheme as
                ' the solution report.
                While k1 <= nrows - 1
                    k2 = RowsAssigned(k1)
                    tb0.Cells(k1 + 5, 0).Text = dgvOptimizeMixIngredients.Rows(k2).Cells("FeedName").Value
                    tb0.Cells(k1 + 5, 1).Text = dgvOptimizeMixIngredients.Rows(k2).Cells("DryMatterPercent").Value
                    tb0.Cells(k1 + 5, 2).Text = 0
                    ' The objective coefficient shown is the grid price, the same value passed to
                    ' glpk_set_obj_coef.
                    tb0.Cells(k1 + 5, 3).Text = dgvOptimizeMixIngredients.Rows(k2).Cells("FeedPrice").Value
                    tb0.Rows(k1 + 5).Style.FontBold = False
                    tb0.Rows(k1 + 5 + l).Style.BackColor = Color.WhiteSmoke
                    k1 = k1 + 1
                    l = l + 1
                End While

                tb0.Cells(5 + nrows, 0).Text = Environment.NewLine + "Constraints" + Environment.NewLine + Environment.NewLine
                tb0.Cells(5 + nrows, 0).Style.FontSize = 14
                tb0.Cells(5 + nrows, 0).SpanCols = 2
                tb0.Rows(5 + nrows).Style.BackColor = Color.White

                tb0.Cells(6 + nrows, 0).Text = "Constraint"
                tb0.Cells(7 + nrows, 0).Text = "Name"
                tb0.Cells(6 + nrows, 1).Text = "Final"
                tb0.Cells(7 + nrows, 1).Text = "Value"
                tb0.Cells(6 + nrows, 2).Text = "Shadow"
                tb0.Cells(7 + nrows, 2).Text = "Price"
                tb0.Cells(6 + nrows, 3).Text = "Constraint"
                tb0.Cells(7 + nrows, 3).Text = "RHS"
                tb0.Cells(6 + nrows, 4).Text = "Allowable"
                tb0.Cells(7 + nrows, 4).Text = "Increase"
                tb0.Cells(6 + nrows, 5).Text = "Allowable"
                tb0.Cells(7 + nrows, 5).Text = "Decrease"
                tb0.Rows(6 + nrows).Style.BackColor = Color.WhiteSmoke
                tb0.Rows(7 + nrows).Style.BackColor = Color.WhiteSmoke

                ' Constraint rows start at 8+nrows, with ingredients at every second row, 2*k1+j1.
                j1 = 8 + nrows
                k1 = 0
                k2 = 0
                l = 1
                While k1 <= nrows - 1
                    k2 = RowsAssigned(k1)
                    tb0.Cells(2 * k1 + j1, 0).Text = dgvOptimizeMixIngredients.Rows(k2).Cells("FeedName").Value
                    tb0.Cells(2 * k1 + j1, 0).Style.FontBold = False
                    ' Shades k1+j1+l, which is 2*k1+9+nrows, the row after each ingredient name.
                    tb0.Rows(k1 + j1 + l).Style.BackColor = Color.WhiteSmoke
                    k1 = k1 + 1
                    l = l + 1
                End While

                j1 = 9 + nrows
                v = 2 * nrows
                l = 1
                k2 = 0

                pp = 0
                While pp <= ncols - 1
                    k2 = RowsPropertyAssigned(pp)
                    ' With j1 = 9+nrows and l = pp+1, the row is 3*nrows+10+2*pp. Property names
                    ' therefore fall on every second row after the ingredient block.
                    tb0.Cells(v + pp + l + j1, 0).Text = dgvOptimizeMixProperty.Rows(k2).Cells("PropertyName").Value
                    tb0.Cells(v + pp + l + j1, 0).Style.FontBold = False
                    pp = pp + 1
                    l = l + 1
                End While

                j1 = 8 + nrows
                k1 = 0

                ' Un-bolds one report row for each solver row, starting at the first constraint
                ' row.
                While k1 < clsGLPK.glpk_get_num_rows(glp_prob)
                    tb0.Rows(k1 + j1).Style.FontBold = False
                    k1 = k1 + 1

                End While
                ' Cell text is centered while the header style stays bold.
                tb0.CellStyle.TextAlignHorz = AlignHorzEnum.Center
                tb0.Style.FontBold = True
                C1PrintDocument3.RenderBlock(tb0)
                C1PrintDocument3.EndDoc()
                C1PrintDocument3.Generate()
            End With

            'Creating report for limits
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


                .StartDoc()
                Dim tb0 As New RenderTable(C1PrintDocument4)
                tb0.BreakBefore = BreakEnum.Page
                With tb0
                    .Cells(0, 0).Text = "Report: Limits"
                    .Cells(0, 2).Text = "Engine: GLPK"
                    .Cells(0, 3).Text = "Iterations:" & Space(1) & clsGLPK.glpk_get_int_parm(glp_prob, clsGLPK.GLPK_K_ITCNT)
                    .Cells(1, 0).Text = "Date/Time:" & Space(1) & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                    .Cells(1, 0).SpanCols = 2
                    .Cells(1, 2).Text = "Method: Simplex"
                    .Cells(1, 3).Text = "Solution:" & Space(1) & clsGLPK.glpk_get_obj_val(glp_prob)
                    .Rows(0).Style.FontName = "Courier New"
                    .Rows(1).Style.FontName = "Courier New"
                    .Rows(0).Style.FontSize = 8
                    .Rows(1).Style.FontSize = 8
                    .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Left
                    .Cells(2, 0).Text = Environment.NewLine
                    .Style.FontBold = True
                End With
                C1PrintDocument4.RenderBlock(tb0)

                ' The column header is a separate table whose labels sit in its row 2. It is
                ' rendered before the data table.
                Dim tb1 As New RenderTable(C1PrintDocument4)
                tb1.Cells(2, 0).Text = "Variable Name"
                tb1.Cells(2, 1).Text = "Solution(DM %)"
                tb1.Cells(2, 2).Text = "Lower limit "
                tb1.Cells(2, 3).Text = "Upper limit "
                tb1.Cells(2, 4).Text = "Objective result"
                tb1.Style.BackColor = Color.WhiteSmoke
                tb1.Style.FontBold = True

                C1PrintDocument4.RenderBlock(tb1)

                ' Data rows start at 0, one per variable, in RowsAssigned order.
                Dim tbl As New RenderTable()
                C1PrintDocument4.Body.Children.Add(tbl)

                Dim j1 As Integer
                Dim j2 As Integer = 0

                For j1 = 0 To nrows - 1
                    'copy out of original of cellbase  
                    j2 = RowsAssigned(j1)
                    'Align the grid values to C1 report
                    'left side variable names-row
                    tbl.Cells(j1, 0).Text = dgvOptimizeMixIngredients.Rows(j2).Cells("FeedName").Value
                    ' Shows the rounded percent written to the grid after solving.
                    tbl.Cells(j1, 1).Text = dgvOptimizeMixIngredients.Rows(j2).Cells("DryMatterPercent").Value  'For checking the differences in the output
                Next


                .EndDoc()
                .Generate()

            End With
        Else
            'Infeasible model
            MsgBox("Optimization model is Infeasible")
        End If
    End Sub
#End Region

End Class
