' Declares part of form frmR: its control fields, a wrapper around the Win32 short-path call, a
' lookup for the 32-bit Program Files folder, and per-form state for a launched process and a
' result file name. The public GetShortPathName sizes a StringBuilder from the DirectoryPathLength
' enum and passes it to the shared kernel32 import of the same name. Option Strict On rules out
' implicit narrowing, which is why the enum is converted with CInt before it is used as an
' Integer.
Option Strict On
#Region " Imports "
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports C1.Win.C1FlexGrid

Imports RALRANIX.Optimization.Manager
Imports RALRANIX.Optimization.Services.CommonMethods
Imports RALRANIX.Optimization.NETCoreServices
Imports RALRANIX.Optimization.NETServices

#End Region

Partial Public Class frmR
    Inherits System.Windows.Forms.Form

#Region " Controls "

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind to these controls'
    ''' events. Reassigning a field moves its handlers to the new instance.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton29 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton31 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton30 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton38 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton37 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton36 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton35 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton33 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton32 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton46 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton45 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton44 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton43 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton42 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton41 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton40 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton39 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage3 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents C1ContextMenu1 As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    ''' <summary>
    ''' This is the only Private member of the region, so other classes in the assembly cannot reach
    ''' the tooltip component, unlike the Friend controls.
    ''' </summary>
    Private WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox

#End Region

#Region " Function Definitions "

    ''' <summary>
    ''' The native import takes three arguments and the public wrapper below takes one or two, so
    ''' calls with a single path resolve to the wrapper. VBByRefStr marshals the VB string by
    ''' reference, and CharSet.Auto selects the Unicode entry point.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetShortPathName", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function GetShortPathName(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef strLongPath As String, objStringBuilder As StringBuilder, intBufferSize As Integer) As Integer : End Function

    ''' <summary>
    ''' Buffer sizes for GetShortPathName: the longest path the system accepts.
    ''' </summary>
    Public Enum DirectoryPathLength
        ''' <summary>
        ''' Used both as the StringBuilder capacity and as the buffer size passed to the API.
        ''' </summary>
        WindowsXP = 260
    End Enum

    ''' <summary>
    ''' Returns whatever the API wrote into the builder. The Integer count returned by the native
    ''' call is discarded, so the caller sees only the builder's contents, for example
    ''' "C:\PROGRA~1\..." for a path with spaces.
    ''' </summary>
    Public Function GetShortPathName(strPath As String, Optional enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String

        'create the string builder
        Dim objStringBuilder As New StringBuilder(CInt(enumDirectoryPathLength))

        'get the short path name
        GetShortPathName(strPath, objStringBuilder, CInt(enumDirectoryPathLength))

        'return the short path name

        Return objStringBuilder.ToString()

    End Function

    ''' <summary>
    ''' Picks the folder from the process and OS bitness rather than from the folder names alone.
    ''' </summary>
    Private Function GetProgramFilesX86Directory() As String

        ' 32 bit processes run in x86 mode
        ' 64 bit processes run in 64 bit mode
        ' 32 bit processes run on both 32 and 64 bit systems
        ' 64 bit processes run on only 64 bit systems
        '
        ' Because a 64 bit process only runs on x64
        ' we know 32 bit processes run in WOW64 mode,
        ' and thus, we know Program Files x86 exists

        If IntPtr.Size = 8 OrElse Not String.IsNullOrEmpty(Environment.GetEnvironmentVariable("PROCESSOR_ARCHITEW6432")) Then

            ' A 64-bit process (IntPtr.Size = 8) implies a 64-bit OS. A 32-bit process that sees
            ' PROCESSOR_ARCHITEW6432 is running under WOW64. Either case means the x86 folder
            ' exists.
            Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)

        Else

            ' Only reached for a 32-bit process on a 32-bit OS, where the single Program Files
            ' folder holds 32-bit programs.
            Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

        End If

    End Function


#End Region

#Region " Fields "

    ''' <summary>
    ''' Holds Nothing until a Process is assigned, so readers must check for Nothing before using
    ''' it.
    ''' </summary>
    Private Property LaunchedProcess As System.Diagnostics.Process
    ''' <summary>
    ''' The result the last run writes (runRNSforR's msg).
    ''' </summary>
    Private strResultFileName As String = String.Empty

#End Region

End Class
