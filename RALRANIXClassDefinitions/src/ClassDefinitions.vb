' Defines the serializable data classes for a feed library, feed property items, animal groups
' with their weather and activity settings, recent-file entries, parameter holders and ration
' entries. Attributes from System.Xml.Serialization control how each class is written to XML: most
' scalar properties become attributes, lists become named arrays, and flagged properties are
' skipped. GroupInfo owns a list of AnimalInfo and passes ration gathering, ration removal and
' unit conversion on to every animal it holds. The Decimal getters in GroupInfo round to Precision
' on each read, while the setters store the value unrounded. RationInfo marks mix entries by
' building FeedName from MixName plus a trailing "*".
Option Explicit On
Imports RALRANIX.CommonHelper
Imports System.Xml.Serialization
#Region "Class Definitions - Non Saved Data"
''' <summary>
''' Holds the feed library list, which is written as a FeedLibItems element with one FeedLibItem
''' child per entry.
''' </summary>
<Serializable()> _
Public Class RALRANIXFeeds
#Region "All Class Variables"

    Private _Feeds As List(Of FeedLibItemCal)

#End Region

#Region "Constructors"

    Public Sub New()
        ' Starts with an empty list so callers can add feeds straight away without a null check;
        ' the setter can later replace it, including with Nothing.
        Feeds = New List(Of FeedLibItemCal)
    End Sub

#End Region

#Region "Public Properties"

    <XmlArray("FeedLibItems")> _
    <XmlArrayItem("FeedLibItem", GetType(FeedLibItemCal))> _
    Public Property Feeds() As List(Of FeedLibItemCal)
        Get
            Return _Feeds
        End Get
        Set(ByVal value As List(Of FeedLibItemCal))
            ' Keeps the reference it is given, so later changes to that list show through Feeds.
            _Feeds = value
        End Set
    End Property
#End Region

End Class
#End Region

#Region "Class Definitions - Saved and Non-Saved Data"
''' <summary>
''' A single named feed property carrying its feed ID, acronym, unit and value; all five properties
''' are written as XML attributes and also satisfy IFeedsCollectionItem.
''' </summary>
<Serializable()> _
Public Class FeedsCollectionItem
    Implements IFeedsCollectionItem
#Region "All Class Variables - Saved and Non-Saved data"
    Private _FeedID As Long
    Private _PropertyName As String
    Private _Acronym As String
    Private _Unit As String
    Private _Value As Decimal
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Sets every field through its property, so any logic added to a setter also runs during
    ''' construction.
    ''' </summary>
    Public Sub New(ByVal FeedID As Long, ByVal Name As String, ByVal Acronym As String, ByVal Unit As String, ByVal Value As Decimal)
        Me.FeedID = FeedID
        Me.Name = Name
        Me.Acronym = Acronym
        Me.Unit = Unit
        Me.Value = Value
    End Sub

    ''' <summary>
    ''' Builds an item from a name and acronym alone: FeedID and Value start at 0 and Unit at an
    ''' empty string, not Nothing.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Acronym As String)
        Me.FeedID = 0
        Me.Name = Name
        Me.Acronym = Acronym
        Me.Unit = ""
        Me.Value = 0
    End Sub

    ''' <summary>
    ''' Parameterless constructor for deserialization; it leaves the numbers at 0 and all three
    ''' strings at Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

#Region "Public Properties - Saved and Non Saved Data"

    <XmlAttribute()> _
    Public Property FeedID() As Long Implements IFeedsCollectionItem.FeedID
        Get
            Return _FeedID
        End Get
        Set(ByVal Value As Long)
            _FeedID = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property Name() As String Implements IFeedsCollectionItem.Name
        Get
            ' Name is stored in _PropertyName, but the XML attribute is still called Name because
            ' it follows the property.
            Return _PropertyName
        End Get
        Set(ByVal Value As String)
            _PropertyName = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property Acronym() As String Implements IFeedsCollectionItem.Acronym
        Get
            Return _Acronym
        End Get
        Set(ByVal Value As String)
            _Acronym = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property Unit() As String Implements IFeedsCollectionItem.Unit
        Get
            Return _Unit
        End Get
        Set(ByVal Value As String)
            _Unit = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property Value() As Decimal Implements IFeedsCollectionItem.Value
        Get
            Return _Value
        End Get
        Set(ByVal Value As Decimal)
            _Value = Value
        End Set
    End Property

#End Region

End Class
#End Region

#Region "Saved Class Definitions"
#Region "Saved Class Definitions"

''' <summary>
''' A group of animals together with the weather, ground and activity conditions they share; the
''' animals come from the Animals list.
''' </summary>
<Serializable()> _
Public Class GroupInfo
#Region "All Class Variables"
    ''' <summary>
    ''' Working field for GetNextAnimalName: it holds the candidate name being tested, because the
    ''' List.Exists predicate IsNameUsed gets only the animal as an argument.
    ''' </summary>
    Private _tmpName As String
    Private _Name As String
    Private _group_WindSpeed As Decimal
    Private _group_Temp_Prev As Decimal
    Private _group_Temp_Curr As Decimal
    Private _group_Temp_Night As Decimal
    Private _group_Humidity_Prev As Decimal
    Private _group_Humidity_Curr As Decimal
    Private _group_Sunlight As Decimal
    Private _group_Rainfall As Decimal
    Private _Storm As Boolean
    Private _group_MudDepth As Decimal
    Private _Panting As Integer
    Private _Checked As Boolean
    Private _HairCoat As Integer
    Private _PhysicalActivityType As Integer
    Private _group_Time_Standing As Decimal
    Private _group_Body_Position_Changes As Decimal
    Private _group_Walk_Horizontal As Decimal
    Private _group_Walk_Vertical As Decimal

    ''' <summary>
    ''' Created where it is declared, so Animals is never Nothing, whichever constructor runs and
    ''' also during XML deserialization, which adds items to this existing list through the
    ''' read-only getter.
    ''' </summary>
    Private _Animals As New List(Of AnimalInfo)
#End Region

#Region "Constructors"

    ''' <summary>
    ''' The string literals convert implicitly to Decimal, so "20" is stored as 20; the four
    ''' activity values all start at 0 here instead of the table-based defaults used by the other
    ''' constructor.
    ''' </summary>
    Public Sub New()
        Name = "New Group"
        _group_WindSpeed = "0"
        _group_Temp_Prev = "20"
        _group_Temp_Curr = "20"
        _group_Temp_Night = "10"
        _group_Humidity_Prev = "40"
        _group_Humidity_Curr = "40"
        _group_Sunlight = "8"
        _group_Rainfall = "0"
        Storm = False
        _group_MudDepth = "0"
        Checked = False
        HairCoat = 0
        Panting = 0
        PhysicalActivityType = 0
        _group_Time_Standing = "0"
        _group_Body_Position_Changes = "0"
        _group_Walk_Horizontal = "0"
        _group_Walk_Vertical = "0"
    End Sub

    ''' <summary>
    ''' With LoadDefaults False nothing is set: Name stays Nothing and every number and flag stays
    ''' at its type default. With True, the environment defaults match the parameterless constructor
    ''' and the activity values come from a lookup table.
    ''' </summary>
    Public Sub New(ByVal LoadDefaults As Boolean)
        If LoadDefaults Then
            Dim obj As New RALRANIXData
            Name = "New Group"
            _group_WindSpeed = "0"
            _group_Temp_Prev = "20"
            _group_Temp_Curr = "20"
            _group_Temp_Night = "10"
            _group_Humidity_Prev = "40"
            _group_Humidity_Curr = "40"
            _group_Sunlight = "8"
            _group_Rainfall = "0"
            Storm = False
            Panting = 0
            _group_MudDepth = "0"
            Checked = False
            HairCoat = 0
            PhysicalActivityType = 0
            ' The EnvironParams index is PhysicalActivityType, set to 0 just above, so the first
            ' entry supplies all four activity values; Decimal.Parse throws a FormatException if
            ' that entry's text is not a number.
            _group_Time_Standing = Decimal.Parse(obj.DisplayData.EnvironParams(PhysicalActivityType).TimeStanding)
            _group_Body_Position_Changes = Decimal.Parse(obj.DisplayData.EnvironParams(PhysicalActivityType).PositionChanges)
            _group_Walk_Horizontal = Decimal.Parse(obj.DisplayData.EnvironParams(PhysicalActivityType).WalkingFlat)
            _group_Walk_Vertical = Decimal.Parse(obj.DisplayData.EnvironParams(PhysicalActivityType).WalkingSlope)
        End If
    End Sub

#End Region

#Region "Public Properties"

    <XmlAttribute("GroupName")> _
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter rounds the stored value to Precision decimal places on each read, but the setter
    ''' keeps the full value, so ConvertUnits works on unrounded data. Decimal.Round rounds halves
    ''' to even by default: with two places 2.345 reads as 2.34 and 2.355 reads as 2.36.
    ''' </summary>
    <XmlAttribute()> _
    Public Property WindSpeed() As Decimal
        Get
            Return Decimal.Round(_group_WindSpeed, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_WindSpeed = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property TemperaturePrev() As Decimal
        Get
            Return Decimal.Round(_group_Temp_Prev, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Temp_Prev = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property TemperatureCurrent() As Decimal
        Get
            Return Decimal.Round(_group_Temp_Curr, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Temp_Curr = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property TemperatureNight() As Decimal
        Get
            Return Decimal.Round(_group_Temp_Night, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Temp_Night = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property HumidityPrevious() As Decimal
        Get
            Return Decimal.Round(_group_Humidity_Prev, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Humidity_Prev = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property HumidityCurrent() As Decimal
        Get
            Return Decimal.Round(_group_Humidity_Curr, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Humidity_Curr = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property Sunlight() As Decimal
        Get
            Return Decimal.Round(_group_Sunlight, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Sunlight = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property Rainfall() As Decimal
        Get
            Return Decimal.Round(_group_Rainfall, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Rainfall = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property MudDepth() As Decimal
        Get
            Return Decimal.Round(_group_MudDepth, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_MudDepth = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property Storm() As Boolean
        Get
            Return _Storm
        End Get
        Set(ByVal Value As Boolean)
            _Storm = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property Panting() As Integer
        Get
            Return _Panting
        End Get
        Set(ByVal Value As Integer)
            _Panting = Value
        End Set
    End Property

    ''' <summary>
    ''' A runtime-only flag that XmlIgnore keeps out of saved files; every constructor that sets
    ''' values sets it to False.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal Value As Boolean)
            _Checked = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property HairCoat() As Integer
        Get
            Return _HairCoat
        End Get
        Set(ByVal Value As Integer)
            _HairCoat = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property PhysicalActivityType() As Integer
        Get
            Return _PhysicalActivityType
        End Get
        Set(ByVal Value As Integer)
            _PhysicalActivityType = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property TimeStanding() As Decimal
        Get
            Return Decimal.Round(_group_Time_Standing, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Time_Standing = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property BodyPositionChanges() As Decimal
        Get
            Return Decimal.Round(_group_Body_Position_Changes, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Body_Position_Changes = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property WalkHorizontal() As Decimal
        Get
            Return Decimal.Round(_group_Walk_Horizontal, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Walk_Horizontal = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property WalkVertical() As Decimal
        Get
            Return Decimal.Round(_group_Walk_Vertical, Precision)
        End Get
        Set(ByVal Value As Decimal)
            _group_Walk_Vertical = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so the list instance cannot be swapped out; XmlSerializer still fills it by
    ''' adding each deserialized Animal element.
    ''' </summary>
    <XmlArray("Animals")> _
    <XmlArrayItem("Animal", GetType(AnimalInfo))> _
    Public ReadOnly Property Animals() As List(Of AnimalInfo)
        Get
            Return _Animals
        End Get
    End Property
#End Region

#Region "Public Methods and Functions"
    ''' <summary>
    ''' With OnlyDistinct False, every ration object from every animal is returned as is, so the
    ''' caller gets the animals' own instances. With True, entries that match on both FeedName and
    ''' MixName are merged and their FeedAmount values added; FeedID is not compared, and the first
    ''' entry keeps its FeedPercent. For example, two animals that each have hay at 3 and 5 give one
    ''' hay entry at 8.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property RationItems(ByVal OnlyDistinct As Boolean) As List(Of ClassDefinitions.RationInfo)
        Get
            Dim retList As New List(Of ClassDefinitions.RationInfo)
            For Each tmpAnimal As AnimalInfo In Animals
                For Each tmpRation As ClassDefinitions.RationInfo In tmpAnimal.RationItems(OnlyDistinct)
                    Dim found As Boolean = False
                    If OnlyDistinct Then
                        For Each tmprtn As RationInfo In retList
                            If tmpRation.FeedName = tmprtn.FeedName And tmpRation.MixName = tmprtn.MixName Then
                                ' tmprtn is always a copy made further down, so adding to it
                                ' leaves the animals' own ration objects unchanged.
                                tmprtn.FeedAmount += tmpRation.FeedAmount
                                found = True
                                Exit For
                            End If
                        Next
                    Else
                        retList.Add(tmpRation)
                        ' Skips the found check, so in the non-distinct path each ration is added
                        ' exactly once.
                        Continue For
                    End If
                    If Not found Then
                        ' The copy goes through the five-argument constructor, so when MixName is
                        ' not empty FeedName is rebuilt as MixName plus "*"; CDbl is needed
                        ' because that constructor takes the percentage as a Double.
                        retList.Add(New RationInfo(tmpRation.FeedID, tmpRation.FeedAmount, tmpRation.FeedName, CDbl(tmpRation.FeedPercent), tmpRation.MixName))
                    End If
                Next
            Next
            Return retList
        End Get
    End Property

    ''' <summary>
    ''' Creates a new unique animal name using the base string - will add numbers if required (starting at 1)
    ''' </summary>
    ''' <param name="baseStr">Base name to add numbers to</param>
    ''' <returns>Base string if unique, else base string + number (starting at 1)</returns>
    Public Function GetNextAnimalName(ByVal baseStr As String) As String
        ' Tries the bare base name first and then appends counters from 1 up until no animal uses
        ' the name. For example, with animals "Cow" and "Cow 1" it tests "Cow", then "Cow 1", and
        ' returns "Cow 2".
        _tmpName = baseStr
        Dim counter As Integer = 1
        While Me.Animals.Exists(AddressOf IsNameUsed)
            _tmpName = baseStr & " " & counter.ToString
            counter += 1
        End While
        Return _tmpName
    End Function

    ''' <summary>
    ''' The predicate passed to List.Exists; it compares against _tmpName, which must be set before
    ''' Exists is called.
    ''' </summary>
    Private Function IsNameUsed(ByVal animalObj As AnimalInfo) As Boolean
        If animalObj.Name = _tmpName Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns Nothing for an empty group rather than throwing, so callers must check the result.
    ''' </summary>
    Public Function GetFirstAnimal() As AnimalInfo
        If Animals.Count > 0 Then
            Return Animals(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Chains through GetFirstAnimal and returns Nothing when the group has no animals.
    ''' </summary>
    Public Function GetFirstStage() As StageInfo
        Dim myTmpAnimal As AnimalInfo = GetFirstAnimal()
        If myTmpAnimal IsNot Nothing Then
            Return myTmpAnimal.GetFirstStage()
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Converts only when the farm's current unit differs from its previous unit, and each call
    ''' while they differ converts again, so the previous unit must be updated once the conversion
    ''' is done. The group's speed, temperature, rainfall, walking distance and mud values are
    ''' converted in the direction of the new system. Humidity, sunlight, standing time and position
    ''' changes are left unchanged. The animals are converted even when the unit matches neither
    ''' constant.
    ''' </summary>
    Public Sub ConvertUnits()
        Dim obj As New RALRANIXGlobal
        If obj.Farm.Unit <> obj.Farm.Unit_Previous Then
            If obj.Farm.Unit = Unit_English Then
                ' Works on the raw fields rather than the rounding getters, so conversions back
                ' and forth keep full precision.
                _group_WindSpeed = CommonHelper.Convert_KphToMph(_group_WindSpeed)
                _group_Temp_Prev = CommonHelper.Convert_CelciusToFahrenheit(_group_Temp_Prev)
                _group_Temp_Curr = CommonHelper.Convert_CelciusToFahrenheit(_group_Temp_Curr)
                _group_Temp_Night = CommonHelper.Convert_CelciusToFahrenheit(_group_Temp_Night)
                _group_Rainfall = CommonHelper.Convert_mmToInches(_group_Rainfall)
                _group_Walk_Horizontal = CommonHelper.Convert_MetersToFeet(_group_Walk_Horizontal)
                _group_Walk_Vertical = CommonHelper.Convert_MetersToFeet(_group_Walk_Vertical)
                _group_MudDepth = CommonHelper.Convert_CmsToInches(_group_MudDepth)
            ElseIf obj.Farm.Unit = Unit_Metric Then
                _group_WindSpeed = CommonHelper.Convert_MphToKph(_group_WindSpeed)
                _group_Temp_Prev = CommonHelper.Convert_FahrenheitToCelcius(_group_Temp_Prev)
                _group_Temp_Curr = CommonHelper.Convert_FahrenheitToCelcius(_group_Temp_Curr)
                _group_Temp_Night = CommonHelper.Convert_FahrenheitToCelcius(_group_Temp_Night)
                _group_Rainfall = CommonHelper.Convert_InchesToMM(_group_Rainfall)
                _group_Walk_Horizontal = CommonHelper.Convert_FeetToMeters(_group_Walk_Horizontal)
                _group_Walk_Vertical = CommonHelper.Convert_FeetToMeters(_group_Walk_Vertical)
                _group_MudDepth = CommonHelper.Convert_InchesToCms(_group_MudDepth)
            End If
            For Each myAnimal As AnimalInfo In Animals
                myAnimal.ConvertUnits()
            Next
        End If
    End Sub

    ''' <summary>
    ''' The implicit return variable starts as False and becomes True if any animal removed the
    ''' feed; the loop does not stop at the first success, so every animal is processed.
    ''' </summary>
    Public Function RemoveRation(ByVal FeedID As Long) As Boolean
        For Each myAnimal As AnimalInfo In Animals
            If myAnimal.RemoveRation(FeedID) Then RemoveRation = True
        Next
    End Function
    ''' <summary>
    ''' Same pattern as the FeedID overload, but it matches on the mix name.
    ''' </summary>
    Public Function RemoveRation(ByVal mixName As String) As Boolean
        For Each objAnimal As AnimalInfo In Animals
            If objAnimal.RemoveRation(mixName) Then RemoveRation = True
        Next
    End Function

    ''' <summary>
    ''' Mix entries are removed by MixName and plain feeds by FeedID, so a mix is never matched by
    ''' its placeholder FeedID of 0; a Nothing argument throws on the MixName access.
    ''' </summary>
    Public Function RemoveRation(ByVal objRationInfo As ClassDefinitions.RationInfo) As Boolean
        If Not String.IsNullOrEmpty(objRationInfo.MixName) Then
            Return Me.RemoveRation(objRationInfo.MixName)
        Else
            Return Me.RemoveRation(objRationInfo.FeedID)
        End If
    End Function

#End Region

End Class

''' <summary>
''' Describes one recently used file; it has no XML attributes, so XmlSerializer writes each
''' property as a child element, and LastAccessed is kept as text without parsing.
''' </summary>
<Serializable()> _
Public Class RecentFiles
#Region "All Class Variables"
    Private _FileName As String
    Private _FileLocation As String
    Private _LastAccessed As String
#End Region

#Region "Constructors"
    Public Sub New()

    End Sub
    Public Sub New(ByVal fileName As String, ByVal fileLocation As String, ByVal lastAccessed As String)
        Me.FileName = fileName
        Me.FileLocation = fileLocation
        Me.LastAccessed = lastAccessed
    End Sub
#End Region

#Region "Public Properties"
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal Value As String)
            _FileName = Value
        End Set
    End Property
    Public Property FileLocation() As String
        Get
            Return _FileLocation
        End Get
        Set(ByVal Value As String)
            _FileLocation = Value
        End Set
    End Property
    Public Property LastAccessed() As String
        Get
            Return _LastAccessed
        End Get
        Set(ByVal Value As String)
            _LastAccessed = Value
        End Set
    End Property
#End Region

End Class

<Serializable()> _
Public Class Parameters
#Region "All Class Variables"
    ''' <summary>
    ''' Always False inside a constructor, because the object is new, so LoadData alone decides
    ''' whether the members are created.
    ''' </summary>
    Private Instantiated As Boolean = False
    Private _AminoAcids As AminoAcids
    Private _Bacteria As Bacteria
#End Region

#Region "Constructors"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' With LoadData False, or through the parameterless constructor, AminoAcids and Bacteria stay
    ''' Nothing until they are assigned.
    ''' </summary>
    Public Sub New(ByVal LoadData As Boolean)
        If Not Instantiated And LoadData Then
            Me.AminoAcids = New AminoAcids(LoadData)
            Me.Bacteria = New Bacteria(LoadData)
            Instantiated = True
        Else
            Exit Sub
        End If
    End Sub

#End Region

#Region "Public Properties"
    Public Property AminoAcids() As AminoAcids
        Get
            Return _AminoAcids
        End Get
        Set(ByVal Value As AminoAcids)
            _AminoAcids = Value
        End Set
    End Property

    Public Property Bacteria() As Bacteria
        Get
            Return _Bacteria
        End Get
        Set(ByVal Value As Bacteria)
            _Bacteria = Value
        End Set
    End Property
#End Region

End Class

''' <summary>
''' One ration line: either a single feed, identified by FeedID, or a mix, identified by MixName and
''' shown with a FeedName ending in "*".
''' </summary>
<Serializable()> _
Public Class RationInfo
#Region "All Class Variables"
    ''' <summary>
    ''' The percentage is stored as a Double but exposed as a Decimal through FeedPercent.
    ''' </summary>
    Private _feedpct As Double
    Private _FeedID As Long
    Private _FeedName As String
    Private _FeedAmount As Decimal
    Private _MixName As String
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Uses empty strings rather than Nothing, so comparisons on FeedName and MixName work on a
    ''' default instance.
    ''' </summary>
    Public Sub New()
        Me.FeedID = 0
        Me.FeedName = String.Empty
        Me.FeedAmount = 0
        _feedpct = 0.0
        Me.MixName = String.Empty
    End Sub

    Public Sub New(ByVal feedid As Long, ByVal feedamt As Decimal, ByVal feedname As String, ByVal feedpct As Double)
        Me.FeedID = feedid
        Me.FeedName = feedname
        Me.FeedAmount = feedamt
        _feedpct = feedpct
        Me.MixName = String.Empty
    End Sub

    ''' <summary>
    ''' Mix constructor: FeedID is 0 and FeedName gets a "*" marker, so a mix named "Starter" shows
    ''' as "Starter*".
    ''' </summary>
    Public Sub New(ByVal mixName As String, ByVal feedamt As Decimal, ByVal feedpct As Double)
        Me.FeedID = 0
        Me.FeedName = mixName & "*"
        Me.FeedAmount = feedamt
        _feedpct = feedpct
        Me.MixName = mixName
    End Sub

    Public Sub New(ByVal feedid As Long, ByVal feedamt As Decimal, ByVal feedname As String, ByVal feedpct As Double, ByVal mixName As String)
        Me.FeedID = feedid
        ' In VB, Nothing equals String.Empty, so a Nothing mixName also takes the plain feed
        ' branch; MixName is then stored as Nothing, not as an empty string.
        If mixName = String.Empty Then
            Me.FeedName = feedname
        Else
            Me.FeedName = mixName & "*"
        End If

        Me.FeedAmount = feedamt
        _feedpct = feedpct
        Me.MixName = mixName
    End Sub

#End Region

#Region "Public Properties"

    <XmlAttribute()> _
    Public Property FeedID() As Long
        Get
            Return _FeedID
        End Get
        Set(ByVal Value As Long)
            _FeedID = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property FeedName() As String
        Get
            Return _FeedName
        End Get
        Set(ByVal Value As String)
            _FeedName = Value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property FeedAmount() As Decimal
        Get
            Return _FeedAmount
        End Get
        Set(ByVal Value As Decimal)
            _FeedAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' CDec throws an OverflowException if the stored Double is NaN, infinite or outside the
    ''' Decimal range. The setter converts to Double, so digits beyond Double precision are lost on
    ''' assignment.
    ''' </summary>
    <XmlAttribute()> _
    Public Property FeedPercent() As Decimal
        Get
            Return CDec(_feedpct)
        End Get
        Set(ByVal Value As Decimal)
            _feedpct = Convert.ToDouble(Value)
        End Set
    End Property

    <XmlAttribute()> _
    Public Property MixName() As String
        Get
            Return _MixName
        End Get
        Set(ByVal Value As String)
            _MixName = Value
        End Set
    End Property
#End Region

End Class
#End Region
#End Region
