' Holds the application's shared settings as Shared fields: table, column and query strings for
' the feed databases, feed type and language labels, install and per-user file paths, saved form
' positions, and a few XML save and load helpers. Every member is Shared, so all forms read and
' write one copy. Shared field initializers run in declaration order within this file, so a query
' built from table-name constants depends on those constants being declared above it. The helpers
' all follow one pattern: open a stream, run an XmlSerializer for the object's runtime type, and
' close the stream in Finally so the file is flushed even when an exception escapes.
Imports System.Globalization
Imports System.IO
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient

Imports System.Xml.Serialization

Imports RALRANIX.Utilities.Readers
Imports System.Text

Partial Public Class CommonHelper

    ''' <summary>
    ''' Read once, when the class is first touched, from the culture current at that moment; a later
    ''' change of CurrentCulture does not update it. Under an Italian culture it holds "," rather
    ''' than ".".
    ''' </summary>
    Public Shared DecimalSeparator As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

    ''' <summary>
    ''' Starts empty; nothing in this file assigns it, so it stays empty until other code sets it.
    ''' </summary>
    Public Shared Conn_Provider As String = String.Empty
    ' Password part of a feed library connection string: the built-in libraries' password, as GetConnectionString adds it
    Public Shared ReadOnly Property Conn_UsrPwd As String
        Get
            ' Each read builds a new clsCrypto and runs the decrypt call again with Keytext, so
            ' repeated reads repeat the work. The result is wrapped as a Jet OLEDB property with a
            ' trailing semicolon, so the text can be appended directly to the rest of a connection
            ' string.
            Return "Jet OLEDB:Database Password=" & New CryptoRegLib.clsCrypto().StringDecrypt("", Keytext) & ";"
        End Get
    End Property
    ' RALRANIX Feed Library Database name
    Public Shared ReadOnly Master_Database As String = "RALRANIX Feed Library.accdb"
    ' RALRANIX Master Data Extension
    Public Shared ReadOnly Extn_Database As String = ".accdb"
    ' RALRANIX Feed Library key
    Public Shared ReadOnly Keytext As String = "<FEED_LIBRARY_KEY>"

    ''' <summary>
    ''' Defaults to False and is only read or set by other code.
    ''' </summary>
    Public Shared RALRANIXPreviousVersion As Boolean = False
    ' Table names
    Public Shared ReadOnly TBL_FeedBank As String = "FeedBank"
    ''' <summary>
    ''' TBL_Ration and TBL_FeedBank are concatenated into Query_Ration_Get_By_ID further down, so
    ''' renaming them changes that query too.
    ''' </summary>
    Public Shared ReadOnly TBL_FeedBankProperties As String = "tblFeedBankProperties"
    Public Shared ReadOnly TBL_Ration As String = "tblRation"

    ''' <summary>
    ''' Column names for the table that records each feed library's location, table name, library
    ''' name and feed name.
    ''' </summary>
    Public Shared ReadOnly TBL_FeedLibraries_LOCATION As String = "FeedLibraryLocation"
    Public Shared ReadOnly TBL_FeedLibraries_TABLENAME As String = "TableName"
    Public Shared ReadOnly TBL_FeedLibraries_DATABASE As String = "LibraryName"
    Public Shared ReadOnly TBL_FeedLibraries_FEEDNAME As String = "FeedName"
    ' Common Fields
    Public Shared ReadOnly TBL_FeedLibrary_ID As String = "ID"
    ''' <summary>
    ''' TBL_FeedLibrary_ID, TBL_FeedBank_ID and FeedLibrary_FeedID all hold "ID", so the same column
    ''' name serves the library, the feed bank and the join in the ration query.
    ''' </summary>
    Public Shared ReadOnly TBL_FeedBank_ID As String = "ID"
    Public Shared ReadOnly TBL_FeedBank_NAME As String = "FeedName"

    ''' <summary>
    ''' Both property-table keys are "FeedID", the same text as FeedProp_FeedID, so one lookup
    ''' column name works for the feed bank and the feed library.
    ''' </summary>
    Public Shared ReadOnly TBL_FeedBankProperties_ID As String = "FeedID"
    Public Shared ReadOnly TBL_FeedLibraryProperties_ID As String = "FeedID"

    ' FEED TYPES
    Public Shared ReadOnly FeedType_All As String = "All"
    ''' <summary>
    ''' These labels are literal text, so any code that compares a feed's type against them needs
    ''' exactly this spelling and case.
    ''' </summary>
    Public Shared ReadOnly FeedType_Energy As String = "Energy concentrate"
    Public Shared ReadOnly FeedType_Grass As String = "Grass forage"
    Public Shared ReadOnly FeedType_Grain As String = "Grain-type forage"
    Public Shared ReadOnly FeedType_Mineral_Vit As String = "Mineral"
    Public Shared ReadOnly FeedType_Protein As String = "Protein concentrate"
    Public Shared ReadOnly FeedType_Legume As String = "Legume forage"
    Public Shared ReadOnly FeedType_ByProd As String = "Byproduct"
    Public Shared ReadOnly FeedType_Branded As String = "Branded product"
    Public Shared ReadOnly FeedType_Selected As String = "Selected Feeds"

    ' Language 
    Public Shared ReadOnly Language_English As String = "English"
    ''' <summary>
    ''' Language names are stored as full English words, not culture codes; Language_unAvailable
    ''' uses angle brackets so it cannot collide with a real language name.
    ''' </summary>
    Public Shared ReadOnly Language_Italian As String = "Italian"
    Public Shared ReadOnly Language_Portuguese As String = "Portuguese"
    Public Shared ReadOnly Language_Spanish As String = "Spanish"
    Public Shared ReadOnly Language_unAvailable As String = "<unavailable>"

    ' Default Language and Culture
    Public Shared DefaultLanguage As String = "English"
    ''' <summary>
    ''' A two-letter neutral culture name that CultureInfo accepts, paired with DefaultLanguage
    ''' above.
    ''' </summary>
    Public Shared DefaultCulture As String = "en"

    ' Types of nutrients
    Public Shared ReadOnly Nutrient_Level0 As String = "Level0"
    ''' <summary>
    ''' Nutrient group labels, with Level0 listed alongside the four groups.
    ''' </summary>
    Public Shared ReadOnly Nutrient_CarboHydrate As String = "CarboHydrate"
    Public Shared ReadOnly Nutrient_Protein As String = "Protein"
    Public Shared ReadOnly Nutrient_Mineral As String = "Mineral"
    Public Shared ReadOnly Nutrient_Lipid As String = "Lipid"

    '********************* FEED LIBRARY **************************
    Public Shared ReadOnly Feed_Desc As String = "Description"
    ''' <summary>
    ''' FeedType_Rank holds "Rank", the same text as FeedLibrary_Rank, so both names refer to one
    ''' column.
    ''' </summary>
    Public Shared ReadOnly Defensive_Compounds As String = "Defensive Compounds"
    Public Shared ReadOnly FeedType_Rank As String = "Rank"

    ''' <summary>
    ''' Label used for the feed library node.
    ''' </summary>
    Public Shared ReadOnly Node_FeedLibrary As String = "Feeds"
    ' Paths
    Private Shared _Feed_Library_Table_Name As String
    ''' <summary>
    ''' Private, so only members of this partial class can reach these two values.
    ''' </summary>
    Private Shared _Connection_String As String
    ''' <summary>
    ''' Application.StartupPath is the executable's folder, so these files move with the
    ''' installation; a startup folder of X resolves to X\Data\MasterData with the extension shown.
    ''' </summary>
    Public Shared path_File_ParametersFile As String = Application.StartupPath & Path.DirectorySeparatorChar & "Data" & Path.DirectorySeparatorChar & "MasterData.RALRANIX"
    Public Shared path_File_TemplateFile As String = Application.StartupPath & Path.DirectorySeparatorChar & "Data" & Path.DirectorySeparatorChar & "Template.RALRANIX"
    ''' <summary>
    ''' Unlike the file paths, this directory path ends with a separator, so a file name such as
    ''' Master_Database can be appended directly.
    ''' </summary>
    Public Shared path_Dir_InBuiltDatabase As String = Application.StartupPath & Path.DirectorySeparatorChar & "Database" & Path.DirectorySeparatorChar
    ''' <summary>
    ''' Install-folder default for settings; path_File_SettingsFile below is the per-user copy under
    ''' the roaming ApplicationData folder.
    ''' </summary>
    Public Shared path_Default_SettingsFile As String = Application.StartupPath & Path.DirectorySeparatorChar & "Data" & Path.DirectorySeparatorChar & "Settings.RALRANIX"
    ''' <summary>
    ''' Install-folder default for the database list; path_File_DatabaseData below is the per-user
    ''' copy under the Documents folder.
    ''' </summary>
    Public Shared path_Default_DatabaseData As String = Application.StartupPath & Path.DirectorySeparatorChar & "Data" & Path.DirectorySeparatorChar & "Databases.RALRANIX"
    Public Shared path_Dir_Languages As String = Application.StartupPath & Path.DirectorySeparatorChar & "Languages" & Path.DirectorySeparatorChar

    ''' <summary>
    ''' SpecialFolder.Personal is the user's Documents folder, so simulations, scripts and the
    ''' database list live under a per-user subfolder there.
    ''' </summary>
    Public Shared path_Dir_SimulationFile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & Path.DirectorySeparatorChar & "JALNOVIO" & Path.DirectorySeparatorChar & "RALRANIX Files" & Path.DirectorySeparatorChar & "Simulations"
    ''' <summary>
    ''' Used by the database-list save function, which writes to this exact file.
    ''' </summary>
    Public Shared path_File_DatabaseData As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & Path.DirectorySeparatorChar & "JALNOVIO" & Path.DirectorySeparatorChar & "RALRANIX Files" & Path.DirectorySeparatorChar & "Databases" & Path.DirectorySeparatorChar & "Databases.RALRANIX"
    Public Shared path_File_SettingsFile As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & Path.DirectorySeparatorChar & "JALNOVIO" & Path.DirectorySeparatorChar & "RALRANIX Files" & Path.DirectorySeparatorChar & "Settings.RALRANIX"
    ''' <summary>
    ''' Resolves to the same Simulations folder as path_Dir_SimulationFile.
    ''' </summary>
    Public Shared path_Dir_SettingsFile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & Path.DirectorySeparatorChar & "JALNOVIO" & Path.DirectorySeparatorChar & "RALRANIX Files" & Path.DirectorySeparatorChar & "Simulations"
    ''' <summary>
    ''' Per-user Scripts folder in the same tree as the simulations.
    ''' </summary>
    Public Shared path_Dir_RNSforRScripts As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & Path.DirectorySeparatorChar & "JALNOVIO" & Path.DirectorySeparatorChar & "RALRANIX Files" & Path.DirectorySeparatorChar & "Scripts"

    ''' <summary>
    ''' FileExtnFeeds is appended by the feeds save function to every file name it builds.
    ''' </summary>
    Private Shared FileExtnSimulation As String = ".RALRANIX"
    Private Shared FileExtnFeeds As String = ".RNSF"

    ''' <summary>
    ''' Untyped ArrayLists, so items come back as Object and must be cast by the reader.
    ''' </summary>
    Private Shared _arr_FeedLib_Col_List As New ArrayList
    Private Shared _arrFeedTypes As New ArrayList

    ''' <summary>
    ''' Start at 0 and change only through other members of this partial class.
    ''' </summary>
    Private Shared _SelectedFeedLibrary As Integer
    Private Shared _SelectedFeedIndex As Integer

    ''' <summary>
    ''' Names of the simulation, settings and import files currently in use; Nothing until assigned.
    ''' </summary>
    Public Shared CurrentSimulationFile As String
    Public Shared CurrentSettingsFile As String
    Public Shared CurrentImportFile As String
    Public Shared ReadOnly InBuiltDatabase As String = "Built-In Database"
    ''' <summary>
    ''' Starts True, so automatic selection is on unless other code turns it off.
    ''' </summary>
    Public Shared blnAutoSelect As Boolean = True

    ' Form dimensions and top / left attributes
    Public Shared FirstSave As Boolean
    ''' <summary>
    ''' Saved window geometry for each form; every field is 0 until loaded or assigned, so a form
    ''' placed from unset values opens at 0 size and position.
    ''' </summary>
    Public Shared frmMdi_Height As Integer
    Public Shared frmMdi_Width As Integer
    Public Shared frmMdi_Top As Integer
    Public Shared frmMdi_Left As Integer

    Public Shared frmFarm_Height As Integer
    Public Shared frmFarm_Width As Integer
    Public Shared frmFarm_Top As Integer
    Public Shared frmFarm_Left As Integer

    Public Shared frmFeeds_Height As Integer
    Public Shared frmFeeds_Width As Integer
    Public Shared frmFeeds_Top As Integer
    Public Shared frmFeeds_Left As Integer

    Public Shared frmMap_Height As Integer
    Public Shared frmMap_Width As Integer
    Public Shared frmMap_Top As Integer
    Public Shared frmMap_Left As Integer

    Public Shared frmRation_Height As Integer
    Public Shared frmRation_Width As Integer
    Public Shared frmRation_Top As Integer
    Public Shared frmRation_Left As Integer

    Public Shared frmReports_Height As Integer
    Public Shared frmReports_Width As Integer
    Public Shared frmReports_Top As Integer
    Public Shared frmReports_Left As Integer

    Public Shared frmImport_Height As Integer
    Public Shared frmImport_Width As Integer
    Public Shared frmImport_Top As Integer
    Public Shared frmImport_Left As Integer

    ' Language Resource Object
    Public Shared languageResourceManager As System.Resources.ResourceManager

    ' FEED NAVIGATION FIELDS
    Public Shared ReadOnly Col_DM_Percentage As String = "DM"
    ''' <summary>
    ''' Col_DM_Percentage shares its text "DM" with FeedLibrary_DM and RationBasis_DM, while
    ''' Col_Unit_Cost ("UnitPrice") differs from the library's FeedLibrary_UnitPrice ("FeedPrice").
    ''' </summary>
    Public Shared ReadOnly Col_Unit_Cost As String = "UnitPrice"
    Public Shared ReadOnly Col_Forage As String = "Forage"
    Public Shared ReadOnly Col_FD_Optional As String = "Optional"
    ' ENCRYPTION
    Public Shared ReadOnly EncryptionKey As String = "<ENCRYPTION_KEY>"
    ''' <summary>
    ''' Mode strings compared as text; KpOptAuto and KpOptUser are single-letter codes, "A" and "U".
    ''' </summary>
    Public Shared ReadOnly DataMode_Encrypt As String = "ENCRYPT"
    Public Shared ReadOnly DataMode_Decrypt As String = "DECRYPT"
    Public Shared ReadOnly KpOptAuto As String = "A"
    Public Shared ReadOnly KpOptUser As String = "U"
    ''' <summary>
    ''' Custom .NET numeric format: at most three decimals with trailing zeros dropped, so 2.5 shows
    ''' "2.5", 1.23456 shows "1.235" and 3 shows "3", consistent with Precision below.
    ''' </summary>
    Public Shared FeedNavFields_FormatString As String = "0.###"
    Public Shared FeedNavFields_Active As Boolean = False
    ' Energy Option
    Public Shared Unit_Metric As String = "METRIC"
    ''' <summary>
    ''' Unit-system labels, compared as upper-case text.
    ''' </summary>
    Public Shared Unit_English As String = "ENGLISH"
    ' Ration Basis
    Public Shared RationBasis_DM As String = "DM"
    ''' <summary>
    ''' Ration basis codes; "DM" here is the same text as the DM column name.
    ''' </summary>
    Public Shared RationBasis_AF As String = "AF"
    ' Energy Units
    Public Shared EnergyUnit_Mcal As String = "Mcal"
    ''' <summary>
    ''' Energy unit labels, kept in the case shown.
    ''' </summary>
    Public Shared EnergyUnit_MJ As String = "MJ"

    ' Exit from application when active
    Public Shared ForceExit As Boolean = False
    ' Map node changed
    Public Shared MapNodeChanged As Boolean = False
    ' Color for ReadOnly controls
    Public Shared Color_ReadOnly As Color = ColorTranslator.FromHtml("#E6E6E6")
    ' Color for ErrorMessage
    Public Shared Color_Error As Color = ColorTranslator.FromHtml("#FE2E2E")
    ' Precision for Values in RALRANIX
    Public Shared Precision As Integer = 3

    ' Node Depth Levels
    Public Shared FARM_LEVEL As Integer = 0
    ''' <summary>
    ''' FARM_LEVEL and FEED_LEVEL are both 0, so a depth value alone cannot tell a farm node from a
    ''' feed node.
    ''' </summary>
    Public Shared FEED_LEVEL As Integer = 0
    Public Shared GROUP_LEVEL As Integer = 1
    Public Shared ANIMAL_LEVEL As Integer = 2
    Public Shared STAGE_LEVEL As Integer = 3
    ' Application Name
    Public Shared ApplicationTitle As String = "Ruminant Nutrition System"

    ''' <summary>
    ''' One shared list, created when the class is first used; every caller adds to and reads the
    ''' same instance.
    ''' </summary>
    Public Shared lstFeedIngredients As New List(Of FeedIngredient)

    ''' <summary>
    ''' Labels for using a mean value or a per-period value.
    ''' </summary>
    Public Shared ReadOnly USE_MEAN As String = "MEAN"
    Public Shared ReadOnly USE_PERIOD As String = "PERIOD"

    ' Ration Percentage Adjust
    Public Shared RationPercentage_ManualAdjust As String = "MANUAL"
    ''' <summary>
    ''' Adjustment modes for ration percentages: manual, all rows, rows above, or rows below.
    ''' </summary>
    Public Shared RationPercentage_AdjustAllRows As String = "ALL_ROWS"
    Public Shared RationPercentage_AdjustAllRowsAbove As String = "ALL_ROWS_ABOVE"
    Public Shared RationPercentage_AdjustAllRowsBelow As String = "ALL_ROWS_BELOW"

    ' ** FEED PROPERTY COLUMN NAMES ***
    Public Shared ReadOnly FeedProp_FeedID As String = "FeedID"
    ''' <summary>
    ''' Column names of the feed properties table, where each property is a row holding acronym,
    ''' name, unit and value for one FeedID.
    ''' </summary>
    Public Shared ReadOnly FeedProp_PropertyAcronym As String = "PropertyAcronym"
    Public Shared ReadOnly FeedProp_PropertyName As String = "PropertyName"
    Public Shared ReadOnly FeedProp_PropertyUnit As String = "PropertyUnit"
    Public Shared ReadOnly FeedProp_PropertyValue As String = "PropertyValue"

    ' ** FEED LIBRARY COLUMN NAMES ***
    Public Shared ReadOnly FeedLibrary_FeedID As String = "ID"
    Public Shared ReadOnly FeedLibrary_FeedName As String = "FeedName"
    Public Shared ReadOnly FeedLibrary_FeedType As String = "FeedType"
    Public Shared ReadOnly FeedLibrary_UnitPrice As String = "FeedPrice"
    Public Shared ReadOnly FeedLibrary_DM As String = "DM"
    Public Shared ReadOnly FeedLibrary_Concentrate As String = "Concentrate"
    Public Shared ReadOnly FeedLibrary_Forage As String = "Forage"
    Public Shared ReadOnly FeedLibrary_TDN_1X As String = "TDN_1x"

    ''' <summary>
    ''' Net energy columns, one set each for beef, dairy, sheep and goats, using suffixes m, g and
    ''' l.
    ''' </summary>
    Public Shared ReadOnly FeedLibrary_NEm_Beef As String = "NEm_Beef"
    Public Shared ReadOnly FeedLibrary_NEg_Beef As String = "NEg_Beef"
    Public Shared ReadOnly FeedLibrary_NEl_Beef As String = "NEl_Beef"

    Public Shared ReadOnly FeedLibrary_NEm_Dairy As String = "NEm_Dairy"
    Public Shared ReadOnly FeedLibrary_NEg_Dairy As String = "NEg_Dairy"
    Public Shared ReadOnly FeedLibrary_NEl_Dairy As String = "NEl_Dairy"

    Public Shared ReadOnly FeedLibrary_NEm_Sheep As String = "NEm_Sheep"
    Public Shared ReadOnly FeedLibrary_NEg_Sheep As String = "NEg_Sheep"
    Public Shared ReadOnly FeedLibrary_NEl_Sheep As String = "NEl_Sheep"

    Public Shared ReadOnly FeedLibrary_NEm_Goats As String = "NEm_Goats"
    Public Shared ReadOnly FeedLibrary_NEg_Goats As String = "NEg_Goats"
    Public Shared ReadOnly FeedLibrary_NEl_Goats As String = "NEl_Goats"

    Public Shared ReadOnly FeedLibrary_TDNAdjFactor As String = "TDNAdjFactor"
    Public Shared ReadOnly FeedLibrary_PAF As String = "PAF"

    Public Shared ReadOnly FeedLibrary_Phi As String = "Phi"
    Public Shared ReadOnly FeedLibrary_CPD As String = "CPD"
    Public Shared ReadOnly FeedLibrary_EED As String = "EED"

    Public Shared ReadOnly FeedLibrary_RUP_1X As String = "RUP_1x"
    Public Shared ReadOnly FeedLibrary_CP As String = "CP"
    Public Shared ReadOnly FeedLibrary_SP As String = "SP"
    Public Shared ReadOnly FeedLibrary_NPN As String = "NPN"
    Public Shared ReadOnly FeedLibrary_NDIP As String = "NDIP"
    Public Shared ReadOnly FeedLibrary_ADIP As String = "ADIP"

    ''' <summary>
    ''' Protein fraction columns come in pairs: a "_kd" column and an "_ID" column for each of A,
    ''' B1, B2, B3 and C.
    ''' </summary>
    Public Shared ReadOnly FeedLibrary_Prot_A_kd As String = "Prot_A_kd"
    Public Shared ReadOnly FeedLibrary_Prot_B1_kd As String = "Prot_B1_kd"
    Public Shared ReadOnly FeedLibrary_Prot_B2_kd As String = "Prot_B2_kd"
    Public Shared ReadOnly FeedLibrary_Prot_B3_kd As String = "Prot_B3_kd"
    Public Shared ReadOnly FeedLibrary_Prot_C_kd As String = "Prot_C_kd"
    Public Shared ReadOnly FeedLibrary_Prot_A_ID As String = "Prot_A_ID"
    Public Shared ReadOnly FeedLibrary_Prot_B1_ID As String = "Prot_B1_ID"
    Public Shared ReadOnly FeedLibrary_Prot_B2_ID As String = "Prot_B2_ID"
    Public Shared ReadOnly FeedLibrary_Prot_B3_ID As String = "Prot_B3_ID"
    Public Shared ReadOnly FeedLibrary_Prot_C_ID As String = "Prot_C_ID"

    Public Shared ReadOnly FeedLibrary_Met As String = "Met"
    Public Shared ReadOnly FeedLibrary_Lys As String = "Lys"
    Public Shared ReadOnly FeedLibrary_Arg As String = "Arg"
    Public Shared ReadOnly FeedLibrary_Thr As String = "Thr"
    Public Shared ReadOnly FeedLibrary_Leu As String = "Leu"
    Public Shared ReadOnly FeedLibrary_Ile As String = "Ile"
    Public Shared ReadOnly FeedLibrary_Val As String = "Val"
    Public Shared ReadOnly FeedLibrary_His As String = "His"
    Public Shared ReadOnly FeedLibrary_Phe As String = "Phe"
    Public Shared ReadOnly FeedLibrary_Trp As String = "Trp"
    ''' <summary>
    ''' These three hold "_CP" columns, separate from the plain Leu, Ile and Val columns above.
    ''' </summary>
    Public Shared ReadOnly FeedLibrary_Leucine As String = "Leu_CP"
    Public Shared ReadOnly FeedLibrary_Isoleucine As String = "Ile_CP"
    Public Shared ReadOnly FeedLibrary_Valine As String = "Val_CP"

    Public Shared ReadOnly FeedLibrary_Acetic As String = "Acetic"
    Public Shared ReadOnly FeedLibrary_Propionic As String = "Propionic"
    Public Shared ReadOnly FeedLibrary_Butyric As String = "Butyric"
    Public Shared ReadOnly FeedLibrary_Lactic As String = "Lactic"
    Public Shared ReadOnly FeedLibrary_OtherOAs As String = "OtherOA"

    Public Shared ReadOnly FeedLibrary_Sugar As String = "Sugars"
    Public Shared ReadOnly FeedLibrary_Starch As String = "Starch"
    Public Shared ReadOnly FeedLibrary_SF As String = "SF"
    Public Shared ReadOnly FeedLibrary_NFC As String = "NFC"
    Public Shared ReadOnly FeedLibrary_NDF As String = "NDF"
    Public Shared ReadOnly FeedLibrary_ADF As String = "ADF"
    Public Shared ReadOnly FeedLibrary_Lignin As String = "Lignin"
    Public Shared ReadOnly FeedLibrary_peNDF As String = "peNDF"
    ''' <summary>
    ''' Carbohydrate fractions follow the same "_kd" / "_ID" pairing, across A1 to A4, B1 to B3 and
    ''' C.
    ''' </summary>
    Public Shared ReadOnly FeedLibrary_CHO_A1_kd As String = "CHO_A1_kd"
    Public Shared ReadOnly FeedLibrary_CHO_A2_kd As String = "CHO_A2_kd"
    Public Shared ReadOnly FeedLibrary_CHO_A3_kd As String = "CHO_A3_kd"
    Public Shared ReadOnly FeedLibrary_CHO_A4_kd As String = "CHO_A4_kd"

    Public Shared ReadOnly FeedLibrary_CHO_B1_kd As String = "CHO_B1_kd"
    Public Shared ReadOnly FeedLibrary_CHO_B2_kd As String = "CHO_B2_kd"
    Public Shared ReadOnly FeedLibrary_CHO_B3_kd As String = "CHO_B3_kd"

    Public Shared ReadOnly FeedLibrary_CHO_C_kd As String = "CHO_C_kd"
    Public Shared ReadOnly FeedLibrary_CHO_A1_ID As String = "CHO_A1_ID"
    Public Shared ReadOnly FeedLibrary_CHO_A2_ID As String = "CHO_A2_ID"
    Public Shared ReadOnly FeedLibrary_CHO_A3_ID As String = "CHO_A3_ID"
    Public Shared ReadOnly FeedLibrary_CHO_A4_ID As String = "CHO_A4_ID"

    Public Shared ReadOnly FeedLibrary_CHO_B1_ID As String = "CHO_B1_ID"
    Public Shared ReadOnly FeedLibrary_CHO_B2_ID As String = "CHO_B2_ID"
    Public Shared ReadOnly FeedLibrary_CHO_B3_ID As String = "CHO_B3_ID"

    Public Shared ReadOnly FeedLibrary_CHO_C_ID As String = "CHO_C_ID"

    Public Shared ReadOnly FeedLibrary_EE As String = "EE"
    Public Shared ReadOnly FeedLibrary_TFA As String = "TFA"
    Public Shared ReadOnly FeedLibrary_Glycerol As String = "Glycerol"
    Public Shared ReadOnly FeedLibrary_Pigment As String = "Pigment"

    Public Shared ReadOnly FeedLibrary_C12_0 As String = "C12_0"
    Public Shared ReadOnly FeedLibrary_C14_0 As String = "C14_0"
    Public Shared ReadOnly FeedLibrary_C16_0 As String = "C16_0"
    Public Shared ReadOnly FeedLibrary_C16_1 As String = "C16_1"
    Public Shared ReadOnly FeedLibrary_C18_0 As String = "C18_0"
    Public Shared ReadOnly FeedLibrary_C18_1_Trans As String = "C18_1_t"
    Public Shared ReadOnly FeedLibrary_C18_1_Cis As String = "C18_1_c"

    Public Shared ReadOnly FeedLibrary_C18_2 As String = "C18_2"
    Public Shared ReadOnly FeedLibrary_C18_3 As String = "C18_3"
    Public Shared ReadOnly FeedLibrary_OtherLipid As String = "OtherLipids"

    Public Shared ReadOnly FeedLibrary_LipolysisRate As String = "LipolysisRate"
    Public Shared ReadOnly FeedLibrary_AdjFactor As String = "AdjFactor"

    Public Shared ReadOnly FeedLibrary_EE_ID As String = "EE_ID"
    ''' <summary>
    ''' Plain "_ID" lipid columns; the "NL_ID" set below is a second column for each fatty acid, so
    ''' the two sets must stay distinct.
    ''' </summary>
    Public Shared ReadOnly FeedLibrary_C12_0_ID As String = "C12_0_ID"
    Public Shared ReadOnly FeedLibrary_C14_0_ID As String = "C14_0_ID"
    Public Shared ReadOnly FeedLibrary_C16_0_ID As String = "C16_0_ID"
    Public Shared ReadOnly FeedLibrary_C16_1_ID As String = "C16_1_ID"
    Public Shared ReadOnly FeedLibrary_C18_0_ID As String = "C18_0_ID"
    Public Shared ReadOnly FeedLibrary_C18_1_Trans_ID As String = "C18_1_t_ID"
    Public Shared ReadOnly FeedLibrary_C18_1_Cis_ID As String = "C18_1_c_ID"

    Public Shared ReadOnly FeedLibrary_C18_2_ID As String = "C18_2_ID"
    Public Shared ReadOnly FeedLibrary_C18_3_ID As String = "C18_3_ID"
    Public Shared ReadOnly FeedLibrary_Other_Lipids_ID As String = "OtherLipids_ID"

    Public Shared ReadOnly FeedLibrary_C12_0NL_ID As String = "C12_0NL_ID"
    Public Shared ReadOnly FeedLibrary_C14_0NL_ID As String = "C14_0NL_ID"
    Public Shared ReadOnly FeedLibrary_C16_0NL_ID As String = "C16_0NL_ID"
    Public Shared ReadOnly FeedLibrary_C16_1NL_ID As String = "C16_1NL_ID"
    Public Shared ReadOnly FeedLibrary_C18_0NL_ID As String = "C18_0NL_ID"
    Public Shared ReadOnly FeedLibrary_C18_1_TransNL_ID As String = "C18_1_tNL_ID"
    Public Shared ReadOnly FeedLibrary_C18_1_CisNL_ID As String = "C18_1_cNL_ID"

    Public Shared ReadOnly FeedLibrary_C18_2NL_ID As String = "C18_2NL_ID"
    Public Shared ReadOnly FeedLibrary_C18_3NL_ID As String = "C18_3NL_ID"
    Public Shared ReadOnly FeedLibrary_Other_LipidsNL_ID As String = "OtherLipidsNL_ID"

    Public Shared ReadOnly FeedLibrary_Ash As String = "Ash"

    Public Shared ReadOnly FeedLibrary_Ca As String = "Ca"
    Public Shared ReadOnly FeedLibrary_P As String = "P"
    Public Shared ReadOnly FeedLibrary_Mg As String = "Mg"
    Public Shared ReadOnly FeedLibrary_K As String = "K"
    Public Shared ReadOnly FeedLibrary_S As String = "S"
    Public Shared ReadOnly FeedLibrary_Cl As String = "Cl"
    Public Shared ReadOnly FeedLibrary_Na As String = "Na"

    Public Shared ReadOnly FeedLibrary_Fe As String = "Fe"
    Public Shared ReadOnly FeedLibrary_Zn As String = "Zn"
    Public Shared ReadOnly FeedLibrary_Cu As String = "Cu"
    Public Shared ReadOnly FeedLibrary_Mn As String = "Mn"
    Public Shared ReadOnly FeedLibrary_Se As String = "Se"
    Public Shared ReadOnly FeedLibrary_Co As String = "Co"
    Public Shared ReadOnly FeedLibrary_I As String = "I"
    Public Shared ReadOnly FeedLibrary_Cr As String = "Cr"

    Public Shared ReadOnly FeedLibrary_VitA As String = "VitA"
    Public Shared ReadOnly FeedLibrary_VitD As String = "VitD"
    Public Shared ReadOnly FeedLibrary_VitE As String = "VitE"

    Public Shared ReadOnly FeedLibrary_Ash_ID As String = "Ash_ID"
    ''' <summary>
    ''' Each mineral and vitamin above has a matching "_BioAvail" column with the same prefix.
    ''' </summary>
    Public Shared ReadOnly FeedLibrary_Ca_BioAvail As String = "Ca_BioAvail"
    Public Shared ReadOnly FeedLibrary_P_BioAvail As String = "P_BioAvail"
    Public Shared ReadOnly FeedLibrary_Mg_BioAvail As String = "Mg_BioAvail"
    Public Shared ReadOnly FeedLibrary_K_BioAvail As String = "K_BioAvail"
    Public Shared ReadOnly FeedLibrary_S_BioAvail As String = "S_BioAvail"
    Public Shared ReadOnly FeedLibrary_Cl_BioAvail As String = "Cl_BioAvail"
    Public Shared ReadOnly FeedLibrary_Na_BioAvail As String = "Na_BioAvail"

    Public Shared ReadOnly FeedLibrary_Fe_BioAvail As String = "Fe_BioAvail"
    Public Shared ReadOnly FeedLibrary_Zn_BioAvail As String = "Zn_BioAvail"
    Public Shared ReadOnly FeedLibrary_Cu_BioAvail As String = "Cu_BioAvail"
    Public Shared ReadOnly FeedLibrary_Mn_BioAvail As String = "Mn_BioAvail"
    Public Shared ReadOnly FeedLibrary_Se_BioAvail As String = "Se_BioAvail"
    Public Shared ReadOnly FeedLibrary_Co_BioAvail As String = "Co_BioAvail"
    Public Shared ReadOnly FeedLibrary_I_BioAvail As String = "I_BioAvail"
    Public Shared ReadOnly FeedLibrary_Cr_BioAvail As String = "Cr_BioAvail"

    Public Shared ReadOnly FeedLibrary_VitA_BioAvail As String = "VitA_BioAvail"
    Public Shared ReadOnly FeedLibrary_VitD_BioAvail As String = "VitD_BioAvail"
    Public Shared ReadOnly FeedLibrary_VitE_BioAvail As String = "VitE_BioAvail"

    ''' <summary>
    ''' Column names listed under the defensive-compounds group, ending with Rank.
    ''' </summary>
    Public Shared ReadOnly FeedLibrary_TCT As String = "TCT"
    Public Shared ReadOnly FeedLibrary_SCT As String = "SCT"
    Public Shared ReadOnly FeedLibrary_PCT As String = "PCT"
    Public Shared ReadOnly FeedLibrary_FCT As String = "FCT"

    Public Shared ReadOnly FeedLibrary_Alkaloids As String = "Alkaloids"
    Public Shared ReadOnly FeedLibrary_Terpenoids As String = "Terpenoids"
    Public Shared ReadOnly FeedLibrary_ODC As String = "ODC"
    Public Shared ReadOnly FeedLibrary_Rank As String = "Rank"

    'Queries
    Public Shared Query_Select_Feed_Libraries_Contents As String = "SELECT * FROM tblFeedLibrary"
    ''' <summary>
    ''' Ends with a space so a clause can be appended directly: adding "WHERE ID = 5" gives "SELECT
    ''' * FROM tblMap WHERE ID = 5".
    ''' </summary>
    Public Shared Query_Select_Map As String = "SELECT * FROM tblMap "
    ''' <summary>
    ''' Returns one value, the highest ID in tblMap, or NULL when the table is empty.
    ''' </summary>
    Public Shared Query_Select_Get_Max_ID As String = "SELECT MAX(ID) FROM tblMap"
    ''' <summary>
    ''' Ends with "WHERE StageID = " so the caller appends the stage ID, e.g. 7 gives "... WHERE
    ''' StageID = 7". The ID column is written as tblRation.ID AS ID because FeedBank also has an ID
    ''' column. The table names are read from fields declared earlier in this file; a declaration
    ''' moved below this line would still be Nothing here and concatenate as empty text.
    ''' </summary>
    Public Shared Query_Ration_Get_By_ID As String = "SELECT FeedAmt, DMI, FeedID, FeedName, tblRation.ID AS ID, StageID FROM " & TBL_Ration & " INNER JOIN " & TBL_FeedBank & " ON FeedBank.ID = tblRation.FeedID WHERE StageID = "

    ''' <summary>
    ''' Both delete statements end at "ID = ", so the caller must append the row ID; run without it,
    ''' the SQL is incomplete and fails.
    ''' </summary>
    Public Shared Query_Delete_Map As String = "DELETE FROM tblMap WHERE ID = "
    Public Shared Query_Delete_Ration As String = "DELETE FROM tblRation WHERE ID = "
    ' Error Messages
    Public Shared ERROR_Ration_Delete As String = "An error occurred when attempting to delete a ration tied to the node or one of its children.  The node was not deleted."
    ''' <summary>
    ''' Fixed English messages, separate from the language resources.
    ''' </summary>
    Public Shared ERROR_Node_Delete As String = "An error occurred when attempting to delete the node.  The node was not deleted."
    ''' <summary>
    ''' fileLocation is a folder here, not a file. The name comes from the responsible user of a
    ''' newly constructed global object, not from any passed-in farm, then the month, day and year
    ''' as unpadded numbers joined by hyphens. The object is serialized to that new file and the
    ''' full path is returned.
    ''' </summary>
    Public Shared Function SerializeRALRANIXFeedsData(ByRef objRALRANIXFeeds As RALRANIXFeeds, fileLocation As String) As String
        Dim objStreamWriter As StreamWriter = Nothing
        Dim objRALRANIXGlobal As New RALRANIXGlobal
        Try
            ' The first candidate has no copy number; month and day are written without leading
            ' zeros.
            Dim filePath As String = fileLocation & Path.DirectorySeparatorChar & objRALRANIXGlobal.Farm.UserResponsible & "(" & Date.Today.Month & "-" & Date.Today.Day & "-" & Date.Today.Year & ")" & FileExtnFeeds
            Dim copyName As Integer = 1
            ' copyName is incremented before use, so the first clash gives "_2", then "_3", and so
            ' on; "_1" is never produced and no file is overwritten.
            While File.Exists(filePath) = True
                copyName = copyName + 1
                filePath = fileLocation & Path.DirectorySeparatorChar & objRALRANIXGlobal.Farm.UserResponsible & "(" & Date.Today.Month & "-" & Date.Today.Day & "-" & Date.Today.Year & ")" & "_" & copyName & FileExtnFeeds
            End While
            ' Pass the file path and the XmlSerializer object to the method.
            objStreamWriter = New StreamWriter(filePath, False)
            ' Runs after the writer has created the file, so the path exists when its attributes
            ' are reset to Normal.
            File.SetAttributes(filePath, FileAttributes.Normal)

            ' The serializer is built from the runtime type, so an instance of a derived class is
            ' written with its own members.
            Dim x As New XmlSerializer(objRALRANIXFeeds.GetType)
            x.Serialize(objStreamWriter, objRALRANIXFeeds)

            ' The return value is fixed here, but Finally still closes the writer first, so the
            ' XML is flushed before the caller uses the path.
            Return filePath
        Catch ex As Exception
            ' Rethrow
            Throw ex
        Finally
            ' The writer stays Nothing if anything before its creation threw, so the check avoids
            ' a NullReferenceException in Finally.
            If (objStreamWriter IsNot Nothing) Then
                objStreamWriter.Close
            End If
        End Try
    End Function

    ''' <summary>
    ''' Never throws for a missing file, unreadable XML or a wrong root element. Every failure
    ''' returns a new, empty RALRANIXFeeds, so callers cannot tell "no file" from "file with no feeds".
    ''' </summary>
    Public Shared Function DeSerializeRALRANIXFeedsData(filePath As String) As RALRANIXFeeds
        Dim objStreamReader As StreamReader = Nothing
        Dim objRALRANIXFeeds As New RALRANIXFeeds
        Try

            ' The False argument turns off byte-order-mark detection, so the reader uses its
            ' default UTF-8 decoding.
            objStreamReader = New StreamReader(filePath, False)

            Dim x As New XmlSerializer(objRALRANIXFeeds.GetType)
            ' objRALRANIXFeeds is replaced only after Deserialize succeeds; on any exception the
            ' object created above is still what gets returned.
            objRALRANIXFeeds = CType(x.Deserialize(objStreamReader), RALRANIXFeeds)
            Return objRALRANIXFeeds

        Catch ex As Exception
            Return objRALRANIXFeeds
        Finally
            If (objStreamReader IsNot Nothing) Then
                ' Closes the reader on both the success and the failure path, so the file is not
                ' left locked.
                objStreamReader.Close
            End If
        End Try
    End Function

    ''' <summary>
    ''' Writes a newly constructed RALRANIX_DB_Global to the per-user Databases file, replacing its
    ''' contents.
    ''' </summary>
    Public Shared Function SerializeDBdata() As Boolean
        ' Overwrites the per-user database list, whose path is fixed in path_File_DatabaseData,
        ' with the default state of a fresh object. It returns True on success and otherwise
        ' throws, so the result is never False.
        Dim objStreamWriter As StreamWriter = Nothing
        Try
            Dim objRALRANIX_DB_Global As New RALRANIX_DB_Global
            ' The attributes are set before the writer opens the file, so the file must already
            ' exist; File.SetAttributes throws FileNotFoundException for a missing path, and the
            ' writer is never created.
            File.SetAttributes(path_File_DatabaseData, FileAttributes.Normal)
            ' Pass the file path and the XmlSerializer object to the method.
            objStreamWriter = New StreamWriter(path_File_DatabaseData, False)

            ' Whatever the object's constructor fills in is what ends up in the file.
            Dim x As New XmlSerializer(objRALRANIX_DB_Global.GetType)
            x.Serialize(objStreamWriter, objRALRANIX_DB_Global)

            Return True
        Catch ex As Exception
            ' Rethrow
            Throw ex
        Finally
            If (objStreamWriter IsNot Nothing) Then
                ' Closing flushes the buffered XML; until this runs, the file may be incomplete.
                objStreamWriter.Close
            End If
        End Try
    End Function

    ''' <summary>
    ''' Unlike the feeds save function, fileLocation here is the full file path: it is created or
    ''' truncated, never given a new name, and True is returned once the object has been written.
    ''' </summary>
    Public Shared Function SerializeClass(ByRef objRALRANIXGlobal As RALRANIXGlobal, fileLocation As String) As Boolean
        Dim objStreamWriter As StreamWriter = Nothing
        Try
            ' Pass the file path and the XmlSerializer object to the method.
            objStreamWriter = New StreamWriter(fileLocation, False)
            ' The file exists once the writer is open, so resetting its attributes here cannot
            ' fail for a missing path.
            File.SetAttributes(fileLocation, FileAttributes.Normal)

            ' Built from the runtime type of the passed object, as in the other save functions.
            Dim x As New XmlSerializer(objRALRANIXGlobal.GetType)
            x.Serialize(objStreamWriter, objRALRANIXGlobal)

            ' Reached only when serialization finished; every failure leaves through the Catch
            ' block instead of returning False.
            Return True
        Catch ex As Exception
            ' Rethrow
            Throw ex
        Finally
            ' Same guard as the other helpers, written as Not ... Is Nothing; it closes the writer
            ' whether or not serialization succeeded.
            If Not (objStreamWriter Is Nothing) Then
                objStreamWriter.Close
            End If
        End Try
    End Function

End Class
