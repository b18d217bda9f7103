' Reads the feeds in an import text file into an in-memory table, scores every feed of a chosen
' feed library against the selected imported feed, and lists the closest library feeds. On import,
' the imported values are written over a copy of the chosen library feed, and the result is added
' to the user's feeds. The load handler builds the column schema before the file is parsed,
' because the parser writes to columns by name and relies on the feed-name primary key. feedTable
' holds the imported feeds, and rankFeeds and the import handler look rows up in it by name.
' dsFeedList caches the library rows with an added Rank column: rankFeeds fills Rank, and
' LoadFeedLibrariesGrid(True) sorts on it, trims the result and shows it.
Imports ComponentFactory.Krypton.Toolkit
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Foundation.Classes

Public Class frmImport

    ''' <summary>
    ''' Fields of the most recent value line, split on single spaces or tabs. Each parsed feed
    ''' overwrites it, and index 0 is never read.
    ''' </summary>
    Private arrFeedsImport As Array

    ''' <summary>
    ''' One row per imported feed, every column typed String, keyed on the feed name. Rows.Find in
    ''' rankFeeds and btnImport_Click depends on that key.
    ''' </summary>
    Private feedTable As DataTable
    ''' <summary>
    ''' An empty twin of feedTable, with the same columns and key, made once the schema is complete.
    ''' </summary>
    Private localTable As DataTable
    ''' <summary>
    ''' Library feeds plus a Double Rank column. LoadFeedLibrariesGrid fetches it only while it is
    ''' Nothing, so setting it to Nothing forces a fresh fetch of the selected library.
    ''' </summary>
    Private dsFeedList As DataSet

    ''' <summary>
    ''' Upper limit on the number of ranked library feeds shown: 10 or 50, or 0 for no limit. The
    ''' radio buttons set it, and it takes effect the next time the list is rebuilt by a ranking.
    ''' </summary>
    Dim showCount As Integer

    ''' <summary>
    ''' Builds the form in a fixed order: show-count choice, table schema, library list, library
    ''' data, then the imported feeds. The import step comes last because it needs the schema and
    ''' the cached library rows.
    ''' </summary>
    Private Sub frmImport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Shows the wait cursor and lets the form repaint before the slow database and file work.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Checking this button raises its CheckedChanged handler, so showCount is already 10
        ' before any ranked list is built.
        rdShow_10.Checked = True

        ' Must run before LoadImportedFeeds: the parser assigns every value by column name, and
        ' the primary key must exist before rows are added.
        Initialize()

        ' Resets the shared library index to the first entry before the library combo is bound.
        SelectedFeedIndex = 0

        ' Binds the combo to the list of libraries, showing each library's name with its database
        ' ID as the value.
        LoadFeedLibraryList()
        ' With applyRank False, this only fetches the selected library into dsFeedList and adds
        ' the Rank column. The ranked list itself is filled later, by the first call to rankFeeds.
        LoadFeedLibrariesGrid(False)

        ' Parses the import file and binds the names. Binding a non-empty list selects its first
        ' name, which raises lstBxImpFeeds_SelectedIndexChanged and so runs the first ranking.
        LoadImportedFeeds()

        Me.Cursor = Cursors.Default
        Application.DoEvents()

        ' Selecting the list and then the grid leaves keyboard focus on the grid.
        lstBxRALRANIXFeeds.Select()
        dgvImportFeedVals.Select()
    End Sub

    ''' <summary>
    ''' Builds the schema of feedTable: one String column per nutrient value, created in the order
    ''' the grids show them. The numbers stay text as read from the file and are converted only
    ''' where arithmetic needs them.
    ''' </summary>
    Private Sub Initialize()

        ' Table names are used for lookup. LoadImportedFeeds fetches "ImportFeeds" from its
        ' DataSet by this name.
        feedTable = New DataTable("ImportFeeds")
        localTable = New DataTable("localFeeds")

        ' order of columns here relates to the way the columns will display in the grids in the feedlibraryform

        'feed name
        Dim dataColumn_FeedName As DataColumn
        dataColumn_FeedName = New DataColumn(FeedLibrary_FeedName)
        dataColumn_FeedName.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_FeedName)
        ' The feed name is the primary key, so each imported name must be unique. A repeated name
        ' makes Rows.Add in the parser throw a ConstraintException.
        feedTable.PrimaryKey = New DataColumn() {feedTable.Columns(FeedLibrary_FeedName)}

        'Unit prices
        Dim dataColumn_UnitPrice As DataColumn
        dataColumn_UnitPrice = New DataColumn(FeedLibrary_UnitPrice)
        dataColumn_UnitPrice.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_UnitPrice)

        'Concentrates
        Dim dataColumn_Concentrate As DataColumn
        dataColumn_Concentrate = New DataColumn(FeedLibrary_Concentrate)
        dataColumn_Concentrate.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Concentrate)

        'Forage
        Dim dataColumn_Forage As DataColumn
        dataColumn_Forage = New DataColumn(FeedLibrary_Forage)
        dataColumn_Forage.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Forage)

        'Dry Mater
        Dim dataColumn_DM As DataColumn
        dataColumn_DM = New DataColumn(FeedLibrary_DM)
        dataColumn_DM.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_DM)

        'ADF
        Dim dataColumn_ADF As DataColumn
        dataColumn_ADF = New DataColumn(FeedLibrary_ADF)
        dataColumn_ADF.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_ADF)

        'NDF
        Dim dataColumn_NDF As DataColumn
        dataColumn_NDF = New DataColumn(FeedLibrary_NDF)
        dataColumn_NDF.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_NDF)

        'Physically effective NDF
        Dim dataColumn_peNDF As DataColumn
        dataColumn_peNDF = New DataColumn(FeedLibrary_peNDF)
        dataColumn_peNDF.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_peNDF)

        'CP
        Dim dataColumn_CP As DataColumn
        dataColumn_CP = New DataColumn(FeedLibrary_CP)
        dataColumn_CP.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CP)

        'SP
        Dim dataColumn_SP As DataColumn
        dataColumn_SP = New DataColumn(FeedLibrary_SP)
        dataColumn_SP.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_SP)

        'NPN
        Dim dataColumn_NPN As DataColumn
        dataColumn_NPN = New DataColumn(FeedLibrary_NPN)
        dataColumn_NPN.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_NPN)

        'ADIP
        Dim dataColumn_ADIP As DataColumn
        dataColumn_ADIP = New DataColumn(FeedLibrary_ADIP)
        dataColumn_ADIP.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_ADIP)

        'NDIP
        Dim dataColumn_NDIP As DataColumn
        dataColumn_NDIP = New DataColumn(FeedLibrary_NDIP)
        dataColumn_NDIP.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_NDIP)

        ' NFC
        Dim dataColumn_NFC As DataColumn
        dataColumn_NFC = New DataColumn(FeedLibrary_NFC)
        dataColumn_NFC.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_NFC)
        'Acetic acid
        Dim dataColumn_Acetic As DataColumn
        ' Acetic is not read from the file: the parser computes it from two fields and stores the
        ' result as text.
        dataColumn_Acetic = New DataColumn(FeedLibrary_Acetic)
        dataColumn_Acetic.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Acetic)

        'Lignin
        Dim dataColumn_Lignin As DataColumn
        dataColumn_Lignin = New DataColumn(FeedLibrary_Lignin)
        dataColumn_NFC.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Lignin)

        'Ash
        Dim dataColumn_Ash As DataColumn
        dataColumn_Ash = New DataColumn(FeedLibrary_Ash)
        dataColumn_Ash.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Ash)

        'Met
        Dim dataColumn_Met As DataColumn
        dataColumn_Met = New DataColumn(FeedLibrary_Met)
        dataColumn_Met.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Met)

        'Lys
        Dim dataColumn_Lys As DataColumn
        dataColumn_Lys = New DataColumn(FeedLibrary_Lys)
        dataColumn_Lys.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Lys)

        'Arg
        Dim dataColumn_Arg As DataColumn
        dataColumn_Arg = New DataColumn(FeedLibrary_Arg)
        dataColumn_Arg.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Arg)

        'Thr
        Dim dataColumn_Thr As DataColumn
        dataColumn_Thr = New DataColumn(FeedLibrary_Thr)
        dataColumn_Thr.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Thr)

        'Leu
        Dim dataColumn_Leu As DataColumn
        dataColumn_Leu = New DataColumn(FeedLibrary_Leu)
        dataColumn_Leu.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Leu)

        'Ile
        Dim dataColumn_Ile As DataColumn
        dataColumn_Ile = New DataColumn(FeedLibrary_Ile)
        dataColumn_Ile.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Ile)

        'Val
        Dim dataColumn_Val As DataColumn
        dataColumn_Val = New DataColumn(FeedLibrary_Val)
        dataColumn_Val.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Val)

        'His
        Dim dataColumn_His As DataColumn
        dataColumn_His = New DataColumn(FeedLibrary_His)
        dataColumn_His.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_His)

        'Phe
        Dim dataColumn_Phe As DataColumn
        dataColumn_Phe = New DataColumn(FeedLibrary_Phe)
        dataColumn_Phe.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Phe)

        'Trp
        Dim dataColumn_Trp As DataColumn
        dataColumn_Trp = New DataColumn(FeedLibrary_Trp)
        dataColumn_Trp.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Trp)

        'EE
        Dim dataColumn_EE As DataColumn
        dataColumn_EE = New DataColumn(FeedLibrary_EE)
        dataColumn_NFC.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_EE)

        'Total FA
        Dim dataColumn_TFA As DataColumn
        dataColumn_TFA = New DataColumn(FeedLibrary_TFA)
        dataColumn_TFA.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_TFA)

        'Glycerol
        Dim dataColumn_Glycerol As DataColumn
        dataColumn_Glycerol = New DataColumn(FeedLibrary_Glycerol)
        dataColumn_Glycerol.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Glycerol)

        'Pigments
        Dim dataColumn_Pigment As DataColumn
        dataColumn_Pigment = New DataColumn(FeedLibrary_Pigment)
        dataColumn_Pigment.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Pigment)

        'C12_0
        Dim dataColumn_C12_0 As DataColumn
        dataColumn_C12_0 = New DataColumn(FeedLibrary_C12_0)
        dataColumn_C12_0.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C12_0)

        'C14_0
        Dim dataColumn_C14_0 As DataColumn
        dataColumn_C14_0 = New DataColumn(FeedLibrary_C14_0)
        dataColumn_C14_0.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C14_0)

        'C16_0
        Dim dataColumn_C16_0 As DataColumn
        dataColumn_C16_0 = New DataColumn(FeedLibrary_C16_0)
        dataColumn_C16_0.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C16_0)

        'C16_1
        Dim dataColumn_C16_1 As DataColumn
        dataColumn_C16_1 = New DataColumn(FeedLibrary_C16_1)
        dataColumn_C16_1.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C16_1)

        'C18_0
        Dim dataColumn_C18_0 As DataColumn
        dataColumn_C18_0 = New DataColumn(FeedLibrary_C18_0)
        dataColumn_C18_0.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_0)

        'C18_1_Trans
        Dim dataColumn_C18_1_Trans As DataColumn
        dataColumn_C18_1_Trans = New DataColumn(FeedLibrary_C18_1_Trans)
        dataColumn_C18_1_Trans.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_1_Trans)

        'C18_1_Cis
        Dim dataColumn_C18_1_Cis As DataColumn
        dataColumn_C18_1_Cis = New DataColumn(FeedLibrary_C18_1_Cis)
        dataColumn_C18_1_Cis.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_1_Cis)

        'C18_2
        Dim dataColumn_C18_2 As DataColumn
        dataColumn_C18_2 = New DataColumn(FeedLibrary_C18_2)
        dataColumn_C18_2.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_2)

        'C18_3
        Dim dataColumn_C18_3 As DataColumn
        dataColumn_C18_3 = New DataColumn(FeedLibrary_C18_3)
        dataColumn_C18_3.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_3)

        'OtherLipid
        Dim dataColumn_OtherLipid As DataColumn
        dataColumn_OtherLipid = New DataColumn(FeedLibrary_OtherLipid)
        dataColumn_OtherLipid.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_OtherLipid)

        'C12_0_ID
        Dim dataColumn_C12_0_ID As DataColumn
        dataColumn_C12_0_ID = New DataColumn(FeedLibrary_C12_0_ID)
        dataColumn_C12_0_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C12_0_ID)

        'C14_0_ID
        Dim dataColumn_C14_0_ID As DataColumn
        dataColumn_C14_0_ID = New DataColumn(FeedLibrary_C14_0_ID)
        dataColumn_C14_0_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C14_0_ID)

        'C16_0_ID
        Dim dataColumn_C16_0_ID As DataColumn
        dataColumn_C16_0_ID = New DataColumn(FeedLibrary_C16_0_ID)
        dataColumn_C16_0_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C16_0_ID)

        'C16_1_ID
        Dim dataColumn_C16_1_ID As DataColumn
        dataColumn_C16_1_ID = New DataColumn(FeedLibrary_C16_1_ID)
        dataColumn_C16_1_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C16_1_ID)

        'C18_0_ID
        Dim dataColumn_C18_0_ID As DataColumn
        dataColumn_C18_0_ID = New DataColumn(FeedLibrary_C18_0_ID)
        dataColumn_C18_0_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_0_ID)

        'C18_1_Trans_ID
        Dim dataColumn_C18_1_Trans_ID As DataColumn
        dataColumn_C18_1_Trans_ID = New DataColumn(FeedLibrary_C18_1_Trans_ID)
        dataColumn_C18_1_Trans_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_1_Trans_ID)

        'C18_1_Cis_ID
        Dim dataColumn_C18_1_Cis_ID As DataColumn
        dataColumn_C18_1_Cis_ID = New DataColumn(FeedLibrary_C18_1_Cis_ID)
        dataColumn_C18_1_Cis_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_1_Cis_ID)

        'C18_2_ID
        Dim dataColumn_C18_2_ID As DataColumn
        dataColumn_C18_2_ID = New DataColumn(FeedLibrary_C18_2_ID)
        dataColumn_C18_2_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_2_ID)

        'C18_3_ID
        Dim dataColumn_C18_3_ID As DataColumn
        dataColumn_C18_3_ID = New DataColumn(FeedLibrary_C18_3_ID)
        dataColumn_C18_3_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_3_ID)

        'OtherLipid_ID
        Dim dataColumn_OtherLipid_ID As DataColumn
        dataColumn_OtherLipid_ID = New DataColumn(FeedLibrary_Other_Lipids_ID)
        dataColumn_OtherLipid_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_OtherLipid_ID)

        'C12_0NL
        Dim dataColumn_C12_0NL_ID As DataColumn
        ' These NL_ID columns follow the ID columns in the same fatty-acid order. The parser fills
        ' them from consecutive fields 56 to 65.
        dataColumn_C12_0NL_ID = New DataColumn(FeedLibrary_C12_0NL_ID)
        dataColumn_C12_0NL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C12_0NL_ID)

        'C14_0NL
        Dim dataColumn_C14_0NL_ID As DataColumn
        dataColumn_C14_0NL_ID = New DataColumn(FeedLibrary_C14_0NL_ID)
        dataColumn_C14_0NL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C14_0NL_ID)

        'C16_0NL
        Dim dataColumn_C16_0NL_ID As DataColumn
        dataColumn_C16_0NL_ID = New DataColumn(FeedLibrary_C16_0NL_ID)
        dataColumn_C16_0NL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C16_0NL_ID)

        'C16_1NL
        Dim dataColumn_C16_1NL_ID As DataColumn
        dataColumn_C16_1NL_ID = New DataColumn(FeedLibrary_C16_1NL_ID)
        dataColumn_C16_1NL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C16_1NL_ID)

        'C18_0NL
        Dim dataColumn_C18_0NL_ID As DataColumn
        dataColumn_C18_0NL_ID = New DataColumn(FeedLibrary_C18_0NL_ID)
        dataColumn_C18_0NL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_0NL_ID)

        'C18_1_TransNL
        Dim dataColumn_C18_1_TransNL_ID As DataColumn
        dataColumn_C18_1_TransNL_ID = New DataColumn(FeedLibrary_C18_1_TransNL_ID)
        dataColumn_C18_1_TransNL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_1_TransNL_ID)

        'C18_1_CisNL
        Dim dataColumn_C18_1_CisNL_ID As DataColumn
        dataColumn_C18_1_CisNL_ID = New DataColumn(FeedLibrary_C18_1_CisNL_ID)
        dataColumn_C18_1_CisNL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_1_CisNL_ID)

        'C18_2NL
        Dim dataColumn_C18_2NL_ID As DataColumn
        dataColumn_C18_2NL_ID = New DataColumn(FeedLibrary_C18_2NL_ID)
        dataColumn_C18_2NL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_2NL_ID)

        'C18_3NL
        Dim dataColumn_C18_3NL_ID As DataColumn
        dataColumn_C18_3NL_ID = New DataColumn(FeedLibrary_C18_3NL_ID)
        dataColumn_C18_3NL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_C18_3NL_ID)

        'OtherLipidNL
        Dim dataColumn_OtherLipidNL_ID As DataColumn
        dataColumn_OtherLipidNL_ID = New DataColumn(FeedLibrary_Other_LipidsNL_ID)
        dataColumn_OtherLipidNL_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_OtherLipidNL_ID)


        'Ca
        Dim dataColumn_Ca As DataColumn
        dataColumn_Ca = New DataColumn(FeedLibrary_Ca)
        dataColumn_Ca.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Ca)

        'P
        Dim dataColumn_P As DataColumn
        dataColumn_P = New DataColumn(FeedLibrary_P)
        dataColumn_P.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_P)

        'Mg
        Dim dataColumn_Mg As DataColumn
        dataColumn_Mg = New DataColumn(FeedLibrary_Mg)
        dataColumn_Mg.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Mg)

        'K
        Dim dataColumn_K As DataColumn
        dataColumn_K = New DataColumn(FeedLibrary_K)
        dataColumn_K.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_K)

        'S
        Dim dataColumn_S As DataColumn
        dataColumn_S = New DataColumn(FeedLibrary_S)
        dataColumn_S.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_S)

        'Na
        Dim dataColumn_Na As DataColumn
        dataColumn_Na = New DataColumn(FeedLibrary_Na)
        dataColumn_Na.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Na)

        'Cl
        Dim dataColumn_Cl As DataColumn
        dataColumn_Cl = New DataColumn(FeedLibrary_Cl)
        dataColumn_Cl.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Cl)

        'Fe
        Dim dataColumn_Fe As DataColumn
        dataColumn_Fe = New DataColumn(FeedLibrary_Fe)
        dataColumn_Fe.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Fe)

        'Zn
        Dim dataColumn_Zn As DataColumn
        dataColumn_Zn = New DataColumn(FeedLibrary_Zn)
        dataColumn_Zn.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Zn)

        'Cu
        Dim dataColumn_Cu As DataColumn
        dataColumn_Cu = New DataColumn(FeedLibrary_Cu)
        dataColumn_Cu.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Cu)

        'Mn
        Dim dataColumn_Mn As DataColumn
        dataColumn_Mn = New DataColumn(FeedLibrary_Mn)
        dataColumn_Mn.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Mn)

        'Se
        Dim dataColumn_Se As DataColumn
        dataColumn_Se = New DataColumn(FeedLibrary_Se)
        dataColumn_Se.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Se)

        'Co
        Dim dataColumn_Co As DataColumn
        dataColumn_Co = New DataColumn(FeedLibrary_Co)
        dataColumn_Co.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Co)

        'I
        Dim dataColumn_I As DataColumn
        dataColumn_I = New DataColumn(FeedLibrary_I)
        dataColumn_I.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_I)

        'Ca_BioAvail
        Dim dataColumn_Ca_BioAvail As DataColumn
        dataColumn_Ca_BioAvail = New DataColumn(FeedLibrary_Ca_BioAvail)
        dataColumn_Ca_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Ca_BioAvail)

        'P_BioAvail
        Dim dataColumn_P_BioAvail As DataColumn
        dataColumn_P_BioAvail = New DataColumn(FeedLibrary_P_BioAvail)
        dataColumn_P_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_P_BioAvail)

        'Mg_BioAvail
        Dim dataColumn_Mg_BioAvail As DataColumn
        dataColumn_Mg_BioAvail = New DataColumn(FeedLibrary_Mg_BioAvail)
        dataColumn_Mg_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Mg_BioAvail)

        'K_BioAvail
        Dim dataColumn_K_BioAvail As DataColumn
        dataColumn_K_BioAvail = New DataColumn(FeedLibrary_K_BioAvail)
        dataColumn_K_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_K_BioAvail)

        'S_BioAvail
        Dim dataColumn_S_BioAvail As DataColumn
        dataColumn_S_BioAvail = New DataColumn(FeedLibrary_S_BioAvail)
        dataColumn_S_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_S_BioAvail)

        'Na_BioAvail
        Dim dataColumn_Na_BioAvail As DataColumn
        dataColumn_Na_BioAvail = New DataColumn(FeedLibrary_Na_BioAvail)
        dataColumn_Na_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Na_BioAvail)

        'Cl_BioAvail
        Dim dataColumn_Cl_BioAvail As DataColumn
        dataColumn_Cl_BioAvail = New DataColumn(FeedLibrary_Cl_BioAvail)
        dataColumn_Cl_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Cl_BioAvail)

        'Fe_BioAvail
        Dim dataColumn_Fe_BioAvail As DataColumn
        dataColumn_Fe_BioAvail = New DataColumn(FeedLibrary_Fe_BioAvail)
        dataColumn_Fe_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Fe_BioAvail)

        'Zn_BioAvail
        Dim dataColumn_Zn_BioAvail As DataColumn
        dataColumn_Zn_BioAvail = New DataColumn(FeedLibrary_Zn_BioAvail)
        dataColumn_Zn_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Zn_BioAvail)

        'Cu_BioAvail
        Dim dataColumn_Cu_BioAvail As DataColumn
        dataColumn_Cu_BioAvail = New DataColumn(FeedLibrary_Cu_BioAvail)
        dataColumn_Cu_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Cu_BioAvail)

        'Mn_BioAvail
        Dim dataColumn_Mn_BioAvail As DataColumn
        dataColumn_Mn_BioAvail = New DataColumn(FeedLibrary_Mn_BioAvail)
        dataColumn_Mn_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Mn_BioAvail)

        'Se_BioAvail
        Dim dataColumn_Se_BioAvail As DataColumn
        dataColumn_Se_BioAvail = New DataColumn(FeedLibrary_Se_BioAvail)
        dataColumn_Se_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Se_BioAvail)

        'Co_BioAvail
        Dim dataColumn_Co_BioAvail As DataColumn
        dataColumn_Co_BioAvail = New DataColumn(FeedLibrary_Co_BioAvail)
        dataColumn_Co_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Co_BioAvail)

        'I_BioAvail
        Dim dataColumn_I_BioAvail As DataColumn
        dataColumn_I_BioAvail = New DataColumn(FeedLibrary_I_BioAvail)
        dataColumn_I_BioAvail.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_I_BioAvail)

        'Vitamin A
        Dim dataColumn_VitA As DataColumn
        dataColumn_VitA = New DataColumn(FeedLibrary_VitA)
        dataColumn_VitA.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_VitA)

        'Vitamin D
        Dim dataColumn_VitD As DataColumn
        dataColumn_VitD = New DataColumn(FeedLibrary_VitD)
        dataColumn_VitD.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_VitD)

        'Vitamin E
        Dim dataColumn_VitE As DataColumn
        dataColumn_VitE = New DataColumn(FeedLibrary_VitE)
        dataColumn_VitE.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_VitE)

        'Carbohydrate
        Dim dataColumn_CHO_A1_kd As DataColumn
        ' Rate columns for the carbohydrate fractions, then the protein fractions, then lipolysis
        ' and adjustment. The parser reads them from fields 97 to 107.
        dataColumn_CHO_A1_kd = New DataColumn(FeedLibrary_CHO_A1_kd)
        dataColumn_CHO_A1_kd.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_A1_kd)

        Dim dataColumn_CHO_A2_kd As DataColumn
        dataColumn_CHO_A2_kd = New DataColumn(FeedLibrary_CHO_A2_kd)
        dataColumn_CHO_A2_kd.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_A2_kd)

        Dim dataColumn_CHO_B1_kd As DataColumn
        dataColumn_CHO_B1_kd = New DataColumn(FeedLibrary_CHO_B1_kd)
        dataColumn_CHO_B1_kd.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_B1_kd)

        Dim dataColumn_CHO_B2_kd As DataColumn
        dataColumn_CHO_B2_kd = New DataColumn(FeedLibrary_CHO_B2_kd)
        dataColumn_CHO_B2_kd.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_B2_kd)

        Dim dataColumn_CHO_B3_kd As DataColumn
        dataColumn_CHO_B3_kd = New DataColumn(FeedLibrary_CHO_B3_kd)
        dataColumn_CHO_B3_kd.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_B3_kd)

        'Protein binding
        Dim dataColumn_Prot_A_kd As DataColumn
        dataColumn_Prot_A_kd = New DataColumn(FeedLibrary_Prot_A_kd)
        dataColumn_Prot_A_kd.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Prot_A_kd)

        Dim dataColumn_Prot_B1_kd As DataColumn
        dataColumn_Prot_B1_kd = New DataColumn(FeedLibrary_Prot_B1_kd)
        dataColumn_Prot_B1_kd.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Prot_B1_kd)

        Dim dataColumn_Prot_B2_kd As DataColumn
        dataColumn_Prot_B2_kd = New DataColumn(FeedLibrary_Prot_B2_kd)
        dataColumn_Prot_B2_kd.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Prot_B2_kd)

        Dim dataColumn_Prot_B3_kd As DataColumn
        dataColumn_Prot_B3_kd = New DataColumn(FeedLibrary_Prot_B3_kd)
        dataColumn_Prot_B3_kd.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Prot_B3_kd)

        'LipolysisRate
        Dim dataColumn_LipolysisRate As DataColumn
        dataColumn_LipolysisRate = New DataColumn(FeedLibrary_LipolysisRate)
        dataColumn_LipolysisRate.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_LipolysisRate)

        'AdjFactor
        Dim dataColumn_AdjFactor As DataColumn
        dataColumn_AdjFactor = New DataColumn(FeedLibrary_AdjFactor)
        dataColumn_AdjFactor.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_AdjFactor)

        'CHO_A1_ID
        Dim dataColumn_CHO_A1_ID As DataColumn
        dataColumn_CHO_A1_ID = New DataColumn(FeedLibrary_CHO_A1_ID)
        dataColumn_CHO_A1_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_A1_ID)
        'CHO_A2_ID
        Dim dataColumn_CHO_A2_ID As DataColumn
        dataColumn_CHO_A2_ID = New DataColumn(FeedLibrary_CHO_A2_ID)
        dataColumn_CHO_A2_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_A2_ID)
        'CHO_B1_ID
        Dim dataColumn_CHO_B1_ID As DataColumn
        dataColumn_CHO_B1_ID = New DataColumn(FeedLibrary_CHO_B1_ID)
        dataColumn_CHO_B1_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_B1_ID)
        'CHO_B2_ID
        Dim dataColumn_CHO_B2_ID As DataColumn
        dataColumn_CHO_B2_ID = New DataColumn(FeedLibrary_CHO_B2_ID)
        dataColumn_CHO_B2_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_B2_ID)
        'CHO_B3_ID
        Dim dataColumn_CHO_B3_ID As DataColumn
        dataColumn_CHO_B3_ID = New DataColumn(FeedLibrary_CHO_B3_ID)
        dataColumn_CHO_B3_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_B3_ID)
        'CHO_C_ID
        Dim dataColumn_CHO_C_ID As DataColumn
        dataColumn_CHO_C_ID = New DataColumn(FeedLibrary_CHO_C_ID)
        dataColumn_CHO_C_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_CHO_C_ID)
        'Prot_A_ID
        Dim dataColumn_Prot_A_ID As DataColumn
        dataColumn_Prot_A_ID = New DataColumn(FeedLibrary_Prot_A_ID)
        dataColumn_Prot_A_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Prot_A_ID)
        'Prot_B1_ID
        Dim dataColumn_Prot_B1_ID As DataColumn
        dataColumn_Prot_B1_ID = New DataColumn(FeedLibrary_Prot_B1_ID)
        dataColumn_Prot_B1_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Prot_B1_ID)
        'Prot_B2_ID
        Dim dataColumn_Prot_B2_ID As DataColumn
        dataColumn_Prot_B2_ID = New DataColumn(FeedLibrary_Prot_B2_ID)
        dataColumn_Prot_B2_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Prot_B2_ID)
        'Prot_B3_ID
        Dim dataColumn_Prot_B3_ID As DataColumn
        dataColumn_Prot_B3_ID = New DataColumn(FeedLibrary_Prot_B3_ID)
        dataColumn_Prot_B3_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Prot_B3_ID)
        'Prot_C_ID
        Dim dataColumn_Prot_C_ID As DataColumn
        dataColumn_Prot_C_ID = New DataColumn(FeedLibrary_Prot_C_ID)
        dataColumn_Prot_C_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_Prot_C_ID)
        'EE_ID
        Dim dataColumn_EE_ID As DataColumn
        dataColumn_EE_ID = New DataColumn(FeedLibrary_EE_ID)
        dataColumn_EE_ID.DataType = System.Type.GetType("System.String")
        feedTable.Columns.Add(dataColumn_EE_ID)

        ' Copy takes the columns and primary key of feedTable. No rows have been added yet, so
        ' localTable starts empty and independent.
        localTable = feedTable.Copy()

    End Sub

    ''' <summary>
    ''' Rebinds the library combo to a fresh list from the database. Binding on any previous list is
    ''' suspended first, so position updates do not fire while the source is replaced.
    ''' </summary>
    Private Sub LoadFeedLibraryList()

        Dim resetBindings As Boolean = False
        ' On the first call there is no data source, so there is nothing to suspend or resume.
        If Not IsNothing(cmbBxFeedLibs.DataSource) Then
            cmbBxFeedLibs.BindingContext(cmbBxFeedLibs.DataSource).SuspendBinding()
            resetBindings = True
        End If

        ' Get the list of database tables
        cmbBxFeedLibs.DataSource = RALRANIX_DB_Global.GetDatabaseList()
        ' The display and value member names must match the columns returned by GetDatabaseList.
        ' The SelectedValue (DatabaseID) is what cmbBxFeedLibs_SelectedIndexChanged compares and
        ' stores.
        cmbBxFeedLibs.DisplayMember = "LibraryName"
        cmbBxFeedLibs.ValueMember = "DatabaseID"

        If resetBindings Then cmbBxFeedLibs.BindingContext(cmbBxFeedLibs.DataSource).ResumeBinding()

    End Sub

    ''' <summary>
    ''' Reads the file named by CurrentImportFile. Each "[Ration]" block gives a count line, then,
    ''' per feed, a name line followed by a value line. Every feed becomes a row of feedTable, and
    ''' its name goes into the list box in file order.
    ''' </summary>
    Private Sub LoadImportedFeeds()

        ' Path set elsewhere before this form loads. A missing file makes OpenText throw out of
        ' the load handler.
        Dim path As String = CurrentImportFile
        Dim feedName As String
        ' Collects the names in file order, which is the same order as the rows added to
        ' feedTable.
        Dim importFeeds As New ArrayList

        ' The Using block closes the reader even when a malformed line throws partway through a
        ' block.
        Using sr As System.IO.StreamReader = System.IO.File.OpenText(path)
        Dim lineIn As String = sr.ReadLine
        Dim countName As Integer

        Dim MyDataset As DataSet
        MyDataset = New DataSet("DataSetSample")
        ' A DataTable can belong to only one DataSet. Adding feedTable here succeeds only while it
        ' belongs to no other DataSet, so this runs once after Initialize.
        MyDataset.Tables.Add(feedTable)

        ' Scans every line, but only "[Ration]" blocks are parsed. Any other line is passed over
        ' by the ReadLine at the bottom of the loop.
        Do Until lineIn Is Nothing

            ' The marker is matched after trimming, so surrounding spaces are allowed, but the
            ' case must match exactly.
            If lineIn.Trim.Equals("[Ration]") Then
                ' Val reads the leading number of the line. For example, "3" means three feeds and
                ' six more lines. A line with no number gives 0, and the loop is skipped. If the
                ' file ends right after the marker, ReadLine returns Nothing and Trim throws.
                countName = Val(sr.ReadLine.Trim) 'This takes you to the correct count of feeds in the Feed bag
                For loopCount As Integer = 1 To countName
                    ' The table fetched by name is feedTable itself, so the new row carries its
                    ' schema and key.
                    Dim feedRow As DataRow = MyDataset.Tables("ImportFeeds").NewRow()
                    lineIn = sr.ReadLine
                    ' The name is the rest of the name line after its second separator, so a name
                    ' that contains spaces is kept whole, and that is what goes into the list and
                    ' the primary key.
                    feedName = lineIn.Split(New Char() {" "c, ControlChars.Tab}, 3)(2)
                    ' For example, the name line "7 12 Corn silage" gives "Corn silage". A name
                    ' line with fewer than two separators has no third element and throws.
                    importFeeds.Add(feedName)
                    ' Values are separated by single spaces or tabs, and empty elements are kept.
                    ' A doubled separator therefore adds an empty field and shifts every later
                    ' index by one.
                    lineIn = sr.ReadLine
                    ' Echoes the raw value line to the console. It does not affect the parse.
                    Console.WriteLine(lineIn)
                    ' The mapping below reads indexes 1 to 123, so a value line needs at least 124
                    ' fields. A shorter line throws IndexOutOfRangeException and ends the parse.
                    arrFeedsImport = lineIn.Split(" "c, ControlChars.Tab)

                    ' The name from the name line becomes the key value of the row.
                    feedRow.Item(FeedLibrary_FeedName) = feedName
                    feedRow.Item(FeedLibrary_UnitPrice) = arrFeedsImport(1)
                    feedRow.Item(FeedLibrary_Concentrate) = arrFeedsImport(2)
                    feedRow.Item(FeedLibrary_Forage) = arrFeedsImport(3)
                    feedRow.Item(FeedLibrary_DM) = arrFeedsImport(4)
                    feedRow.Item(FeedLibrary_ADF) = arrFeedsImport(5)
                    feedRow.Item(FeedLibrary_NDF) = arrFeedsImport(6)
                    feedRow.Item(FeedLibrary_peNDF) = arrFeedsImport(7)
                    feedRow.Item(FeedLibrary_CP) = arrFeedsImport(8)
                    feedRow.Item(FeedLibrary_SP) = arrFeedsImport(9)
                    feedRow.Item(FeedLibrary_NPN) = arrFeedsImport(10)
                    feedRow.Item(FeedLibrary_ADIP) = arrFeedsImport(11)
                    feedRow.Item(FeedLibrary_NDIP) = arrFeedsImport(12)
                    feedRow.Item(FeedLibrary_NFC) = arrFeedsImport(13)

                    Dim NFC1 As Decimal = Convert.ToDouble(arrFeedsImport(13))
                    Dim NFCper As Decimal = Convert.ToDouble(arrFeedsImport(14))
                    Dim acetic As Decimal = (NFC1 * NFCper) / 100
                    feedRow.Item(FeedLibrary_Acetic) = acetic.ToString
                    ' Fields 15 to 17 are not read. The mapping resumes at field 18.
                    feedRow.Item(FeedLibrary_Lignin) = arrFeedsImport(18)
                    feedRow.Item(FeedLibrary_Ash) = arrFeedsImport(19)
                    feedRow.Item(FeedLibrary_Met) = arrFeedsImport(20)
                    feedRow.Item(FeedLibrary_Lys) = arrFeedsImport(21)
                    feedRow.Item(FeedLibrary_Arg) = arrFeedsImport(22)
                    feedRow.Item(FeedLibrary_Thr) = arrFeedsImport(23)
                    feedRow.Item(FeedLibrary_Leu) = arrFeedsImport(24)
                    feedRow.Item(FeedLibrary_Ile) = arrFeedsImport(25)
                    feedRow.Item(FeedLibrary_Val) = arrFeedsImport(26)
                    feedRow.Item(FeedLibrary_His) = arrFeedsImport(27)
                    feedRow.Item(FeedLibrary_Phe) = arrFeedsImport(28)
                    feedRow.Item(FeedLibrary_Trp) = arrFeedsImport(29)
                    ' Fields 30 and 32 are not read, so EE comes from field 31 and total FA from
                    ' field 33.
                    feedRow.Item(FeedLibrary_EE) = arrFeedsImport(31)
                    feedRow.Item(FeedLibrary_TFA) = arrFeedsImport(33)
                    feedRow.Item(FeedLibrary_Glycerol) = arrFeedsImport(34)
                    feedRow.Item(FeedLibrary_Pigment) = arrFeedsImport(35)
                    feedRow.Item(FeedLibrary_C12_0) = arrFeedsImport(36)
                    feedRow.Item(FeedLibrary_C14_0) = arrFeedsImport(37)
                    feedRow.Item(FeedLibrary_C16_0) = arrFeedsImport(38)
                    feedRow.Item(FeedLibrary_C16_1) = arrFeedsImport(39)
                    feedRow.Item(FeedLibrary_C18_0) = arrFeedsImport(40)
                    feedRow.Item(FeedLibrary_C18_1_Trans) = arrFeedsImport(41)
                    feedRow.Item(FeedLibrary_C18_1_Cis) = arrFeedsImport(42)
                    feedRow.Item(FeedLibrary_C18_2) = arrFeedsImport(43)
                    feedRow.Item(FeedLibrary_C18_3) = arrFeedsImport(44)
                    feedRow.Item(FeedLibrary_OtherLipid) = arrFeedsImport(45)
                    feedRow.Item(FeedLibrary_C12_0_ID) = arrFeedsImport(46)
                    feedRow.Item(FeedLibrary_C14_0_ID) = arrFeedsImport(47)
                    feedRow.Item(FeedLibrary_C16_0_ID) = arrFeedsImport(48)
                    feedRow.Item(FeedLibrary_C16_1_ID) = arrFeedsImport(49)
                    feedRow.Item(FeedLibrary_C18_0_ID) = arrFeedsImport(50)
                    feedRow.Item(FeedLibrary_C18_1_Trans_ID) = arrFeedsImport(51)
                    feedRow.Item(FeedLibrary_C18_1_Cis_ID) = arrFeedsImport(52)
                    feedRow.Item(FeedLibrary_C18_2_ID) = arrFeedsImport(53)
                    feedRow.Item(FeedLibrary_C18_3_ID) = arrFeedsImport(54)
                    feedRow.Item(FeedLibrary_Other_Lipids_ID) = arrFeedsImport(55)
                    feedRow.Item(FeedLibrary_C12_0NL_ID) = arrFeedsImport(56)
                    feedRow.Item(FeedLibrary_C14_0NL_ID) = arrFeedsImport(57)
                    feedRow.Item(FeedLibrary_C16_0NL_ID) = arrFeedsImport(58)
                    feedRow.Item(FeedLibrary_C16_1NL_ID) = arrFeedsImport(59)
                    feedRow.Item(FeedLibrary_C18_0NL_ID) = arrFeedsImport(60)
                    feedRow.Item(FeedLibrary_C18_1_TransNL_ID) = arrFeedsImport(61)
                    feedRow.Item(FeedLibrary_C18_1_CisNL_ID) = arrFeedsImport(62)
                    feedRow.Item(FeedLibrary_C18_2NL_ID) = arrFeedsImport(63)
                    feedRow.Item(FeedLibrary_C18_3NL_ID) = arrFeedsImport(64)
                    feedRow.Item(FeedLibrary_Other_LipidsNL_ID) = arrFeedsImport(65)
                    feedRow.Item(FeedLibrary_Ca) = arrFeedsImport(66)
                    feedRow.Item(FeedLibrary_P) = arrFeedsImport(67)
                    feedRow.Item(FeedLibrary_Mg) = arrFeedsImport(68)
                    feedRow.Item(FeedLibrary_K) = arrFeedsImport(69)
                    feedRow.Item(FeedLibrary_S) = arrFeedsImport(70)
                    feedRow.Item(FeedLibrary_Na) = arrFeedsImport(71)
                    feedRow.Item(FeedLibrary_Cl) = arrFeedsImport(72)
                    feedRow.Item(FeedLibrary_Fe) = arrFeedsImport(73)
                    feedRow.Item(FeedLibrary_Zn) = arrFeedsImport(74)
                    feedRow.Item(FeedLibrary_Cu) = arrFeedsImport(75)
                    feedRow.Item(FeedLibrary_Mn) = arrFeedsImport(76)
                    feedRow.Item(FeedLibrary_Se) = arrFeedsImport(77)
                    feedRow.Item(FeedLibrary_Co) = arrFeedsImport(78)
                    feedRow.Item(FeedLibrary_I) = arrFeedsImport(79)
                    feedRow.Item(FeedLibrary_Ca_BioAvail) = arrFeedsImport(80)
                    feedRow.Item(FeedLibrary_P_BioAvail) = arrFeedsImport(81)
                    feedRow.Item(FeedLibrary_Mg_BioAvail) = arrFeedsImport(82)
                    feedRow.Item(FeedLibrary_K_BioAvail) = arrFeedsImport(83)
                    feedRow.Item(FeedLibrary_S_BioAvail) = arrFeedsImport(84)
                    feedRow.Item(FeedLibrary_Na_BioAvail) = arrFeedsImport(85)
                    feedRow.Item(FeedLibrary_Cl_BioAvail) = arrFeedsImport(86)
                    feedRow.Item(FeedLibrary_Fe_BioAvail) = arrFeedsImport(87)
                    feedRow.Item(FeedLibrary_Zn_BioAvail) = arrFeedsImport(88)
                    feedRow.Item(FeedLibrary_Cu_BioAvail) = arrFeedsImport(89)
                    feedRow.Item(FeedLibrary_Mn_BioAvail) = arrFeedsImport(90)
                    feedRow.Item(FeedLibrary_Se_BioAvail) = arrFeedsImport(91)
                    feedRow.Item(FeedLibrary_Co_BioAvail) = arrFeedsImport(92)
                    feedRow.Item(FeedLibrary_I_BioAvail) = arrFeedsImport(93)
                    feedRow.Item(FeedLibrary_VitA) = arrFeedsImport(94)
                    feedRow.Item(FeedLibrary_VitD) = arrFeedsImport(95)
                    feedRow.Item(FeedLibrary_VitE) = arrFeedsImport(96)
                    feedRow.Item(FeedLibrary_CHO_A1_kd) = arrFeedsImport(97)
                    feedRow.Item(FeedLibrary_CHO_A2_kd) = arrFeedsImport(98)
                    feedRow.Item(FeedLibrary_CHO_B1_kd) = arrFeedsImport(99)
                    feedRow.Item(FeedLibrary_CHO_B2_kd) = arrFeedsImport(100)
                    feedRow.Item(FeedLibrary_CHO_B3_kd) = arrFeedsImport(101)
                    feedRow.Item(FeedLibrary_Prot_A_kd) = arrFeedsImport(102)
                    feedRow.Item(FeedLibrary_Prot_B1_kd) = arrFeedsImport(103)
                    feedRow.Item(FeedLibrary_Prot_B2_kd) = arrFeedsImport(104)
                    feedRow.Item(FeedLibrary_Prot_B3_kd) = arrFeedsImport(105)
                    feedRow.Item(FeedLibrary_LipolysisRate) = arrFeedsImport(106)
                    feedRow.Item(FeedLibrary_AdjFactor) = arrFeedsImport(107)
                    feedRow.Item(FeedLibrary_CHO_A1_ID) = arrFeedsImport(108)
                    feedRow.Item(FeedLibrary_CHO_A2_ID) = arrFeedsImport(109)
                    feedRow.Item(FeedLibrary_CHO_B1_ID) = arrFeedsImport(110)
                    feedRow.Item(FeedLibrary_CHO_B2_ID) = arrFeedsImport(111)
                    feedRow.Item(FeedLibrary_CHO_B3_ID) = arrFeedsImport(112)
                    feedRow.Item(FeedLibrary_CHO_C_ID) = arrFeedsImport(113)
                    feedRow.Item(FeedLibrary_Prot_A_ID) = arrFeedsImport(114)
                    feedRow.Item(FeedLibrary_Prot_B1_ID) = arrFeedsImport(115)
                    feedRow.Item(FeedLibrary_Prot_B2_ID) = arrFeedsImport(116)
                    feedRow.Item(FeedLibrary_Prot_B3_ID) = arrFeedsImport(117)
                    feedRow.Item(FeedLibrary_Prot_C_ID) = arrFeedsImport(118)
                    ' Fields 119 to 122 are not read, and the last value taken is field 123.
                    feedRow.Item(FeedLibrary_EE_ID) = arrFeedsImport(123)


                    ' Adding enforces the feed-name key. A name already present raises a
                    ' ConstraintException that ends the parse and leaves the load handler. That
                    ' name is already in importFeeds by then.
                    feedTable.Rows.Add(feedRow)

                Next
            End If

            ' After a block, this reads the line that follows the last value line, so scanning
            ' continues with the next block.
            lineIn = sr.ReadLine

        Loop
        End Using

        ' Clears bindings and the old source before binding the new list. Each entry shows the
        ' name string itself.
        lstBxImpFeeds.DataBindings.Clear()
        lstBxImpFeeds.DataSource = Nothing
        lstBxImpFeeds.DataSource = importFeeds

    End Sub

    ''' <summary>
    ''' Has two roles. While dsFeedList is Nothing, it fetches the selected library and adds the
    ''' Rank column. With applyRank True, it fills the library list from the cached rows, sorted by
    ''' Rank and cut to showCount.
    ''' </summary>
    Private Sub LoadFeedLibrariesGrid(ByVal applyRank As Boolean)

        Try

            ' An empty filter asks for every feed in the library.
            Dim strWhere As String = ""

            Cursor.Current = Cursors.WaitCursor

            ' The library is fetched once per selection. The combo handler sets dsFeedList to
            ' Nothing to make this run again.
            If IsNothing(dsFeedList) Then
                ' create the new rank column
                Dim fieldRank As New System.Data.DataColumn("Rank", Type.GetType("System.Double"))
                Dim dbRetrieve As New RALRANIX.Foundation.Classes.RetrieveFeedLibraryPresenter
                ' The connection string and table name come from shared settings, so the selected
                ' library decides which rows arrive.
                dsFeedList = dbRetrieve.GetFeedLibrary(strWhere, GetFeedLibConnString, GetFeedLibraryTableName)
                ' Rank starts empty for every row. rankFeeds writes a Double total into it before
                ' any sort on it matters.
                dsFeedList.Tables(0).Columns.Add(fieldRank)
            End If


            ' order of columns here relates to the way the columns will display in the grids in the feedlibraryform
            If applyRank.Equals(True) Then
                ' DefaultView belongs to the table, so the filter and sort set here stay on it
                ' after this call.
                Dim dtView As DataView = dsFeedList.Tables(0).DefaultView
                ' Clears any filter, so every library row can be ranked and shown.
                dtView.RowFilter = Nothing

                ' default sort to name if the refresh was for a new library
                dtView.Sort = "FeedName"

                ' if being resorted, then sort by rank instead
                If applyRank Then
                    ' Ascending sort on Rank puts the smallest total difference, the closest feed,
                    ' first.
                    dtView.Sort = "Rank"
                End If


                ' ToTable copies the view's rows in sorted order into a new table. Trimming it
                ' leaves dsFeedList untouched.
                Dim dtNew As DataTable = dtView.ToTable()
                ' Only as many of the closest feeds as the Show choice asks for (0: all of them).
                Do While showCount > 0 AndAlso dtNew.Rows.Count > showCount
                    ' Removing at index showCount shifts the next row into that slot. With 120
                    ' rows and a limit of 10, this runs 110 times and keeps rows 0 to 9.
                    dtNew.Rows.RemoveAt(showCount)
                Loop

                ' Rebinding from Nothing makes the list take the newly trimmed table.
                lstBxRALRANIXFeeds.DataBindings.Clear()
                lstBxRALRANIXFeeds.DataSource = Nothing
                lstBxRALRANIXFeeds.DataSource = dtNew

                lstBxRALRANIXFeeds.DisplayMember = "FeedName"

                ' Selects the closest feed. An empty library has no index 0, so the assignment
                ' throws and the catch below reports it.
                lstBxRALRANIXFeeds.SelectedIndex = 0

            End If


        Catch excError As Exception
            ' GetString returns Nothing for a missing key, so the English text is used as a
            ' fallback. The exception message is appended.
            Dim errMessage As String = languageResourceManager.GetString("ERR_LOAD_DATA")
            If errMessage Is Nothing Then errMessage = "Unable to Load Data"
            MessageBox.Show(errMessage & Environment.NewLine & excError.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            ' Runs on success and on error, so the wait cursor never stays on.
            Cursor.Current = Cursors.Default

        End Try

    End Sub

    '  This function attempts to compare the selected feed with all of the other feeds in the selected library
    Private Sub rankFeeds(ByVal selectedFeed As String)
        ' Zero means "skip this nutrient". Nutrients stay zero when the imported feed is not
        ' found, and a zero in the file also skips the nutrient, which avoids division by zero.
        Dim selectADIP As Double = 0
        Dim selectAsh As Double = 0
        Dim selectCP As Double = 0
        Dim selectDM As Double = 0
        Dim selectEE As Double = 0
        Dim selectLignin As Double = 0
        Dim selectNDF As Double = 0
        Dim selectSP As Double = 0
        Dim selectNDIP As Double = 0

        ' Lookup uses the feed-name key. When the name is absent, all nine values stay 0, so every
        ' library row gets Rank 0.
        Dim feedRow As DataRow = feedTable.Rows.Find(selectedFeed)
        If Not feedRow Is Nothing Then
            ' These text-to-number conversions run before the Try, so a non-numeric imported value
            ' throws out of this method to its caller.
            selectADIP = Convert.ToDouble(feedRow(FeedLibrary_ADIP))
            selectAsh = Convert.ToDouble(feedRow(FeedLibrary_Ash))
            selectCP = Convert.ToDouble(feedRow(FeedLibrary_CP))
            selectDM = Convert.ToDouble(feedRow(FeedLibrary_DM))
            selectEE = Convert.ToDouble(feedRow(FeedLibrary_EE))
            selectLignin = Convert.ToDouble(feedRow(FeedLibrary_Lignin))
            selectNDF = Convert.ToDouble(feedRow(FeedLibrary_NDF))
            selectSP = Convert.ToDouble(feedRow(FeedLibrary_SP))
            selectNDIP = Convert.ToDouble(feedRow(FeedLibrary_NDIP))
        End If


        Try

            Cursor.Current = Cursors.WaitCursor

            ' Scores the rows of the underlying table rather than the view, so every library row
            ' gets a Rank whatever the view's filter.
            Dim dtView As DataView = dsFeedList.Tables(0).DefaultView

            ' The row is typed Object, so Item and the assignments are resolved at run time.
            For Each row As Object In dtView.Table.Rows

                ' Example: imported CP 20 against library CP 15 adds 5/20 = 0.25, and DM 40
                ' against 35 adds 5/40 = 0.125. With only those two nutrients, the Rank is 0.375.
                Dim totalDifference As Double = 0

                If Not selectADIP = 0 Then
                    Dim testADIP As Double = 0
                    ' A missing library value counts as 0, which adds exactly 1 for a positive
                    ' imported value. For example, |0 - 4| / 4 = 1.
                    If Not IsDBNull(row.Item("ADIP")) Then testADIP = row.Item("ADIP")

                    totalDifference = totalDifference + (Math.Abs(testADIP - selectADIP) / selectADIP)
                End If

                If Not selectAsh = 0 Then
                    Dim testAsh As Double = 0
                    If Not IsDBNull(row.Item("Ash")) Then testAsh = row.Item("Ash")
                    totalDifference = totalDifference + (Math.Abs(testAsh - selectAsh) / selectAsh)
                End If

                If Not selectCP = 0 Then
                    Dim testCP As Double = 0
                    If Not IsDBNull(row.Item("CP")) Then testCP = row.Item("CP")
                    totalDifference = totalDifference + (Math.Abs(testCP - selectCP) / selectCP)
                End If

                If Not selectDM = 0 Then
                    Dim testDM As Double = 0
                    If Not IsDBNull(row.Item("DM")) Then testDM = row.Item("DM")
                    totalDifference = totalDifference + (Math.Abs(testDM - selectDM) / selectDM)
                End If

                If Not selectEE = 0 Then
                    Dim testEE As Double = 0
                    If Not IsDBNull(row.Item("EE")) Then testEE = row.Item("EE")
                    totalDifference = totalDifference + (Math.Abs(testEE - selectEE) / selectEE)
                End If

                If Not selectLignin = 0 Then
                    Dim testLignin As Double = 0
                    If Not IsDBNull(row.Item("Lignin")) Then testLignin = row.Item("Lignin")
                    totalDifference = totalDifference + (Math.Abs(testLignin - selectLignin) / selectLignin)
                End If

                If Not selectNDF = 0 Then
                    Dim testNDF As Double = 0
                    If Not IsDBNull(row.Item("NDF")) Then testNDF = row.Item("NDF")
                    totalDifference = totalDifference + (Math.Abs(testNDF - selectNDF) / selectNDF)
                End If

                If Not selectNDIP = 0 Then
                    Dim testNDIP As Double = 0
                    If Not IsDBNull(row.Item("NDIP")) Then testNDIP = row.Item("NDIP")
                    totalDifference = totalDifference + (Math.Abs(testNDIP - selectNDIP) / selectNDIP)
                End If

                If Not selectSP = 0 Then
                    Dim testSP As Double = 0
                    If Not IsDBNull(row.Item("SP")) Then testSP = row.Item("SP")
                    totalDifference = totalDifference + (Math.Abs(testSP - selectSP) / selectSP)
                End If

                ' Writes into the Rank column added when the library was fetched.
                ' LoadFeedLibrariesGrid sorts on this column.
                row.Item("Rank") = totalDifference

            Next

            ' Rebuilds the library list sorted by the new ranks and cut to the current show count.
            LoadFeedLibrariesGrid(True)

            dgvImportFeedVals.DataBindings.Clear()
            ' The grid shows every imported feed, not only the selected one.
            dgvImportFeedVals.DataSource = feedTable


        Catch excError As Exception
            Dim errMessage As String = languageResourceManager.GetString("ERR_LOAD_DATA")
            If errMessage Is Nothing Then errMessage = "Unable to Load Data"
            ' Unlike the loader, this message shows no exception detail.
            MessageBox.Show(errMessage, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            Cursor.Current = Cursors.Default

        End Try



    End Sub

    Private Sub lstBxImpFeeds_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstBxImpFeeds.SelectedIndexChanged
        ' Each change of the selected imported feed re-ranks the whole library against it.
        rankFeeds(lstBxImpFeeds.SelectedItem.ToString)
    End Sub

    Private Sub rdShow_10_CheckedChanged(sender As Object, e As EventArgs) Handles rdShow_10.CheckedChanged
        ' The new limit is applied at the next ranking, not immediately.
        showCount = 10
    End Sub

    Private Sub rdShow_50_CheckedChanged(sender As Object, e As EventArgs) Handles rdShow_50.CheckedChanged
        showCount = 50
    End Sub

    Private Sub rdShow_All_CheckedChanged(sender As Object, e As EventArgs) Handles rdShow_All.CheckedChanged
        ' Zero turns off the trimming loop in LoadFeedLibrariesGrid, so every ranked feed is
        ' listed.
        showCount = 0
    End Sub

    ''' <summary>
    ''' Switches to another feed library: stores its ID and index in shared state, drops the cached
    ''' rows, fetches the new library and re-ranks it against the selected imported feed.
    ''' </summary>
    Private Sub cmbBxFeedLibs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbBxFeedLibs.SelectedIndexChanged

        Try
            ' no need to continue if the library has not changed.
            If SelectedFeedLibrary = cmbBxFeedLibs.SelectedValue Then
                Exit Sub
            End If

            SelectedFeedLibrary = cmbBxFeedLibs.SelectedValue()
            SelectedFeedIndex = cmbBxFeedLibs.SelectedIndex()

            ' Without this reset, LoadFeedLibrariesGrid would keep showing the previous library's
            ' rows.
            dsFeedList = Nothing

            LoadFeedLibrariesGrid(False)

            ' The ranking fills the list for the new library. It needs an imported feed to be
            ' selected.
            rankFeeds(lstBxImpFeeds.SelectedItem.ToString)

        Catch excError As Exception
            ' On any failure, the combo, the shared index and the library ID are reset to fixed
            ' starting values, and that library is refetched without ranking.
            cmbBxFeedLibs.SelectedIndex = 0
            SelectedFeedIndex = 0
            SelectedFeedLibrary = 1
            dsFeedList = Nothing

            LoadFeedLibrariesGrid(False)
        End Try


    End Sub

    ''' <summary>
    ''' Adds the chosen imported feed to the simulation's feeds: the chosen library feed under the
    ''' imported feed's name, with the imported values wherever the library has that column.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        ' The selected entry is a row view of the trimmed ranked table. The cast gives Nothing for
        ' anything else.
        Dim libraryFeed As DataRowView = TryCast(lstBxRALRANIXFeeds.SelectedItem, DataRowView)
        ' Both a library feed and an imported feed must be selected, or nothing happens.
        If libraryFeed Is Nothing OrElse lstBxImpFeeds.SelectedItem Is Nothing Then Exit Sub
        Try
            ' The list item is the name string, so Find matches it against the feed-name key of
            ' feedTable.
            Dim importedFeed As DataRow = feedTable.Rows.Find(lstBxImpFeeds.SelectedItem)
            ' The clone copies only the schema, and ImportRow adds a copy of the library row, so
            ' the listed library data is not changed by the overlay.
            Dim merged As DataTable = libraryFeed.Row.Table.Clone()
            merged.ImportRow(libraryFeed.Row)
            For Each column As DataColumn In feedTable.Columns
                ' Only columns present in both tables by name, with a non-null imported value, are
                ' overwritten. Rank is absent from feedTable and stays as it was. Each text value
                ' is converted to the library column's type, so non-numeric text throws and is
                ' reported below.
                If merged.Columns.Contains(column.ColumnName) AndAlso Not IsDBNull(importedFeed(column)) Then merged.Rows(0)(column.ColumnName) = importedFeed(column)
            Next

            Dim dbRetrieve As New RetrieveFeedLibraryPresenter
            ' The merged row is turned into a feed library object, then into a user feed object,
            ' and added. A False result is reported as a duplicate.
            Dim added As Boolean = RALRANIXGlobal.AddFeedLibraryItem(dbRetrieve.GetDefaultUserFeedsObj(dbRetrieve.GetFeedLibraryObject(merged.DefaultView(0))))
            ' The feed bank on the feeds form is reloaded whether or not the add succeeded.
            frmFeeds.LoadUserFeedBank(True, -1)
            If added Then
                ' If returns the English fallback when the resource key is missing.
                MessageBox.Show(If(languageResourceManager.GetString("INFO_FEED_IMPORT_SUCCESS"), "Successfully Imported the Feeds"), ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(If(languageResourceManager.GetString("ERR_DUPLICATE_FEEDS_IMPORT"), "We detected a few duplicate feeds and they were not imported"), ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            ' Any failure above, including a missing imported row or a failed conversion, ends
            ' here with its message shown.
            MessageBox.Show(If(languageResourceManager.GetString("ERR_VB_EXCEPTION"), "An exception has occured.") & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes the form. Feeds already imported stay in the user's feeds.
        Me.Close()
    End Sub
End Class
