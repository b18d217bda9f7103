Imports System.Runtime.InteropServices

Namespace LinearSolver.Optimization
Public Class GlpkInterop
    Public Const GLPK_LIB_ERROR As Integer = 3703

 ''' <summary>
 ''' Control block for glp_simplex. Fill it with glp_init_smcp before changing fields, so the fields
 ''' left alone hold defaults.
 ''' </summary>
 Structure SimplexControl
    Dim msg_lev As Integer  '/* message level */' */
    Dim meth As Integer  '/* simplex method option */' */
    Dim pricing As Integer  '/* pricing technique */' */
    Dim r_test As Integer  '/* ratio test technique */' */
    Dim tol_bnd As Double  '/* tolerance used to check if the solution is primal feasible */' */
    Dim tol_dj As Double   '/* tolerance used to check if the solution is dual feasible */' */
    Dim tol_piv As Double  '/* tolerance used to choose eligible pivotal elements of
'         the simplex table */' */
    Dim obj_ll As Double  '/* lower limit of the objective function */' */
    ''' <summary>
    ''' Together with obj_ll, this is used only by the dual simplex, which stops with GLP_EOBJLL or
    ''' GLP_EOBJUL once the objective passes the limit.
    ''' </summary>
    Dim obj_ul As Double  '/* upper limit of the objective function */' */
    Dim it_lim As Integer  '/* simplex iterations limit */' */
    Dim tm_lim As Integer  '/* searching time limit, ms */' */
    Dim out_frq As Integer  '/* display output frequency, in iterations */' */
    Dim out_dly As Integer  '/* display output delay, in ms */' */
    Dim presolve As Integer  '/* enable/disable LP presolver */' */
    ' /* *** private part, do not use *** */' */
    Dim excl As Integer ' /* list of excluded variables */' */
    Dim shift As Integer ' /* shift of variables performed by the LP presolver */' */
    Dim aorn As Integer ' /* allow/no bound relaxation */' */
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=33)> Dim foo_bar() As Double
 End Structure

 Structure glp_attr
    Dim level As Long
    Dim origin As Long
    Dim klass As Long
    Dim Padding1 As Long
    Dim foo_bar() As Double
 End Structure

 Structure FactorizationControl
    Dim msg_lev As Long
    Dim typ As Long
    Dim lu_size As Long
    Dim Padding1 As Long
    Dim piv_tol As Double
    Dim piv_lim As Long
    Dim suhl As Long
    Dim eps_tol As Double
    Dim max_gro As Double
    Dim nfs_max As Long
    Dim Padding2 As Long
    Dim upd_tol As Double
    Dim nrs_max As Long
    Dim rs_size As Long
    Dim foo_bar() As Double
 End Structure

 Structure CplexBasisControl
    Dim foo_bar() As Double
 End Structure

 ''' <summary>
 ''' Control block for glp_intopt. Fill it with glp_init_iocp before changing fields, so the fields
 ''' left alone hold defaults.
 ''' </summary>
 Structure glp_iocp
    Dim msg_lev As Long
    Dim br_tech As Long
    Dim bt_tech As Long
    Dim Padding1 As Long
    Dim tol_int As Double
    Dim tol_obj As Double
    Dim tm_lim As Long
    Dim out_frq As Long
    Dim out_dly As Long
    Dim Padding2 As Long
    ''' <summary>
    ''' The callback receives the tree handle that the glp_ios_* routines need. Those routines are
    ''' valid only while the callback runs.
    ''' </summary>
    Dim cb_func As Long
    Dim cb_info As Long
    Dim cb_size As Long
    Dim pp_tech As Long
    ''' <summary>
    ''' The search stops with GLP_EMIPGAP once |best integer - best bound| / |best integer| falls to
    ''' this value. Example: 0.01 with 100 and 99.5 gives 0.005, so the search stops.
    ''' </summary>
    Dim mip_gap As Double
    Dim mir_cuts As Long
    Dim gmi_cuts As Long
    Dim cov_cuts As Long
    Dim clq_cuts As Long
    Dim presolve As Long
    Dim binarize As Long
    Dim fp_heur As Long
    Dim ps_heur As Long
    Dim ps_tm_lim As Long
    Dim sr_heur As Long
    Dim use_sol As Long
    Dim Padding3 As Long
    Dim save_sol As Long
    Dim alien As Long
    Dim flip As Long
    Dim foo_bar() As Double
 End Structure

 Structure InteriorControl
    Dim msg_lev As Long
    Dim ord_alg As Long
    Dim foo_bar() As Double
 End Structure

 Structure MpsControl
    Dim blank As Long
    Dim Padding1 As Long
    Dim obj_name As String
    Dim tol_mps As Double
    Dim foo_bar() As Double
 End Structure

    'Functions definition

    Declare Function glp_create_prob Lib "glpk4_65.dll" () As IntPtr

    Declare Sub glp_set_prob_name Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal name As String)

    Declare Sub glp_set_obj_name Lib "glpk4_65.dll" (ByVal lp As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef name As String)

    Declare Sub glp_set_obj_dir Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal dir As Integer)

    ''' <summary>
    ''' Returns the number of the first new row. Rows count from 1, so adding 3 rows to a problem
    ''' with 4 returns 5, and the new rows are 5..7. glp_add_cols works the same way.
    ''' </summary>
    Declare Function glp_add_rows Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal count As Integer) As Integer

    Declare Function glp_add_cols Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal count As Integer) As Integer

    Declare Sub glp_set_row_name Lib "glpk4_65.dll" (ByVal lp As Long, ByVal row As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef name As String)

    Declare Sub glp_set_col_name Lib "glpk4_65.dll" (ByVal lp As Long, ByVal col As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef name As String)

    Declare Sub glp_set_row_bnds Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal row As Integer, ByVal typ As Integer, ByVal lb As Double, ByVal ub As Double)

    ''' <summary>
    ''' With GLP_LO ub is ignored, with GLP_UP lb is ignored, with GLP_FR both are ignored, and with
    ''' GLP_FX only lb is used.
    ''' </summary>
    Declare Sub glp_set_col_bnds Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal col As Integer, ByVal typ As Integer, ByVal lb As Double, ByVal ub As Double)

    ''' <summary>
    ''' Column 0 sets the constant term of the objective, not a variable coefficient.
    ''' </summary>
    Declare Sub glp_set_obj_coef Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal col As Integer, ByVal val As Double)
    'load constraint matrix elements.
    Declare Sub glp_set_mat_row Lib "glpk4_65.dll" (ByVal lp As Long, ByVal i As Long, ByVal length As Long, ByRef ind As Long, ByRef val As Double)

    Declare Sub glp_set_mat_col Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long, ByVal length As Long, ByRef ind As Long, ByRef val As Double)

    ''' <summary>
    ''' ia, ja and val are read from index 1 to ne, so each needs ne+1 elements. The call replaces
    ''' the whole existing matrix. Example: entries (1,1)=3 and (2,3)=-1 give ne = 2, ia = {0,1,2},
    ''' ja = {0,1,3}, val = {0,3,-1}.
    ''' </summary>
    Declare Sub glp_load_matrix Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal ne As Integer, ByVal ia() As Integer, ByVal ja() As Integer, ByVal val() As Double)
    'Check for duplicate elements in sparse matrix.
    Declare Function glp_check_dup Lib "glpk4_65.dll" (ByVal m As Long, ByVal n As Long, ByVal ne As Long, ByRef ia As Long, ByRef ja As Long) As Long
    'sort elements of the constraint matrix.
    Declare Sub glp_sort_matrix Lib "glpk4_65.dll" (ByVal lp As Long)
    'Delete rows from problem object.
    Declare Sub glp_del_rows Lib "glpk4_65.dll" (ByVal lp As Long, ByVal nrs As Long, ByRef num As Long)
    'Delete columns from problem object.
    Declare Sub glp_del_cols Lib "glpk4_65.dll" (ByVal lp As Long, ByVal ncs As Long, ByRef num As Long)

    ''' <summary>
    ''' names takes GLP_ON or GLP_OFF. dest is emptied before the copy.
    ''' </summary>
    Declare Sub glp_copy_prob Lib "glpk4_65.dll" (ByVal dest As Long, ByVal prob As Long, ByVal names As Long)
    'Remove all rows and columns from problem object.
    Declare Sub glp_erase_prob Lib "glpk4_65.dll" (ByVal lp As Long)

    ''' <summary>
    ''' Frees the problem, and the handle must not be used afterwards. glp_erase_prob instead keeps
    ''' the object and only empties it.
    ''' </summary>
    Declare Sub glp_delete_prob Lib "glpk4_65.dll" (ByVal lp As IntPtr)

    Declare Sub glp_set_row_stat Lib "glpk4_65.dll" (ByVal lp As Long, ByVal i As Long, ByVal stat As Long)

    Declare Sub glp_set_col_stat Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long, ByVal stat As Long)

    Declare Sub glp_set_rii Lib "glpk4_65.dll" (ByVal lp As Long, ByVal i As Long, ByVal rii As Double)

    Declare Sub glp_set_sjj Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long, ByVal sjj As Double)

    Declare Function glp_get_rii Lib "glpk4_65.dll" (ByVal lp As Long, ByVal i As Long) As Double

    Declare Function glp_get_sjj Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long) As Double

    ''' <summary>
    ''' Flags are combined with Or, e.g. GLP_SF_GM Or GLP_SF_EQ Or GLP_SF_2N = &amp;H31. GLP_SF_AUTO
    ''' is passed alone.
    ''' </summary>
    Declare Sub glp_scale_prob Lib "glpk4_65.dll" (ByVal lp As Long, ByVal flags As Long)

    ''' <summary>
    ''' Resets every scale factor to 1.
    ''' </summary>
    Declare Sub glp_unscale_prob Lib "glpk4_65.dll" (ByVal lp As Long)

    ''' <summary>
    ''' flags must be 0.
    ''' </summary>
    Declare Sub glp_adv_basis Lib "glpk4_65.dll" (ByVal lp As Long, ByVal flags As Long)

    Declare Sub glp_cpx_basis Lib "glpk4_65.dll" (ByVal lp As Long)

    ''' <summary>
    ''' Makes all rows basic and all columns non-basic.
    ''' </summary>
    Declare Sub glp_std_basis Lib "glpk4_65.dll" (ByVal lp As Long)

    Declare Sub glp_init_smcp Lib "glpk4_65.dll" (ByRef smcp As SimplexControl)

    ''' <summary>
    ''' Returns 0 when the search ended normally, which can still mean an infeasible or unbounded
    ''' problem (see glp_get_status); otherwise it returns one of the GLP_E* codes.
    ''' </summary>
    Declare Function glp_simplex Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByRef smcp As SimplexControl) As Integer

    Declare Function glp_get_status Lib "glpk4_65.dll" (ByVal lp As IntPtr) As Integer

    Declare Function glp_get_it_cnt Lib "glpk4_65.dll" (ByVal lp As IntPtr) As Integer

    Declare Function glp_get_prim_stat Lib "glpk4_65.dll" (ByVal lp As Long) As Long

    Declare Function glp_get_dual_stat Lib "glpk4_65.dll" (ByVal lp As Long) As Long

    Declare Function glp_get_obj_val Lib "glpk4_65.dll" (ByVal lp As IntPtr) As Double
    Declare Function glp_get_row_prim Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal i As Integer) As Double
    Declare Function glp_get_row_dual Lib "glpk4_65.dll" (ByVal lp As Long, ByVal i As Long) As Double

    Declare Function glp_get_col_prim Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal j As Integer) As Double
    Declare Function glp_get_col_dual Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long) As Double

    ''' <summary>
    ''' A result k up to the row count names row k; otherwise it names column k minus the row count.
    ''' 0 means there is no ray. Example: with 3 rows, k = 5 is column 2.
    ''' </summary>
    Declare Function glp_get_unbnd_ray Lib "glpk4_65.dll" (ByVal lp As Long) As Long

    ''' <summary>
    ''' GLP_BV also sets the column bounds to 0..1.
    ''' </summary>
    Declare Sub glp_set_col_kind Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long, ByVal kind As Long)

    Declare Function glp_col_kind Lib "glpk4_65.dll" Alias "glp_get_col_kind" (ByVal lp As Long, ByVal j As Long) As Long

    Declare Function glp_num_int Lib "glpk4_65.dll" (ByVal lp As Long) As Long
    Declare Function glp_num_bin Lib "glpk4_65.dll" (ByVal lp As Long) As Long

    ''' <summary>
    ''' Unless presolve is on in iocp, the LP relaxation must already be optimal from glp_simplex,
    ''' or this returns GLP_EROOT. Read the results with the glp_mip_* getters; glp_get_col_prim
    ''' still returns the relaxation values.
    ''' </summary>
    Declare Function glp_intopt Lib "glpk4_65.dll" (ByVal lp As Long, ByRef iocp As glp_iocp) As Long

    Declare Sub glp_init_iocp Lib "glpk4_65.dll" (ByRef smcp As glp_iocp)

    Declare Function glp_mip_status Lib "glpk4_65.dll" (ByVal lp As Long) As Long

    Declare Function glp_mip_obj_val Lib "glpk4_65.dll" (ByVal lp As Long) As Double

    Declare Function glp_mip_row_val Lib "glpk4_65.dll" (ByVal lp As Long, ByVal i As Long) As Double

    Declare Function glp_mip_col_val Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long) As Double

    ''' <summary>
    ''' Returns a pointer to a native string, or 0 when no name is set. The other name getters below
    ''' return the same way.
    ''' </summary>
    Declare Function glp_get_prob_name Lib "glpk4_65.dll" (ByVal lp As Long) As Long

    Declare Function glp_get_obj_name Lib "glpk4_65.dll" (ByVal lp As Long) As Long

    Declare Function glp_get_obj_dir Lib "glpk4_65.dll" (ByVal lp As Long) As Long

    Declare Function glp_get_num_rows Lib "glpk4_65.dll" (ByVal lp As IntPtr) As Integer

    Declare Function glp_get_num_cols Lib "glpk4_65.dll" (ByVal lp As IntPtr) As Integer

    Declare Function glp_get_row_name Lib "glpk4_65.dll" (ByVal lp As Long, ByVal i As Long) As Long

    Declare Function glp_get_col_name Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long) As Long

    Declare Function glp_get_row_type Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal i As Integer) As Integer

    Declare Function glp_get_col_type Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long) As Long

    Declare Function glp_get_row_lb Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal i As Integer) As Double

    Declare Function glp_get_col_lb Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long) As Double
    Declare Function glp_get_row_ub Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal i As Integer) As Double
    Declare Function glp_get_col_ub Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long) As Double
    Declare Function glp_get_obj_coef Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long) As Double
    Declare Function glp_get_numz Lib "glpk4_65.dll" (ByVal lp As Long) As Long
    Declare Sub glp_get_mat_row Lib "glpk4_65.dll" (ByVal lp As Long, ByVal i As Long, ByVal length As Long, ByRef ind As Long, ByRef val As Double)
    Declare Sub glp_get_mat_col Lib "glpk4_65.dll" (ByVal lp As Long, ByVal j As Long, ByVal length As Long, ByRef ind As Long, ByRef val As Double)
    ''' <summary>
    ''' glp_find_row and glp_find_col cannot be used until this has been called. glp_delete_index
    ''' frees the index.
    ''' </summary>
    Declare Sub glp_create_index Lib "glpk4_65.dll" (ByVal lp As Long)
    ''' <summary>
    ''' Returns 0 when no row has that name.
    ''' </summary>
    Declare Function glp_find_row Lib "glpk4_65.dll" (ByVal lp As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef name As String) As Long

    Declare Function glp_find_col Lib "glpk4_65.dll" (ByVal lp As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef name As String) As Long

    Declare Sub glp_delete_index Lib "glpk4_65.dll" (ByVal lp As Long)

    ''' <summary>
    ''' A parm of 0 selects the default options. Returns 0 on success.
    ''' </summary>
    Declare Function glp_read_lp Lib "glpk4_65.dll" (ByVal lp As Long, parm As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef name As String) As Long
    Declare Function glp_write_lp Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal parm As IntPtr, ByVal name As String) As Integer

    Declare Function glp_read_mps Lib "glpk4_65.dll" (ByVal lp As Long, parm As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef name As String) As Long

    Declare Function glp_write_mps Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal fmt As Integer, ByVal parm As IntPtr, ByVal name As String) As Integer

    Declare Function glp_print_sol Lib "glpk4_65.dll" (ByVal lp As IntPtr, ByVal name As String) As Integer

    Declare Function glp_read_prob Lib "glpk4_65.dll" (ByVal lp As Long, parm As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef name As String) As Long

    Declare Function glp_write_prob Lib "glpk4_65.dll" (ByVal lp As Long, parm As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef name As String) As Long

    Declare Function glp_mpl_alloc_wksp Lib "glpk4_65.dll" () As Long

    ''' <summary>
    ''' The order is alloc, read_model, read_data if the model has no data section, generate,
    ''' build_prob, solve, postsolve, then free. A non-zero skip ignores the model's own data
    ''' section. Returns 0 on success.
    ''' </summary>
    Declare Function glp_mpl_read_model Lib "glpk4_65.dll" (ByVal tran As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef fname As String, ByVal skip As Long) As Long

    Declare Function glp_mpl_read_data Lib "glpk4_65.dll" (ByVal tran As Long, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef fname As String) As Long

    Declare Function glp_mpl_generate Lib "glpk4_65.dll" (ByVal tran As Long, ByVal fname As Long) As Long

    Declare Function glp_mpl_build_prob Lib "glpk4_65.dll" (ByVal tran As Long, ByVal lp As Long) As Long

    ''' <summary>
    ''' sol takes GLP_SOL, GLP_IPT or GLP_MIP to choose which solution is handed back to the model.
    ''' </summary>
    Declare Function glp_mpl_postsolve Lib "glpk4_65.dll" (ByVal tran As Long, ByVal lp As Long, ByVal sol As Long) As Long

    ''' <summary>
    ''' tran must not be used after this call.
    ''' </summary>
    Declare Sub glp_mpl_free_wksp Lib "glpk4_65.dll" (ByVal tran As Long)

    Declare Function glp_ios_reason Lib "glpk4_65.dll" (ByVal tree As Long) As Long

    Declare Function glp_ios_get_problem Lib "glpk4_65.dll" (ByVal tree As Long) As Long

    Declare Sub glp_ios_row_attr Lib "glpk4_65.dll" (ByVal tree As Long, ByVal i As Long, ByRef attr As glp_attr)

    Declare Function glp_ios_mip_gap Lib "glpk4_65.dll" (ByVal tree As Long) As Double

    Declare Sub glp_ios_select_node Lib "glpk4_65.dll" (ByVal tree As Long, ByVal p As Long)

    ''' <summary>
    ''' x is read from index 1 to the column count. Returns 0 when the solution is accepted.
    ''' </summary>
    Declare Function glp_ios_heur_sol Lib "glpk4_65.dll" (ByVal tree As Long, ByRef x As Double) As Long

    Declare Function glp_ios_can_branch Lib "glpk4_65.dll" (ByVal tree As Long, ByVal j As Long) As Long

    Declare Sub glp_ios_branch_upon Lib "glpk4_65.dll" (ByVal tree As Long, ByVal j As Long, ByVal sel As Long)

    Declare Sub glp_ios_terminate Lib "glpk4_65.dll" (ByVal tree As Long)

    Declare Sub glp_ios_tree_size Lib "glpk4_65.dll" (ByVal tree As Long, ByRef a_cnt As Long, ByRef n_cnt As Long, ByRef t_cnt As Long)

    Declare Function glp_ios_curr_node Lib "glpk4_65.dll" (ByVal tree As Long) As Long

    Declare Function glp_ios_next_node Lib "glpk4_65.dll" (ByVal tree As Long, ByVal p As Long) As Long

    Declare Function glp_ios_prev_node Lib "glpk4_65.dll" (ByVal tree As Long, ByVal p As Long) As Long

    Declare Function glp_ios_up_node Lib "glpk4_65.dll" (ByVal tree As Long, ByVal p As Long) As Long

    Declare Function glp_ios_node_level Lib "glpk4_65.dll" (ByVal tree As Long, ByVal p As Long) As Long

    Declare Function glp_ios_node_bound Lib "glpk4_65.dll" (ByVal tree As Long, ByVal p As Long) As Double

    Declare Function glp_ios_best_node Lib "glpk4_65.dll" (ByVal tree As Long) As Long

    ''' <summary>
    ''' Returns 0 when the environment is created and 1 when it already exists.
    ''' </summary>
    Declare Function glp_init_env Lib "glpk4_65.dll" () As Long

    Declare Function glp_version Lib "glpk4_65.dll" () As Long

    ''' <summary>
    ''' Frees every problem object still alive, so their handles become invalid.
    ''' </summary>
    Declare Function glp_free_env Lib "glpk4_65.dll" () As Long

    ''' <summary>
    ''' Returns the previous setting.
    ''' </summary>
    Declare Function glp_term_out Lib "glpk4_65.dll" (ByVal flag As Long) As Long

    Declare Sub glp_term_hook Lib "glpk4_65.dll" (ByVal func As Long, Optional ByRef info As Object = "")

    Declare Function glp_open_tee Lib "glpk4_65.dll" (<MarshalAs(UnmanagedType.AnsiBStr)> ByRef fname As String) As Long

    Declare Function glp_close_tee Lib "glpk4_65.dll" () As Long
    Declare Sub glp_error_ Lib "glpk4_65.dll" (<MarshalAs(UnmanagedType.AnsiBStr)> ByRef file As String, ByVal line As Long)

    Declare Function glp_at_error Lib "glpk4_65.dll" () As Long

    Declare Sub glp_error_hook Lib "glpk4_65.dll" (ByVal func As Long, Optional ByRef info As Object = "")

    Declare Sub glp_mem_usage Lib "glpk4_65.dll" (ByRef count As Long, ByRef cpeak As Long, ByRef total As Long, ByRef tpeak As Long)

    ''' <summary>
    ''' The limit is in megabytes.
    ''' </summary>
    Declare Sub glp_mem_limit Lib "glpk4_65.dll" (ByVal limit As Long)

    Declare Function SysAllocStringByteLen Lib "oleaut32" (ByVal pwsz As Long, ByVal length As Long) As String

 ''' <summary>
 ''' Code page 1252 turns characters it cannot map into '?'. A null name throws
 ''' ArgumentNullException.
 ''' </summary>
 Public Shared Function str2bytes(ByVal name As String) As Byte()
 Return System.Text.Encoding.GetEncoding(1252).GetBytes(name)
 End Function


 Public Sub New()

 End Sub

#Region "Constantes"
 Public Const GLP_MIN As Integer = 1
 ''/* optimization direction flag: minimization */' */
 Public Const GLP_MAX As Integer = 2  ''/* optimization direction flag: maximization */' */
 ''' <summary>
 ''' These are column kinds for glp_set_col_kind. The bound types and basis statuses below reuse the
 ''' same small numbers, so mixing the families compiles but means something else.
 ''' </summary>
 Public Const GLP_CV As Integer = 1 ''/* continuous variable */' */
 Public Const GLP_IV As Integer = 2 ''/* integer variable */' */
 Public Const GLP_BV As Integer = 3 ''/* binary variable */' */
 Public Const GLP_FR As Integer = 1 ''/* free (unbounded) variable */' */
 Public Const GLP_LO As Integer = 2 ''/* variable with with lower bound */' */
 Public Const GLP_UP As Integer = 3 ''/* variable with with upper bound */' */
 Public Const GLP_DB As Integer = 4 ''/* double-bounded variable */' */
 Public Const GLP_FX As Integer = 5 ''/* fixed variable */' */
 Public Const GLP_BS As Integer = 1 ''/* basic variable */' */
 Public Const GLP_NL As Integer = 2 ''/* non-basic variable on lower bound */' */
 Public Const GLP_NU As Integer = 3 ''/* non-basic variable on upper bound */' */
 Public Const GLP_NF As Integer = 4 ''/* non-basic free (unbounded) variable */' */
 Public Const GLP_NS As Integer = 5 ''/* non-basic fixed variable */' */

 Public Const GLP_SF_GM As Integer = &H1  ''/* perform geometric mean scaling */' */
 Public Const GLP_SF_EQ As Integer = &H10  ''/* perform equilibration scaling */' */
 Public Const GLP_SF_2N As Integer = &H20   ''/* round scale factors to power of two */' */
 Public Const GLP_SF_SKIP As Integer = &H40  ''/* skip if problem is well scaled */' */
 Public Const GLP_SF_AUTO As Integer = &H80 ''/* choose scaling options automatically */' */

 Public Const GLP_SOL As Integer = 1    ''/* basic solution */' */
 Public Const GLP_IPT As Integer = 2    ''/* interior-point solution */' */
 Public Const GLP_MIP As Integer = 3    ''/* mixed integer solution */' */

 ''' <summary>
 ''' glp_mip_status returns only GLP_UNDEF, GLP_OPT, GLP_FEAS or GLP_NOFEAS.
 ''' </summary>
 Public Const GLP_UNDEF As Integer = 1  ''/* solution is undefined */' */
 Public Const GLP_FEAS As Integer = 2   ''/* solution is feasible */' */
 Public Const GLP_INFEAS As Integer = 3 ''/* solution is infeasible */' */
 Public Const GLP_NOFEAS As Integer = 4 ''/* no feasible solution exists */' */
 Public Const GLP_OPT As Integer = 5    ''/* solution is optimal */' */
 Public Const GLP_UNBND As Integer = 6  ''/* solution is unbounded */' */

 ''' <summary>
 ''' typ combines a factorization (GLP_BF_LUF or GLP_BF_BTF) with an update method from the last
 ''' three, e.g. GLP_BF_BTF Or GLP_BF_BG = &amp;H12.
 ''' </summary>
 Public Const GLP_BF_LUF As Integer = &H0    ''/* LU + Forrest-Tomlin + Markowitz */' */
 Public Const GLP_BF_BTF As Integer = &H10    ''/* LU + Schur compl. + Bartels-Golub */' */
 Public Const GLP_BF_FT As Integer = &H1     ''/* plain LU + Forrest-Tomlin */' */
 Public Const GLP_BF_BG As Integer = &H2     ''/* plain LU + Schur compl. + Bartels-Golub */' */
 Public Const GLP_BF_GR As Integer = &H3     ''/* plain LU + Schur compl. + Givens rotation */' */

 ''' <summary>
 ''' Each level includes the output of the levels below it.
 ''' </summary>
 Public Const GLP_MSG_OFF As Integer = 0 '/* no output */' */
 Public Const GLP_MSG_ERR As Integer = 1 '/* warning and error messages only */' */
 Public Const GLP_MSG_ON As Integer = 2  '/* normal output */' */
 Public Const GLP_MSG_ALL As Integer = 3  '/* full output */' */
 Public Const GLP_MSG_DBG As Integer = 4  '/* debug output */' */

 Public Const GLP_PRIMAL As Integer = 1  '/* use primal simplex */' */
 Public Const GLP_DUALP As Integer = 2   '/* use dual; if fails, use primal */' */
 Public Const GLP_DUAL As Integer = 3    '/* use dual simplex */' */

 ''' <summary>
 ''' Has the same value as GLP_RT_STD, but belongs to the pricing field, not r_test.
 ''' </summary>
 Public Const GLP_PT_STD As Integer = &H11    '/* standard (Dantzig rule) */' */
 Public Const GLP_PT_PSE As Integer = &H22    '/* projected steepest edge */' */

 Public Const GLP_RT_STD As Integer = &H11 '/* standard (textbook) */' */
 Public Const GLP_RT_HAR As Integer = &H22   '/* two-pass Harris' ratio test */' */
 Public Const GLP_RT_FLIP As Integer = &H33  ''/* long-step (flip-flop) ratio test */' */

 '/* warm-up level: */' */
 Public Const GLP_USE_AT As Integer = &H1   '/* use current point only */' */
 Public Const GLP_USE_NT As Integer = &H2   '/* use current basis header only */' */

 '/* ordering algorithm: */' */
 Public Const GLP_ORD_NONE As Integer = 0  '/* natural (original) ordering */' */
 Public Const GLP_ORD_QMD As Integer = 1   '/* quotient minimum degree (QMD) */' */
 Public Const GLP_ORD_AMD As Integer = 2   '/* approximate minimum degree (AMD) */' */
 Public Const GLP_ORD_SYMAMD As Integer = 3  ''/* approx. min. degree (SYMAMD) */' */

 '/* branching heuristic: */' */
 Public Const GLP_BR_FFV As Integer = 1  '/* first fractional variable */' */
 Public Const GLP_BR_LFV As Integer = 2   '/* last fractional variable */' */
 Public Const GLP_BR_MFV As Integer = 3   '/* most fractional variable */' */
 Public Const GLP_BR_DTH As Integer = 4   '/* heuristic by Driebeck and Tomlin */' */
 Public Const GLP_BR_PCH As Integer = 5   '/* hybrid pseudocost heuristic */' */

 '/* backtracking technique: */' */
 Public Const GLP_BT_DFS As Integer = 1   '/* depth first search */' */
 Public Const GLP_BT_BFS As Integer = 2   '/* breadth first search */' */
 Public Const GLP_BT_BLB As Integer = 3   '/* best local bound */' */
 Public Const GLP_BT_BPH As Integer = 4   '/* best projection heuristic */' */

 '/* preprocessing technique: */' */
 Public Const GLP_PP_NONE As Integer = 0    '/* disable preprocessing */' */
 Public Const GLP_PP_ROOT As Integer = 1    '/* perform preprocessing only on root level */' */
 Public Const GLP_PP_ALL As Integer = 2    '/* perform preprocessing on all levels */' */

 ''' <summary>
 ''' These are the values of glp_attr.origin. The GLP_RF_GMI group below gives glp_attr.klass for
 ''' cuts, so the shared numbers do not clash.
 ''' </summary>
 Public Const GLP_RF_REG As Integer = 0   '/* regular scheme */' */
 Public Const GLP_RF_LAZY As Integer = 1  '/* lazy scheme */' */
 Public Const GLP_RF_CUT As Integer = 2   '/* cut generation scheme */' */

 Public Const GLP_RF_GMI As Integer = 1
 Public Const GLP_RF_MIR As Integer = 2
 Public Const GLP_RF_COV As Integer = 3
 Public Const GLP_RF_CLQ As Integer = 4

 '/* enable/disable flag: */' */
 Public Const GLP_ON As Integer = 1    '/* enable something */' */
 Public Const GLP_OFF As Integer = 0   '/* disable something */' */

 '/* input/output array index: */' */
 Public Const GLP_IROWGEN As Integer = 1 '/* call-back routine for lazy constraints
'         and/or cutting plane generation */' */
 Public Const GLP_IBINGO As Integer = 2 '/* conditional call-back routine applied
'         to solution found by MIP solver */' */
 Public Const GLP_IHEUR   As Integer = 3 '/* primal heuristic */' */
 Public Const GLP_ICUTGEN As Integer = 4 '/* application-specific row generator */' */
 Public Const GLP_IBRANCH As Integer = 5 '/* application-specific branching heuristic */' */
 Public Const GLP_ISELECT As Integer = 6 '/* application-specific backtracking heuristic */' */
 Public Const GLP_IPREPRO As Integer = 7 '/* application-specific preprocessor */' */

 '/* reason codes passed to call-back routines: */' */
 Public Const GLP_NO_BRNCH As Integer = 0  '/* no branch available */' */
 Public Const GLP_DN_BRNCH As Integer = 1  '/* branch down */' */
 Public Const GLP_UP_BRNCH As Integer = 2  '/* branch up */' */

 '/* condition code returned by simplex solver: */' */
 Public Const GLP_EBADB As Integer = &H01 '/* invalid basis */' */
 Public Const GLP_ESING As Integer = &H02 '/* singular matrix */' */
 Public Const GLP_ECOND As Integer = &H03 '/* ill-conditioned matrix */' */
 Public Const GLP_EBOUND As Integer = &H04 '/* invalid bounds */' */
 Public Const GLP_EFAIL As Integer = &H05 '/* solver failed */' */
 Public Const GLP_EOBJLL As Integer = &H06 '/* objective lower limit reached */' */
 Public Const GLP_EOBJUL As Integer = &H07 '/* objective upper limit reached */' */
 Public Const GLP_EITLIM As Integer = &H08 '/* iteration limit exceeded */' */
 Public Const GLP_ETMLIM As Integer = &H09 '/* time limit exceeded */' */
 Public Const GLP_ENOPFS As Integer = &H0A '/* no primal feasible solution */' */
 Public Const GLP_ENODFS As Integer = &H0B '/* no dual feasible solution */' */
 '/* The following 6 codes are returned by the MIP solver */' */
 Public Const GLP_EROOT As Integer = &H0C '/* root LP optimum not provided */' */
 Public Const GLP_ESTOP As Integer = &H0D '/* search terminated by application */' */
 Public Const GLP_EMIPGAP As Integer = &H0E '/* relative mip gap tolerance reached */' */
 Public Const GLP_ENOFEAS As Integer = &H0F '/* no primal feasible integer solution */' */
 Public Const GLP_ENOCVG As Integer = &H10 '/* no convergence */' */
 Public Const GLP_EINSTAB As Integer = &H11 '/* numerical instability */' */
 '/* The following 2 codes are returned by glp_read_prob() */' */
 Public Const GLP_EDATA As Integer = &H12 '/* invalid input data file */' */
 Public Const GLP_ERANGE As Integer = &H13 '/* result out of range */' */

 '/* status of row (column) in the Karush-Kuhn-Tucker conditions (KKT): */' */
 Public Const GLP_KKT_PE As Integer = &H01    '/* primal equality constraint */' */
 Public Const GLP_KKT_PB As Integer = &H02    '/* primal bound constraint */' */
 Public Const GLP_KKT_DE As Integer = &H03    '/* dual equality constraint */' */
 Public Const GLP_KKT_DB As Integer = &H04    '/* dual bound constraint */' */
 Public Const GLP_KKT_CS As Integer = &H05    '/* complementary slackness */' */

 '/* format of problem data: */' */
 Public Const GLP_MPS_DECK As Integer = &H1  '/* fixed (ancient) MPS */' */
 Public Const GLP_MPS_FILE As Integer = &H2  '/* free (modern) MPS */' */

#End Region

End Class
End Namespace
