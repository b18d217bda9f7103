<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMixOptimize
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabOptimize As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents tabLevel_0 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents KryptonSplitContainer1 As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents dgvOptimizeMixProperty As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Gp_Optimize As System.Windows.Forms.GroupBox
    Friend WithEvents txtOptCost As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents frmmix_opt_lb1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkBxSave As System.Windows.Forms.CheckBox
    Friend WithEvents rdOpt_LPSolve As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdOpt_Glpk As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents txtOptConverge As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOptIteration As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents btnMixReturn As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnLpsolve As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents tabLevel_2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents tabLevel_3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents tabLevel_4 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdOpt_Intpt As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdOpt_Simplex As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdOpt_Dual As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdOpt_Primal As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOptMaxIter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtOptTimeOut As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonSplitContainer2 As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents tabLevel_1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkBxClear As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxSave As System.Windows.Forms.CheckBox
    Friend WithEvents chk_save As System.Windows.Forms.CheckBox
End Class
