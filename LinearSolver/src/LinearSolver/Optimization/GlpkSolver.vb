' Declares managed entry points into a native GLPK library build and into two kernel32 string
' routines, together with the integer codes that library passes in and out. A problem lives on the
' native side: glpk_create_prob or one of the file readers returns an Int32 handle, each
' model-building, solving and query call takes that handle as lp, and glpk_delete_prob ends it.
' The usual order is to add rows and columns, then set names, bounds, objective and matrix,
' optionally choose a starting basis, run glpk_simplex, glpk_interior or glpk_integer, and then
' test the status results against the constants here before reading values row by row and column
' by column. Row and column indices follow GLPK's 1-based convention, and so do the arrays reached
' through ByRef element parameters. Strings cross as ANSI text through VB by-reference buffers,
' and lstrlen and lstrcpy turn a native character address into a managed string.
Imports System.Runtime.InteropServices

Namespace LinearSolver.Optimization
''' <summary>
''' Every member is Shared or Const, so callers use the class name directly and never create an
''' instance. All problem state is held natively behind the lp handle, not in this class.
''' </summary>
Public Class GlpkSolver

''' <summary>
''' Bound-type codes, matching GLPK's LPX bound kinds. They are passed as typx to glpk_set_row_bnds
''' and glpk_set_col_bnds and come back from glpk_get_row_type and glpk_get_col_type. The constants
''' are Short while those parameters and results are Int32, so values widen on the way in and
''' comparisons widen the constant.
''' </summary>
Public Const GLPK_FR As Short = 110 '/* free (unbounded) variable */;
Public Const GLPK_LO As Short = 111 '/* variable with lower bound */;
Public Const GLPK_UP As Short = 112 '/* variable with upper bound */;
Public Const GLPK_DB As Short = 113 '/* double-bounded variable */;
Public Const GLPK_FX As Short = 114 '/* fixed variable */;

''' <summary>
''' Objective sense codes for glpk_set_obj_dir, read back through glpk_get_obj_dir.
''' </summary>
Public Const GLPK_MIN As Short = 120 '/* minimization */;
Public Const GLPK_MAX As Short = 121 '/* maximization */;

''' <summary>
''' Basis status codes for a single row or column. glpk_set_row_stat and glpk_set_col_stat take them
''' to build a starting basis, and glpk_get_row_stat and glpk_get_col_stat report them after a
''' solve.
''' </summary>
Public Const GLPK_BS As Short = 140 '/* basic variable */;
Public Const GLPK_NL As Short = 141 '/* non-basic variable on lower bound */;
Public Const GLPK_NU As Short = 142 '/* non-basic variable on upper bound */;
Public Const GLPK_NF As Short = 143 '/* non-basic free variable */;
Public Const GLPK_NS As Short = 144 '/* non-basic fixed variable */;

''' <summary>
''' Interior-point solution status, the range glpk_ipt_status reports in. It is a separate numbering
''' from the 180-185 simplex statuses, so a result from one solver must not be tested against the
''' other solver's codes.
''' </summary>
Public Const GLPK_T_UNDEF As Short = 150 '/* solution is undefined */;
Public Const GLPK_T_OPT As Short = 151 ' /* solution is optimal */;

''' <summary>
''' Overall basic-solution status as reported by glpk_get_status after glpk_simplex or glpk_warm_up.
''' These describe the solution itself, unlike the GLPK_E_ codes, which describe how the solver call
''' ended.
''' </summary>
Public Const GLPK_OPT As Short = 180 ' /* solution is optimal */;
Public Const GLPK_FEAS As Short = 181 '/* solution is feasible */;
Public Const GLPK_INFEAS As Short = 182 '/* solution is infeasible */;
Public Const GLPK_NOFEAS As Short = 183 '/* no feasible solution exists */;
Public Const GLPK_UNBND As Short = 184 ' /* solution is unbounded */;
Public Const GLPK_UNDEF As Short = 185 '/* solution is undefined */;

''' <summary>
''' Separate primal and dual feasibility statuses from glpk_get_prim_stat and glpk_get_dual_stat.
''' They give a finer view than glpk_get_status, for example a primal-feasible point whose dual is
''' still infeasible.
''' </summary>
Public Const GLPK_P_UNDEF As Short = 132 '/* primal solution is undefined */;
Public Const GLPK_P_FEAS As Short = 133 '/* primal solution is feasible */;
Public Const GLPK_P_INFEAS As Short = 134 '/* primal solution is infeasible */;
Public Const GLPK_P_NOFEAS As Short = 135 '/* no primal feasible solution exists */;
Public Const GLPK_D_UNDEF As Short = 136 '/* dual solution is undefined */;
Public Const GLPK_D_FEAS As Short = 137 '/* dual solution is feasible */;
Public Const GLPK_D_INFEAS As Short = 138 '/* dual solution is infeasible */;
Public Const GLPK_D_NOFEAS As Short = 139 '/* no dual feasible solution exists */;

''' <summary>
''' Return codes of the solver calls such as glpk_simplex, glpk_interior, glpk_integer and
''' glpk_warm_up. GLPK_E_OK only means the call ran to completion; whether the result is optimal
''' must still be read from the matching status function.
''' </summary>
Public Const GLPK_E_OK As Short = 200                '/* success */;
Public Const GLPK_E_EMPTY As Short = 201             '/* empty problem */;
Public Const GLPK_E_BADB As Short = 202              '/* invalid initial basis */;
Public Const GLPK_E_INFEAS As Short = 203            '/* infeasible initial solution */;
Public Const GLPK_E_FAULT As Short = 204             '/* unable to start the search */;
Public Const GLPK_E_OBJLL As Short = 205             '/* objective lower limit reached */;
Public Const GLPK_E_OBJUL As Short = 206             '/* objective upper limit reached */;
Public Const GLPK_E_ITLIM As Short = 207             '/* iterations limit exhausted */;
Public Const GLPK_E_TMLIM As Short = 208             '/* time limit exhausted */;
Public Const GLPK_E_NOFEAS As Short = 209            '/* no feasible solution */;
Public Const GLPK_E_INSTAB As Short = 210            '/* numerical instability */;
Public Const GLPK_E_SING As Short = 211              '/* problems with basis matrix */;
Public Const GLPK_E_NOCONV As Short = 212            '/* no convergence (interior) */;


''' <summary>
''' Problem class codes for glpk_set_class and glpk_get_class. A problem has to be in the GLPK_MIP
''' class before column kinds and glpk_integer have effect.
''' </summary>
Public Const GLPK_LP As Short = 100 '/* linear programming (LP) */
Public Const GLPK_MIP As Short = 101 '/* mixed integer programming (MIP) */


''' <summary>
''' Column kind codes for glpk_set_col_kind and glpk_get_col_kind; glpk_get_num_int counts the
''' columns marked GLPK_IV.
''' </summary>
Public Const GLPK_CV As Short = 160 '       /* continuous variable */
Public Const GLPK_IV As Short = 161 '       /* integer variable */

''' <summary>
''' Integer solution status as returned by glpk_mip_status after glpk_integer. This range is
''' distinct from the LP status codes above.
''' </summary>
Public Const GLPK_I_UNDEF As Short = 170 '   /* integer solution is undefined */
Public Const GLPK_I_OPT As Short = 171 '      /* integer solution is optimal */
Public Const GLPK_I_FEAS As Short = 172 '     /* integer solution is feasible */
Public Const GLPK_I_NOFEAS As Short = 173 '   /* no integer feasible solution exists */

'simplex solver parameters
Public Const GLPK_K_MSGLEV As Short = 300     '/* lp->msg_lev */
''' <summary>
''' Parameter identifiers for the glpk_set_int_parm, glpk_get_int_parm, glpk_set_real_parm and
''' glpk_get_real_parm family; each comment names the native field it controls. Tolerances and
''' objective limits (TOLBND, TOLDJ, TOLPIV, OBJLL, OBJUL) hold fractional values, so they go
''' through the real setter, because glpk_set_int_parm's Int32 value would drop the fraction.
''' </summary>
Public Const GLPK_K_SCALE As Short = 301      '/* lp->scale */
Public Const GLPK_K_DUAL As Short = 302       '/* lp->dual */
Public Const GLPK_K_PRICE As Short = 303      '/* lp->price */
Public Const GLPK_K_RELAX As Short = 304     ' /* lp->relax */
Public Const GLPK_K_TOLBND As Short = 305     '/* lp->tol_bnd */
Public Const GLPK_K_TOLDJ As Short = 306      '/* lp->tol_dj */
Public Const GLPK_K_TOLPIV As Short = 307     '/* lp->tol_piv */
Public Const GLPK_K_ROUND As Short = 308      '/* lp->round */
Public Const GLPK_K_OBJLL As Short = 309      '/* lp->obj_ll */
Public Const GLPK_K_OBJUL As Short = 310      '/* lp->obj_ul */
Public Const GLPK_K_ITLIM As Short = 311      '/* lp->it_lim */
Public Const GLPK_K_ITCNT As Short = 312     ' /* lp->it_cnt */
Public Const GLPK_K_TMLIM As Short = 313      '/* lp->tm_lim */
Public Const GLPK_K_OUTFRQ As Short = 314    ' /* lp->out_frq */
Public Const GLPK_K_OUTDLY As Short = 315     '/* lp->out_dly */

''' <summary>
''' The numbering continues with branch-and-bound settings (BRANCH, BTRACK, TOLINT, TOLOBJ), file
''' reader and writer options (the MPS and LPT entries) and PRESOL. These apply to the same lp
''' handle as the simplex settings.
''' </summary>
Public Const GLPK_K_BRANCH As Short = 316     ' /* lp->branch */
Public Const GLPK_K_BTRACK As Short = 317     '/* lp->btrack */
Public Const GLPK_K_TOLINT As Short = 318     '/* lp->tol_int */
Public Const GLPK_K_TOLOBJ As Short = 319     '/* lp->tol_obj */
Public Const GLPK_K_MPSINFO As Short = 320    '/* lp->mps_info */
Public Const GLPK_K_MPSOBJ As Short = 321     '/* lp->mps_obj */
Public Const GLPK_K_MPSORIG As Short = 322    '/* lp->mps_orig */
Public Const GLPK_K_MPSWIDE As Short = 323    '/* lp->mps_wide */
Public Const GLPK_K_MPSFREE As Short = 324    '/* lp->mps_free */
Public Const GLPK_K_MPSSKIP As Short = 325    '/* lp->mps_skip */
Public Const GLPK_K_LPTORIG As Short = 326    '/* lp->lpt_orig */
Public Const GLPK_K_PRESOL As Short = 327     ' /* lp->presol */


    ''' <summary>
    ''' Every import names the DLL and the exact export, so the runtime resolves the library on the
    ''' first call. A missing DLL raises DllNotFoundException and a missing export raises
    ''' EntryPointNotFoundException at that call, not at load time. SetLastError makes the runtime
    ''' save the Win32 error code after each call for Marshal.GetLastWin32Error. The Int32 returned
    ''' here is the handle passed as lp to the other problem functions.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_create_prob", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_create_prob() As Int32
    End Function

    ''' <summary>
    ''' VBByRefStr marshals the String as an ANSI buffer of its current length and copies the buffer
    ''' back after the call. Setters therefore only need the text itself, but the variable passed
    ''' must be assignable because it is ByRef.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_prob_name", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Sub glpk_set_prob_name(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef probName As String)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_obj_name", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Sub glpk_set_obj_name(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef name As String)
    End Sub

    ''' <summary>
    ''' dir_Renamed takes GLPK_MIN or GLPK_MAX, widened from Short to Int32.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_obj_dir", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_obj_dir(ByVal lp As Int32, ByVal dir_Renamed As Int32)
    End Sub

    ''' <summary>
    ''' Appends nrs new rows after the existing ones. With 3 rows present, glpk_add_rows(lp, 2)
    ''' makes rows 4 and 5, and those numbers are what later row-indexed calls use.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_add_rows", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_add_rows(ByVal lp As Int32, ByVal nrs As Int32)
    End Sub

    ''' <summary>
    ''' Appends ncs columns in the same way as glpk_add_rows. Columns must exist before names,
    ''' bounds, objective coefficients or matrix entries are set for them.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_add_cols", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Sub glpk_add_cols(ByVal lp As Int32, ByVal ncs As Int32)
    End Sub

    ''' <summary>
    ''' i must be an existing 1-based row index, so this call comes after glpk_add_rows.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_row_name", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Sub glpk_set_row_name(ByVal lp As Int32, ByVal i As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef rowName As String)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_col_name", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_col_name(ByVal lp As Int32, ByVal j As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef colName As String)
    End Sub

    ''' <summary>
    ''' typx decides which of lb and ub count. GLPK_LO with lb = 0 gives row &gt;= 0 and ub is
    ''' ignored. GLPK_DB with lb = 2 and ub = 5 gives 2 &lt;= row &lt;= 5. GLPK_FX pins the row to
    ''' lb, and GLPK_FR ignores both values.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_row_bnds", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_row_bnds(ByVal lp As Int32, ByVal i As Int32, ByVal typx As Int32, ByVal lb As Double, ByVal ub As Double)
    End Sub

    ''' <summary>
    ''' Same rules as glpk_set_row_bnds, applied to column j; the same typx codes choose which
    ''' bounds apply.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_col_bnds", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_col_bnds(ByVal lp As Int32, ByVal j As Int32, ByVal typx As Int32, ByVal lb As Double, ByVal ub As Double)
    End Sub

    ''' <summary>
    ''' Sets the objective coefficient of column j, which the direction set by glpk_set_obj_dir then
    ''' minimises or maximises.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_obj_coef", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_obj_coef(ByVal lp As Int32, ByVal j As Int32, ByVal coef As Double)
    End Sub

    ''' <summary>
    ''' ndx and val are passed ByRef, so the caller supplies the first element of each array and
    ''' native code reads entries 1 through leng from that address. Slot 0 is unused and each array
    ''' needs leng + 1 elements. For example, leng = 2 with ndx = {_, 3, 5} and val = {_, 1.5, -2}
    ''' puts 1.5 in column 3 and -2 in column 5 of row i.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_mat_row", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_mat_row(ByVal lp As Int32, ByVal i As Int32, ByVal leng As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double)
    End Sub

    ''' <summary>
    ''' Column counterpart of glpk_set_mat_row: ndx holds row indices, val holds coefficients, and
    ''' both use slots 1 through leng of arrays passed by their first element.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_mat_col", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_mat_col(ByVal lp As Int32, ByVal j As Int32, ByVal leng As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double)
    End Sub

    ''' <summary>
    ''' Loads the whole constraint matrix as ne triplets, where entry k sets row ia(k), column ja(k)
    ''' to ar(k) for k = 1 to ne. With ne = 2, ia = {_, 1, 2}, ja = {_, 1, 1} and ar = {_, 4, 7},
    ''' column 1 gets 4 in row 1 and 7 in row 2. All three arrays need ne + 1 elements.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_load_matrix", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_load_matrix(ByVal lp As Int32, ByVal ne As Int32, ByRef ia As Int32, ByRef ja As Int32, ByRef ar As Double)
    End Sub

    ''' <summary>
    ''' num supplies the nrs row indices to remove, in slots 1 through nrs. The remaining rows are
    ''' renumbered afterwards, so indices held by the caller can go stale.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_del_rows", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_del_rows(ByVal lp As Int32, ByVal nrs As Int32, ByRef num As Int32)
    End Sub

    ''' <summary>
    ''' Removes the columns listed in num(1..ncs); the remaining columns shift down in numbering,
    ''' just as rows do in glpk_del_rows.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_del_cols", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_del_cols(ByVal lp As Int32, ByVal ncs As Int32, ByRef num As Int32)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_col_coef", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_col_coef(ByVal lp As Int32, ByVal j As Int32, ByVal coef As Double)
    End Sub

    ''' <summary>
    ''' Releases the native problem. The lp value must not be passed to any other function
    ''' afterwards, and each handle from glpk_create_prob or a reader should reach here exactly
    ''' once.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_delete_prob", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_delete_prob(ByVal lp As Int32)
    End Sub

    ''' <summary>
    ''' Text coming back is limited to the buffer the marshaller builds from the string's current
    ''' length. The caller therefore presizes probName, for example with Space(n), before the call.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_prob_name", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_prob_name(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef probName As String) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_obj_name", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_obj_name(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef objName As String) As Int32
    End Function

    ''' <summary>
    ''' Returns GLPK_MIN or GLPK_MAX as an Int32.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_obj_dir", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_obj_dir(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' Row count, which is also the highest valid row index i for the row-indexed calls, since rows
    ''' run from 1.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_num_rows", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_num_rows(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' Column count, which is the highest valid column index j and the size on which column-indexed
    ''' loops and arrays are based.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_num_cols", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_num_cols(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' As with glpk_get_prob_name, rowName must already be long enough for the returned text.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_row_name", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_row_name(ByVal lp As Int32, ByVal i As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef rowName As String) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_col_name", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_col_name(ByVal lp As Int32, ByVal j As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef colName As String) As Int32
    End Function

    ''' <summary>
    ''' Returns one of GLPK_FR through GLPK_FX for row i. glpk_get_row_lb and glpk_get_row_ub are
    ''' meaningful only for the bounds that type uses.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_row_type", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_row_type(ByVal lp As Int32, ByVal i As Int32) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_row_lb", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_row_lb(ByVal lp As Int32, ByVal i As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_row_ub", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_row_ub(ByVal lp As Int32, ByVal i As Int32) As Double
    End Function

    ''' <summary>
    ''' Column counterpart of glpk_get_row_type, returning a GLPK_FR..GLPK_FX code.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_col_type", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_col_type(ByVal lp As Int32, ByVal j As Int32) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_col_lb", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_col_lb(ByVal lp As Int32, ByVal j As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_col_ub", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_col_ub(ByVal lp As Int32, ByVal j As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_obj_coef", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_obj_coef(ByVal lp As Int32, ByVal j As Int32) As Double
    End Function

    ''' <summary>
    ''' Number of nonzero matrix entries, which is enough to size the ia, ja and ar arrays of a
    ''' matrix copy, plus the unused slot 0.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_num_nz", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_num_nz(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' Fills ndx and val from slot 1 and returns how many entries were written. Because a row can
    ''' hold at most one entry per column, arrays of glpk_get_num_cols + 1 elements are always large
    ''' enough.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_mat_row", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_mat_row(ByVal lp As Int32, ByVal i As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double) As Int32
    End Function

    ''' <summary>
    ''' Column form of glpk_get_mat_row; size the arrays from glpk_get_num_rows + 1.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_mat_col", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_mat_col(ByVal lp As Int32, ByVal j As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double) As Int32
    End Function

    ''' <summary>
    ''' Applies scaling to the problem data; glpk_unscale_prob reverses it.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_scale_prob", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_scale_prob(ByVal lp As Int32)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_unscale_prob", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_unscale_prob(ByVal lp As Int32)
    End Sub

    ''' <summary>
    ''' Builds a starting basis before a simplex run; glpk_adv_basis is the alternative.
    ''' glpk_set_row_stat and glpk_set_col_stat set individual entries instead.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_std_basis", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_std_basis(ByVal lp As Int32)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_adv_basis", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_adv_basis(ByVal lp As Int32)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_row_stat", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_row_stat(ByVal lp As Int32, ByVal i As Int32, ByVal stat As Int32)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_col_stat", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_col_stat(ByVal lp As Int32, ByVal j As Int32, ByVal stat As Int32)
    End Sub

    ''' <summary>
    ''' Runs the simplex method on lp and returns a GLPK_E_ code. A return of GLPK_E_OK followed by
    ''' glpk_get_status giving GLPK_NOFEAS means the solver finished and proved that no feasible
    ''' point exists. Values should be read only after checking both results.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_simplex", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_simplex(ByVal lp As Int32) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_status", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_status(ByVal lp As Int32) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_prim_stat", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_prim_stat(ByVal lp As Int32) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_dual_stat", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_dual_stat(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' Objective value of the current basic solution; it is meaningful only when glpk_get_status
    ''' reports a defined solution.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_obj_val", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_obj_val(ByVal lp As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_row_stat", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_row_stat(ByVal lp As Int32, ByVal i As Int32) As Int32
    End Function

    ''' <summary>
    ''' Row activity and row dual value from the basic solution, for 1-based i up to
    ''' glpk_get_num_rows.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_row_prim", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_row_prim(ByVal lp As Int32, ByVal i As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_row_dual", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_row_dual(ByVal lp As Int32, ByVal i As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_col_stat", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_col_stat(ByVal lp As Int32, ByVal j As Int32) As Int32
    End Function

    ''' <summary>
    ''' Column value and reduced cost from the basic solution, indexed like the other column calls.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_col_prim", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_col_prim(ByVal lp As Int32, ByVal j As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_col_dual", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_col_dual(ByVal lp As Int32, ByVal j As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_ray_info", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_ray_info(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' Fills kkt with the optimality-condition check of the current basic solution. scaled is
    ''' passed as an Int32 flag. The structure goes ByRef, so its field layout must match what the
    ''' native side writes.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_check_kkt", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_check_kkt(ByVal lp As Int32, ByVal scaled As Int32, ByRef kkt As LPXKKT)
    End Sub

    ''' <summary>
    ''' Recomputes the basic solution for the current basis without iterating and returns a GLPK_E_
    ''' code, so the same two-step check as after glpk_simplex applies.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_warm_up", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_warm_up(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' k uses the combined numbering of rows 1..m followed by columns m+1..m+n, where m is the row
    ''' count. With 3 rows, k = 4 names column 1. Results fill ndx and val from slot 1, and the
    ''' return value gives their count.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_eval_tab_row", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_eval_tab_row(ByVal lp As Int32, ByVal k As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_eval_tab_col", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_eval_tab_col(ByVal lp As Int32, ByVal k As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double) As Int32
    End Function

    ''' <summary>
    ''' leng entries in ndx and val, from slot 1, describe the input. The transformed entries are
    ''' written back into the same arrays, and the return value gives their new count, so the arrays
    ''' must be large enough for that result.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_transform_row", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_transform_row(ByVal lp As Int32, ByVal leng As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_transform_col", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_transform_col(ByVal lp As Int32, ByVal leng As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double) As Int32
    End Function

    ''' <summary>
    ''' Takes a column of leng entries in ndx and val, a direction how, and a tolerance tol, and
    ''' returns a position chosen from the entries. The result refers to that input rather than to a
    ''' raw row number.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_prim_ratio_test", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_prim_ratio_test(ByVal lp As Int32, ByVal leng As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double, ByVal how As Int32, ByVal tol As Double) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_dual_ratio_test", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_dual_ratio_test(ByVal lp As Int32, ByVal leng As Int32, ByRef ndx As Int32, ByRef val_Renamed As Double, ByVal how As Int32, ByVal tol As Double) As Int32
    End Function

    ''' <summary>
    ''' Runs the interior-point solver. Its result is separate from the basic solution and is read
    ''' only through the glpk_ipt_ functions, with the status from glpk_ipt_status using the GLPK_T_
    ''' codes.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_interior", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_interior(ByVal lp As Int32) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_ipt_status", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_ipt_status(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' Objective value of the interior-point solution; check glpk_ipt_status for GLPK_T_OPT first.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_ipt_obj_val", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
      ExactSpelling:=True, SetLastError:=True)> _
      Public Shared Function glpk_ipt_obj_val(ByVal lp As Int32) As Double
    End Function


    <DllImport("glpk4_8.dll", EntryPoint:="glpk_ipt_row_prim", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_ipt_row_prim(ByVal lp As Int32, ByVal i As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_ipt_row_dual", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_ipt_row_dual(ByVal lp As Int32, ByVal i As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_ipt_col_prim", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function glpk_ipt_col_prim(ByVal lp As Int32, ByVal j As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_ipt_col_dual", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_ipt_col_dual(ByVal lp As Int32, ByVal j As Int32) As Double
    End Function

    ''' <summary>
    ''' clss takes GLPK_LP or GLPK_MIP. Setting GLPK_MIP is the step that makes column kinds and
    ''' glpk_integer applicable.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_class", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_class(ByVal lp As Int32, ByVal clss As Int32)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_class", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_class(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' kind takes GLPK_CV or GLPK_IV for column j of a MIP-class problem.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_col_kind", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_col_kind(ByVal lp As Int32, ByVal j As Int32, ByVal kind As Int32)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_col_kind", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_col_kind(ByVal lp As Int32, ByVal j As Int32) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_num_int", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_num_int(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' Count of integer columns that are also bounded to 0 and 1, which is a subset of the count
    ''' from glpk_get_num_int.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_num_bin", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_num_bin(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' Branch-and-bound search. It starts from the LP relaxation, so glpk_simplex should already
    ''' have left an optimal basic solution. It returns a GLPK_E_ code, and the result is read
    ''' through glpk_mip_status and the glpk_mip_ value functions.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_integer", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_integer(ByVal lp As Int32) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_mip_status", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_mip_status(ByVal lp As Int32) As Int32
    End Function

    ''' <summary>
    ''' Objective of the best integer solution; meaningful when glpk_mip_status is GLPK_I_OPT or
    ''' GLPK_I_FEAS.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_mip_obj_val", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_mip_obj_val(ByVal lp As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_mip_row_val", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_mip_row_val(ByVal lp As Int32, ByVal i As Int32) As Double
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_mip_col_val", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_mip_col_val(ByVal lp As Int32, ByVal j As Int32) As Double
    End Function

    ''' <summary>
    ''' Restores every GLPK_K_ parameter of lp to its default, undoing earlier glpk_set_int_parm and
    ''' glpk_set_real_parm calls.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_reset_parms", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_reset_parms(ByVal lp As Int32)
    End Sub

    ''' <summary>
    ''' parm takes a GLPK_K_ identifier, and val_Renamed is the new integer setting, such as
    ''' GLPK_K_MSGLEV for the message level.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_int_parm", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_int_parm(ByVal lp As Int32, ByVal parm As Int32, ByVal val_Renamed As Int32)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_int_parm", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_int_parm(ByVal lp As Int32, ByVal parm As Int32) As Int32
    End Function

    ''' <summary>
    ''' Real-valued counterpart of glpk_set_int_parm, used for the tolerance and limit parameters.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_set_real_parm", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_set_real_parm(ByVal lp As Int32, ByVal parm As Int32, ByVal val_Renamed As Double)
    End Sub

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_get_real_parm", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_get_real_parm(ByVal lp As Int32, ByVal parm As Int32) As Double
    End Function

    ''' <summary>
    ''' The only argument is a file name. The result is a new problem handle, so the caller owns it
    ''' and must release it with glpk_delete_prob just like one from glpk_create_prob.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_read_mps", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_read_mps(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    ''' <summary>
    ''' Writes the problem to the named file and returns an Int32 result code.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_write_mps", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_write_mps(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    ''' <summary>
    ''' Reads or writes a basis file for an existing lp, so a basis saved from one run can start
    ''' another.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_read_bas", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_read_bas(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_write_bas", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_write_bas(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    ''' <summary>
    ''' Free-format MPS reader and writer; ownership of the handle works as for glpk_read_mps.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_read_freemps", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_read_freemps(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_write_freemps", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_write_freemps(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    ''' <summary>
    ''' Reader and writer for the CPLEX LP text format, with the same handle rules as the MPS pair.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_read_cpxlp", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_read_cpxlp(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_write_cpxlp", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_write_cpxlp(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    ''' <summary>
    ''' Takes three file names (model, data and output) and returns a new problem handle owned by
    ''' the caller. Each is passed ByRef, so each must be a String variable.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_read_model", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_read_model(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef model As String, _
                                           <MarshalAs(UnmanagedType.VBByRefStr)> ByRef data As String, _
                                           <MarshalAs(UnmanagedType.VBByRefStr)> ByRef output As String) As Int32
    End Function

    ''' <summary>
    ''' The print functions write readable reports to fname: the problem, the basic solution,
    ''' sensitivity bounds, the interior-point solution and the integer solution. Each report
    ''' depends on the matching solver having run.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_print_prob", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_print_prob(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_print_sol", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_print_sol(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_print_sens_bnds", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
     ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_print_sens_bnds(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_print_ips", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_print_ips(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    <DllImport("glpk4_8.dll", EntryPoint:="glpk_print_mip", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function glpk_print_mip(ByVal lp As Int32, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String) As Int32
    End Function

    ''' <summary>
    ''' Takes three Int32 values, two of them hook arguments named Print_Hook and Fault_Hook;
    ''' nothing about them is marshalled beyond the raw integers.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_Init_GLPK", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_Init_GLPK(ByVal info As Int32, ByVal Print_Hook As Int32, ByVal Fault_Hook As Int32)
    End Sub

    ''' <summary>
    ''' version must be presized before the call, because only the buffer built from its current
    ''' length receives the text.
    ''' </summary>
    <DllImport("glpk4_8.dll", EntryPoint:="glpk_version", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Sub glpk_version(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef version As String)
    End Sub

    ''' <summary>
    ''' Copies zero-terminated ANSI text from the native address lpString2 into lpString1's buffer.
    ''' Size the destination first: if p points to "abc", lstrlen(p) gives 3, then s = Space(3) and
    ''' lstrcpy(s, p) leaves s = "abc". Passing a shorter string cuts the copy-back to that length.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="lstrcpyA", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function lstrcpy(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpString1 As String, ByVal lpString2 As Int32) As Int32
    End Function

    ''' <summary>
    ''' Counts the ANSI characters before the terminating zero at lpString. The address arrives as a
    ''' plain Int32.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="lstrlenA", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function lstrlen(ByVal lpString As Int32) As Int32
    End Function

    ''' <summary>
    ''' A VB Structure lays out its fields sequentially by default, so field order and types here
    ''' must match the native record that glpk_check_kkt fills. Adding, removing or reordering
    ''' fields would shift every later offset.
    ''' </summary>
    Public Structure LPXKKT
        'Karush-Kuhn-Tucker structure
        'This structure contains results of analysis of the
        'Karush-Kuhn-Tucker optimality conditions in the current point.

        '  Absolute error
        Public pe_ae_max As Double
        ' Row index for which the absolute error is largest
        Public pe_ae_row As Integer
        ''' <summary>
        ''' Spacer that keeps the next Double at offset 16. Each six-field group takes 32 bytes: a
        ''' Double at 0, two Integers at 8 and 12, a Double at 16, and two Integers at 24 and 28.
        ''' </summary>
        Public pe_fill As Integer

        '  Relative error
        Public pe_re_max As Double
        '  Row index for which the relative error is largest
        Public pe_re_row As Integer
        '  Quality of the solution point
        Public pe_quality As Integer

        ''' <summary>
        ''' Second group, repeating the pe layout: an absolute-error maximum and its index, a
        ''' spacer, a relative-error maximum and its index, and a quality value. It starts at offset
        ''' 32.
        ''' </summary>
        Public pb_ae_max As Double
        Public pb_ae_ind As Integer
        Public pb_fill As Integer
        Public pb_re_max As Double
        Public pb_re_ind As Integer
        Public pb_quality As Integer
        ''' <summary>
        ''' Third group, same pattern, starting at offset 64. Here the indices are column numbers,
        ''' as the _col names show.
        ''' </summary>
        Public de_ae_max As Double
        Public de_ae_col As Integer
        Public de_fill As Integer
        Public de_re_max As Double
        Public de_re_col As Integer
        Public de_quality As Integer
        ''' <summary>
        ''' Fourth group, starting at offset 96, with the same six-field order as the others.
        ''' </summary>
        Public db_ae_max As Double
        Public db_ae_ind As Integer
        Public db_fill As Integer
        Public db_re_max As Double
        Public db_re_ind As Integer
        Public db_quality As Integer
        ''' <summary>
        ''' Fifth and last group, starting at offset 128, which makes the whole record 160 bytes.
        ''' </summary>
        Public cs_ae_max As Double
        Public cs_ae_ind As Integer
        Public cs_fill As Integer
        Public cs_re_max As Double
        Public cs_re_ind As Integer
        Public cs_quality As Integer


    End Structure


End Class
End Namespace
