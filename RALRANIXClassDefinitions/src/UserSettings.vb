' Holds the per-user preferences of the application (language, positions and sizes of six forms,
' toolbar, autosave, recent files and similar options) in a shape XmlSerializer can write and read
' back. The parameterless constructor fills defaults and is the one the serializer uses, after
' which stored values overwrite them through the public properties; the Boolean constructor fills
' the same defaults only when asked. The pass code is kept encrypted in the public field
' _passCode, which is what gets serialized, while the PassCode property encrypts on set and
' decrypts on get. The adapter address and the decimal precision live in Shared fields, so every
' instance reads and writes the same two values.
Imports System.Management
Imports System.Xml.Serialization
Imports Microsoft.Win32
Imports CryptoRegLib

''' <summary>
''' XmlSerializer writes each public read/write property and public field as an element named after
''' it, so renaming a property changes the element name and values saved under the old name are no
''' longer read back.
''' </summary>
<Serializable()>
Public Class UserSettings

    ''' <summary>
    ''' Shared, so there is one value per process: each constructor call that loads defaults
    ''' reassigns it, and creating a second UserSettings replaces the value the first one reports.
    ''' </summary>
    Private Shared _macAddess As String
    ''' <summary>
    ''' Shared like the address, defaulting to 2; a value set through any instance is seen by all.
    ''' </summary>
    Private Shared _decPrecision As Integer
    ''' <summary>
    ''' Public so XmlSerializer stores it as the element _passCode; it holds the text as returned by
    ''' StringEncrypt in the PassCode setter.
    ''' </summary>
    Public _passCode As String

    ''' <summary>
    ''' Holds one of the CommonHelper language constants, English by default.
    ''' </summary>
    Private _Language As String
    ''' <summary>
    ''' Four values (Height, Width, Top, Left) for each of six forms; both default-loading
    ''' constructors set all 24 to 0.
    ''' </summary>
    Private _FormFarm_Height As Integer
    Private _FormFarm_Width As Integer
    Private _FormFarm_Top As Integer
    Private _FormFarm_Left As Integer
    Private _FormMdi_Height As Integer
    Private _FormMdi_Width As Integer
    Private _FormMdi_Top As Integer
    Private _FormMdi_Left As Integer
    Private _FormFeeds_Height As Integer
    Private _FormFeeds_Width As Integer
    Private _FormFeeds_Top As Integer
    Private _FormFeeds_Left As Integer
    Private _FormRation_Height As Integer
    Private _FormRation_Width As Integer
    Private _FormRation_Top As Integer
    Private _FormRation_Left As Integer
    Private _FormMap_Height As Integer
    Private _FormMap_Width As Integer
    Private _FormMap_Top As Integer
    Private _FormMap_Left As Integer
    Private _FormReports_Height As Integer
    Private _FormReports_Width As Integer
    Private _FormReports_Top As Integer
    Private _FormReports_Left As Integer

    Private _ShowMixIngredients As Boolean

    Private _showToolbar As Boolean
    ''' <summary>
    ''' Is Nothing after New(False), because only the default-loading paths create it.
    ''' </summary>
    Private _AutoSave As AutoSave
    Private _AutoSelect As Boolean
    Private _OpenLastFile As Boolean
    Private _LastFileName As String
    ''' <summary>
    ''' The initializer runs before either constructor body, so the list exists even after
    ''' New(False).
    ''' </summary>
    Private _RecentFilesList As New List(Of RecentFiles)
    ''' <summary>
    ''' Defaults to 100 in both default-loading paths.
    ''' </summary>
    Private _AdjFactorTDN As Integer
    ''' <summary>
    ''' Defaults to the manual-adjust constant from CommonHelper.
    ''' </summary>
    Private _RationPercentageAdjustOption As String

    ''' <summary>
    ''' XmlSerializer calls this constructor before applying stored values, so the address lookup
    ''' runs on every load. A MacAddress present in the file then replaces the address just found.
    ''' </summary>
    Public Sub New()
        ' Enumerates every network adapter on each construction; being Shared, the result is
        ' visible to existing instances too, until deserialization assigns the stored MacAddress.
        _macAddess = FindMACAddress()
        _decPrecision = 2
        _passCode = ""
        _AutoSave = New AutoSave
        _Language = CommonHelper.Language_English
        _AdjFactorTDN = 100
        _ShowMixIngredients = False
        _RationPercentageAdjustOption = CommonHelper.RationPercentage_ManualAdjust

        ' Acts on the list the field initializer has just created, so it is already empty here.
        _RecentFilesList.Clear()
        _showToolbar = True
        _FormMdi_Height = 0
        _FormMdi_Width = 0
        _FormMdi_Top = 0
        _FormMdi_Left = 0
        _FormFarm_Height = 0
        _FormFarm_Width = 0
        _FormFarm_Top = 0
        _FormFarm_Left = 0
        _FormFeeds_Height = 0
        _FormFeeds_Width = 0
        _FormFeeds_Top = 0
        _FormFeeds_Left = 0
        _FormMap_Height = 0
        _FormMap_Width = 0
        _FormMap_Top = 0
        _FormMap_Left = 0
        _FormRation_Height = 0
        _FormRation_Width = 0
        _FormRation_Top = 0
        _FormRation_Left = 0
        _FormReports_Height = 0
        _FormReports_Width = 0
        _FormReports_Top = 0
        _FormReports_Left = 0
        _AutoSelect = True
        _OpenLastFile = False
        _LastFileName = ""
    End Sub

    ''' <summary>
    ''' With True this sets the same defaults as New(). With False the fields keep their type
    ''' defaults: strings Nothing, numbers 0, Booleans False, _AutoSave Nothing, the recent-files
    ''' list empty, and the Shared address and precision unchanged. PassCode then returns "" because
    ''' _passCode is Nothing.
    ''' </summary>
    Public Sub New(LoadDefault As Boolean)
        If LoadDefault Then
            _macAddess = FindMACAddress()
            _decPrecision = 2
            _passCode = ""
            _AutoSave = New AutoSave
            _Language = CommonHelper.Language_English
            _AdjFactorTDN = 100
            _ShowMixIngredients = False
            _RationPercentageAdjustOption = CommonHelper.RationPercentage_ManualAdjust

            _RecentFilesList.Clear()
            _showToolbar = True
            _FormMdi_Height = 0
            _FormMdi_Width = 0
            _FormMdi_Top = 0
            _FormMdi_Left = 0
            _FormFarm_Height = 0
            _FormFarm_Width = 0
            _FormFarm_Top = 0
            _FormFarm_Left = 0
            _FormFeeds_Height = 0
            _FormFeeds_Width = 0
            _FormFeeds_Top = 0
            _FormFeeds_Left = 0
            _FormMap_Height = 0
            _FormMap_Width = 0
            _FormMap_Top = 0
            _FormMap_Left = 0
            _FormRation_Height = 0
            _FormRation_Width = 0
            _FormRation_Top = 0
            _FormRation_Left = 0
            _FormReports_Height = 0
            _FormReports_Width = 0
            _FormReports_Top = 0
            _FormReports_Left = 0
            _AutoSelect = True
            _OpenLastFile = False
            _LastFileName = ""
        End If
    End Sub

    ''' <summary>
    ''' XmlIgnore keeps the plain text out of the file, which stores _passCode instead. Each read
    ''' builds a new clsCrypto and decrypts again with CommonHelper.EncryptionKey, so a stored value
    ''' can only be read back with the key it was encrypted under; a Nothing field returns ""
    ''' without decrypting.
    ''' </summary>
    <XmlIgnore()> Public Property PassCode() As String
        Get
            If _passCode Is Nothing Then
                Return ""
            Else
                Dim Crypto As New clsCrypto()
                Return Crypto.StringDecrypt(_passCode, CommonHelper.EncryptionKey)
            End If
        End Get
        Set(value As String)
            Dim Crypto As New clsCrypto()
            _passCode = Crypto.StringEncrypt(value, CommonHelper.EncryptionKey)
        End Set
    End Property

    ''' <summary>
    ''' Serialized, so on load this setter writes the Shared field and the stored address replaces
    ''' the one the constructor looked up.
    ''' </summary>
    Public Property MacAddress() As String
        Get
            Return _macAddess
        End Get
        Set(value As String)
            _macAddess = value
        End Set
    End Property

    Public Property Language() As String
        Get
            Return _Language
        End Get
        Set(value As String)
            _Language = value
        End Set
    End Property

    ''' <summary>
    ''' Window geometry of the farm form; the other five forms follow the same pattern of four plain
    ''' Integer properties.
    ''' </summary>
    Public Property FormFarm_Height As Integer
        Get
            Return _FormFarm_Height
        End Get
        Set(value As Integer)
            _FormFarm_Height = value
        End Set
    End Property

    Public Property FormFarm_Width As Integer
        Get
            Return _FormFarm_Width
        End Get
        Set(value As Integer)
            _FormFarm_Width = value
        End Set
    End Property

    Public Property FormFarm_Top As Integer
        Get
            Return _FormFarm_Top
        End Get
        Set(value As Integer)
            _FormFarm_Top = value
        End Set
    End Property

    Public Property FormFarm_Left As Integer
        Get
            Return _FormFarm_Left
        End Get
        Set(value As Integer)
            _FormFarm_Left = value
        End Set
    End Property

    Public Property FormMdi_Height As Integer
        Get
            Return _FormMdi_Height
        End Get
        Set(value As Integer)
            _FormMdi_Height = value
        End Set
    End Property

    Public Property FormMdi_Width As Integer
        Get
            Return _FormMdi_Width
        End Get
        Set(value As Integer)
            _FormMdi_Width = value
        End Set
    End Property

    Public Property FormMdi_Top As Integer
        Get
            Return _FormMdi_Top
        End Get
        Set(value As Integer)
            _FormMdi_Top = value
        End Set
    End Property

    Public Property FormMdi_Left As Integer
        Get
            Return _FormMdi_Left
        End Get
        Set(value As Integer)
            _FormMdi_Left = value
        End Set
    End Property

    Public Property FormFeeds_Height As Integer
        Get
            Return _FormFeeds_Height
        End Get
        Set(value As Integer)
            _FormFeeds_Height = value
        End Set
    End Property

    Public Property FormFeeds_Width As Integer
        Get
            Return _FormFeeds_Width
        End Get
        Set(value As Integer)
            _FormFeeds_Width = value
        End Set
    End Property

    Public Property FormFeeds_Top As Integer
        Get
            Return _FormFeeds_Top
        End Get
        Set(value As Integer)
            _FormFeeds_Top = value
        End Set
    End Property

    Public Property FormFeeds_Left As Integer
        Get
            Return _FormFeeds_Left
        End Get
        Set(value As Integer)
            _FormFeeds_Left = value
        End Set
    End Property

    Public Property FormRation_Height As Integer
        Get
            Return _FormRation_Height
        End Get
        Set(value As Integer)
            _FormRation_Height = value
        End Set
    End Property

    Public Property FormRation_Width As Integer
        Get
            Return _FormRation_Width
        End Get
        Set(value As Integer)
            _FormRation_Width = value
        End Set
    End Property

    Public Property FormRation_Top As Integer
        Get
            Return _FormRation_Top
        End Get
        Set(value As Integer)
            _FormRation_Top = value
        End Set
    End Property

    Public Property FormRation_Left As Integer
        Get
            Return _FormRation_Left
        End Get
        Set(value As Integer)
            _FormRation_Left = value
        End Set
    End Property

    Public Property FormMap_Height As Integer
        Get
            Return _FormMap_Height
        End Get
        Set(value As Integer)
            _FormMap_Height = value
        End Set
    End Property

    Public Property FormMap_Width As Integer
        Get
            Return _FormMap_Width
        End Get
        Set(value As Integer)
            _FormMap_Width = value
        End Set
    End Property

    Public Property FormMap_Top As Integer
        Get
            Return _FormMap_Top
        End Get
        Set(value As Integer)
            _FormMap_Top = value
        End Set
    End Property

    Public Property FormMap_Left As Integer
        Get
            Return _FormMap_Left
        End Get
        Set(value As Integer)
            _FormMap_Left = value
        End Set
    End Property

    Public Property FormReports_Height As Integer
        Get
            Return _FormReports_Height
        End Get
        Set(value As Integer)
            _FormReports_Height = value
        End Set
    End Property

    Public Property FormReports_Width As Integer
        Get
            Return _FormReports_Width
        End Get
        Set(value As Integer)
            _FormReports_Width = value
        End Set
    End Property

    Public Property FormReports_Top As Integer
        Get
            Return _FormReports_Top
        End Get
        Set(value As Integer)
            _FormReports_Top = value
        End Set
    End Property

    Public Property FormReports_Left As Integer
        Get
            Return _FormReports_Left
        End Get
        Set(value As Integer)
            _FormReports_Left = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the Shared field, so setting it on one instance changes it for every
    ''' instance.
    ''' </summary>
    Public Property DecimalPrecision As Integer
        Get
            Return _decPrecision
        End Get
        Set(value As Integer)
            _decPrecision = value
        End Set
    End Property

    Public Property ShowMixIngredients() As Boolean
        Get
            Return _ShowMixIngredients
        End Get
        Set(value As Boolean)
            _ShowMixIngredients = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to True in both default-loading paths.
    ''' </summary>
    Public Property showToolbar As Boolean
        Get
            Return _showToolbar
        End Get
        Set(value As Boolean)
            _showToolbar = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the AutoSave object itself, not a copy, so changes made through the returned object
    ''' alter these settings.
    ''' </summary>
    Public Property AutoSave() As AutoSave
        Get
            Return _AutoSave
        End Get
        Set(value As AutoSave)
            _AutoSave = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to True; OpenLastFile below defaults to False.
    ''' </summary>
    Public Property AutoSelect() As Boolean
        Get
            Return _AutoSelect
        End Get
        Set(value As Boolean)
            _AutoSelect = value
        End Set
    End Property

    Public Property OpenLastFile() As Boolean
        Get
            Return _OpenLastFile
        End Get
        Set(value As Boolean)
            _OpenLastFile = value
        End Set
    End Property

    ''' <summary>
    ''' Empty string after the default-loading constructors, Nothing after New(False).
    ''' </summary>
    Public Property LastFileName() As String
        Get
            Return _LastFileName
        End Get
        Set(value As String)
            _LastFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a RecentFiles element holding one File element per RecentFiles entry.
    ''' </summary>
    <XmlArray("RecentFiles")>
    <XmlArrayItem("File", GetType(RecentFiles))>
    Public Property RecentFilesList() As List(Of RecentFiles)
        Get
            Return _RecentFilesList
        End Get
        Set(value As List(Of RecentFiles))
            _RecentFilesList = value
        End Set
    End Property

    Public Property AdjFactorTDN As Integer
        Get
            Return _AdjFactorTDN
        End Get
        Set(value As Integer)
            _AdjFactorTDN = value
        End Set
    End Property

    Public Property RationPercentageAdjustOption As String
        Get
            Return _RationPercentageAdjustOption
        End Get
        Set(value As String)
            _RationPercentageAdjustOption = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the address of the first IPv4 adapter that has one, in the system's order, or an
    ''' empty string when none has. The address is written without separators, e.g. "001A2B3C4D5E".
    ''' </summary>
    Public Function FindMACAddress() As String
        Dim MacAddress As String = String.Empty
        For Each nic As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            ' Once an address is found, later adapters are ignored. The loopback adapter has an
            ' empty address, so the search goes on past it.
            If MacAddress = String.Empty AndAlso nic.Supports(System.Net.NetworkInformation.NetworkInterfaceComponent.IPv4) Then
                ' Only IPv4 support is tested, not OperationalStatus, so an adapter that is down
                ' can still be the one chosen.
                MacAddress = nic.GetPhysicalAddress().ToString()
            End If
        Next

        ' Stays String.Empty when no adapter both supports IPv4 and has a non-empty address.
        Return MacAddress
    End Function

    ''' <summary>
    ''' Parameters come in the order Mdi, Farm, Feeds, Map, Ration, Reports, each as Height, Width,
    ''' Top, Left, which differs from the order the fields are declared in; callers passing
    ''' positional arguments must follow the parameter list. Values are copied as given, with no
    ''' range checks.
    ''' </summary>
    Public Sub UpdateScreenSizes(ByVal Mdi_Height As Integer, ByVal Mdi_Width As Integer, ByVal Mdi_Top As Integer, ByVal Mdi_Left As Integer,
                                 ByVal Farm_Height As Integer, ByVal Farm_Width As Integer, ByVal Farm_Top As Integer, ByVal Farm_Left As Integer,
                                 ByVal Feeds_Height As Integer, ByVal Feeds_Width As Integer, ByVal Feeds_Top As Integer, ByVal Feeds_Left As Integer,
                                 ByVal Map_Height As Integer, ByVal Map_Width As Integer, ByVal Map_Top As Integer, ByVal Map_Left As Integer,
                                 ByVal Ration_Height As Integer, ByVal Ration_Width As Integer, ByVal Ration_Top As Integer, ByVal Ration_Left As Integer,
                                 ByVal Reports_Height As Integer, ByVal Reports_Width As Integer, ByVal Reports_Top As Integer, ByVal Reports_Left As Integer)

        ' Assigning through the properties, not the fields, keeps any logic later added to those
        ' setters in the path.
        FormMdi_Height = Mdi_Height
        FormMdi_Width = Mdi_Width
        FormMdi_Top = Mdi_Top
        FormMdi_Left = Mdi_Left

        FormFarm_Height = Farm_Height
        FormFarm_Width = Farm_Width
        FormFarm_Top = Farm_Top
        FormFarm_Left = Farm_Left

        FormFeeds_Height = Feeds_Height
        FormFeeds_Width = Feeds_Width
        FormFeeds_Top = Feeds_Top
        FormFeeds_Left = Feeds_Left

        FormMap_Height = Map_Height
        FormMap_Width = Map_Width
        FormMap_Top = Map_Top
        FormMap_Left = Map_Left

        FormRation_Height = Ration_Height
        FormRation_Width = Ration_Width
        FormRation_Top = Ration_Top
        FormRation_Left = Ration_Left

        FormReports_Height = Reports_Height
        FormReports_Width = Reports_Width
        FormReports_Top = Reports_Top
        FormReports_Left = Reports_Left

    End Sub

End Class
