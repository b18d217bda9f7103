' Stores the options for an R-based model run as a serializable settings object, and supplies
' shared helpers that find R and the RALRANIX scripts on disk and launch a run. The option
' properties are plain pass-throughs to private fields, with defaults set by the constructors. The
' shared helpers read only the file system and environment and share no state with the options.
' runRNSforR drives them: for any argument given as "?", it calls getREngines, getZZXfiles or
' getZZZfiles, splits their ";"-joined result, keeps the last usable path and then starts RScript
' on the caller's Process object.
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports CryptoRegLib
Imports RALRANIX.ClassDefinitions.CommonHelper

''' <summary>
''' Serializable lets runtime formatters copy the private fields, while XmlSerializer works through
''' the public properties marked XmlAttribute, so each setting appears as one attribute and the
''' constructor defaults remain for any attribute the XML lacks.
''' </summary>
<Serializable()>
Public Class RNSforR
#Region " Vars "
    ''' <summary>
    ''' Each field backs the property of the same name with no other logic. The _Option integers
    ''' select a variant by number and the Boolean fields switch a behaviour on or off; nothing in
    ''' this class checks or interprets the numbers.
    ''' </summary>
    Private _CattleKp_Option As Integer
    Private _CattleKp_AdjustforpeNDF As Boolean
    Private _CHOB3kdAdjustment_Option As Integer
    Private _FecalMatter_Option As Integer
    Private _RecycledN_Option As Integer
    Private _RuminalpH_Option As Integer
    Private _BacteriaYg_Option As Integer
    Private _TDNEE_Option As Integer
    Private _TDNEE_AddBacteriaFA As Boolean
    Private _BodyReserves_UseSBWminusGUW As Boolean
    Private _BodyReserves_UseBodyAsh As Boolean
    Private _BodyReserves_Option As Integer
    Private _BodyReserves_UserValue As Single
    Private _Ionophore_Option As Integer
    Private _PeptideKup_Option As Integer
    Private _RuminalNandBCAA_Option As Integer
    ''' <summary>
    ''' The five RuminalNandBCAA Single fields default to 0.6, 0.2, 0.25, 0.05 and 1.0; no range
    ''' check is made, so an assigned or deserialized value outside 0 to 1 is stored as given.
    ''' </summary>
    Private _RuminalNandBCAA_Efficiency As Single
    Private _RuminalNandBCAA_BPP As Single
    Private _RuminalNandBCAA_CWc As Single
    Private _RuminalNandBCAA_NFC As Single
    Private _RuminalNandBCAA_FC As Single
    Private _RuminalNandBCAA_AssumeProtA As Boolean
    Private _GrowthProteinEfficiency_Option As Integer
    Private _GrowthProteinEfficiency_UserAAEfficiency As Boolean
    Private _ForceEmpiricalMPmRequirement As Boolean
    Private _ReplacementHeifer_Option As Integer
    Private _ReplacementHeifer_AdjustFatandProtein As Boolean
    Private _RPT_SummaryOnly As Boolean
    Private _RPT_CreateTOC As Boolean
    ''' <summary>
    ''' DMRType and DMROptimizer are numeric selectors like the _Option fields, defaulting to 0 and
    ''' 1.
    ''' </summary>
    Private _DMRType As Integer
    Private _DMROptimizer As Integer
#End Region
#Region "Properties"
    ''' <summary>
    ''' Every property in this region is a direct get/set of its field with no validation or
    ''' clamping, so any Integer, Boolean or Single is accepted. XmlSerializer names each attribute
    ''' exactly after its property, so renaming a property changes the saved format, and XML written
    ''' under the old name would no longer fill it.
    ''' </summary>
    <XmlAttribute>
    Public Property CattleKp_Option() As Integer
        Get
            Return _CattleKp_Option
        End Get
        Set(ByVal Value As Integer)
            _CattleKp_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property CattleKp_AdjustforpeNDF() As Boolean
        Get
            Return _CattleKp_AdjustforpeNDF
        End Get
        Set(ByVal Value As Boolean)
            _CattleKp_AdjustforpeNDF = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property CHOB3kdAdjustment_Option() As Integer
        Get
            Return _CHOB3kdAdjustment_Option
        End Get
        Set(ByVal Value As Integer)
            _CHOB3kdAdjustment_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property FecalMatter_Option() As Integer
        Get
            Return _FecalMatter_Option
        End Get
        Set(ByVal Value As Integer)
            _FecalMatter_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RecycledN_Option() As Integer
        Get
            Return _RecycledN_Option
        End Get
        Set(ByVal Value As Integer)
            _RecycledN_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RuminalpH_Option() As Integer
        Get
            Return _RuminalpH_Option
        End Get
        Set(ByVal Value As Integer)
            _RuminalpH_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property BacteriaYg_Option() As Integer
        Get
            Return _BacteriaYg_Option
        End Get
        Set(ByVal Value As Integer)
            _BacteriaYg_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property TDNEE_Option() As Integer
        Get
            Return _TDNEE_Option
        End Get
        Set(ByVal Value As Integer)
            _TDNEE_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property TDNEE_AddBacteriaFA() As Boolean
        Get
            Return _TDNEE_AddBacteriaFA
        End Get
        Set(ByVal Value As Boolean)
            _TDNEE_AddBacteriaFA = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property BodyReserves_UseSBWminusGUW() As Boolean
        Get
            Return _BodyReserves_UseSBWminusGUW
        End Get
        Set(ByVal Value As Boolean)
            _BodyReserves_UseSBWminusGUW = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property BodyReserves_UseBodyAsh() As Boolean
        Get
            Return _BodyReserves_UseBodyAsh
        End Get
        Set(ByVal Value As Boolean)
            _BodyReserves_UseBodyAsh = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property BodyReserves_Option() As Integer
        Get
            Return _BodyReserves_Option
        End Get
        Set(ByVal Value As Integer)
            _BodyReserves_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property BodyReserves_UserValue() As Single
        Get
            Return _BodyReserves_UserValue
        End Get
        Set(ByVal Value As Single)
            _BodyReserves_UserValue = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property Ionophore_Option() As Integer
        Get
            Return _Ionophore_Option
        End Get
        Set(ByVal Value As Integer)
            _Ionophore_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property PeptideKup_Option() As Integer
        Get
            Return _PeptideKup_Option
        End Get
        Set(ByVal Value As Integer)
            _PeptideKup_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RuminalNandBCAA_Option() As Integer
        Get
            Return _RuminalNandBCAA_Option
        End Get
        Set(ByVal Value As Integer)
            _RuminalNandBCAA_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RuminalNandBCAA_Efficiency() As Single
        Get
            Return _RuminalNandBCAA_Efficiency
        End Get
        Set(ByVal Value As Single)
            _RuminalNandBCAA_Efficiency = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RuminalNandBCAA_BPP() As Single
        Get
            Return _RuminalNandBCAA_BPP
        End Get
        Set(ByVal Value As Single)
            _RuminalNandBCAA_BPP = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RuminalNandBCAA_CWc() As Single
        Get
            Return _RuminalNandBCAA_CWc
        End Get
        Set(ByVal Value As Single)
            _RuminalNandBCAA_CWc = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RuminalNandBCAA_NFC() As Single
        Get
            Return _RuminalNandBCAA_NFC
        End Get
        Set(ByVal Value As Single)
            _RuminalNandBCAA_NFC = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RuminalNandBCAA_FC() As Single
        Get
            Return _RuminalNandBCAA_FC
        End Get
        Set(ByVal Value As Single)
            _RuminalNandBCAA_FC = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RuminalNandBCAA_AssumeProtA() As Boolean
        Get
            Return _RuminalNandBCAA_AssumeProtA
        End Get
        Set(ByVal Value As Boolean)
            _RuminalNandBCAA_AssumeProtA = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property GrowthProteinEfficiency_Option() As Integer
        Get
            Return _GrowthProteinEfficiency_Option
        End Get
        Set(ByVal Value As Integer)
            _GrowthProteinEfficiency_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property GrowthProteinEfficiency_UserAAEfficiency() As Boolean
        Get
            Return _GrowthProteinEfficiency_UserAAEfficiency
        End Get
        Set(ByVal Value As Boolean)
            _GrowthProteinEfficiency_UserAAEfficiency = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property ForceEmpiricalMPmRequirement() As Boolean
        Get
            Return _ForceEmpiricalMPmRequirement
        End Get
        Set(ByVal Value As Boolean)
            _ForceEmpiricalMPmRequirement = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property ReplacementHeifer_Option() As Integer
        Get
            Return _ReplacementHeifer_Option
        End Get
        Set(ByVal Value As Integer)
            _ReplacementHeifer_Option = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property ReplacementHeifer_AdjustFatandProtein() As Boolean
        Get
            Return _ReplacementHeifer_AdjustFatandProtein
        End Get
        Set(ByVal Value As Boolean)
            _ReplacementHeifer_AdjustFatandProtein = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RPT_SummaryOnly() As Boolean
        Get
            Return _RPT_SummaryOnly
        End Get
        Set(ByVal Value As Boolean)
            _RPT_SummaryOnly = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property RPT_CreateTOC() As Boolean
        Get
            Return _RPT_CreateTOC
        End Get
        Set(ByVal Value As Boolean)
            _RPT_CreateTOC = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property DMRType() As Integer
        Get
            Return _DMRType
        End Get
        Set(ByVal Value As Integer)
            _DMRType = Value
        End Set
    End Property
    <XmlAttribute>
    Public Property DMROptimizer() As Integer
        Get
            Return _DMROptimizer
        End Get
        Set(ByVal Value As Integer)
            _DMROptimizer = Value
        End Set
    End Property
#End Region
#Region " Subs and Functions "
#Region " Private "
#End Region
#Region " Public "
    ''' <summary>
    ''' XmlSerializer calls this parameterless constructor before it applies attributes, so these
    ''' assignments are the defaults for any setting the saved XML omits.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        CattleKp_Option = 0
        CattleKp_AdjustforpeNDF = True
        CHOB3kdAdjustment_Option = 0
        FecalMatter_Option = 1
        RecycledN_Option = 0
        RuminalpH_Option = 1
        BacteriaYg_Option = 1
        TDNEE_Option = 1
        TDNEE_AddBacteriaFA = False
        BodyReserves_UseSBWminusGUW = False
        BodyReserves_UseBodyAsh = False
        BodyReserves_Option = 2
        BodyReserves_UserValue = 7.43
        Ionophore_Option = 0
        PeptideKup_Option = 0
        RuminalNandBCAA_Option = 0
        ' These are Double literals converted to Single on assignment, so each is stored as the
        ' nearest single-precision value.
        RuminalNandBCAA_Efficiency = 0.6
        RuminalNandBCAA_BPP = 0.2
        RuminalNandBCAA_CWc = 0.25
        RuminalNandBCAA_NFC = 0.05
        RuminalNandBCAA_FC = 1.0
        RuminalNandBCAA_AssumeProtA = False
        GrowthProteinEfficiency_Option = 1
        GrowthProteinEfficiency_UserAAEfficiency = False
        ReplacementHeifer_Option = 1
        ReplacementHeifer_AdjustFatandProtein = False
        ' Assigned here but not in New(True); both constructors still end with False, because that
        ' is the field's initial value.
        ForceEmpiricalMPmRequirement = False
        RPT_SummaryOnly = False
        RPT_CreateTOC = True
        DMRType = 0
        DMROptimizer = 1
    End Sub
    ''' <summary>
    ''' With loadDefault True this gives the same settings as New(). With False no assignment runs
    ''' and every setting keeps its type default of 0 or False, which differs from New() in, for
    ''' example, CattleKp_AdjustforpeNDF, FecalMatter_Option, RuminalNandBCAA_FC and RPT_CreateTOC.
    ''' </summary>
    Public Sub New(ByVal loadDefault As Boolean)
        If loadDefault = True Then
            CattleKp_Option = 0
            CattleKp_AdjustforpeNDF = True
            CHOB3kdAdjustment_Option = 0
            FecalMatter_Option = 1
            RecycledN_Option = 0
            RuminalpH_Option = 1
            BacteriaYg_Option = 1
            TDNEE_Option = 1
            TDNEE_AddBacteriaFA = False
            BodyReserves_UseSBWminusGUW = False
            BodyReserves_UseBodyAsh = False
            BodyReserves_Option = 2
            BodyReserves_UserValue = 7.43
            Ionophore_Option = 0
            PeptideKup_Option = 0
            RuminalNandBCAA_Option = 0
            RuminalNandBCAA_Efficiency = 0.6
            RuminalNandBCAA_BPP = 0.2
            RuminalNandBCAA_CWc = 0.25
            RuminalNandBCAA_NFC = 0.05
            RuminalNandBCAA_FC = 1.0
            RuminalNandBCAA_AssumeProtA = False
            GrowthProteinEfficiency_Option = 1
            GrowthProteinEfficiency_UserAAEfficiency = False
            ReplacementHeifer_Option = 1
            ReplacementHeifer_AdjustFatandProtein = False
            RPT_SummaryOnly = False
            RPT_CreateTOC = True
            DMRType = 0
            DMROptimizer = 1
        End If
    End Sub

    ''' <summary>
    ''' Returns the folder that holds 32-bit programs. A 64-bit process, or a 32-bit process under
    ''' WOW64 (where Windows sets PROCESSOR_ARCHITEW6432), runs on a 64-bit system and gets
    ''' ProgramFilesX86. Otherwise the system is 32-bit, and plain ProgramFiles is already that
    ''' folder.
    ''' </summary>
    Public Shared Function GetProgramFilesX86Directory() As String
        If IntPtr.Size = 8 OrElse (Not String.IsNullOrEmpty(Environment.GetEnvironmentVariable("PROCESSOR_ARCHITEW6432"))) Then

            Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
        Else

            Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        End If
    End Function

    ''' <summary>
    ''' Returns the folder for 64-bit programs, or an empty string when none is found. A 64-bit
    ''' process sees it directly as ProgramFiles, while a 32-bit process is redirected to the x86
    ''' folder, so the path is derived from that instead.
    ''' </summary>
    Public Shared Function GetProgramFilesX64Directory() As String
        If IntPtr.Size = 8 Then
            Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        ElseIf IntPtr.Size = 4 And String.IsNullOrEmpty(Environment.GetEnvironmentVariable("PROCESSOR_ARCHITEW6432")) = Nothing Then
            Dim temp As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            ' Under WOW64, ProgramFiles reports the x86 folder; cutting at "(x86)" and trimming
            ' the trailing space turns C:\Program Files (x86) into C:\Program Files.
            If temp.ToLower.Contains("x86") = True Then
                Return temp.Substring(0, temp.ToLower.IndexOf("(x86)")).Trim
            Else
                Return String.Empty
            End If
        Else
            ' A 32-bit process without WOW64 runs on a 32-bit system, which has no 64-bit program
            ' folder.
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Returns all RALRANIX*.ZZZ paths joined by ";". Matches under dir come first (searched only if dir
    ''' exists), followed by matches under the application's Scripts folder, both searched
    ''' recursively. runRNSforR takes the last entry, so a Scripts match wins over one from dir. The
    ''' result is an empty string when nothing matches and an error message if anything throws.
    ''' </summary>
    Public Shared Function getZZZfiles(ByVal dir As String) As String
        ' Matches are gathered into one ";"-separated string; the first path is assigned without a
        ' separator, so the result never starts with ";".
        Dim strFiles As String = String.Empty
        Dim localFiles As Collections.ObjectModel.ReadOnlyCollection(Of String)

        'directory where files may have been loaded
        Try
            ' DirectoryExists returns False for an empty or nonexistent dir, so that case adds
            ' nothing rather than throwing, and only the Scripts folder is then searched.
            If My.Computer.FileSystem.DirectoryExists(dir) Then
                ' The wildcard covers every subfolder, so files nested at any depth are included,
                ' in the order GetFiles returns them.
                localFiles = My.Computer.FileSystem.GetFiles(dir, FileIO.SearchOption.SearchAllSubDirectories, "RALRANIX*.ZZZ")

                For x = 0 To localFiles.Count - 1
                    If strFiles <> String.Empty Then
                        strFiles &= ";" + localFiles(x)
                    Else
                        strFiles = localFiles(x)
                    End If
                Next
            End If

            ' This folder is not checked for existence first. If the application has no Scripts
            ' folder, GetFiles throws, and the catch replaces everything gathered so far,
            ' including dir's matches, with the error text.
            localFiles = My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar & "Scripts" & System.IO.Path.DirectorySeparatorChar,
                                                                          FileIO.SearchOption.SearchAllSubDirectories, "RALRANIX*.ZZZ")

            For x = 0 To localFiles.Count - 1
                If strFiles <> String.Empty Then
                    strFiles &= ";" + localFiles(x)
                Else
                    strFiles = localFiles(x)
                End If
            Next

            ' An empty result means nothing matched in either place; splitting it on ";" gives a
            ' single empty entry.
            getZZZfiles = strFiles
        Catch ex As Exception
            ' runRNSforR cannot tell this text from a path list, but File.Exists fails on it, so
            ' it is treated as no script found.
            getZZZfiles = "The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Works like getZZZfiles but for RALRANIX*.ZZX, with the same search order and error behaviour.
    ''' </summary>
    Public Shared Function getZZXfiles(ByVal dir As String) As String
        Dim strFiles As String = String.Empty
        Dim localFiles As Collections.ObjectModel.ReadOnlyCollection(Of String)

        'directory where files may have been loaded
        Try
            If My.Computer.FileSystem.DirectoryExists(dir) Then
                localFiles = My.Computer.FileSystem.GetFiles(dir, FileIO.SearchOption.SearchAllSubDirectories, "RALRANIX*.ZZX")

                For x = 0 To localFiles.Count - 1
                    If strFiles <> String.Empty Then
                        strFiles &= ";" + localFiles(x)
                    Else
                        strFiles = localFiles(x)
                    End If
                Next
            End If

            ' Same Scripts-folder lookup as getZZZfiles with only the extension changed; a change
            ' to the folder layout has to be made in both functions.
            localFiles = My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar & "Scripts" & System.IO.Path.DirectorySeparatorChar,
                                                                        FileIO.SearchOption.SearchAllSubDirectories, "RALRANIX*.ZZX")

            For x = 0 To localFiles.Count - 1
                If strFiles <> String.Empty Then
                    strFiles &= ";" + localFiles(x)
                Else
                    strFiles = localFiles(x)
                End If
            Next

            getZZXfiles = strFiles

        Catch ex As Exception
            ' runRNSforR calls this before getZZZfiles, so an error here just leads it on to the
            ' ZZZ search.
            getZZXfiles = "The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Lists every RScript.exe found under three roots, joined by ";": the R folder under the
    ''' 32-bit program folder, then under the 64-bit program folder, then
    ''' LocalApplicationData\Programs\R. In each root, every version subfolder is checked for
    ''' bin\i386 and then bin\x64, and for bin itself only when neither exists. runRNSforR takes the
    ''' last entry, so it favours later roots, and the x64 copy where a version has both.
    ''' </summary>
    Public Shared Function getREngines() As String
        Dim strProgramFilesx86 As String = GetProgramFilesX86Directory()
        Dim strProgramFilesx64 As String = GetProgramFilesX64Directory()
        Dim strLocalAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

        Dim localFiles As Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim localSubDirectories As Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim strAppPath_32 As String = String.Empty
        Dim strAppPath_64 As String = String.Empty
        Dim stAppPath_bin As String = String.Empty
        Dim strFiles As String = String.Empty

        Try
            ' A missing root adds nothing. The three blocks that follow are identical apart from
            ' their root.
            If Directory.Exists(strProgramFilesx86 & "\R\") Then
                localSubDirectories = My.Computer.FileSystem.GetDirectories(strProgramFilesx86 & "\R\")
                For i = 0 To localSubDirectories.Count - 1
                    ' Example: for a version folder C:\Program Files\R\V holding both
                    ' bin\i386\RScript.exe and bin\x64\RScript.exe, the i386 path is added first
                    ' and the x64 path after it, so x64 ends up later in the list.
                    strAppPath_32 = localSubDirectories(i) & "\bin\i386\"
                    If Directory.Exists(strAppPath_32) Then
                        ' SearchTopLevelOnly with the exact name RScript.exe yields at most one
                        ' file per folder.
                        localFiles = My.Computer.FileSystem.GetFiles(strAppPath_32, FileIO.SearchOption.SearchTopLevelOnly, "RScript.exe")
                        For j = 0 To localFiles.Count - 1
                            If strFiles <> String.Empty Then
                                strFiles &= ";" + localFiles(j)
                            Else
                                strFiles = localFiles(j)
                            End If
                        Next
                    End If

                    strAppPath_64 = localSubDirectories(i) & "\bin\x64\"
                    If Directory.Exists(strAppPath_64) Then
                        localFiles = My.Computer.FileSystem.GetFiles(strAppPath_64, FileIO.SearchOption.SearchTopLevelOnly, "RScript.exe")
                        For j = 0 To localFiles.Count - 1
                            If strFiles <> String.Empty Then
                                strFiles &= ";" + localFiles(j)
                            Else
                                strFiles = localFiles(j)
                            End If
                        Next
                    End If

                    ' This fallback runs only when neither architecture folder exists, so a
                    ' version that has them is never listed a second time through bin.
                    If Not Directory.Exists(strAppPath_32) And Not Directory.Exists(strAppPath_64) Then
                        stAppPath_bin = localSubDirectories(i) & "\bin\"
                        If Directory.Exists(stAppPath_bin) Then
                            localFiles = My.Computer.FileSystem.GetFiles(stAppPath_bin, FileIO.SearchOption.SearchTopLevelOnly, "RScript.exe")
                            For j = 0 To localFiles.Count - 1
                                If strFiles <> String.Empty Then
                                    strFiles &= ";" + localFiles(j)
                                Else
                                    strFiles = localFiles(j)
                                End If
                            Next
                        End If
                    End If
                Next
            End If

            ' Same per-version scan over the 64-bit program folder; its matches follow those of
            ' the 32-bit folder.
            If Directory.Exists(strProgramFilesx64 & "\R\") Then
                localSubDirectories = My.Computer.FileSystem.GetDirectories(strProgramFilesx64 & "\R\")
                For i = 0 To localSubDirectories.Count - 1
                    strAppPath_32 = localSubDirectories(i) & "\bin\i386\"
                    If Directory.Exists(strAppPath_32) Then
                        localFiles = My.Computer.FileSystem.GetFiles(strAppPath_32, FileIO.SearchOption.SearchTopLevelOnly, "RScript.exe")
                        For j = 0 To localFiles.Count - 1
                            If strFiles <> String.Empty Then
                                strFiles &= ";" + localFiles(j)
                            Else
                                strFiles = localFiles(j)
                            End If
                        Next
                    End If

                    strAppPath_64 = localSubDirectories(i) & "\bin\x64\"
                    If Directory.Exists(strAppPath_64) Then
                        localFiles = My.Computer.FileSystem.GetFiles(strAppPath_64, FileIO.SearchOption.SearchTopLevelOnly, "RScript.exe")
                        For j = 0 To localFiles.Count - 1
                            If strFiles <> String.Empty Then
                                strFiles &= ";" + localFiles(j)
                            Else
                                strFiles = localFiles(j)
                            End If
                        Next
                    End If

                    If Not Directory.Exists(strAppPath_32) And Not Directory.Exists(strAppPath_64) Then
                        stAppPath_bin = localSubDirectories(i) & "\bin\"
                        If Directory.Exists(stAppPath_bin) Then
                            localFiles = My.Computer.FileSystem.GetFiles(stAppPath_bin, FileIO.SearchOption.SearchTopLevelOnly, "RScript.exe")
                            For j = 0 To localFiles.Count - 1
                                If strFiles <> String.Empty Then
                                    strFiles &= ";" + localFiles(j)
                                Else
                                    strFiles = localFiles(j)
                                End If
                            Next
                        End If
                    End If
                Next
            End If


            ' Same scan again under LocalApplicationData\Programs\R. Matches here come last, so
            ' runRNSforR picks one of these when it selects automatically.
            If Directory.Exists(strLocalAppData & "\Programs\R\") Then
                localSubDirectories = My.Computer.FileSystem.GetDirectories(strLocalAppData & "\Programs\R\")
                For i = 0 To localSubDirectories.Count - 1
                    strAppPath_32 = localSubDirectories(i) & "\bin\i386\"
                    If Directory.Exists(strAppPath_32) Then
                        localFiles = My.Computer.FileSystem.GetFiles(strAppPath_32, FileIO.SearchOption.SearchTopLevelOnly, "RScript.exe")
                        For j = 0 To localFiles.Count - 1
                            If strFiles <> String.Empty Then
                                strFiles &= ";" + localFiles(j)
                            Else
                                strFiles = localFiles(j)
                            End If
                        Next
                    End If

                    strAppPath_64 = localSubDirectories(i) & "\bin\x64\"
                    If Directory.Exists(strAppPath_64) Then
                        localFiles = My.Computer.FileSystem.GetFiles(strAppPath_64, FileIO.SearchOption.SearchTopLevelOnly, "RScript.exe")
                        For j = 0 To localFiles.Count - 1
                            If strFiles <> String.Empty Then
                                strFiles &= ";" + localFiles(j)
                            Else
                                strFiles = localFiles(j)
                            End If
                        Next
                    End If

                    If Not Directory.Exists(strAppPath_32) And Not Directory.Exists(strAppPath_64) Then
                        stAppPath_bin = localSubDirectories(i) & "\bin\"
                        If Directory.Exists(stAppPath_bin) Then
                            localFiles = My.Computer.FileSystem.GetFiles(stAppPath_bin, FileIO.SearchOption.SearchTopLevelOnly, "RScript.exe")
                            For j = 0 To localFiles.Count - 1
                                If strFiles <> String.Empty Then
                                    strFiles &= ";" + localFiles(j)
                                Else
                                    strFiles = localFiles(j)
                                End If
                            Next
                        End If
                    End If

                Next
            End If

            ' Empty when no RScript.exe was found anywhere; runRNSforR reports that as no engine
            ' found.
            getREngines = strFiles
        Catch ex As Exception
            ' Any exception, such as an unreadable folder, discards the paths gathered so far.
            ' runRNSforR's split then leaves this text as a path that does not exist, and it
            ' reports no engine found.
            getREngines = "The following Error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Checks that an R engine and an RALRANIX script can be found before a run. Passing "?" as
    ''' RScriptPath or ZZZXFileName asks for automatic selection, and any other value must be an
    ''' existing file. Every failure path and any exception give False.
    ''' Then R is started on objProcess, in the simulation's folder, as RScript "script"
    ''' "simulation" "result" /level followed by strSolutionLevel and strArguments, and True is
    ''' returned with msg naming the result: the simulation's name with .TXT, which the script writes.
    ''' </summary>
    Public Shared Function runRNSforR(ByVal strSimulationFileName As String, ByVal RScriptPath As String, ByVal ZZZXFileName As String, ByVal strSolutionLevel As String, ByRef msg As String, ByVal strArguments As String, ByVal objProcess As Process) As Boolean
        Dim crypto As New clsCrypto()
        Dim strResultFileName As String
        Dim d As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        Try

            ' Automatic engine choice uses the last entry of getREngines' list, which by that
            ' function's search order comes from the final root that holds R.
            If RScriptPath = "?" Then
                Dim strRScriptPath As String = String.Empty
                Dim strRScriptPaths() As String
                strRScriptPath = getREngines()
                If strRScriptPath <> String.Empty Then
                    strRScriptPaths = strRScriptPath.Split(";")
                    ' For a single entry the first and last elements are the same, so both
                    ' branches take the last element.
                    If strRScriptPaths.Count > 1 Then
                        RScriptPath = strRScriptPaths(strRScriptPaths.Count - 1) 'Get the last one if more than 1 r engine
                    Else
                        RScriptPath = strRScriptPaths(0)
                    End If

                    ' Checked again because the list may hold an error message rather than a path,
                    ' or the file may have gone since the scan.
                    If Not File.Exists(RScriptPath) Then
                        msg = "Cannot find an R engine"
                        runRNSforR = False
                        Exit Function
                    End If
                Else
                    msg = "Cannot find an R engine"
                    runRNSforR = False
                    Exit Function
                End If
            ElseIf Not File.Exists(RScriptPath) Then
                msg = "Please select an R engine"
                runRNSforR = False
                Exit Function
            End If

            ' Automatic script choice prefers a RALRANIX*.ZZX file and falls back to RALRANIX*.ZZZ
            ' only when no existing ZZX file is found. ZZZXFileName stays "?" until a file is
            ' accepted, and that is what the later checks test.
            If ZZZXFileName = "?" Then
                Dim strZZZXs As String = String.Empty
                Dim strZZZX_Files() As String

                strZZZXs = RNSforR.getZZXfiles(path_Dir_RNSforRScripts)
                ' Split never returns an empty array, so index 0 is always valid here; for an
                ' empty result it is an empty string, which File.Exists rejects.
                strZZZX_Files = strZZZXs.Split(";")
                ' Example: with two matches where the last has been deleted, the first test fails
                ' and the first entry is tried instead; entries in between are never considered.
                If strZZZX_Files.Count > 1 And File.Exists(strZZZX_Files(strZZZX_Files.Count - 1)) Then
                    ZZZXFileName = strZZZX_Files(strZZZX_Files.Count - 1)
                ElseIf File.Exists(strZZZX_Files(0)) Then
                    ZZZXFileName = strZZZX_Files(0)
                End If

                If ZZZXFileName = "?" Then
                    strZZZXs = RNSforR.getZZZfiles(path_Dir_RNSforRScripts)
                    strZZZX_Files = strZZZXs.Split(";")
                    If strZZZX_Files.Count > 1 And File.Exists(strZZZX_Files(strZZZX_Files.Count - 1)) Then
                        ZZZXFileName = strZZZX_Files(strZZZX_Files.Count - 1)
                    ElseIf File.Exists(strZZZX_Files(0)) Then
                        ZZZXFileName = strZZZX_Files(0)
                    End If
                End If

                If ZZZXFileName = "?" Then
                    msg = "Cannot find an RALRANIX for R script"
                    runRNSforR = False
                    Exit Function
                End If
            ElseIf Not File.Exists(ZZZXFileName) Then
                msg = "Please select an ZZZ/ZZX RALRANIX for R script"
                runRNSforR = False
                Exit Function
            End If

            ' The result file sits next to the simulation with its extension replaced, so
            ' C:\Sims\herd.xml gives C:\Sims\herd.TXT. This path is only passed to R; nothing here
            ' creates or removes it.
            strResultFileName = Path.Combine(Path.GetDirectoryName(strSimulationFileName), Path.GetFileNameWithoutExtension(strSimulationFileName) & ".TXT")

            With objProcess.StartInfo
                .FileName = RScriptPath
                ' Each path is wrapped in double quotes (Chr(34)), so a path with spaces stays a
                ' single argument. "/level" and strSolutionLevel are joined with no space, so
                ' level 2 becomes /level2, and strArguments is appended with no separator, so it
                ' needs its own leading space.
                .Arguments = Chr(34) & ZZZXFileName & Chr(34) & " " & Chr(34) & strSimulationFileName & Chr(34) & " " & _
                             Chr(34) & strResultFileName & Chr(34) & " /level" & strSolutionLevel & strArguments
                ' Running in the simulation's folder makes relative paths used by the script
                ' resolve beside the simulation. A bare file name gives an empty directory here,
                ' which leaves the process in the caller's current directory.
                .WorkingDirectory = Path.GetDirectoryName(strSimulationFileName)
                ' With UseShellExecute False, RScript.exe is started directly as an executable,
                ' which lets a caller redirect its output through the same StartInfo.
                .UseShellExecute = False
            End With
            ' Start returns once R has launched and this function does not wait. The caller owns
            ' objProcess and has to wait for it to exit before reading the result file.
            objProcess.Start()
            msg = strResultFileName
            runRNSforR = True

        Catch ex As Exception
            ' Failures from Start, such as a file that is not a runnable program, and a null
            ' objProcess end here and return False with this message.
            msg = "The following Error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message
            runRNSforR = False
        End Try
    End Function
#End Region
#End Region
End Class
