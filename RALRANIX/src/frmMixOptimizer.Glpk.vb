' Builds a least-cost blend as a linear program from the checked rows of two grids, one of feeds
' and one of properties, solves it with the GLPK simplex routine through GlpkInterop, and writes
' the optimal shares back into the feed grid. Each checked feed becomes a nonnegative column whose
' objective coefficient is its price. The constraint rows are feed maxima and minima, a sum-to-one
' row, and property maxima and minima. On an optimal solve the same problem handle feeds three
' report documents (a constraint matrix, a solution and a sensitivity report), and it is written
' out as model, solution and LP text files before it is deleted. The other statuses and error
' codes handled here show a message box instead.
Imports C1.C1Zip
Imports C1.C1Preview
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Foundation.Classes
Imports RALRANIX.Optimization
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Globalization
Partial Public Class frmMixOptimizer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole optimisation in one pass, and the problem handle lp it creates is shared by
    ''' every later step, so all report code must run before the handle is deleted. The grid cells
    ''' used for bounds, prices and property contents must hold numbers, since their values go
    ''' straight into GLPK calls. Text in TextBox1 to TextBox3 that is not a number throws before
    ''' the solve starts.
    ''' </summary>
    Private Sub GLPK4_65()
        Dim MixFeedCount As Integer
        Dim MixPropCount As Integer
        Dim MixFeedID As Integer
        Dim MixPropID As Integer
        Dim k As Integer

        ' Each GetTempFileName call creates an empty temporary file, and only its name, with the
        ' extension swapped, is kept. The .TXT paths themselves are created only when GLPK writes
        ' to them after an optimal solve.
        Dim tempbase As String = IO.Path.ChangeExtension(My.Computer.FileSystem.GetTempFileName, ".TXT")
        Dim tempxlp As String = IO.Path.ChangeExtension(My.Computer.FileSystem.GetTempFileName, ".TXT")
        Dim tempmps As String = IO.Path.ChangeExtension(My.Computer.FileSystem.GetTempFileName, ".TXT")

        ' Packs the grid indexes of the checked feed rows at the front of MixFeedSelected, so
        ' positions 0 to MixFeedCount-1 map LP column h+1 back to its grid row. For example, with
        ' rows 1 and 3 checked out of four, it holds 1 and 3 and MixFeedCount is 2. Later slots
        ' keep 0 and are not read.
        Dim MixFeedSelected(C1TrueDBGrid2.RowCount - 1) As Integer
        MixFeedCount = 0
        'contar componentes seleccionados en tabla mezcla
        'aquellos con checked
        For MixFeedID = 0 To C1TrueDBGrid2.RowCount - 1
            If C1TrueDBGrid2(MixFeedID, MixFeed_Checked) = True Then
                MixFeedSelected(MixFeedCount) = MixFeedID
                MixFeedCount += 1
            End If
        Next
        ' Same packing for the property grid: MixPropSelected(i) is the grid row of the i-th
        ' checked property, and this order fixes the order of the property constraint rows.
        Dim MixPropSelected(C1TrueDBGrid1.RowCount - 1) As Integer
        MixPropCount = 0
        For MixPropID = 0 To C1TrueDBGrid1.RowCount - 1
            If C1TrueDBGrid1(MixPropID, MixProperty_Checked) = True Then
                MixPropSelected(MixPropCount) = MixPropID
                MixPropCount += 1
            End If
        Next
        Dim n_feed As Integer
        Dim n_prop As Integer
        n_feed = MixFeedCount
        n_prop = MixPropCount
        ' The number of matrix entries is the row count times n_feed, and using that count as the
        ' upper bound gives each array one extra slot at index 0. Example: 2 feeds and 1 property
        ' give 7 rows and 14 entries, so indexes 0 to 14.
        Dim ia((2 * n_feed + 1 + 2 * n_prop) * n_feed) As Integer
        Dim ja((2 * n_feed + 1 + 2 * n_prop) * n_feed) As Integer
        Dim ar((2 * n_feed + 1 + 2 * n_prop) * n_feed) As Double
        ' Array5pos becomes an n_feed by n_feed identity matrix below and supplies the
        ' coefficients of the feed maximum and minimum rows.
        Dim Array5pos(n_feed - 1, n_feed - 1) As Double

        ' The ReDim before the property loop gives this array its working shape, n_prop rows by
        ' n_feed+1 columns, before any element is written.
        Dim Array10pos(200, 200) As Double '# constraint matrix

        'aux variables
        Dim g, f, h, i, j As Integer
        Dim propName As String
        Dim tempval As Decimal


        Dim lp As IntPtr
        ' lp is the native problem handle, and every later GlpkInterop call in this method takes
        ' it.
        lp = GlpkInterop.glp_create_prob()
        GlpkInterop.glp_set_prob_name(lp, "Test")


        '#  Create problem object
        GlpkInterop.glp_set_obj_dir(lp, GlpkInterop.GLP_MIN) '# minimize objection function      
        ' The row bounds below follow this layout: rows 1 to n_feed are feed maxima, n_feed+1 to
        ' 2*n_feed are feed minima, 2*n_feed+1 is the sum of shares, then come n_prop property
        ' maxima and n_prop property minima. With 2 feeds and 2 properties that is rows 1-2, 3-4,
        ' 5, 6-7 and 8-9.
        GlpkInterop.glp_add_rows(lp, 2 * n_feed + 1 + 2 * n_prop) '#  the number of matrix rows Rows
        GlpkInterop.glp_add_cols(lp, n_feed) '#. Columns

        '# define columns (feed names) of Mix - Set column bounds and objective coefficients
        '# Load column information (Name), (get properties from table)
        For h = 0 To n_feed - 1
            g = MixFeedSelected(h)
            ' Grid limits are percentages while columns are shares of the mix, so each limit is
            ' divided by 100; a Max of 40 becomes an upper bound of 0.4. GLPK ignores the lower
            ' bound argument for GLP_UP and the upper one for GLP_LO.
            GlpkInterop.glp_set_row_bnds(lp, h + 1, GlpkInterop.GLP_UP, 0, (C1TrueDBGrid2(g, MixFeed_Max) / 100))
            GlpkInterop.glp_set_row_bnds(lp, h + n_feed + 1, GlpkInterop.GLP_LO, (C1TrueDBGrid2(g, MixFeed_Min) / 100), 0)
            ' Every column is a share of the mix and cannot go below 0; its upper limit comes from
            ' the feed maximum row, not from the column bound.
            GlpkInterop.glp_set_col_bnds(lp, h + 1, GlpkInterop.GLP_LO, 0, 0)
            ' The objective sums price times share, so with shares summing to 1 its value is the
            ' price of one unit of the blend.
            GlpkInterop.glp_set_obj_coef(lp, h + 1, C1TrueDBGrid2(g, MixFeed_Price))
        Next
        For i = 0 To n_prop - 1
            f = MixPropSelected(i)
            ' Property limits are not scaled. The property row sums content times share, and
            ' because the shares sum to 1 this is a weighted average in the grid's own units: two
            ' feeds at 0.5 each with contents 10 and 20 give 15.
            GlpkInterop.glp_set_row_bnds(lp, 2 * n_feed + i + 2, GlpkInterop.GLP_UP, 0, C1TrueDBGrid1(f, MixProperty_MaxValue))
            GlpkInterop.glp_set_row_bnds(lp, 2 * n_feed + n_prop + i + 2, GlpkInterop.GLP_LO, C1TrueDBGrid1(f, MixProperty_MinValue), 0)
        Next
        ' GLP_FX takes its value from the lower bound argument; fixing this row at 1 makes the
        ' columns fractions of the whole mix.
        GlpkInterop.glp_set_row_bnds(lp, 2 * n_feed + 1, GlpkInterop.GLP_FX, 1, 1)

        ' K1 fills slots 1 to n_feed^2 with the feed maximum rows, and K2 fills the next n_feed^2
        ' slots with the feed minimum rows, one entry per row and column pair in row-major order.
        Dim K1 As Integer = 1
        Dim K2 As Integer = n_feed * n_feed + 1
        For i = 0 To n_feed - 1
            For j = 0 To n_feed - 1
                ' Setting the diagonal inside the inner loop makes Array5pos an identity matrix,
                ' so each feed row has 1 on its own column and 0 elsewhere. The zeros are still
                ' loaded as entries, which keeps n_feed slots per row. Example for n_feed 2: row 1
                ' gets 1,0 and row 2 gets 0,1.
                Array5pos(i, i) = 1
                ja(K1) = j + 1
                ja(K2) = j + 1
                ia(K1) = i + 1
                ia(K2) = n_feed + i + 1
                ar(K2) = Array5pos(i, j)
                ar(K1) = Array5pos(i, j)
                K1 += 1
                K2 += 1
            Next
        Next

        ' Adds the sum row. ia(K2-1) is the row of the last feed minimum entry, 2*n_feed, so every
        ' entry here lands on row 2*n_feed+1 with coefficient 1. After this loop k equals n_feed,
        ' the value the property index arithmetic below depends on.
        For k = 0 To n_feed - 1
            ja(K2 + k) = k + 1
            ia(K2 + k) = ia(K2 - 1) + 1
            ar(K2 + k) = 1
        Next

        ' Column 0 of Array10pos stays empty, because j runs from 1 to match the GLPK column
        ' number.
        ReDim Array10pos(n_prop - 1, n_feed)
        For i = 0 To n_prop - 1
            For j = 1 To n_feed
                ' The grid row's bound object is cast to FeedIngredient so that the property named
                ' in the property grid can be read from it by reflection.
                Dim oingred As FeedIngredient = CType(C1TrueDBGrid2.Item(MixFeedSelected(j - 1)), FeedIngredient)
                g = MixPropSelected(i)
                propName = C1TrueDBGrid1(g, MixProperty_Name)
                ' The property grid's Name cell must match a public property of FeedIngredient
                ' exactly. If it does not, GetProperty returns Nothing and GetValue throws, which
                ' ends the method before the solve.
                Array10pos(i, j) = oingred.GetType().GetProperty(propName).GetValue(oingred, Nothing)
                ' ia and ja give property i two blocks of n_feed slots after the sum row entries,
                ' one on row ia(K2+k-1)+1+2*i and one on row +2+2*i. Example with 2 feeds and 1
                ' property: K2 is 9 and k is 2, so feed 1 goes to slot 11 on row 6 and to slot 13
                ' on row 7, that property's maximum and minimum rows.
                ja(j + k + K2 - 1 + 2 * i * n_feed) = j
                ia(j + k + K2 - 1 + 2 * i * n_feed) = ia(K2 + k - 1) + 1 + 2 * i
                ar(j + k + K2 - 1 + i * n_feed) = Array10pos(i, j)
                ia(j + k + K2 + n_feed - 1 + 2 * i * n_feed) = ia(K2 + k - 1) + 2 + 2 * i
                ja(j + k + K2 + n_feed - 1 + 2 * i * n_feed) = j
                ar(j + k + K2 + (-1) + i * n_feed + n_prop * n_feed) = Array10pos(i, j)
            Next
        Next
        ' The arrays go over whole, element 0 unused. The count must equal the number of slots
        ' filled above, or the solver reads unset entries.
        GlpkInterop.glp_load_matrix(lp, (2 * n_feed + 1 + 2 * n_prop) * n_feed, ia, ja, ar)

        Dim parm As GlpkInterop.SimplexControl
        ' glp_init_smcp fills every simplex control field with its defaults. The assignments below
        ' then override only the iteration limit, the time limit and the primal feasibility
        ' tolerance.
        GlpkInterop.glp_init_smcp(parm)

        '# Set solver parameters
        parm.it_lim = CLng(Convert.ToDouble(Me.TextBox1.Text, System.Globalization.CultureInfo.InvariantCulture))
        ' The text boxes are parsed with the invariant culture, so the decimal separator is '.'
        ' whatever the user's settings, and CLng rounds to a whole number. GLPK reads tm_lim in
        ' milliseconds.
        parm.tm_lim = CLng(Convert.ToDouble(Me.TextBox2.Text, System.Globalization.CultureInfo.InvariantCulture))
        parm.tol_bnd = Convert.ToDouble(Me.TextBox3.Text, System.Globalization.CultureInfo.InvariantCulture)
        Dim simplexResult As Long
        ' A return of 0 only means the search ended normally; the solution status is read
        ' separately below. Nonzero codes are matched against the GLP_E values in the outer Else.
        simplexResult = GlpkInterop.glp_simplex(lp, parm)

        If simplexResult = 0 Then
            Dim status As Integer
            status = GlpkInterop.glp_get_status(lp)
            ' Only an optimal status updates the grid, builds the three reports and writes the
            ' files. The other listed statuses just show a message and blank TextBox4 and
            ' TextBox5.
            If status = GlpkInterop.GLP_OPT Then '# solver found optimun solution
                ' dmfeed keeps each selected feed's DM value from before the solve, indexed by
                ' position in MixFeedSelected, for the Given DM % column of the solution report.
                Dim dmfeed(n_feed) As Decimal
                h = 0
                For h = 0 To n_feed - 1
                    g = MixFeedSelected(h)
                    ' The column value is a share, so it is scaled back to a percent: a share of
                    ' 0.35 is written as 35. The old value is read into dmfeed before this
                    ' overwrite, so these lines must keep their order.
                    tempval = CDec(GlpkInterop.glp_get_col_prim(lp, h + 1) * 100)
                    dmfeed(h) = C1TrueDBGrid2(g, MixFeed_DM)
                    C1TrueDBGrid2(g, MixFeed_DM) = tempval
                Next

                '##Alter the DM of not selected feeds
                ' Unchecked feeds get 0, so the DM column of the whole grid describes only the
                ' optimized mix.
                For j = 0 To C1TrueDBGrid2.RowCount - 1
                    If C1TrueDBGrid2(j, MixFeed_Checked) = False Then
                        C1TrueDBGrid2(j, MixFeed_DM) = 0
                    End If
                Next

                '##feed prop calculations
                Dim solution As Single = GlpkInterop.glp_get_obj_val(lp)
                ' Both values are narrowed to Single for the message and the text boxes. The
                ' report headings below call GLPK again and print the full Double.
                Dim iterations As Single = GlpkInterop.glp_get_it_cnt(lp)

                MessageBox.Show("Optimal solution was found." & Environment.NewLine & Environment.NewLine & "Solution  : " & Format(solution, FeedNavFields_FormatString) & Environment.NewLine & "Iterations: " & iterations.ToString, "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Called only after every DM cell, selected or not, has been rewritten.
                UpdateGrids()
                TextBox4.Text = Format(solution, FeedNavFields_FormatString)
                TextBox5.Text = iterations

                Dim oPH As New C1.C1Preview.RenderTable
                Dim oPF As New C1.C1Preview.RenderTable
                ' MainPageHeader fills oPH, which then becomes this document's page header.
                MainPageHeader(oPH)
                With C1PrintDocument1
                    ' With CheckBox2 ticked the document is emptied first. Otherwise the new
                    ' tables are added to what it already holds, the first one starting on a new
                    ' page because of BreakBefore.
                    If CheckBox2.Checked Then
                        .Clear()
                    End If
                    .PageLayout.PageSettings.Landscape = True                 'Landscape
                    Dim heightCPP As Single = .ConvertUnit(.PageLayout.PageSettings.Height, Global.C1.C1Preview.UnitTypeEnum.Inch)
                    ' The margins centre a 10 by 6.5 inch area. A landscape letter page, 11 by 8.5
                    ' inches, gets 1 inch top and bottom and 0.5 inch left and right. The
                    ' invariant culture keeps a decimal point in the unit string.
                    .PageLayout.PageSettings.TopMargin = ((heightCPP - (6.5)) / 2).ToString(CultureInfo.InvariantCulture) & "in"                      'Page Margins
                    .PageLayout.PageSettings.BottomMargin = ((heightCPP - (6.5)) / 2).ToString(CultureInfo.InvariantCulture) & "in"
                    Dim widthCPP As Single = .ConvertUnit(.PageLayout.PageSettings.Width, Global.C1.C1Preview.UnitTypeEnum.Inch)
                    .PageLayout.PageSettings.LeftMargin = ((widthCPP - (10)) / 2).ToString(CultureInfo.InvariantCulture) & "in"
                    .PageLayout.PageSettings.RightMargin = ((widthCPP - (10)) / 2).ToString(CultureInfo.InvariantCulture) & "in"

                    .PageLayout.PageHeader = oPH
                    .PageLayout.PageHeader.style.FontBold = True
                End With
                C1PrintDocument1.StartDoc()

                ' Four-column heading block with report name, time, engine, iteration count and
                ' objective value, drawn before the matrix table.
                Dim objTable As New C1.C1Preview.RenderTable(C1PrintDocument1)
                With objTable
                    .BreakBefore = BreakEnum.Page
                    With .Cols(0).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(1).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(2).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(3).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With

                    .Cols(0).Width = "40%"
                    .Cells(0, 0).Text = "Report   : Constraints and Objective Matrix"
                    .Cells(1, 0).Text = "Date/Time: " & Format(Now, "MMM dd, yyyy hh:mm:ss")
                    .Cells(0, 2).Text = "Engine: GLPK 4.65"

                    .Cells(1, 2).Text = "Method: Simplex"
                    .Cells(0, 3).Text = "Iterations: " & GlpkInterop.glp_get_it_cnt(lp)
                    .Cells(1, 3).Text = "Solution  : " & GlpkInterop.glp_get_obj_val(lp)

                    .Cells(2, 0).Text = Environment.NewLine & Environment.NewLine & Environment.NewLine

                End With
                C1PrintDocument1.RenderBlock(objTable)

                Dim p As Integer = 0
                Dim q As Integer = 0
                Dim k_row As Integer = 0
                Dim k_col As Integer = 0


                '#  solving objective function
                '#................................................................

                Dim objetiveTable As New C1.C1Preview.RenderTable
                ' objetiveTable lays out the model by LP row. Column 0 holds labels, columns 1 to
                ' n_feed the coefficients, column n_feed+1 the relation sign and column n_feed+2
                ' the right-hand side.
                C1PrintDocument1.Body.Children.Add(objetiveTable)
                With objetiveTable
                    With .Style
                        .FontName = "Consolas"
                        .FontSize = 8
                        .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                    End With
                    .Cells(0, 0).Text = "OBJECTIVE FUNCTION"
                    With .Cols(0)
                        .SizingMode = C1.C1Preview.TableSizingModeEnum.Fixed
                        .Style.FontBold = True
                        .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                    End With
                    .Rows(0).Style.Borders.Bottom = Global.C1.C1Preview.LineDef.Default
                End With

                k_row = 1
                ' Feed names label rows 1 to n_feed, the feed maximum rows; the minimum rows and
                ' the sum row keep an empty label.
                Do While (p <= n_feed - 1)
                    q = MixFeedSelected(p)
                    objetiveTable.Cells(p + 1, 0).Text = C1TrueDBGrid2(q, MixFeed_Name)
                    p += 1
                    k_row += 1
                Loop
                '##  Solving table of constraints
                ' line 1 of the table

                p = 2 * n_feed + 1
                k_row = 1
                q = 0
                ' Each acronym goes on its property's maximum row, 2*n_feed+1+k_row, as the maxima
                ' come before the minima. Example: with 2 feeds and 2 properties, rows 6 and 7.
                Do While (k_col <= n_prop - 1)
                    q = MixPropSelected(k_col)
                    objetiveTable.Cells(p + k_row, 0).Text = Me.C1TrueDBGrid1(q, MixProperty_Acronym)
                    objetiveTable.Cells(p + k_row, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left

                    k_col += 1
                    k_row += 1
                Loop


                '###############################################################################
                '# Constraint matrix coefficients
                p = 0
                k_row = 1
                ' Reads ar in slot order, n_feed slots per table row, so table row i shows slots
                ' (i-1)*n_feed+1 to i*n_feed. This matches the row-major order used for the feed
                ' and sum rows: with 2 feeds, row 5 shows slots 9 and 10, both 1.
                For i = 1 To GlpkInterop.glp_get_num_rows(lp)
                    For j = 1 To GlpkInterop.glp_get_num_cols(lp)
                        ' The column style is set again on every row pass, with the same result
                        ' each time.
                        With objetiveTable.Cols(j).Style
                            .FontName = "Consolas" : .FontSize = 8
                            .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                        End With
                        objetiveTable.Cells(i, j).Text = Format(ar(k_row), FeedNavFields_FormatString)
                        k_row += 1
                    Next
                Next

                '# showing   cons. coefficient ubound
                p = 0
                With objetiveTable.Cols(n_feed + 1).Style
                    .FontName = "Consolas" : .FontSize = 8
                    .FontBold = False
                    .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
                End With
                With objetiveTable.Cols(n_feed + 2).Style
                    .FontName = "Consolas" : .FontSize = 8
                    .FontBold = False
                End With
                For i = 1 To GlpkInterop.glp_get_num_rows(lp)
                    ' The sign comes from each row's bound type as set above: GLP_UP rows show <=,
                    ' GLP_LO rows show >= and the fixed sum row shows =.
                    If GlpkInterop.glp_get_row_type(lp, i) = GlpkInterop.GLP_UP Then objetiveTable.Cells(i, n_feed + 1).Text = "<="
                    If GlpkInterop.glp_get_row_type(lp, i) = GlpkInterop.GLP_LO Then objetiveTable.Cells(i, n_feed + 1).Text = ">="
                    If GlpkInterop.glp_get_row_type(lp, i) = GlpkInterop.GLP_FX Then objetiveTable.Cells(i, n_feed + 1).Text = "="
                Next
                p = 0
                For i = 1 To n_feed
                    ' These bounds are read back from GLPK, so feed limits show as shares (0.4)
                    ' rather than the grid's percent (40).
                    objetiveTable.Cells(i, n_feed + 2).Text = Format(GlpkInterop.glp_get_row_ub(lp, i), FeedNavFields_FormatString)
                    objetiveTable.Cells(i + n_feed, n_feed + 2).Text = Format(GlpkInterop.glp_get_row_lb(lp, i + n_feed), FeedNavFields_FormatString)
                Next

                ' The sum row's right-hand side is written as the literal 1, the value fixed on
                ' row 2*n_feed+1.
                objetiveTable.Cells(2 * n_feed + 1, n_feed + 2).Text = 1

                'constraints, constrained products
                p = 0
                k_row = 2 * n_feed + 1
                For i = 1 To n_prop
                    ' Property bounds are read from the rows set in the second bounds loop: maxima
                    ' at 2*n_feed+1+i, and minima n_prop rows later.
                    objetiveTable.Cells(i + k_row, n_feed + 2).Text = Format(GlpkInterop.glp_get_row_ub(lp, i + k_row), FeedNavFields_FormatString)
                    objetiveTable.Cells(i + k_row + n_prop, n_feed + 2).Text = Format(GlpkInterop.glp_get_row_lb(lp, i + k_row + n_prop), FeedNavFields_FormatString)

                Next

                ' Shades every second table row, starting from row 0.
                For j = 0 To objetiveTable.Rows.Count - 1 Step 2
                    objetiveTable.Rows(j).Style.BackColor = Color.WhiteSmoke
                Next

                With C1PrintDocument1
                    ' MainPageFooter is called once for each page the document holds at this
                    ' point, always on the same oPF. oPF is then set as the footer before EndDoc
                    ' and Generate lay the document out.
                    For j = 0 To .Pages.Count - 1
                        MainPageFooter(oPF)
                    Next
                    .PageLayout.PageFooter = oPF
                    .PageLayout.PageFooter.style.TextColor = Color.Black
                    .PageLayout.PageFooter.style.FontBold = True
                    .PageLayout.PageFooter.style.FontName = "Consolas"
                    .PageLayout.PageFooter.style.FontSize = 8
                    .EndDoc()
                    .Generate()
                End With

                '#Write solution
                '#...............................................................................

                Dim oPH2 As New C1.C1Preview.RenderTable
                Dim oPF2 As New C1.C1Preview.RenderTable
                MainPageHeader(oPH2)
                With C1PrintDocument2
                    If CheckBox2.Checked Then
                        .Clear()
                    End If
                    Dim heightCPP As Single = .ConvertUnit(.PageLayout.PageSettings.Height, Global.C1.C1Preview.UnitTypeEnum.Inch)
                    ' Landscape is not set for this document. The margins centre a 6.5 by 10 inch
                    ' area, so a portrait letter page of 8.5 by 11 inches gets 0.5 inch top and
                    ' bottom and 1 inch left and right.
                    .PageLayout.PageSettings.TopMargin = ((heightCPP - (10)) / 2).ToString(CultureInfo.InvariantCulture) & "in"                      'Page Margins
                    .PageLayout.PageSettings.BottomMargin = ((heightCPP - (10)) / 2).ToString(CultureInfo.InvariantCulture) & "in"
                    Dim widthCPP As Single = .ConvertUnit(.PageLayout.PageSettings.Width, Global.C1.C1Preview.UnitTypeEnum.Inch)
                    .PageLayout.PageSettings.LeftMargin = ((widthCPP - (6.5)) / 2).ToString(CultureInfo.InvariantCulture) & "in"
                    .PageLayout.PageSettings.RightMargin = ((widthCPP - (6.5)) / 2).ToString(CultureInfo.InvariantCulture) & "in"

                    .PageLayout.PageHeader = oPH2
                    .PageLayout.PageHeader.style.FontBold = True
                End With
                C1PrintDocument2.StartDoc()

                Dim objTable2 As New C1.C1Preview.RenderTable(C1PrintDocument2)
                With objTable2
                    .BreakBefore = BreakEnum.Page
                    With .Cols(0).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(1).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(2).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(3).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    ' Heading block as in the first report, except that the date cell spans two
                    ' columns.
                    .Cells(0, 0).Text = "Report   : Solution"
                    .Cells(1, 0).Text = "Date/Time: " & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                    .Cells(1, 0).SpanCols = 2
                    .Cells(0, 2).Text = "Engine: GLPK 4.65"
                    .Cells(1, 2).Text = "Method: Simplex"
                    .Cells(0, 3).Text = "Iterations: " & GlpkInterop.glp_get_it_cnt(lp)
                    .Cells(1, 3).Text = "Solution  : " & GlpkInterop.glp_get_obj_val(lp)

                    '#table of production cells
                    With .Cells(5, 0)
                        .SpanCols = 2
                        .Text = Environment.NewLine & "Variable Cells" & Environment.NewLine
                        .style.FontSize = 10
                        .style.FontBold = True
                        .style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                    End With
                    .Cells(6, 0).SpanCols = 2
                    .Cells(6, 0).Text = "Feed Name"
                    .Cells(6, 0).style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left

                    ' Given DM % shows dmfeed, the value from before the solve. Optimal DM% reads
                    ' the grid after the write-back, in percent.
                    .Cells(6, 2).Text = "Given DM %"
                    .Cells(6, 2).style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

                    .Cells(6, 3).Text = "Optimal DM%"
                    .Cells(6, 3).style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                    With .Rows(6).Style
                        .FontSize = 9
                        .FontBold = True
                        .Borders.Bottom = Global.C1.C1Preview.LineDef.Default
                    End With


                    p = 0
                    q = 0
                    k_row = 1
                    Do While (p <= n_feed - 1)
                        ' Feed p goes on report row p+7, directly under the header row 6.
                        q = MixFeedSelected(p)

                        .Cells(p + 7, 0).SpanCols = 2
                        .Cells(p + 7, 0).Text = C1TrueDBGrid2(q, MixFeed_Name)

                        .Cells(p + 7, 2).Text = Format(dmfeed(p), FeedNavFields_FormatString)
                        With .Cells(p + 7, 2).Style : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With
                        .Cells(p + 7, 3).Text = Format(C1TrueDBGrid2(q, MixFeed_DM), FeedNavFields_FormatString)
                        With .Cells(p + 7, 3).Style : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With
                        p += 1
                        k_row += 1
                    Loop


                    ''pintar columnas
                    For j = 6 To p + 6 Step 2
                        ' p equals n_feed after the loop, so shading runs over even rows from the
                        ' header row 6 through row n_feed+6.
                        .Rows(j).Style.BackColor = Color.WhiteSmoke
                    Next

                    '##Constraint elements
                    ''line 1
                    Dim t_cons As Integer = 7 + n_feed
                    ' t_cons, 7+n_feed, is the first row after the feed list. The constraint block
                    ' starts there with a heading, then a column header at t_cons+1 and data from
                    ' t_cons+2.
                    With .Cells(t_cons, 0)
                        .SpanCols = 2
                        .Text = Environment.NewLine & "Constraint Cells" & Environment.NewLine
                        .style.FontSize = 10
                        .style.FontBold = True
                        .style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                    End With
                    .Cells(t_cons + 1, 0).SpanCols = 2
                    .Cells(t_cons + 1, 0).Text = "Constraint Name"
                    .Cells(t_cons + 1, 0).style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left

                    .Cells(t_cons + 1, 2).Text = "Cell Value"
                    .Cells(t_cons + 1, 2).style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

                    .Cells(t_cons + 1, 3).Text = "Slack"
                    .Cells(t_cons + 1, 3).style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                    With .Rows(t_cons + 1).Style
                        .FontSize = 9
                        .FontBold = True
                        .Borders.Bottom = Global.C1.C1Preview.LineDef.Default
                    End With

                    '#
                    p = 0
                    k_row = 1
                    q = 0
                    Do While (p <= n_feed - 1)
                        q = MixFeedSelected(p)

                        ' Each feed takes two report rows, its maximum at t_cons+2+2p and its
                        ' minimum one row lower, the same pairing the results loop below uses.
                        .Cells(2 * p + t_cons + 2, 0).SpanCols = 2
                        .Cells(2 * p + t_cons + 2, 0).Text = C1TrueDBGrid2(q, MixFeed_Name)
                        .Cells(2 * p + t_cons + 2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left

                        ' Slack to the maximum, in the grid's percent: a Max of 40 with an optimal
                        ' DM of 25 gives 15.
                        .Cells(2 * p + t_cons + 2, 3).Text = Format(C1TrueDBGrid2(q, MixFeed_Max) - C1TrueDBGrid2(q, MixFeed_DM), FeedNavFields_FormatString)
                        With .Cells(2 * p + t_cons + 2, 3).Style : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With

                        ' k_row is always p+1 here, so this is row t_cons+3+2p, the minimum row of
                        ' the pair, and the slack is DM minus Min.
                        .Cells(t_cons + 2 + (p + k_row), 3).Text = Format(C1TrueDBGrid2(q, MixFeed_DM) - C1TrueDBGrid2(q, MixFeed_Min), FeedNavFields_FormatString)
                        With .Cells(t_cons + 2 + (p + k_row), 3).Style : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With

                        p += 1
                        k_row += 1
                    Loop
                    ' After the loop p is n_feed and k_row is n_feed+1, so the border goes under
                    ' row t_cons+2+2*n_feed, the report row of the sum constraint.
                    .Rows(t_cons + 2 + (p + k_row) - 1).Style.Borders.Bottom = Global.C1.C1Preview.LineDef.Default
                    '##
                    p = 2 * n_feed
                    k_row = 1
                    q = 0
                    k_col = 0
                    Do While (k_col <= n_prop - 1)
                        q = MixPropSelected(k_col)

                        ' Property k's acronym lands on row t_cons+3+2*n_feed+2*k, after the sum
                        ' row, and each property uses the same two-row scheme as the feeds.
                        .Cells(p + k_col + k_row + t_cons + 2, 0).Text = Me.C1TrueDBGrid1(q, MixProperty_Acronym)
                        With .Cells(p + k_col + k_row + t_cons + 2, 0).Style
                            .FontBold = True
                            .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                        End With

                        ' glp_get_row_prim(lp, p+1+k_row) reads row 2*n_feed+2+k, the property's
                        ' maximum row, whose activity is the blend's weighted property value. The
                        ' maximum slack goes on the second row of the pair and the minimum slack
                        ' on the acronym row.
                        .Cells(p + k_col + k_row + t_cons + 3, 3).Text = Format(C1TrueDBGrid1(q, MixProperty_MaxValue) - GlpkInterop.glp_get_row_prim(lp, p + 1 + k_row), FeedNavFields_FormatString)
                        With .Cells(p + k_col + k_row + t_cons + 3, 3).Style : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With


                        .Cells(p + k_col + k_row + t_cons + 2, 3).Text = Format(GlpkInterop.glp_get_row_prim(lp, p + 1 + k_row) - C1TrueDBGrid1(q, MixProperty_MinValue), FeedNavFields_FormatString)
                        With .Cells(p + k_col + k_row + t_cons + 2, 3).Style : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With

                        k_col += 1
                        k_row += 1

                    Loop

                    '#table results solution(n)#############################################################################
                    p = 0
                    ' Loops once per LP row, 2*n_feed+1+2*n_prop times, filling the Cell Value
                    ' column from row t_cons+2.
                    Do While (p < GlpkInterop.glp_get_num_rows(lp))
                        ' Report rows pair each feed's and property's maximum and minimum, while the
                        ' solver rows group them, so the report row p shows solver row
                        ' p \ 2 + 1 for a feed, 2*n_feed+1 for the sum and 2*n_feed+2+k for property k.
                        .Cells(p + t_cons + 2, 2).Text = Format(GlpkInterop.glp_get_row_prim(lp, If(p < 2 * n_feed, p \ 2 + 1, n_feed + 1 + (p + 1) \ 2)), FeedNavFields_FormatString)
                        With .Cells(p + t_cons + 2, 2).Style : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With
                        p += 1
                    Loop

                    'pintar columnas
                    For j = t_cons + 1 To p + t_cons + 2 Step 2
                        ' Shades every second row from the constraint header row through the last
                        ' results row.
                        .Rows(j).Style.BackColor = Color.WhiteSmoke
                    Next
                End With
                With C1PrintDocument2
                    .RenderBlock(objTable2)

                    For j = 0 To .Pages.Count - 1
                        MainPageFooter(oPF2)
                    Next
                    .PageLayout.PageFooter = oPF2
                    .PageLayout.PageFooter.style.TextColor = Color.Black
                    .PageLayout.PageFooter.style.FontBold = True
                    .PageLayout.PageFooter.style.FontName = "Consolas"
                    .PageLayout.PageFooter.style.FontSize = 8
                    .EndDoc()
                    .Generate()
                End With


                '#Write sensitivity
                Dim oPH3 As New C1.C1Preview.RenderTable
                Dim oPF3 As New C1.C1Preview.RenderTable
                MainPageHeader(oPH3)
                With C1PrintDocument3
                    If CheckBox2.Checked Then
                        .Clear()
                    End If
                    Dim heightCPP As Single = .ConvertUnit(.PageLayout.PageSettings.Height, Global.C1.C1Preview.UnitTypeEnum.Inch)
                    ' Same page setup as the solution report: a centred 6.5 by 10 inch area.
                    .PageLayout.PageSettings.TopMargin = ((heightCPP - (10)) / 2).ToString(CultureInfo.InvariantCulture) & "in"                      'Page Margins
                    .PageLayout.PageSettings.BottomMargin = ((heightCPP - (10)) / 2).ToString(CultureInfo.InvariantCulture) & "in"
                    Dim widthCPP As Single = .ConvertUnit(.PageLayout.PageSettings.Width, Global.C1.C1Preview.UnitTypeEnum.Inch)
                    .PageLayout.PageSettings.LeftMargin = ((widthCPP - (6.5)) / 2).ToString(CultureInfo.InvariantCulture) & "in"
                    .PageLayout.PageSettings.RightMargin = ((widthCPP - (6.5)) / 2).ToString(CultureInfo.InvariantCulture) & "in"

                    .PageLayout.PageHeader = oPH3
                    .PageLayout.PageHeader.style.FontBold = True
                End With
                C1PrintDocument3.StartDoc()

                ' Six-column heading block; the extra columns line up with the allowable increase
                ' and decrease columns of the table below.
                Dim objTable3 As New C1.C1Preview.RenderTable(C1PrintDocument3)
                With objTable3
                    .BreakBefore = BreakEnum.Page
                    With .Cols(0).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(1).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(2).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(3).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(4).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    With .Cols(5).style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = AlignHorzEnum.Left : End With
                    .Cells(0, 0).Text = "Report   : Sensitivity"
                    .Cells(0, 0).SpanCols = 3
                    .Cells(1, 0).Text = "Date/Time: " & Format(Now, "MMM dd, yyyy - hh:mm:ss")
                    .Cells(1, 0).SpanCols = 3
                    .Cells(0, 3).Text = "Engine: GLPK 4.65"
                    .Cells(0, 3).SpanCols = 2
                    .Cells(1, 3).Text = "Method: Simplex"
                    .Cells(0, 5).Text = "Iterations: " & GlpkInterop.glp_get_it_cnt(lp)
                    .Cells(1, 5).Text = "Solution  : " & GlpkInterop.glp_get_obj_val(lp)
                End With
                C1PrintDocument3.RenderBlock(objTable3)

                Dim objTable3A As New C1.C1Preview.RenderTable
                ' objTable3A holds a variable section for the feeds and a constraints section laid
                ' out with the same two-rows-per-limit scheme as the solution report.
                C1PrintDocument3.Body.Children.Add(objTable3A)
                With objTable3A
                    .Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Fixed
                    With .Cols(0).Style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = True : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left : End With
                    With .Cols(1).Style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With
                    With .Cols(2).Style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With
                    With .Cols(3).Style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With
                    With .Cols(4).Style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With
                    With .Cols(5).Style : .FontName = "Consolas" : .FontSize = 8 : .FontBold = False : .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right : End With

                    With .Cells(2, 0)
                        .SpanCols = 2
                        .Text = Environment.NewLine & "Variable Cells" & Environment.NewLine
                        .Style.FontSize = 10
                        .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                    End With

                    .Cells(3, 0).Text = "Feed"
                    .Cells(3, 0).Style.FontBold = True
                    .Cells(4, 0).Text = "Name"
                    .Cells(4, 0).Style.FontBold = True

                    .Cells(3, 1).Text = "Final"
                    .Cells(3, 1).Style.FontBold = True
                    .Cells(4, 1).Text = "Value"
                    .Cells(4, 1).Style.FontBold = True

                    .Cells(3, 2).Text = "Reduced"
                    .Cells(3, 2).Style.FontBold = True
                    .Cells(4, 2).Text = "Cost"
                    .Cells(4, 2).Style.FontBold = True

                    .Cells(3, 3).Text = "Objective"
                    .Cells(3, 3).Style.FontBold = True
                    .Cells(4, 3).Text = "Coeffic."
                    .Cells(4, 3).Style.FontBold = True

                    .Cells(3, 4).Text = "Allowable"
                    .Cells(3, 4).Style.FontBold = True
                    .Cells(4, 4).Text = "Increase"
                    .Cells(4, 4).Style.FontBold = True

                    .Cells(3, 5).Text = "Allowable"
                    .Cells(3, 5).Style.FontBold = True
                    .Cells(4, 5).Text = "Decrease"
                    .Cells(4, 5).Style.FontBold = True

                    With .Rows(3).Style
                        .FontSize = 15
                        .FontBold = True
                    End With
                    With .Rows(4).Style
                        .FontSize = 20
                        .FontBold = True
                        .Borders.Bottom = Global.C1.C1Preview.LineDef.Default
                    End With
                    '#feeds values
                    p = 0
                    k_row = 1
                    q = 0
                    Do While (p <= n_feed - 1)
                        q = MixFeedSelected(p)
                        .Cells(p + 5, 0).Text = C1TrueDBGrid2(q, MixFeed_Name)
                        ' Final Value is the optimized DM percent written back to the grid above.
                        .Cells(p + 5, 1).Text = Format(C1TrueDBGrid2(q, MixFeed_DM), FeedNavFields_FormatString)

                        ' Reduced cost is written as the fixed value 0 rather than read from GLPK,
                        ' and the two Allowable columns get no text for feeds.
                        .Cells(p + 5, 2).Text = 0

                        .Cells(p + 5, 3).Text = Format(C1TrueDBGrid2(q, MixFeed_Price), FeedNavFields_FormatString)

                        p += 1
                        k_row += 1
                    Loop
                    'pintar columnas
                    Dim t_cons As Integer = 5 + n_feed
                    ' The header rows 3 and 4 are shaded, then feed rows on even row numbers from
                    ' 6; p equals n_feed here.
                    .Rows(3).Style.BackColor = Color.WhiteSmoke
                    .Rows(4).Style.BackColor = Color.WhiteSmoke
                    For j = 6 To p + 4 Step 2
                        .Rows(j).Style.BackColor = Color.WhiteSmoke
                    Next
                    '##Constraint elements
                    ''line 1
                    With .Cells(t_cons, 0)
                        .SpanCols = 2
                        .Text = Environment.NewLine & "Constraints" & Environment.NewLine
                        .Style.FontSize = 10
                        .Style.FontBold = True
                        .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                    End With

                    ' The constraints block starts at t_cons = 5+n_feed: heading at t_cons, two
                    ' header rows at t_cons+1 and t_cons+2, and data from 8+n_feed.
                    .Cells(t_cons + 1, 0).Text = "Constraint"
                    .Cells(t_cons + 1, 0).Style.FontBold = True

                    .Cells(t_cons + 2, 0).Text = "Name"
                    .Cells(t_cons + 2, 0).Style.FontBold = True


                    .Cells(t_cons + 1, 1).Text = "Final"
                    .Cells(t_cons + 1, 1).Style.FontBold = True
                    .Cells(t_cons + 2, 1).Text = "Value"
                    .Cells(t_cons + 2, 1).Style.FontBold = True


                    .Cells(t_cons + 1, 2).Text = "Shadow"
                    .Cells(t_cons + 1, 2).Style.FontBold = True
                    .Cells(t_cons + 2, 2).Text = "Price"
                    .Cells(t_cons + 2, 2).Style.FontBold = True


                    .Cells(t_cons + 1, 3).Text = "Constr."
                    .Cells(t_cons + 1, 3).Style.FontBold = True
                    .Cells(t_cons + 2, 3).Text = "RHS"
                    .Cells(t_cons + 2, 3).Style.FontBold = True


                    .Cells(t_cons + 1, 4).Text = "Allowable"
                    .Cells(t_cons + 1, 4).Style.FontBold = True
                    .Cells(t_cons + 2, 4).Text = "Increase"
                    .Cells(t_cons + 2, 4).Style.FontBold = True


                    .Cells(t_cons + 1, 5).Text = "Allowable"
                    .Cells(t_cons + 1, 5).Style.FontBold = True
                    .Cells(t_cons + 2, 5).Text = "Decrease"
                    .Cells(t_cons + 2, 5).Style.FontBold = True

                    With .Rows(t_cons + 1).Style
                        .FontSize = 9
                        .FontBold = True
                        .BackColor = Color.WhiteSmoke
                    End With
                    With .Rows(t_cons + 2).Style
                        .FontSize = 9
                        .FontBold = True
                        .BackColor = Color.WhiteSmoke
                    End With
                    .Rows(t_cons + 2).Style.Borders.Bottom = Global.C1.C1Preview.LineDef.Default

                    ' Data rows start at 8+n_feed, right after the two header rows. Each feed name
                    ' goes on its maximum row, every second row, leaving the minimum row below it
                    ' empty.
                    t_cons = 8 + n_feed
                    p = 0
                    k_row = 1
                    q = 0
                    Do While (p <= n_feed - 1)
                        q = MixFeedSelected(p)

                        .Cells(2 * p + t_cons, 0).Text = C1TrueDBGrid2(q, MixFeed_Name)
                        .Cells(2 * p + t_cons, 0).Style.FontBold = True

                        k_row += 1
                        p += 1
                    Loop
                    ' The border falls under row 8+3*n_feed, the sum constraint's row in this
                    ' layout.
                    .Rows(2 * p + t_cons).Style.Borders.Bottom = Global.C1.C1Preview.LineDef.Default

                    ' With k_row and k_col both counting up, property k's acronym lands on row
                    ' 9+3*n_feed+2*k, one pair of rows per property after the sum row. In this
                    ' method only the name column of the constraints block gets text.
                    t_cons = 9 + n_feed

                    p = 2 * n_feed
                    k_row = 0
                    q = 0
                    k_col = 0

                    Do While (k_col <= n_prop - 1)
                        q = MixPropSelected(k_col)

                        .Cells(p + k_col + k_row + t_cons, 0).Text = Me.C1TrueDBGrid1(q, MixProperty_Acronym)

                        k_col += 1
                        k_row += 1
                    Loop

                    'pintar columnas
                    p = 0
                    t_cons = 8 + n_feed
                    ' Each data row from 8+n_feed, one per LP row, gets right alignment and normal
                    ' weight as its row style.
                    Do While (p < GlpkInterop.glp_get_num_rows(lp))
                        With .Rows(p + t_cons).Style
                            .FontBold = False
                            .TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                        End With
                        p += 1
                    Loop

                    ' p is now the LP row count, so shading covers every second row from 8+n_feed
                    ' to the end of the constraint rows.
                    For j = n_feed + 8 To p + 8 + n_feed Step 2
                        .Rows(j).Style.BackColor = Color.WhiteSmoke
                    Next

                End With

                With C1PrintDocument3

                    .RenderBlock(objTable3A)

                    For j = 0 To .Pages.Count - 1
                        MainPageFooter(oPF3)
                    Next
                    .PageLayout.PageFooter = oPF3
                    .PageLayout.PageFooter.style.TextColor = Color.Black
                    .PageLayout.PageFooter.style.FontBold = True
                    .PageLayout.PageFooter.style.FontName = "Consolas"
                    .PageLayout.PageFooter.style.FontSize = 8
                    .EndDoc()
                    .Generate()
                End With


                ' These files are written only on an optimal solve. On any other outcome they are
                ' not written, and the previews opened below stay empty.
                GlpkInterop.glp_write_mps(lp, GlpkInterop.GLP_MPS_FILE, IntPtr.Zero, tempmps)
                ' glp_print_sol writes the basic solution as GLPK's readable report.
                GlpkInterop.glp_print_sol(lp, tempbase)
                ' Writes the model in CPLEX LP format; IntPtr.Zero passes no control parameters,
                ' so GLPK uses its defaults.
                GlpkInterop.glp_write_lp(lp, IntPtr.Zero, tempxlp)

                '#Clear memory
                GlpkInterop.glp_delete_prob(lp)

            Else
                ' For these statuses the problem is not written out, and the text boxes are
                ' blanked so they do not keep a previous run's result.
                If status = GlpkInterop.GLP_UNDEF Then
                    MessageBox.Show("Solution is undefined", "Mix Optimizer - GPLK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextBox4.Text = ""
                    TextBox5.Text = ""
                ElseIf status = GlpkInterop.GLP_FEAS Then
                    MessageBox.Show("Solution is feasible, but not optimal", "Mix Optimizer - GPLK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextBox4.Text = ""
                    TextBox5.Text = ""
                ElseIf status = GlpkInterop.GLP_INFEAS Then
                    MessageBox.Show("Solution is infeasible", "Mix Optimizer - GPLK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextBox4.Text = ""
                    TextBox5.Text = ""
                ElseIf status = GlpkInterop.GLP_NOFEAS Then
                    MessageBox.Show("No feasible solution exists", "Mix Optimizer - GPLK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextBox4.Text = ""
                    TextBox5.Text = ""
                ElseIf status = GlpkInterop.GLP_UNBND Then
                    MessageBox.Show("Solution is unbounded", "Mix Optimizer - GPLK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextBox4.Text = ""
                    TextBox5.Text = ""

                End If

            End If

        Else

            ' A nonzero return from glp_simplex means the search failed or stopped early. Each
            ' listed GLP_E code gets its own message, and a code not listed shows none.
            If simplexResult = GlpkInterop.GLP_EBADB Then
                MessageBox.Show("Unable to start the search, because the initial basis speci" & vbFormFeed & "ed in the problem object is invalid" & _
                                "|" & "the number of basic (auxiliary and structural) " & "variables is not the same as the number of rows in" & " the problem object", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_ESING Then
                MessageBox.Show("Unable to start the search, because the basis " & "matrix corresponding to the initial basis is singu" & "lar within the working precision.", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_ECOND Then
                MessageBox.Show("Unable to start the search, because the basis " & "matrix corresponding to the initial basis is ill-c" & "onditioned, i.e. its condition number is too large.", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_EBOUND Then
                MessageBox.Show("Unable to start the search, because some double-" & "bounded (auxiliary or structural) variables have inco" & "rrect bounds.", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_EFAIL Then
                MessageBox.Show("The search was prematurely terminated due to the sol" & "ver failure.", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_EOBJLL Then
                MessageBox.Show("The search was prematurely terminated, because the o" & "bjective function being maximized has reached its lower" & " limit and continues decreasing (the dual simplex only).", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_EOBJUL Then
                MessageBox.Show("The search was prematurely terminated, because the o" & "bjective function being minimized has reached its uppe" & "r limit and continues increasing (the dual simplex only).", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_EITLIM Then
                MessageBox.Show("The search was prematurely terminated, because the s" & "implex iteration limit has been exceeded.", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_ETMLIM Then
                MessageBox.Show("The search was prematurely terminated, because the t" & "ime limit has been exceeded.", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_ENOPFS Then
                MessageBox.Show("The LP problem instance has no primal feasible solut" & "ion (only if the LP presolver is used).", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf simplexResult = GlpkInterop.GLP_ENODFS Then
                MessageBox.Show("The LP problem instance has no dual feasible solutio" & "n (only if the LP presolver is used).", "Mix Optimizer - GLPK 4.65", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' All three reports are emptied after a failed solve, so no report from an earlier run
            ' stays in the documents.
            C1PrintDocument1.Clear()
            C1PrintDocument2.Clear()
            C1PrintDocument3.Clear()
        End If
        ' Runs on every outcome, after the optimal branch may have rewritten the grid.
        C1TrueDBGrid2.ResumeBinding()


        ' Opens the model, solution and LP files written above in the preview form. It runs
        ' whatever the solve outcome was.
        If CheckBox3.Checked = True Then
            ' Shows one preview form per file, in the order MPS model, solution report, LP model.
            ' Show is modeless, so all three forms can be open together.
            For Each tempFile As String In {tempmps, tempbase, tempxlp}
                Dim Preview As New frmPreview
                Preview.strFileName = tempFile
                Preview.Show()
            Next
        End If
    End Sub

End Class
