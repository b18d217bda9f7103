Imports System.io
Imports System.Math
Imports System.Drawing.Drawing2D
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid


Partial Public Class frmMixOptimizer
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

End Class
