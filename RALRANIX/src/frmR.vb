' Declares the form's shared and per-instance fields, calls InitializeComponent when constructed,
' and disposes the component container when the form is disposed.
Option Strict On

Imports C1.Win.C1FlexGrid



Partial Public Class frmR
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Public Shared IgnoreAnGrStSelection As Boolean = False
    Private Shared ProgramFilesDirectory As String = String.Empty
    Private Shared ProgramFilesDirectoryx86 As String = String.Empty

    Private UserRequestedStop As Boolean = False
    Private MyDocuments As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 501 strings, indexes 0 through 500.
    ''' </summary>
    Private GAS(500) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally means the base form is still disposed if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
