Imports C1.Win.TreeView
Imports C1.Win.C1FlexGrid
Imports RALRANIX_nonModal
Imports C1.Win.C1Input
Partial Public Class frmMixOptimizer
    Inherits System.Windows.Forms.Form
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

#Disable Warning BC42105 ' Function doesn't return a value on all code paths

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
End Class
