' Declares, for the main window form, the menu items, status label, separators and command-library
' toolbar objects that the form's event code works with, plus three per-instance fields. All
' control fields are WithEvents, so any Handles clause in the class binds to whatever instance the
' field holds. Dispose releases the designer's component container first and then hands over to
' the base form, which tears down the window and its child controls.
Imports System.Math
Imports System.Data.SqlClient

Imports C1.C1Pdf
Imports C1.Win.C1Input
Imports C1.Win.C1Command
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Schedule

Imports RALRANIX.Foundation.Classes
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Optimization
Imports C1.Win.C1List


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMDI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only explicit disposal (disposing True) touches managed objects, because during
        ' finalization they may already be collected; components stays Nothing when no component
        ' needed the container, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base form always releases its window
        ' handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, assigning a new instance to any of them moves every
    ''' Handles-bound handler to the new object and detaches it from the old one.
    ''' </summary>
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepairCompressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TESTEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DocPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrinterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CPUUsageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    ''' <summary>
    ''' The command holder owns the C1Command objects; the C1CommandLink fields are what place those
    ''' commands on C1ToolBar1.
    ''' </summary>
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents C1Command1 As C1.Win.C1Command.C1Command
    Friend WithEvents C1Command2 As C1.Win.C1Command.C1Command
    Friend WithEvents C1Command3 As C1.Win.C1Command.C1Command
    Friend WithEvents C1Command4 As C1.Win.C1Command.C1Command
    Friend WithEvents C1Command5 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command6 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command8 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command9 As C1.Win.C1Command.C1Command
    Friend WithEvents C1Command10 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command11 As C1.Win.C1Command.C1Command
    Friend WithEvents C1Command12 As C1.Win.C1Command.C1Command
    Friend WithEvents C1Command13 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C1Command7 As C1.Win.C1Command.C1Command
    Friend WithEvents AutoSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DownloadRNSforRScripts As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Public, so other code can read or set it through the form instance; it starts as False.
    ''' </summary>
    Public ExitingRALRANIX As Boolean
    ''' <summary>
    ''' Like DPIyF, this starts at 0 until assigned, so any division by it must come after it is
    ''' set.
    ''' </summary>
    Private DPIxF As Single
    Private DPIyF As Single
End Class
