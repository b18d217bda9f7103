' Holds the program's single in-memory workspace: the farm, the feed library, per-feed property
' rows, feed mixes and parameters, all in Shared fields, so every instance and every Shared helper
' works on the same data. Feeds are looked up by numeric FeedID or exact name, and mixes by name.
' Removing a feed or a mix also walks Farm.Groups, then Animals, then Stages, and strips the
' matching ration rows, so Farm must be set before those calls. Renames push the new name into
' existing ration rows through the UpdateRationName helpers. RALRANIXSettings keeps user settings
' in a Shared field in the same way.
Imports System.Xml.Serialization
Imports System.IO.IsolatedStorage
Imports RALRANIX.ClassDefinitions.CommonHelper

''' <summary>
''' All fields are Shared, so every RALRANIXGlobal instance reads and writes the same farm, library
''' and mixes. Creating a new instance, as RemoveFeedItem does, gives access to that shared data
''' and does not start an empty store.
''' </summary>
<Serializable()> _
Public Class RALRANIXGlobal

    Private Shared _farmInfo As FarmInfo
    Private Shared _lstFeedLibItem As New List(Of FeedLibItemCal)
    Private Shared _lstFeedProperty As New List(Of FeedsCollectionItem)
    Private Shared _lstFeedMixes As New List(Of FeedMix)
    Private Shared _parameters As Object
    Private Shared _openParameters As Object
    Private Shared _fileProperties As FileProperties
    Private Shared _tmpName As String

    ''' <summary>
    ''' Resets the workspace before another is loaded; the lists are cleared in place, so any list
    ''' already returned by Feeds, FeedMixes or GetFeedMixes is the same object and is now empty.
    ''' </summary>
    Public Shared Sub ClearData()
        _farmInfo = Nothing
        _lstFeedLibItem.Clear()
        _lstFeedProperty.Clear()
        _lstFeedMixes.Clear()
        _parameters = Nothing
        _openParameters = Nothing
        _fileProperties = Nothing
        CommonHelper.RALRANIXPreviousVersion = False
    End Sub

    Public Sub New()

    End Sub

    Public Property Farm As FarmInfo
        Get
            Return _farmInfo
        End Get
        Set(value As FarmInfo)
            _farmInfo = value
        End Set
    End Property

    <XmlArray("FeedLibItems"),
    XmlArrayItem("FeedLibItem", GetType(FeedLibItemCal))>
    Public ReadOnly Property Feeds() As List(Of FeedLibItemCal)
        Get
            Return _lstFeedLibItem
        End Get
    End Property

    ''' <summary>
    ''' XmlIgnore takes precedence over the array attributes, so the property rows are left out of
    ''' XML output and are rebuilt rather than saved.
    ''' </summary>
    <XmlIgnore()>
    <XmlArray("FeedProperties"),
    XmlArrayItem("FeedsCollectionItem", GetType(FeedsCollectionItem))>
    Public ReadOnly Property FeedBankProperties() As List(Of FeedsCollectionItem)
        Get
            Return _lstFeedProperty
        End Get
    End Property

    <XmlArray("FeedMixes"),
            XmlArrayItem("Mix", GetType(FeedMix))>
    Public ReadOnly Property FeedMixes() As List(Of FeedMix)
        Get
            Return _lstFeedMixes
        End Get
    End Property

    ''' <summary>
    ''' Builds one row per scalar FeedLibItem property, skipping the identity and name properties.
    ''' fldGroup 0 takes every category, 1 only description, level-0 and carbohydrate, and 2 only
    ''' protein, lipid, defensive-compound and mineral. Because And binds tighter than Or, the
    ''' condition reads as (group 0 or 1 and first set) or (group 0 or 2 and second set). Any other
    ''' fldGroup returns an empty list.
    ''' </summary>
    Public Shared Function GetFeedProperties(ByVal feedLibItem As FeedLibItem, ByVal fldGroup As Integer) As List(Of FeedsCollectionItem)
        Dim lstFeedProperties As New List(Of FeedsCollectionItem)
        Dim PropInfoList() = GetType(FeedLibItem).GetProperties
        Dim value
        Dim itemType As String = ""
        For Each pi As System.Reflection.PropertyInfo In PropInfoList
            If pi.GetIndexParameters().Length = 0 Then
                If pi.Name <> "ID" And pi.Name <> "FeedName" And pi.Name <> "FeedType" And pi.Name <> "FeedID" Then
                    itemType = CommonHelper.GetFeedItemType(pi.Name)
                    If (fldGroup = 0 Or fldGroup = 1) And (itemType = CommonHelper.Feed_Desc Or itemType = CommonHelper.Nutrient_Level0 Or itemType = CommonHelper.Nutrient_CarboHydrate) _
                            Or (fldGroup = 0 Or fldGroup = 2) And (itemType = CommonHelper.Nutrient_Protein Or itemType = CommonHelper.Nutrient_Lipid Or _
                                   itemType = CommonHelper.Defensive_Compounds Or itemType = CommonHelper.Nutrient_Mineral) Then
                        value = pi.GetValue(feedLibItem, Nothing)
                        ' The value is formatted to three decimals with digit grouping off and
                        ' then parsed back, so 12.34567 becomes the text "12.346" and then the
                        ' Decimal 12.346, with no thousands separator for CDec to parse.
                        lstFeedProperties.Add(New FeedsCollectionItem(feedLibItem.FeedID, pi.Name, pi.Name, GetFeedPropertyUnit(pi.Name), CDec(FormatNumber(value, 3, TriState.UseDefault, TriState.UseDefault, TriState.False))))
                    End If
                End If
            End If
            pi = Nothing
        Next
        Return lstFeedProperties
    End Function

    ''' <summary>
    ''' Uses the same exclusion rules as GetFeedProperties without the category filter, so it
    ''' returns every property name a property row can carry.
    ''' </summary>
    Public Shared Function GetFeedPropertyNames() As ArrayList
        Dim PropInfoList() = GetType(FeedLibItem).GetProperties
        Dim arrList As New ArrayList()
        For Each pi As Reflection.PropertyInfo In PropInfoList
            If pi.GetIndexParameters().Length = 0 Then
                If pi.Name <> "ID" And pi.Name <> "FeedName" And pi.Name <> "FeedType" And pi.Name <> "FeedID" Then
                    arrList.Add(pi.Name)
                End If
            End If
            pi = Nothing
        Next
        Return arrList
    End Function
    Public Shared Function AddFeedProperty(ByVal objProperty As FeedsCollectionItem) As Boolean
        _lstFeedProperty.Add(objProperty)
    End Function
    Public Shared Function RemoveFeedProperties(ByVal feedID As String) As Boolean
        ' Iterates a ToList snapshot so that removing from _lstFeedProperty does not invalidate
        ' the enumerator.
        For Each feedProp As FeedsCollectionItem In _lstFeedProperty.ToList()
            If feedID = feedProp.FeedID Then
                _lstFeedProperty.Remove(feedProp)
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns one more than the highest FeedID in the library. With IDs 3, 7 and 5 it returns 8,
    ''' and with an empty library it returns 1. IDs freed by removal are only reused when they were
    ''' the highest.
    ''' </summary>
    Public Shared Function GetMaxFeedID() As Integer
        Try
            Dim feedID As Integer = 0
            For Each feedItem As FeedLibItemCal In _lstFeedLibItem
                If feedItem.FeedID > feedID Then feedID = feedItem.FeedID
            Next
            feedID = feedID + 1
            Return feedID
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function AddFeedLibraryItem(ByRef objFeed As FeedLibItemCal) As Boolean
        ' The incoming name is trimmed for the duplicate check only. The lookup is an exact,
        ' case-sensitive match, so "Hay" and "hay" can both exist.
        If GetFeedLibraryItemByName(objFeed.FeedName.Trim) Is Nothing Then
            _lstFeedLibItem.Add(objFeed)
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function GetFeedLibraryItemByID(ByVal feedID As Integer) As FeedLibItemCal
        For Each feed As FeedLibItemCal In _lstFeedLibItem
            If feedID = feed.FeedID Then
                Return feed
            End If
        Next
        Return Nothing
    End Function
    Public Shared Function GetFeedLibraryFeedName(ByVal feedID As Integer) As String
        For Each feed As FeedLibItemCal In _lstFeedLibItem
            If feedID = feed.FeedID Then
                Return feed.FeedName
            End If
        Next
        Return Nothing
    End Function

    Public Shared Function GetFeedLibraryItemByName(ByVal feedName As String) As FeedLibItemCal
        For Each feed As FeedLibItemCal In _lstFeedLibItem
            If feedName = feed.FeedName Then
                Return feed
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns 0 when no feed matches. Decimal.Round uses banker's rounding, so 35.12349 gives
    ''' 35.123 and 2.0005 gives 2.000.
    ''' </summary>
    Public Shared Function GetFeedItemDryMatterPerc(ByVal feedID As String) As Decimal
        Try
            For Each feed As FeedLibItemCal In _lstFeedLibItem
                If feedID = feed.FeedID Then
                    Return Decimal.Round(feed.DM, 3)
                End If
            Next
            Return 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function GetFeedItemUnitCost(ByVal feedID As String) As Decimal
        Try
            For Each feed As FeedLibItemCal In _lstFeedLibItem
                If feedID = feed.FeedID Then
                    Return Decimal.Round(feed.FeedPrice, 3)
                End If
            Next
            Return 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function GetFeedItemForage(ByVal feedID As String) As Decimal
        Try
            For Each feed As FeedLibItemCal In _lstFeedLibItem
                If feedID = feed.FeedID Then
                    Return Decimal.Round(feed.Forage, 3)
                End If
            Next
            Return 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Removes the feed from the library, then walks every stage of every animal in every group. It
    ''' deletes ration rows that point to this FeedID and are not mix rows. Rows inside mixes are
    ''' not touched.
    ''' </summary>
    Public Shared Function RemoveFeedItem(ByVal feedID As String) As Boolean
        Try
            Dim objRALRANIXGlobal As New RALRANIXGlobal
            ' The library entry is removed before the ration walk, so an exception later in the
            ' walk returns False with the feed already gone and the rations only partly cleaned.
            _lstFeedLibItem.Remove(GetFeedLibraryItemByID(CInt(feedID)))
            For Each objGroupInfo As GroupInfo In objRALRANIXGlobal.Farm.Groups
                For Each objAnimalInfo As AnimalInfo In objGroupInfo.Animals
                    For Each objStageInfo As StageInfo In objAnimalInfo.Stages
                        ' Matches are collected first and removed afterwards, because removing
                        ' from RationItems inside its own For Each would end the enumeration with
                        ' an exception.
                        Dim lstRationInfo As New List(Of RationInfo)
                        For Each objRationInfo As RationInfo In objStageInfo.RationItems
                            If objRationInfo.MixName Is String.Empty And objRationInfo.FeedID = CType(feedID, Double) Then
                                lstRationInfo.Add(objRationInfo)
                            End If
                        Next
                        'remove items from ration
                        For Each objRationInfo As RationInfo In lstRationInfo
                            objStageInfo.RationItems.Remove(objRationInfo)
                        Next
                    Next
                Next
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True and changes nothing when feedID is unknown. Returns False only when another
    ''' feed already has newName. Renaming a feed to its own name is a no-op success. Ration rows
    ''' are not updated here; UpdateRationNameForFeed does that.
    ''' </summary>
    Public Shared Function RenameFeed(feedID As Integer, newName As String) As Boolean
        Dim feed As FeedLibItemCal = GetFeedLibraryItemByID(feedID)
        Dim tmpFeed As FeedLibItemCal = GetFeedLibraryItemByName(newName)
        If feed Is Nothing Then
            Return True
        ElseIf tmpFeed Is Nothing Then
            feed.FeedName = newName
            Return True
        Else
            If Not Object.ReferenceEquals(feed, tmpFeed) Then
                'trying to rename feed to a name that is already used
                Return False
            Else
                'renaming to the same name
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Deep-copies the feed through a binary round trip, so the copy shares no nested objects with
    ''' the source. This needs FeedLibItemCal and everything it holds to be Serializable.
    ''' </summary>
    Public Shared Function DuplicateFeedLibItem(ByVal feedID As Long) As Boolean
        For Each feed As FeedLibItemCal In _lstFeedLibItem
            If feedID = feed.FeedID Then
                'duplicate the feed
                Dim ms As New System.IO.MemoryStream(10000)
                Dim bfmtr As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                bfmtr.Serialize(ms, feed)
                ms.Seek(0, System.IO.SeekOrigin.Begin)
                Dim newFeed As FeedLibItemCal = CType(bfmtr.Deserialize(ms), FeedLibItemCal)
                newFeed.FeedName = "Copy of " & newFeed.FeedName
                ' GetMaxFeedID runs before the Add, so with a top ID of 7 the copy gets 8.
                ' Returning straight after the Add stops the For Each from resuming over a list
                ' that has just changed, which would throw.
                newFeed.FeedID = GetMaxFeedID()
                _lstFeedLibItem.Add(newFeed)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Copies the current library name into every non-mix ration row for this feed after a rename.
    ''' If the feed is missing, the rows get Nothing as their name. Needs _farmInfo to be set.
    ''' </summary>
    Public Shared Sub UpdateRationNameForFeed(ByVal feedId As Long)
        Dim LstRationInfo As List(Of RationInfo) = _farmInfo.RationItems(False)
        For Each objRationInfo As RationInfo In LstRationInfo
            If objRationInfo.MixName Is String.Empty And objRationInfo.FeedID = feedId Then
                objRationInfo.FeedName = GetFeedLibraryFeedName(CInt(feedId))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as UpdateRationNameForFeed, but done for every non-mix ration row, with each row looked
    ''' up by its own FeedID.
    ''' </summary>
    Public Shared Sub UpdateRationNameForAllFeeds()
        Dim LstRationInfo As List(Of RationInfo) = _farmInfo.RationItems(False)
        For Each objRationInfo As RationInfo In LstRationInfo
            If objRationInfo.MixName Is String.Empty Then
                objRationInfo.FeedName = GetFeedLibraryFeedName(objRationInfo.FeedID)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mix ration rows show the mix name with a trailing asterisk, so renaming "Dry Cow" to
    ''' "Lactating" sets FeedName to "Lactating*" and MixName to "Lactating". Returns early when
    ''' either name is String.Empty.
    ''' </summary>
    Public Shared Sub UpdateRationNameForMix(ByVal oldMixName As String, ByVal newMixName As String)
        If oldMixName Is String.Empty Or newMixName Is String.Empty Then Exit Sub
        Dim LstRationInfo As List(Of RationInfo) = _farmInfo.RationItems(False)
        For Each objRationInfo As RationInfo In LstRationInfo
            If objRationInfo.MixName = oldMixName Then
                objRationInfo.FeedName = newMixName + "*"
                objRationInfo.MixName = newMixName
            End If
        Next
    End Sub

    Public Shared Function GetFeedMixes() As List(Of FeedMix)
        Return _lstFeedMixes
    End Function

    ''' <summary>
    ''' Like AddFeedLibraryItem, this trims the name only for the uniqueness check and rejects an
    ''' exact match.
    ''' </summary>
    Public Shared Function AddFeedMix(ByRef objFeedMix As FeedMix) As Boolean
        If GetFeedMixByName(objFeedMix.MixName.Trim) Is Nothing Then
            _lstFeedMixes.Add(objFeedMix)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes the mix and every ration row, in every stage, whose MixName equals the mix's name.
    ''' Rows are collected first for the same enumeration reason as in RemoveFeedItem.
    ''' </summary>
    Public Shared Function RemoveFeedMix(ByRef objFeedMix As FeedMix) As Boolean
        If objFeedMix IsNot Nothing Then
            _lstFeedMixes.Remove(objFeedMix)
            Dim objRALRANIXGlobal As New RALRANIXGlobal
            For Each objGroupInfo As GroupInfo In objRALRANIXGlobal.Farm.Groups
                For Each objAnimalInfo As AnimalInfo In objGroupInfo.Animals
                    For Each objStageInfo As StageInfo In objAnimalInfo.Stages
                        Dim lstRationInfo As New List(Of RationInfo)
                        For Each objRationInfo As RationInfo In objStageInfo.RationItems
                            If objRationInfo.MixName = objFeedMix.MixName Then
                                lstRationInfo.Add(objRationInfo)
                            End If
                        Next
                        'remove items from ration
                        For Each objRationInfo As RationInfo In lstRationInfo
                            objStageInfo.RationItems.Remove(objRationInfo)
                        Next
                    Next
                Next
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Ration rows must be renamed before MixName changes, because UpdateRationNameForMix finds
    ''' them by the old name. Renaming to the mix's own name succeeds without changes; a name held
    ''' by another mix returns False.
    ''' </summary>
    Public Shared Function RenameFeedMix(ByRef objFeedMix As FeedMix, ByVal newName As String) As Boolean

        If GetFeedMixByName(newName) Is Nothing Then
            UpdateRationNameForMix(objFeedMix.MixName, newName)
            objFeedMix.MixName = newName
            Return True
        ElseIf Object.ReferenceEquals(GetFeedMixByName(newName), objFeedMix) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function GetFeedMixByName(mixName As String) As FeedMix
        For Each mix As FeedMix In _lstFeedMixes
            If (mixName = mix.MixName) Then
                Return mix
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Tries "New Mix", then "New Mix 1", "New Mix 2" and so on. With "New Mix" and "New Mix 1"
    ''' taken, the loop sets _tmpName to "New Mix 1" and then to "New Mix 2", and returns the
    ''' latter. The candidate sits in the Shared _tmpName because the Exists predicate receives only
    ''' the mix.
    ''' </summary>
    Public Shared Function GetNextFeedMixName() As String
        Dim defName As String = "New Mix"
        _tmpName = defName
        Dim seq As Integer = 1
        Do While (_lstFeedMixes.Exists(AddressOf IsNameUsed))
            _tmpName = defName + " " + seq.ToString
            seq = seq + 1
        Loop
        Return _tmpName
    End Function

    ''' <summary>
    ''' Compares with the candidate that GetNextFeedMixName last set, using exact, case-sensitive
    ''' equality.
    ''' </summary>
    Private Shared Function IsNameUsed(mix As FeedMix) As Boolean
        If (mix.MixName = _tmpName) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Property Parameters() As Parameters
        Get
            Return _parameters
        End Get
        Set(ByVal value As Parameters)
            _parameters = value
        End Set
    End Property
    Public Property OpenParameters() As Parameters
        Get
            Return _openParameters
        End Get
        Set(ByVal value As Parameters)
            _openParameters = value
        End Set
    End Property

    Public Property FileProperties() As FileProperties
        Get
            Return _fileProperties
        End Get
        Set(ByVal value As FileProperties)
            _fileProperties = value
        End Set
    End Property
    ''' <summary>
    ''' Converts the farm and then each library feed, and clears each feed's isCalcDone flag.
    ''' _farmInfo must be set first.
    ''' </summary>
    Public Sub ConvertUnits()
        _farmInfo.ConvertUnits()
        For Each feed As FeedLibItemCal In _lstFeedLibItem
            feed.ConvertUnits()
            feed.isCalcDone = False
        Next
    End Sub
    'Converts Energy Units for global variables
    Public Sub ConvertEnergyUnits()
        ' Unlike ConvertUnits, this converts only library feeds and leaves the farm untouched.
        For Each feed As FeedLibItemCal In _lstFeedLibItem
            feed.ConvertEnergyUnits()
            feed.isCalcDone = False
        Next
    End Sub

End Class

<Serializable()> _
Public Class RALRANIXSettings
    ''' <summary>
    ''' Shared, so settings loaded through any instance are seen by all. The parameterless
    ''' constructor keeps whatever was loaded earlier.
    ''' </summary>
    Private Shared objUserSettings As UserSettings

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Replaces the shared settings for every instance; LoadData is passed through to UserSettings.
    ''' </summary>
    Public Sub New(ByVal LoadData As Boolean)
        objUserSettings = New UserSettings(LoadData)
    End Sub
    Public Property UserSettings As UserSettings
        Get
            Return objUserSettings
        End Get
        Set(ByVal value As UserSettings)
            objUserSettings = value
        End Set
    End Property
End Class
