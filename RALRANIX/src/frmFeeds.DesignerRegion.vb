Imports System.Math

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1List
Imports C1.Framework
Imports C1.Win.C1Input


Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
