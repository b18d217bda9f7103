' Extends a FeedLibItem record with derived composition values and with the methods that convert
' them between bases: percent of DM, of CP, of EE, of TFA, of NFC, of CHO, of ash and of TCT.
' Calculate_RALRANIX_Fractions is the driver. It runs a fixed sequence of calc_ methods, and each
' step reads properties that earlier steps wrote, so the call order carries the dependencies.
' Results go to this class's fields, and the run also overwrites the inherited NFC, SF and
' OtherLipids inputs in place. The other public calc_ methods convert in the opposite direction
' and are not part of that sequence. The isCalcDone flag lets the driver do its work once until
' UpdateFeed or a caller clears it, and the XmlAttribute markings on the properties define the
' persisted format.
Imports System
Imports System.Drawing
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' FeedLibItemCal adds to FeedLibItem the values derived from it. These are shares of NFC, CHO,
''' NDF, EE, TFA, CP and ash, the carbohydrate pools A1 to C and protein pools A to C on a DM basis,
''' passage rates with their option codes, and the tannin split. Derived fields hold whatever the
''' last Calculate_RALRANIX_Fractions run, a constructor or an XML load left in them. Reading a property
''' never recomputes anything.
''' </summary>
<System.Serializable()> _
Public Class FeedLibItemCal
    Inherits FeedLibItem

#Region "Private Member Variables"
    Private _DecimalPrecision As Decimal
    ''' <summary>
    ''' Shares of NFC, in percent, for the organic acids, sugars, starch and SF. calc_AcNFC and its
    ''' siblings fill them by dividing the inherited DM amounts by NFC.
    ''' </summary>
    Private _Acetic_NFC As Decimal
    Private _Propionic_NFC As Decimal
    Private _Butyric_NFC As Decimal
    Private _Lactic_NFC As Decimal
    Private _OtherOA_NFC As Decimal
    Private _Sugars_NFC As Decimal
    Private _Starch_NFC As Decimal
    Private _SF_NFC As Decimal
    ''' <summary>
    ''' NDF_CHO and NFC_CHO are percent of CHO_DM, capped at 100. Lignin_DM and peNDF_DM are DM
    ''' amounts scaled from their percent-of-NDF inputs.
    ''' </summary>
    Private _NDF_CHO As Decimal
    Private _Lignin_DM As Decimal
    Private _peNDF_DM As Decimal
    Private _NFC_CHO As Decimal
    ''' <summary>
    ''' NDF with the NDIP part taken out unless SodiumSulfite is set, held in DM and as percent of
    ''' CHO. calc_AdjNDFDM keeps the DM value between 0 and CHO_DM.
    ''' </summary>
    Private _AdjNDF_DM As Decimal
    Private _AdjNDF_CHO As Decimal
    ''' <summary>
    ''' Carbohydrate by difference, in percent of DM. It is never below 0, and every _CHO share
    ''' divides by it.
    ''' </summary>
    Private _CHO_DM As Decimal
    ''' <summary>
    ''' Carbohydrate pools on a DM basis. A1 to B2 are copied or summed from the NFC components,
    ''' while B3 and C split AdjNDF_DM.
    ''' </summary>
    Private _CHO_A1_DM As Decimal
    Private _CHO_A2_DM As Decimal
    Private _CHO_A3_DM As Decimal
    Private _CHO_A4_DM As Decimal
    Private _CHO_B1_DM As Decimal
    Private _CHO_B2_DM As Decimal
    Private _CHO_B3_DM As Decimal
    Private _CHO_C_DM As Decimal
    ''' <summary>
    ''' The same eight pools as percent of CHO_DM. Each is 0 when CHO_DM is 0.
    ''' </summary>
    Private _CHO_A1_CHO As Decimal
    Private _CHO_A2_CHO As Decimal
    Private _CHO_A3_CHO As Decimal
    Private _CHO_A4_CHO As Decimal
    Private _CHO_B1_CHO As Decimal
    Private _CHO_B2_CHO As Decimal
    Private _CHO_B3_CHO As Decimal
    Private _CHO_C_CHO As Decimal
    ''' <summary>
    ''' Pools A1 to B2 as percent of the computed NFC. B3 and C are percent of AdjNDF_DM, as
    ''' calc_CHO_B3_NDF and calc_CHO_C_NDF show, despite the _NDF suffix.
    ''' </summary>
    Private _CHO_A1_NFC As Decimal
    Private _CHO_A2_NFC As Decimal
    Private _CHO_A3_NFC As Decimal
    Private _CHO_A4_NFC As Decimal
    Private _CHO_B1_NFC As Decimal
    Private _CHO_B2_NFC As Decimal
    Private _CHO_B3_NDF As Decimal
    Private _CHO_C_NDF As Decimal
    ''' <summary>
    ''' Inputs and output of calc_GnG1Kp. The full and copy constructors set Lambda_R 3, Kd 2, N 2,
    ''' Ke 0.03 and NDFD 0. The parameterless constructor leaves them at 0 unless an XML load
    ''' supplies them, and with those zeros calc_GnG1Kp falls back to 3.
    ''' </summary>
    Private _GnG1Lambda_R As Decimal
    Private _GnG1Kd As Decimal
    Private _GnG1Kp As Decimal
    Private _GnG1N As Decimal
    Private _GnG1Ke As Decimal
    Private _GnG1NDFD As Decimal
    ''' <summary>
    ''' Selects and tunes the pool C rule in calc_CHO_C_DM. Type 2, with positive NDF, uses the
    ''' curve with exponent CHOC_S. Any other type multiplies Lignin_DM by CHOC_L.
    ''' </summary>
    Private _CHOCType As Decimal
    Private _CHOC_L As Decimal
    Private _CHOC_S As Decimal
    ''' <summary>
    ''' Protein fractions on a DM basis, plus NPN as percent of CP. Each DM value is a percent-of-CP
    ''' input times CP over 100.
    ''' </summary>
    Private _SP_DM As Decimal
    Private _NPN_CP As Decimal
    Private _NPN_DM As Decimal
    Private _NDIP_DM As Decimal
    Private _ADIP_DM As Decimal
    ''' <summary>
    ''' Amino acid amounts on a DM basis, each its percent-of-CP input times CP over 100.
    ''' </summary>
    Private _Leu_DM As Decimal
    Private _Ile_DM As Decimal
    Private _Val_DM As Decimal
    ''' <summary>
    ''' Protein pools as DM amounts. After a run, A to C add up to exactly CP, because
    ''' calc_Prot_B2_DM takes the remainder.
    ''' </summary>
    Private _Prot_A_DM As Decimal
    Private _Prot_B1_DM As Decimal
    Private _Prot_B2_DM As Decimal
    Private _Prot_B3_DM As Decimal
    Private _Prot_C_DM As Decimal
    ''' <summary>
    ''' The same protein pools as percent of CP. Each is 0 when CP is 0.
    ''' </summary>
    Private _Prot_A_CP As Decimal
    Private _Prot_B1_CP As Decimal
    Private _Prot_B2_CP As Decimal
    Private _Prot_B3_CP As Decimal
    Private _Prot_C_CP As Decimal
    ''' <summary>
    ''' TFA on a DM basis, plus glycerol and pigment as percent of EE. The inherited TFA is itself a
    ''' percent of EE.
    ''' </summary>
    Private _TFA_DM As Decimal
    Private _Glycerol_EE As Decimal
    Private _Pigment_EE As Decimal
    ''' <summary>
    ''' Fatty acids on a DM basis. A run derives them from the EE shares below, and OtherLipids_DM
    ''' is whatever TFA_DM the nine listed acids leave over.
    ''' </summary>
    Private _C12_0_DM As Decimal
    Private _C14_0_DM As Decimal
    Private _C16_0_DM As Decimal
    Private _C16_1_DM As Decimal
    Private _C18_0_DM As Decimal
    Private _C18_1_c_DM As Decimal
    Private _C18_1_t_DM As Decimal
    Private _C18_2_DM As Decimal
    Private _C18_3_DM As Decimal
    Private _OtherLipids_DM As Decimal
    ''' <summary>
    ''' Fatty acids as percent of EE. A run builds each from its inherited percent-of-TFA input
    ''' times TFA over 100.
    ''' </summary>
    Private _C12_0_EE As Decimal
    Private _C14_0_EE As Decimal
    Private _C16_0_EE As Decimal
    Private _C16_1_EE As Decimal
    Private _C18_0_EE As Decimal
    Private _C18_1_c_EE As Decimal
    Private _C18_1_t_EE As Decimal
    Private _C18_2_EE As Decimal
    Private _C18_3_EE As Decimal
    Private _OtherLipids_EE As Decimal
    Private _FatType As Decimal
    ''' <summary>
    ''' Mineral shares of ash. Ca to Na use percent of ash. For Fe to Cr the conversions multiply or
    ''' divide by 100 instead of the other way round, so for the same mineral amount they hold
    ''' values 10,000 times smaller than the Ca-to-Na formula would give.
    ''' </summary>
    Private _Ca_Ash As Decimal
    Private _P_Ash As Decimal
    Private _Mg_Ash As Decimal
    Private _K_Ash As Decimal
    Private _S_Ash As Decimal
    Private _Cl_Ash As Decimal
    Private _Na_Ash As Decimal
    Private _Fe_Ash As Decimal
    Private _Zn_Ash As Decimal
    Private _Cu_Ash As Decimal
    Private _Mn_Ash As Decimal
    Private _Se_Ash As Decimal
    Private _Co_Ash As Decimal
    Private _I_Ash As Decimal
    Private _Cr_Ash As Decimal
    ''' <summary>
    ''' A guard for Calculate_RALRANIX_Fractions. It is not written to XML, so it resets on every load.
    ''' </summary>
    Private _isCalcDone As Boolean
    ''' <summary>
    ''' When True, calc_NFCDM and calc_AdjNDFDM skip the CP times NDIP correction, so the NDIP part
    ''' stays inside NDF and out of NFC.
    ''' </summary>
    Private _SodiumSulfite As Boolean
    Private _AdjCHOforNPN As Boolean
#End Region

#Region "Private Member Variables - Calculated"
    ''' <summary>
    ''' Passage rates per carbohydrate pool, protein pool and fatty acid. They change only through
    ''' the constructors, the setters or an XML load. The copy constructor sets them to 0.
    ''' </summary>
    Private _CHO_A1_Kp As Decimal
    Private _CHO_A2_Kp As Decimal
    Private _CHO_A3_Kp As Decimal
    Private _CHO_A4_Kp As Decimal
    Private _CHO_B1_Kp As Decimal
    Private _CHO_B2_Kp As Decimal
    Private _CHO_B3_Kp As Decimal
    Private _CHO_C_Kp As Decimal
    Private _Prot_A_Kp As Decimal
    Private _Prot_B1_Kp As Decimal
    Private _Prot_B2_Kp As Decimal
    Private _Prot_B3_Kp As Decimal
    Private _Prot_C_Kp As Decimal
    Private _C120_Kp As Decimal
    Private _C140_Kp As Decimal
    Private _C160_Kp As Decimal
    Private _C161_Kp As Decimal
    Private _C180_Kp As Decimal
    Private _C181c_Kp As Decimal
    Private _C181t_Kp As Decimal
    Private _C182_Kp As Decimal
    Private _C183_Kp As Decimal
    Private _Other_Kp As Decimal
    ''' <summary>
    ''' Option codes stored as strings. The parameterless and copy constructors set "A", while the
    ''' full constructor stores CStr of a Decimal argument. No calculation in this class reads them.
    ''' </summary>
    Private _Ke_Opt As String
    Private _CHO_A1_Kp_Opt As String
    Private _CHO_A2_Kp_Opt As String
    Private _CHO_A3_Kp_Opt As String
    Private _CHO_A4_Kp_Opt As String
    Private _CHO_B1_Kp_Opt As String
    Private _CHO_B2_Kp_Opt As String
    Private _CHO_B3_Kp_Opt As String
    Private _CHO_C_Kp_Opt As String
    Private _Prot_A_Kp_Opt As String
    Private _Prot_B1_Kp_Opt As String
    Private _Prot_B2_Kp_Opt As String
    Private _Prot_B3_Kp_Opt As String
    Private _Prot_C_Kp_Opt As String
    Private _C120_Kp_Opt As String
    Private _C140_Kp_Opt As String
    Private _C160_Kp_Opt As String
    Private _C161_Kp_Opt As String
    Private _C180_Kp_Opt As String
    Private _C181c_Kp_Opt As String
    Private _C181t_Kp_Opt As String
    Private _C182_Kp_Opt As String
    Private _C183_Kp_Opt As String
    Private _Other_Kp_Opt As String
#End Region

#Region "Private Member Variables - NRC Levels 1 & 2"
    ''' <summary>
    ''' Net energy values per species. They are set by the full constructor, zeroed by the copy
    ''' constructor and otherwise loaded from XML. No calculation in this class writes them.
    ''' </summary>
    Private _NEm_Beef_Level_1 As Decimal
    Private _NEg_Beef_Level_1 As Decimal
    Private _NEl_Beef_Level_1 As Decimal
    Private _NEm_Dairy_Level_1 As Decimal
    Private _NEg_Dairy_Level_1 As Decimal
    Private _NEl_Dairy_Level_1 As Decimal
    Private _NEm_Sheep_Level_1 As Decimal
    Private _NEg_Sheep_Level_1 As Decimal
    Private _NEl_Sheep_Level_1 As Decimal
    Private _NEm_Goats_Level_1 As Decimal
    Private _NEg_Goats_Level_1 As Decimal
    Private _NEl_Goats_Level_1 As Decimal
    ''' <summary>
    ''' The copy constructor defaults these to 0.8 and 100. The parameterless constructor leaves
    ''' them at 0, and the full constructor takes them from arguments.
    ''' </summary>
    Private _RUPID As Decimal
    Private _TDNAdjFactor As Decimal
#End Region
    ''' <summary>
    ''' DM amounts of the three tannin parts of TCT. calc_FCT_DM makes FCT_DM the remainder of TCT
    ''' after the other two.
    ''' </summary>
    Private _SCT_DM As Decimal
    Private _PCT_DM As Decimal
    Private _FCT_DM As Decimal
    ''' <summary>
    ''' Sum of TCT, Alkaloids, Terpenoids and ODC as computed by calc_TDC_DM.
    ''' </summary>
    Private _TDC_DM As Decimal
    Private _Notes As String
    ''' <summary>
    ''' Every constructor sets this True. Only a setter call or an XML load can turn off the TDC
    ''' deduction in calc_NFCDM.
    ''' </summary>
    Private _AdjustNFCforTDC As Boolean
    Private _CreatedFromFeedMixes As Boolean
#Region "Constructor"
#Region "Methods - Constructors"
    ''' <summary>
    ''' Builds an item from every stored value at once. Inputs go to inherited FeedLibItem
    ''' properties and derived values to this class's properties. A few settings do not come from
    ''' arguments: the GnG1 parameters get fixed values, AdjustNFCforTDC becomes True and
    ''' CreatedFromFeedMixes False. The option-code arguments arrive as Decimal and are turned into
    ''' strings.
    ''' </summary>
    Public Sub New(FeedID As Long, _
                   ByVal FeedName As String, _
                   ByVal FeedType As String, _
                   ByVal UnitPrice As Decimal, _
                   ByVal DM As Decimal, _
                   ByVal Concentrate As Decimal, _
                   ByVal Forage As Decimal, _
                   ByVal Purchased As Decimal, _
                   ByVal TDN_1x As Decimal, _
                   ByVal NEm_Beef As Decimal, _
                   ByVal NEg_Beef As Decimal, _
                   ByVal NEl_Beef As Decimal, _
                   ByVal NEm_Dairy As Decimal, _
                   ByVal NEg_Dairy As Decimal, _
                   ByVal NEl_Dairy As Decimal, _
                   ByVal NEm_Sheep As Decimal, _
                   ByVal NEg_Sheep As Decimal, _
                   ByVal NEl_Sheep As Decimal, _
                   ByVal NEm_Goats As Decimal, _
                   ByVal NEg_Goats As Decimal, _
                   ByVal NEl_Goats As Decimal, _
                   ByVal PAF As Decimal, _
                   ByVal Phi As Decimal, _
                   ByVal CPD As Decimal, _
                   ByVal EED As Decimal, _
                   ByVal RUP_1x As Decimal, _
                   ByVal CP As Decimal, _
                   ByVal SP As Decimal, _
                   ByVal NPN As Decimal, _
                   ByVal NDIP As Decimal, _
                   ByVal ADIP As Decimal, _
                   ByVal Prot_A_kd As Decimal, _
                   ByVal Prot_B1_kd As Decimal, _
                   ByVal Prot_B2_kd As Decimal, _
                   ByVal Prot_B3_kd As Decimal, _
                   ByVal Prot_C_kd As Decimal, _
                   ByVal Prot_A_ID As Decimal, _
                   ByVal Prot_B1_ID As Decimal, _
                   ByVal Prot_B2_ID As Decimal, _
                   ByVal Prot_B3_ID As Decimal, _
                   ByVal Prot_C_ID As Decimal, _
                   ByVal Met As Decimal, _
                   ByVal Lys As Decimal, _
                   ByVal Arg As Decimal, _
                   ByVal Thr As Decimal, _
                   ByVal Leu As Decimal, _
                   ByVal Ile As Decimal, _
                   ByVal Val As Decimal, _
                   ByVal His As Decimal, _
                   ByVal Phe As Decimal, _
                   ByVal Trp As Decimal, _
                   ByVal Leu_CP As Decimal, _
                   ByVal Ile_CP As Decimal, _
                   ByVal Val_CP As Decimal, _
                   ByVal Acetic As Decimal, _
                   ByVal Propionic As Decimal, _
                   ByVal Butyric As Decimal, _
                   ByVal Lactic As Decimal, _
                   ByVal OtherOA As Decimal, _
                   ByVal Sugars As Decimal, _
                   ByVal Starch As Decimal, _
                   ByVal SF As Decimal, _
                   ByVal NFC As Decimal, _
                   ByVal NDF As Decimal, _
                   ByVal ADF As Decimal, _
                   ByVal Lignin As Decimal, _
                   ByVal peNDF As Decimal, _
                   ByVal CHO_A1_kd As Decimal, _
                   ByVal CHO_A2_kd As Decimal, _
                   ByVal CHO_A3_kd As Decimal, _
                   ByVal CHO_A4_kd As Decimal, _
                   ByVal CHO_B1_kd As Decimal, _
                   ByVal CHO_B2_kd As Decimal, _
                   ByVal CHO_B3_kd As Decimal, _
                   ByVal CHO_A1_ID As Decimal, _
                   ByVal CHO_A2_ID As Decimal, _
                   ByVal CHO_A3_ID As Decimal, _
                   ByVal CHO_A4_ID As Decimal, _
                   ByVal CHO_B1_ID As Decimal, _
                   ByVal CHO_B2_ID As Decimal, _
                   ByVal CHO_B3_ID As Decimal, _
                   ByVal EE As Decimal, _
                   ByVal TFA As Decimal, _
                   ByVal Glycerol As Decimal, _
                   ByVal Pigment As Decimal, _
                   ByVal C12_0 As Decimal, _
                   ByVal C14_0 As Decimal, _
                   ByVal C16_0 As Decimal, _
                   ByVal C16_1 As Decimal, _
                   ByVal C18_0 As Decimal, _
                   ByVal C18_1_t As Decimal, _
                   ByVal C18_1_c As Decimal, _
                   ByVal C18_2 As Decimal, _
                   ByVal C18_3 As Decimal, _
                   ByVal OtherLipids As Decimal, _
                   ByVal LipolysisRate As Decimal, _
                   ByVal AdjFactor As Decimal, _
                   ByVal EE_ID As Decimal, _
                   ByVal C12_0_ID As Decimal, _
                   ByVal C14_0_ID As Decimal, _
                   ByVal C16_0_ID As Decimal, _
                   ByVal C16_1_ID As Decimal, _
                   ByVal C18_0_ID As Decimal, _
                   ByVal C18_1_t_ID As Decimal, _
                   ByVal C18_1_c_ID As Decimal, _
                   ByVal C18_2_ID As Decimal, _
                   ByVal C18_3_ID As Decimal, _
                   ByVal OtherLipids_ID As Decimal, _
                   ByVal C12_0NL_ID As Decimal, _
                   ByVal C14_0NL_ID As Decimal, _
                   ByVal C16_0NL_ID As Decimal, _
                   ByVal C16_1NL_ID As Decimal, _
                   ByVal C18_0NL_ID As Decimal, _
                   ByVal C18_1_tNL_ID As Decimal, _
                   ByVal C18_1_cNL_ID As Decimal, _
                   ByVal C18_2NL_ID As Decimal, _
                   ByVal C18_3NL_ID As Decimal, _
                   ByVal OtherLipidsNL_ID As Decimal, _
                   ByVal Ash As Decimal, _
                   ByVal Ca As Decimal, _
                   ByVal P As Decimal, _
                   ByVal Mg As Decimal, _
                   ByVal K As Decimal, _
                   ByVal S As Decimal, _
                   ByVal Cl As Decimal, _
                   ByVal Na As Decimal, _
                   ByVal Fe As Decimal, _
                   ByVal Zn As Decimal, _
                   ByVal Cu As Decimal, _
                   ByVal Mn As Decimal, _
                   ByVal Se As Decimal, _
                   ByVal Co As Decimal, _
                   ByVal I As Decimal, _
                   ByVal Cr As Decimal, _
                   ByVal VitA As Decimal, _
                   ByVal VitD As Decimal, _
                   ByVal VitE As Decimal, _
                   ByVal Ash_ID As Decimal, _
                   ByVal Ca_BioAvail As Decimal, _
                   ByVal P_BioAvail As Decimal, _
                   ByVal Mg_BioAvail As Decimal, _
                   ByVal K_BioAvail As Decimal, _
                   ByVal S_BioAvail As Decimal, _
                   ByVal Cl_BioAvail As Decimal, _
                   ByVal Na_BioAvail As Decimal, _
                   ByVal Fe_BioAvail As Decimal, _
                   ByVal Zn_BioAvail As Decimal, _
                   ByVal Cu_BioAvail As Decimal, _
                   ByVal Mn_BioAvail As Decimal, _
                   ByVal Se_BioAvail As Decimal, _
                   ByVal Co_BioAvail As Decimal, _
                   ByVal I_BioAvail As Decimal, _
                   ByVal Cr_BioAvail As Decimal, _
                   ByVal VitA_BioAvail As Decimal, _
                   ByVal VitD_BioAvail As Decimal, _
                   ByVal VitE_BioAvail As Decimal, _
                   ByVal TCT As Decimal, _
                   ByVal SCT As Decimal, _
                   ByVal PCT As Decimal, _
                   ByVal FCT As Decimal, _
                   ByVal Alkaloids As Decimal, _
                   ByVal Terpenoids As Decimal, _
                   ByVal ODC As Decimal, _
                   ByVal Acetic_NFC As Decimal, _
                   ByVal Propionic_NFC As Decimal, _
                   ByVal Butyric_NFC As Decimal, _
                   ByVal Lactic_NFC As Decimal, _
                   ByVal OtherOA_NFC As Decimal, _
                   ByVal Sugars_NFC As Decimal, _
                   ByVal Starch_NFC As Decimal, _
                   ByVal SF_NFC As Decimal, _
                   ByVal NDF_CHO As Decimal, _
                   ByVal Lignin_DM As Decimal, _
                   ByVal peNDF_DM As Decimal, _
                   ByVal NFC_CHO As Decimal, _
                   ByVal AdjNDF_DM As Decimal, _
                   ByVal AdjNDF_CHO As Decimal, _
                   ByVal CHO_DM As Decimal, _
                   ByVal CHO_A1_DM As Decimal, _
                   ByVal CHO_A2_DM As Decimal, _
                   ByVal CHO_A3_DM As Decimal, _
                   ByVal CHO_A4_DM As Decimal, _
                   ByVal CHO_B1_DM As Decimal, _
                   ByVal CHO_B2_DM As Decimal, _
                   ByVal CHO_B3_DM As Decimal, _
                   ByVal CHO_C_DM As Decimal, _
                   ByVal CHO_A1_CHO As Decimal, _
                   ByVal CHO_A2_CHO As Decimal, _
                   ByVal CHO_A3_CHO As Decimal, _
                   ByVal CHO_A4_CHO As Decimal, _
                   ByVal CHO_B1_CHO As Decimal, _
                   ByVal CHO_B2_CHO As Decimal, _
                   ByVal CHO_B3_CHO As Decimal, _
                   ByVal CHO_C_CHO As Decimal, _
                   ByVal CHO_A1_NFC As Decimal, _
                   ByVal CHO_A2_NFC As Decimal, _
                   ByVal CHO_A3_NFC As Decimal, _
                   ByVal CHO_A4_NFC As Decimal, _
                   ByVal CHO_B1_NFC As Decimal, _
                   ByVal CHO_B2_NFC As Decimal, _
                   ByVal CHO_B3_NFC As Decimal, _
                   ByVal CHO_B3_NDF As Decimal, _
                   ByVal CHO_C_NDF As Decimal, _
                   ByVal CHOCType As Decimal, _
                   ByVal CHOC_L As Decimal, _
                   ByVal CHOC_S As Decimal, _
                   ByVal SP_DM As Decimal, _
                   ByVal NPN_CP As Decimal, _
                   ByVal NPN_DM As Decimal, _
                   ByVal NDIP_DM As Decimal, _
                   ByVal ADIP_DM As Decimal, _
                   ByVal Prot_A_DM As Decimal, _
                   ByVal Prot_B1_DM As Decimal, _
                   ByVal Prot_B2_DM As Decimal, _
                   ByVal Prot_B3_DM As Decimal, _
                   ByVal Prot_C_DM As Decimal, _
                   ByVal Prot_A_CP As Decimal, _
                   ByVal Prot_B1_CP As Decimal, _
                   ByVal Prot_B2_CP As Decimal, _
                   ByVal Prot_B3_CP As Decimal, _
                   ByVal Prot_C_CP As Decimal, _
                   ByVal TFA_DM As Decimal, _
                   ByVal Glycerol_EE As Decimal, _
                   ByVal Pigment_DM As Decimal, _
                   ByVal C12_0_DM As Decimal, _
                   ByVal C14_0_DM As Decimal, _
                   ByVal C16_0_DM As Decimal, _
                   ByVal C16_1_DM As Decimal, _
                   ByVal C18_0_DM As Decimal, _
                   ByVal C18_1_c_DM As Decimal, _
                   ByVal C18_1_t_DM As Decimal, _
                   ByVal C18_2_DM As Decimal, _
                   ByVal C18_3_DM As Decimal, _
                   ByVal OtherLipids_EE As Decimal, _
                   ByVal C12_0_EE As Decimal, _
                   ByVal C14_0_EE As Decimal, _
                   ByVal C16_0_EE As Decimal, _
                   ByVal C16_1_EE As Decimal, _
                   ByVal C18_0_EE As Decimal, _
                   ByVal C18_1_c_EE As Decimal, _
                   ByVal C18_1_t_EE As Decimal, _
                   ByVal C18_2_EE As Decimal, _
                   ByVal C18_3_EE As Decimal, _
                   ByVal OtherLipids_DM As Decimal, _
                   ByVal FatType As Decimal, _
                   ByVal Ca_Ash As Decimal, _
                   ByVal P_Ash As Decimal, _
                   ByVal Mg_Ash As Decimal, _
                   ByVal K_Ash As Decimal, _
                   ByVal S_Ash As Decimal, _
                   ByVal Cl_Ash As Decimal, _
                   ByVal Na_Ash As Decimal, _
                   ByVal Fe_Ash As Decimal, _
                   ByVal Zn_Ash As Decimal, _
                   ByVal Cu_Ash As Decimal, _
                   ByVal Mn_Ash As Decimal, _
                   ByVal Se_Ash As Decimal, _
                   ByVal Co_Ash As Decimal, _
                   ByVal I_Ash As Decimal, _
                   ByVal Cr_Ash As Decimal, _
                   ByVal isCalcDone As Boolean, _
                   ByVal SodiumSulfite As Boolean, _
                   ByVal AdjCHOforNPN As Boolean, _
                   ByVal CHO_A1_Kp As Decimal, _
                   ByVal CHO_A2_Kp As Decimal, _
                   ByVal CHO_A3_Kp As Decimal, _
                   ByVal CHO_A4_Kp As Decimal, _
                   ByVal CHO_B1_Kp As Decimal, _
                   ByVal CHO_B2_Kp As Decimal, _
                   ByVal CHO_B3_Kp As Decimal, _
                   ByVal CHO_C_Kp As Decimal, _
                   ByVal Prot_A_Kp As Decimal, _
                   ByVal Prot_B1_Kp As Decimal, _
                   ByVal Prot_B2_Kp As Decimal, _
                   ByVal Prot_B3_Kp As Decimal, _
                   ByVal Prot_C_Kp As Decimal, _
                   ByVal C120_Kp As Decimal, _
                   ByVal C140_Kp As Decimal, _
                   ByVal C160_Kp As Decimal, _
                   ByVal C161_Kp As Decimal, _
                   ByVal C180_Kp As Decimal, _
                   ByVal C181c_Kp As Decimal, _
                   ByVal C181t_Kp As Decimal, _
                   ByVal C182_Kp As Decimal, _
                   ByVal C183_Kp As Decimal, _
                   ByVal Other_Kp As Decimal, _
                   ByVal Ke_Opt As Decimal, _
                   ByVal CHO_A1_Kp_Opt As Decimal, _
                   ByVal CHO_A2_Kp_Opt As Decimal, _
                   ByVal CHO_A3_Kp_Opt As Decimal, _
                   ByVal CHO_A4_Kp_Opt As Decimal, _
                   ByVal CHO_B1_Kp_Opt As Decimal, _
                   ByVal CHO_B2_Kp_Opt As Decimal, _
                   ByVal CHO_B3_Kp_Opt As Decimal, _
                   ByVal CHO_C_Kp_Opt As Decimal, _
                   ByVal Prot_A_Kp_Opt As Decimal, _
                   ByVal Prot_B1_Kp_Opt As Decimal, _
                   ByVal Prot_B2_Kp_Opt As Decimal, _
                   ByVal Prot_B3_Kp_Opt As Decimal, _
                   ByVal Prot_C_Kp_Opt As Decimal, _
                   ByVal C120_Kp_Opt As Decimal, _
                   ByVal C140_Kp_Opt As Decimal, _
                   ByVal C160_Kp_Opt As Decimal, _
                   ByVal C161_Kp_Opt As Decimal, _
                   ByVal C180_Kp_Opt As Decimal, _
                   ByVal C181c_Kp_Opt As Decimal, _
                   ByVal C181t_Kp_Opt As Decimal, _
                   ByVal C182_Kp_Opt As Decimal, _
                   ByVal C183_Kp_Opt As Decimal, _
                   ByVal Other_Kp_Opt As Decimal, _
                   ByVal NEm_Beef_Level_1 As Decimal, _
                   ByVal NEg_Beef_Level_1 As Decimal, _
                   ByVal NEl_Beef_Level_1 As Decimal, _
                   ByVal NEm_Dairy_Level_1 As Decimal, _
                   ByVal NEg_Dairy_Level_1 As Decimal, _
                   ByVal NEl_Dairy_Level_1 As Decimal, _
                   ByVal NEm_Sheep_Level_1 As Decimal, _
                   ByVal NEg_Sheep_Level_1 As Decimal, _
                   ByVal NEl_Sheep_Level_1 As Decimal, _
                   ByVal NEm_Goats_Level_1 As Decimal, _
                   ByVal NEg_Goats_Level_1 As Decimal, _
                   ByVal NEl_Goats_Level_1 As Decimal, _
                   ByVal TDNAdjFactor As Decimal, _
                   ByVal RUPID As Decimal, _
                   ByVal SCT_DM As Decimal, _
                   ByVal PCT_DM As Decimal, _
                   ByVal FCT_DM As Decimal, _
                   ByVal TDC_DM As Decimal, _
                   ByVal Notes As String)
        Me.FeedID = FeedID
        Me.FeedName = FeedName
        Me.DM = DM
        Me.FeedPrice = UnitPrice
        Me.Forage = Forage
        Me.Concentrate = Concentrate
        Me.Purchased = Purchased
        Me.FeedType = FeedType
        Me.TDN_1x = TDN_1x
        Me.NEm_Beef = NEm_Beef
        Me.NEg_Beef = NEg_Beef
        Me.NEl_Beef = NEl_Beef
        Me.NEm_Dairy = NEm_Dairy
        Me.NEg_Dairy = NEg_Dairy
        Me.NEl_Dairy = NEl_Dairy
        Me.NEm_Sheep = NEm_Sheep
        Me.NEg_Sheep = NEg_Sheep
        Me.NEl_Sheep = NEl_Sheep
        Me.NEm_Goats = NEm_Goats
        Me.NEg_Goats = NEg_Goats
        Me.NEl_Goats = NEl_Goats
        Me.PAF = PAF
        Me.Phi = Phi
        Me.CPD = CPD
        Me.EED = EED
        Me.RUP_1x = RUP_1x
        Me.CP = CP
        Me.SP = SP
        Me.NPN = NPN
        Me.NDIP = NDIP
        Me.ADIP = ADIP
        Me.Prot_A_kd = Prot_A_kd
        Me.Prot_B1_kd = Prot_B1_kd
        Me.Prot_B2_kd = Prot_B2_kd
        Me.Prot_B3_kd = Prot_B3_kd
        Me.Prot_A_ID = Prot_A_ID
        Me.Prot_B1_ID = Prot_B1_ID
        Me.Prot_B2_ID = Prot_B2_ID
        Me.Prot_B3_ID = Prot_B3_ID

        Me.Met = Met
        Me.Lys = Lys
        Me.Arg = Arg
        Me.Thr = Thr
        Me.Leu = Leu
        Me.Ile = Ile
        Me.Val = Val
        Me.His = His
        Me.Phe = Phe
        Me.Trp = Trp
        Me.Leu_CP = Leu_CP
        Me.Ile_CP = Ile_CP
        Me.Val_CP = Val_CP

        Me.Acetic = Acetic
        Me.Propionic = Propionic
        Me.Butyric = Butyric
        Me.Lactic = Lactic
        Me.OtherOA = OtherOA
        Me.Sugars = Sugars
        Me.Starch = Starch
        Me.SF = SF
        Me.NFC = NFC
        Me.NDF = NDF
        Me.ADF = ADF
        Me.Lignin = Lignin
        Me.peNDF = peNDF
        Me.CHO_A1_kd = CHO_A1_kd
        Me.CHO_A2_kd = CHO_A2_kd
        Me.CHO_A3_kd = CHO_A3_kd
        Me.CHO_A4_kd = CHO_A4_kd
        Me.CHO_B1_kd = CHO_B1_kd
        Me.CHO_B2_kd = CHO_B2_kd
        Me.CHO_B3_kd = CHO_B3_kd
        Me.CHO_A1_ID = CHO_A1_ID
        Me.CHO_A2_ID = CHO_A2_ID
        Me.CHO_A3_ID = CHO_A3_ID
        Me.CHO_A4_ID = CHO_A4_ID
        Me.CHO_B1_ID = CHO_B1_ID
        Me.CHO_B2_ID = CHO_B2_ID
        Me.CHO_B3_ID = CHO_B3_ID

        Me.EE = EE
        Me.TFA = TFA
        Me.Glycerol = Glycerol
        Me.Pigment = Pigment
        Me.C12_0 = C12_0
        Me.C14_0 = C14_0
        Me.C16_0 = C16_0
        Me.C16_1 = C16_1
        Me.C18_0 = C18_0
        Me.C18_1_t = C18_1_t
        Me.C18_1_c = C18_1_c
        Me.C18_2 = C18_2
        Me.C18_3 = C18_3
        Me.OtherLipids = OtherLipids
        Me.LipolysisRate = LipolysisRate
        Me.AdjFactor = AdjFactor
        Me.EE_ID = EE_ID
        Me.C12_0_ID = C12_0_ID
        Me.C14_0_ID = C14_0_ID
        Me.C16_0_ID = C16_0_ID
        Me.C16_1_ID = C16_1_ID
        Me.C18_0_ID = C18_0_ID
        Me.C18_1_t_ID = C18_1_t_ID
        Me.C18_1_c_ID = C18_1_c_ID
        Me.C18_2_ID = C18_2_ID
        Me.C18_3_ID = C18_3_ID
        Me.OtherLipids_ID = OtherLipids_ID

        Me.C12_0NL_ID = C12_0NL_ID
        Me.C14_0NL_ID = C14_0NL_ID
        Me.C16_0NL_ID = C16_0NL_ID
        Me.C16_1NL_ID = C16_1NL_ID
        Me.C18_0NL_ID = C18_0NL_ID
        Me.C18_1_tNL_ID = C18_1_tNL_ID
        Me.C18_1_cNL_ID = C18_1_cNL_ID
        Me.C18_2NL_ID = C18_2NL_ID
        Me.C18_3NL_ID = C18_3NL_ID
        Me.OtherLipidsNL_ID = OtherLipidsNL_ID

        Me.Ash = Ash
        Me.Ca = Ca
        Me.P = P
        Me.Mg = Mg
        Me.K = K
        Me.S = S
        Me.Cl = Cl
        Me.Na = Na
        Me.Fe = Fe
        Me.Zn = Zn
        Me.Cu = Cu
        Me.Mn = Mn
        Me.Se = Se
        Me.Co = Co
        Me.I = I
        Me.Cr = Cr
        Me.VitA = VitA
        Me.VitD = VitD
        Me.VitE = VitE
        Me.Ash_ID = Ash_ID
        Me.Ca_BioAvail = Ca_BioAvail
        Me.P_BioAvail = P_BioAvail
        Me.Mg_BioAvail = Mg_BioAvail
        Me.K_BioAvail = K_BioAvail
        Me.S_BioAvail = S_BioAvail
        Me.Cl_BioAvail = Cl_BioAvail
        Me.Na_BioAvail = Na_BioAvail
        Me.Fe_BioAvail = Fe_BioAvail
        Me.Zn_BioAvail = Zn_BioAvail
        Me.Cu_BioAvail = Cu_BioAvail
        Me.Mn_BioAvail = Mn_BioAvail
        Me.Se_BioAvail = Se_BioAvail
        Me.Co_BioAvail = Co_BioAvail
        Me.I_BioAvail = I_BioAvail
        Me.Cr_BioAvail = Cr_BioAvail
        Me.VitA_BioAvail = VitA_BioAvail
        Me.VitD_BioAvail = VitD_BioAvail
        Me.VitE_BioAvail = VitE_BioAvail
        Me.TCT = TCT
        Me.SCT = SCT
        Me.PCT = PCT
        Me.FCT = FCT
        Me.Alkaloids = Alkaloids
        Me.Terpenoids = Terpenoids
        Me.ODC = ODC

        Me.Acetic_NFC = Acetic_NFC
        Me.Propionic_NFC = Propionic_NFC
        Me.Butyric_NFC = Butyric_NFC
        Me.Lactic_NFC = Lactic_NFC
        Me.OtherOA_NFC = OtherOA_NFC
        Me.Sugars_NFC = Sugars_NFC
        Me.Starch_NFC = Starch_NFC
        Me.SF_NFC = SF_NFC
        Me.NDF_CHO = NDF_CHO
        Me.Lignin_DM = Lignin_DM
        Me.peNDF_DM = peNDF_DM
        Me.NFC_CHO = NFC_CHO
        Me.AdjNDF_DM = AdjNDF_DM
        Me.AdjNDF_CHO = AdjNDF_CHO
        Me.CHO_DM = CHO_DM
        Me.CHO_A1_DM = CHO_A1_DM
        Me.CHO_A2_DM = CHO_A2_DM
        Me.CHO_A3_DM = CHO_A3_DM
        Me.CHO_A4_DM = CHO_A4_DM
        Me.CHO_B1_DM = CHO_B1_DM
        Me.CHO_B2_DM = CHO_B2_DM
        Me.CHO_B3_DM = CHO_B3_DM
        Me.CHO_C_DM = CHO_C_DM
        Me.CHO_A1_CHO = CHO_A1_CHO
        Me.CHO_A2_CHO = CHO_A2_CHO
        Me.CHO_A3_CHO = CHO_A3_CHO
        Me.CHO_A4_CHO = CHO_A4_CHO
        Me.CHO_B1_CHO = CHO_B1_CHO
        Me.CHO_B2_CHO = CHO_B2_CHO
        Me.CHO_B3_CHO = CHO_B3_CHO
        Me.CHO_C_CHO = CHO_C_CHO
        Me.CHO_A1_NFC = CHO_A1_NFC
        Me.CHO_A2_NFC = CHO_A2_NFC
        Me.CHO_A3_NFC = CHO_A3_NFC
        Me.CHO_A4_NFC = CHO_A4_NFC
        Me.CHO_B1_NFC = CHO_B1_NFC
        Me.CHO_B2_NFC = CHO_B2_NFC

        Me.CHO_B3_NDF = CHO_B3_NDF
        Me.CHO_C_NDF = CHO_C_NDF
        ' These GnG1 values are fixed here rather than taken from arguments. With them,
        ' calc_GnG1Kp later gives 1 / (2/3 + 1/0.03) = 1/34, about 0.0294, which replaces the 0
        ' stored for GnG1Kp.
        Me.GnG1Lambda_R = 3
        Me.GnG1Kd = 2
        Me.GnG1N = 2
        Me.GnG1Ke = 0.03D
        Me.GnG1NDFD = 0
        Me.GnG1Kp = 0
        ' The CHOC settings come from arguments here, while the other two constructors default
        ' them to type 1, 2.4 and 0.667.
        Me.CHOCType = CHOCType
        Me.CHOC_L = CHOC_L
        Me.CHOC_S = CHOC_S

        Me.SP_DM = SP_DM
        Me.NPN_CP = NPN_CP
        Me.NPN_DM = NPN_DM
        Me.NDIP_DM = NDIP_DM
        Me.ADIP_DM = ADIP_DM
        Me.Prot_A_DM = Prot_A_DM
        Me.Prot_B1_DM = Prot_B1_DM
        Me.Prot_B2_DM = Prot_B2_DM
        Me.Prot_B3_DM = Prot_B3_DM
        Me.Prot_C_DM = Prot_C_DM
        Me.Prot_A_CP = Prot_A_CP
        Me.Prot_B1_CP = Prot_B1_CP
        Me.Prot_B2_CP = Prot_B2_CP
        Me.Prot_B3_CP = Prot_B3_CP
        Me.Prot_C_CP = Prot_C_CP
        Me.Leu_DM = Leu_DM
        Me.Ile_DM = Ile_DM
        Me.Val_DM = Val_DM
        Me.TFA_DM = TFA_DM
        Me.Glycerol_EE = Glycerol_EE
        Me.Pigment_EE = Pigment_DM
        Me.C12_0_DM = C12_0_DM
        Me.C14_0_DM = C14_0_DM
        Me.C16_0_DM = C16_0_DM
        Me.C16_1_DM = C16_1_DM
        Me.C18_0_DM = C18_0_DM
        Me.C18_1_c_DM = C18_1_c_DM
        Me.C18_1_t_DM = C18_1_t_DM
        Me.C18_2_DM = C18_2_DM
        Me.C18_3_DM = C18_3_DM
        Me.OtherLipids_DM = OtherLipids_DM
        Me.C12_0_EE = C12_0_EE
        Me.C14_0_EE = C14_0_EE
        Me.C16_0_EE = C16_0_EE
        Me.C16_1_EE = C16_1_EE
        Me.C18_0_EE = C18_0_EE
        Me.C18_1_c_EE = C18_1_c_EE
        Me.C18_1_t_EE = C18_1_t_EE
        Me.C18_2_EE = C18_2_EE
        Me.C18_3_EE = C18_3_EE
        Me.OtherLipids_EE = OtherLipids_EE
        Me.FatType = FatType
        Me.Ca_Ash = Ca_Ash
        Me.P_Ash = P_Ash
        Me.Mg_Ash = Mg_Ash
        Me.K_Ash = K_Ash
        Me.S_Ash = S_Ash
        Me.Cl_Ash = Cl_Ash
        Me.Na_Ash = Na_Ash
        Me.Fe_Ash = Fe_Ash
        Me.Zn_Ash = Zn_Ash
        Me.Cu_Ash = Cu_Ash
        Me.Mn_Ash = Mn_Ash
        Me.Se_Ash = Se_Ash
        Me.Co_Ash = Co_Ash
        Me.I_Ash = I_Ash
        Me.Cr_Ash = Cr_Ash
        ' Passing True makes the first Calculate_RALRANIX_Fractions call return at once. The derived
        ' values given here then stand as they are.
        Me.isCalcDone = isCalcDone
        Me.SodiumSulfite = SodiumSulfite
        Me.AdjCHOforNPN = AdjCHOforNPN
        Me.CHO_A1_Kp = CHO_A1_Kp
        Me.CHO_A2_Kp = CHO_A2_Kp
        Me.CHO_A3_Kp = CHO_A3_Kp
        Me.CHO_A4_Kp = CHO_A4_Kp
        Me.CHO_B1_Kp = CHO_B1_Kp
        Me.CHO_B2_Kp = CHO_B2_Kp
        Me.CHO_B3_Kp = CHO_B3_Kp
        Me.CHO_C_Kp = CHO_C_Kp
        Me.Prot_A_Kp = Prot_A_Kp
        Me.Prot_B1_Kp = Prot_B1_Kp
        Me.Prot_B2_Kp = Prot_B2_Kp
        Me.Prot_B3_Kp = Prot_B3_Kp
        Me.Prot_C_Kp = Prot_C_Kp
        Me.C120_Kp = C120_Kp
        Me.C140_Kp = C140_Kp
        Me.C160_Kp = C160_Kp
        Me.C161_Kp = C161_Kp
        Me.C180_Kp = C180_Kp
        Me.C181c_Kp = C181c_Kp
        Me.C181t_Kp = C181t_Kp
        Me.C182_Kp = C182_Kp
        Me.C183_Kp = C183_Kp
        Me.Other_Kp = Other_Kp
        ' CStr renders the Decimal argument as text in the current culture, so an argument of 1 is
        ' stored as "1", whereas the other constructors store the letter "A".
        Me.Ke_Opt = CStr(Ke_Opt)
        Me.CHO_A1_Kp_Opt = CStr(CHO_A1_Kp_Opt)
        Me.CHO_A2_Kp_Opt = CStr(CHO_A2_Kp_Opt)
        Me.CHO_A3_Kp_Opt = CStr(CHO_A3_Kp_Opt)
        Me.CHO_A4_Kp_Opt = CStr(CHO_A4_Kp_Opt)
        Me.CHO_B1_Kp_Opt = CStr(CHO_B1_Kp_Opt)
        Me.CHO_B2_Kp_Opt = CStr(CHO_B2_Kp_Opt)
        Me.CHO_B3_Kp_Opt = CStr(CHO_B3_Kp_Opt)
        Me.CHO_C_Kp_Opt = CStr(CHO_C_Kp_Opt)
        Me.Prot_A_Kp_Opt = CStr(Prot_A_Kp_Opt)
        Me.Prot_B1_Kp_Opt = CStr(Prot_B1_Kp_Opt)
        Me.Prot_B2_Kp_Opt = CStr(Prot_B2_Kp_Opt)
        Me.Prot_B3_Kp_Opt = CStr(Prot_B3_Kp_Opt)
        Me.Prot_C_Kp_Opt = CStr(Prot_C_Kp_Opt)
        Me.C120_Kp_Opt = CStr(C120_Kp_Opt)
        Me.C140_Kp_Opt = CStr(C140_Kp_Opt)
        Me.C160_Kp_Opt = CStr(C160_Kp_Opt)
        Me.C161_Kp_Opt = CStr(C161_Kp_Opt)
        Me.C180_Kp_Opt = CStr(C180_Kp_Opt)
        Me.C181c_Kp_Opt = CStr(C181c_Kp_Opt)
        Me.C181t_Kp_Opt = CStr(C181t_Kp_Opt)
        Me.C182_Kp_Opt = CStr(C182_Kp_Opt)
        Me.C183_Kp_Opt = CStr(C183_Kp_Opt)
        Me.Other_Kp_Opt = CStr(Other_Kp_Opt)
        Me.NEm_Beef_Level_1 = NEm_Beef_Level_1
        Me.NEg_Beef_Level_1 = NEg_Beef_Level_1
        Me.NEl_Beef_Level_1 = NEl_Beef_Level_1
        Me.NEm_Dairy_Level_1 = NEm_Dairy_Level_1
        Me.NEg_Dairy_Level_1 = NEg_Dairy_Level_1
        Me.NEl_Dairy_Level_1 = NEl_Dairy_Level_1
        Me.NEm_Sheep_Level_1 = NEm_Sheep_Level_1
        Me.NEg_Sheep_Level_1 = NEg_Sheep_Level_1
        Me.NEl_Sheep_Level_1 = NEl_Sheep_Level_1
        Me.NEm_Goats_Level_1 = NEm_Goats_Level_1
        Me.NEg_Goats_Level_1 = NEg_Goats_Level_1
        Me.NEl_Goats_Level_1 = NEl_Goats_Level_1
        Me.RUPID = RUPID
        Me.TDNAdjFactor = TDNAdjFactor
        Me.SCT_DM = SCT_DM
        Me.PCT_DM = PCT_DM
        Me.FCT_DM = FCT_DM
        Me._TDC_DM = TDC_DM
        Me.Notes = Notes
        ' Set True whatever the source, so calc_NFCDM deducts TDC_DM on every run unless a caller
        ' turns this off afterwards.
        Me.AdjustNFCforTDC = True
        Me.CreatedFromFeedMixes = False
    End Sub

    ''' <summary>
    ''' Used for an empty item and by XmlSerializer, which needs a public parameterless constructor
    ''' and then applies each XML attribute through its setter. Only strings, flags and the CHOC
    ''' settings get values here. Every other Decimal starts at 0, including GnG1Lambda_R and
    ''' GnG1Ke, so a run that no load has filled in gives GnG1Kp 3.
    ''' </summary>
    Public Sub New()
        Me.Notes = ""
        Me.isCalcDone = False
        Me.SodiumSulfite = False
        Me.AdjCHOforNPN = False
        Me.Ke_Opt = "A"
        Me.CHO_A1_Kp_Opt = "A"
        Me.CHO_A2_Kp_Opt = "A"
        Me.CHO_A3_Kp_Opt = "A"
        Me.CHO_A4_Kp_Opt = "A"
        Me.CHO_B1_Kp_Opt = "A"
        Me.CHO_B2_Kp_Opt = "A"
        Me.CHO_B3_Kp_Opt = "A"
        Me.CHO_C_Kp_Opt = "A"
        Me.Prot_A_Kp_Opt = "A"
        Me.Prot_B1_Kp_Opt = "A"
        Me.Prot_B2_Kp_Opt = "A"
        Me.Prot_B3_Kp_Opt = "A"
        Me.Prot_C_Kp_Opt = "A"
        Me.C120_Kp_Opt = "A"
        Me.C140_Kp_Opt = "A"
        Me.C160_Kp_Opt = "A"
        Me.C161_Kp_Opt = "A"
        Me.C180_Kp_Opt = "A"
        Me.C181c_Kp_Opt = "A"
        Me.C181t_Kp_Opt = "A"
        Me.C182_Kp_Opt = "A"
        Me.C183_Kp_Opt = "A"
        Me.Other_Kp_Opt = "A"
        Me.AdjustNFCforTDC = True
        ' Same CHOC defaults as the copy constructor: the linear rule with factor 2.4, and an
        ' exponent of 0.667 that applies only if CHOCType is later set to 2.
        Me.CHOCType = 1
        Me.CHOC_L = 2.4D
        Me.CHOC_S = 0.667D
    End Sub

    ''' <summary>
    ''' Builds from a plain FeedLibItem. Base inputs are copied, every derived share and pool is set
    ''' to 0, and the calculation settings get defaults. isCalcDone is False, so the first
    ''' Calculate_RALRANIX_Fractions call derives everything from the copied inputs.
    ''' </summary>
    Public Sub New(ByRef objFeedLibItem As FeedLibItem)
        ' ByRef only lets this method reassign the caller's variable, and the body only reads from
        ' it. A Nothing argument fails with an exception at this first property read.
        Me.FeedID = objFeedLibItem.FeedID
        Me.FeedName = objFeedLibItem.FeedName
        Me.FeedType = objFeedLibItem.FeedType
        Me.FeedPrice = objFeedLibItem.FeedPrice
        Me.DM = objFeedLibItem.DM
        Me.Concentrate = objFeedLibItem.Concentrate
        Me.Forage = objFeedLibItem.Forage
        Me.Purchased = objFeedLibItem.Purchased
        Me.TDN_1x = objFeedLibItem.TDN_1x
        Me.NEm_Beef = objFeedLibItem.NEm_Beef
        Me.NEg_Beef = objFeedLibItem.NEg_Beef
        Me.NEl_Beef = objFeedLibItem.NEl_Beef
        Me.NEm_Dairy = objFeedLibItem.NEm_Dairy
        Me.NEg_Dairy = objFeedLibItem.NEg_Dairy
        Me.NEl_Dairy = objFeedLibItem.NEl_Dairy
        Me.NEm_Goats = objFeedLibItem.NEm_Goats
        Me.NEg_Goats = objFeedLibItem.NEg_Goats
        Me.NEl_Goats = objFeedLibItem.NEl_Goats
        Me.NEm_Sheep = objFeedLibItem.NEm_Sheep
        Me.NEg_Sheep = objFeedLibItem.NEg_Sheep
        Me.NEl_Sheep = objFeedLibItem.NEl_Sheep
        Me.PAF = objFeedLibItem.PAF
        Me.Phi = objFeedLibItem.Phi
        Me.CPD = objFeedLibItem.CPD
        Me.EED = objFeedLibItem.EED
        Me.RUP_1x = objFeedLibItem.RUP_1x
        Me.CP = objFeedLibItem.CP
        Me.SP = objFeedLibItem.SP
        Me.NPN = objFeedLibItem.NPN
        Me.NDIP = objFeedLibItem.NDIP
        Me.ADIP = objFeedLibItem.ADIP
        Me.Prot_A_kd = objFeedLibItem.Prot_A_kd
        Me.Prot_B1_kd = objFeedLibItem.Prot_B1_kd
        Me.Prot_B2_kd = objFeedLibItem.Prot_B2_kd
        Me.Prot_B3_kd = objFeedLibItem.Prot_B3_kd
        Me.Prot_A_ID = objFeedLibItem.Prot_A_ID
        Me.Prot_B1_ID = objFeedLibItem.Prot_B1_ID
        Me.Prot_B2_ID = objFeedLibItem.Prot_B2_ID
        Me.Prot_B3_ID = objFeedLibItem.Prot_B3_ID
        Me.Met = objFeedLibItem.Met
        Me.Lys = objFeedLibItem.Lys
        Me.Arg = objFeedLibItem.Arg
        Me.Thr = objFeedLibItem.Thr
        Me.Leu = objFeedLibItem.Leu
        Me.Ile = objFeedLibItem.Ile
        Me.Val = objFeedLibItem.Val
        Me.His = objFeedLibItem.His
        Me.Phe = objFeedLibItem.Phe
        Me.Trp = objFeedLibItem.Trp
        Me.Leu_CP = objFeedLibItem.Leu_CP
        Me.Ile_CP = objFeedLibItem.Ile_CP
        Me.Val_CP = objFeedLibItem.Val_CP
        Me.Acetic = objFeedLibItem.Acetic
        Me.Propionic = objFeedLibItem.Propionic
        Me.Butyric = objFeedLibItem.Butyric
        Me.Lactic = objFeedLibItem.Lactic
        Me.OtherOA = objFeedLibItem.OtherOA
        Me.Sugars = objFeedLibItem.Sugars
        Me.Starch = objFeedLibItem.Starch
        Me.SF = objFeedLibItem.SF
        Me.NFC = objFeedLibItem.NFC
        Me.NDF = objFeedLibItem.NDF
        Me.ADF = objFeedLibItem.ADF
        Me.Lignin = objFeedLibItem.Lignin
        Me.peNDF = objFeedLibItem.peNDF
        Me.CHO_A1_kd = objFeedLibItem.CHO_A1_kd
        Me.CHO_A2_kd = objFeedLibItem.CHO_A2_kd
        Me.CHO_A3_kd = objFeedLibItem.CHO_A3_kd
        Me.CHO_A4_kd = objFeedLibItem.CHO_A4_kd
        Me.CHO_B1_kd = objFeedLibItem.CHO_B1_kd
        Me.CHO_B2_kd = objFeedLibItem.CHO_B2_kd
        Me.CHO_B3_kd = objFeedLibItem.CHO_B3_kd
        Me.CHO_A1_ID = objFeedLibItem.CHO_A1_ID
        Me.CHO_A2_ID = objFeedLibItem.CHO_A2_ID
        Me.CHO_A3_ID = objFeedLibItem.CHO_A3_ID
        Me.CHO_A4_ID = objFeedLibItem.CHO_A4_ID
        Me.CHO_B1_ID = objFeedLibItem.CHO_B1_ID
        Me.CHO_B2_ID = objFeedLibItem.CHO_B2_ID
        Me.CHO_B3_ID = objFeedLibItem.CHO_B3_ID
        Me.EE = objFeedLibItem.EE
        Me.TFA = objFeedLibItem.TFA
        Me.Glycerol = objFeedLibItem.Glycerol
        Me.Pigment = objFeedLibItem.Pigment
        Me.C12_0 = objFeedLibItem.C12_0
        Me.C14_0 = objFeedLibItem.C14_0
        Me.C16_0 = objFeedLibItem.C16_0
        Me.C16_1 = objFeedLibItem.C16_1
        Me.C18_0 = objFeedLibItem.C18_0
        Me.C18_1_t = objFeedLibItem.C18_1_t
        Me.C18_1_c = objFeedLibItem.C18_1_c
        Me.C18_2 = objFeedLibItem.C18_2
        Me.C18_3 = objFeedLibItem.C18_3
        Me.OtherLipids = objFeedLibItem.OtherLipids
        Me.LipolysisRate = objFeedLibItem.LipolysisRate
        Me.AdjFactor = objFeedLibItem.AdjFactor
        Me.EE_ID = objFeedLibItem.EE_ID
        Me.C12_0_ID = objFeedLibItem.C12_0_ID
        Me.C14_0_ID = objFeedLibItem.C14_0_ID
        Me.C16_0_ID = objFeedLibItem.C16_0_ID
        Me.C16_1_ID = objFeedLibItem.C16_1_ID
        Me.C18_0_ID = objFeedLibItem.C18_0_ID
        Me.C18_1_t_ID = objFeedLibItem.C18_1_t_ID
        Me.C18_1_c_ID = objFeedLibItem.C18_1_c_ID
        Me.C18_2_ID = objFeedLibItem.C18_2_ID
        Me.C18_3_ID = objFeedLibItem.C18_3_ID
        Me.OtherLipids_ID = objFeedLibItem.OtherLipids_ID
        Me.C12_0NL_ID = objFeedLibItem.C12_0NL_ID
        Me.C14_0NL_ID = objFeedLibItem.C14_0NL_ID
        Me.C16_0NL_ID = objFeedLibItem.C16_0NL_ID
        Me.C16_1NL_ID = objFeedLibItem.C16_1NL_ID
        Me.C18_0NL_ID = objFeedLibItem.C18_0NL_ID
        Me.C18_1_tNL_ID = objFeedLibItem.C18_1_tNL_ID
        Me.C18_1_cNL_ID = objFeedLibItem.C18_1_cNL_ID
        Me.C18_2NL_ID = objFeedLibItem.C18_2NL_ID
        Me.C18_3NL_ID = objFeedLibItem.C18_3NL_ID
        Me.OtherLipidsNL_ID = objFeedLibItem.OtherLipidsNL_ID
        Me.Ash = objFeedLibItem.Ash
        Me.Ca = objFeedLibItem.Ca
        Me.P = objFeedLibItem.P
        Me.Mg = objFeedLibItem.Mg
        Me.K = objFeedLibItem.K
        Me.S = objFeedLibItem.S
        Me.Cl = objFeedLibItem.Cl
        Me.Na = objFeedLibItem.Na
        Me.Fe = objFeedLibItem.Fe
        Me.Zn = objFeedLibItem.Zn
        Me.Cu = objFeedLibItem.Cu
        Me.Mn = objFeedLibItem.Mn
        Me.Se = objFeedLibItem.Se
        Me.Co = objFeedLibItem.Co
        Me.I = objFeedLibItem.I
        Me.Cr = objFeedLibItem.Cr
        Me.VitA = objFeedLibItem.VitA
        Me.VitD = objFeedLibItem.VitD
        Me.VitE = objFeedLibItem.VitE
        Me.Ash_ID = objFeedLibItem.Ash_ID
        Me.Ca_BioAvail = objFeedLibItem.Ca_BioAvail
        Me.P_BioAvail = objFeedLibItem.P_BioAvail
        Me.Mg_BioAvail = objFeedLibItem.Mg_BioAvail
        Me.K_BioAvail = objFeedLibItem.K_BioAvail
        Me.S_BioAvail = objFeedLibItem.S_BioAvail
        Me.Cl_BioAvail = objFeedLibItem.Cl_BioAvail
        Me.Na_BioAvail = objFeedLibItem.Na_BioAvail
        Me.Fe_BioAvail = objFeedLibItem.Fe_BioAvail
        Me.Zn_BioAvail = objFeedLibItem.Zn_BioAvail
        Me.Cu_BioAvail = objFeedLibItem.Cu_BioAvail
        Me.Mn_BioAvail = objFeedLibItem.Mn_BioAvail
        Me.Se_BioAvail = objFeedLibItem.Se_BioAvail
        Me.Co_BioAvail = objFeedLibItem.Co_BioAvail
        Me.I_BioAvail = objFeedLibItem.I_BioAvail
        Me.Cr_BioAvail = objFeedLibItem.Cr_BioAvail
        Me.VitA_BioAvail = objFeedLibItem.VitA_BioAvail
        Me.VitD_BioAvail = objFeedLibItem.VitD_BioAvail
        Me.VitE_BioAvail = objFeedLibItem.VitE_BioAvail
        Me.TCT = objFeedLibItem.TCT
        Me.SCT = objFeedLibItem.SCT
        Me.PCT = objFeedLibItem.PCT
        Me.FCT = objFeedLibItem.FCT
        Me.Alkaloids = objFeedLibItem.Alkaloids
        Me.Terpenoids = objFeedLibItem.Terpenoids
        Me.ODC = objFeedLibItem.ODC
        ' Derived values are cleared here rather than copied from objFeedLibItem, so until a run
        ' they read as 0, not as values that belong to another feed.
        Me.Acetic_NFC = 0
        Me.Propionic_NFC = 0
        Me.Butyric_NFC = 0
        Me.Lactic_NFC = 0
        Me.OtherOA_NFC = 0
        Me.Sugars_NFC = 0
        Me.Starch_NFC = 0
        Me.SF_NFC = 0
        Me.NDF_CHO = 0
        Me.Lignin_DM = 0
        Me.peNDF_DM = 0
        Me.NFC_CHO = 0
        Me.AdjNDF_DM = 0
        Me.AdjNDF_CHO = 0
        Me.CHO_DM = 0
        Me.CHO_A1_DM = 0
        Me.CHO_A2_DM = 0
        Me.CHO_A3_DM = 0
        Me.CHO_A4_DM = 0
        Me.CHO_B1_DM = 0
        Me.CHO_B2_DM = 0
        Me.CHO_B3_DM = 0
        ' Pool C starts at 0 here. Calculate_RALRANIX_Fractions sets it with calc_CHO_C_DM before
        ' calc_CHO_B3_DM reads it.
        Me.CHO_C_DM = 0
        Me.CHO_A1_CHO = 0
        Me.CHO_A2_CHO = 0
        Me.CHO_A3_CHO = 0
        Me.CHO_A4_CHO = 0
        Me.CHO_B1_CHO = 0
        Me.CHO_B2_CHO = 0
        Me.CHO_B3_CHO = 0
        Me.CHO_C_CHO = 0
        Me.CHO_A1_NFC = 0
        Me.CHO_A2_NFC = 0
        Me.CHO_A3_NFC = 0
        Me.CHO_A4_NFC = 0
        Me.CHO_B1_NFC = 0
        Me.CHO_B2_NFC = 0

        Me.CHO_B3_NDF = 0
        Me.CHO_C_NDF = 0
        ' Same fixed GnG1 values as the full constructor, so both constructors lead to the same
        ' GnG1Kp of about 0.0294 on the first run.
        Me.GnG1Lambda_R = 3
        Me.GnG1Kd = 2
        Me.GnG1N = 2
        Me.GnG1Ke = 0.03D
        Me.GnG1NDFD = 0
        Me.GnG1Kp = 0
        Me.CHOCType = 1
        Me.CHOC_L = 2.4D
        Me.CHOC_S = 0.667D
        Me.SP_DM = 0
        Me.NPN_CP = 0
        Me.NPN_DM = 0
        Me.NDIP_DM = 0
        Me.ADIP_DM = 0
        Me.Prot_A_DM = 0
        Me.Prot_B1_DM = 0
        Me.Prot_B2_DM = 0
        Me.Prot_B3_DM = 0
        Me.Prot_C_DM = 0
        Me.Prot_A_CP = 0
        Me.Prot_B1_CP = 0
        Me.Prot_B2_CP = 0
        Me.Prot_B3_CP = 0
        Me.Prot_C_CP = 0
        Me.Leu_DM = 0
        Me.Ile_DM = 0
        Me.Val_DM = 0
        Me.TFA_DM = 0
        Me.Glycerol_EE = 0
        Me.Pigment_EE = 0
        Me.C12_0_DM = 0
        Me.C14_0_DM = 0
        Me.C16_0_DM = 0
        Me.C16_1_DM = 0
        Me.C18_0_DM = 0
        Me.C18_1_c_DM = 0
        Me.C18_1_t_DM = 0
        Me.C18_2_DM = 0
        Me.C18_3_DM = 0
        Me.OtherLipids_DM = 0
        Me.C12_0_EE = 0
        Me.C14_0_EE = 0
        Me.C16_0_EE = 0
        Me.C16_1_EE = 0
        Me.C18_0_EE = 0
        Me.C18_1_c_EE = 0
        Me.C18_1_t_EE = 0
        Me.C18_2_EE = 0
        Me.C18_3_EE = 0
        Me.OtherLipids_EE = 0
        Me.FatType = 0
        Me.Ca_Ash = 0
        Me.P_Ash = 0
        Me.Mg_Ash = 0
        Me.K_Ash = 0
        Me.S_Ash = 0
        Me.Cl_Ash = 0
        Me.Na_Ash = 0
        Me.Fe_Ash = 0
        Me.Zn_Ash = 0
        Me.Cu_Ash = 0
        Me.Mn_Ash = 0
        Me.Se_Ash = 0
        Me.Co_Ash = 0
        Me.I_Ash = 0
        Me.Cr_Ash = 0
        Me.SCT_DM = 0
        Me.PCT_DM = 0
        Me.FCT_DM = 0
        ' The first calculation run refreshes TDC_DM from the copied inputs before calc_NFCDM
        ' subtracts it.
        Me._TDC_DM = 0
        Me.Notes = ""
        Me.isCalcDone = False
        Me.SodiumSulfite = False
        Me.AdjCHOforNPN = False
        Me.CHO_A1_Kp = 0
        Me.CHO_A2_Kp = 0
        Me.CHO_A3_Kp = 0
        Me.CHO_A4_Kp = 0
        Me.CHO_B1_Kp = 0
        Me.CHO_B2_Kp = 0
        Me.CHO_B3_Kp = 0
        Me.CHO_C_Kp = 0
        Me.Prot_A_Kp = 0
        Me.Prot_B1_Kp = 0
        Me.Prot_B2_Kp = 0
        Me.Prot_B3_Kp = 0
        Me.Prot_C_Kp = 0
        Me.C120_Kp = 0
        Me.C140_Kp = 0
        Me.C160_Kp = 0
        Me.C161_Kp = 0
        Me.C180_Kp = 0
        Me.C181c_Kp = 0
        Me.C181t_Kp = 0
        Me.C182_Kp = 0
        Me.C183_Kp = 0
        Me.Other_Kp = 0
        Me.Ke_Opt = "A"
        Me.CHO_A1_Kp_Opt = "A"
        Me.CHO_A2_Kp_Opt = "A"
        Me.CHO_A3_Kp_Opt = "A"
        Me.CHO_A4_Kp_Opt = "A"
        Me.CHO_B1_Kp_Opt = "A"
        Me.CHO_B2_Kp_Opt = "A"
        Me.CHO_B3_Kp_Opt = "A"
        Me.CHO_C_Kp_Opt = "A"
        Me.Prot_A_Kp_Opt = "A"
        Me.Prot_B1_Kp_Opt = "A"
        Me.Prot_B2_Kp_Opt = "A"
        Me.Prot_B3_Kp_Opt = "A"
        Me.Prot_C_Kp_Opt = "A"
        Me.C120_Kp_Opt = "A"
        Me.C140_Kp_Opt = "A"
        Me.C160_Kp_Opt = "A"
        Me.C161_Kp_Opt = "A"
        Me.C180_Kp_Opt = "A"
        Me.C181c_Kp_Opt = "A"
        Me.C181t_Kp_Opt = "A"
        Me.C182_Kp_Opt = "A"
        Me.C183_Kp_Opt = "A"
        Me.Other_Kp_Opt = "A"
        Me.NEm_Beef_Level_1 = 0
        Me.NEg_Beef_Level_1 = 0
        Me.NEl_Beef_Level_1 = 0
        Me.NEm_Dairy_Level_1 = 0
        Me.NEg_Dairy_Level_1 = 0
        Me.NEl_Dairy_Level_1 = 0
        Me.NEm_Sheep_Level_1 = 0
        Me.NEg_Sheep_Level_1 = 0
        Me.NEl_Sheep_Level_1 = 0
        Me.NEm_Goats_Level_1 = 0
        Me.NEg_Goats_Level_1 = 0
        Me.NEl_Goats_Level_1 = 0
        ' Defaults that differ from the parameterless constructor, which leaves both at 0.
        Me.RUPID = 0.8D
        Me.TDNAdjFactor = 100D
        Me.AdjustNFCforTDC = True
        Me.CreatedFromFeedMixes = False
    End Sub
#End Region
#End Region

#Region "Methods - Calculations RALRANIX Fractions"
    ''' <summary>
    ''' Serialized as an XML attribute named after the property, like the other properties marked
    ''' this way, so renaming a property changes the file format. Example: Acetic 1 with a computed
    ''' NFC of 28.5 gives 3.51 after calc_AcNFC.
    ''' </summary>
    <XmlAttribute> Public Property Acetic_NFC() As Decimal
        Get
            Return _Acetic_NFC
        End Get
        Set(ByVal Value As Decimal)
            _Acetic_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property Propionic_NFC() As Decimal
        Get
            Return _Propionic_NFC
        End Get
        Set(ByVal Value As Decimal)
            _Propionic_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property Butyric_NFC() As Decimal
        Get
            Return _Butyric_NFC
        End Get
        Set(ByVal Value As Decimal)
            _Butyric_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property Lactic_NFC() As Decimal
        Get
            Return _Lactic_NFC
        End Get
        Set(ByVal Value As Decimal)
            _Lactic_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property OtherOA_NFC() As Decimal
        Get
            Return _OtherOA_NFC
        End Get
        Set(ByVal Value As Decimal)
            _OtherOA_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property Sugars_NFC() As Decimal
        Get
            Return _Sugars_NFC
        End Get
        Set(ByVal Value As Decimal)
            _Sugars_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property Starch_NFC() As Decimal
        Get
            Return _Starch_NFC
        End Get
        Set(ByVal Value As Decimal)
            _Starch_NFC = Value
        End Set
    End Property

    ''' <summary>
    ''' Written by calc_SFNFC after calc_SFDM has clamped SF at 0, so it is never negative once NFC
    ''' is positive. Example: SF 2.5 over NFC 28.5 gives 8.77.
    ''' </summary>
    <XmlAttribute> Public Property SF_NFC() As Decimal
        Get
            Return _SF_NFC
        End Get
        Set(ByVal Value As Decimal)
            _SF_NFC = Value
        End Set
    End Property

    ''' <summary>
    ''' Example from calc_NDFCHO: NDF 40 with CHO_DM 68 gives 58.82. An NDF of 80 would compute
    ''' 117.6 and be capped at 100.
    ''' </summary>
    <XmlAttribute> Public Property NDF_CHO() As Decimal
        Get
            Return _NDF_CHO
        End Get
        Set(ByVal Value As Decimal)
            _NDF_CHO = Value
        End Set
    End Property

    ''' <summary>
    ''' Lignin, a percent of NDF, times NDF over 100. Example: 10 and 40 give 4. calc_CHO_C_DM takes
    ''' this as its lignin amount.
    ''' </summary>
    <XmlAttribute> Public Property Lignin_DM() As Decimal
        Get
            Return _Lignin_DM
        End Get
        Set(ByVal Value As Decimal)
            _Lignin_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' peNDF, a percent of NDF, times NDF over 100. Example: 80 and 40 give 32.
    ''' </summary>
    <XmlAttribute> Public Property peNDF_DM() As Decimal
        Get
            Return _peNDF_DM
        End Get
        Set(ByVal Value As Decimal)
            _peNDF_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' Example from calc_NFCCHO: NFC 28.5 over CHO_DM 68 gives 41.91, capped at 100.
    ''' </summary>
    <XmlAttribute> Public Property NFC_CHO() As Decimal
        Get
            Return _NFC_CHO
        End Get
        Set(ByVal Value As Decimal)
            _NFC_CHO = Value
        End Set
    End Property

    ''' <summary>
    ''' After a run this lies between 0 and CHO_DM. It is the base that pools B3 and C split and the
    ''' divisor for the _NDF shares.
    ''' </summary>
    <XmlAttribute> Public Property AdjNDF_DM() As Decimal
        Get
            Return _AdjNDF_DM
        End Get
        Set(ByVal Value As Decimal)
            _AdjNDF_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' Can be written twice in one run: calc_AdjNDFDM sets 100 when it caps AdjNDF_DM, then
    ''' calc_AdjNDFCHO recomputes and clamps it to 0 to 100. Example: 38 over 68 gives 55.88.
    ''' </summary>
    <XmlAttribute> Public Property AdjNDF_CHO() As Decimal
        Get
            Return _AdjNDF_CHO
        End Get
        Set(ByVal Value As Decimal)
            _AdjNDF_CHO = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: Ash 8, EE 4 and CP 20 give 68 without the NPN adjustment. With SP 40 and NPN 50 the
    ''' adjustment gives 71.36. See calc_CHODM.
    ''' </summary>
    <XmlAttribute> Public Property CHO_DM() As Decimal
        Get
            Return _CHO_DM
        End Get
        Set(ByVal Value As Decimal)
            _CHO_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' Sum of the acetic, propionic and butyric DM amounts. Example: 1 + 0.3 + 0.2 gives 1.5.
    ''' </summary>
    <XmlAttribute> Public Property CHO_A1_DM() As Decimal
        Get
            Return _CHO_A1_DM
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A1_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A2_DM() As Decimal
        Get
            Return _CHO_A2_DM
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A2_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A3_DM() As Decimal
        Get
            Return _CHO_A3_DM
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A3_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A4_DM() As Decimal
        Get
            Return _CHO_A4_DM
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A4_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B1_DM() As Decimal
        Get
            Return _CHO_B1_DM
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B1_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B2_DM() As Decimal
        Get
            Return _CHO_B2_DM
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B2_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' AdjNDF_DM less CHO_C_DM, with no clamp, so it goes negative when pool C exceeds AdjNDF_DM. A
    ''' run writes it twice, with the same inputs both times.
    ''' </summary>
    <XmlAttribute> Public Property CHO_B3_DM() As Decimal
        Get
            Return _CHO_B3_DM
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B3_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' Never below 0 after calc_CHO_C_DM. With the default linear rule, Lignin_DM 4 gives 9.6.
    ''' </summary>
    <XmlAttribute> Public Property CHO_C_DM() As Decimal
        Get
            Return _CHO_C_DM
        End Get
        Set(ByVal Value As Decimal)
            _CHO_C_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: A1 of 1.5 over CHO_DM 68 gives 2.21. Every _CHO pool share is 0 when CHO_DM is 0.
    ''' </summary>
    <XmlAttribute> Public Property CHO_A1_CHO() As Decimal
        Get
            Return _CHO_A1_CHO
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A1_CHO = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A2_CHO() As Decimal
        Get
            Return _CHO_A2_CHO
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A2_CHO = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A3_CHO() As Decimal
        Get
            Return _CHO_A3_CHO
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A3_CHO = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A4_CHO() As Decimal
        Get
            Return _CHO_A4_CHO
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A4_CHO = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B1_CHO() As Decimal
        Get
            Return _CHO_B1_CHO
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B1_CHO = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B2_CHO() As Decimal
        Get
            Return _CHO_B2_CHO
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B2_CHO = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B3_CHO() As Decimal
        Get
            Return _CHO_B3_CHO
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B3_CHO = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_C_CHO() As Decimal
        Get
            Return _CHO_C_CHO
        End Get
        Set(ByVal Value As Decimal)
            _CHO_C_CHO = Value
        End Set
    End Property

    ''' <summary>
    ''' Divides by the NFC that calc_NFCDM just computed. Example: 1.5 over 28.5 gives 5.26.
    ''' </summary>
    <XmlAttribute> Public Property CHO_A1_NFC() As Decimal
        Get
            Return _CHO_A1_NFC
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A1_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A2_NFC() As Decimal
        Get
            Return _CHO_A2_NFC
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A2_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A3_NFC() As Decimal
        Get
            Return _CHO_A3_NFC
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A3_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A4_NFC() As Decimal
        Get
            Return _CHO_A4_NFC
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A4_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B1_NFC() As Decimal
        Get
            Return _CHO_B1_NFC
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B1_NFC = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B2_NFC() As Decimal
        Get
            Return _CHO_B2_NFC
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B2_NFC = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: B3 28.4 over AdjNDF_DM 38 gives 74.74. Together with CHO_C_NDF this makes 100
    ''' whenever AdjNDF_DM is not 0, since B3 is AdjNDF_DM less C.
    ''' </summary>
    <XmlAttribute> Public Property CHO_B3_NDF() As Decimal
        Get
            Return _CHO_B3_NDF
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B3_NDF = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_C_NDF() As Decimal
        Get
            Return _CHO_C_NDF
        End Get
        Set(ByVal Value As Decimal)
            _CHO_C_NDF = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by calc_GnG1Kp as the divisor of GnG1N. A value of 0 sends that method to its fallback
    ''' of 3.
    ''' </summary>
    <XmlAttribute> Public Property GnG1Lambda_R() As Decimal
        Get
            Return _GnG1Lambda_R
        End Get
        Set(ByVal Value As Decimal)
            _GnG1Lambda_R = Value
        End Set
    End Property

    <XmlAttribute> Public Property GnG1Kd() As Decimal
        Get
            Return _GnG1Kd
        End Get
        Set(ByVal Value As Decimal)
            _GnG1Kd = Value
        End Set
    End Property

    ''' <summary>
    ''' The only member of the GnG1 group that a run writes. Its value replaces whatever a
    ''' constructor or XML load stored.
    ''' </summary>
    <XmlAttribute> Public Property GnG1Kp() As Decimal
        Get
            Return _GnG1Kp
        End Get
        Set(ByVal Value As Decimal)
            _GnG1Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property GnG1N() As Decimal
        Get
            Return _GnG1N
        End Get
        Set(ByVal Value As Decimal)
            _GnG1N = Value
        End Set
    End Property

    <XmlAttribute> Public Property GnG1Ke() As Decimal
        Get
            Return _GnG1Ke
        End Get
        Set(ByVal Value As Decimal)
            _GnG1Ke = Value
        End Set
    End Property

    <XmlAttribute> Public Property GnG1NDFD() As Decimal
        Get
            Return _GnG1NDFD
        End Get
        Set(ByVal Value As Decimal)
            _GnG1NDFD = Value
        End Set
    End Property

    ''' <summary>
    ''' Compared only with 2. Any other value, including the default 1, selects the linear rule.
    ''' </summary>
    <XmlAttribute> Public Property CHOCType() As Decimal
        Get
            Return _CHOCType
        End Get
        Set(ByVal Value As Decimal)
            _CHOCType = Value
        End Set
    End Property

    ''' <summary>
    ''' Multiplier on Lignin_DM for the linear rule. Example: 2.4 times 4 gives a pool C of 9.6.
    ''' </summary>
    <XmlAttribute> Public Property CHOC_L() As Decimal
        Get
            Return _CHOC_L
        End Get
        Set(ByVal Value As Decimal)
            _CHOC_L = Value
        End Set
    End Property

    ''' <summary>
    ''' Exponent on Lignin_DM / NDF in the type 2 rule. The power is taken in Double and converted
    ''' back with CDec.
    ''' </summary>
    <XmlAttribute> Public Property CHOC_S() As Decimal
        Get
            Return _CHOC_S
        End Get
        Set(ByVal Value As Decimal)
            _CHOC_S = Value
        End Set
    End Property

    ''' <summary>
    ''' SP, a percent of CP, times CP over 100. Example: SP 40 with CP 20 gives 8.
    ''' </summary>
    <XmlAttribute> Public Property SP_DM() As Decimal
        Get
            Return _SP_DM
        End Get
        Set(ByVal Value As Decimal)
            _SP_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' During a run, calc_NPNCP_SP sets this from NPN, a percent of SP. Example: NPN 50 with SP 40
    ''' gives 20.
    ''' </summary>
    <XmlAttribute> Public Property NPN_CP() As Decimal
        Get
            Return _NPN_CP
        End Get
        Set(ByVal Value As Decimal)
            _NPN_CP = Value
        End Set
    End Property

    ''' <summary>
    ''' NPN_CP times CP over 100. Example: 20 with CP 20 gives 4. This becomes protein pool A.
    ''' </summary>
    <XmlAttribute> Public Property NPN_DM() As Decimal
        Get
            Return _NPN_DM
        End Get
        Set(ByVal Value As Decimal)
            _NPN_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' NDIP times CP over 100. Example: 10 with CP 20 gives 2. calc_Prot_B3_DM reads it.
    ''' </summary>
    <XmlAttribute> Public Property NDIP_DM() As Decimal
        Get
            Return _NDIP_DM
        End Get
        Set(ByVal Value As Decimal)
            _NDIP_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property ADIP_DM() As Decimal
        Get
            Return _ADIP_DM
        End Get
        Set(ByVal Value As Decimal)
            _ADIP_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property Leu_DM() As Decimal
        Get
            Return _Leu_DM
        End Get
        Set(ByVal Value As Decimal)
            _Leu_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property Ile_DM() As Decimal
        Get
            Return _Ile_DM
        End Get
        Set(ByVal Value As Decimal)
            _Ile_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property Val_DM() As Decimal
        Get
            Return _Val_DM
        End Get
        Set(ByVal Value As Decimal)
            _Val_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' Equals NPN_DM after a run. Example: 4.
    ''' </summary>
    <XmlAttribute> Public Property Prot_A_DM() As Decimal
        Get
            Return _Prot_A_DM
        End Get
        Set(ByVal Value As Decimal)
            _Prot_A_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B1_DM() As Decimal
        Get
            Return _Prot_B1_DM
        End Get
        Set(ByVal Value As Decimal)
            _Prot_B1_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B2_DM() As Decimal
        Get
            Return _Prot_B2_DM
        End Get
        Set(ByVal Value As Decimal)
            _Prot_B2_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' NDIP_DM less ADIP_DM. Example: 2 less 0.6 gives 1.4.
    ''' </summary>
    <XmlAttribute> Public Property Prot_B3_DM() As Decimal
        Get
            Return _Prot_B3_DM
        End Get
        Set(ByVal Value As Decimal)
            _Prot_B3_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_C_DM() As Decimal
        Get
            Return _Prot_C_DM
        End Get
        Set(ByVal Value As Decimal)
            _Prot_C_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_A_CP() As Decimal
        Get
            Return _Prot_A_CP
        End Get
        Set(ByVal Value As Decimal)
            _Prot_A_CP = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B1_CP() As Decimal
        Get
            Return _Prot_B1_CP
        End Get
        Set(ByVal Value As Decimal)
            _Prot_B1_CP = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B2_CP() As Decimal
        Get
            Return _Prot_B2_CP
        End Get
        Set(ByVal Value As Decimal)
            _Prot_B2_CP = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B3_CP() As Decimal
        Get
            Return _Prot_B3_CP
        End Get
        Set(ByVal Value As Decimal)
            _Prot_B3_CP = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_C_CP() As Decimal
        Get
            Return _Prot_C_CP
        End Get
        Set(ByVal Value As Decimal)
            _Prot_C_CP = Value
        End Set
    End Property

    ''' <summary>
    ''' TFA, a percent of EE, times EE over 100. Example: 60 with EE 4 gives 2.4.
    ''' </summary>
    <XmlAttribute> Public Property TFA_DM() As Decimal
        Get
            Return _TFA_DM
        End Get
        Set(ByVal Value As Decimal)
            _TFA_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' Computed from the inherited Glycerol DM amount. Example: 0.4 with EE 4 gives 10.
    ''' calc_GlycerolDM converts the other way.
    ''' </summary>
    <XmlAttribute> Public Property Glycerol_EE() As Decimal
        Get
            Return _Glycerol_EE
        End Get
        Set(ByVal Value As Decimal)
            _Glycerol_EE = Value
        End Set
    End Property

    ''' <summary>
    ''' Computed from the inherited Pigment DM amount. Example: 1.2 with EE 4 gives 30.
    ''' </summary>
    <XmlAttribute> Public Property Pigment_EE() As Decimal
        Get
            Return _Pigment_EE
        End Get
        Set(ByVal Value As Decimal)
            _Pigment_EE = Value
        End Set
    End Property

    <XmlAttribute> Public Property C12_0_DM() As Decimal
        Get
            Return _C12_0_DM
        End Get
        Set(ByVal Value As Decimal)
            _C12_0_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property C14_0_DM() As Decimal
        Get
            Return _C14_0_DM
        End Get
        Set(ByVal Value As Decimal)
            _C14_0_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property C16_0_DM() As Decimal
        Get
            Return _C16_0_DM
        End Get
        Set(ByVal Value As Decimal)
            _C16_0_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property C16_1_DM() As Decimal
        Get
            Return _C16_1_DM
        End Get
        Set(ByVal Value As Decimal)
            _C16_1_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property C18_0_DM() As Decimal
        Get
            Return _C18_0_DM
        End Get
        Set(ByVal Value As Decimal)
            _C18_0_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' The XML attribute name drops the underscore before c, so existing files depend on that exact
    ''' string, not on the property name.
    ''' </summary>
    <XmlAttribute("C18_1c_DM")> Public Property C18_1_c_DM() As Decimal
        Get
            Return _C18_1_c_DM
        End Get
        Set(ByVal Value As Decimal)
            _C18_1_c_DM = Value
        End Set
    End Property

    <XmlAttribute("C18_1t_DM")> Public Property C18_1_t_DM() As Decimal
        Get
            Return _C18_1_t_DM
        End Get
        Set(ByVal Value As Decimal)
            _C18_1_t_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property C18_2_DM() As Decimal
        Get
            Return _C18_2_DM
        End Get
        Set(ByVal Value As Decimal)
            _C18_2_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property C18_3_DM() As Decimal
        Get
            Return _C18_3_DM
        End Get
        Set(ByVal Value As Decimal)
            _C18_3_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' TFA_DM less the nine listed acids. It can go negative when their shares exceed TFA. Example:
    ''' 2.4 less 2.28 gives 0.12.
    ''' </summary>
    <XmlAttribute> Public Property OtherLipids_DM() As Decimal
        Get
            Return _OtherLipids_DM
        End Get
        Set(ByVal Value As Decimal)
            _OtherLipids_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property C12_0_EE() As Decimal
        Get
            Return _C12_0_EE
        End Get
        Set(ByVal Value As Decimal)
            _C12_0_EE = Value
        End Set
    End Property

    <XmlAttribute> Public Property C14_0_EE() As Decimal
        Get
            Return _C14_0_EE
        End Get
        Set(ByVal Value As Decimal)
            _C14_0_EE = Value
        End Set
    End Property

    <XmlAttribute> Public Property C16_0_EE() As Decimal
        Get
            Return _C16_0_EE
        End Get
        Set(ByVal Value As Decimal)
            _C16_0_EE = Value
        End Set
    End Property

    <XmlAttribute> Public Property C16_1_EE() As Decimal
        Get
            Return _C16_1_EE
        End Get
        Set(ByVal Value As Decimal)
            _C16_1_EE = Value
        End Set
    End Property

    <XmlAttribute> Public Property C18_0_EE() As Decimal
        Get
            Return _C18_0_EE
        End Get
        Set(ByVal Value As Decimal)
            _C18_0_EE = Value
        End Set
    End Property

    <XmlAttribute("C18_1c_EE")> Public Property C18_1_c_EE() As Decimal
        Get
            Return _C18_1_c_EE
        End Get
        Set(ByVal Value As Decimal)
            _C18_1_c_EE = Value
        End Set
    End Property

    <XmlAttribute("C18_1t_EE")> Public Property C18_1_t_EE() As Decimal
        Get
            Return _C18_1_t_EE
        End Get
        Set(ByVal Value As Decimal)
            _C18_1_t_EE = Value
        End Set
    End Property

    <XmlAttribute> Public Property C18_2_EE() As Decimal
        Get
            Return _C18_2_EE
        End Get
        Set(ByVal Value As Decimal)
            _C18_2_EE = Value
        End Set
    End Property

    <XmlAttribute> Public Property C18_3_EE() As Decimal
        Get
            Return _C18_3_EE
        End Get
        Set(ByVal Value As Decimal)
            _C18_3_EE = Value
        End Set
    End Property

    ''' <summary>
    ''' TFA less the nine listed EE shares. Example: 60 less 57 gives 3, which matches 0.12 in DM
    ''' with EE 4.
    ''' </summary>
    <XmlAttribute> Public Property OtherLipids_EE() As Decimal
        Get
            Return _OtherLipids_EE
        End Get
        Set(ByVal Value As Decimal)
            _OtherLipids_EE = Value
        End Set
    End Property

    <XmlAttribute> Public Property FatType() As Decimal
        Get
            Return _FatType
        End Get
        Set(ByVal Value As Decimal)
            _FatType = Value
        End Set
    End Property

    ''' <summary>
    ''' Example from calc_CaAsh: Ca 0.8 with Ash 8 gives 10.
    ''' </summary>
    <XmlAttribute> Public Property Ca_Ash() As Decimal
        Get
            Return _Ca_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Ca_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property P_Ash() As Decimal
        Get
            Return _P_Ash
        End Get
        Set(ByVal Value As Decimal)
            _P_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property Mg_Ash() As Decimal
        Get
            Return _Mg_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Mg_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property K_Ash() As Decimal
        Get
            Return _K_Ash
        End Get
        Set(ByVal Value As Decimal)
            _K_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property S_Ash() As Decimal
        Get
            Return _S_Ash
        End Get
        Set(ByVal Value As Decimal)
            _S_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property Cl_Ash() As Decimal
        Get
            Return _Cl_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Cl_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property Na_Ash() As Decimal
        Get
            Return _Na_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Na_Ash = Value
        End Set
    End Property

    ''' <summary>
    ''' Example from calc_FeAsh: Fe 400 with Ash 8 gives 0.5, the value calc_FeDM turns back into
    ''' 400.
    ''' </summary>
    <XmlAttribute> Public Property Fe_Ash() As Decimal
        Get
            Return _Fe_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Fe_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property Zn_Ash() As Decimal
        Get
            Return _Zn_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Zn_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property Cu_Ash() As Decimal
        Get
            Return _Cu_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Cu_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property Mn_Ash() As Decimal
        Get
            Return _Mn_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Mn_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property Se_Ash() As Decimal
        Get
            Return _Se_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Se_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property Co_Ash() As Decimal
        Get
            Return _Co_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Co_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property I_Ash() As Decimal
        Get
            Return _I_Ash
        End Get
        Set(ByVal Value As Decimal)
            _I_Ash = Value
        End Set
    End Property

    <XmlAttribute> Public Property Cr_Ash() As Decimal
        Get
            Return _Cr_Ash
        End Get
        Set(ByVal Value As Decimal)
            _Cr_Ash = Value
        End Set
    End Property

    ''' <summary>
    ''' Not serialized, so every deserialized object starts with False. The first
    ''' Calculate_RALRANIX_Fractions call then recomputes, and overwrites, the derived values that were
    ''' read from the file.
    ''' </summary>
    <XmlIgnore> Public Property isCalcDone() As Boolean
        Get
            Return _isCalcDone
        End Get
        Set(ByVal Value As Boolean)
            _isCalcDone = Value
        End Set
    End Property

    <XmlAttribute> Public Property SodiumSulfite() As Boolean
        Get
            Return _SodiumSulfite
        End Get
        Set(ByVal Value As Boolean)
            _SodiumSulfite = Value
        End Set
    End Property

    ''' <summary>
    ''' Calculate_RALRANIX_Fractions passes this to calc_CHODM. It chooses between subtracting all of CP
    ''' and subtracting CP with its NPN part replaced by that part's nitrogen mass.
    ''' </summary>
    <XmlAttribute> Public Property AdjCHOforNPN() As Boolean
        Get
            Return _AdjCHOforNPN
        End Get
        Set(ByVal Value As Boolean)
            _AdjCHOforNPN = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A1_Kp() As Decimal
        Get
            Return _CHO_A1_Kp
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A1_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A2_Kp() As Decimal
        Get
            Return _CHO_A2_Kp
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A2_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A3_Kp() As Decimal
        Get
            Return _CHO_A3_Kp
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A3_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A4_Kp() As Decimal
        Get
            Return _CHO_A4_Kp
        End Get
        Set(ByVal Value As Decimal)
            _CHO_A4_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B1_Kp() As Decimal
        Get
            Return _CHO_B1_Kp
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B1_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B2_Kp() As Decimal
        Get
            Return _CHO_B2_Kp
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B2_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B3_Kp() As Decimal
        Get
            Return _CHO_B3_Kp
        End Get
        Set(ByVal Value As Decimal)
            _CHO_B3_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_C_Kp() As Decimal
        Get
            Return _CHO_C_Kp
        End Get
        Set(ByVal Value As Decimal)
            _CHO_C_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_A_Kp() As Decimal
        Get
            Return _Prot_A_Kp
        End Get
        Set(ByVal Value As Decimal)
            _Prot_A_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B1_Kp() As Decimal
        Get
            Return _Prot_B1_Kp
        End Get
        Set(ByVal Value As Decimal)
            _Prot_B1_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B2_Kp() As Decimal
        Get
            Return _Prot_B2_Kp
        End Get
        Set(ByVal Value As Decimal)
            _Prot_B2_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B3_Kp() As Decimal
        Get
            Return _Prot_B3_Kp
        End Get
        Set(ByVal Value As Decimal)
            _Prot_B3_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_C_Kp() As Decimal
        Get
            Return _Prot_C_Kp
        End Get
        Set(ByVal Value As Decimal)
            _Prot_C_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property C120_Kp() As Decimal
        Get
            Return _C120_Kp
        End Get
        Set(ByVal Value As Decimal)
            _C120_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property C140_Kp() As Decimal
        Get
            Return _C140_Kp
        End Get
        Set(ByVal Value As Decimal)
            _C140_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property C160_Kp() As Decimal
        Get
            Return _C160_Kp
        End Get
        Set(ByVal Value As Decimal)
            _C160_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property C161_Kp() As Decimal
        Get
            Return _C161_Kp
        End Get
        Set(ByVal Value As Decimal)
            _C161_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property C180_Kp() As Decimal
        Get
            Return _C180_Kp
        End Get
        Set(ByVal Value As Decimal)
            _C180_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property C181c_Kp() As Decimal
        Get
            Return _C181c_Kp
        End Get
        Set(ByVal Value As Decimal)
            _C181c_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property C181t_Kp() As Decimal
        Get
            Return _C181t_Kp
        End Get
        Set(ByVal Value As Decimal)
            _C181t_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property C182_Kp() As Decimal
        Get
            Return _C182_Kp
        End Get
        Set(ByVal Value As Decimal)
            _C182_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property C183_Kp() As Decimal
        Get
            Return _C183_Kp
        End Get
        Set(ByVal Value As Decimal)
            _C183_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property Other_Kp() As Decimal
        Get
            Return _Other_Kp
        End Get
        Set(ByVal Value As Decimal)
            _Other_Kp = Value
        End Set
    End Property

    <XmlAttribute> Public Property Ke_Opt() As String
        Get
            Return _Ke_Opt
        End Get
        Set(ByVal Value As String)
            _Ke_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A1_Kp_Opt() As String
        Get
            Return _CHO_A1_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _CHO_A1_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A2_Kp_Opt() As String
        Get
            Return _CHO_A2_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _CHO_A2_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A3_Kp_Opt() As String
        Get
            Return _CHO_A3_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _CHO_A3_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_A4_Kp_Opt() As String
        Get
            Return _CHO_A4_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _CHO_A4_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B1_Kp_Opt() As String
        Get
            Return _CHO_B1_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _CHO_B1_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B2_Kp_Opt() As String
        Get
            Return _CHO_B2_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _CHO_B2_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_B3_Kp_Opt() As String
        Get
            Return _CHO_B3_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _CHO_B3_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property CHO_C_Kp_Opt() As String
        Get
            Return _CHO_C_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _CHO_C_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_A_Kp_Opt() As String
        Get
            Return _Prot_A_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _Prot_A_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B1_Kp_Opt() As String
        Get
            Return _Prot_B1_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _Prot_B1_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B2_Kp_Opt() As String
        Get
            Return _Prot_B2_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _Prot_B2_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_B3_Kp_Opt() As String
        Get
            Return _Prot_B3_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _Prot_B3_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property Prot_C_Kp_Opt() As String
        Get
            Return _Prot_C_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _Prot_C_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property C120_Kp_Opt() As String
        Get
            Return _C120_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _C120_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property C140_Kp_Opt() As String
        Get
            Return _C140_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _C140_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property C160_Kp_Opt() As String
        Get
            Return _C160_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _C160_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property C161_Kp_Opt() As String
        Get
            Return _C161_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _C161_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property C180_Kp_Opt() As String
        Get
            Return _C180_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _C180_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property C181c_Kp_Opt() As String
        Get
            Return _C181c_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _C181c_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property C181t_Kp_Opt() As String
        Get
            Return _C181t_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _C181t_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property C182_Kp_Opt() As String
        Get
            Return _C182_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _C182_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property C183_Kp_Opt() As String
        Get
            Return _C183_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _C183_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property Other_Kp_Opt() As String
        Get
            Return _Other_Kp_Opt
        End Get
        Set(ByVal Value As String)
            _Other_Kp_Opt = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEm_Beef_Level_1() As Decimal
        Get
            Return _NEm_Beef_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEm_Beef_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEg_Beef_Level_1() As Decimal
        Get
            Return _NEg_Beef_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEg_Beef_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEl_Beef_Level_1() As Decimal
        Get
            Return _NEl_Beef_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEl_Beef_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEm_Dairy_Level_1() As Decimal
        Get
            Return _NEm_Dairy_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEm_Dairy_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEg_Dairy_Level_1() As Decimal
        Get
            Return _NEg_Dairy_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEg_Dairy_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEl_Dairy_Level_1() As Decimal
        Get
            Return _NEl_Dairy_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEl_Dairy_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEm_Sheep_Level_1() As Decimal
        Get
            Return _NEm_Sheep_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEm_Sheep_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEg_Sheep_Level_1() As Decimal
        Get
            Return _NEg_Sheep_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEg_Sheep_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEl_Sheep_Level_1() As Decimal
        Get
            Return _NEl_Sheep_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEl_Sheep_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEm_Goats_Level_1() As Decimal
        Get
            Return _NEm_Goats_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEm_Goats_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEg_Goats_Level_1() As Decimal
        Get
            Return _NEg_Goats_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEg_Goats_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property NEl_Goats_Level_1() As Decimal
        Get
            Return _NEl_Goats_Level_1
        End Get
        Set(ByVal Value As Decimal)
            _NEl_Goats_Level_1 = Value
        End Set
    End Property

    <XmlAttribute> Public Property RUPID() As Decimal
        Get
            Return _RUPID
        End Get
        Set(ByVal Value As Decimal)
            _RUPID = Value
        End Set
    End Property

    <XmlAttribute> Public Property TDNAdjFactor() As Decimal
        Get
            Return _TDNAdjFactor
        End Get
        Set(ByVal Value As Decimal)
            _TDNAdjFactor = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: SCT 30 with TCT 2 gives 0.6.
    ''' </summary>
    <XmlAttribute> Public Property SCT_DM() As Decimal
        Get
            Return _SCT_DM
        End Get
        Set(ByVal Value As Decimal)
            _SCT_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property PCT_DM() As Decimal
        Get
            Return _PCT_DM
        End Get
        Set(ByVal Value As Decimal)
            _PCT_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' The remainder of TCT after SCT_DM and PCT_DM. Example: 2 less 0.6 and 1.0 gives 0.4.
    ''' </summary>
    <XmlAttribute> Public Property FCT_DM() As Decimal
        Get
            Return _FCT_DM
        End Get
        Set(ByVal Value As Decimal)
            _FCT_DM = Value
        End Set
    End Property

    ''' <summary>
    ''' Written by calc_TDC_DM during a calculation run, before calc_NFCDM reads it, so a run
    ''' deducts the total from the current inputs.
    ''' </summary>
    <XmlAttribute> Public Property TDC_DM() As Decimal
        Get
            Return _TDC_DM
        End Get
        Set(ByVal Value As Decimal)
            _TDC_DM = Value
        End Set
    End Property

    <XmlAttribute> Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal Value As String)
            _Notes = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed to calc_NFCDM, which subtracts TDC_DM from NFC when this is True.
    ''' </summary>
    <XmlAttribute> Public Property AdjustNFCforTDC() As Boolean
        Get
            Return _AdjustNFCforTDC
        End Get
        Set(ByVal Value As Boolean)
            _AdjustNFCforTDC = Value
        End Set
    End Property

    <XmlAttribute> Public Property CreatedFromFeedMixes() As Boolean
        Get
            Return _CreatedFromFeedMixes
        End Get
        Set(ByVal Value As Boolean)
            _CreatedFromFeedMixes = Value
        End Set
    End Property


#Region "Calulations - Converting -- As Is to DM"
    ''' <summary>
    ''' The inverse of calc_CaAsh. Example: Ca_Ash 10 with Ash 8 gives Ca 0.8. A run calls the _Ash
    ''' direction for minerals, not these _DM methods.
    ''' </summary>
    Public Sub calc_CaDM()

        Ca = (Ca_Ash * Ash) / 100

    End Sub

    Public Sub calc_PDM()

        P = (P_Ash * Ash) / 100

    End Sub

    Public Sub calc_MgDM()

        Mg = (Mg_Ash * Ash) / 100

    End Sub

    Public Sub calc_KDM()

        K = (K_Ash * Ash) / 100

    End Sub

    Public Sub calc_SDM()

        S = (S_Ash * Ash) / 100

    End Sub

    Public Sub calc_ClDM()

        Cl = (Cl_Ash * Ash) / 100

    End Sub

    Public Sub calc_NaDM()

        Na = (Na_Ash * Ash) / 100

    End Sub

    Public Sub calc_FeDM()

        Fe = (Fe_Ash * Ash) * 100

    End Sub

    Public Sub calc_ZnDM()

        Zn = (Zn_Ash * Ash) * 100

    End Sub

    Public Sub calc_CuDM()

        Cu = (Cu_Ash * Ash) * 100

    End Sub

    Public Sub calc_MnDM()

        Mn = (Mn_Ash * Ash) * 100

    End Sub

    Public Sub calc_SeDM()

        Se = (Se_Ash * Ash) * 100

    End Sub

    Public Sub calc_CoDM()

        Co = (Co_Ash * Ash) * 100

    End Sub

    Public Sub calc_IDM()

        I = (I_Ash * Ash) * 100

    End Sub

    Public Sub calc_CrDM()

        Cr = (Cr_Ash * Ash) * 100

    End Sub
#End Region

#Region "Calulations - Converting -- As Is to As Is"
    ''' <summary>
    ''' A zero Ash yields 0 rather than a Decimal division by zero. A run calls this and the other
    ''' _Ash methods, so mineral DM inputs drive the ash shares.
    ''' </summary>
    Public Sub calc_CaAsh()
        If (Ash <> 0) Then
            Ca_Ash = (Ca * 100) / Ash
        Else
            Ca_Ash = 0
        End If
    End Sub

    Public Sub calc_PAsh()
        If (Ash <> 0) Then
            P_Ash = (P * 100) / Ash
        Else
            P_Ash = 0
        End If
    End Sub

    Public Sub calc_MgAsh()
        If (Ash <> 0) Then
            Mg_Ash = (Mg * 100) / Ash
        Else
            Mg_Ash = 0
        End If
    End Sub

    Public Sub calc_KAsh()
        If (Ash <> 0) Then
            K_Ash = (K * 100) / Ash
        Else
            K_Ash = 0
        End If
    End Sub

    Public Sub calc_SAsh()
        If (Ash <> 0) Then
            S_Ash = (S * 100) / Ash
        Else
            S_Ash = 0
        End If
    End Sub

    Public Sub calc_ClAsh()
        If (Ash <> 0) Then
            Cl_Ash = (Cl * 100) / Ash
        Else
            Cl_Ash = 0
        End If
    End Sub

    Public Sub calc_NaAsh()
        If (Ash <> 0) Then
            Na_Ash = (Na * 100) / Ash
        Else
            Na_Ash = 0
        End If
    End Sub

    ''' <summary>
    ''' Divides by Ash times 100, the mirror of calc_FeDM. Example: Fe 400 with Ash 8 gives 0.5.
    ''' Zero ash gives 0.
    ''' </summary>
    Public Sub calc_FeAsh()
        If (Ash <> 0) Then
            Fe_Ash = Fe / (Ash * 100)
        Else
            Fe_Ash = 0
        End If
    End Sub

    Public Sub calc_ZnAsh()
        If (Ash <> 0) Then
            Zn_Ash = Zn / (Ash * 100)
        Else
            Zn_Ash = 0
        End If
    End Sub

    Public Sub calc_CuAsh()
        If (Ash <> 0) Then
            Cu_Ash = Cu / (Ash * 100)
        Else
            Cu_Ash = 0
        End If
    End Sub

    Public Sub calc_MnAsh()
        If (Ash <> 0) Then
            Mn_Ash = Mn / (Ash * 100)
        Else
            Mn_Ash = 0
        End If
    End Sub

    Public Sub calc_SeAsh()
        If (Ash <> 0) Then
            Se_Ash = Se / (Ash * 100)
        Else
            Se_Ash = 0
        End If
    End Sub

    Public Sub calc_CoAsh()
        If (Ash <> 0) Then
            Co_Ash = Co / (Ash * 100)
        Else
            Co_Ash = 0
        End If
    End Sub

    Public Sub calc_IAsh()
        If (Ash <> 0) Then
            I_Ash = I / (Ash * 100)
        Else
            I_Ash = 0
        End If
    End Sub

    Public Sub calc_CrAsh()
        If (Ash <> 0) Then
            Cr_Ash = Cr / (Ash * 100)
        Else
            Cr_Ash = 0
        End If
    End Sub

#End Region

#Region "Calulations - Converting -- Fats"
    ''' <summary>
    ''' TFA is read here as a percent of EE. This is the first fat step of a run because TFA_DM is
    ''' the total that calc_OtherDM and calc_OtherTFA work from.
    ''' </summary>
    Public Sub calc_TFADM()

        TFA_DM = (TFA * EE) / 100

    End Sub 'calc_TFADM

    ''' <summary>
    ''' Reads Glycerol_EE and writes the inherited Glycerol amount. It is not in the run.
    ''' calc_PigmentsDM needs this and calc_TFADM to have run first.
    ''' </summary>
    Public Sub calc_GlycerolDM()

        Glycerol = (Glycerol_EE * EE) / 100

    End Sub 'calc_GlycerolDM

    ''' <summary>
    ''' Pigment is whatever EE is left after TFA_DM and Glycerol. Example: 4 less 2.4 less 0.4 gives
    ''' 1.2. The result can go negative if those two exceed EE.
    ''' </summary>
    Public Sub calc_PigmentsDM()

        Pigment = EE - TFA_DM - Glycerol

    End Sub 'calc_PigmentsDM

    ''' <summary>
    ''' In a run this follows calc_C120EE_TFA, so it scales the fresh EE share by EE. Example for
    ''' C16_0: 15 with EE 4 gives 0.6.
    ''' </summary>
    Public Sub calc_C120DM()

        C12_0_DM = (C12_0_EE * EE) / 100

    End Sub 'calc_C120DM

    Public Sub calc_C140DM()

        C14_0_DM = (C14_0_EE * EE) / 100

    End Sub 'calc_C140DM

    Public Sub calc_C160DM()

        C16_0_DM = (C16_0_EE * EE) / 100

    End Sub 'calc_C160DM

    Public Sub calc_C161DM()

        C16_1_DM = (C16_1_EE * EE) / 100

    End Sub 'calc_C161DM

    Public Sub calc_C180DM()

        C18_0_DM = (C18_0_EE * EE) / 100

    End Sub 'calc_C180DM

    Public Sub calc_C181cDM()

        C18_1_c_DM = (C18_1_c_EE * EE) / 100

    End Sub 'calc_C181cDM

    Public Sub calc_C181tDM()

        C18_1_t_DM = (C18_1_t_EE * EE) / 100

    End Sub 'calc_C181tDM

    Public Sub calc_C182DM()

        C18_2_DM = (C18_2_EE * EE) / 100

    End Sub 'calc_C182DM

    Public Sub calc_C183DM()

        C18_3_DM = (C18_3_EE * EE) / 100

    End Sub 'calc_C183DM

    ''' <summary>
    ''' Must follow all nine fatty acid DM methods, because it subtracts their results from TFA_DM.
    ''' </summary>
    Public Sub calc_OtherDM()

        OtherLipids_DM = TFA_DM - (C12_0_DM + C14_0_DM + C16_0_DM + C16_1_DM + C18_0_DM + C18_1_c_DM + C18_1_t_DM + C18_2_DM + C18_3_DM)

    End Sub 'calc_OtherDM

    ''' <summary>
    ''' The inverse of calc_TFADM. Zero EE gives 0. It is not in the run.
    ''' </summary>
    Public Sub calc_TFAEE()
        If Not (EE = 0) Then
            TFA = (TFA_DM * 100) / EE
        Else
            TFA = 0.0
        End If
    End Sub 'calc_TFAEE

    Public Sub calc_GlycerolEE()
        If Not (EE = 0) Then
            Glycerol_EE = (Glycerol * 100) / EE
        Else
            Glycerol_EE = 0.0
        End If
    End Sub 'calc_GlycerolEE

    Public Sub calc_PigmentsEE()
        If Not (EE = 0) Then
            Pigment_EE = (Pigment * 100) / EE
        Else
            Pigment_EE = 0.0
        End If
    End Sub 'calc_PigmentsEE

    ''' <summary>
    ''' The inverse of calc_C120DM, with a zero-EE guard. The run builds EE shares from the TFA
    ''' shares instead.
    ''' </summary>
    Public Sub calc_C120EE()
        If Not (EE = 0) Then
            C12_0_EE = (C12_0_DM * 100) / EE
        Else
            C12_0_EE = 0.0
        End If
    End Sub 'calc_C120EE

    Public Sub calc_C140EE()
        If Not (EE = 0) Then
            C14_0_EE = (C14_0_DM * 100) / EE
        Else
            C14_0_EE = 0.0
        End If
    End Sub 'calc_C140EE

    Public Sub calc_C160EE()
        If Not (EE = 0) Then
            C16_0_EE = (C16_0_DM * 100) / EE
        Else
            C16_0_EE = 0.0
        End If
    End Sub 'calc_C160EE

    Public Sub calc_C161EE()
        If Not (EE = 0) Then
            C16_1_EE = (C16_1_DM * 100) / EE
        Else
            C16_1_EE = 0.0
        End If
    End Sub 'calc_C161EE

    Public Sub calc_C180EE()
        If Not (EE = 0) Then
            C18_0_EE = (C18_0_DM * 100) / EE
        Else
            C18_0_EE = 0.0
        End If
    End Sub 'calc_C180EE

    Public Sub calc_C181cEE()
        If Not (EE = 0) Then
            C18_1_c_EE = (C18_1_c_DM * 100) / EE
        Else
            C18_1_c_EE = 0.0
        End If
    End Sub 'calc_C181cEE

    Public Sub calc_C181tEE()
        If Not (EE = 0) Then
            C18_1_t_EE = (C18_1_t_DM * 100) / EE
        Else
            C18_1_t_EE = 0.0
        End If
    End Sub 'calc_C181tEE

    Public Sub calc_C182EE()
        If Not (EE = 0) Then
            C18_2_EE = (C18_2_DM * 100) / EE
        Else
            C18_2_EE = 0.0
        End If
    End Sub 'calc_C182EE

    Public Sub calc_C183EE()
        If Not (EE = 0) Then
            C18_3_EE = (C18_3_DM * 100) / EE
        Else
            C18_3_EE = 0.0
        End If
    End Sub 'calc_C183EE

    ''' <summary>
    ''' Has no zero guard because it only subtracts. It must follow the nine EE share methods so
    ''' that it sees their current values.
    ''' </summary>
    Public Sub calc_OtherEE()

        OtherLipids_EE = TFA - (C12_0_EE + C14_0_EE + C16_0_EE + C16_1_EE + C18_0_EE + C18_1_c_EE + C18_1_t_EE + C18_2_EE + C18_3_EE)

    End Sub 'calc_OtherEE

    ''' <summary>
    ''' Rebuilds the inherited percent-of-TFA input from the DM amount. Zero TFA_DM gives 0. It is
    ''' not in the run.
    ''' </summary>
    Public Sub calc_C120TFA()
        If Not (TFA_DM = 0) Then
            C12_0 = (C12_0_DM * 100) / TFA_DM
        Else
            C12_0 = 0.0
        End If
    End Sub 'calc_C120TFA

    Public Sub calc_C140TFA()
        If Not (TFA_DM = 0) Then
            C14_0 = (C14_0_DM * 100) / TFA_DM
        Else
            C14_0 = 0.0
        End If
    End Sub 'calc_C140TFA

    Public Sub calc_C160TFA()
        If Not (TFA_DM = 0) Then
            C16_0 = (C16_0_DM * 100) / TFA_DM
        Else
            C16_0 = 0.0
        End If
    End Sub 'calc_C160TFA

    Public Sub calc_C161TFA()
        If Not (TFA_DM = 0) Then
            C16_1 = (C16_1_DM * 100) / TFA_DM
        Else
            C16_1 = 0.0
        End If
    End Sub 'calc_C161TFA

    Public Sub calc_C180TFA()
        If Not (TFA_DM = 0) Then
            C18_0 = (C18_0_DM * 100) / TFA_DM
        Else
            C18_0 = 0.0
        End If
    End Sub 'calc_C180TFA

    Public Sub calc_C181cTFA()
        If Not (TFA_DM = 0) Then
            C18_1_c = (C18_1_c_DM * 100) / TFA_DM
        Else
            C18_1_c = 0.0
        End If
    End Sub 'calc_C181cTFA

    Public Sub calc_C181tTFA()
        If Not (TFA_DM = 0) Then
            C18_1_t = (C18_1_t_DM * 100) / TFA_DM
        Else
            C18_1_t = 0.0
        End If
    End Sub 'calc_C181tTFA

    Public Sub calc_C182TFA()
        If Not (TFA_DM = 0) Then
            C18_2 = (C18_2_DM * 100) / TFA_DM
        Else
            C18_2 = 0.0
        End If
    End Sub 'calc_C182TFA

    Public Sub calc_C183TFA()
        If Not (TFA_DM = 0) Then
            C18_3 = (C18_3_DM * 100) / TFA_DM
        Else
            C18_3 = 0.0
        End If
    End Sub 'calc_C183TFA

    ''' <summary>
    ''' Overwrites the inherited OtherLipids input with the share left over. It is the last fat step
    ''' of a run and reads the remainder from calc_OtherDM. Example: 0.12 over 2.4 gives 5.
    ''' </summary>
    Public Sub calc_OtherTFA()
        If Not (TFA_DM = 0) Then
            OtherLipids = (OtherLipids_DM * 100) / TFA_DM
        Else
            OtherLipids = 0.0
        End If
    End Sub 'calc_OtherTFA

    ''' <summary>
    ''' Chains two percentages: percent of TFA times TFA as percent of EE, over 100. Example for
    ''' C16_0: 25 with TFA 60 gives 15.
    ''' </summary>
    Public Sub calc_C120EE_TFA()

        C12_0_EE = (C12_0 * TFA) / 100

    End Sub 'calc_C120EE_TFA

    Public Sub calc_C140EE_TFA()

        C14_0_EE = (C14_0 * TFA) / 100

    End Sub 'calc_C140EE_TFA

    Public Sub calc_C160EE_TFA()

        C16_0_EE = (C16_0 * TFA) / 100

    End Sub 'calc_C160EE_TFA

    Public Sub calc_C161EE_TFA()

        C16_1_EE = (C16_1 * TFA) / 100

    End Sub 'calc_C161EE_TFA

    Public Sub calc_C180EE_TFA()

        C18_0_EE = (C18_0 * TFA) / 100

    End Sub 'calc_C180EE_TFA

    Public Sub calc_C181cEE_TFA()

        C18_1_c_EE = (C18_1_c * TFA) / 100

    End Sub 'calc_C181cEE_TFA

    Public Sub calc_C181tEE_TFA()

        C18_1_t_EE = (C18_1_t * TFA) / 100

    End Sub 'calc_C181tEE_TFA

    Public Sub calc_C182EE_TFA()

        C18_2_EE = (C18_2 * TFA) / 100

    End Sub 'calc_C182EE_TFA

    Public Sub calc_C183EE_TFA()

        C18_3_EE = (C18_3 * TFA) / 100

    End Sub 'calc_C183EE_TFA

#End Region

#Region "Calulations - Converting -- Proteins"

    ''' <summary>
    ''' Example: SP 40 with CP 20 gives SP_DM 8. calc_Prot_B1_DM subtracts pool A from it.
    ''' </summary>
    Public Sub calc_SPDM()

        SP_DM = (SP * CP) / 100

    End Sub 'calc_SPDM

    ''' <summary>
    ''' Reads NPN_CP, so in a run calc_NPNCP_SP must come first to turn NPN, a percent of SP, into a
    ''' percent of CP.
    ''' </summary>
    Public Sub calc_NPNDM()

        NPN_DM = (NPN_CP * CP) / 100

    End Sub 'calc_NPNDM

    Public Sub calc_NDIPDM()

        NDIP_DM = (NDIP * CP) / 100

    End Sub 'calc_NDIPDM

    Public Sub calc_ADIPDM()

        ADIP_DM = (ADIP * CP) / 100

    End Sub 'calc_ADIPDM

    ''' <summary>
    ''' The inverse of calc_SPDM. Zero CP gives 0. It is not in the run.
    ''' </summary>
    Public Sub calc_SPCP()
        If Not (CP = 0) Then
            SP = (SP_DM * 100) / CP
        Else
            SP = 0.0
        End If
    End Sub 'calc_SPCP

    Public Sub calc_NPNCP()
        If Not (CP = 0) Then
            NPN_CP = (NPN_DM * 100) / CP
        Else
            NPN_CP = 0.0
        End If
    End Sub 'calc_NPNCP

    Public Sub calc_NDIPCP()
        If Not (CP = 0) Then
            NDIP = (NDIP_DM * 100) / CP
        Else
            NDIP = 0.0
        End If
    End Sub 'calc_NDIPCP

    Public Sub calc_ADIPCP()
        If Not (CP = 0) Then
            ADIP = (ADIP_DM * 100) / CP
        Else
            ADIP = 0.0
        End If
    End Sub 'calc_ADIPCP

    ''' <summary>
    ''' Turns NPN_CP back into a percent of SP. Example: 20 with SP 40 gives 50. Zero SP gives 0.
    ''' </summary>
    Public Sub calc_NPNSP()
        If Not (SP = 0) Then
            NPN = (NPN_CP * 100) / SP
        Else
            NPN = 0.0
        End If
    End Sub 'calc_NPNSP

    ''' <summary>
    ''' Example: NPN 50 with SP 40 gives 20. It has no division, so a zero SP simply gives 0.
    ''' </summary>
    Public Sub calc_NPNCP_SP()

        NPN_CP = (NPN * SP) / 100

    End Sub 'calc_NPNCP_SP

    ''' <summary>
    ''' Percent of CP times CP over 100. The Ile and Val methods below follow the same pattern.
    ''' </summary>
    Public Sub calc_LeuDM()

        Leu_DM = (Leu_CP * CP) / 100

    End Sub 'calc_LeuDM

    Public Sub calc_IleDM()

        Ile_DM = (Ile_CP * CP) / 100

    End Sub 'calc_IleDM

    Public Sub calc_ValDM()

        Val_DM = (Val_CP * CP) / 100

    End Sub 'calc_ValDM

    Public Sub calc_Prot_A_DM()

        Prot_A_DM = NPN_DM

    End Sub 'calc_Prot_A_DM

    ''' <summary>
    ''' SP_DM less pool A. It stays at or above 0 while NPN, as a percent of SP, is between 0 and
    ''' 100. Example: 8 less 4 gives 4.
    ''' </summary>
    Public Sub calc_Prot_B1_DM()

        Prot_B1_DM = SP_DM - Prot_A_DM

    End Sub 'calc_Prot_B1_DM

    ''' <summary>
    ''' Takes the remainder of CP, so it must run after pools A, B1, B3 and C. Example: 20 less 4,
    ''' 4, 1.4 and 0.6 gives 10.
    ''' </summary>
    Public Sub calc_Prot_B2_DM()

        Prot_B2_DM = CP - (Prot_A_DM + Prot_B1_DM + Prot_B3_DM + Prot_C_DM)

    End Sub 'calc_Prot_B2_DM

    ''' <summary>
    ''' NDIP_DM less ADIP_DM. It goes negative if ADIP exceeds NDIP.
    ''' </summary>
    Public Sub calc_Prot_B3_DM()

        Prot_B3_DM = NDIP_DM - ADIP_DM

    End Sub 'calc_Prot_B3_DM

    Public Sub calc_Prot_C_DM()

        Prot_C_DM = ADIP_DM

    End Sub 'calc_Prot_C_DM

#Region "Calulations - Converting -- Proteins"
    ''' <summary>
    ''' Percent of CP from the DM pool. Example: 4 over 20 gives 20. The four methods below divide
    ''' the same way, and each gives 0 when CP is 0.
    ''' </summary>
    Public Sub calc_Prot_A_CP()
        If Not (CP = 0) Then
            Prot_A_CP = (Prot_A_DM * 100) / CP
        Else
            Prot_A_CP = 0
        End If
    End Sub

    Public Sub calc_Prot_B1_CP()
        If Not (CP = 0) Then
            Prot_B1_CP = (Prot_B1_DM * 100) / CP
        Else
            Prot_B1_CP = 0
        End If
    End Sub

    Public Sub calc_Prot_B2_CP()
        If Not (CP = 0) Then
            Prot_B2_CP = (Prot_B2_DM * 100) / CP
        Else
            Prot_B2_CP = 0
        End If
    End Sub

    Public Sub calc_Prot_B3_CP()
        If Not (CP = 0) Then
            Prot_B3_CP = (Prot_B3_DM * 100) / CP
        Else
            Prot_B3_CP = 0
        End If
    End Sub

    Public Sub calc_Prot_C_CP()
        If Not (CP = 0) Then
            Prot_C_CP = (Prot_C_DM * 100) / CP
        Else
            Prot_C_CP = 0
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Defaults Lambda_R 3, N 2 and Ke 0.03 give 1 / (0.6667 + 33.333) = 1/34, about 0.0294. The
    ''' fallback of 3 covers a zero Lambda_R or Ke, which would otherwise make the formula divide by
    ''' zero.
    ''' </summary>
    Public Sub calc_GnG1Kp()
        If ((GnG1Lambda_R = 0) Or (GnG1Ke = 0)) Then
            GnG1Kp = 3
        Else
            GnG1Kp = 1 / (GnG1N / GnG1Lambda_R + 1 / GnG1Ke)
        End If
    End Sub

#End Region

#Region "Calulations - Feed - NFC/NDF Fraction"
    ''' <summary>
    ''' The parameter hides the property of the same name, so the argument decides the branch.
    ''' Example: Ash 8, EE 4, CP 20, SP 40 and NPN 50 give 4 in the NPN part, 16 in the rest and
    ''' 0.64 after dividing by 6.25, so CHO_DM is 71.36. The plain branch gives 68.
    ''' </summary>
    Public Sub calc_CHODM(ByVal AdjCHOforNPN As Boolean)
        Dim PA As Decimal
        Dim SOL As Decimal
        Dim FerDigCHO As Decimal
        If AdjCHOforNPN Then
            PA = (NPN / 100) * (SP / 100) * CP
            SOL = CP - PA
            FerDigCHO = PA / 6.25D
            CHO_DM = 100 - (Ash + EE + SOL + FerDigCHO)
        Else
            CHO_DM = 100 - (Ash + EE + CP)
        End If

        If (CHO_DM < 0) Then
            CHO_DM = 0
        End If

    End Sub

#Region "Calulations - Feeds - Organic Acids CHO"

    ''' <summary>
    ''' The inverse of calc_AcNFC. Example: Acetic_NFC 3.51 with NFC 28.5 gives about 1. It is not
    ''' in the run, which keeps the DM amounts and derives the shares.
    ''' </summary>
    Public Sub calc_AcDM()

        Acetic = (Acetic_NFC * NFC) / 100

    End Sub ' calc_AcDM

    Public Sub calc_PropDM()

        Propionic = (Propionic_NFC * NFC) / 100

    End Sub ' calc_PropDM

    Public Sub calc_ButDM()

        Butyric = (Butyric_NFC * NFC) / 100

    End Sub ' calc_ButDM

    Public Sub calc_LactDM()

        Lactic = (Lactic_NFC * NFC) / 100

    End Sub ' calc_LactDM

    Public Sub calc_OADM()

        OtherOA = (OtherOA_NFC * NFC) / 100

    End Sub 'calc_OADM

    Public Sub calc_SugarsDM()

        Sugars = (Sugars_NFC * NFC) / 100

    End Sub 'calc_SugarsDM

    Public Sub calc_StarchDM()

        Starch = (Starch_NFC * NFC) / 100

    End Sub 'calc_StarchDM

    ''' <summary>
    ''' Whatever NFC is left after the seven named parts, clamped at 0. Example: NFC 28.5 less 26
    ''' gives 2.5. In a run it follows calc_NFCDM, so it uses the new NFC.
    ''' </summary>
    Public Sub calc_SFDM()

        SF = NFC - (Acetic + Propionic + Butyric + Lactic + OtherOA + Sugars + Starch)

        If SF < 0 Then
            SF = 0
        End If

    End Sub 'calc_SFDM

    ''' <summary>
    ''' Share of NFC from the DM amount. Zero NFC gives 0. The main sequence calls these after
    ''' calc_NFCDM, so NFC here is the value just computed.
    ''' </summary>
    Public Sub calc_AcNFC()
        If Not (NFC = 0) Then
            Acetic_NFC = (Acetic * 100) / NFC
        Else
            Acetic_NFC = 0.0
        End If
    End Sub ' calc_AcNFC

    Public Sub calc_PropNFC()
        If Not (NFC = 0) Then
            Propionic_NFC = (Propionic * 100) / NFC
        Else
            Propionic_NFC = 0.0
        End If
    End Sub ' calc_PropNFC

    Public Sub calc_ButNFC()
        If Not (NFC = 0) Then
            Butyric_NFC = (Butyric * 100) / NFC
        Else
            Butyric_NFC = 0.0
        End If
    End Sub ' calc_ButNFC

    Public Sub calc_LactNFC()
        If Not (NFC = 0) Then
            Lactic_NFC = (Lactic * 100) / NFC
        Else
            Lactic_NFC = 0.0
        End If
    End Sub ' calc_LactNFC

    Public Sub calc_OANFC()
        If Not (NFC = 0) Then
            OtherOA_NFC = (OtherOA * 100) / NFC
        Else
            OtherOA_NFC = 0.0
        End If
    End Sub ' calc_OANFC
    Public Sub calc_SugarsNFC()
        If Not (NFC = 0) Then
            Sugars_NFC = (Sugars * 100) / NFC
        Else
            Sugars_NFC = 0.0
        End If
    End Sub ' calc_SugarsNFC

    Public Sub calc_StarchNFC()
        If Not (NFC = 0) Then
            Starch_NFC = (Starch * 100) / NFC
        Else
            Starch_NFC = 0.0
        End If
    End Sub ' calc_StarchNFC

    ''' <summary>
    ''' Divides the clamped SF by the same NFC as the other shares. Example: 2.5 over 28.5 gives
    ''' 8.77.
    ''' </summary>
    Public Sub calc_SFNFC()
        If Not (NFC = 0) Then
            SF_NFC = (SF * 100) / NFC
        Else
            SF_NFC = 0.0
        End If
    End Sub ' calc_SFNFC


#End Region
    ''' <summary>
    ''' Feeds calc_CHO_C_DM, so it must run before that method. Example: Lignin 10 with NDF 40 gives
    ''' 4.
    ''' </summary>
    Public Sub calc_LigninDM()

        Lignin_DM = (Lignin * NDF) / 100

    End Sub ' calc_LigninDM

    Public Sub calc_peNDFDM()

        peNDF_DM = (peNDF * NDF) / 100

    End Sub 'peNDFDM

    ''' <summary>
    ''' Overwrites the inherited NFC input. Example: CHO_DM 68 less NDF 40 gives 28. With sulfite
    ''' off it adds CP 20 times NDIP 10 over 100, giving 30. With the TDC deduction on and TDC_DM
    ''' 1.5 it gives 28.5. Any negative result becomes 0.
    ''' </summary>
    Public Sub calc_NFCDM(ByVal Sulfite As Boolean, ByVal AdjNFCforTDC As Boolean)

        NFC = CHO_DM - NDF
        If Sulfite = False Then
            NFC = NFC + ((CP * NDIP) / 100)
        End If
        If AdjNFCforTDC = True Then
            NFC = NFC - TDC_DM
        End If
        If NFC < 0 Then
            NFC = 0
        End If

    End Sub ' calc_NFCDM
    ''' <summary>
    ''' The NDIP correction mirrors the one in calc_NFCDM, moving the same amount out of NDF that
    ''' calc_NFCDM adds to NFC. Example: 40 less 2 gives 38. With CHO_DM 30 it would be capped at 30
    ''' and AdjNDF_CHO set to 100.
    ''' </summary>
    Public Sub calc_AdjNDFDM(ByVal Sulfite As Boolean, ByVal AdjNFCforTDC As Boolean)
        AdjNDF_DM = NDF
        If Sulfite = False Then
            AdjNDF_DM = AdjNDF_DM - (CP * NDIP) / 100
        End If

        If AdjNDF_DM < 0 Then
            AdjNDF_DM = 0.0
        End If
        If AdjNDF_DM > CHO_DM Then
            AdjNDF_DM = CHO_DM
            AdjNDF_CHO = 100
        End If
    End Sub 'calc_AdjNDFDM

    ''' <summary>
    ''' The inverse of calc_LigninDM. It overwrites the inherited Lignin input, and zero NDF gives
    ''' 0. It is not in the run.
    ''' </summary>
    Public Sub calc_LigninNDF()
        If Not (NDF = 0) Then
            Lignin = (Lignin_DM * 100) / (NDF)
        Else
            Lignin = 0.0
        End If
    End Sub ' calc_LigninNDF

    Public Sub calc_peNDFNDF()
        If Not (NDF = 0) Then
            peNDF = (peNDF_DM * 100) / (NDF)
        Else
            peNDF = 0.0
        End If
    End Sub ' calc_peNDFNDF

    ''' <summary>
    ''' The cap at 100 keeps the share bounded when NDF exceeds CHO_DM. A zero CHO_DM gives 0.
    ''' </summary>
    Public Sub calc_NDFCHO()
        If Not (CHO_DM = 0) Then
            NDF_CHO = (NDF * 100) / CHO_DM
            If NDF_CHO > 100 Then
                NDF_CHO = 100
            End If
        Else
            NDF_CHO = 0.0
        End If
    End Sub ' calc_NDFCHO

    ''' <summary>
    ''' This is the inverse of calc_NDFCHO with no zero guard needed. It overwrites the input NDF,
    ''' so it must not run inside Calculate_RALRANIX_Fractions before NDF is read.
    ''' </summary>
    Public Sub calc_NDFDM()

        NDF = (NDF_CHO * CHO_DM) / 100

    End Sub 'calc_NDFDM

    ''' <summary>
    ''' Reads NFC, so in a run it follows calc_NFCDM. A zero CHO_DM gives 0.
    ''' </summary>
    Public Sub calc_NFCCHO()
        If Not (CHO_DM = 0) Then
            NFC_CHO = (NFC * 100) / CHO_DM
            If NFC_CHO > 100 Then
                NFC_CHO = 100
            End If
        Else
            NFC_CHO = 0.0
        End If
    End Sub ' calc_NFCCHO
    ''' <summary>
    ''' Clamps to 0 through 100 even though calc_AdjNDFDM already bounds AdjNDF_DM, so a value set
    ''' directly through the property stays in range here too.
    ''' </summary>
    Public Sub calc_AdjNDFCHO()
        If Not (CHO_DM = 0) Then
            AdjNDF_CHO = (AdjNDF_DM * 100) / CHO_DM
        Else
            AdjNDF_CHO = 0
        End If
        If AdjNDF_CHO < 0 Then
            AdjNDF_CHO = 0
        End If
        If AdjNDF_CHO > 100 Then
            AdjNDF_CHO = 100
        End If
    End Sub 'calc_AdjNDFCHO


#End Region

#Region "Calulations - Feeds - CHO Fractions (A1, . . C) (DM Basis)"

    ''' <summary>
    ''' The pool DM methods only copy or sum NFC components, so in a run they follow calc_SFDM,
    ''' which settles SF.
    ''' </summary>
    Public Sub calc_CHO_A1_DM()

        CHO_A1_DM = Acetic + Propionic + Butyric

    End Sub 'calc_CHO_A1_DM

    Public Sub calc_CHO_A2_DM()

        CHO_A2_DM = Lactic

    End Sub 'calc_CHO_A2_DM

    Public Sub calc_CHO_A3_DM()

        CHO_A3_DM = OtherOA

    End Sub 'calc_CHO_A3_DM

    Public Sub calc_CHO_A4_DM()

        CHO_A4_DM = Sugars

    End Sub 'calc_CHO_A4_DM

    Public Sub calc_CHO_B1_DM()

        CHO_B1_DM = Starch

    End Sub 'calc_CHO_B1_DM

    ''' <summary>
    ''' Copies SF, so the clamp at 0 in calc_SFDM also holds for pool B2.
    ''' </summary>
    Public Sub calc_CHO_B2_DM()

        CHO_B2_DM = SF

    End Sub 'calc_CHO_B2_DM

    ''' <summary>
    ''' Reads CHO_C_DM, so calc_CHO_C_DM must run first or B3 would use the pool C from an earlier
    ''' run or from a constructor.
    ''' </summary>
    Public Sub calc_CHO_B3_DM()

        CHO_B3_DM = AdjNDF_DM - CHO_C_DM

    End Sub 'calc_CHO_B3_DM

    ''' <summary>
    ''' Example, type 2: NDF 40, Lignin_DM 4 and CHOC_S 0.667 give 0.1 to the power 0.667, about
    ''' 0.215, so C = 40 - 36 × 0.785, about 11.75. The linear rule gives 4 × 2.4 = 9.6. A negative
    ''' ratio makes the Double power NaN, which CDec rejects with an exception.
    ''' </summary>
    Public Sub calc_CHO_C_DM()
        If CHOCType = 2 And NDF > 0 Then
            CHO_C_DM = CDec(NDF - (NDF - Lignin_DM) * (1 - (Lignin_DM / NDF) ^ CHOC_S))
        Else
            CHO_C_DM = Lignin_DM * CHOC_L
        End If

        If CHO_C_DM < 0 Then
            CHO_C_DM = 0
        End If

    End Sub

#End Region

#Region "Calulations - Feeds - CHO Fractions (A1, . . C) (CHO Basis)"

    ''' <summary>
    ''' Divides by CHO_DM from calc_CHODM. Zero gives 0. The seven siblings below follow the same
    ''' pattern.
    ''' </summary>
    Public Sub calc_CHO_A1_CHO()
        If Not (CHO_DM = 0) Then
            CHO_A1_CHO = (CHO_A1_DM * 100) / CHO_DM
        Else
            CHO_A1_CHO = 0.0
        End If
    End Sub 'calc_CHO_A1_CHO

    Public Sub calc_CHO_A2_CHO()
        If Not (CHO_DM = 0) Then
            CHO_A2_CHO = (CHO_A2_DM * 100) / CHO_DM
        Else
            CHO_A2_CHO = 0.0
        End If
    End Sub 'calc_CHO_A2_CHO

    Public Sub calc_CHO_A3_CHO()
        If Not (CHO_DM = 0) Then
            CHO_A3_CHO = (CHO_A3_DM * 100) / CHO_DM
        Else
            CHO_A3_CHO = 0.0
        End If
    End Sub 'calc_CHO_A3_CHO

    Public Sub calc_CHO_A4_CHO()
        If Not (CHO_DM = 0) Then
            CHO_A4_CHO = (CHO_A4_DM * 100) / CHO_DM
        Else
            CHO_A4_CHO = 0.0
        End If
    End Sub 'calc_CHO_A4_CHO

    Public Sub calc_CHO_B1_CHO()
        If Not (CHO_DM = 0) Then
            CHO_B1_CHO = (CHO_B1_DM * 100) / CHO_DM
        Else
            CHO_B1_CHO = 0.0
        End If
    End Sub 'calc_CHO_B1_CHO

    Public Sub calc_CHO_B2_CHO()
        If Not (CHO_DM = 0) Then
            CHO_B2_CHO = (CHO_B2_DM * 100) / CHO_DM
        Else
            CHO_B2_CHO = 0.0
        End If
    End Sub 'calc_CHO_B2_CHO

    Public Sub calc_CHO_B3_CHO()
        If Not (CHO_DM = 0) Then
            CHO_B3_CHO = (CHO_B3_DM * 100) / CHO_DM
        Else
            CHO_B3_CHO = 0.0
        End If
    End Sub 'calc_CHO_B3_CHO

    Public Sub calc_CHO_C_CHO()
        If Not (CHO_DM = 0) Then
            CHO_C_CHO = (CHO_C_DM * 100) / CHO_DM
        Else
            CHO_C_CHO = 0.0
        End If
    End Sub 'calc_CHO_C_CHO

#End Region

#Region "Calulations - Feeds - CHO Fractions (A1, . . C) (NFC Basis)"


    ''' <summary>
    ''' Uses the NFC from calc_NFCDM, so these shares and the organic acid NFC shares share one
    ''' denominator. Zero NFC gives 0.
    ''' </summary>
    Public Sub calc_CHO_A1_NFC()
        If Not (NFC = 0) Then
            CHO_A1_NFC = (CHO_A1_DM * 100) / NFC
        Else
            CHO_A1_NFC = 0.0
        End If
    End Sub 'calc_CHO_A1_NFC

    Public Sub calc_CHO_A2_NFC()
        If Not (NFC = 0) Then
            CHO_A2_NFC = (CHO_A2_DM * 100) / NFC
        Else
            CHO_A2_NFC = 0.0
        End If
    End Sub 'calc_CHO_A2_NFC

    Public Sub calc_CHO_A3_NFC()
        If Not (NFC = 0) Then
            CHO_A3_NFC = (CHO_A3_DM * 100) / NFC
        Else
            CHO_A3_NFC = 0.0
        End If
    End Sub 'calc_CHO_A3_NFC

    Public Sub calc_CHO_A4_NFC()
        If Not (NFC = 0) Then
            CHO_A4_NFC = (CHO_A4_DM * 100) / NFC
        Else
            CHO_A4_NFC = 0.0
        End If
    End Sub 'calc_CHO_A4_NFC

    Public Sub calc_CHO_B1_NFC()
        If Not (NFC = 0) Then
            CHO_B1_NFC = (CHO_B1_DM * 100) / NFC
        Else
            CHO_B1_NFC = 0.0
        End If
    End Sub 'calc_CHO_B1_NFC

    Public Sub calc_CHO_B2_NFC()
        If Not (NFC = 0) Then
            CHO_B2_NFC = (CHO_B2_DM * 100) / NFC
        Else
            CHO_B2_NFC = 0.0
        End If
    End Sub 'calc_CHO_B2_NFC

#End Region

    ''' <summary>
    ''' Example: B3 28.4 over AdjNDF_DM 38 gives 74.74. In a run this reads the B3 value from the
    ''' second pass of calc_CHO_B3_DM.
    ''' </summary>
    Public Sub calc_CHO_B3_NDF()
        If Not (AdjNDF_DM = 0) Then
            CHO_B3_NDF = (CHO_B3_DM * 100) / AdjNDF_DM
        Else
            CHO_B3_NDF = 0.0
        End If
    End Sub 'calc_CHO_B3_NDF

    ''' <summary>
    ''' Example: 9.6 over 38 gives 25.26. Zero AdjNDF_DM gives 0.
    ''' </summary>
    Public Sub calc_CHO_C_NDF()
        If Not (AdjNDF_DM = 0) Then
            CHO_C_NDF = (CHO_C_DM * 100) / AdjNDF_DM
        Else
            CHO_C_NDF = 0.0
        End If
    End Sub 'calc_CHO_C_NDF

#Region "Calulations - Feeds - TDC Fractions -  DM Basis"

    ''' <summary>
    ''' The inverse of the tannin DM methods: it rebuilds TCT from its three DM parts. It is not in
    ''' the run.
    ''' </summary>
    Public Sub calc_TCT()

        TCT = SCT_DM + PCT_DM + FCT_DM

    End Sub 'calc_TCT

    ''' <summary>
    ''' SCT is a percent of TCT. Example: 30 with TCT 2 gives 0.6.
    ''' </summary>
    Public Sub calc_SCT_DM()

        SCT_DM = (SCT * TCT) / 100

    End Sub 'calc_SCT_DM

    ''' <summary>
    ''' A zero or negative TCT gives 0, not a division.
    ''' </summary>
    Public Sub calc_SCT_TCT()

        If TCT > 0 Then
            SCT = (SCT_DM * 100) / TCT
        Else
            SCT = 0.0
        End If

    End Sub 'calc_SCT_TCT

    Public Sub calc_PCT_DM()

        PCT_DM = (PCT * TCT) / 100

    End Sub 'calc_PCT_DM

    Public Sub calc_PCT_TCT()

        If TCT > 0 Then
            PCT = (PCT_DM * 100) / TCT
        Else
            PCT = 0.0
        End If

    End Sub 'calc_PCT_TCT

    ''' <summary>
    ''' Takes the remainder, so it must follow the SCT and PCT DM methods. The inherited FCT
    ''' percentage is not read.
    ''' </summary>
    Public Sub calc_FCT_DM()

        FCT_DM = TCT - (SCT_DM + PCT_DM)

    End Sub 'calc_FCT_DM

    ''' <summary>
    ''' The percentage counterpart of calc_FCT_DM. Example: SCT 30 and PCT 50 leave 20.
    ''' </summary>
    Public Sub calc_FCT_TCT()

        FCT = 100 - (SCT + PCT)

    End Sub ' calc_FCT_TCT


#End Region
    ''' <summary>
    ''' Example: TCT 1.2, Alkaloids 0.3, Terpenoids 0 and ODC 0 give 1.5, which calc_NFCDM then
    ''' subtracts from NFC.
    ''' </summary>
    Public Sub calc_TDC_DM()
        TDC_DM = TCT + Alkaloids + Terpenoids + ODC
    End Sub

    ''' <summary>
    ''' Derives every fraction from the current inputs in dependency order: GnG1Kp, CHO and its NDF
    ''' and NFC split, NFC shares, carbohydrate pools on the DM, CHO, NFC and NDF bases, protein
    ''' pools, fats, mineral ash shares and tannin parts. The isCalcDone check makes repeat calls do
    ''' nothing until the flag is cleared.
    ''' </summary>
    Public Sub Calculate_RALRANIX_Fractions()
        Try

            If isCalcDone = True Then
                Exit Sub
            End If

            ' Independent of every later step. It reads only the GnG1 settings.
            calc_GnG1Kp()

            ' Comes first among the composition steps, because NDF_CHO, NFC, AdjNDF and every _CHO
            ' share divide by CHO_DM or subtract from it.
            calc_CHODM(Me.AdjCHOforNPN)

            ' These read the inherited NDF before anything could change it. calc_NDFDM, which
            ' overwrites NDF, is not in this sequence.
            calc_NDFCHO()
            calc_LigninDM()
            calc_peNDFDM()
            ' calc_NFCDM reads TDC_DM, so calc_TDC_DM refreshes it first from the current tannin,
            ' alkaloid, terpenoid and ODC inputs.
            calc_TDC_DM()
            calc_NFCDM(Me.SodiumSulfite, AdjustNFCforTDC)
            ' These NFC shares divide the stored DM amounts by the NFC just computed, the same
            ' total calc_SFNFC uses below.
            calc_AcNFC()
            calc_PropNFC()
            calc_ButNFC()
            calc_LactNFC()
            calc_OANFC()
            calc_SugarsNFC()
            calc_StarchNFC()
            ' Follows calc_NFCDM and uses the same NDIP correction, so AdjNDF_DM and NFC move by
            ' equal and opposite amounts.
            calc_AdjNDFDM(Me.SodiumSulfite, AdjustNFCforTDC)
            calc_NFCCHO()
            calc_AdjNDFCHO()
            ' SF is recomputed only after the new NFC exists, and its share uses that same NFC.
            calc_SFDM()
            calc_SFNFC()

            ' These pools copy the DM amounts, so they follow calc_SFDM to pick up the clamped SF
            ' for B2.
            calc_CHO_A1_DM()
            calc_CHO_A2_DM()
            calc_CHO_A3_DM()
            calc_CHO_A4_DM()
            calc_CHO_B1_DM()
            calc_CHO_B2_DM()
            ' calc_CHO_C_DM runs first, so this pass of calc_CHO_B3_DM reads the pool C of this
            ' run. CHO_B3_CHO below is computed from this value.
            calc_CHO_C_DM()
            calc_CHO_B3_DM()

            ' The CHO-basis shares, each computed from the matching DM pool and CHO_DM.
            calc_CHO_A1_CHO()
            calc_CHO_A2_CHO()
            calc_CHO_A3_CHO()
            calc_CHO_A4_CHO()
            calc_CHO_B1_CHO()
            calc_CHO_B2_CHO()
            calc_CHO_B3_CHO()
            calc_CHO_C_CHO()

            ' Second pass of calc_CHO_B3_DM, with the same CHO_C_DM as the first. CHO_B3_DM keeps
            ' this value, and calc_CHO_B3_NDF below reads it. Example: AdjNDF_DM 38 and CHO_C_DM
            ' 9.6 give 28.4 here.
            calc_CHO_B3_DM()
            ' NFC-basis shares for A1 to B2. B3 and C use AdjNDF_DM just below.
            calc_CHO_A1_NFC()
            calc_CHO_A2_NFC()
            calc_CHO_A3_NFC()
            calc_CHO_A4_NFC()
            calc_CHO_B1_NFC()
            calc_CHO_B2_NFC()

            calc_CHO_B3_NDF()
            calc_CHO_C_NDF()

            ' Protein block: SP_DM first, then NPN_CP from NPN and SP, so that calc_NPNDM reads
            ' the converted percent.
            calc_SPDM()

            calc_NPNCP_SP()
            calc_NPNDM()
            calc_NDIPDM()
            calc_ADIPDM()
            calc_LeuDM()
            calc_IleDM()
            calc_ValDM()

            ' The pools are computed in this order because B2 is the remainder of CP. Its DM and
            ' CP shares come only after the other four.
            calc_Prot_A_DM()
            calc_Prot_B1_DM()
            calc_Prot_B3_DM()
            calc_Prot_C_DM()
            calc_Prot_A_CP()
            calc_Prot_B1_CP()
            calc_Prot_B3_CP()
            calc_Prot_C_CP()
            calc_Prot_B2_DM()
            calc_Prot_B2_CP()

            ' Fat block: TFA_DM first, then the glycerol and pigment EE shares from the inherited
            ' DM amounts.
            calc_TFADM()
            calc_GlycerolEE()
            calc_PigmentsEE()

            ' EE shares from the percent-of-TFA inputs. The DM amounts and the remainders follow,
            ' and the inherited OtherLipids is overwritten last.
            calc_C120EE_TFA()
            calc_C140EE_TFA()
            calc_C160EE_TFA()
            calc_C161EE_TFA()
            calc_C180EE_TFA()
            calc_C181cEE_TFA()
            calc_C181tEE_TFA()
            calc_C182EE_TFA()
            calc_C183EE_TFA()

            calc_C120DM()
            calc_C140DM()
            calc_C160DM()
            calc_C161DM()
            calc_C180DM()
            calc_C181cDM()
            calc_C181tDM()
            calc_C182DM()
            calc_C183DM()
            calc_OtherDM()
            calc_OtherEE()
            calc_OtherTFA()

            ' Minerals are converted from DM amounts to ash shares, so the ash shares always
            ' follow the inherited mineral values and Ash.
            calc_CaAsh()
            calc_PAsh()
            calc_MgAsh()
            calc_KAsh()
            calc_SAsh()
            calc_ClAsh()
            calc_NaAsh()
            calc_FeAsh()
            calc_ZnAsh()
            calc_CuAsh()
            calc_MnAsh()
            calc_SeAsh()
            calc_CoAsh()
            calc_IAsh()
            calc_CrAsh()

            ' TCT is not written anywhere in the run, so this second calc_TDC_DM gives the same
            ' value that calc_NFCDM used.
            calc_SCT_DM()
            calc_PCT_DM()
            calc_FCT_DM()
            calc_TDC_DM()
            ' Reached only when every step finished. An exception jumps to the empty Catch, which
            ' leaves the steps already done updated, the rest unchanged, and isCalcDone False, so
            ' the next call starts over.
            isCalcDone = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the base inputs from another FeedLibItem and clears isCalcDone. Derived shares,
    ''' pools, passage rates and option codes are not touched, so they keep their old values until
    ''' Calculate_RALRANIX_Fractions runs again.
    ''' </summary>
    Public Sub UpdateFeed(ByRef objFeedLibItem As FeedLibItem)

        ' Copies the same input set as the copy constructor. NFC, SF and OtherLipids become raw
        ' inputs again until the next run rewrites them.
        Me.FeedID = objFeedLibItem.FeedID
        Me.FeedName = objFeedLibItem.FeedName
        Me.DM = objFeedLibItem.DM
        Me.FeedPrice = objFeedLibItem.FeedPrice
        Me.Forage = objFeedLibItem.Forage
        Me.Concentrate = objFeedLibItem.Concentrate
        Me.FeedType = objFeedLibItem.FeedType
        Me.Purchased = objFeedLibItem.Purchased
        Me.TDN_1x = objFeedLibItem.TDN_1x
        Me.NEm_Beef = objFeedLibItem.NEm_Beef
        Me.NEg_Beef = objFeedLibItem.NEg_Beef
        Me.NEl_Beef = objFeedLibItem.NEl_Beef
        Me.NEm_Dairy = objFeedLibItem.NEm_Dairy
        Me.NEg_Dairy = objFeedLibItem.NEg_Dairy
        Me.NEl_Dairy = objFeedLibItem.NEl_Dairy
        Me.NEm_Goats = objFeedLibItem.NEm_Goats
        Me.NEg_Goats = objFeedLibItem.NEg_Goats
        Me.NEl_Goats = objFeedLibItem.NEl_Goats
        Me.NEm_Sheep = objFeedLibItem.NEm_Sheep
        Me.NEg_Sheep = objFeedLibItem.NEg_Sheep
        Me.NEl_Sheep = objFeedLibItem.NEl_Sheep
        Me.PAF = objFeedLibItem.PAF
        Me.Phi = objFeedLibItem.Phi
        Me.CPD = objFeedLibItem.CPD
        Me.EED = objFeedLibItem.EED
        Me.RUP_1x = objFeedLibItem.RUP_1x
        Me.CP = objFeedLibItem.CP
        Me.SP = objFeedLibItem.SP
        Me.NPN = objFeedLibItem.NPN
        Me.NDIP = objFeedLibItem.NDIP
        Me.ADIP = objFeedLibItem.ADIP
        Me.Prot_A_kd = objFeedLibItem.Prot_A_kd
        Me.Prot_B1_kd = objFeedLibItem.Prot_B1_kd
        Me.Prot_B2_kd = objFeedLibItem.Prot_B2_kd
        Me.Prot_B3_kd = objFeedLibItem.Prot_B3_kd
        Me.Prot_A_ID = objFeedLibItem.Prot_A_ID
        Me.Prot_B1_ID = objFeedLibItem.Prot_B1_ID
        Me.Prot_B2_ID = objFeedLibItem.Prot_B2_ID
        Me.Prot_B3_ID = objFeedLibItem.Prot_B3_ID

        Me.Met = objFeedLibItem.Met
        Me.Lys = objFeedLibItem.Lys
        Me.Arg = objFeedLibItem.Arg
        Me.Thr = objFeedLibItem.Thr
        Me.Leu = objFeedLibItem.Leu
        Me.Ile = objFeedLibItem.Ile
        Me.Val = objFeedLibItem.Val
        Me.His = objFeedLibItem.His
        Me.Phe = objFeedLibItem.Phe
        Me.Trp = objFeedLibItem.Trp
        Me.Leu_CP = objFeedLibItem.Leu_CP
        Me.Ile_CP = objFeedLibItem.Ile_CP
        Me.Val_CP = objFeedLibItem.Val_CP

        Me.Acetic = objFeedLibItem.Acetic
        Me.Propionic = objFeedLibItem.Propionic
        Me.Butyric = objFeedLibItem.Butyric
        Me.Lactic = objFeedLibItem.Lactic
        Me.OtherOA = objFeedLibItem.OtherOA
        Me.Sugars = objFeedLibItem.Sugars
        Me.Starch = objFeedLibItem.Starch
        Me.SF = objFeedLibItem.SF
        ' The next run does not read this NFC: calc_NFCDM starts from CHO_DM and NDF and replaces
        ' it.
        Me.NFC = objFeedLibItem.NFC
        Me.NDF = objFeedLibItem.NDF
        Me.ADF = objFeedLibItem.ADF
        Me.Lignin = objFeedLibItem.Lignin
        Me.peNDF = objFeedLibItem.peNDF
        Me.CHO_A1_kd = objFeedLibItem.CHO_A1_kd
        Me.CHO_A2_kd = objFeedLibItem.CHO_A2_kd
        Me.CHO_A3_kd = objFeedLibItem.CHO_A3_kd
        Me.CHO_A4_kd = objFeedLibItem.CHO_A4_kd
        Me.CHO_B1_kd = objFeedLibItem.CHO_B1_kd
        Me.CHO_B2_kd = objFeedLibItem.CHO_B2_kd
        Me.CHO_B3_kd = objFeedLibItem.CHO_B3_kd
        Me.CHO_A1_ID = objFeedLibItem.CHO_A1_ID
        Me.CHO_A2_ID = objFeedLibItem.CHO_A2_ID
        Me.CHO_A3_ID = objFeedLibItem.CHO_A3_ID
        Me.CHO_A4_ID = objFeedLibItem.CHO_A4_ID
        Me.CHO_B1_ID = objFeedLibItem.CHO_B1_ID
        Me.CHO_B2_ID = objFeedLibItem.CHO_B2_ID
        Me.CHO_B3_ID = objFeedLibItem.CHO_B3_ID

        Me.EE = objFeedLibItem.EE
        ' The next run reads these TFA and fatty acid percentages to rebuild the EE shares and DM
        ' amounts.
        Me.TFA = objFeedLibItem.TFA
        Me.Glycerol = objFeedLibItem.Glycerol
        Me.Pigment = objFeedLibItem.Pigment
        Me.C12_0 = objFeedLibItem.C12_0
        Me.C14_0 = objFeedLibItem.C14_0
        Me.C16_0 = objFeedLibItem.C16_0
        Me.C16_1 = objFeedLibItem.C16_1
        Me.C18_0 = objFeedLibItem.C18_0
        Me.C18_1_t = objFeedLibItem.C18_1_t
        Me.C18_1_c = objFeedLibItem.C18_1_c
        Me.C18_2 = objFeedLibItem.C18_2
        Me.C18_3 = objFeedLibItem.C18_3
        Me.OtherLipids = objFeedLibItem.OtherLipids
        Me.LipolysisRate = objFeedLibItem.LipolysisRate
        Me.AdjFactor = objFeedLibItem.AdjFactor
        Me.EE_ID = objFeedLibItem.EE_ID
        Me.C12_0_ID = objFeedLibItem.C12_0_ID
        Me.C14_0_ID = objFeedLibItem.C14_0_ID
        Me.C16_0_ID = objFeedLibItem.C16_0_ID
        Me.C16_1_ID = objFeedLibItem.C16_1_ID
        Me.C18_0_ID = objFeedLibItem.C18_0_ID
        Me.C18_1_t_ID = objFeedLibItem.C18_1_t_ID
        Me.C18_1_c_ID = objFeedLibItem.C18_1_c_ID
        Me.C18_2_ID = objFeedLibItem.C18_2_ID
        Me.C18_3_ID = objFeedLibItem.C18_3_ID
        Me.OtherLipids_ID = objFeedLibItem.OtherLipids_ID
        Me.C12_0NL_ID = objFeedLibItem.C12_0NL_ID
        Me.C14_0NL_ID = objFeedLibItem.C14_0NL_ID
        Me.C16_0NL_ID = objFeedLibItem.C16_0NL_ID
        Me.C16_1NL_ID = objFeedLibItem.C16_1NL_ID
        Me.C18_0NL_ID = objFeedLibItem.C18_0NL_ID
        Me.C18_1_tNL_ID = objFeedLibItem.C18_1_tNL_ID
        Me.C18_1_cNL_ID = objFeedLibItem.C18_1_cNL_ID
        Me.C18_2NL_ID = objFeedLibItem.C18_2NL_ID
        Me.C18_3NL_ID = objFeedLibItem.C18_3NL_ID
        Me.OtherLipidsNL_ID = objFeedLibItem.OtherLipidsNL_ID

        Me.Ash = objFeedLibItem.Ash
        Me.Ca = objFeedLibItem.Ca
        Me.P = objFeedLibItem.P
        Me.Mg = objFeedLibItem.Mg
        Me.K = objFeedLibItem.K
        Me.S = objFeedLibItem.S
        Me.Cl = objFeedLibItem.Cl
        Me.Na = objFeedLibItem.Na
        Me.Fe = objFeedLibItem.Fe
        Me.Zn = objFeedLibItem.Zn
        Me.Cu = objFeedLibItem.Cu
        Me.Mn = objFeedLibItem.Mn
        Me.Se = objFeedLibItem.Se
        Me.Co = objFeedLibItem.Co
        Me.I = objFeedLibItem.I
        Me.Cr = objFeedLibItem.Cr
        Me.VitA = objFeedLibItem.VitA
        Me.VitD = objFeedLibItem.VitD
        Me.VitE = objFeedLibItem.VitE
        Me.Ash_ID = objFeedLibItem.Ash_ID
        Me.Ca_BioAvail = objFeedLibItem.Ca_BioAvail
        Me.P_BioAvail = objFeedLibItem.P_BioAvail
        Me.Mg_BioAvail = objFeedLibItem.Mg_BioAvail
        Me.K_BioAvail = objFeedLibItem.K_BioAvail
        Me.S_BioAvail = objFeedLibItem.S_BioAvail
        Me.Cl_BioAvail = objFeedLibItem.Cl_BioAvail
        Me.Na_BioAvail = objFeedLibItem.Na_BioAvail
        Me.Fe_BioAvail = objFeedLibItem.Fe_BioAvail
        Me.Zn_BioAvail = objFeedLibItem.Zn_BioAvail
        Me.Cu_BioAvail = objFeedLibItem.Cu_BioAvail
        Me.Mn_BioAvail = objFeedLibItem.Mn_BioAvail
        Me.Se_BioAvail = objFeedLibItem.Se_BioAvail
        Me.Co_BioAvail = objFeedLibItem.Co_BioAvail
        Me.I_BioAvail = objFeedLibItem.I_BioAvail
        Me.Cr_BioAvail = objFeedLibItem.Cr_BioAvail
        Me.VitA_BioAvail = objFeedLibItem.VitA_BioAvail
        Me.VitD_BioAvail = objFeedLibItem.VitD_BioAvail
        Me.VitE_BioAvail = objFeedLibItem.VitE_BioAvail
        Me.TCT = objFeedLibItem.TCT
        Me.SCT = objFeedLibItem.SCT
        Me.PCT = objFeedLibItem.PCT
        Me.FCT = objFeedLibItem.FCT
        Me.Alkaloids = objFeedLibItem.Alkaloids
        Me.Terpenoids = objFeedLibItem.Terpenoids
        Me.ODC = objFeedLibItem.ODC

        ' Clearing the flag is what lets the next Calculate_RALRANIX_Fractions call rederive values
        ' from the new inputs. TDC_DM is not reset here, and that run refreshes it from the new
        ' inputs before deducting it.
        Me.isCalcDone = False

    End Sub

#End Region

End Class
