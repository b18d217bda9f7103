''' <summary>
''' Declares the contracts shared between feed data and the screens that show it: a minimal feed
''' identity, a full feed-library record of Decimal values, a named feed value with a unit, two
''' receivers that take messages and feeds, and a tree node. Only signatures are declared here, so
''' each implementer supplies its own storage and behaviour. The Long FeedID recurs across the feed
''' interfaces and is the key that RemoveFromFeedsGrid takes, while AddToFeedsGrid accepts the
''' two-member IFeed, so any richer feed type that implements it can be passed.
''' </summary>
Public Interface IFeed
    Property FeedID() As Long
    Property FeedName() As String
End Interface
''' <summary>
''' Flat record of one library feed: an ID, name, type and price, followed only by Decimal values;
''' the names ending in _kd, _ID and _BioAvail form parallel sets that repeat names from the earlier
''' block, such as CHO_A1_kd and CHO_A1_ID, or Ca and Ca_BioAvail. It does not inherit IFeed even
''' though it has the same FeedID and FeedName, so an instance reaches AddToFeedsGrid only if its
''' class also implements IFeed.
''' </summary>
Public Interface IFeedLibItem
    Property FeedID() As Long
    Property FeedName() As String
    Property FeedType() As String
    ''' <summary>
    ''' FeedPrice is Decimal like every value below it, so fractional amounts avoid binary
    ''' floating-point rounding.
    ''' </summary>
    Property FeedPrice() As Decimal
    Property DM() As Decimal
    Property Concentrate() As Decimal
    Property Forage() As Decimal
    Property Purchased() As Decimal
    Property TDN_1x() As Decimal
    Property RUP_1x() As Decimal
    Property NEm_Beef() As Decimal
    Property NEg_Beef() As Decimal
    Property NEl_Beef() As Decimal
    Property NEm_Dairy() As Decimal
    Property NEg_Dairy() As Decimal
    Property NEl_Dairy() As Decimal
    Property NEm_Goats() As Decimal
    Property NEg_Goats() As Decimal
    Property NEl_Goats() As Decimal
    Property NEm_Sheep() As Decimal
    Property NEg_Sheep() As Decimal
    Property NEl_Sheep() As Decimal
    Property PAF() As Decimal
    Property Phi() As Decimal
    Property CPD() As Decimal
    Property EED() As Decimal
    Property CP() As Decimal
    Property SP() As Decimal
    Property NPN() As Decimal
    Property ADIP() As Decimal
    Property NDIP() As Decimal
    Property NFC() As Decimal
    Property Acetic() As Decimal
    Property Propionic() As Decimal
    Property Butyric() As Decimal
    Property Lactic() As Decimal
    Property OtherOA() As Decimal
    Property Sugars() As Decimal
    Property Starch() As Decimal
    Property SF() As Decimal
    Property ADF() As Decimal
    Property NDF() As Decimal
    Property peNDF() As Decimal
    Property Lignin() As Decimal
    Property Leu_CP() As Decimal
    Property Ile_CP() As Decimal
    Property Val_CP() As Decimal
    Property Ash() As Decimal
    Property Met() As Decimal
    Property Lys() As Decimal
    Property Arg() As Decimal
    Property Thr() As Decimal
    Property Leu() As Decimal
    Property Ile() As Decimal
    Property Val() As Decimal
    Property His() As Decimal
    Property Phe() As Decimal
    Property Trp() As Decimal
    Property EE() As Decimal
    Property TFA() As Decimal
    Property Glycerol() As Decimal
    Property Pigment() As Decimal
    Property C12_0() As Decimal
    Property C14_0() As Decimal
    Property C16_0() As Decimal
    Property C16_1() As Decimal
    Property C18_0() As Decimal
    Property C18_1_t() As Decimal
    Property C18_1_c() As Decimal
    Property C18_2() As Decimal
    Property C18_3() As Decimal
    Property OtherLipids() As Decimal
    Property Ca() As Decimal
    Property P() As Decimal
    Property Mg() As Decimal
    Property K() As Decimal
    Property S() As Decimal
    Property Na() As Decimal
    Property Cl() As Decimal
    Property Fe() As Decimal
    Property Zn() As Decimal
    Property Cu() As Decimal
    Property Mn() As Decimal
    Property Se() As Decimal
    Property Co() As Decimal
    Property I() As Decimal
    Property Cr() As Decimal
    Property Cr_BioAvail() As Decimal
    Property VitA() As Decimal
    Property VitD() As Decimal
    Property VitE() As Decimal
    Property CHO_A1_kd() As Decimal
    Property CHO_A2_kd() As Decimal
    Property CHO_A3_kd() As Decimal
    Property CHO_A4_kd() As Decimal
    Property CHO_B1_kd() As Decimal
    Property CHO_B2_kd() As Decimal
    Property CHO_B3_kd() As Decimal
    Property Prot_A_kd() As Decimal
    Property Prot_B1_kd() As Decimal
    Property Prot_B2_kd() As Decimal
    Property Prot_B3_kd() As Decimal
    Property LipolysisRate() As Decimal
    Property AdjFactor() As Decimal
    Property CHO_A1_ID() As Decimal
    Property CHO_A2_ID() As Decimal
    Property CHO_A3_ID() As Decimal
    Property CHO_A4_ID() As Decimal
    Property CHO_B1_ID() As Decimal
    Property CHO_B2_ID() As Decimal
    Property CHO_B3_ID() As Decimal
    Property Prot_A_ID() As Decimal
    Property Prot_B1_ID() As Decimal
    Property Prot_B2_ID() As Decimal
    Property Prot_B3_ID() As Decimal
    Property EE_ID() As Decimal
    Property C12_0_ID() As Decimal
    Property C14_0_ID() As Decimal
    Property C16_0_ID() As Decimal
    Property C16_1_ID() As Decimal
    Property C18_0_ID() As Decimal
    Property C18_1_t_ID() As Decimal
    Property C18_1_c_ID() As Decimal
    Property C18_2_ID() As Decimal
    Property C18_3_ID() As Decimal
    Property OtherLipids_ID() As Decimal
    Property C12_0NL_ID() As Decimal
    Property C14_0NL_ID() As Decimal
    Property C16_0NL_ID() As Decimal
    Property C16_1NL_ID() As Decimal
    Property C18_0NL_ID() As Decimal
    Property C18_1_tNL_ID() As Decimal
    Property C18_1_cNL_ID() As Decimal
    Property C18_2NL_ID() As Decimal
    Property C18_3NL_ID() As Decimal
    Property OtherLipidsNL_ID() As Decimal
    Property Ash_ID() As Decimal
    Property Ca_BioAvail() As Decimal
    Property P_BioAvail() As Decimal
    Property Mg_BioAvail() As Decimal
    Property K_BioAvail() As Decimal
    Property S_BioAvail() As Decimal
    Property Na_BioAvail() As Decimal
    Property Cl_BioAvail() As Decimal
    Property Fe_BioAvail() As Decimal
    Property Zn_BioAvail() As Decimal
    Property Cu_BioAvail() As Decimal
    Property Mn_BioAvail() As Decimal
    Property Se_BioAvail() As Decimal
    Property Co_BioAvail() As Decimal
    Property I_BioAvail() As Decimal
    Property VitA_BioAvail() As Decimal
    Property VitD_BioAvail() As Decimal
    Property VitE_BioAvail() As Decimal
End Interface
''' <summary>
''' Interface to define Feed Collection Item
''' </summary>
Public Interface IFeedsCollectionItem
    ''' <summary>
    ''' Nothing here makes FeedID unique, so several items may carry the same FeedID with a
    ''' different Name, Acronym and Unit.
    ''' </summary>
    Property FeedID() As Long
    Property Name() As String
    Property Acronym() As String
    Property Unit() As String
    Property Value() As Decimal

End Interface
Public Interface IRetrieveFeedLibrary
    ''' <summary>
    ''' WriteOnly: callers push a status text to the implementer and cannot read it back through
    ''' this interface.
    ''' </summary>
    WriteOnly Property FeedLibMessage() As String
    ''' <summary>
    ''' IsFull lets a caller check capacity before adding; what counts as full is left to the
    ''' implementer.
    ''' </summary>
    ReadOnly Property IsFull() As Boolean
End Interface
Public Interface IRetrieveFeedsCollection
    WriteOnly Property FeedsCollectionMessage() As String
    ReadOnly Property IsFull() As Boolean
    ''' <summary>
    ''' The grid receives only the IFeed identity, that is FeedID and FeedName.
    ''' </summary>
    Sub AddToFeedsGrid(myFeed As IFeed)
    ''' <summary>
    ''' Removal is by FeedID alone, so the caller needs only the Long key and not the feed object.
    ''' </summary>
    Sub RemoveFromFeedsGrid(myFeedID As Long)
    ''' <summary>
    ''' Empties the whole collection in one call, instead of one RemoveFromFeedsGrid call per ID.
    ''' </summary>
    Sub ClearFeedsCollection()
End Interface
''' <summary>
''' ID and ParentID link each node to its parent by value, which lets a flat list of nodes describe
''' a hierarchy; NodeType is a Long code whose meaning is not fixed here.
''' </summary>
Public Interface INodeItem
    Property ID() As Long
    Property ParentID() As Long
    Property NodeType() As Long
    Property NodeText() As String
    ''' <summary>
    ''' The square brackets escape the identifier, and the property is still reached as Checked.
    ''' </summary>
    Property [Checked]() As Boolean
End Interface
