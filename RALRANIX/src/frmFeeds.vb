' Declares the controls and form-level state of a Windows Forms window that works with feed data:
' text boxes, labels, grids, a tree, a list, radio buttons, check boxes, numeric spinners,
' dialogs, and ComponentOne splitters, tabs, buttons and a tooltip, followed by a long run of
' String fields and a few flags. No methods appear here, so every field keeps its type default
' until something assigns it: Nothing for the Strings, the TreeNode, the Object and the shared
' feed, and False for the Booleans. The String fields are per instance, so one event handler of a
' form can store text that a later handler of the same form reads back, and each open frmFeeds has
' its own copy; objCurrentFeed is the exception. Controls are Friend WithEvents, so any code in
' the assembly can reach them, and Handles clauses can bind handlers to their events. Imports
' apply per source file, and every field below spells out its full namespace, so none of these
' declarations depends on the Imports.
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.ComponentModel
Imports RALRANIX.Plotting.Plotting

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Nine text boxes carry the _soln_1 suffix, scattered through this block. Because they are
    ''' WithEvents fields, assigning a new TextBox to one of them detaches its Handles-bound
    ''' handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents txtNegSheep_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNemGoats_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNemSheep_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNelDairy_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNelBeef_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNemBeef_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNegDairy_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNemDairy_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNegBeef_soln_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEditMixName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These three names share the TDN_SolnLevel_1 stem with the suffixes Adjusted, AdjFactor and
    ''' Original. Only the Adjusted value also has a TextBox, declared just below; Labels cannot be
    ''' typed into, so the other two values can only be changed by code.
    ''' </summary>
    Friend WithEvents lblTDN_SolnLevel_1_Adjusted As System.Windows.Forms.Label
    Friend WithEvents lblTDN_SolnLevel_1_AdjFactor As System.Windows.Forms.Label
    Friend WithEvents lblTDN_SolnLevel_1_Original As System.Windows.Forms.Label
    Friend WithEvents txtTDN_SolnLevel_1_Adjusted As System.Windows.Forms.TextBox
    Friend WithEvents grpBx_ProteinAminoAcids As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The Harris and Kearl text boxes pair up stem for stem over PF, EF, Sil, Past and DF. A stem
    ''' added to one set has no partner in the other set unless it is declared there as well.
    ''' </summary>
    Friend WithEvents txtPF_Harris As System.Windows.Forms.TextBox
    Friend WithEvents txtEF_Harris As System.Windows.Forms.TextBox
    Friend WithEvents txtSil_Harris As System.Windows.Forms.TextBox
    Friend WithEvents txtPast_Harris As System.Windows.Forms.TextBox
    Friend WithEvents txtDF_Harris As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPF_Kearl As System.Windows.Forms.TextBox
    Friend WithEvents txtEF_Kearl As System.Windows.Forms.TextBox
    Friend WithEvents txtSil_Kearl As System.Windows.Forms.TextBox
    Friend WithEvents txtPast_Kearl As System.Windows.Forms.TextBox
    Friend WithEvents txtDF_Kearl As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents grpBx_BasicChemicalAnalyses As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Five text boxes with the _Level0_1 suffix, each with a matching label, cover AshDM, EEDM,
    ''' ADIPDM, NDIPDM and CPDM. These stems also appear among the String fields further down.
    ''' </summary>
    Friend WithEvents txtAshDM_Level0_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAshDM_Level0_1 As System.Windows.Forms.Label
    Friend WithEvents txtEEDM_Level0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtADIPDM_Level0_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblADIPDM_Level0_1 As System.Windows.Forms.Label
    Friend WithEvents lblEEDM_Level0_1 As System.Windows.Forms.Label
    Friend WithEvents txtNDIPDM_Level0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCPDM_Level0_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblCPDM_Level0_1 As System.Windows.Forms.Label
    Friend WithEvents lblNDIPDM_Level0_1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents C1Button1 As C1.Win.C1Input.C1Button
    ''' <summary>
    ''' A single C1SuperTooltip component can hold tips for any number of controls, so one instance
    ''' serves the whole form.
    ''' </summary>
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents C1Button3 As C1.Win.C1Input.C1Button
    Friend WithEvents C1Button2 As C1.Win.C1Input.C1Button
    Friend WithEvents C1Button7 As C1.Win.C1Input.C1Button
    Friend WithEvents C1Button6 As C1.Win.C1Input.C1Button
    Friend WithEvents C1Button5 As C1.Win.C1Input.C1Button
    Friend WithEvents C1Button4 As C1.Win.C1Input.C1Button
    Friend WithEvents C1Button8 As C1.Win.C1Input.C1Button
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Three split containers and six splitter panels are declared. The panel numbers run from 1 to
    ''' 6 across all the containers rather than restarting in each one.
    ''' </summary>
    Friend WithEvents C1SplitContainer1 As C1.Win.C1SplitContainer.C1SplitContainer
    Friend WithEvents C1SplitterPanel1 As C1.Win.C1SplitContainer.C1SplitterPanel
    Friend WithEvents C1SplitContainer2 As C1.Win.C1SplitContainer.C1SplitContainer
    Friend WithEvents C1SplitterPanel3 As C1.Win.C1SplitContainer.C1SplitterPanel
    Friend WithEvents C1SplitterPanel4 As C1.Win.C1SplitContainer.C1SplitterPanel
    Friend WithEvents C1SplitterPanel2 As C1.Win.C1SplitContainer.C1SplitterPanel
    ''' <summary>
    ''' Eleven docking tab pages are numbered in one sequence. Seven are declared after the first
    ''' tab control and four after the second, but the parent of each page is decided where the page
    ''' is added, not by this declaration order.
    ''' </summary>
    Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage3 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage4 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage5 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage6 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage7 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTab2 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage8 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage9 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage10 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage11 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1SplitContainer3 As C1.Win.C1SplitContainer.C1SplitContainer
    Friend WithEvents C1SplitterPanel5 As C1.Win.C1SplitContainer.C1SplitterPanel
    Friend WithEvents C1SplitterPanel6 As C1.Win.C1SplitContainer.C1SplitterPanel
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents C1TextBox1 As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' Windows Forms makes radio buttons mutually exclusive within their parent container, not by
    ''' name or number. RadioButton1 to RadioButton53 therefore pair or group only according to the
    ''' GroupBox, panel or ctrlGroupBox each one sits in. Moving a button to another container
    ''' changes which options it switches off when checked.
    ''' </summary>
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RALRANIXGroupBox5 As ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton30 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Unlike the radio buttons, each CheckBox toggles independently of its container, so any
    ''' number of CheckBox1 to CheckBox5 can be checked at the same time.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton53 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton51 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton52 As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents RadioButton49 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton50 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton47 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton48 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton45 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton46 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton43 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton44 As System.Windows.Forms.RadioButton
    Friend WithEvents RALRANIXGroupBox12 As ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RadioButton41 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton42 As System.Windows.Forms.RadioButton
    Friend WithEvents RALRANIXGroupBox13 As ctrlGroupBox.ctrlGroupBox
    Friend WithEvents RadioButton39 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton40 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton37 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton38 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton35 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton36 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton33 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton31 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton32 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These are plain Buttons. A disabled Button raises no Click event, whether from the mouse or
    ''' the keyboard, so enabling or disabling one also gates its handler.
    ''' </summary>
    Friend WithEvents btnQuickEdit As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents btnDuplicate As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    ''' <summary>
    ''' A ContextMenuStrip appears only once it is attached to a control's ContextMenuStrip
    ''' property. Each of its four menu items raises its own Click event, separate from the buttons
    ''' above.
    ''' </summary>
    Friend WithEvents cmsFeedsCollection As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddToRationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A FolderBrowserDialog returns a directory through SelectedPath, not a file name. The
    ''' OpenFileDialog below returns files through FileName or FileNames.
    ''' </summary>
    Friend WithEvents dlgExportFeeds As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ofdFeeds As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A NumericUpDown exposes its Value as a Decimal kept between Minimum and Maximum. Assigning a
    ''' Value outside that range in code throws ArgumentOutOfRangeException instead of clamping it.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents C1ComboBox1 As C1.Win.C1Input.C1ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These four boxes share stems with strDM, strCost, strForage and strPurchased just below.
    ''' Those four fields are declared Private rather than Dim, but inside a class both forms give
    ''' private access, so the difference in wording changes nothing.
    ''' </summary>
    Friend WithEvents txtPurchased As System.Windows.Forms.TextBox
    Friend WithEvents txtForage As System.Windows.Forms.TextBox
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents txtDM As System.Windows.Forms.TextBox

    Private strDM As String
    Private strCost As String
    Private strForage As String
    Private strPurchased As String
    ''' <summary>
    ''' Every nutrient value in this run is held as a String, not a number. Each one starts as
    ''' Nothing, so any arithmetic needs an explicit parse that allows for Nothing, an empty string
    ''' or text that is not numeric.
    ''' </summary>
    Dim strTDN As String
    ''' <summary>
    ''' Twelve fields cover every combination of Nem, Neg and Nel with Beef, Dairy, Sheep and Goats,
    ''' four species per prefix.
    ''' </summary>
    Dim strNemBeef As String
    Dim strNemDairy As String
    Dim strNemSheep As String
    Dim strNemGoats As String
    Dim strNegBeef As String
    Dim strNegDairy As String
    Dim strNegSheep As String
    Dim strNegGoats As String
    Dim strNelBeef As String
    Dim strNelDairy As String
    Dim strNelSheep As String
    Dim strNelGoats As String
    Dim strPAF As String
    Dim strPhi As String
    Dim strCPD As String
    Dim strEED As String
    ''' <summary>
    ''' Seven stems, Ac, Prop, But, Lact, OA, Sugars and Starch, appear here with a DM suffix and
    ''' again after the blank line with an NFC suffix. A stem added to one set has no twin in the
    ''' other unless it is added there too.
    ''' </summary>
    Dim strAcDM As String
    Dim strPropDM As String
    Dim strButDM As String
    Dim strLactDM As String
    Dim strOADM As String
    Dim strSugarsDM As String
    Dim strStarchDM As String

    Dim strAcNFC As String
    Dim strPropNFC As String
    Dim strButNFC As String
    Dim strLactNFC As String
    Dim strOANFC As String
    Dim strSugarsNFC As String
    Dim strStarchNFC As String
    ''' <summary>
    ''' Lignin and peNDF each appear once over DM and once over NDF. NDF appears over DM and over
    ''' CHO, and ADF appears only over DM.
    ''' </summary>
    Dim strNDFDM As String
    Dim strNDFCHO As String
    Dim strADFDM As String
    Dim strLigninDM As String
    Dim strpeNDFDM As String
    Dim strLigninNDF As String
    Dim strpeNDFNDF As String
    ''' <summary>
    ''' The six GnG1 fields use the stems Lambda_R, kd, N, Kp, Ke and NDFD. strKp near the end of
    ''' the class is separate storage from strGnG1Kp.
    ''' </summary>
    Dim strGnG1Lambda_R As String
    Dim strGnG1kd As String
    Dim strGnG1N As String
    Dim strGnG1Kp As String
    Dim strGnG1Ke As String
    Dim strGnG1NDFD As String
    Dim strCHOC_L As String
    Dim strCHOC_S As String
    ''' <summary>
    ''' Protein fractions come in two sets. CPDM, SPDM, NPNDM, NDIPDM and ADIPDM are expressed over
    ''' DM, while SPCP, NPNCP, NDIPCP and ADIPCP are expressed over CP, and NPNSP stands alone over
    ''' SP.
    ''' </summary>
    Dim strCPDM As String
    Dim strSPDM As String
    Dim strNPNDM As String
    Dim strNDIPDM As String
    Dim strADIPDM As String
    Dim strSPCP As String
    Dim strNPNCP As String
    Dim strNDIPCP As String
    Dim strADIPCP As String
    Dim strNPNSP As String
    ''' <summary>
    ''' Ten amino acids carry the RUP suffix. Only LEU, ILE and VAL also have a CP twin, declared
    ''' just after this set.
    ''' </summary>
    Dim strMETRUP As String
    Dim strLYSRUP As String
    Dim strARGRUP As String
    Dim strTHRRUP As String
    Dim strLEURUP As String
    Dim strILERUP As String
    Dim strVALRUP As String
    Dim strHISRUP As String
    Dim strPHERUP As String
    Dim strTRPRUP As String
    Dim strLEUCP As String
    Dim strILECP As String
    Dim strVALCP As String
    ''' <summary>
    ''' strEEDM starts the fat block. TFA, Glycerol and nine acids from C120 to C183 appear over DM,
    ''' TFA and Glycerol plus the same nine appear again over EE, and the nine appear once more over
    ''' TFA. That gives 12 + 11 + 9 = 32 fat fields.
    ''' </summary>
    Dim strEEDM As String
    Dim strTFADM As String
    Dim strGlycerolDM As String
    Dim strC120DM As String
    Dim strC140DM As String
    Dim strC160DM As String
    Dim strC161DM As String
    Dim strC180DM As String
    Dim strC181cDM As String
    Dim strC181tDM As String
    Dim strC182DM As String
    Dim strC183DM As String
    Dim strTFAEE As String
    Dim strGlycerolEE As String
    Dim strC120EE As String
    Dim strC140EE As String
    Dim strC160EE As String
    Dim strC161EE As String
    Dim strC180EE As String
    Dim strC181cEE As String
    Dim strC181tEE As String
    Dim strC182EE As String
    Dim strC183EE As String
    Dim strC120TFA As String
    Dim strC140TFA As String
    Dim strC160TFA As String
    Dim strC161TFA As String
    Dim strC180TFA As String
    Dim strC181cTFA As String
    Dim strC181tTFA As String
    Dim strC182TFA As String
    Dim strC183TFA As String
    ''' <summary>
    ''' Fifteen minerals, Ca through Cr, each appear once over DM and once over Ash. strAshDM and
    ''' strAshID open the block and have no Ash-suffixed twin.
    ''' </summary>
    Dim strAshDM As String
    Dim strAshID As String
    Dim strCaDM As String
    Dim strPDM As String
    Dim strMgDM As String
    Dim strKDM As String
    Dim strSDM As String
    Dim strClDM As String
    Dim strNaDM As String
    Dim strFeDM As String
    Dim strZnDM As String
    Dim strCuDM As String
    Dim strMnDM As String
    Dim strSeDM As String
    Dim strCoDM As String
    Dim strIDM As String
    Dim strCrDM As String
    Dim strCaAsh As String
    Dim strPAsh As String
    Dim strMgAsh As String
    Dim strKAsh As String
    Dim strSAsh As String
    Dim strClAsh As String
    Dim strNaAsh As String
    Dim strFeAsh As String
    Dim strZnAsh As String
    Dim strCuAsh As String
    Dim strMnAsh As String
    Dim strSeAsh As String
    Dim strCoAsh As String
    Dim strIAsh As String
    Dim strCrAsh As String
    Dim strVitA As String
    Dim strVitD As String
    Dim strVitE As String

    ''' <summary>
    ''' SCT and PCT appear both over DM and over TCT. TCT, Alkaloids, Terpenoids and ODC appear only
    ''' over DM.
    ''' </summary>
    Dim strTCT_DM As String
    Dim strSCT_DM As String
    Dim strPCT_DM As String
    Dim strSCT_TCT As String
    Dim strPCT_TCT As String
    Dim strAlkaloids_DM As String
    Dim strTerpenoids_DM As String
    Dim strODC_DM As String

    Dim strDecPointPref As String
    ''' <summary>
    ''' Starts False for every new form instance and stays False until some code assigns it.
    ''' </summary>
    Dim boolCalcDone As Boolean
    ''' <summary>
    ''' Because this field is Shared, the whole application holds one reference rather than one per
    ''' form. Every open frmFeeds, and any code that uses frmFeeds.objCurrentFeed without an
    ''' instance, sees the same object. That object stays referenced after a form closes, until the
    ''' field is set to something else, and it is Nothing until first assigned.
    ''' </summary>
    Public Shared objCurrentFeed As RALRANIX.ClassDefinitions.FeedLibItemCal
    ''' <summary>
    ''' strKp is its own field, separate from strGnG1Kp declared above.
    ''' </summary>
    Dim strKp As String
    ''' <summary>
    ''' Declared with Dim, so it is private to the form. It defaults to False like boolCalcDone.
    ''' </summary>
    Dim AdjBCAAforTP As Boolean
    ''' <summary>
    ''' Holding a TreeNode here keeps the node alive even after it is removed from its tree. A
    ''' removed node's TreeView property returns Nothing, so code using this field cannot assume the
    ''' node is still displayed.
    ''' </summary>
    Dim currentNode As TreeNode
    ''' <summary>
    ''' Declared Public but per instance, unlike objCurrentFeed, so each form tracks its own item.
    ''' Its Object type means callers must cast it before using any member.
    ''' </summary>
    Public draggedItem As Object ' The item they are dragging

End Class
