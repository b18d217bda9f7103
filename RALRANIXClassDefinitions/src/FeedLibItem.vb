Imports System.Xml.Serialization

''' <summary>
''' One feed in the library, serialized as a single XML element whose values are all attributes.
''' FeedPrice, the twelve NE values and the three vitamins are held in the farm's current units
''' and rescaled in place by ConvertUnits and ConvertEnergyUnits. Every other value is stored as
''' given. Serializable lets runtime serialization copy the private fields, where the organic
''' acid, sugar, starch and SF values are unrounded, unlike the XML output.
''' </summary>
<Serializable>
Public Class FeedLibItem
    Implements IFeedLibItem

    ''' <summary>
    ''' Every value is taken positionally and stored in its backing field as given, with no
    ''' rounding, range check or unit conversion. UnitPrice goes to FeedPrice and Purchase to
    ''' Purchased. The trans (t) parameters come before the cis (c) ones for C18_1, C18_1 _ID
    ''' and C18_1 NL_ID, which is the reverse of the property order. All of them are Decimal, so
    ''' a call that follows the property order swaps them without any compile error.
    ''' </summary>
    Public Sub New(FeedID As Long, FeedName As String, FeedType As String, UnitPrice As Decimal, DM As Decimal, Concentrate As Decimal, Forage As Decimal, Purchase As Decimal, TDN_1x As Decimal, NEm_Beef As Decimal, NEg_Beef As Decimal, NEl_Beef As Decimal, NEm_Dairy As Decimal, NEg_Dairy As Decimal, NEl_Dairy As Decimal, NEm_Sheep As Decimal, NEg_Sheep As Decimal, NEl_Sheep As Decimal, NEm_Goats As Decimal, NEg_Goats As Decimal, NEl_Goats As Decimal, RUP_1x As Decimal, PAF As Decimal, Phi As Decimal, CPD As Decimal, EED As Decimal, CP As Decimal, SP As Decimal, NPN As Decimal, NDIP As Decimal, ADIP As Decimal, Prot_A_kd As Decimal, Prot_B1_kd As Decimal, Prot_B2_kd As Decimal, Prot_B3_kd As Decimal, Prot_A_ID As Decimal, Prot_B1_ID As Decimal, Prot_B2_ID As Decimal, Prot_B3_ID As Decimal, Met As Decimal, Lys As Decimal, Arg As Decimal, Thr As Decimal, Leu As Decimal, Ile As Decimal, Val As Decimal, His As Decimal, Phe As Decimal, Trp As Decimal, Leu_CP As Decimal, Ile_CP As Decimal, Val_CP As Decimal, Acetic As Decimal, Propionic As Decimal, Butyric As Decimal, Lactic As Decimal, OtherOA As Decimal, Sugars As Decimal, Starch As Decimal, SF As Decimal, NFC As Decimal, NDF As Decimal, ADF As Decimal, Lignin As Decimal, peNDF As Decimal, CHO_A1_kd As Decimal, CHO_A2_kd As Decimal, CHO_A3_kd As Decimal, CHO_A4_kd As Decimal, CHO_B1_kd As Decimal, CHO_B2_kd As Decimal, CHO_B3_kd As Decimal, CHO_A1_ID As Decimal, CHO_A2_ID As Decimal, CHO_A3_ID As Decimal, CHO_A4_ID As Decimal, CHO_B1_ID As Decimal, CHO_B2_ID As Decimal, CHO_B3_ID As Decimal, EE As Decimal, TFA As Decimal, Glycerol As Decimal, Pigment As Decimal, C12_0 As Decimal, C14_0 As Decimal, C16_0 As Decimal, C16_1 As Decimal, C18_0 As Decimal, C18_1_t As Decimal, C18_1_c As Decimal, C18_2 As Decimal, C18_3 As Decimal, OtherLipids As Decimal, LipolysisRate As Decimal, AdjFactor As Decimal, EE_ID As Decimal, C12_0_ID As Decimal, C14_0_ID As Decimal, C16_0_ID As Decimal, C16_1_ID As Decimal, C18_0_ID As Decimal, C18_1_t_ID As Decimal, C18_1_c_ID As Decimal, C18_2_ID As Decimal, C18_3_ID As Decimal, OtherLipids_ID As Decimal, C12_0NL_ID As Decimal, C14_0NL_ID As Decimal, C16_0NL_ID As Decimal, C16_1NL_ID As Decimal, C18_0NL_ID As Decimal, C18_1_tNL_ID As Decimal, C18_1_cNL_ID As Decimal, C18_2NL_ID As Decimal, C18_3NL_ID As Decimal, OtherLipidsNL_ID As Decimal, Ash As Decimal, Ca As Decimal, P As Decimal, Mg As Decimal, K As Decimal, S As Decimal, Cl As Decimal, Na As Decimal, Fe As Decimal, Zn As Decimal, Cu As Decimal, Mn As Decimal, Se As Decimal, Co As Decimal, I As Decimal, Cr As Decimal, VitA As Decimal, VitD As Decimal, VitE As Decimal, Ash_ID As Decimal, Ca_BioAvail As Decimal, P_BioAvail As Decimal, Mg_BioAvail As Decimal, K_BioAvail As Decimal, S_BioAvail As Decimal, Cl_BioAvail As Decimal, Na_BioAvail As Decimal, Fe_BioAvail As Decimal, Zn_BioAvail As Decimal, Cu_BioAvail As Decimal, Mn_BioAvail As Decimal, Se_BioAvail As Decimal, Co_BioAvail As Decimal, I_BioAvail As Decimal, Cr_BioAvail As Decimal, VitA_BioAvail As Decimal, VitD_BioAvail As Decimal, VitE_BioAvail As Decimal, TCT As Decimal, SCT As Decimal, PCT As Decimal, FCT As Decimal, Alkaloids As Decimal, Terpenoids As Decimal, ODC As Decimal)
        ' Fields are assigned directly rather than through the properties, so any logic later
        ' added to a setter does not run for items built here.
        _FeedID = FeedID
        ' A Nothing FeedName is accepted and kept. ToString then returns Nothing. XmlSerializer
        ' writes no attribute for a Nothing string, so reading the saved file back also leaves the
        ' name Nothing.
        _FeedName = FeedName
        ' FeedType is not compared with any list of known types. Any string, empty or Nothing
        ' included, is stored and later saved as given.
        _FeedType = FeedType
        ' The constructor does not call ConvertUnits, so the price is stored in whatever unit the
        ' caller used. It changes later only if ConvertUnits runs while the Farm unit fields
        ' differ.
        _FeedPrice = UnitPrice
        ' DM, Concentrate and Forage take any Decimal, negative or large. The constructor does not
        ' relate Concentrate to Forage, so their sum is whatever the caller passes.
        _DM = DM
        _Concentrate = Concentrate
        _Forage = Forage
        _Purchased = Purchase
        ' Neither ConvertUnits nor ConvertEnergyUnits touches TDN_1x, so it keeps the number
        ' passed here through any switch of mass or energy unit.
        _TDN_1x = TDN_1x
        ' The item keeps no record of the unit its NE values are in. A later conversion decides
        ' only from the Farm unit fields, so if those differ when it runs, these numbers are
        ' rescaled as though they were in the previous unit.
        _NEm_Beef = NEm_Beef
        _NEg_Beef = NEg_Beef
        _NEl_Beef = NEl_Beef
        _NEm_Dairy = NEm_Dairy
        _NEg_Dairy = NEg_Dairy
        _NEl_Dairy = NEl_Dairy
        _NEm_Sheep = NEm_Sheep
        _NEg_Sheep = NEg_Sheep
        _NEl_Sheep = NEl_Sheep
        _NEm_Goats = NEm_Goats
        _NEg_Goats = NEg_Goats
        _NEl_Goats = NEl_Goats
        ' RUP_1x comes before PAF in the parameter list, but among the properties it follows EED.
        ' A positional call must follow the parameter list, and the property order has no bearing
        ' on it.
        _RUP_1x = RUP_1x
        _PAF = PAF
        _Phi = Phi
        _CPD = CPD
        _EED = EED
        ' A hand-built XML file fills CP, SP, NPN, NDIP and ADIP only under the strings CP_DM,
        ' SP_CP, NPN_SP, NDIP_CP and ADIP_CP. Attributes named after the properties are not read.
        _CP = CP
        _SP = SP
        _NPN = NPN
        _NDIP = NDIP
        _ADIP = ADIP
        ' The four protein kd values come before the four protein ID values, each group in A, B1,
        ' B2, B3 order. Swapping a kd and an ID in a call still compiles, because every one of
        ' them is Decimal.
        _Prot_A_kd = Prot_A_kd
        _Prot_B1_kd = Prot_B1_kd
        _Prot_B2_kd = Prot_B2_kd
        _Prot_B3_kd = Prot_B3_kd
        _Prot_A_ID = Prot_A_ID
        _Prot_B1_ID = Prot_B1_ID
        _Prot_B2_ID = Prot_B2_ID
        _Prot_B3_ID = Prot_B3_ID
        ' Each of the ten amino acid values and the three _CP values after them has its own field,
        ' so a value given for Leu here has no effect on Leu_CP, and the reverse also holds.
        _Met = Met
        _Lys = Lys
        _Arg = Arg
        _Thr = Thr
        _Leu = Leu
        _Ile = Ile
        _Val = Val
        _His = His
        _Phe = Phe
        _Trp = Trp
        _Leu_CP = Leu_CP
        _Ile_CP = Ile_CP
        _Val_CP = Val_CP
        ' The organic acid fields keep every digit passed here. Reading Acetic straight after
        ' construction already returns the rounded value, so a comparison of the property with the
        ' argument can fail past the third decimal place.
        _Acetic = Acetic
        _Propionic = Propionic
        _Butyric = Butyric
        _Lactic = Lactic
        _OtherOA = OtherOA
        _Sugars = Sugars
        _Starch = Starch
        _SF = SF
        ' From NFC onward, the fields assigned here are the exact values the properties return and
        ' the XML stores.
        _NFC = NFC
        _NDF = NDF
        _ADF = ADF
        _Lignin = Lignin
        _peNDF = peNDF
        ' The seven carbohydrate kd values come before the seven carbohydrate ID values, each
        ' group in A1 to A4 then B1 to B3 order. Because every parameter is Decimal, a misplaced
        ' argument is accepted silently.
        _CHO_A1_kd = CHO_A1_kd
        _CHO_A2_kd = CHO_A2_kd
        _CHO_A3_kd = CHO_A3_kd
        _CHO_A4_kd = CHO_A4_kd
        _CHO_B1_kd = CHO_B1_kd
        _CHO_B2_kd = CHO_B2_kd
        _CHO_B3_kd = CHO_B3_kd
        _CHO_A1_ID = CHO_A1_ID
        _CHO_A2_ID = CHO_A2_ID
        _CHO_A3_ID = CHO_A3_ID
        _CHO_A4_ID = CHO_A4_ID
        _CHO_B1_ID = CHO_B1_ID
        _CHO_B2_ID = CHO_B2_ID
        _CHO_B3_ID = CHO_B3_ID
        ' EE, TFA, Glycerol, Pigment and the fatty acid values are stored as passed. Nothing in
        ' this class checks that the fatty acids add up to TFA, or relates TFA to EE.
        _EE = EE
        _TFA = TFA
        _Glycerol = Glycerol
        _Pigment = Pigment
        _C12_0 = C12_0
        _C14_0 = C14_0
        _C16_0 = C16_0
        _C16_1 = C16_1
        _C18_0 = C18_0
        ' _C18_1_t receives the parameter that comes before C18_1_c. The fields are declared with
        ' c before t, but each assignment is by name, so that declaration order has no effect on
        ' which value lands where.
        _C18_1_t = C18_1_t
        _C18_1_c = C18_1_c
        _C18_2 = C18_2
        _C18_3 = C18_3
        _OtherLipids = OtherLipids
        ' Both conversion methods leave LipolysisRate and AdjFactor alone, and no other code in
        ' this class reads them.
        _LipolysisRate = LipolysisRate
        _AdjFactor = AdjFactor
        ' The _ID fat values and the NL_ID values after them are separate fields written to
        ' separate XML attributes. Filling one set leaves the other at whatever was passed for it.
        _EE_ID = EE_ID
        _C12_0_ID = C12_0_ID
        _C14_0_ID = C14_0_ID
        _C16_0_ID = C16_0_ID
        _C16_1_ID = C16_1_ID
        _C18_0_ID = C18_0_ID
        _C18_1_t_ID = C18_1_t_ID
        _C18_1_c_ID = C18_1_c_ID
        _C18_2_ID = C18_2_ID
        _C18_3_ID = C18_3_ID
        _OtherLipids_ID = OtherLipids_ID
        _C12_0NL_ID = C12_0NL_ID
        _C14_0NL_ID = C14_0NL_ID
        _C16_0NL_ID = C16_0NL_ID
        _C16_1NL_ID = C16_1NL_ID
        _C18_0NL_ID = C18_0NL_ID
        _C18_1_tNL_ID = C18_1_tNL_ID
        _C18_1_cNL_ID = C18_1_cNL_ID
        _C18_2NL_ID = C18_2NL_ID
        _C18_3NL_ID = C18_3NL_ID
        _OtherLipidsNL_ID = OtherLipidsNL_ID
        ' Ash and the mineral values go through no range check. A negative or very large number is
        ' kept here and is later saved unchanged.
        _Ash = Ash
        _Ca = Ca
        _P = P
        _Mg = Mg
        _K = K
        _S = S
        _Cl = Cl
        _Na = Na
        _Fe = Fe
        _Zn = Zn
        _Cu = Cu
        _Mn = Mn
        _Se = Se
        _Co = Co
        _I = I
        _Cr = Cr
        ' The vitamin values are rescaled whenever ConvertUnits runs with Farm.Unit different from
        ' Unit_Previous. That happens whatever unit the caller passed them in.
        _VitA = VitA
        _VitD = VitD
        _VitE = VitE
        ' Neither conversion method touches Ash_ID or the eighteen BioAvail values, so these
        ' numbers stay as passed through any unit switch.
        _Ash_ID = Ash_ID
        _Ca_BioAvail = Ca_BioAvail
        _P_BioAvail = P_BioAvail
        _Mg_BioAvail = Mg_BioAvail
        _K_BioAvail = K_BioAvail
        _S_BioAvail = S_BioAvail
        _Cl_BioAvail = Cl_BioAvail
        _Na_BioAvail = Na_BioAvail
        _Fe_BioAvail = Fe_BioAvail
        _Zn_BioAvail = Zn_BioAvail
        _Cu_BioAvail = Cu_BioAvail
        _Mn_BioAvail = Mn_BioAvail
        _Se_BioAvail = Se_BioAvail
        _Co_BioAvail = Co_BioAvail
        _I_BioAvail = I_BioAvail
        _Cr_BioAvail = Cr_BioAvail
        _VitA_BioAvail = VitA_BioAvail
        _VitD_BioAvail = VitD_BioAvail
        _VitE_BioAvail = VitE_BioAvail
        ' TCT through ODC can be filled here or through the FeedLibItem properties. With the
        ' class's Implements clauses as they stand, the IFeedLibItem members give no way to set
        ' them.
        _TCT = TCT
        _SCT = SCT
        _PCT = PCT
        _FCT = FCT
        _Alkaloids = Alkaloids
        _Terpenoids = Terpenoids
        _ODC = ODC
    End Sub

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create the object before it
    ''' assigns attributes. Until set, every Decimal here is 0 and FeedName and FeedType are
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        'required
    End Sub

    ''' <summary>
    ''' When XmlAttribute is given no name, with or without empty parentheses, the XML attribute
    ''' takes the property name. Renaming such a property also renames its attribute, and files
    ''' written earlier will then leave that value at its default when read.
    ''' </summary>
    <XmlAttribute>
    Public Property FeedID As Long Implements IFeedLibItem.FeedID
        Get
            ' If the FeedID attribute text does not parse as a Long, XmlSerializer.Deserialize
            ' throws an InvalidOperationException instead of leaving the value at 0.
            Return _FeedID
        End Get
        Set(value As Long)
            ' The setter makes no check for duplicate, zero or negative IDs, so two items in a
            ' list can carry the same FeedID.
            _FeedID = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer skips a Nothing string when writing. A feed with no name is therefore saved
    ''' without this attribute and loads back with FeedName still Nothing.
    ''' </summary>
    <XmlAttribute>
    Public Property FeedName As String Implements IFeedLibItem.FeedName
        Get
            Return _FeedName
        End Get
        Set(value As String)
            _FeedName = value
        End Set
    End Property

    ''' <summary>
    ''' No set of allowed types is checked here. Any string is stored as given, and so is Nothing,
    ''' which, as with FeedName, is left out of the XML.
    ''' </summary>
    <XmlAttribute>
    Public Property FeedType As String Implements IFeedLibItem.FeedType
        Get
            Return _FeedType
        End Get
        Set(value As String)
            _FeedType = value
        End Set
    End Property

    ''' <summary>
    ''' ConvertUnits rescales this value in place, so the stored number is in the unit system
    ''' active when it was last converted. Whatever is current is what gets saved.
    ''' ConvertEnergyUnits does not touch it.
    ''' </summary>
    <XmlAttribute>
    Public Property FeedPrice As Decimal Implements IFeedLibItem.FeedPrice
        Get
            ' The value this getter returns at save time is the number written to the file. The
            ' file carries no marker of which unit that number was in.
            Return _FeedPrice
        End Get
        Set(value As Decimal)
            ' The setter does not read the Farm units. A price set here counts as being in
            ' whatever unit is active, and it is rescaled only by a later ConvertUnits call.
            _FeedPrice = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal attributes are written through XmlConvert, which uses the invariant culture. The
    ''' file text for DM and the other unrounded values is therefore the same on every machine,
    ''' whatever its regional settings.
    ''' </summary>
    <XmlAttribute>
    Public Property DM As Decimal Implements IFeedLibItem.DM
        Get
            Return _DM
        End Get
        Set(value As Decimal)
            _DM = value
        End Set
    End Property

    ''' <summary>
    ''' Concentrate and Forage are independent fields. Setting one leaves the other unchanged, so
    ''' nothing keeps their sum at any fixed total.
    ''' </summary>
    <XmlAttribute>
    Public Property Concentrate As Decimal Implements IFeedLibItem.Concentrate
        Get
            Return _Concentrate
        End Get
        Set(value As Decimal)
            _Concentrate = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Forage As Decimal Implements IFeedLibItem.Forage
        Get
            Return _Forage
        End Get
        Set(value As Decimal)
            _Forage = value
        End Set
    End Property

    ''' <summary>
    ''' Purchased is a Decimal, not a Boolean. Any number set here is saved as decimal text under
    ''' the attribute name Purchased.
    ''' </summary>
    <XmlAttribute>
    Public Property Purchased As Decimal Implements IFeedLibItem.Purchased
        Get
            Return _Purchased
        End Get
        Set(value As Decimal)
            _Purchased = value
        End Set
    End Property

    ''' <summary>
    ''' If the text of this attribute, or of any other Decimal attribute, cannot be parsed as a
    ''' number, Deserialize throws. The value is not left at 0 in that case.
    ''' </summary>
    <XmlAttribute>
    Public Property TDN_1x As Decimal Implements IFeedLibItem.TDN_1x
        Get
            Return _TDN_1x
        End Get
        Set(value As Decimal)
            _TDN_1x = value
        End Set
    End Property

    ''' <summary>
    ''' The twelve NE properties are the only values changed by both ConvertUnits and
    ''' ConvertEnergyUnits. Each method checks its own previous-unit flag, so a mass change and
    ''' an energy change can each happen without the other.
    ''' </summary>
    <XmlAttribute>
    Public Property NEm_Beef As Decimal Implements IFeedLibItem.NEm_Beef
        Get
            ' ConvertUnits and ConvertEnergyUnits read NE values through this getter and write
            ' them back through the setter. Any logic added to either accessor would therefore run
            ' during every unit switch.
            Return _NEm_Beef
        End Get
        Set(value As Decimal)
            _NEm_Beef = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the twelve NE values has its own field, and each conversion method lists them one by
    ''' one. A new NE property would stay unconverted unless a line for it were added to both
    ''' branches of both methods.
    ''' </summary>
    <XmlAttribute>
    Public Property NEg_Beef As Decimal Implements IFeedLibItem.NEg_Beef
        Get
            Return _NEg_Beef
        End Get
        Set(value As Decimal)
            _NEg_Beef = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEl_Beef As Decimal Implements IFeedLibItem.NEl_Beef
        Get
            Return _NEl_Beef
        End Get
        Set(value As Decimal)
            _NEl_Beef = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEm_Dairy As Decimal Implements IFeedLibItem.NEm_Dairy
        Get
            Return _NEm_Dairy
        End Get
        Set(value As Decimal)
            _NEm_Dairy = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEg_Dairy As Decimal Implements IFeedLibItem.NEg_Dairy
        Get
            Return _NEg_Dairy
        End Get
        Set(value As Decimal)
            _NEg_Dairy = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEl_Dairy As Decimal Implements IFeedLibItem.NEl_Dairy
        Get
            Return _NEl_Dairy
        End Get
        Set(value As Decimal)
            _NEl_Dairy = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEm_Sheep As Decimal Implements IFeedLibItem.NEm_Sheep
        Get
            Return _NEm_Sheep
        End Get
        Set(value As Decimal)
            _NEm_Sheep = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEg_Sheep As Decimal Implements IFeedLibItem.NEg_Sheep
        Get
            Return _NEg_Sheep
        End Get
        Set(value As Decimal)
            _NEg_Sheep = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEl_Sheep As Decimal Implements IFeedLibItem.NEl_Sheep
        Get
            Return _NEl_Sheep
        End Get
        Set(value As Decimal)
            _NEl_Sheep = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEm_Goats As Decimal Implements IFeedLibItem.NEm_Goats
        Get
            Return _NEm_Goats
        End Get
        Set(value As Decimal)
            _NEm_Goats = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEg_Goats As Decimal Implements IFeedLibItem.NEg_Goats
        Get
            Return _NEg_Goats
        End Get
        Set(value As Decimal)
            _NEg_Goats = value
        End Set
    End Property

    <XmlAttribute>
    Public Property NEl_Goats As Decimal Implements IFeedLibItem.NEl_Goats
        Get
            Return _NEl_Goats
        End Get
        Set(value As Decimal)
            _NEl_Goats = value
        End Set
    End Property

    ''' <summary>
    ''' PAF, Phi, CPD and EED are stored and returned exactly as set. Neither conversion method
    ''' reads them.
    ''' </summary>
    <XmlAttribute>
    Public Property PAF As Decimal Implements IFeedLibItem.PAF
        Get
            Return _PAF
        End Get
        Set(value As Decimal)
            _PAF = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Phi As Decimal Implements IFeedLibItem.Phi
        Get
            Return _Phi
        End Get
        Set(value As Decimal)
            _Phi = value
        End Set
    End Property

    <XmlAttribute>
    Public Property CPD As Decimal Implements IFeedLibItem.CPD
        Get
            Return _CPD
        End Get
        Set(value As Decimal)
            _CPD = value
        End Set
    End Property

    <XmlAttribute>
    Public Property EED As Decimal Implements IFeedLibItem.EED
        Get
            Return _EED
        End Get
        Set(value As Decimal)
            _EED = value
        End Set
    End Property

    <XmlAttribute>
    Public Property RUP_1x As Decimal Implements IFeedLibItem.RUP_1x
        Get
            Return _RUP_1x
        End Get
        Set(value As Decimal)
            _RUP_1x = value
        End Set
    End Property

    ''' <summary>
    ''' The file stores this value as CP_DM, not as CP. Attributes are matched on that string,
    ''' so the property can be renamed freely, but changing the string leaves this value unread
    ''' from existing files. The same holds for every named attribute below.
    ''' </summary>
    <XmlAttribute("CP_DM")>
    Public Property CP As Decimal Implements IFeedLibItem.CP
        Get
            ' CP and the four protein-fraction values after it have plain accessors. Nothing here
            ' keeps NPN, NDIP or ADIP consistent with CP or with one another.
            Return _CP
        End Get
        Set(value As Decimal)
            _CP = value
        End Set
    End Property

    <XmlAttribute("SP_CP")>
    Public Property SP As Decimal Implements IFeedLibItem.SP
        Get
            Return _SP
        End Get
        Set(value As Decimal)
            _SP = value
        End Set
    End Property

    <XmlAttribute("NPN_SP")>
    Public Property NPN As Decimal Implements IFeedLibItem.NPN
        Get
            Return _NPN
        End Get
        Set(value As Decimal)
            _NPN = value
        End Set
    End Property

    <XmlAttribute("NDIP_CP")>
    Public Property NDIP As Decimal Implements IFeedLibItem.NDIP
        Get
            Return _NDIP
        End Get
        Set(value As Decimal)
            _NDIP = value
        End Set
    End Property

    <XmlAttribute("ADIP_CP")>
    Public Property ADIP As Decimal Implements IFeedLibItem.ADIP
        Get
            Return _ADIP
        End Get
        Set(value As Decimal)
            _ADIP = value
        End Set
    End Property

    ''' <summary>
    ''' The protein kd and ID values are plain stored numbers. Nothing here links a kd to its ID or
    ''' checks either one against the protein values above.
    ''' </summary>
    <XmlAttribute>
    Public Property Prot_A_kd As Decimal Implements IFeedLibItem.Prot_A_kd
        Get
            Return _Prot_A_kd
        End Get
        Set(value As Decimal)
            _Prot_A_kd = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Prot_B1_kd As Decimal Implements IFeedLibItem.Prot_B1_kd
        Get
            Return _Prot_B1_kd
        End Get
        Set(value As Decimal)
            _Prot_B1_kd = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Prot_B2_kd As Decimal Implements IFeedLibItem.Prot_B2_kd
        Get
            Return _Prot_B2_kd
        End Get
        Set(value As Decimal)
            _Prot_B2_kd = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Prot_B3_kd As Decimal Implements IFeedLibItem.Prot_B3_kd
        Get
            Return _Prot_B3_kd
        End Get
        Set(value As Decimal)
            _Prot_B3_kd = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Prot_A_ID As Decimal Implements IFeedLibItem.Prot_A_ID
        Get
            Return _Prot_A_ID
        End Get
        Set(value As Decimal)
            _Prot_A_ID = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Prot_B1_ID As Decimal Implements IFeedLibItem.Prot_B1_ID
        Get
            Return _Prot_B1_ID
        End Get
        Set(value As Decimal)
            _Prot_B1_ID = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Prot_B2_ID As Decimal Implements IFeedLibItem.Prot_B2_ID
        Get
            Return _Prot_B2_ID
        End Get
        Set(value As Decimal)
            _Prot_B2_ID = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Prot_B3_ID As Decimal Implements IFeedLibItem.Prot_B3_ID
        Get
            Return _Prot_B3_ID
        End Get
        Set(value As Decimal)
            _Prot_B3_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Written as Met_RUP. All ten values from Met to Trp carry the _RUP suffix in the file.
    ''' </summary>
    <XmlAttribute("Met_RUP")>
    Public Property Met As Decimal Implements IFeedLibItem.Met
        Get
            ' Unlike the organic acids further down, Met and the other amino acid getters return
            ' the field unrounded.
            Return _Met
        End Get
        Set(value As Decimal)
            _Met = value
        End Set
    End Property

    <XmlAttribute("Lys_RUP")>
    Public Property Lys As Decimal Implements IFeedLibItem.Lys
        Get
            Return _Lys
        End Get
        Set(value As Decimal)
            _Lys = value
        End Set
    End Property

    <XmlAttribute("Arg_RUP")>
    Public Property Arg As Decimal Implements IFeedLibItem.Arg
        Get
            Return _Arg
        End Get
        Set(value As Decimal)
            _Arg = value
        End Set
    End Property

    <XmlAttribute("Thr_RUP")>
    Public Property Thr As Decimal Implements IFeedLibItem.Thr
        Get
            Return _Thr
        End Get
        Set(value As Decimal)
            _Thr = value
        End Set
    End Property

    <XmlAttribute("Leu_RUP")>
    Public Property Leu As Decimal Implements IFeedLibItem.Leu
        Get
            Return _Leu
        End Get
        Set(value As Decimal)
            _Leu = value
        End Set
    End Property

    <XmlAttribute("Ile_RUP")>
    Public Property Ile As Decimal Implements IFeedLibItem.Ile
        Get
            Return _Ile
        End Get
        Set(value As Decimal)
            _Ile = value
        End Set
    End Property

    <XmlAttribute("Val_RUP")>
    Public Property Val As Decimal Implements IFeedLibItem.Val
        Get
            Return _Val
        End Get
        Set(value As Decimal)
            _Val = value
        End Set
    End Property

    <XmlAttribute("His_RUP")>
    Public Property His As Decimal Implements IFeedLibItem.His
        Get
            Return _His
        End Get
        Set(value As Decimal)
            _His = value
        End Set
    End Property

    <XmlAttribute("Phe_RUP")>
    Public Property Phe As Decimal Implements IFeedLibItem.Phe
        Get
            Return _Phe
        End Get
        Set(value As Decimal)
            _Phe = value
        End Set
    End Property

    <XmlAttribute("Trp_RUP")>
    Public Property Trp As Decimal Implements IFeedLibItem.Trp
        Get
            Return _Trp
        End Get
        Set(value As Decimal)
            _Trp = value
        End Set
    End Property

    ''' <summary>
    ''' Leu_CP is a separate attribute from Leu, which the file stores as Leu_RUP. The names do
    ''' not clash, and both values are kept. The same holds for Ile_CP and Val_CP.
    ''' </summary>
    <XmlAttribute>
    Public Property Leu_CP As Decimal Implements IFeedLibItem.Leu_CP
        Get
            ' Leu_CP, Ile_CP and Val_CP are read and written only through their own fields.
            ' Setting Leu, Ile or Val does not recompute them.
            Return _Leu_CP
        End Get
        Set(value As Decimal)
            _Leu_CP = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Ile_CP As Decimal Implements IFeedLibItem.Ile_CP
        Get
            Return _Ile_CP
        End Get
        Set(value As Decimal)
            _Ile_CP = value
        End Set
    End Property

    <XmlAttribute>
    Public Property Val_CP As Decimal Implements IFeedLibItem.Val_CP
        Get
            Return _Val_CP
        End Get
        Set(value As Decimal)
            _Val_CP = value
        End Set
    End Property


    ' Acetic_DM, Propionic_DM, Butyric_DM, OtherOA_DM, Lactic_DM, Sugars_DM, Starch_DM, SF_DM
    <XmlAttribute("Acetic_DM")>
    Public Property Acetic As Decimal Implements IFeedLibItem.Acetic
        Get
            ' FormatNumber returns text rounded to three decimal places, and the Return
            ' converts that text back to Decimal. Every read therefore sees the rounded value,
            ' including the read XmlSerializer makes when saving, while _Acetic keeps full
            ' precision. For example, a stored 1.23456 reads as 1.235 and is written to the
            ' file that way. Both the formatting and the conversion back use the current
            ' culture. TriState.False turns off digit grouping, so the text that gets
            ' converted back carries no group separators.
            Return FormatNumber(_Acetic, 3, , , TriState.False)
        End Get
        Set(ByVal Value As Decimal)
            ' The setter and the constructor store the value unrounded. Rounding happens only
            ' on read, so the field and the property can differ beyond the third decimal
            ' place.
            _Acetic = Value
        End Set
    End Property

    <XmlAttribute("Propionic_DM")>
    Public Property Propionic As Decimal Implements IFeedLibItem.Propionic
        Get
            ' Propionic rounds the same way as Acetic. A field of 0.4567 reads as 0.457, and 0.457
            ' is what gets saved.
            Return FormatNumber(_Propionic, 3, , , TriState.False)
        End Get
        Set(ByVal Value As Decimal)
            ' Copying Propionic from one item to another through the properties passes the rounded
            ' value. The target's field then lacks the digits beyond the third place that the
            ' source field still holds.
            _Propionic = Value
        End Set
    End Property

    <XmlAttribute("Butyric_DM")>
    Public Property Butyric As Decimal Implements IFeedLibItem.Butyric
        Get
            ' Because each read is rounded, fields of 12.3454 and 12.3449 both read as 12.345. A
            ' property-based equality test treats them as equal even though the stored values
            ' differ.
            Return FormatNumber(_Butyric, 3, , , TriState.False)
        End Get
        Set(ByVal Value As Decimal)
            _Butyric = Value
        End Set
    End Property

    <XmlAttribute("Lactic_DM")>
    Public Property Lactic As Decimal Implements IFeedLibItem.Lactic
        Get
            ' After a save and reload, the field holds only the three-place value, because loading
            ' calls the setter with the number read from the file. For example, 0.98765 is saved
            ' as 0.988 and loads back as 0.988.
            Return FormatNumber(_Lactic, 3, , , TriState.False)
        End Get
        Set(ByVal Value As Decimal)
            _Lactic = Value
        End Set
    End Property

    <XmlAttribute("OtherOA_DM")>
    Public Property OtherOA As Decimal Implements IFeedLibItem.OtherOA
        Get
            ' The private field is the only place the full-precision value lives. No public member
            ' returns it unrounded.
            Return FormatNumber(_OtherOA, 3, , , TriState.False)
        End Get
        Set(ByVal Value As Decimal)
            _OtherOA = Value
        End Set
    End Property

    <XmlAttribute("Sugars_DM")>
    Public Property Sugars As Decimal Implements IFeedLibItem.Sugars
        Get
            ' A small value such as 0.0004 reads as 0 and is therefore saved as 0, even though the
            ' field still holds 0.0004.
            Return FormatNumber(_Sugars, 3, , , TriState.False)
        End Get
        Set(ByVal Value As Decimal)
            ' If a caller reads this property and then writes the result back, the rounding
            ' becomes permanent, because the setter overwrites the full-precision field with the
            ' rounded number.
            _Sugars = Value
        End Set
    End Property

    <XmlAttribute("Starch_DM")>
    Public Property Starch As Decimal Implements IFeedLibItem.Starch
        Get
            ' Only the fractional part is cut to three places, and all integer digits are kept, so
            ' 1234.5678 reads as 1234.568.
            Return FormatNumber(_Starch, 3, , , TriState.False)
        End Get
        Set(ByVal Value As Decimal)
            _Starch = Value
        End Set
    End Property

    <XmlAttribute("SF_DM")>
    Public Property SF As Decimal Implements IFeedLibItem.SF
        Get
            ' The format and parse run on every read, and reading never changes the field itself.
            ' Only a setter call or the constructor changes it.
            Return FormatNumber(_SF, 3, , , TriState.False)
        End Get
        Set(ByVal Value As Decimal)
            _SF = Value
        End Set
    End Property

    ''' <summary>
    ''' NFC and the values after it return the field as is, without the three-place rounding
    ''' applied to the organic acids, sugars, starch and SF above.
    ''' </summary>
    <XmlAttribute("NFC_DM")>
    Public Property NFC As Decimal Implements IFeedLibItem.NFC
        Get
            ' NFC is stored as set. Nothing here derives it from, or checks it against, NDF,
            ' starch, sugars or any other value.
            Return _NFC
        End Get
        Set(value As Decimal)
            _NFC = value
        End Set
    End Property

    <XmlAttribute("NDF_DM")>
    Public Property NDF As Decimal Implements IFeedLibItem.NDF
        Get
            ' Setting NDF does not adjust Lignin or peNDF, whose XML names end in _NDF. Each of
            ' these fields changes only through its own setter or the constructor.
            Return _NDF
        End Get
        Set(value As Decimal)
            _NDF = value
        End Set
    End Property

    <XmlAttribute("ADF_DM")>
    Public Property ADF As Decimal Implements IFeedLibItem.ADF
        Get
            Return _ADF
        End Get
        Set(value As Decimal)
            _ADF = value
        End Set
    End Property

    ''' <summary>
    ''' Lignin and peNDF are written with an _NDF suffix rather than _DM.
    ''' </summary>
    <XmlAttribute("Lignin_NDF")>
    Public Property Lignin As Decimal Implements IFeedLibItem.Lignin
        Get
            Return _Lignin
        End Get
        Set(value As Decimal)
            _Lignin = value
        End Set
    End Property

    <XmlAttribute("peNDF_NDF")>
    Public Property peNDF As Decimal Implements IFeedLibItem.peNDF
        Get
            Return _peNDF
        End Get
        Set(value As Decimal)
            _peNDF = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_A1_kd As Decimal Implements IFeedLibItem.CHO_A1_kd
        Get
            ' The seven carbohydrate kd values and the seven carbohydrate ID values are plain
            ' stored numbers, and neither conversion method touches them.
            Return _CHO_A1_kd
        End Get
        Set(value As Decimal)
            _CHO_A1_kd = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_A2_kd As Decimal Implements IFeedLibItem.CHO_A2_kd
        Get
            Return _CHO_A2_kd
        End Get
        Set(value As Decimal)
            _CHO_A2_kd = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_A3_kd As Decimal Implements IFeedLibItem.CHO_A3_kd
        Get
            Return _CHO_A3_kd
        End Get
        Set(value As Decimal)
            _CHO_A3_kd = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_A4_kd As Decimal Implements IFeedLibItem.CHO_A4_kd
        Get
            Return _CHO_A4_kd
        End Get
        Set(value As Decimal)
            _CHO_A4_kd = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_B1_kd As Decimal Implements IFeedLibItem.CHO_B1_kd
        Get
            Return _CHO_B1_kd
        End Get
        Set(value As Decimal)
            _CHO_B1_kd = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_B2_kd As Decimal Implements IFeedLibItem.CHO_B2_kd
        Get
            Return _CHO_B2_kd
        End Get
        Set(value As Decimal)
            _CHO_B2_kd = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_B3_kd As Decimal Implements IFeedLibItem.CHO_B3_kd
        Get
            Return _CHO_B3_kd
        End Get
        Set(value As Decimal)
            _CHO_B3_kd = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_A1_ID As Decimal Implements IFeedLibItem.CHO_A1_ID
        Get
            Return _CHO_A1_ID
        End Get
        Set(value As Decimal)
            _CHO_A1_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_A2_ID As Decimal Implements IFeedLibItem.CHO_A2_ID
        Get
            Return _CHO_A2_ID
        End Get
        Set(value As Decimal)
            _CHO_A2_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_A3_ID As Decimal Implements IFeedLibItem.CHO_A3_ID
        Get
            Return _CHO_A3_ID
        End Get
        Set(value As Decimal)
            _CHO_A3_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_A4_ID As Decimal Implements IFeedLibItem.CHO_A4_ID
        Get
            Return _CHO_A4_ID
        End Get
        Set(value As Decimal)
            _CHO_A4_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_B1_ID As Decimal Implements IFeedLibItem.CHO_B1_ID
        Get
            Return _CHO_B1_ID
        End Get
        Set(value As Decimal)
            _CHO_B1_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_B2_ID As Decimal Implements IFeedLibItem.CHO_B2_ID
        Get
            Return _CHO_B2_ID
        End Get
        Set(value As Decimal)
            _CHO_B2_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property CHO_B3_ID As Decimal Implements IFeedLibItem.CHO_B3_ID
        Get
            Return _CHO_B3_ID
        End Get
        Set(value As Decimal)
            _CHO_B3_ID = value
        End Set
    End Property

    '  EE_DM, TFA_EE, Glycerol_DM, C12_0_TFA, C14_0_TFA, C16_0_TFA, C16_1_TFA, C18_0_TFA, C18_1t_TFA, C18_1c_TFA, C18_2_TFA, C18_3_TFA, OtherLipids_TFA, 
    <XmlAttribute("EE_DM")>
    Public Property EE As Decimal Implements IFeedLibItem.EE
        Get
            ' EE, TFA, Glycerol and Pigment are not checked against one another. Each setter
            ' accepts any Decimal.
            Return _EE
        End Get
        Set(ByVal Value As Decimal)
            _EE = Value
        End Set
    End Property


    ''' <summary>
    ''' TFA is written as TFA_EE, while EE, Glycerol and Pigment carry a _DM suffix. The suffix is
    ''' part of the name the file uses to match each value.
    ''' </summary>
    <XmlAttribute("TFA_EE")>
    Public Property TFA As Decimal Implements IFeedLibItem.TFA
        Get
            Return _TFA
        End Get
        Set(ByVal Value As Decimal)
            _TFA = Value
        End Set
    End Property


    <XmlAttribute("Glycerol_DM")>
    Public Property Glycerol As Decimal Implements IFeedLibItem.Glycerol
        Get
            Return _Glycerol
        End Get
        Set(ByVal Value As Decimal)
            _Glycerol = Value
        End Set
    End Property


    <XmlAttribute("Pigment_DM")>
    Public Property Pigment As Decimal Implements IFeedLibItem.Pigment
        Get
            Return _Pigment
        End Get
        Set(ByVal Value As Decimal)
            _Pigment = Value
        End Set
    End Property

    ''' <summary>
    ''' The fatty acid values are independent fields written with a _TFA suffix. Nothing in this
    ''' class checks that they sum to any total.
    ''' </summary>
    <XmlAttribute("C12_0_TFA")>
    Public Property C12_0 As Decimal Implements IFeedLibItem.C12_0
        Get
            Return _C12_0
        End Get
        Set(ByVal Value As Decimal)
            _C12_0 = Value
        End Set
    End Property

    <XmlAttribute("C14_0_TFA")>
    Public Property C14_0 As Decimal Implements IFeedLibItem.C14_0
        Get
            Return _C14_0
        End Get
        Set(ByVal Value As Decimal)
            _C14_0 = Value
        End Set
    End Property

    <XmlAttribute("C16_0_TFA")>
    Public Property C16_0 As Decimal Implements IFeedLibItem.C16_0
        Get
            Return _C16_0
        End Get
        Set(ByVal Value As Decimal)
            _C16_0 = Value
        End Set
    End Property

    <XmlAttribute("C16_1_TFA")>
    Public Property C16_1 As Decimal Implements IFeedLibItem.C16_1
        Get
            Return _C16_1
        End Get
        Set(ByVal Value As Decimal)
            _C16_1 = Value
        End Set
    End Property

    <XmlAttribute("C18_0_TFA")>
    Public Property C18_0 As Decimal Implements IFeedLibItem.C18_0
        Get
            Return _C18_0
        End Get
        Set(ByVal Value As Decimal)
            _C18_0 = Value
        End Set
    End Property


    ''' <summary>
    ''' The XML names C18_1c_TFA and C18_1t_TFA have no underscore before c and t, unlike the
    ''' property names. Declaring c before t here does not change which attribute each value
    ''' reads.
    ''' </summary>
    <XmlAttribute("C18_1c_TFA")>
    Public Property C18_1_c As Decimal Implements IFeedLibItem.C18_1_c
        Get
            ' C18_1_c is declared before C18_1_t here, but it is the second of the two in the
            ' constructor's parameter list.
            Return _C18_1_c
        End Get
        Set(ByVal Value As Decimal)
            _C18_1_c = Value
        End Set
    End Property

    <XmlAttribute("C18_1t_TFA")>
    Public Property C18_1_t As Decimal Implements IFeedLibItem.C18_1_t
        Get
            Return _C18_1_t
        End Get
        Set(ByVal Value As Decimal)
            _C18_1_t = Value
        End Set
    End Property

    <XmlAttribute("C18_2_TFA")>
    Public Property C18_2 As Decimal Implements IFeedLibItem.C18_2
        Get
            Return _C18_2
        End Get
        Set(ByVal Value As Decimal)
            _C18_2 = Value
        End Set
    End Property

    <XmlAttribute("C18_3_TFA")>
    Public Property C18_3 As Decimal Implements IFeedLibItem.C18_3
        Get
            Return _C18_3
        End Get
        Set(ByVal Value As Decimal)
            _C18_3 = Value
        End Set
    End Property


    <XmlAttribute("OtherLipids_TFA")>
    Public Property OtherLipids As Decimal Implements IFeedLibItem.OtherLipids
        Get
            Return _OtherLipids
        End Get
        Set(ByVal Value As Decimal)
            _OtherLipids = Value
        End Set
    End Property

    ''' <summary>
    ''' LipolysisRate and AdjFactor are only stored here. No other member of this class reads them.
    ''' </summary>
    <XmlAttribute()>
    Public Property LipolysisRate As Decimal Implements IFeedLibItem.LipolysisRate
        Get
            Return _LipolysisRate
        End Get
        Set(value As Decimal)
            _LipolysisRate = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property AdjFactor As Decimal Implements IFeedLibItem.AdjFactor
        Get
            Return _AdjFactor
        End Get
        Set(value As Decimal)
            _AdjFactor = value
        End Set
    End Property

    ''' <summary>
    ''' EE_ID and the _ID fat values are written under their own property names, apart from the
    ''' C18_1 pair, which uses the names given below.
    ''' </summary>
    <XmlAttribute()>
    Public Property EE_ID As Decimal Implements IFeedLibItem.EE_ID
        Get
            Return _EE_ID
        End Get
        Set(value As Decimal)
            _EE_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C12_0_ID As Decimal Implements IFeedLibItem.C12_0_ID
        Get
            Return _C12_0_ID
        End Get
        Set(value As Decimal)
            _C12_0_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C14_0_ID As Decimal Implements IFeedLibItem.C14_0_ID
        Get
            Return _C14_0_ID
        End Get
        Set(value As Decimal)
            _C14_0_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C16_0_ID As Decimal Implements IFeedLibItem.C16_0_ID
        Get
            Return _C16_0_ID
        End Get
        Set(value As Decimal)
            _C16_0_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C16_1_ID As Decimal Implements IFeedLibItem.C16_1_ID
        Get
            Return _C16_1_ID
        End Get
        Set(value As Decimal)
            _C16_1_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C18_0_ID As Decimal Implements IFeedLibItem.C18_0_ID
        Get
            Return _C18_0_ID
        End Get
        Set(value As Decimal)
            _C18_0_ID = value
        End Set
    End Property

    ''' <summary>
    ''' As with the _TFA attributes, the underscore before c and t is dropped in C18_1c_ID,
    ''' C18_1t_ID, C18_1cNL_ID and C18_1tNL_ID. Any code that matches these names must use the
    ''' attribute strings, not the property names.
    ''' </summary>
    <XmlAttribute("C18_1c_ID")>
    Public Property C18_1_c_ID As Decimal Implements IFeedLibItem.C18_1_c_ID
        Get
            Return _C18_1_c_ID
        End Get
        Set(value As Decimal)
            _C18_1_c_ID = value
        End Set
    End Property

    <XmlAttribute("C18_1t_ID")>
    Public Property C18_1_t_ID As Decimal Implements IFeedLibItem.C18_1_t_ID
        Get
            Return _C18_1_t_ID
        End Get
        Set(value As Decimal)
            _C18_1_t_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C18_2_ID As Decimal Implements IFeedLibItem.C18_2_ID
        Get
            Return _C18_2_ID
        End Get
        Set(value As Decimal)
            _C18_2_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C18_3_ID As Decimal Implements IFeedLibItem.C18_3_ID
        Get
            Return _C18_3_ID
        End Get
        Set(value As Decimal)
            _C18_3_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property OtherLipids_ID As Decimal Implements IFeedLibItem.OtherLipids_ID
        Get
            Return _OtherLipids_ID
        End Get
        Set(value As Decimal)
            _OtherLipids_ID = value
        End Set
    End Property

    ''' <summary>
    ''' The NL_ID values mirror the _ID values above, but they are separate fields and attributes.
    ''' Setting C12_0_ID leaves C12_0NL_ID unchanged.
    ''' </summary>
    <XmlAttribute()>
    Public Property C12_0NL_ID As Decimal Implements IFeedLibItem.C12_0NL_ID
        Get
            Return _C12_0NL_ID
        End Get
        Set(value As Decimal)
            _C12_0NL_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C14_0NL_ID As Decimal Implements IFeedLibItem.C14_0NL_ID
        Get
            Return _C14_0NL_ID
        End Get
        Set(value As Decimal)
            _C14_0NL_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C16_0NL_ID As Decimal Implements IFeedLibItem.C16_0NL_ID
        Get
            Return _C16_0NL_ID
        End Get
        Set(value As Decimal)
            _C16_0NL_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C16_1NL_ID As Decimal Implements IFeedLibItem.C16_1NL_ID
        Get
            Return _C16_1NL_ID
        End Get
        Set(value As Decimal)
            _C16_1NL_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C18_0NL_ID As Decimal Implements IFeedLibItem.C18_0NL_ID
        Get
            Return _C18_0NL_ID
        End Get
        Set(value As Decimal)
            _C18_0NL_ID = value
        End Set
    End Property

    <XmlAttribute("C18_1cNL_ID")>
    Public Property C18_1_cNL_ID As Decimal Implements IFeedLibItem.C18_1_cNL_ID
        Get
            Return _C18_1_cNL_ID
        End Get
        Set(value As Decimal)
            _C18_1_cNL_ID = value
        End Set
    End Property

    <XmlAttribute("C18_1tNL_ID")>
    Public Property C18_1_tNL_ID As Decimal Implements IFeedLibItem.C18_1_tNL_ID
        Get
            Return _C18_1_tNL_ID
        End Get
        Set(value As Decimal)
            _C18_1_tNL_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C18_2NL_ID As Decimal Implements IFeedLibItem.C18_2NL_ID
        Get
            Return _C18_2NL_ID
        End Get
        Set(value As Decimal)
            _C18_2NL_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property C18_3NL_ID As Decimal Implements IFeedLibItem.C18_3NL_ID
        Get
            Return _C18_3NL_ID
        End Get
        Set(value As Decimal)
            _C18_3NL_ID = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property OtherLipidsNL_ID As Decimal Implements IFeedLibItem.OtherLipidsNL_ID
        Get
            Return _OtherLipidsNL_ID
        End Get
        Set(value As Decimal)
            _OtherLipidsNL_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Ash and the minerals from Ca to Na are written with a _DM suffix and have plain accessors
    ''' with no range check.
    ''' </summary>
    <XmlAttribute("Ash_DM")>
    Public Property Ash As Decimal Implements IFeedLibItem.Ash
        Get
            Return _Ash
        End Get
        Set(value As Decimal)
            _Ash = value
        End Set
    End Property

    <XmlAttribute("Ca_DM")>
    Public Property Ca As Decimal Implements IFeedLibItem.Ca
        Get
            Return _Ca
        End Get
        Set(value As Decimal)
            _Ca = value
        End Set
    End Property

    <XmlAttribute("P_DM")>
    Public Property P As Decimal Implements IFeedLibItem.P
        Get
            Return _P
        End Get
        Set(value As Decimal)
            _P = value
        End Set
    End Property

    <XmlAttribute("Mg_DM")>
    Public Property Mg As Decimal Implements IFeedLibItem.Mg
        Get
            Return _Mg
        End Get
        Set(value As Decimal)
            _Mg = value
        End Set
    End Property

    <XmlAttribute("K_DM")>
    Public Property K As Decimal Implements IFeedLibItem.K
        Get
            Return _K
        End Get
        Set(value As Decimal)
            _K = value
        End Set
    End Property

    <XmlAttribute("S_DM")>
    Public Property S As Decimal Implements IFeedLibItem.S
        Get
            Return _S
        End Get
        Set(value As Decimal)
            _S = value
        End Set
    End Property

    <XmlAttribute("Cl_DM")>
    Public Property Cl As Decimal Implements IFeedLibItem.Cl
        Get
            Return _Cl
        End Get
        Set(value As Decimal)
            _Cl = value
        End Set
    End Property

    <XmlAttribute("Na_DM")>
    Public Property Na As Decimal Implements IFeedLibItem.Na
        Get
            Return _Na
        End Get
        Set(value As Decimal)
            _Na = value
        End Set
    End Property

    ''' <summary>
    ''' ConvertUnits leaves all minerals unchanged, both the _DM and the _ppmDM values.
    ''' </summary>
    <XmlAttribute("Fe_ppmDM")>
    Public Property Fe As Decimal Implements IFeedLibItem.Fe
        Get
            Return _Fe
        End Get
        Set(value As Decimal)
            _Fe = value
        End Set
    End Property

    <XmlAttribute("Zn_ppmDM")>
    Public Property Zn As Decimal Implements IFeedLibItem.Zn
        Get
            Return _Zn
        End Get
        Set(value As Decimal)
            _Zn = value
        End Set
    End Property

    <XmlAttribute("Cu_ppmDM")>
    Public Property Cu As Decimal Implements IFeedLibItem.Cu
        Get
            Return _Cu
        End Get
        Set(value As Decimal)
            _Cu = value
        End Set
    End Property

    <XmlAttribute("Mn_ppmDM")>
    Public Property Mn As Decimal Implements IFeedLibItem.Mn
        Get
            Return _Mn
        End Get
        Set(value As Decimal)
            _Mn = value
        End Set
    End Property

    <XmlAttribute("Se_ppmDM")>
    Public Property Se As Decimal Implements IFeedLibItem.Se
        Get
            Return _Se
        End Get
        Set(value As Decimal)
            _Se = value
        End Set
    End Property

    <XmlAttribute("Co_ppmDM")>
    Public Property Co As Decimal Implements IFeedLibItem.Co
        Get
            Return _Co
        End Get
        Set(value As Decimal)
            _Co = value
        End Set
    End Property

    <XmlAttribute("I_ppmDM")>
    Public Property I As Decimal Implements IFeedLibItem.I
        Get
            Return _I
        End Get
        Set(value As Decimal)
            _I = value
        End Set
    End Property

    <XmlAttribute("Cr_ppmDM")>
    Public Property Cr As Decimal Implements IFeedLibItem.Cr
        Get
            Return _Cr
        End Get
        Set(value As Decimal)
            _Cr = value
        End Set
    End Property

    ''' <summary>
    ''' VitA and VitD are written as _kIU but VitE as _IU. ConvertUnits rescales all three in
    ''' place, so the saved numbers depend on the unit active at save time.
    ''' </summary>
    <XmlAttribute("VitA_kIU")>
    Public Property VitA As Decimal Implements IFeedLibItem.VitA
        Get
            ' The English branch of ConvertUnits reads VitA through this getter, while the metric
            ' branch bypasses it and reads _VitA directly.
            Return _VitA
        End Get
        Set(value As Decimal)
            ' The English branch of ConvertUnits calls this setter with the divided value. The
            ' metric branch assigns the field instead, so it never reaches this setter.
            _VitA = value
        End Set
    End Property

    <XmlAttribute("VitD_kIU")>
    Public Property VitD As Decimal Implements IFeedLibItem.VitD
        Get
            Return _VitD
        End Get
        Set(value As Decimal)
            _VitD = value
        End Set
    End Property

    <XmlAttribute("VitE_IU")>
    Public Property VitE As Decimal Implements IFeedLibItem.VitE
        Get
            Return _VitE
        End Get
        Set(value As Decimal)
            _VitE = value
        End Set
    End Property

    ''' <summary>
    ''' Ash_ID is written under its own name with no suffix, unlike Ash, which is written as Ash_DM.
    ''' </summary>
    <XmlAttribute()>
    Public Property Ash_ID As Decimal Implements IFeedLibItem.Ash_ID
        Get
            Return _Ash_ID
        End Get
        Set(value As Decimal)
            _Ash_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the eighteen BioAvail values is written under its own property name, and neither
    ''' conversion method reads any of them.
    ''' </summary>
    <XmlAttribute()>
    Public Property Ca_BioAvail As Decimal Implements IFeedLibItem.Ca_BioAvail
        Get
            Return _Ca_BioAvail
        End Get
        Set(value As Decimal)
            _Ca_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property P_BioAvail As Decimal Implements IFeedLibItem.P_BioAvail
        Get
            Return _P_BioAvail
        End Get
        Set(value As Decimal)
            _P_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Mg_BioAvail As Decimal Implements IFeedLibItem.Mg_BioAvail
        Get
            Return _Mg_BioAvail
        End Get
        Set(value As Decimal)
            _Mg_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property K_BioAvail As Decimal Implements IFeedLibItem.K_BioAvail
        Get
            Return _K_BioAvail
        End Get
        Set(value As Decimal)
            _K_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property S_BioAvail As Decimal Implements IFeedLibItem.S_BioAvail
        Get
            Return _S_BioAvail
        End Get
        Set(value As Decimal)
            _S_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Cl_BioAvail As Decimal Implements IFeedLibItem.Cl_BioAvail
        Get
            Return _Cl_BioAvail
        End Get
        Set(value As Decimal)
            _Cl_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Na_BioAvail As Decimal Implements IFeedLibItem.Na_BioAvail
        Get
            Return _Na_BioAvail
        End Get
        Set(value As Decimal)
            _Na_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Fe_BioAvail As Decimal Implements IFeedLibItem.Fe_BioAvail
        Get
            Return _Fe_BioAvail
        End Get
        Set(value As Decimal)
            _Fe_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Zn_BioAvail As Decimal Implements IFeedLibItem.Zn_BioAvail
        Get
            Return _Zn_BioAvail
        End Get
        Set(value As Decimal)
            _Zn_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Cu_BioAvail As Decimal Implements IFeedLibItem.Cu_BioAvail
        Get
            Return _Cu_BioAvail
        End Get
        Set(value As Decimal)
            _Cu_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Mn_BioAvail As Decimal Implements IFeedLibItem.Mn_BioAvail
        Get
            Return _Mn_BioAvail
        End Get
        Set(value As Decimal)
            _Mn_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Se_BioAvail As Decimal Implements IFeedLibItem.Se_BioAvail
        Get
            Return _Se_BioAvail
        End Get
        Set(value As Decimal)
            _Se_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Co_BioAvail As Decimal Implements IFeedLibItem.Co_BioAvail
        Get
            Return _Co_BioAvail
        End Get
        Set(value As Decimal)
            _Co_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property I_BioAvail As Decimal Implements IFeedLibItem.I_BioAvail
        Get
            Return _I_BioAvail
        End Get
        Set(value As Decimal)
            _I_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property Cr_BioAvail As Decimal Implements IFeedLibItem.Cr_BioAvail
        Get
            Return _Cr_BioAvail
        End Get
        Set(value As Decimal)
            _Cr_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property VitA_BioAvail As Decimal Implements IFeedLibItem.VitA_BioAvail
        Get
            Return _VitA_BioAvail
        End Get
        Set(value As Decimal)
            _VitA_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property VitD_BioAvail As Decimal Implements IFeedLibItem.VitD_BioAvail
        Get
            Return _VitD_BioAvail
        End Get
        Set(value As Decimal)
            _VitD_BioAvail = value
        End Set
    End Property

    <XmlAttribute()>
    Public Property VitE_BioAvail As Decimal Implements IFeedLibItem.VitE_BioAvail
        Get
            Return _VitE_BioAvail
        End Get
        Set(value As Decimal)
            _VitE_BioAvail = value
        End Set
    End Property

    ''' <summary>
    ''' TCT through ODC have no Implements clause. Code that holds the item as IFeedLibItem
    ''' cannot read or set them, so they are reachable only through the FeedLibItem type.
    ''' </summary>
    <XmlAttribute("TCT_DM")>
    Public Property TCT As Decimal
        Get
            ' TCT is written as TCT_DM, and SCT, PCT and FCT below carry a _TCT suffix. Nothing in
            ' this class ties their values to TCT.
            Return _TCT
        End Get
        Set(value As Decimal)
            _TCT = value
        End Set
    End Property

    <XmlAttribute("SCT_TCT")>
    Public Property SCT As Decimal
        Get
            Return _SCT
        End Get
        Set(value As Decimal)
            _SCT = value
        End Set
    End Property

    <XmlAttribute("PCT_TCT")>
    Public Property PCT As Decimal
        Get
            Return _PCT
        End Get
        Set(value As Decimal)
            _PCT = value
        End Set
    End Property

    <XmlAttribute("FCT_TCT")>
    Public Property FCT As Decimal
        Get
            Return _FCT
        End Get
        Set(value As Decimal)
            _FCT = value
        End Set
    End Property

    ''' <summary>
    ''' Alkaloids, Terpenoids and ODC are plain stored values written with a _DM suffix. Like TCT,
    ''' they are not part of IFeedLibItem as implemented here.
    ''' </summary>
    <XmlAttribute("Alkaloids_DM")>
    Public Property Alkaloids As Decimal
        Get
            Return _Alkaloids
        End Get
        Set(value As Decimal)
            _Alkaloids = value
        End Set
    End Property

    <XmlAttribute("Terpenoids_DM")>
    Public Property Terpenoids As Decimal
        Get
            Return _Terpenoids
        End Get
        Set(value As Decimal)
            _Terpenoids = value
        End Set
    End Property

    <XmlAttribute("ODC_DM")>
    Public Property ODC As Decimal
        Get
            Return _ODC
        End Get
        Set(value As Decimal)
            _ODC = value
        End Set
    End Property


    ''' <summary>
    ''' All backing fields default to 0, and FeedName and FeedType default to Nothing. An
    ''' attribute missing from the XML never calls its setter, so the value stays at that
    ''' default instead of raising an error.
    ''' </summary>
    Private _Acetic As Decimal
    ''' <summary>
    ''' The field declarations follow neither the property order nor the constructor's parameter
    ''' order, and none of the three orders affects the others. Runtime serialization records these
    ''' fields by name, so renaming a field changes what it writes and what it expects to read.
    ''' </summary>
    Private _Propionic As Decimal
    Private _Butyric As Decimal
    Private _Lactic As Decimal
    Private _OtherOA As Decimal
    Private _Sugars As Decimal
    Private _Starch As Decimal
    Private _SF As Decimal
    ''' <summary>
    ''' _FeedID is a Long and stays 0 until the constructor or the setter assigns it.
    ''' </summary>
    Private _FeedID As Long
    Private _FeedName As String
    Private _FeedType As String
    ''' <summary>
    ''' _FeedPrice is the only field whose unit conversion passes through Double arithmetic.
    ''' </summary>
    Private _FeedPrice As Decimal
    Private _DM As Decimal
    Private _Concentrate As Decimal
    Private _Forage As Decimal
    Private _Purchased As Decimal
    Private _TDN_1x As Decimal
    ''' <summary>
    ''' ConvertUnits and ConvertEnergyUnits both change these twelve fields in place. What they hold
    ''' therefore depends on how many conversion calls ran and in what Farm state.
    ''' </summary>
    Private _NEm_Beef As Decimal
    Private _NEg_Beef As Decimal
    Private _NEl_Beef As Decimal
    Private _NEm_Dairy As Decimal
    Private _NEg_Dairy As Decimal
    Private _NEl_Dairy As Decimal
    Private _NEm_Sheep As Decimal
    Private _NEg_Sheep As Decimal
    Private _NEl_Sheep As Decimal
    Private _NEm_Goats As Decimal
    Private _NEg_Goats As Decimal
    Private _NEl_Goats As Decimal
    Private _PAF As Decimal
    Private _Phi As Decimal
    Private _CPD As Decimal
    Private _EED As Decimal
    Private _RUP_1x As Decimal
    Private _CP As Decimal
    Private _SP As Decimal
    Private _NPN As Decimal
    Private _NDIP As Decimal
    Private _ADIP As Decimal
    Private _Prot_A_kd As Decimal
    Private _Prot_B1_kd As Decimal
    Private _Prot_B2_kd As Decimal
    Private _Prot_B3_kd As Decimal
    Private _Prot_A_ID As Decimal
    Private _Prot_B1_ID As Decimal
    Private _Prot_B2_ID As Decimal
    Private _Prot_B3_ID As Decimal
    Private _Met As Decimal
    Private _Lys As Decimal
    Private _Arg As Decimal
    Private _Thr As Decimal
    Private _Leu As Decimal
    Private _Ile As Decimal
    Private _Val As Decimal
    Private _His As Decimal
    Private _Phe As Decimal
    Private _Trp As Decimal
    Private _Leu_CP As Decimal
    Private _Ile_CP As Decimal
    Private _Val_CP As Decimal
    Private _NFC As Decimal
    Private _NDF As Decimal
    Private _ADF As Decimal
    Private _Lignin As Decimal
    Private _peNDF As Decimal
    Private _CHO_A1_kd As Decimal
    Private _CHO_A2_kd As Decimal
    Private _CHO_A3_kd As Decimal
    Private _CHO_A4_kd As Decimal
    Private _CHO_B1_kd As Decimal
    Private _CHO_B2_kd As Decimal
    Private _CHO_B3_kd As Decimal
    Private _CHO_A1_ID As Decimal
    Private _CHO_A2_ID As Decimal
    Private _CHO_A3_ID As Decimal
    Private _CHO_A4_ID As Decimal
    Private _CHO_B1_ID As Decimal
    Private _CHO_B2_ID As Decimal
    Private _CHO_B3_ID As Decimal
    Private _EE As Decimal
    Private _TFA As Decimal
    Private _Glycerol As Decimal
    Private _Pigment As Decimal
    Private _C12_0 As Decimal
    Private _C14_0 As Decimal
    Private _C16_0 As Decimal
    Private _C16_1 As Decimal
    Private _C18_0 As Decimal
    ''' <summary>
    ''' _C18_1_c is declared before _C18_1_t, the opposite of the constructor's parameter order.
    ''' Assignment is by name, so no value is swapped by this order.
    ''' </summary>
    Private _C18_1_c As Decimal
    Private _C18_1_t As Decimal
    Private _C18_2 As Decimal
    Private _C18_3 As Decimal
    Private _OtherLipids As Decimal
    Private _LipolysisRate As Decimal
    Private _AdjFactor As Decimal
    Private _EE_ID As Decimal
    Private _C12_0_ID As Decimal
    Private _C14_0_ID As Decimal
    Private _C16_0_ID As Decimal
    Private _C16_1_ID As Decimal
    Private _C18_0_ID As Decimal
    Private _C18_1_c_ID As Decimal
    Private _C18_1_t_ID As Decimal
    Private _C18_2_ID As Decimal
    Private _C18_3_ID As Decimal
    Private _OtherLipids_ID As Decimal
    Private _C12_0NL_ID As Decimal
    Private _C14_0NL_ID As Decimal
    Private _C16_0NL_ID As Decimal
    Private _C16_1NL_ID As Decimal
    Private _C18_0NL_ID As Decimal
    Private _C18_1_cNL_ID As Decimal
    Private _C18_1_tNL_ID As Decimal
    Private _C18_2NL_ID As Decimal
    Private _C18_3NL_ID As Decimal
    Private _OtherLipidsNL_ID As Decimal
    Private _Ash As Decimal
    Private _Ca As Decimal
    Private _P As Decimal
    Private _Mg As Decimal
    Private _K As Decimal
    Private _S As Decimal
    Private _Cl As Decimal
    Private _Na As Decimal
    Private _Fe As Decimal
    Private _Zn As Decimal
    Private _Cu As Decimal
    Private _Mn As Decimal
    Private _Se As Decimal
    Private _Co As Decimal
    Private _I As Decimal
    Private _Cr As Decimal
    ''' <summary>
    ''' The metric branch of ConvertUnits writes these three fields directly, without going through
    ''' their property setters.
    ''' </summary>
    Private _VitA As Decimal
    Private _VitD As Decimal
    Private _VitE As Decimal
    Private _Ash_ID As Decimal
    Private _Ca_BioAvail As Decimal
    Private _P_BioAvail As Decimal
    Private _Mg_BioAvail As Decimal
    Private _K_BioAvail As Decimal
    Private _S_BioAvail As Decimal
    Private _Cl_BioAvail As Decimal
    Private _Na_BioAvail As Decimal
    Private _Fe_BioAvail As Decimal
    Private _Zn_BioAvail As Decimal
    Private _Cu_BioAvail As Decimal
    Private _Mn_BioAvail As Decimal
    Private _Se_BioAvail As Decimal
    Private _Co_BioAvail As Decimal
    Private _I_BioAvail As Decimal
    Private _Cr_BioAvail As Decimal
    Private _VitA_BioAvail As Decimal
    Private _VitD_BioAvail As Decimal
    Private _VitE_BioAvail As Decimal
    ''' <summary>
    ''' The values behind TCT through ODC can be reached only through FeedLibItem members or runtime
    ''' serialization.
    ''' </summary>
    Private _TCT As Decimal
    Private _SCT As Decimal
    Private _PCT As Decimal
    Private _FCT As Decimal
    Private _Alkaloids As Decimal
    Private _Terpenoids As Decimal
    Private _ODC As Decimal 'Other DM Content

    ''' <summary>
    ''' The display text is the feed name only. For an item built with the parameterless
    ''' constructor, this returns Nothing until FeedName is set.
    ''' </summary>
    Public Overrides Function ToString() As String
        ' ToString goes through the FeedName property rather than the field, so it reflects later
        ' setter calls. The ID is not part of the text, so two items with the same name display
        ' identically.
        Return FeedName
    End Function


    ''' <summary>
    ''' Adjusts values for metric units
    ''' </summary>
    Public Sub ConvertUnits()
        ' Values change only when Farm.Unit differs from Farm.Unit_Previous. This method does
        ' not update Unit_Previous itself, so each further call while the two still differ
        ' rescales the values again. A Unit that is neither Unit_Metric nor Unit_English
        ' passes the check but matches no branch, so nothing changes.
        Dim objRALRANIXGlobal As New RALRANIXGlobal()
        'Do conversion if needed
        If objRALRANIXGlobal.Farm.Unit <> objRALRANIXGlobal.Farm.Unit_Previous Then
            ' One factor serves both directions: the metric branch multiplies by it and the
            ' English branch divides by it, so the two branches undo each other. kgFactor is
            ' Decimal, so the NE and vitamin products stay in Decimal arithmetic, unlike the
            ' price.
            Dim kgFactor As Decimal
            ' The factor is computed again on every call from Convert_KgToLb(1). Both branches
            ' therefore use the same factor as long as that function returns the same result for
            ' 1.
            kgFactor = Convert_KgToLb(1)
            ' This branch is chosen when the current unit is metric, and it treats the stored
            ' values as English: it multiplies them up rather than dividing.
            If objRALRANIXGlobal.Farm.Unit = Unit_Metric Then 'Metric
                ' 1.1023 is a Double literal, so the product is computed in Double and
                ' converted back to Decimal on assignment. That implicit narrowing needs
                ' Option Strict Off. Example: a price of 2.00 becomes 2.2046, and the English
                ' branch divides 2.2046 by 1.1023 to get back 2.00. Other prices may differ
                ' from the original in the last digits after a round trip through Double.
                FeedPrice = FeedPrice * 1.1023  ' ($/lb)  to ($/kg)
                ' Only the twelve NE values and the three vitamins are scaled by kgFactor.
                ' TDN_1x, the protein, carbohydrate, fat and mineral values, the IDs, the
                ' rates and the BioAvail values are left as stored.
                NEm_Beef = NEm_Beef * kgFactor
                ' Each NE statement reads through the getter, multiplies, and writes back through
                ' the setter. The twelve statements are independent, so their order does not
                ' matter.
                NEg_Beef = NEg_Beef * kgFactor
                NEl_Beef = NEl_Beef * kgFactor
                NEm_Dairy = NEm_Dairy * kgFactor
                NEg_Dairy = NEg_Dairy * kgFactor
                NEl_Dairy = NEl_Dairy * kgFactor
                ' Goats come before sheep here, the reverse of the property order. Since each
                ' statement touches only its own value, this ordering has no effect.
                NEm_Goats = NEm_Goats * kgFactor
                NEg_Goats = NEg_Goats * kgFactor
                NEl_Goats = NEl_Goats * kgFactor
                NEm_Sheep = NEm_Sheep * kgFactor
                NEg_Sheep = NEg_Sheep * kgFactor
                NEl_Sheep = NEl_Sheep * kgFactor
                ' The vitamin fields are written directly here, while the English branch goes
                ' through the VitA, VitD and VitE properties. With the plain setters the
                ' effect is the same. Logic added to those setters would run only when
                ' converting to English.
                _VitA = _VitA * kgFactor
                ' VitD and VitE are scaled by the same kgFactor as VitA and written straight to
                ' their fields. These writes skip the property setters.
                _VitD = _VitD * kgFactor
                _VitE = _VitE * kgFactor
            ElseIf objRALRANIXGlobal.Farm.Unit = Unit_English Then 'English
                ' This branch is the inverse of the metric branch above. It uses the same
                ' 1.1023 and kgFactor, divided instead of multiplied, and the price again
                ' passes through Double.
                FeedPrice = FeedPrice / 1.1023 'Convert back to English
                ' This branch is taken when the current unit is English and differs from the
                ' previous unit. It treats the stored values as metric and divides them back down.
                NEm_Beef = NEm_Beef / kgFactor
                NEg_Beef = NEg_Beef / kgFactor
                NEl_Beef = NEl_Beef / kgFactor
                NEm_Dairy = NEm_Dairy / kgFactor
                NEg_Dairy = NEg_Dairy / kgFactor
                NEl_Dairy = NEl_Dairy / kgFactor
                NEm_Goats = NEm_Goats / kgFactor
                NEg_Goats = NEg_Goats / kgFactor
                NEl_Goats = NEl_Goats / kgFactor
                NEm_Sheep = NEm_Sheep / kgFactor
                NEg_Sheep = NEg_Sheep / kgFactor
                NEl_Sheep = NEl_Sheep / kgFactor
                ' The three vitamin lines here go through the property getters and setters, and
                ' the division stays in Decimal.
                VitA = VitA / kgFactor
                VitD = VitD / kgFactor
                VitE = VitE / kgFactor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the twelve NE values between Mcal and MJ in place when Farm.EnergyUnit differs
    ''' from EnergyUnit_Previous. Like ConvertUnits, it does not update the previous-unit flag
    ''' itself, so each further call while the two differ converts again. An EnergyUnit other
    ''' than EnergyUnit_MJ or EnergyUnit_Mcal leaves every value unchanged. Price, TDN_1x and
    ''' the vitamins are not touched.
    ''' </summary>
    Public Sub ConvertEnergyUnits()
        ' A new RALRANIXGlobal is created for this call and dropped when the method returns. Only
        ' its Farm.EnergyUnit and EnergyUnit_Previous are read.
        Dim objRALRANIXGlobal As New RALRANIXGlobal()
        ' When the two energy-unit fields are equal, the method leaves every value untouched and
        ' returns.
        If objRALRANIXGlobal.Farm.EnergyUnit <> objRALRANIXGlobal.Farm.EnergyUnit_Previous Then
            ' The MJ branch treats the stored NE numbers as Mcal and passes each one through
            ' Convert_McalToMJ.
            If objRALRANIXGlobal.Farm.EnergyUnit = EnergyUnit_MJ Then 'MJ
                ' Each result is written back through the NE property setter, just as ConvertUnits
                ' writes these same twelve values.
                NEm_Beef = Convert_McalToMJ(NEm_Beef)
                NEg_Beef = Convert_McalToMJ(NEg_Beef)
                NEl_Beef = Convert_McalToMJ(NEl_Beef)
                NEm_Dairy = Convert_McalToMJ(NEm_Dairy)
                NEg_Dairy = Convert_McalToMJ(NEg_Dairy)
                NEl_Dairy = Convert_McalToMJ(NEl_Dairy)
                ' As in ConvertUnits, goats are converted before sheep. Each statement is
                ' independent of the others, so this order has no effect.
                NEm_Goats = Convert_McalToMJ(NEm_Goats)
                NEg_Goats = Convert_McalToMJ(NEg_Goats)
                NEl_Goats = Convert_McalToMJ(NEl_Goats)
                NEm_Sheep = Convert_McalToMJ(NEm_Sheep)
                NEg_Sheep = Convert_McalToMJ(NEg_Sheep)
                NEl_Sheep = Convert_McalToMJ(NEl_Sheep)
            ElseIf objRALRANIXGlobal.Farm.EnergyUnit = EnergyUnit_Mcal Then 'Mcal
                ' This branch converts the same twelve properties as the MJ branch, so no NE
                ' value is left in the other unit after switching back.
                NEm_Beef = Convert_MJToMcal(NEm_Beef)
                NEg_Beef = Convert_MJToMcal(NEg_Beef)
                NEl_Beef = Convert_MJToMcal(NEl_Beef)
                NEm_Dairy = Convert_MJToMcal(NEm_Dairy)
                NEg_Dairy = Convert_MJToMcal(NEg_Dairy)
                NEl_Dairy = Convert_MJToMcal(NEl_Dairy)
                NEm_Goats = Convert_MJToMcal(NEm_Goats)
                NEg_Goats = Convert_MJToMcal(NEg_Goats)
                NEl_Goats = Convert_MJToMcal(NEl_Goats)
                NEm_Sheep = Convert_MJToMcal(NEm_Sheep)
                NEg_Sheep = Convert_MJToMcal(NEg_Sheep)
                NEl_Sheep = Convert_MJToMcal(NEl_Sheep)
            End If
        End If
    End Sub

End Class
