Imports RALRANIX.ClassDefinitions
Partial Public Class frmMixOptimize
    Inherits System.Windows.Forms.Form

    Public WithEvents dgvOptimizeMixIngredients As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Private WithEvents C1PrintPreviewControl1 As C1.Win.C1Preview.C1PrintPreviewControl
    Private WithEvents C1PrintDocument1 As C1.C1Preview.C1PrintDocument
    Private WithEvents C1PrintPreviewControl2 As C1.Win.C1Preview.C1PrintPreviewControl
    Private WithEvents C1PrintDocument2 As C1.C1Preview.C1PrintDocument
    Private WithEvents C1PrintPreviewControl3 As C1.Win.C1Preview.C1PrintPreviewControl
    Private WithEvents C1PrintDocument3 As C1.C1Preview.C1PrintDocument
    Private WithEvents C1PrintPreviewControl4 As C1.Win.C1Preview.C1PrintPreviewControl
    Private WithEvents C1PrintDocument4 As C1.C1Preview.C1PrintDocument

    Private Sub frmMixOptimize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cloneobjFeedMix = CommonHelper.CloneObject(CType(frmFeeds.ListBox1.SelectedItem, FeedMix))
        Me.Show()
        ' Reset on each load, before the two load calls below.
        optimizemixPropertyGridSetup = False
        loadOptimizeMixIngredients()
        loadOptimizeMixProperty()
        frmFeeds.LoadUserFeedBank(True)
        Me.CenterToParent()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub loadOptimizeMixIngredients()
        setupOptimizeMixIngredientsGrid()
        ' With nothing selected, the grid is unbound and emptied, and the clone is never read.
        If frmFeeds.ListBox1.SelectedIndex < 0 Then
            dgvOptimizeMixIngredients.DataBindings.Clear()
            dgvOptimizeMixIngredients.DataSource = Nothing
            dgvOptimizeMixIngredients.Refresh()
            Exit Sub
        End If

        Dim bsFeedMix As New BindingSource
        bsFeedMix.DataSource = cloneobjFeedMix.IngredientFeeds
        ' A grid that already has a source has that binding suspended while it is rebound.
        If dgvOptimizeMixIngredients.DataSource IsNot Nothing Then
            dgvOptimizeMixIngredients.BindingContext(dgvOptimizeMixIngredients.DataSource).SuspendBinding()
        End If

        dgvOptimizeMixIngredients.DataBindings.Clear()
        dgvOptimizeMixIngredients.DataSource = bsFeedMix
        ' Defaults go into the cells after binding, so the grid must hold columns named Checked,
        ' AsOptMin and AsOptMax.
        For i As Integer = 0 To dgvOptimizeMixIngredients.Rows.Count - 1
            dgvOptimizeMixIngredients.Rows(i).Cells("Checked").Value = True
            dgvOptimizeMixIngredients.Rows(i).Cells("AsOptMin").Value = "0.000"
            dgvOptimizeMixIngredients.Rows(i).Cells("AsOptMax").Value = "100"
        Next
        ' The new source's binding is resumed only if its manager reports it suspended.
        If dgvOptimizeMixIngredients.BindingContext(dgvOptimizeMixIngredients.DataSource).IsBindingSuspended Then
            dgvOptimizeMixIngredients.BindingContext(dgvOptimizeMixIngredients.DataSource).ResumeBinding()
        End If
    End Sub

End Class
