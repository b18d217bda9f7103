' Partial Windows Forms window that declares its controls as WithEvents fields, plus the working
' state the rest of the class reads and writes: a FeedMix reference, a mix name, a metric flag,
' two grid-setup flags, a shared current-feed item and a block of integer position fields for mix
' properties and mix feeds. The constructor builds the controls through InitializeComponent before
' any of this state is used. Dispose releases the component container and then hands off to the
' base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMixOptimizer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods in this class that use Handles clauses attach automatically
    ''' whenever one of these fields is assigned. Friend makes the controls reachable from other
    ''' code in the same assembly.
    ''' </summary>
    Friend WithEvents Gp_Optimize As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBoxSave As System.Windows.Forms.CheckBox
    Friend WithEvents chk_save As System.Windows.Forms.CheckBox
    Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage3 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage4 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1SplitContainer1 As C1.Win.C1SplitContainer.C1SplitContainer
    Friend WithEvents C1SplitterPanel1 As C1.Win.C1SplitContainer.C1SplitterPanel
    Friend WithEvents C1SplitterPanel2 As C1.Win.C1SplitContainer.C1SplitterPanel
    Friend WithEvents C1SplitContainer2 As C1.Win.C1SplitContainer.C1SplitContainer
    Friend WithEvents C1SplitterPanel3 As C1.Win.C1SplitContainer.C1SplitterPanel
    Friend WithEvents C1SplitterPanel4 As C1.Win.C1SplitContainer.C1SplitterPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents C1Button1 As C1.Win.C1Input.C1Button
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents C1Button2 As C1.Win.C1Input.C1Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents C1TrueDBGrid1 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1TrueDBGrid2 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1Button3 As C1.Win.C1Input.C1Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents C1PrintPreviewControl1 As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents C1PrintPreviewControl2 As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents C1PrintPreviewControl3 As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents C1PrintDocument1 As C1.C1Preview.C1PrintDocument
    Friend WithEvents C1PrintDocument2 As C1.C1Preview.C1PrintDocument
    Friend WithEvents C1PrintDocument3 As C1.C1Preview.C1PrintDocument
    Friend WithEvents Detach1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Detach2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Detach3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents NavigationPane1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents NavigationPane2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents NavigationPane3 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Starts as Nothing, so any member that reads it before it is assigned gets a null reference.
    ''' </summary>
    Dim cloneobjFeedMix As ClassDefinitions.FeedMix
    Dim strMixName As String = String.Empty
    ''' <summary>
    ''' Defaults to True, so a new form treats values as metric until code sets this otherwise.
    ''' </summary>
    Dim IsMetric As Boolean = True
    ''' <summary>
    ''' Both setup flags start False on every new instance, so each window tracks its own grid setup
    ''' separately.
    ''' </summary>
    Dim optimizemixIngredientGridSetup As Boolean = False
    Dim optimizemixPropertyGridSetup As Boolean = False
    ''' <summary>
    ''' Shared means one value for every instance of this form, and it persists after a window
    ''' closes. Assigning it from one window changes what all the others see.
    ''' </summary>
    Public Shared objCurrentFeed As ClassDefinitions.FeedLibItemCal

    ''' <summary>
    ''' Integer fields default to zero, so until each is assigned all of these positions hold the
    ''' same value.
    ''' </summary>
    Dim MixProperty_Checked As Integer
    Dim MixProperty_Name As Integer
    Dim MixProperty_Property As Integer
    Dim MixProperty_Acronym As Integer
    Dim MixProperty_Value As Integer
    Dim MixProperty_MinValue As Integer
    Dim MixProperty_MaxValue As Integer
    Dim MixProperty_PropRank As Integer
    Dim MixFeed_Checked As Integer
    Dim MixFeed_Name As Integer
    Dim MixFeed_Price As Integer
    Dim MixFeed_DM As Integer
    Dim MixFeed_Min As Integer
    Dim MixFeed_Max As Integer

    ''' <summary>
    ''' InitializeComponent must run first so the control fields are populated and their event
    ''' handlers are attached before other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's cleanup still runs even if disposing the
        ' component container throws.
        Try
            ' Managed components are released only on an explicit Dispose call, when disposing is
            ' True. The check also skips the call when no container was created. On the finalizer
            ' path, disposing is False and these objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call always runs last and receives the same flag, so the form's window
            ' handle and child controls are released after the components.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
