' Holds the declarations for the frmFarm form: a designer-generated partial class that lists the
' form's input controls and a set of class-level state. The control fields are Friend WithEvents,
' so other parts of the same partial class can attach handlers to them with Handles clauses. Most
' state fields are Public Shared, so one copy serves every frmFarm instance and any code in the
' program can read or change it. The exceptions are one private instance field and one private
' shared field.
Imports C1.Win
Imports C1.Win.C1Command
Imports C1.Win.C1Input
Imports C1.Win.C1SuperTooltip
Imports RALRANIX.Foundation.Classes
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Optimization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFarm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one detaches its
    ''' Handles-bound handlers from the old control and attaches them to the new one. Replace a
    ''' control through the field itself, not through a local copy, or its handlers will not follow.
    ''' </summary>
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The C1TextBox and C1ComboBox fields come from the C1.Win.C1Input library imported above, not
    ''' from Windows Forms, so their properties and events follow that library's API.
    ''' </summary>
    Friend WithEvents C1TextBox1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents RadioButton35 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton33 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton32 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton31 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton30 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton37 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton36 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents C1ComboBox1 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox2 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox3 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox5 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox4 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox12 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox11 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox10 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox9 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox8 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox7 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox6 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox13 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents C1ComboBox14 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents lblDaysMilk_Unit As System.Windows.Forms.Label
    Friend WithEvents lblStage_Age_Unit As System.Windows.Forms.Label
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' These Booleans start as False. Being Public Shared, each is a single value for the whole
    ''' program rather than per form, so setting one on any frmFarm instance is seen by every
    ''' instance.
    ''' </summary>
    Public Shared ChangingMassUnit As Boolean
    Public Shared ChangingRationBasis As Boolean
    Public Shared ChangingEnergyUnit As Boolean

    ''' <summary>
    ''' Starts as Nothing, and is shared by every frmFarm instance, so check it before use.
    ''' </summary>
    Public Shared _currentPage As C1DockingTabPage
    ''' <summary>
    ''' An Integer field, so it reads 0 until some code assigns it.
    ''' </summary>
    Public Shared currentObjLevel As Integer
    ''' <summary>
    ''' Group, animal and stage each have a current object, a previous object and a previous
    ''' TreeNode, while the farm has only a current object. All start as Nothing and are shared
    ''' across every form instance, so each must be assigned before it is dereferenced.
    ''' </summary>
    Public Shared objCurrentFarmInfo As FarmInfo
    Public Shared objCurrentGroupInfo As GroupInfo
    Public Shared objPreviousGroupInfo As GroupInfo
    Public Shared objPreviousGroupNode As System.Windows.Forms.TreeNode
    Public Shared objCurrentAnimalInfo As AnimalInfo
    Public Shared objPreviousAnimalInfo As AnimalInfo
    Public Shared objPreviousAnimalNode As System.Windows.Forms.TreeNode
    Public Shared objCurrentStageInfo As StageInfo
    Public Shared objPreviousStageInfo As StageInfo
    Public Shared objPreviousStageNode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Unlike the shared fields around it, this is private per-instance state, so each frmFarm
    ''' keeps its own value.
    ''' </summary>
    Private strFarmName As String
    ''' <summary>
    ''' These five Public Shared strings start as Nothing. Calling a String method on one before it
    ''' is assigned throws a NullReferenceException.
    ''' </summary>
    Public Shared mean As String
    Public Shared initial As String
    Public Shared final As String
    Public Shared mature As String
    Public Shared srw As String
    ''' <summary>
    ''' Private Shared means one value for the whole class, visible only inside frmFarm. It starts
    ''' as Nothing.
    ''' </summary>
    Private Shared strPreviousSex As String

End Class
