' Holds one farm's settings and its feeding groups, and is shaped for XML serialization. The
' settings are the unit system, the ration basis and the energy unit, each kept with a matching
' previous value, plus solution level, user, organization, notes and a checked flag. The GroupInfo
' list is the only nested data. Farm-wide queries and edits loop over the groups and hand each one
' the work: listing ration items, converting units and removing rations. The first-group,
' first-animal and first-stage helpers chain into each other, and each returns Nothing when a
' level is empty.
Imports System
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.Environment
Imports System.IO.Path
Imports Microsoft.VisualBasic
Imports Microsoft.Win32

<Serializable()> _
Public Class FarmInfo

#Region "Attributes"
    ''' <summary>
    ''' Holds the candidate name while GetNextGroupName runs, because the List.Exists predicate
    ''' IsNameUsed takes only the group and must read the name from a field.
    ''' </summary>
    Private _tmpName As String
    Private _Name As String
    Private _Unit As String
    Private _Unit_Previous As String
    Private _RationBasis As String
    Private _RationBasis_Previous As String
    Private _EnergyUnit As String
    Private _EnergyUnit_Previous As String
    Private _SolutionLevel As Integer
    Private _UserResponsible As String
    Private _Organization As String
    Private _Ration As String
    Private _Notes As String
    ''' <summary>
    ''' Created where it is declared, so Groups is never Nothing, even after New(False).
    ''' XmlSerializer fills this read-only list in place by adding to it.
    ''' </summary>
    Private _Groups As New List(Of GroupInfo)
    Private _Checked As Boolean
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Sets every setting to its default, and each previous value to the same default as its
    ''' current one. Organization comes from the registry and may be Nothing.
    ''' </summary>
    Sub New()
        Name = "Farm"
        Unit = CommonHelper.Unit_Metric
        Unit_Previous = CommonHelper.Unit_Metric
        RationBasis = CommonHelper.RationBasis_AF
        RationBasis_Previous = CommonHelper.RationBasis_AF
        EnergyUnit = CommonHelper.EnergyUnit_Mcal
        EnergyUnit_Previous = CommonHelper.EnergyUnit_Mcal
        SolutionLevel = 2
        UserResponsible = Environment.UserName
        Ration = ""
        Notes = ""
        Organization = CompanyName(Registry.LocalMachine)
        Checked = False
    End Sub
    ''' <summary>
    ''' With False, every string stays Nothing, SolutionLevel is 0 and Checked is False. Only the
    ''' empty Groups list is ready to use. With True it matches the parameterless constructor.
    ''' </summary>
    Sub New(ByVal loadDefault As Boolean)
        If loadDefault Then
            Name = "Farm"
            Unit = CommonHelper.Unit_Metric
            Unit_Previous = CommonHelper.Unit_Metric
            RationBasis = CommonHelper.RationBasis_AF
            RationBasis_Previous = CommonHelper.RationBasis_AF
            EnergyUnit = CommonHelper.EnergyUnit_Mcal
            EnergyUnit_Previous = CommonHelper.EnergyUnit_Mcal
            SolutionLevel = 2
            UserResponsible = Environment.UserName
            Ration = ""
            Notes = ""
            Organization = CompanyName(Registry.LocalMachine)
            Checked = False
        End If
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Written as the FarmName XML attribute instead of a child element.
    ''' </summary>
    <XmlAttribute("FarmName")>
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Public Property Unit() As String
        Get
            Return _Unit
        End Get
        Set(ByVal value As String)
            _Unit = value
        End Set
    End Property
    Public Property Unit_Previous() As String
        Get
            Return _Unit_Previous
        End Get
        Set(ByVal value As String)
            _Unit_Previous = value
        End Set
    End Property
    Public Property RationBasis() As String
        Get
            Return _RationBasis
        End Get
        Set(ByVal value As String)
            _RationBasis = value
        End Set
    End Property
    Public Property RationBasis_Previous() As String
        Get
            Return _RationBasis_Previous
        End Get
        Set(ByVal value As String)
            _RationBasis_Previous = value
        End Set
    End Property
    Public Property EnergyUnit() As String
        Get
            Return _EnergyUnit
        End Get
        Set(ByVal value As String)
            _EnergyUnit = value
        End Set
    End Property
    Public Property EnergyUnit_Previous() As String
        Get
            Return _EnergyUnit_Previous
        End Get
        Set(ByVal value As String)
            _EnergyUnit_Previous = value
        End Set
    End Property
    Public Property SolutionLevel() As Integer
        Get
            Return _SolutionLevel
        End Get
        Set(ByVal value As Integer)
            _SolutionLevel = value
        End Set
    End Property
    Public Property UserResponsible() As String
        Get
            Return _UserResponsible
        End Get
        Set(ByVal value As String)
            _UserResponsible = value
        End Set
    End Property
    Public Property Organization() As String
        Get
            Return _Organization
        End Get
        Set(ByVal value As String)
            _Organization = value
        End Set
    End Property

    Public Property Ration() As String
        Get
            Return _Ration
        End Get
        Set(ByVal value As String)
            _Ration = value
        End Set
    End Property
    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            _Notes = value
        End Set
    End Property
    ''' <summary>
    ''' Serialized as a Groups element that holds one Group element for each GroupInfo.
    ''' </summary>
    <XmlArray("Groups"), XmlArrayItem("Group", GetType(GroupInfo))> _
    Public ReadOnly Property Groups() As List(Of GroupInfo)
        Get
            Return _Groups
        End Get
    End Property
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal value As Boolean)
            _Checked = value
        End Set
    End Property
    ''' <summary>
    ''' This default property lets callers write farm(True). It is left out of the XML because it is
    ''' rebuilt from the groups. With False, each group's items are appended as the same objects.
    ''' With True, items are merged by FeedName plus MixName.
    ''' </summary>
    <XmlIgnore()> Default Public ReadOnly Property RationItems(ByVal OnlyDistinct As Boolean) As List(Of RationInfo)
        Get
            Dim AllItems As New List(Of RationInfo)
            For Each objGroup As GroupInfo In Groups
                For Each objItem As RationInfo In objGroup.RationItems(OnlyDistinct)
                    Dim IsLoaded As Boolean = False
                    If OnlyDistinct Then
                        ' Sum the amount of the ingredienst that appear both in the diets
                        ' and group ingredient lists.
                        For Each objDistinctItem As RationInfo In AllItems
                            ' A match needs both names to be equal, so the same feed under two
                            ' different mixes stays as two entries.
                            If objItem.FeedName = objDistinctItem.FeedName AndAlso _
                                objItem.MixName = objDistinctItem.MixName Then
                                objDistinctItem.FeedAmount += objItem.FeedAmount()
                                IsLoaded = True
                                ' Leaves the search at the first match. IsLoaded is now True, so
                                ' no new entry is added.
                                GoTo NextPart
                            End If
                        Next
                    Else
                        AllItems.Add(objItem)
                        Continue For
                    End If
NextPart:
                    If Not IsLoaded Then
                        ' The first time a feed and mix pair appears, it is copied into a new
                        ' RationInfo. FeedPercent keeps that first item's value and is not
                        ' recomputed after later amounts are summed.
                        AllItems.Add(New RationInfo(objItem.FeedID, objItem.FeedAmount, _
                            objItem.FeedName, CDbl(objItem.FeedPercent), objItem.MixName))
                    End If
                Next
            Next
            Return AllItems
        End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Tries baseStr first, then baseStr plus " 1", " 2" and so on, until no group has that name.
    ''' Example: if groups "Group" and "Group 1" exist, GetNextGroupName("Group") returns "Group 2".
    ''' </summary>
    Public Function GetNextGroupName(ByVal baseStr As String) As String
        _tmpName = baseStr
        Dim i As Integer = 1
        While Groups.Exists(AddressOf Me.IsNameUsed)
            _tmpName = baseStr & " " & i.ToString
            i += 1
        End While
        Return _tmpName
    End Function

    Private Function IsNameUsed(ByVal groupObj As GroupInfo) As Boolean
        If groupObj.Name = _tmpName Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when the farm has no groups.
    ''' </summary>
    Public Function GetFirstGroup() As GroupInfo
        ' Get the first GroupInfo object in the list
        If Groups.Count > 0 Then
            Return Groups(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when there is no first group. Otherwise it returns whatever that group's
    ''' GetFirstAnimal gives.
    ''' </summary>
    Public Function GetFirstAnimal() As AnimalInfo
        Dim objFirstGroup As GroupInfo = GetFirstGroup
        If objFirstGroup IsNot Nothing Then
            Return objFirstGroup.GetFirstAnimal
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when GetFirstAnimal finds no animal.
    ''' </summary>
    Public Function GetFirstStage() As StageInfo
        Dim objFirstAnimal As AnimalInfo = GetFirstAnimal
        If objFirstAnimal IsNot Nothing Then
            Return objFirstAnimal.GetFirstStage
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Only each group converts. The farm's own Unit, RationBasis and EnergyUnit fields are not
    ''' changed here.
    ''' </summary>
    Public Sub ConvertUnits()
        For Each GroupObj As GroupInfo In Groups
            GroupObj.ConvertUnits()
        Next
    End Sub
    ''' <summary>
    ''' If the key or RegisteredOrganization is absent, as under Mono, this function returns
    ''' Nothing.
    ''' </summary>
    Private Function CompanyName(ByVal key As RegistryKey) As String
        ' The ?. operator yields Nothing when the subkey cannot be opened, so GetValue is never
        ' called on a missing key.
        Return CType(key.OpenSubKey _
            ("SOFTWARE\Microsoft\Windows NT\CurrentVersion")?.GetValue _
            ("RegisteredOrganization"), String)
    End Function
    ''' <summary>
    ''' Reads the same sources the constructors use and overwrites whatever user and organization
    ''' values were loaded or set earlier.
    ''' </summary>
    Public Sub RefreshMachineData()
        UserResponsible = Environment.UserName
        Organization = CompanyName(Registry.LocalMachine)
    End Sub
    ''' <summary>
    ''' Visits every group even after a match, so the feed is removed from all of them. The result
    ''' stays at its default, False, unless some group reports a removal.
    ''' </summary>
    Public Function RemoveRation(ByVal FeedID As Long) As Boolean
        For Each GroupObj As GroupInfo In Groups
            If GroupObj.RemoveRation(FeedID) Then RemoveRation = True
        Next
    End Function
    ''' <summary>
    ''' Follows the same rule as the FeedID overload, but matches on the mix name.
    ''' </summary>
    Public Function RemoveRation(ByVal mixName As String) As Boolean
        For Each GroupObj As GroupInfo In Groups
            If GroupObj.RemoveRation(mixName) Then RemoveRation = True
        Next
    End Function
    ''' <summary>
    ''' A non-empty MixName wins, so the whole mix is removed. FeedID is used only when MixName is
    ''' Nothing or empty.
    ''' </summary>
    Public Function RemoveRation(ByVal objRationInfo As RationInfo) As Boolean
        If objRationInfo.MixName IsNot Nothing AndAlso objRationInfo.MixName <> String.Empty Then
            Return RemoveRation(objRationInfo.MixName)
        Else
            Return RemoveRation(objRationInfo.FeedID)
        End If
    End Function
#End Region
End Class
