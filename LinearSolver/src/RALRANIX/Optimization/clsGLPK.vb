Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Namespace RALRANIX.Optimization
''' <summary>
''' Every routine below takes the Integer handle returned by glpk_create_prob, glpk_read_mps,
''' glpk_read_freemps, glpk_read_cpxlp or glpk_read_model, and that handle must be released with
''' glpk_delete_prob once the problem is no longer needed.
''' </summary>
Public Class clsGLPK
	
	
    '  glpk48VB.bas
    '
    '  This Visual Basic module bridges glpk48.dll to your VB application.
    '
    '  References: Glpk documentation
    '
    '**************************************************************************

	
Public Const GLPK_FR As Short = 110 'free (unbounded) variable
''' <summary>
''' Bound types passed as typx to glpk_set_row_bnds and glpk_set_col_bnds. For GLPK_LO only lb is
''' used, for GLPK_UP only ub, GLPK_DB uses both, and GLPK_FR uses neither.
''' </summary>
Public Const GLPK_LO As Short = 111 'variable with lower bound
Public Const GLPK_UP As Short = 112 'variable with upper bound
Public Const GLPK_DB As Short = 113 'double-bounded variable
Public Const GLPK_FX As Short = 114 'fixed variable
''' <summary>
''' Values for glpk_set_obj_dir, and the values glpk_get_obj_dir returns.
''' </summary>
Public Const GLPK_MIN As Short = 120 'minimization
Public Const GLPK_MAX As Short = 121 'maximization
''' <summary>
''' Basis statuses used by glpk_set_row_stat and glpk_set_col_stat and returned by glpk_get_row_stat
''' and glpk_get_col_stat.
''' </summary>
Public Const GLPK_BS As Short = 140 'basic variable
Public Const GLPK_NL As Short = 141 'non-basic variable on lower bound
Public Const GLPK_NU As Short = 142 'non-basic variable on upper bound
Public Const GLPK_NF As Short = 143 'non-basic free variable
Public Const GLPK_NS As Short = 144 'non-basic fixed variable
Public Const GLPK_T_UNDEF As Short = 150 'intermediate solution is undefined
Public Const GLPK_T_OPT As Short = 151 'intermediate solution is optimal
''' <summary>
''' Generic status of the basic solution as returned by glpk_get_status. It is separate from the E_
''' codes a solver call returns.
''' </summary>
Public Const GLPK_OPT As Short = 180 'solution is optimal
Public Const GLPK_FEAS As Short = 181 'solution is feasible
Public Const GLPK_INFEAS As Short = 182 'solution is infeasible
Public Const GLPK_NOFEAS As Short = 183 'no feasible solution exists
Public Const GLPK_UNBND As Short = 184 'solution is unbounded
Public Const GLPK_UNDEF As Short = 185 'solution is undefined
''' <summary>
''' The code groups never overlap (100s class, 110s bounds, 120s direction, 132 to 139 primal and
''' dual status, 140s basis, 150s, 160s kind, 170s MIP status, 180s generic status, 200s return
''' codes, 300s parameters), so a single value always identifies its group. Any new constant must
''' keep that property and match the native numbering.
''' </summary>
Public Const GLPK_P_UNDEF As Short = 132 'primal solution is undefined
Public Const GLPK_P_FEAS As Short = 133 'primal solution is feasible
Public Const GLPK_P_INFEAS As Short = 134 'primal solution is infeasible
Public Const GLPK_P_NOFEAS As Short = 135 'no primal feasible solution exists
Public Const GLPK_D_UNDEF As Short = 136 'dual solution is undefined
Public Const GLPK_D_FEAS As Short = 137 'dual solution is feasible
Public Const GLPK_D_INFEAS As Short = 138 'dual solution is infeasible
Public Const GLPK_D_NOFEAS As Short = 139 'no dual feasible solution exists
''' <summary>
''' Return codes of glpk_simplex, glpk_interior and glpk_integer. GLPK_E_OK only means the solver
''' ran to an end, so the solution status still has to be read with glpk_get_status, glpk_ipt_status
''' or glpk_mip_status.
''' </summary>
Public Const GLPK_E_OK As Short = 200 'success
Public Const GLPK_E_EMPTY As Short = 201 'empty problem
Public Const GLPK_E_BADB As Short = 202 'invalid initial basis
Public Const GLPK_E_INFEAS As Short = 203 'infeasible initial solution
Public Const GLPK_E_FAULT As Short = 204 'unable to start the search
Public Const GLPK_E_OBJLL As Short = 205 'objective lower limit reached
Public Const GLPK_E_OBJUL As Short = 206 'objective upper limit reached
Public Const GLPK_E_ITLIM As Short = 207 'iteration limit exceeded
Public Const GLPK_E_TMLIM As Short = 208 'time limit exceeded
Public Const GLPK_E_NOFEAS As Short = 209 'no feasible solution
Public Const GLPK_E_INSTAB As Short = 210 'numerical instability
Public Const GLPK_E_SING As Short = 211 'problems with basis matrix
Public Const GLPK_E_NOCONV As Short = 212 'no convergence (interior)
''' <summary>
''' Values for glpk_set_class and glpk_get_class.
''' </summary>
Public Const GLPK_LP As Short = 100
Public Const GLPK_MIP As Short = 101 'problem class
''' <summary>
''' Column kinds for glpk_set_col_kind and glpk_get_col_kind.
''' </summary>
Public Const GLPK_CV As Short = 160 'continuous variable
Public Const GLPK_IV As Short = 161 'integer variable
''' <summary>
''' Status returned by glpk_mip_status after glpk_integer.
''' </summary>
Public Const GLPK_I_UNDEF As Short = 170 'integer solution is undefined
Public Const GLPK_I_OPT As Short = 171 'integer solution is optimal
Public Const GLPK_I_FEAS As Short = 172 'integer solution is feasible
Public Const GLPK_I_NOFEAS As Short = 173 'no integer feasible solution
''' <summary>
''' Parameter ids for glpk_set_int_parm, glpk_get_int_parm, glpk_set_real_parm and
''' glpk_get_real_parm. The tolerances (TOLBND, TOLDJ, TOLPIV, TOLINT, TOLOBJ) and the objective
''' limits (OBJLL, OBJUL) are real parameters, so they go through the real routines.
''' </summary>
Public Const GLPK_K_MSGLEV As Short = 300
Public Const GLPK_K_SCALE As Short = 301
Public Const GLPK_K_DUAL As Short = 302 'simplex method parameters
Public Const GLPK_K_PRICE As Short = 303
Public Const GLPK_K_RELAX As Short = 304
Public Const GLPK_K_TOLBND As Short = 305
Public Const GLPK_K_TOLDJ As Short = 306
Public Const GLPK_K_TOLPIV As Short = 307
Public Const GLPK_K_ROUND As Short = 308
Public Const GLPK_K_OBJLL As Short = 309
Public Const GLPK_K_OBJUL As Short = 310
Public Const GLPK_K_ITLIM As Short = 311
''' <summary>
''' Iteration count, read with glpk_get_int_parm after a solve.
''' </summary>
Public Const GLPK_K_ITCNT As Short = 312
Public Const GLPK_K_TMLIM As Short = 313
Public Const GLPK_K_OUTFRQ As Short = 314
Public Const GLPK_K_OUTDLY As Short = 315
Public Const GLPK_K_BRANCH As Short = 316 'MIP parameters
Public Const GLPK_K_BTRACK As Short = 317
Public Const GLPK_K_TOLINT As Short = 318
Public Const GLPK_K_TOLOBJ As Short = 319
Public Const GLPK_K_MPSINFO As Short = 320 'MPS file parameters
Public Const GLPK_K_MPSOBJ As Short = 321
Public Const GLPK_K_MPSORIG As Short = 322
Public Const GLPK_K_MPSWIDE As Short = 323
Public Const GLPK_K_MPSFREE As Short = 324
Public Const GLPK_K_MPSSKIP As Short = 325
Public Const GLPK_K_LPTORIG As Short = 326 'LP basis parameter
Public Const GLPK_K_PRESOL As Short = 327 'LP presolver
	
	'************************************************************************
	'                    PROBLEM DEFINITION ROUTINES
	'************************************************************************
	
	
	' creates new problem object instance
Public Declare Function glpk_create_prob Lib "glpk48VB.dll" () As Integer
	
	' assigns the name (or null pointer)
Public Declare Sub glpk_set_prob_name Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal probName As String)
	
	' assigns a name to the objective function
Public Declare Sub glpk_set_obj_name Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal name As String)
	
	' sets objective direction (Either GLPK_MIN or GLPK_MAX)
Public Declare Sub glpk_set_obj_dir Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal dir_Renamed As Integer)
	
	' increases the number of rows (constraints) by a given amount
Public Declare Sub glpk_add_rows Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal nrs As Integer)
	
	' increases the number of columns (variables) by a given amount
Public Declare Sub glpk_add_cols Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal ncs As Integer)
	
	' assign a name to a row
Public Declare Sub glpk_set_row_name Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer, ByVal rowName As String)
	
	' assign a name to a column
Public Declare Sub glpk_set_col_name Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer, ByVal colName As String)
	
	' set bounds of a row
Public Declare Sub glpk_set_row_bnds Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer, ByVal typx As Integer, ByVal lb As Double, ByVal ub As Double)
	
	' set bounds of a column
Public Declare Sub glpk_set_col_bnds Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer, ByVal typx As Integer, ByVal lb As Double, ByVal ub As Double)
	
	' set objective coefficient
Public Declare Sub glpk_set_obj_coef Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer, ByVal coef As Double)
	
	' sets the constraint matrix, one row at a time
Public Declare Sub glpk_set_mat_row Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer, ByVal leng As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double)
	
	' set the constraint matrix, one column at a time
Public Declare Sub glpk_set_mat_col Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer, ByVal leng As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double)
	
	' replaces the whole constraint matrix, all elements at once
Public Declare Sub glpk_load_matrix Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal ne As Integer, ByRef ia As Integer, ByRef ja As Integer, ByRef ar As Double)
	
	' deleting rows from an existing glpk object
Public Declare Sub glpk_del_rows Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal nrs As Integer, ByRef num As Integer)
	
	' deleting columns from an existing glpk object
Public Declare Sub glpk_del_cols Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal ncs As Integer, ByRef num As Integer)
	
	' sets a column coefficient
Public Declare Sub glpk_set_col_coef Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer, ByVal coef As Double)
	
	' destroys a glpk object
Public Declare Sub glpk_delete_prob Lib "glpk48VB.dll" (ByVal lp As Integer)
	
	'************************************************************************
	'                    PROBLEM INSPECTION ROUTINES
	'************************************************************************
	
	' obtains problem name
Public Declare Function glpk_get_prob_name Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal probName As String) As Integer
	
	' obtains objective name
Public Declare Function glpk_get_obj_name Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal objName As String) As Integer
	
	' obtains optimization direction
Public Declare Function glpk_get_obj_dir Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' obtains number of rows
Public Declare Function glpk_get_num_rows Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' obtains number of columns
Public Declare Function glpk_get_num_cols Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' obtains row name
Public Declare Function glpk_get_row_name Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer, ByVal rowName As String) As Integer
	
	' obtains column name
Public Declare Function glpk_get_col_name Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer, ByVal colName As String) As Integer
	
	' obtains row type
	' Either GLPK_FR, GLPK_LO, GLPK_UP
	' GLPK_DB or GLPK_FX
Public Declare Function glpk_get_row_type Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer) As Integer
	
	' obtains row lower bound
Public Declare Function glpk_get_row_lb Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer) As Double
	
	' obtains row upper bound
Public Declare Function glpk_get_row_ub Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer) As Double
	
	' obtains column type
	' Either GLPK_FR, GLPK_LO, GLPK_UP
	' GLPK_DB or GLPK_FX
Public Declare Function glpk_get_col_type Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Integer
	
	' obtains column lower bound
Public Declare Function glpk_get_col_lb Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Double
	
	' obtains column upper bound
Public Declare Function glpk_get_col_ub Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Double
	
	' obtains objective coefficient
Public Declare Function glpk_get_obj_coef Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Double
	
	' obtains number of nonzeros
Public Declare Function glpk_get_num_nz Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' obtains row of the constraint matrix
Public Declare Function glpk_get_mat_row Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double) As Integer
	
	' obtains column of the constraint matrix
Public Declare Function glpk_get_mat_col Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double) As Integer
	
	'************************************************************************
	'                    BASIS CONSTRUCTION ROUTINES
	'************************************************************************
	
	' performs automatic scaling of problem data
Public Declare Sub glpk_scale_prob Lib "glpk48VB.dll" (ByVal lp As Integer)
''' <summary>
''' Undoes the scaling applied by glpk_scale_prob.
''' </summary>
Public Declare Sub glpk_unscale_prob Lib "glpk48VB.dll" (ByVal lp As Integer)
	
	' constructs (trivial) initial LP basis
Public Declare Sub glpk_std_basis Lib "glpk48VB.dll" (ByVal lp As Integer)
	
	' constructs advanced initial LP basis
Public Declare Sub glpk_adv_basis Lib "glpk48VB.dll" (ByVal lp As Integer)
	
	' sets (freely) status of row
Public Declare Sub glpk_set_row_stat Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer, ByVal stat As Integer)
	
	' sets (freely) status of column
Public Declare Sub glpk_set_col_stat Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer, ByVal stat As Integer)
	
	'************************************************************************
	'                   SIMPLEX METHOD ROUTINES
	'************************************************************************
	
	' solves a LP problem using the standard simplex method
Public Declare Function glpk_simplex Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' retrieves generic status of basic solution
	' Either GLPK_UNDEF, GLPK_OPT, GLPK_FEAS
	' GLPK_INFEAS or GLPK_NOFEAS, GLPK_UNBND
Public Declare Function glpk_get_status Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' retrieves status of primal basic solution
Public Declare Function glpk_get_prim_stat Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' retrieves status of dual basic solution
Public Declare Function glpk_get_dual_stat Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' retrieves objective value
Public Declare Function glpk_get_obj_val Lib "glpk48VB.dll" (ByVal lp As Integer) As Double
	
	' retrieves row status
	' Either GLPK_BS, GLPK_NL, GLPK_NU
	' GLPK_NF or GLPK_NS.
Public Declare Function glpk_get_row_stat Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer) As Integer
	
	' retrieves row primal value
Public Declare Function glpk_get_row_prim Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer) As Double
	
	' retrieves row dual value
Public Declare Function glpk_get_row_dual Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer) As Double
	
	' retrieves column status
	' Either GLPK_BS, GLPK_NL, GLPK_NU
	' GLPK_NF or GLPK_NS.
Public Declare Function glpk_get_col_stat Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Integer
	
	' retrieves column primal value
Public Declare Function glpk_get_col_prim Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Double
	
	' retrieves column dual value
Public Declare Function glpk_get_col_dual Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Double
	
	' retrieves number of variable violating
	' its bound and causing unboundedness of
	' the dual (primal) basic solution
Public Declare Function glpk_get_ray_info Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' checks the Karush-Kuhn-Tucker conditions
Public Declare Sub glpk_check_kkt Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal scaled As Integer, ByRef kkt As LPXKKT)
	
	' "warm up" the initial LP basis
Public Declare Function glpk_warm_up Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' evaluates current simplex table row
Public Declare Function glpk_eval_tab_row Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal k As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double) As Integer
	
	' evaluates current simplex table column
Public Declare Function glpk_eval_tab_col Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal k As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double) As Integer
	
	' transforms explicitly specified row
Public Declare Function glpk_transform_row Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal leng As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double) As Integer
	
	' transforms explicitly specified column
Public Declare Function glpk_transform_col Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal leng As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double) As Integer
	
	' perform primal ratio test
Public Declare Function glpk_prim_ratio_test Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal leng As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double, ByVal how As Integer, ByVal tol As Double) As Integer
	
	' perform dual ratio test
Public Declare Function glpk_dual_ratio_test Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal leng As Integer, ByRef ndx As Integer, ByRef val_Renamed As Double, ByVal how As Integer, ByVal tol As Double) As Integer
	
	'************************************************************************
	'                  INTERIOR POINT METHOD ROUTINES
	'************************************************************************
	
	' solves a LP problem using primal-dual interior
	' point method
Public Declare Function glpk_interior Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' retrieves status of interior-point solution
Public Declare Function glpk_ipt_status Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' retrieves objective value
Public Declare Function glpk_ipt_obj_val Lib "glpk48VB.dll" (ByVal lp As Integer) As Double
	
	' retrieves row primal value
Public Declare Function glpk_ipt_row_prim Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer) As Double
	
	' retrieves row dual value
Public Declare Function glpk_ipt_row_dual Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer) As Double
	
	' retrieves column primal value
Public Declare Function glpk_ipt_col_prim Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Double
	
	' retrieves column dual value
Public Declare Function glpk_ipt_col_dual Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Double
	
	'************************************************************************
	'                       MIP ROUTINES
	'************************************************************************
	
	' sets problem class (Either GLPK_LP or GLPK_MIP)
Public Declare Sub glpk_set_class Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal clss As Integer)
	
	' retrieves problem class (Either GLPK_LP or GLPK_MIP)
Public Declare Function glpk_get_class Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' sets (changes) column kind (Either GLPK_CV OR GLPK_IV)
Public Declare Sub glpk_set_col_kind Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer, ByVal kind As Integer)
	
	' retrieves column kind (Either GLPK_CV or GLPK_IV)
Public Declare Function glpk_get_col_kind Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Integer
	
	' retrieves number of integer columns
Public Declare Function glpk_get_num_int Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' retrieves number of binary columns
Public Declare Function glpk_get_num_bin Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' solves a MIP problem using the branch-and-bound
	' method
Public Declare Function glpk_integer Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' retrieves generic status of MIP solution
Public Declare Function glpk_mip_status Lib "glpk48VB.dll" (ByVal lp As Integer) As Integer
	
	' retrieves objective value
Public Declare Function glpk_mip_obj_val Lib "glpk48VB.dll" (ByVal lp As Integer) As Double
	
	' retrieves MIP row value
Public Declare Function glpk_mip_row_val Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal i As Integer) As Double
	
	' retrieves MIP column value
Public Declare Function glpk_mip_col_val Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal j As Integer) As Double
	
	'************************************************************************
	'                   INTEGER & REAL PARAMETER ROUTINES
	'************************************************************************
	
	' reset control parameters to default values
Public Declare Sub glpk_reset_parms Lib "glpk48VB.dll" (ByVal lp As Integer)
	
	' set integer control parameter
Public Declare Sub glpk_set_int_parm Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal parm As Integer, ByVal val_Renamed As Integer)
	
	' retrieve integer control parameter
Public Declare Function glpk_get_int_parm Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal parm As Integer) As Integer
	
	' set real control parameter
Public Declare Sub glpk_set_real_parm Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal parm As Integer, ByVal val_Renamed As Double)
	
	' retrieve real control parameter
Public Declare Function glpk_get_real_parm Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal parm As Integer) As Double
	
	'************************************************************************
	'                   COMMAND-LINE INTERFACE ROUTINES
	'************************************************************************
	
	' reads problem in fixed MPS format
Public Declare Function glpk_read_mps Lib "glpk48VB.dll" (ByVal fname As String) As Integer
''' <summary>
''' Writes the problem behind lp in fixed MPS format and returns zero on success. The matching
''' reader creates a new problem and returns its handle.
''' </summary>
Public Declare Function glpk_write_mps Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
	
	' reads basis in fixed MPS (xxx.bas) format
Public Declare Function glpk_read_bas Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
''' <summary>
''' glpk_read_bas loads into an existing problem rather than creating one, so the file must fit that
''' problem's rows and columns.
''' </summary>
Public Declare Function glpk_write_bas Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
	
	' reads problem data in free MPS format
Public Declare Function glpk_read_freemps Lib "glpk48VB.dll" (ByVal fname As String) As Integer
	
	' writes problem data in free MPS format
Public Declare Function glpk_write_freemps Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
	
	' reads problem data in CPLEX LP format
Public Declare Function glpk_read_cpxlp Lib "glpk48VB.dll" (ByVal fname As String) As Integer
	
	' writes problem data in CPLEX LP format
Public Declare Function glpk_write_cpxlp Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
	
	' reads model written in GNU MathProg modeling
	' language
Public Declare Function glpk_read_model Lib "glpk48VB.dll" (ByVal model As String, ByVal data As String, ByVal output As String) As Integer
	
	' writes problem data in printable format
Public Declare Function glpk_print_prob Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
	
	' writes problem solution in printable format
Public Declare Function glpk_print_sol Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
''' <summary>
''' Sensitivity report for the basic solution, so it follows glpk_simplex.
''' </summary>
Public Declare Function glpk_print_sens_bnds Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
''' <summary>
''' Prints the interior-point solution, so it follows glpk_interior.
''' </summary>
Public Declare Function glpk_print_ips Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
''' <summary>
''' Prints the MIP solution, so it follows glpk_integer.
''' </summary>
Public Declare Function glpk_print_mip Lib "glpk48VB.dll" (ByVal lp As Integer, ByVal fname As String) As Integer
	
	' initializes the dll
Public Declare Sub glpk_Init_GLPK Lib "glpk48VB.dll" (ByVal info As Integer, ByVal Print_Hook As Integer, ByVal Fault_Hook As Integer)
	
	
	 ''' <summary>
	 ''' Copies a null-terminated ANSI string from a native pointer into lpString1. lstrcpy does no
	 ''' length check, so the buffer must already hold at least lstrlen of the source plus one
	 ''' character.
	 ''' </summary>
	 Public Declare Function lstrcpy Lib "kernel32"  Alias "lstrcpyA"(ByVal lpString1 As String, ByVal lpString2 As Integer) As Integer
	 ''' <summary>
	 ''' Length in characters of the ANSI string at the pointer, without the terminator, and used to
	 ''' size the buffer before lstrcpy.
	 ''' </summary>
	 Public Declare Function lstrlen Lib "kernel32"  Alias "lstrlenA"(ByVal lpString As Integer) As Integer
	
	''' <summary>
	''' Writes into the caller's String, which must be preallocated the same way as the name buffers
	''' passed to the glpk_get_*_name routines.
	''' </summary>
	Public Declare Sub glpk_version Lib "glpk48VB.dll"(ByVal  version As String)
	
	''' <summary>
	''' Filled by glpk_check_kkt through a ByRef argument, so field order and types must match the
	''' native layout. There are five groups, each a Double, two Integers, a Double and two
	''' Integers, which is 32 bytes per group and 160 bytes in all. Do not reorder, remove or retype
	''' fields.
	''' </summary>
	Public Structure LPXKKT
        '/* xR - A*xS = 0 (INF = 0.0) */
        Dim pe_ae_max As Double
		''' <summary>
		''' Row index where the largest absolute primal equality error occurs. pe_re_row is the same
		''' for the relative error.
		''' </summary>
		Dim pe_ae_row As Integer
		''' <summary>
		''' This field sits between an Integer and a Double and brings pe_re_max to offset 16 within
		''' the group, a multiple of 8. The other _fill fields play the same part in their groups.
		''' </summary>
		Dim pe_fill As Integer
		Dim pe_re_max As Double
		Dim pe_re_row As Integer
        ''' <summary>
        ''' After the 4-byte quality field the group ends at offset 32, so the next group's leading
        ''' Double starts on an 8-byte boundary.
        ''' </summary>
        Dim pe_quality As Integer

		'/* xR - lB = 0 (INF = 0.0) */
		Dim pb_ae_max As Double
		''' <summary>
		''' The ind indices in the pb, db and cs groups run over rows and columns together: 1 to m
		''' are rows and m+1 to m+n are columns, where m is the row count and n the column count.
		''' </summary>
		Dim pb_ae_ind As Integer
		Dim pb_fill As Integer
		Dim pb_re_max As Double
		Dim pb_re_ind As Integer
        Dim pb_quality As Integer
        '/* cR - A'*pi - lambda = 0 (INF = 0.0) */
        Dim de_ae_max As Double
		''' <summary>
		''' Indexes columns, unlike pe_ae_row, which indexes rows.
		''' </summary>
		Dim de_ae_col As Integer
		Dim de_fill As Integer
		Dim de_re_max As Double
		Dim de_re_col As Integer
        Dim de_quality As Integer
		'/* (lambda) * (xS - lS) = 0 (INF = 0.0) */
        Dim db_ae_max As Double
		Dim db_ae_ind As Integer
		Dim db_fill As Integer
		Dim db_re_max As Double
		Dim db_re_ind As Integer
        Dim db_quality As Integer

		'/* (dS) * (pi) = 0 (INF = 0.0) */
		Dim cs_ae_max As Double
		Dim cs_ae_ind As Integer
		Dim cs_fill As Integer
		Dim cs_re_max As Double
		Dim cs_re_ind As Integer
        Dim cs_quality As Integer
    End Structure


	
End Class
End Namespace
