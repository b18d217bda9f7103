' Shows the application's version on the form's label when the form loads.
Imports C1.Win.C1SplitContainer
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1TrueDBGrid
Imports System.Data.SqlClient
Imports C1.Win.C1Schedule

Public Class frmProgressPanel

    Private Sub frmProgressPanel_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.lblVersion.Text = String.Format(Me.lblVersion.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
    End Sub
End Class
