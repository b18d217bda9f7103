Imports System.Runtime.InteropServices
Namespace RALRANIX.Optimization
''' <summary>
''' lp_solve 5.5 binding for the mix optimiser: only the routines, constants and types its forms
''' call, declared after lp_lib.h. The handle returned by make_lp is an lprec pointer (IntPtr) and
''' must be freed with delete_lp. Row and objective arrays are 1-based (element 0 is ignored).
''' Under Mono, LinearSolver.dll.config maps lpsolve55.dll to Debian's liblpsolve55.so. Strings go
''' as LPStr, because a Declare's plain ByVal String cannot pass Nothing (NULL) there.
''' </summary>
Public Class clsLPSolve55

    Public Enum lpsolve_constr_types
        LE = 1
        GE = 2
        EQ = 3
    End Enum

    Public Enum lpsolve_simplextypes
        SIMPLEX_PRIMAL_PRIMAL = 5
        SIMPLEX_DUAL_DUAL = 10
    End Enum

    ''' <summary>
    ''' Message codes passed to a put_msgfunc callback.
    ''' </summary>
    Public Enum lpsolve_msgmask
        MSG_NONE = 0
        MSG_PRESOLVE = 1
        MSG_ITERATION = 2
        MSG_INVERT = 4
        MSG_LPFEASIBLE = 8
        MSG_LPOPTIMAL = 16
        MSG_LPEQUAL = 32
        MSG_LPBETTER = 64
        MSG_MILPFEASIBLE = 128
        MSG_MILPEQUAL = 256
        MSG_MILPBETTER = 512
        MSG_MILPSTRATEGY = 1024
        MSG_MILPOPTIMAL = 2048
        MSG_PERFORMANCE = 4096
        MSG_INITPSEUDOCOST = 8192
    End Enum

    ''' <summary>
    ''' Puts dllPath on the process PATH, where Windows looks for lpsolve55.dll, and returns whether
    ''' the library can be called.
    ''' </summary>
    Public Shared Function Init(ByVal dllPath As String) As Boolean
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        If Array.IndexOf(path.Split(IO.Path.PathSeparator), dllPath) < 0 Then Environment.SetEnvironmentVariable("PATH", dllPath & IO.Path.PathSeparator & path)
        Try
            lp_solve_version(0, 0, 0, 0)
        Catch ex As DllNotFoundException
            Return False
        End Try
        Return True
    End Function

    Declare Sub lp_solve_version Lib "lpsolve55.dll" (ByRef majorversion As Integer, ByRef minorversion As Integer, ByRef release As Integer, ByRef build As Integer)
    Declare Function make_lp Lib "lpsolve55.dll" (ByVal rows As Integer, ByVal columns As Integer) As IntPtr
    Declare Sub delete_lp Lib "lpsolve55.dll" (ByVal lp As IntPtr)
    Declare Function set_lp_name Lib "lpsolve55.dll" (ByVal lp As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal lpname As String) As Byte
    Declare Sub set_simplextype Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal simplextype As lpsolve_simplextypes)
    ''' <summary>
    ''' sectimeout is a C long: 64 bits on Linux x86-64; 0 means no limit.
    ''' </summary>
    Declare Sub set_timeout Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal sectimeout As Long)
    Declare Sub set_epsb Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal epsb As Double)
    ''' <summary>
    ''' Nothing sends the print_* output back to stdout.
    ''' </summary>
    Declare Function set_outputfile Lib "lpsolve55.dll" (ByVal lp As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal filename As String) As Byte
    Declare Function add_constraint Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal row() As Double, ByVal constr_type As lpsolve_constr_types, ByVal rh As Double) As Byte
    Declare Function set_obj_fn Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal row() As Double) As Byte
    ''' <summary>
    ''' 0 = OPTIMAL, 2 = INFEASIBLE, 3 = UNBOUNDED, 7 = TIMEOUT; get_status returns the same code.
    ''' </summary>
    Declare Function solve Lib "lpsolve55.dll" (ByVal lp As IntPtr) As Integer
    Declare Function get_status Lib "lpsolve55.dll" (ByVal lp As IntPtr) As Integer
    Declare Function get_objective Lib "lpsolve55.dll" (ByVal lp As IntPtr) As Double
    Declare Function get_Ncolumns Lib "lpsolve55.dll" (ByVal lp As IntPtr) As Integer
    Declare Function get_Nrows Lib "lpsolve55.dll" (ByVal lp As IntPtr) As Integer
    Declare Function get_total_iter Lib "lpsolve55.dll" (ByVal lp As IntPtr) As Long
    ''' <summary>
    ''' Fills var(0 .. Ncolumns - 1).
    ''' </summary>
    Declare Function get_variables Lib "lpsolve55.dll" (ByVal lp As IntPtr, <Out> ByVal var() As Double) As Byte
    ''' <summary>
    ''' Fills constr(0 .. Nrows - 1).
    ''' </summary>
    Declare Function get_constraints Lib "lpsolve55.dll" (ByVal lp As IntPtr, <Out> ByVal constr() As Double) As Byte
    ''' <summary>
    ''' Fills rc(1 .. Nrows + Ncolumns): rows first, then the reduced costs of the columns.
    ''' </summary>
    Declare Function get_dual_solution Lib "lpsolve55.dll" (ByVal lp As IntPtr, <Out> ByVal rc() As Double) As Byte
    ''' <summary>
    ''' Each array takes Nrows + Ncolumns values from index 0, rows first.
    ''' </summary>
    Declare Function get_sensitivity_rhs Lib "lpsolve55.dll" (ByVal lp As IntPtr, <Out> ByVal duals() As Double, <Out> ByVal dualsfrom() As Double, <Out> ByVal dualstill() As Double) As Byte
    ''' <summary>
    ''' Each array takes Ncolumns values from index 0.
    ''' </summary>
    Declare Function get_sensitivity_obj Lib "lpsolve55.dll" (ByVal lp As IntPtr, <Out> ByVal objfrom() As Double, <Out> ByVal objtill() As Double) As Byte
    Declare Function get_mat Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal rownr As Integer, ByVal colnr As Integer) As Double
    Declare Function get_constr_type Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal rownr As Integer) As lpsolve_constr_types
    Declare Function get_rh Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal rownr As Integer) As Double
    Declare Function get_rh_range Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal rownr As Integer) As Double
    Declare Function get_lowbo Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal colnr As Integer) As Double
    Declare Function get_upbo Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal colnr As Integer) As Double
    Declare Sub print_lp Lib "lpsolve55.dll" (ByVal lp As IntPtr)
    Declare Sub print_str Lib "lpsolve55.dll" (ByVal lp As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal str As String)
    Declare Sub print_objective Lib "lpsolve55.dll" (ByVal lp As IntPtr)
    Declare Sub print_solution Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal columns As Integer)
    Declare Sub print_constraints Lib "lpsolve55.dll" (ByVal lp As IntPtr, ByVal columns As Integer)
    Declare Sub print_duals Lib "lpsolve55.dll" (ByVal lp As IntPtr)
    Declare Sub print_scales Lib "lpsolve55.dll" (ByVal lp As IntPtr)
    Declare Sub print_tableau Lib "lpsolve55.dll" (ByVal lp As IntPtr)
    Declare Function write_lp Lib "lpsolve55.dll" (ByVal lp As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal filename As String) As Byte
    Declare Function write_mps Lib "lpsolve55.dll" (ByVal lp As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal filename As String) As Byte

End Class
End Namespace
