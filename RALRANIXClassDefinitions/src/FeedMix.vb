' Holds a feed mix as a list of ingredient feeds and works out the mix's nutrient composition,
' fractional degradation rates and RUP amino-acid profile from them. CalculateMixComposition
' builds MixComposition once, from the Decimal properties of FeedLibItemCal. It then fills the
' values in passes: first per-DM values as dry-matter-weighted sums over the ingredients, then
' ratios against the cached per-DM totals, then the as-fed and remaining units, and last
' CalculateKds. Each pass picks its entries through FilterProperties_ByUnit, which reads the
' private FilterUnit field, so FilterUnit must be set just before every FindAll. The results feed
' CreateOptimizerMixComposition and ConvertToFeed, which turns the mix into a new library feed by
' copying values by property name.
Imports System.Windows.Forms

''' <summary>
''' Represents a feedmix.
''' </summary>
<Serializable()>
Public Class FeedMix

    ''' <summary>
    ''' Gives the mix a generated name and default settings. Kp starts at 3.33 and is the base rate
    ''' that CalculateKds scales by each ingredient's Bqk. AdjMixkp and AF stay 0 until CalculateKds
    ''' has run at least once.
    ''' </summary>
    Public Sub New()
        MixName = RALRANIXGlobal.GetNextFeedMixName()
        IngredientFeeds.Clear()
        MixComposition.Clear()
        OptimizerMixComposition.Clear()
        Kp = 3.33
        AdjMixkp = 0
        AF = 0
        Notes = ""
        ' When False, Leu, Ile and Val in % CP are put against total CP rather than against CP
        ' minus NPN.
        AdjBCAAforTP = False
    End Sub

#Region " Public '' "

    ''' <summary>
    ''' Gets or sets the mix name.
    ''' </summary>
    ''' <value>The mix name.</value>
    <Xml.Serialization.XmlAttribute()>
    Public Property MixName() As String

    ''' <summary>
    ''' Gets or sets Kp. (kp is fractional rumen output rate, in units of hour−1, Bqk is the dietary concentration
    '''                       (in units of kg/kg of dietary DM), and CHO is the dietary content
    '''                       (in units of kg/kg DM))
    ''' </summary>
    <Xml.Serialization.XmlAttribute()>
    Public Property Kp() As Decimal

    ''' <summary>
    ''' Gets or sets AdjBCAAforTP
    ''' </summary>
    ''' <value>AdjBCAAforTP</value>
    <Xml.Serialization.XmlAttribute()>
    Public Property AdjBCAAforTP() As Boolean

#Region "Ingredient Feeds"

    ''' <summary>
    ''' Gets a list the Feeds belonging to the FeedMix.
    ''' </summary>
    ''' <value>List of the FeedIngredient belonging to the FeedMix</value>
    <Xml.Serialization.XmlArrayItem(ElementName:="Feed", Type:=GetType(FeedIngredient))>
    <Xml.Serialization.XmlArray(ElementName:="IngredientFeeds")>
    Public ReadOnly Property IngredientFeeds() As New List(Of FeedIngredient)

#End Region

#Region "Mix Properties"

    '''<summary>
    ''' Gets a list the nutritional Composition of the FeedMix as calculated with all feeds and amounts
    ''' </summary>
    ''' <value>List of FeedMixProperty belonging to the FeedMix</value>
    <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property MixComposition() As New List(Of FeedMixProperty)

    '''<summary>
    ''' Gets a list the nutritional Composition of the FeedMix as selected for the optimizer
    ''' </summary>
    ''' <value>List of FeedMixProperty belonging to the FeedMix</value>
    <Xml.Serialization.XmlArrayItem(ElementName:="FeedMixProperty", Type:=GetType(FeedMixProperty))>
    <Xml.Serialization.XmlArray(ElementName:="OptimizerMixComposition")>
    Public ReadOnly Property OptimizerMixComposition() As New List(Of FeedMixProperty)

    '''<summary>
    ''' Gets a list the nutritional Composition of the FeedMix derived from the original feed library properties
    ''' </summary>
    ''' <value>List of FeedMixProperty belonging to the FeedMix</value>
    <Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property MixFeedLibraryProperties() As List(Of FeedMixProperty)

        Get
            ' Builds a new list on every read, holding only entries whose FeedLibraryProperty flag
            ' is set, so adding to or removing from the returned list does not change
            ' MixComposition.
            Return MixComposition.FindAll(AddressOf FilterProperties_OriginalFeedLibraryItems)
        End Get

    End Property

    '''<summary>
    ''' Gets a list the nutritional Composition of the FeedMix as selected for the optimizer
    ''' </summary>
    ''' <value>List of FeedMixProperty belonging to the FeedMix</value>
    <Xml.Serialization.XmlArrayItem(ElementName:="FeedMixProperty", Type:=GetType(FeedMixProperty))>
    <Xml.Serialization.XmlArray(ElementName:="FilteredMixComposition")>
    Public ReadOnly Property FilteredMixComposition() As List(Of FeedMixProperty)

        Get
            ' Recomputed on every read through FilterProperties_Optimizer, so it follows the
            ' current MixComposition and is empty until PopulateMixProperties has filled that
            ' list.
            Return MixComposition.FindAll(AddressOf FilterProperties_Optimizer)
        End Get

    End Property

    ''' <summary>
    ''' Gets or sets the Adjusted Mix kp
    ''' </summary>
    ''' <value>AdjMixkp</value>
    <Xml.Serialization.XmlAttribute()>
    Public Property AdjMixkp() As Decimal

    ''' <summary>
    ''' Gets or sets the Adjusted AF
    ''' </summary>
    ''' <value>AF</value>
    <Xml.Serialization.XmlAttribute()>
    Public Property AF() As Decimal

    ''' <summary>
    ''' Gets or sets the FeedMix notes.
    ''' </summary>
    ''' <value>The notes.</value>
    <Xml.Serialization.XmlAttribute()>
    Public Property Notes() As String

#End Region

#End Region

#Region "Public Methods "
    ''' <summary>
    ''' Adds the ingredient only when no existing one has both the same FeedID and the same
    ''' FeedName. A duplicate is left out and the user is told through an information message box,
    ''' which is why this class imports Windows Forms.
    ''' </summary>
    Public Function AddFeedIngredient(feedIngredient As FeedIngredient) As Boolean
        If GetFeedIngredient(CInt(feedIngredient.FeedID), feedIngredient.FeedName) Is Nothing Then
            IngredientFeeds.Add(feedIngredient)
        Else
            MessageBox.Show("The selected feed '" & feedIngredient.FeedName & "' is already in the mix.", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Function

    ''' <summary>
    ''' Linear search that returns the first ingredient whose ID and name both match, or Nothing
    ''' when none does. Because both must match, the same ID under another name counts as a
    ''' different feed.
    ''' </summary>
    Public Function GetFeedIngredient(ByVal feedID As Integer, ByVal feedName As String) As FeedIngredient
        For Each feedIngredient In IngredientFeeds
            If feedID = feedIngredient.FeedID And feedName = feedIngredient.FeedName Then
                Return feedIngredient
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes the first ingredient matching both ID and name and returns True, or returns False
    ''' when nothing matches.
    ''' </summary>
    Public Function RemoveFeedIngredient(ByVal feedID As Integer, ByVal feedName As String) As Boolean
        For Each feedIngredient In IngredientFeeds
            If feedID = feedIngredient.FeedID And feedName = feedIngredient.FeedName Then
                ' Returning right after Remove keeps the For Each from moving on over the changed
                ' list, which would throw on the next step.
                IngredientFeeds.Remove(feedIngredient)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Get MixProperties derived from FeedLibraryItem.ComplexPropertyNames
    ''' A FeedMixProperty for each Complex-FeedLibraryItem-Property
    ''' </summary>
    Private Sub PopulateMixProperties()

        ' MixComposition is marked XmlIgnore, so after a mix is loaded it is empty and gets
        ' rebuilt here. Once filled it is kept, and later calls only refresh the values of the
        ' existing entries.
        If MixComposition.Count > 0 Then
            Exit Sub ' Get MixProperties only once
        End If

        MixComposition.Clear()

        Dim priceProp As Boolean = False
        ' Reflects over FeedLibItemCal, so the mix gets one entry per qualifying property of that
        ' type. The same names are later read back from each ingredient and written onto a new
        ' feed in ConvertToFeed. GetProperties does not promise an order, so entries must be
        ' looked up by name, not by position.
        Dim complexProperties() As Reflection.PropertyInfo = GetType(FeedLibItemCal).GetProperties

        For Each complexProperty As Reflection.PropertyInfo In complexProperties

            With complexProperty

                ' Only Decimal properties become mix entries, and the identifying fields are also
                ' kept out by name.
                If (.Name <> "ID" And .Name <> "FeedName" And .Name <> "FeedType" And .Name <> "FeedID" And .PropertyType = Type.GetType("System.Decimal")) Then

                    If .Name = "FeedPrice" Then
                        priceProp = True
                    End If

                    ' Only the name and price flag are passed in, so the unit that the later
                    ' filters test comes from FeedMixProperty itself.
                    MixComposition.Add(New FeedMixProperty(complexProperty.Name, priceProp))
                End If

            End With

        Next

    End Sub

    ''' <summary>
    ''' Calculate the Propteries of the FeedMix
    ''' </summary>
    Public Sub CalculateMixComposition()

        ' Order matters here. The % DM pass fills the cached *_DM fields that every later ratio
        ' pass and CalculateKds read. Each pass also sets FilterUnit just before its FindAll,
        ' because FilterProperties_ByUnit reads that field.
        Dim mixProperty As Decimal = 0
        Dim CurrentFeedIngredient As FeedIngredient

        ' Creates the property list on first use. On later calls the existing entries are kept and
        ' only their values are worked out again.
        PopulateMixProperties()

        FilterUnit = "% DM"

        ' Each % DM value is a sum of ingredient values weighted by DryMatterPercent/100. For
        ' example, two ingredients at 60 and 40 DryMatterPercent with CP 20 and 10 give 0.6*20 +
        ' 0.4*10 = 16.
        For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)

            ' Reset first because the inner loop adds with +=. Without the reset, a second call
            ' would add onto the previous result.
            p.Value = 0

            For Each CurrentFeedIngredient In IngredientFeeds

                ' An ingredient whose fractions have not yet been calculated is calculated here,
                ' before any of its values are read.
                If CurrentFeedIngredient.isCalcDone = False Then
                    CurrentFeedIngredient.Calculate_RALRANIX_Fractions()
                End If

                'Use reflection to populate property
                mixProperty = CType(GetType(FeedLibItemCal).GetProperty(p.Name).GetValue(CurrentFeedIngredient, Nothing), Decimal)

                ' The value is read through FeedLibItemCal's property definition, so every entry
                ' name must exist on that type. PopulateMixProperties guarantees this by building
                ' the list from it.
                p.Value += CurrentFeedIngredient.DryMatterPercent / 100 * mixProperty

            Next

            ' Rounds to three decimals with FormatNumber, with digit grouping turned off so the
            ' text converts back to a number without thousands separators.
            p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            ' Caches each per-DM total in a private field by name, so the ratio passes below and
            ' CalculateKds can use it without searching the list. A field whose name never shows
            ' up among the % DM entries keeps what it held before, which is zero for a new mix.
            Select Case p.Name
                Case "CHO_A1_DM"
                    _CHO_A1_DM = p.Value
                Case "CHO_A2_DM"
                    _CHO_A2_DM = p.Value
                Case "CHO_A3_DM"
                    _CHO_A3_DM = p.Value
                Case "CHO_A4_DM"
                    _CHO_A4_DM = p.Value
                Case "CHO_B1_DM"
                    _CHO_B1_DM = p.Value
                Case "CHO_B2_DM"
                    _CHO_B2_DM = p.Value
                Case "CHO_B3_DM"
                    _CHO_B3_DM = p.Value
                Case "CHO_C_DM"
                    _CHO_C_DM = p.Value
                Case "CHO_Total"
                    _CHO_DM = p.Value
                Case "EE"
                    _EE_DM = p.Value
                Case "TFA_DM"
                    _TFA_DM = p.Value
                Case "Glycerol"
                    _Glycerol_DM = p.Value
                Case "Pigment"
                    _Pigments_DM = p.Value
                Case "C12_0_DM"
                    _C12_0_DM = p.Value
                Case "C14_0_DM"
                    _C14_0_DM = p.Value
                Case "C16_0_DM"
                    _C16_0_DM = p.Value
                Case "C16_1_DM"
                    _C16_1_DM = p.Value
                Case "C18_0_DM"
                    _C18_0_DM = p.Value
                Case "C18_1_c_DM"
                    _C18_1_c_DM = p.Value
                Case "C18_1_t_DM"
                    _C18_1_t_DM = p.Value
                Case "C18_2_DM"
                    _C18_2_DM = p.Value
                Case "C18_3_DM"
                    _C18_3_DM = p.Value
                Case "OtherLipids_DM"
                    _Other_Lipids_DM = p.Value
                Case "Ash"
                    _Ash_DM = p.Value
                Case "Ca"
                    _Ca_DM = p.Value
                Case "P"
                    _P_DM = p.Value
                Case "Mg"
                    _Mg_DM = p.Value
                Case "K"
                    _K_DM = p.Value
                Case "S"
                    _S_DM = p.Value
                Case "Cl"
                    _Cl_DM = p.Value
                Case "Na"
                    _Na_DM = p.Value
                Case "Fe"
                    _Fe_DM = p.Value
                Case "Zn"
                    _Zn_DM = p.Value
                Case "Cu"
                    _Cu_DM = p.Value
                Case "Mn"
                    _Mn_DM = p.Value
                Case "Se"
                    _Se_DM = p.Value
                Case "Co"
                    _Co_DM = p.Value
                Case "I"
                    _I_DM = p.Value
                Case "Cr"
                    _Cr_DM = p.Value
                Case "CP"
                    _CP_DM = p.Value
                Case "SP_DM"
                    _SP_DM = p.Value
                Case "NPN_DM"
                    _NPN_DM = p.Value
                Case "NDIP_DM"
                    _NDIP_DM = p.Value
                Case "ADIP_DM"
                    _ADIP_DM = p.Value
                Case "Leu_DM"
                    _Leu_DM = p.Value
                Case "Ile_DM"
                    _Ile_DM = p.Value
                Case "Val_DM"
                    _Val_DM = p.Value
                Case "Prot_A_DM"
                    _Prot_A_DM = p.Value
                Case "Prot_B1_DM"
                    _Prot_B1_DM = p.Value
                Case "Prot_B2_DM"
                    _Prot_B2_DM = p.Value
                Case "Prot_B3_DM"
                    _Prot_B3_DM = p.Value
                Case "Prot_C_DM"
                    _Prot_C_DM = p.Value
                Case "Acetic"
                    _Ac_DM = p.Value
                Case "Propionic"
                    _Prop_DM = p.Value
                Case "Butyric"
                    _But_DM = p.Value
                Case "Lactic"
                    _Lact_DM = p.Value
                Case "OtherOA"
                    _OtherOA_DM = p.Value
                Case "Sugars"
                    _Sugars_DM = p.Value
                Case "Starch"
                    _Starch_DM = p.Value
                Case "SF"
                    _SF_DM = p.Value
                Case "NDF"
                    _NDF_DM = p.Value
                Case "ADF"
                    _ADF_DM = p.Value
                Case "Lignin_DM"
                    _Lignin_DM = p.Value
                Case "peNDF_DM"
                    _peNDF_DM = p.Value
                Case "NFC"
                    _NFC_DM = p.Value
                Case "AdjNDF_DM"
                    _AdjNDF_DM = p.Value
                Case "TCT"
                    _TCT_DM = p.Value
                Case "SCT_DM"
                    _SCT_DM = p.Value
                Case "PCT_DM"
                    _PCT_DM = p.Value
                Case "FCT"
                    _FCT_DM = p.Value
            End Select

        Next

        'do other calculations based on *_DM fractions
        'CP
        If _CP_DM <> 0 Then

            ' With CP above zero, each % CP entry is its per-DM amount as a share of CP. With the
            ' example CP of 16 and SP_DM of 5, SP = 5*100/16 = 31.25. Entries of this unit not
            ' named below keep their current value and are only rounded again.
            FilterUnit = "% CP"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                Select Case p.Name
                    Case "SP"
                        p.Value = (_SP_DM * 100) / _CP_DM
                    Case "NPN_CP"
                        p.Value = (_NPN_DM * 100) / _CP_DM
                    Case "NDIP"
                        p.Value = (_NDIP_DM * 100) / _CP_DM
                    Case "ADIP"
                        p.Value = (_ADIP_DM * 100) / _CP_DM
                    Case "Prot_A_CP"
                        p.Value = (_Prot_A_DM * 100) / _CP_DM
                    Case "Prot_B1_CP"
                        p.Value = (_Prot_B1_DM * 100) / _CP_DM
                    Case "Prot_B2_CP"
                        p.Value = (_Prot_B2_DM * 100) / _CP_DM
                    Case "Prot_B3_CP"
                        p.Value = (_Prot_B3_DM * 100) / _CP_DM
                    Case "Prot_C_CP"
                        p.Value = (_Prot_C_DM * 100) / _CP_DM
                    Case "Leu_CP"

                        ' With AdjBCAAforTP the three branched-chain entries are put against CP
                        ' minus NPN. Leu_DM 1.2, CP 16 and NPN 4 give 1.2*100/12 = 10 rather than
                        ' 7.5. When NPN is at least CP the value is set to 0, so there is no
                        ' division by zero or by a negative.
                        If AdjBCAAforTP Then

                            If _CP_DM - _NPN_DM > 0 Then
                                p.Value = (_Leu_DM * 100) / (_CP_DM - _NPN_DM)
                            Else
                                p.Value = 0
                            End If

                        Else
                            p.Value = (_Leu_DM * 100) / _CP_DM
                        End If

                    Case "Ile_CP"

                        If AdjBCAAforTP Then

                            If _CP_DM - _NPN_DM > 0 Then
                                p.Value = (_Ile_DM * 100) / (_CP_DM - _NPN_DM)
                            Else
                                p.Value = 0
                            End If

                        Else
                            p.Value = (_Ile_DM * 100) / _CP_DM
                        End If

                    Case "Val_CP"

                        If AdjBCAAforTP Then

                            If _CP_DM - _NPN_DM > 0 Then
                                p.Value = (_Val_DM * 100) / (_CP_DM - _NPN_DM)
                            Else
                                p.Value = 0
                            End If

                        Else
                            p.Value = (_Val_DM * 100) / _CP_DM
                        End If

                End Select

                p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            Next
        Else
            ' With no CP, every % CP entry is set to 0 instead of dividing by zero. Each ratio
            ' block below uses the same zero fallback for its own denominator.
            FilterUnit = "% CP"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                p.Value = FormatNumber(0, 3, , , TriState.False)
            Next
        End If


        'SP
        If _SP_DM <> 0 Then
            ' NPN is put against soluble protein here, apart from NPN_CP above, which uses CP. For
            ' example, NPN_DM 4 and SP_DM 5 give 80.
            FilterUnit = "% SP"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                Select Case p.Name
                    Case "NPN"
                        p.Value = (_NPN_DM * 100) / _SP_DM
                End Select

                p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            Next
        Else
            FilterUnit = "% SP"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                p.Value = FormatNumber(0, 3, , , TriState.False)
            Next
        End If

        'NFC
        If _NFC_DM <> 0 Then
            ' Organic acids, Sugars, Starch, SF and the CHO A1 to B2 fractions are given as shares
            ' of NFC. For example, Starch_DM 20 in NFC_DM 40 gives 50.
            FilterUnit = "% NFC"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                Select Case p.Name
                    Case "Acetic_NFC"
                        p.Value = (_Ac_DM * 100) / _NFC_DM
                    Case "Propionic_NFC"
                        p.Value = (_Prop_DM * 100) / _NFC_DM
                    Case "Butyric_NFC"
                        p.Value = (_But_DM * 100) / _NFC_DM
                    Case "Lactic_NFC"
                        p.Value = (_Lact_DM * 100) / _NFC_DM
                    Case "OtherOA_NFC"
                        p.Value = (_OtherOA_DM * 100) / _NFC_DM
                    Case "Sugars_NFC"
                        p.Value = (_Sugars_DM * 100) / _NFC_DM
                    Case "Starch_NFC"
                        p.Value = (_Starch_DM * 100) / _NFC_DM
                    Case "SF_NFC"
                        p.Value = (_SF_DM * 100) / _NFC_DM
                    Case "CHO_A1_NFC"
                        p.Value = (_CHO_A1_DM * 100) / _NFC_DM
                    Case "CHO_A2_NFC"
                        p.Value = (_CHO_A2_DM * 100) / _NFC_DM
                    Case "CHO_A3_NFC"
                        p.Value = (_CHO_A3_DM * 100) / _NFC_DM
                    Case "CHO_A4_NFC"
                        p.Value = (_CHO_A4_DM * 100) / _NFC_DM
                    Case "CHO_B1_NFC"
                        p.Value = (_CHO_B1_DM * 100) / _NFC_DM
                    Case "CHO_B2_NFC"
                        p.Value = (_CHO_B2_DM * 100) / _NFC_DM
                End Select

                p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            Next
        Else
            FilterUnit = "% NFC"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                p.Value = FormatNumber(0, 3, , , TriState.False)
            Next
        End If

        'NDF
        If _NDF_DM <> 0 Then
            ' Lignin, peNDF and the CHO B3 and C fractions are given as shares of NDF. For
            ' example, Lignin_DM 3 in NDF_DM 30 gives 10.
            FilterUnit = "% NDF"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                Select Case p.Name
                    Case "Lignin"
                        p.Value = (_Lignin_DM * 100) / _NDF_DM
                    Case "peNDF"
                        p.Value = (_peNDF_DM * 100) / _NDF_DM
                    Case "CHO_B3_NDF"
                        p.Value = (_CHO_B3_DM * 100) / _NDF_DM
                    Case "CHO_C_NDF"
                        p.Value = (_CHO_C_DM * 100) / _NDF_DM
                End Select

                p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            Next
        Else
            FilterUnit = "% NDF"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                p.Value = FormatNumber(0, 3, , , TriState.False)
            Next
        End If

        'CHO
        If _CHO_DM <> 0 Then
            ' Every CHO fraction, plus NDF, NFC and AdjNDF, is given as a share of total CHO. That
            ' total is cached from the entry named CHO_Total.
            FilterUnit = "% CHO"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                Select Case p.Name
                    Case "NDF_CHO"
                        p.Value = (_NDF_DM * 100) / _CHO_DM
                    Case "NFC_CHO"
                        p.Value = (_NFC_DM * 100) / _CHO_DM
                    Case "AdjNDF_CHO"
                        p.Value = (_AdjNDF_DM * 100) / _CHO_DM
                    Case "CHO_A1_CHO"
                        p.Value = (_CHO_A1_DM * 100) / _CHO_DM
                    Case "CHO_A2_CHO"
                        p.Value = (_CHO_A2_DM * 100) / _CHO_DM
                    Case "CHO_A3_CHO"
                        p.Value = (_CHO_A3_DM * 100) / _CHO_DM
                    Case "CHO_A4_CHO"
                        p.Value = (_CHO_A4_DM * 100) / _CHO_DM
                    Case "CHO_B1_CHO"
                        p.Value = (_CHO_B1_DM * 100) / _CHO_DM
                    Case "CHO_B2_CHO"
                        p.Value = (_CHO_B2_DM * 100) / _CHO_DM
                    Case "CHO_B3_CHO"
                        p.Value = (_CHO_B3_DM * 100) / _CHO_DM
                    Case "CHO_C_CHO"
                        p.Value = (_CHO_C_DM * 100) / _CHO_DM
                End Select

                p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            Next
        Else
            FilterUnit = "% CHO"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                p.Value = FormatNumber(0, 3, , , TriState.False)
            Next
        End If

        'TCT
        If _TCT_DM <> 0 Then
            ' SCT, PCT and FCT are given as shares of TCT. With SCT_DM 2 and TCT_DM 4, SCT is 50.
            FilterUnit = "% TCT"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                Select Case p.Name
                    Case "SCT"
                        p.Value = (_SCT_DM * 100) / _TCT_DM
                    Case "PCT"
                        p.Value = (_PCT_DM * 100) / _TCT_DM
                    Case "FCT"
                        p.Value = (_FCT_DM * 100) / _TCT_DM
                End Select

                p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            Next
        Else
            FilterUnit = "% TCT"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                p.Value = FormatNumber(0, 3, , , TriState.False)
            Next
        End If

        'Minerals
        If _Ash_DM <> 0 Then
            ' Each mineral is given as a share of Ash. For example, Ca_DM 0.8 in Ash_DM 8 gives
            ' 10.
            FilterUnit = "% Ash"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                Select Case p.Name

                    Case "Ca_Ash"
                        p.Value = (_Ca_DM * 100) / _Ash_DM
                    Case "P_Ash"
                        p.Value = (_P_DM * 100) / _Ash_DM
                    Case "Mg_Ash"
                        p.Value = (_Mg_DM * 100) / _Ash_DM
                    Case "K_Ash"
                        p.Value = (_K_DM * 100) / _Ash_DM
                    Case "S_Ash"
                        p.Value = (_S_DM * 100) / _Ash_DM
                    Case "Cl_Ash"
                        p.Value = (_Cl_DM * 100) / _Ash_DM
                    Case "Na_Ash"
                        p.Value = (_Na_DM * 100) / _Ash_DM
                    Case "Fe_Ash"
                        p.Value = (_Fe_DM * 100) / _Ash_DM
                    Case "Zn_Ash"
                        p.Value = (_Zn_DM * 100) / _Ash_DM
                    Case "Cu_Ash"
                        p.Value = (_Cu_DM * 100) / _Ash_DM
                    Case "Mn_Ash"
                        p.Value = (_Mn_DM * 100) / _Ash_DM
                    Case "Se_Ash"
                        p.Value = (_Se_DM * 100) / _Ash_DM
                    Case "Co_Ash"
                        p.Value = (_Co_DM * 100) / _Ash_DM
                    Case "I_Ash"
                        p.Value = (_I_DM * 100) / _Ash_DM
                    Case "Cr_Ash"
                        p.Value = (_Cr_DM * 100) / _Ash_DM

                End Select

                p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            Next
        Else
            FilterUnit = "% Ash"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                p.Value = FormatNumber(0, 3, , , TriState.False)
            Next
        End If

        'EE
        If _EE_DM <> 0 Then
            ' TFA, Glycerol, Pigment, each fatty acid and OtherLipids are given as shares of EE.
            FilterUnit = "% EE"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                Select Case p.Name

                    Case "TFA"
                        p.Value = (_TFA_DM * 100) / _EE_DM
                    Case "Glycerol_EE"
                        p.Value = (_Glycerol_DM * 100) / _EE_DM
                    Case "Pigment_EE"
                        p.Value = (_Pigments_DM * 100) / _EE_DM
                    Case "C12_0_EE"
                        p.Value = (_C12_0_DM * 100) / _EE_DM
                    Case "C14_0_EE"
                        p.Value = (_C14_0_DM * 100) / _EE_DM
                    Case "C16_0_EE"
                        p.Value = (_C16_0_DM * 100) / _EE_DM
                    Case "C16_1_EE"
                        p.Value = (_C16_1_DM * 100) / _EE_DM
                    Case "C18_0_EE"
                        p.Value = (_C18_0_DM * 100) / _EE_DM
                    Case "C18_1_c_EE"
                        p.Value = (_C18_1_c_DM * 100) / _EE_DM
                    Case "C18_1_t_EE"
                        p.Value = (_C18_1_t_DM * 100) / _EE_DM
                    Case "C18_2_EE"
                        p.Value = (_C18_2_DM * 100) / _EE_DM
                    Case "C18_3_EE"
                        p.Value = (_C18_3_DM * 100) / _EE_DM
                    Case "OtherLipids_EE"
                        p.Value = (_Other_Lipids_DM * 100) / _EE_DM

                End Select

                p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            Next
        Else
            FilterUnit = "% EE"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                p.Value = FormatNumber(0, 3, , , TriState.False)
            Next
        End If

        'TFA
        If _TFA_DM <> 0 Then
            ' The same fatty acids are given again as shares of TFA. Whenever TFA is below EE and
            ' both are positive, each of these values is larger than its _EE counterpart.
            FilterUnit = "% TFA"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                Select Case p.Name

                    Case "C12_0"
                        p.Value = (_C12_0_DM * 100) / _TFA_DM
                    Case "C14_0"
                        p.Value = (_C14_0_DM * 100) / _TFA_DM
                    Case "C16_0"
                        p.Value = (_C16_0_DM * 100) / _TFA_DM
                    Case "C16_1"
                        p.Value = (_C16_1_DM * 100) / _TFA_DM
                    Case "C18_0"
                        p.Value = (_C18_0_DM * 100) / _TFA_DM
                    Case "C18_1_c"
                        p.Value = (_C18_1_c_DM * 100) / _TFA_DM
                    Case "C18_1_t"
                        p.Value = (_C18_1_t_DM * 100) / _TFA_DM
                    Case "C18_2"
                        p.Value = (_C18_2_DM * 100) / _TFA_DM
                    Case "C18_3"
                        p.Value = (_C18_3_DM * 100) / _TFA_DM
                    Case "OtherLipids"
                        p.Value = (_Other_Lipids_DM * 100) / _TFA_DM

                End Select

                p.Value = FormatNumber(p.Value, 3, , , TriState.False)

            Next
        Else
            FilterUnit = "% TFA"
            For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)
                p.Value = FormatNumber(0, 3, , , TriState.False)
            Next
        End If

        '% as fed
        FilterUnit = "% as fed"

        ' Every % as fed entry gets the same value: the mix's dry matter as a percentage of its
        ' as-fed weight. Ingredients with DryMatterAmount 6 and 4 and AsFedAmount 10 and 10 give
        ' 10*100/20 = 50. The sums are kept as Single, not Decimal.
        For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)

            p.Value = 0
            Dim sum_asFed As Single = 0
            Dim sum_DM As Single = 0

            For Each ingr As FeedIngredient In IngredientFeeds
                sum_DM += CSng(ingr.DryMatterAmount)
                sum_asFed += CSng(ingr.AsFedAmount)
            Next

            ' An empty mix or a zero as-fed total leaves 0 instead of dividing by zero.
            If sum_asFed > 0 Then

                p.Value = (sum_DM * 100) / sum_asFed

            End If

            p.Value = FormatNumber(p.Value, 3, , , TriState.False)

        Next

        'rest
        FilterUnit = "Rest"

        ' Rest matches every entry whose unit is none of the units listed in
        ' FilterProperties_ByUnit, and sums it with the same DM weighting as the % DM pass. It
        ' does not call Calculate_RALRANIX_Fractions, so it reads ingredients as the % DM pass
        ' left them.
        For Each p As FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)

            p.Value = 0

            For Each CurrentFeedIngredient In IngredientFeeds

                'Use reflection to populate property
                mixProperty = CType(GetType(FeedLibItemCal).GetProperty(p.Name).GetValue(CurrentFeedIngredient, Nothing), Decimal)

                p.Value += CurrentFeedIngredient.DryMatterPercent / 100 * mixProperty

            Next

            p.Value = FormatNumber(p.Value, 3, , , TriState.False)

        Next

        ' Runs last because it reads Kp and the cached per-DM fraction totals. Its kd and % RUP
        ' results are the final values for those entries.
        CalculateKds()

    End Sub


    ''' <summary>
    ''' Appends the current optimizer selection to whatever OptimizerMixComposition already holds,
    ''' without clearing it. The values are those left by the last CalculateMixComposition.
    ''' </summary>
    Public Sub CreateOptimizerMixComposition()
        For Each ComplexProperty In FilteredMixComposition
            OptimizerMixComposition.Add(ComplexProperty)
        Next
    End Sub

    ''' <summary>
    ''' For each ingredient, computes how much of each CHO and protein fraction is degraded against
    ''' its own adjusted output rate, and sums these over the mix. It then turns the sums back into
    ''' mix-level kd values and converts the RUP and amino-acid totals into shares of RUP. It also
    ''' sets AdjMixkp and AF.
    ''' </summary>
    Private Sub CalculateKds()

        '--------------------------------------------------------------------------
        '      Calculate Mix Fractional Degradation Rates
        '
        '      The calculations of fraction degradation rates of carbohydrate fractions were modified from 
        '      Mertens, D.R. 2009. Regulation of forage intake. In: G.C. Fahey, M.C. Collins, 
        '      D.R. Mertens, and L.E. Moser (ed.) Forage quality, evaluation, and utilization. American Society of Agronomy, Madison,WI. 
        '      p. 450–493.
        '--------------------------------------------------------------------------

        Dim Bqk, M1, ingrRUP, Bqk_total As Decimal
        Dim kd_CHO_A1_total As Decimal = 0
        Dim kd_CHO_A2_total As Decimal = 0
        Dim kd_CHO_A3_total As Decimal = 0
        Dim kd_CHO_A4_total As Decimal = 0
        Dim kd_CHO_B1_total As Decimal = 0
        Dim kd_CHO_B2_total As Decimal = 0
        Dim kd_CHO_B3_total As Decimal = 0
        Dim kd_CHO_C_total As Decimal = 0
        Dim kd_Prot_A_total As Decimal = 0
        Dim kd_Prot_B1_total As Decimal = 0
        Dim kd_Prot_B2_total As Decimal = 0
        Dim kd_Prot_B3_total As Decimal = 0
        ' _RUPtotal and the amino-acid totals collect each ingredient's RUP and the amino acids in
        ' it, all already weighted by the ingredient's DM share.
        Dim _RUPtotal As Decimal = 0
        Dim _TotalLeu As Decimal = 0
        Dim _TotalIle As Decimal = 0
        Dim _TotalVal As Decimal = 0
        Dim _TotalMet As Decimal = 0
        Dim _TotalLys As Decimal = 0
        Dim _TotalArg As Decimal = 0
        Dim _TotalThr As Decimal = 0
        Dim _TotalHis As Decimal = 0
        Dim _TotalPhe As Decimal = 0
        Dim _TotalTrp As Decimal = 0

        For Each ingredient As FeedIngredient In IngredientFeeds

            ' These hold one ingredient's degraded amount per fraction. If a formula below throws,
            ' that assignment is skipped.
            Dim kd_CHO_A1, kd_CHO_A2, kd_CHO_A3, kd_CHO_A4, kd_CHO_B1, kd_CHO_B2, kd_CHO_B3, kd_Prot_A, kd_Prot_B1, kd_Prot_B2, kd_Prot_B3 As Decimal

            ' DryMatterPercent is used as the ingredient's share of mix DM in percent, the same
            ' weight used in CalculateMixComposition.
            Dim ingrMixDM As Decimal = ingredient.DryMatterPercent

            ' Bqk scales Kp per ingredient: more than 50 Forage uses 70 in the denominator,
            ' otherwise 90, and a larger NDF*peNDF lowers it. NDF 50 and peNDF 80 give 0.01*50*80
            ' = 40, so a forage gets 100/110 = 0.909 and a non-forage 100/130 = 0.769.
            If ingredient.Forage > 50 Then
                Bqk = CType(100 / ((0.01 * ingredient.NDF * ingredient.peNDF) + 70), Decimal)
            Else
                Bqk = CType(100 / ((0.01 * ingredient.NDF * ingredient.peNDF) + 90), Decimal)
            End If

            ' M1 is the ingredient's adjusted output rate. With Bqk 0.909 and Kp 3.33 it is about
            ' 3.027.
            M1 = Bqk * Kp

            ' Each degraded amount is DM share/100 * fraction * kd/(kd+M1). A share of 100,
            ' CHO_A1_DM 10, kd 5 and M1 3.027 give 10*5/8.027 = 6.229. An exception such as
            ' division by zero, when kd and M1 sum to 0, is caught and the assignment skipped.
            Try
                kd_CHO_A1 = ((ingrMixDM / 100 * ingredient.CHO_A1_DM) * ingredient.CHO_A1_kd / (ingredient.CHO_A1_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_CHO_A2 = ((ingrMixDM / 100 * ingredient.CHO_A2_DM) * ingredient.CHO_A2_kd / (ingredient.CHO_A2_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_CHO_A3 = ((ingrMixDM / 100 * ingredient.CHO_A3_DM) * ingredient.CHO_A3_kd / (ingredient.CHO_A3_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_CHO_A4 = ((ingrMixDM / 100 * ingredient.CHO_A4_DM) * ingredient.CHO_A4_kd / (ingredient.CHO_A4_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_CHO_B1 = ((ingrMixDM / 100 * ingredient.CHO_B1_DM) * ingredient.CHO_B1_kd / (ingredient.CHO_B1_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_CHO_B2 = ((ingrMixDM / 100 * ingredient.CHO_B2_DM) * ingredient.CHO_B2_kd / (ingredient.CHO_B2_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_CHO_B3 = ((ingrMixDM / 100 * ingredient.CHO_B3_DM) * ingredient.CHO_B3_kd / (ingredient.CHO_B3_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_Prot_A = ((ingrMixDM / 100 * ingredient.Prot_A_DM) * ingredient.Prot_A_kd / (ingredient.Prot_A_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_Prot_B1 = ((ingrMixDM / 100 * ingredient.Prot_B1_DM) * ingredient.Prot_B1_kd / (ingredient.Prot_B1_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_Prot_B2 = ((ingrMixDM / 100 * ingredient.Prot_B2_DM) * ingredient.Prot_B2_kd / (ingredient.Prot_B2_kd + M1))
            Catch ex As Exception
            End Try
            Try
                kd_Prot_B3 = ((ingrMixDM / 100 * ingredient.Prot_B3_DM) * ingredient.Prot_B3_kd / (ingredient.Prot_B3_kd + M1))
            Catch ex As Exception
            End Try

            ' When the DM shares sum to 100, Bqk_total is the DM-weighted mean of Bqk. It becomes
            ' AF and scales Kp into AdjMixkp.
            Bqk_total += ((ingrMixDM / 100) * Bqk)
            kd_CHO_A1_total += kd_CHO_A1
            kd_CHO_A2_total += kd_CHO_A2
            kd_CHO_A3_total += kd_CHO_A3
            kd_CHO_A4_total += kd_CHO_A4
            kd_CHO_B1_total += kd_CHO_B1
            kd_CHO_B2_total += kd_CHO_B2
            kd_CHO_B3_total += kd_CHO_B3
            kd_Prot_A_total += kd_Prot_A
            kd_Prot_B1_total += kd_Prot_B1
            kd_Prot_B2_total += kd_Prot_B2
            kd_Prot_B3_total += kd_Prot_B3

            ' The ingredient's RUP is its DM-weighted CP minus its degraded A, B1, B2 and B3
            ' protein. Prot_C is not subtracted here, so all of it stays in RUP.
            ingrRUP = (ingrMixDM / 100 * ingredient.CP) - (kd_Prot_A + kd_Prot_B1 + kd_Prot_B2 + kd_Prot_B3)

            ' Each amino-acid value is multiplied by the ingredient's RUP amount and divided by
            ' 100, so it is taken as a percentage of that RUP. After the loop the totals are
            ' turned back into percentages of total RUP.
            _TotalMet += (ingrRUP * ingredient.Met) / 100
            _TotalLys += (ingrRUP * ingredient.Lys) / 100
            _TotalArg += (ingrRUP * ingredient.Arg) / 100
            _TotalThr += (ingrRUP * ingredient.Thr) / 100
            _TotalLeu += (ingrRUP * ingredient.Leu) / 100
            _TotalIle += (ingrRUP * ingredient.Ile) / 100
            _TotalVal += (ingrRUP * ingredient.Val) / 100
            _TotalHis += (ingrRUP * ingredient.His) / 100
            _TotalPhe += (ingrRUP * ingredient.Phe) / 100
            _TotalTrp += (ingrRUP * ingredient.Trp) / 100

            _RUPtotal += ingrRUP

        Next

        ' Adjusted kq (for feed mix)
        AdjMixkp = Kp * Bqk_total
        ' AF keeps the weighted Bqk itself, while AdjMixkp, set just above, is Kp scaled by it.
        ' With one ingredient at share 100 and Bqk 0.909, AF is 0.909 and AdjMixkp is about 3.027.
        AF = Bqk_total


        '--------------------------------------------------------------------------
        '   Calculate Fractional Degradation Rates
        '-------------------------------------------------------------------------- 

        For Each kd_FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_Kd)

            ' Each mix kd solves r = kd/(kd+AdjMixkp) for kd, where r is the degraded total
            ' divided by the mix amount of that fraction: kd = AdjMixkp*r/(1-r). With one
            ' ingredient, r = 6.229/10 = 0.6229, so kd = 3.027*0.6229/0.3771 = 5.0, the
            ' ingredient's own rate.
            Try

                ' Zeroed first, so a failed calculation below leaves 0 instead of an older value.
                ' This covers a zero fraction total, or r equal to 1, which makes the denominator
                ' zero.
                kd_FeedMixProperty.Value = 0

                Select Case kd_FeedMixProperty.Name

                    Case CommonHelper.FeedLibrary_CHO_A1_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_CHO_A1_total / _CHO_A1_DM)) / (1 - (kd_CHO_A1_total / _CHO_A1_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_CHO_A2_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_CHO_A2_total / _CHO_A2_DM)) / (1 - (kd_CHO_A2_total / _CHO_A2_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_CHO_A3_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_CHO_A3_total / _CHO_A3_DM)) / (1 - (kd_CHO_A3_total / _CHO_A3_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_CHO_A4_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_CHO_A4_total / _CHO_A4_DM)) / (1 - (kd_CHO_A4_total / _CHO_A4_DM)))
                        Catch ex As Exception
                        End Try

                    ' The CHO_C and Prot_C kd entries are set to 0 outright, with no calculation.
                    Case CommonHelper.FeedLibrary_CHO_C_kd
                        kd_FeedMixProperty.Value = 0

                    Case CommonHelper.FeedLibrary_CHO_B1_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_CHO_B1_total / _CHO_B1_DM)) / (1 - (kd_CHO_B1_total / _CHO_B1_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_CHO_B2_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_CHO_B2_total / _CHO_B2_DM)) / (1 - (kd_CHO_B2_total / _CHO_B2_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_CHO_B3_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_CHO_B3_total / _CHO_B3_DM)) / (1 - (kd_CHO_B3_total / _CHO_B3_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_Prot_A_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_Prot_A_total / _Prot_A_DM)) / (1 - (kd_Prot_A_total / _Prot_A_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_Prot_B1_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_Prot_B1_total / _Prot_B1_DM)) / (1 - (kd_Prot_B1_total / _Prot_B1_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_Prot_B2_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_Prot_B2_total / _Prot_B2_DM)) / (1 - (kd_Prot_B2_total / _Prot_B2_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_Prot_B3_kd
                        Try
                            kd_FeedMixProperty.Value = ((AdjMixkp * (kd_Prot_B3_total / _Prot_B3_DM)) / (1 - (kd_Prot_B3_total / _Prot_B3_DM)))
                        Catch ex As Exception
                        End Try

                    Case CommonHelper.FeedLibrary_Prot_C_kd
                        kd_FeedMixProperty.Value = 0

                End Select

                ' Rounded the same way as every other entry, inside the outer Try, so a failure
                ' while rounding also leaves the value zeroed above.
                kd_FeedMixProperty.Value = FormatNumber(kd_FeedMixProperty.Value, 3, , , TriState.False)

            Catch ex As Exception

            End Try

        Next

        ' The % RUP entries are matched by unit, then each amino acid by name, and each becomes
        ' its share of total RUP. Met 0.3 in RUP 12 gives 2.5, and a zero RUP total leaves 0.
        FilterUnit = "% RUP"
        ' RUP amino acid calculations
        For Each AArup_FeedMixProperty In MixComposition.FindAll(AddressOf FilterProperties_ByUnit)

            Try

                AArup_FeedMixProperty.Value = 0

                Select Case AArup_FeedMixProperty.Name
                    Case CommonHelper.FeedLibrary_Met
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalMet * 100) / _RUPtotal
                    Case CommonHelper.FeedLibrary_Lys
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalLys * 100) / _RUPtotal
                    Case CommonHelper.FeedLibrary_Arg
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalArg * 100) / _RUPtotal
                    Case CommonHelper.FeedLibrary_Thr
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalThr * 100) / _RUPtotal
                    Case CommonHelper.FeedLibrary_Leu
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalLeu * 100) / _RUPtotal
                    Case CommonHelper.FeedLibrary_Ile
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalIle * 100) / _RUPtotal
                    Case CommonHelper.FeedLibrary_Val
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalVal * 100) / _RUPtotal
                    Case CommonHelper.FeedLibrary_His
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalHis * 100) / _RUPtotal
                    Case CommonHelper.FeedLibrary_Phe
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalPhe * 100) / _RUPtotal
                    Case CommonHelper.FeedLibrary_Trp
                        If _RUPtotal <> 0 Then AArup_FeedMixProperty.Value = (_TotalTrp * 100) / _RUPtotal
                End Select

                AArup_FeedMixProperty.Value = FormatNumber(AArup_FeedMixProperty.Value, 3, , , TriState.False)

            Catch ex As Exception

            End Try

        Next

    End Sub

    ''' <summary>
    ''' Builds a new library feed from the calculated mix. The ID comes from
    ''' RALRANIXGlobal.GetMaxFeedID and is appended to the mix name, so a mix named Mix1 with ID 57
    ''' becomes Mix1_57. Values are copied from MixComposition, so CalculateMixComposition needs to
    ''' have run first or the new feed gets no mix values.
    ''' </summary>
    Public Function ConvertToFeed() As FeedLibItemCal


        Dim newFeed As New FeedLibItemCal

        newFeed.FeedID = RALRANIXGlobal.GetMaxFeedID()
        newFeed.FeedName = MixName & "_" & newFeed.FeedID.ToString
        newFeed.FeedType = CommonHelper.FeedType_Branded
        ' Marked as calculated so that using the new feed as an ingredient skips
        ' Calculate_RALRANIX_Fractions and keeps the copied mix values.
        newFeed.isCalcDone = True
        newFeed.CreatedFromFeedMixes = True

        newFeed.Notes = "This is a feed created from a mix containing following feeds"
        ' The notes hold the fixed text followed by each ingredient's name, each on its own line
        ' after a carriage return.
        For Each ingredient As FeedIngredient In IngredientFeeds
            newFeed.Notes += vbCr & ingredient.FeedName
        Next

        For Each Prop As FeedMixProperty In MixComposition
            Select Case Prop.Name
                Case "NFC"
            End Select
            ' Every entry, whatever its unit, is written to the FeedLibItemCal property of the
            ' same name. The lookup succeeds because PopulateMixProperties took the names from
            ' that type, and SetValue needs Value to match the property's Decimal type.
            newFeed.GetType.GetProperty(Prop.Name).SetValue(newFeed, Prop.Value, Nothing)
        Next

        Return newFeed

    End Function

#End Region

#Region "Private Members "
    ''' <summary>
    ''' Filter all complexProperties with specific unit
    ''' </summary>
    ''' <param name="prop">FeedMixProperty</param>
    ''' <returns>Boolean</returns>
    Private Function FilterProperties_ByUnit(ByVal prop As FeedMixProperty) As Boolean
        ' For any unit other than Rest, the match is exact string equality on prop.Unit, so
        ' spacing and case must match, as in "% DM".
        If FilterUnit <> "Rest" Then
            If prop.Unit = FilterUnit Then
                Return True
            Else
                Return False
            End If
        Else
            ' Rest selects everything outside the listed units, including units not named anywhere
            ' else in this class. A new ratio unit has to be added to this list too, or the Rest
            ' pass will also compute it as a weighted sum.
            Select Case prop.Unit
                Case "% DM", "% CP", "% SP", "% NFC", "% NDF", "% CHO", "% TCT", "% Ash", "% EE", "% TFA", "% RUP", "% as fed"
                    Return False
                Case Else
                    Return True
            End Select
        End If
    End Function

    ''' <summary>
    ''' Shared filter state read by FilterProperties_ByUnit. Every caller sets it first, and after
    ''' CalculateMixComposition it is left at "% RUP", the last unit used.
    ''' </summary>
    Private FilterUnit As String

    ''' <summary>
    ''' Predicate for MixFeedLibraryProperties that returns the entry's own FeedLibraryProperty
    ''' flag.
    ''' </summary>
    Private Function FilterProperties_OriginalFeedLibraryItems(ByVal prop As FeedMixProperty) As Boolean
        Return prop.FeedLibraryProperty
    End Function

    ''' <summary>
    ''' Matches the kd entries by the CommonHelper name constants. When none match, the function
    ''' reaches its end and returns Boolean's default, False.
    ''' </summary>
    Private Function FilterProperties_Kd(ByVal prop As FeedMixProperty) As Boolean
        If prop.Name = CommonHelper.FeedLibrary_CHO_A1_kd Or prop.Name = CommonHelper.FeedLibrary_CHO_A2_kd Or prop.Name = CommonHelper.FeedLibrary_CHO_A3_kd Or prop.Name = CommonHelper.FeedLibrary_CHO_A4_kd Or
                     prop.Name = CommonHelper.FeedLibrary_CHO_B1_kd Or prop.Name = CommonHelper.FeedLibrary_CHO_B2_kd Or prop.Name = CommonHelper.FeedLibrary_CHO_B3_kd Or prop.Name = CommonHelper.FeedLibrary_CHO_C_kd Or
                     prop.Name = CommonHelper.FeedLibrary_Prot_A_kd Or prop.Name = CommonHelper.FeedLibrary_Prot_B1_kd Or prop.Name = CommonHelper.FeedLibrary_Prot_B2_kd Or prop.Name = CommonHelper.FeedLibrary_Prot_B3_kd Or
                     prop.Name = CommonHelper.FeedLibrary_Prot_C_kd Then
            Return True
        End If

    End Function

    ''' <summary>
    ''' Filter relevant Properties for Optimzer
    ''' </summary>
    ''' <param name="prop">FeedMixProperty</param>
    ''' <returns>Boolean</returns>
    Private Function FilterProperties_Optimizer(ByVal prop As FeedMixProperty) As Boolean

        ' Fixed list of names chosen for the optimizer, matched on Name only, whatever the entry's
        ' unit. Listed names that do not exist among the entries simply never match.
        If prop.Name = "DM" Or prop.Name = "CP" Or prop.Name = "Sugars" Or prop.Name = "Starch" Or prop.Name = "SF" Or prop.Name = "NFC" Or prop.Name = "NDF" Or prop.Name = "ADF" Or prop.Name = "EE" Or prop.Name = "Ash" Or prop.Name = "Ca" _
            Or prop.Name = "P" Or prop.Name = "Mg" Or prop.Name = "K" Or prop.Name = "S" Or prop.Name = "Cl" Or prop.Name = "Na" Or prop.Name = "Lignin_DM" Or prop.Name = "peNDF_DM" Or prop.Name = "AdjNDF_DM" Or prop.Name = "CHO_Total" Or
            prop.Name = "CHO_A1_DM" Or prop.Name = "CHO_A2_DM" Or prop.Name = "CHO_A3_DM" Or prop.Name = "CHO_A4_DM" Or prop.Name = "CHO_B1_DM" Or prop.Name = "CHO_B2_DM" Or prop.Name = "CHO_B3_DM" Or prop.Name = "CHO_C_DM" Or prop.Name = "SP_DM" Or
            prop.Name = "NPN_DM" Or prop.Name = "NDIP_CP" Or prop.Name = "ADIP_CP" Or prop.Name = "Prot_A_DM" Or prop.Name = "Prot_B1_DM" Or prop.Name = "Prot_B2_DM" Or prop.Name = "Prot_B3_DM" Or prop.Name = "Prot_C_DM" Or prop.Name = "Lignin_DM" Or
            prop.Name = "peNDF_DM" Or prop.Name = "AdjNDF_DM" Or prop.Name = "CHO_Total" Or prop.Name = "CHO_A1_DM" Or prop.Name = "CHO_A2_DM" Or prop.Name = "CHO_A3_DM" Or prop.Name = "CHO_A4_DM" Or prop.Name = "CHO_B1_DM" Or prop.Name = "CHO_B2_DM" Or
            prop.Name = "CHO_B3_DM" Or prop.Name = "CHO_C_DM" Or prop.Name = "TFA_DM" Or prop.Name = "EE_DM" Or prop.Name = "Pigment_DM" Or prop.Name = "C12_0_DM" Or prop.Name = "C14_0_DM" Or prop.Name = "C16_0_DM" Or prop.Name = "C16_1_DM" Or
            prop.Name = "C18_0_DM" Or prop.Name = "C18_1_c_DM" Or prop.Name = "C18_1_t_DM" Or prop.Name = "C18_2_DM" Or prop.Name = "C18_3_DM" Or prop.Name = "OtherLipids_DM" Or prop.Name = "Fe" Or prop.Name = "Zn" Or prop.Name = "Cu" Or prop.Name = "Mn" Or
            prop.Name = "Se" Or prop.Name = "Co" Or prop.Name = "I" Or prop.Name = "Cr" Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Private dicts"
    ''' <summary>
    ''' Per-DM mix totals cached by CalculateMixComposition's first pass. They start at 0 and
    ''' persist between calls, and they supply the numerators and denominators of the ratio passes
    ''' and the fraction totals that CalculateKds divides by.
    ''' </summary>
    Private _EE_DM As Decimal
    Private _TFA_DM As Decimal
    Private _Glycerol_DM As Decimal
    Private _Pigments_DM As Decimal
    Private _C12_0_DM As Decimal
    Private _C14_0_DM As Decimal
    Private _C16_0_DM As Decimal
    Private _C16_1_DM As Decimal
    Private _C18_0_DM As Decimal
    Private _C18_1_c_DM As Decimal
    Private _C18_1_t_DM As Decimal
    Private _C18_2_DM As Decimal
    Private _C18_3_DM As Decimal
    Private _Other_Lipids_DM As Decimal
    Private _Ash_DM As Decimal
    Private _Ca_DM As Decimal
    Private _P_DM As Decimal
    Private _Mg_DM As Decimal
    Private _K_DM As Decimal
    Private _S_DM As Decimal
    Private _Cl_DM As Decimal
    Private _Na_DM As Decimal
    Private _Fe_DM As Decimal
    Private _Zn_DM As Decimal
    Private _Cu_DM As Decimal
    Private _Mn_DM As Decimal
    Private _Se_DM As Decimal
    Private _Co_DM As Decimal
    Private _I_DM As Decimal
    Private _Cr_DM As Decimal
    ''' <summary>
    ''' A zero _CP_DM sends the whole % CP pass to its fallback, which sets every % CP entry to 0.
    ''' </summary>
    Private _CP_DM As Decimal
    Private _SP_DM As Decimal
    Private _NPN_DM As Decimal
    Private _NDIP_DM As Decimal
    Private _ADIP_DM As Decimal
    Private _Leu_DM As Decimal
    Private _Ile_DM As Decimal
    Private _Val_DM As Decimal
    Private _Prot_A_DM As Decimal
    Private _Prot_B1_DM As Decimal
    Private _Prot_B2_DM As Decimal
    Private _Prot_B3_DM As Decimal
    Private _Prot_C_DM As Decimal
    Private _Ac_DM As Decimal
    Private _Prop_DM As Decimal
    Private _But_DM As Decimal
    Private _Lact_DM As Decimal
    Private _OtherOA_DM As Decimal
    Private _Sugars_DM As Decimal
    Private _Starch_DM As Decimal
    Private _SF_DM As Decimal
    ''' <summary>
    ''' _NDF_DM divides the % NDF pass and is also a numerator in the % CHO pass, as NDF_CHO.
    ''' </summary>
    Private _NDF_DM As Decimal
    Private _ADF_DM As Decimal
    Private _Lignin_DM As Decimal
    Private _peNDF_DM As Decimal
    Private _NFC_DM As Decimal
    Private _AdjNDF_DM As Decimal
    Private _CHO_A1_DM As Decimal
    Private _CHO_A2_DM As Decimal
    Private _CHO_A3_DM As Decimal
    Private _CHO_A4_DM As Decimal
    Private _CHO_B1_DM As Decimal
    Private _CHO_B2_DM As Decimal
    Private _CHO_B3_DM As Decimal
    Private _CHO_C_DM As Decimal
    ''' <summary>
    ''' Filled from the entry named CHO_Total, and used as the denominator of every % CHO value.
    ''' </summary>
    Private _CHO_DM As Decimal
    Private _TCT_DM As Decimal
    Private _SCT_DM As Decimal
    Private _PCT_DM As Decimal
    Private _FCT_DM As Decimal
#End Region

End Class
