' Wraps a feed library item as one ingredient of a mix. It adds an amount and a percent on both a
' dry-matter and an as-fed basis, a selection flag, and a lower and upper bound. Both non-empty
' constructors copy the feed's composition from an existing FeedLibItemCal, one property at a
' time. The seven-argument one copies only the stored composition, clears isCalcDone and takes
' amounts and bounds from its arguments. The one-argument one also carries over the calculated
' values and the source's isCalcDone, then starts from zero amounts with bounds of 0 and 100. The
' added values carry XmlAttribute, so XmlSerializer writes them as attributes on the ingredient's
' element.
Imports System.Xml.Serialization

''' <summary>
''' Deriving from FeedLibItemCal lets an ingredient go wherever a feed item is expected. The
''' constructors assign each inherited property from the source, so reassigning a property on the
''' source afterwards does not change this copy.
''' </summary>
<System.Serializable()> Public Class FeedIngredient
    Inherits FeedLibItemCal

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to rebuild instances when reading.
    ''' Here the added values keep their type defaults, so OptMax starts at 0, not the 100 that the
    ''' one-argument constructor sets.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Takes the feed plus its quantities and bounds. The With block reads the source's members
    ''' directly, so passing Nothing raises a NullReferenceException at the first member read,
    ''' before anything is assigned. None of the derived values that the other constructor copies
    ''' after its stored list are assigned here.
    ''' </summary>
    Public Sub New(ByVal objFeedLibItem As FeedLibItemCal, _
                   ByVal DM_Amount As Decimal, ByVal DM_Percent As Double, _
                   ByVal AF_Amount As Decimal, ByVal AF_Percent As Double, _
                   ByVal OptMin As Double, ByVal OptMax As Double)

        'copy everything from feedlibitem to new feedingredient object
        With objFeedLibItem
            ' Every stored property of FeedLibItem is copied, here and in the other constructor. A
            ' property added to it must be added to both lists.
            Me.FeedID = .FeedID
            Me.FeedName = .FeedName
            Me.FeedType = .FeedType
            Me.FeedPrice = .FeedPrice
            Me.DM = .DM
            Me.Concentrate = .Concentrate
            Me.Forage = .Forage
            Me.Purchased = .Purchased
            ' Energy is kept per species as twelve separate values, three each for beef, dairy,
            ' goats and sheep, after TDN_1x. Both constructors list them in the same order.
            Me.TDN_1x = .TDN_1x
            Me.NEm_Beef = .NEm_Beef
            Me.NEg_Beef = .NEg_Beef
            Me.NEl_Beef = .NEl_Beef
            Me.NEm_Dairy = .NEm_Dairy
            Me.NEg_Dairy = .NEg_Dairy
            Me.NEl_Dairy = .NEl_Dairy
            Me.NEm_Goats = .NEm_Goats
            Me.NEg_Goats = .NEg_Goats
            Me.NEl_Goats = .NEl_Goats
            Me.NEm_Sheep = .NEm_Sheep
            Me.NEg_Sheep = .NEg_Sheep
            Me.NEl_Sheep = .NEl_Sheep
            Me.PAF = .PAF
            Me.Phi = .Phi
            Me.CPD = .CPD
            Me.EED = .EED
            Me.TDNAdjFactor = .TDNAdjFactor
            Me.RUP_1x = .RUP_1x
            Me.CP = .CP
            Me.SP = .SP
            Me.NPN = .NPN
            Me.NDIP = .NDIP
            Me.ADIP = .ADIP
            ' Rate and ID values exist only for protein fractions A, B1, B2 and B3. Fraction C has
            ' none stored here, though it appears among the derived _DM, _CP and _Kp values in the
            ' one-argument constructor.
            Me.Prot_A_kd = .Prot_A_kd
            Me.Prot_B1_kd = .Prot_B1_kd
            Me.Prot_B2_kd = .Prot_B2_kd
            Me.Prot_B3_kd = .Prot_B3_kd
            Me.Prot_A_ID = .Prot_A_ID
            Me.Prot_B1_ID = .Prot_B1_ID
            Me.Prot_B2_ID = .Prot_B2_ID
            Me.Prot_B3_ID = .Prot_B3_ID
            Me.Met = .Met
            Me.Lys = .Lys
            Me.Arg = .Arg
            Me.Thr = .Thr
            Me.Leu = .Leu
            Me.Ile = .Ile
            Me.Val = .Val
            Me.His = .His
            Me.Phe = .Phe
            Me.Trp = .Trp
            Me.Leu_CP = .Leu_CP
            Me.Ile_CP = .Ile_CP
            Me.Val_CP = .Val_CP
            Me.Leu_DM = .Leu_DM
            Me.Ile_DM = .Ile_DM
            Me.Val_DM = .Val_DM
            Me.Acetic = .Acetic
            Me.Propionic = .Propionic
            Me.Butyric = .Butyric
            Me.Lactic = .Lactic
            Me.OtherOA = .OtherOA
            Me.Sugars = .Sugars
            Me.Starch = .Starch
            Me.SF = .SF
            Me.NFC = .NFC
            Me.NDF = .NDF
            Me.ADF = .ADF
            Me.Lignin = .Lignin
            Me.peNDF = .peNDF
            ' As with protein, carbohydrate fractions A1 to B3 carry stored kd and ID values,
            ' while fraction C shows up only in the derived values copied by the one-argument
            ' constructor.
            Me.CHO_A1_kd = .CHO_A1_kd
            Me.CHO_A2_kd = .CHO_A2_kd
            Me.CHO_A3_kd = .CHO_A3_kd
            Me.CHO_A4_kd = .CHO_A4_kd
            Me.CHO_B1_kd = .CHO_B1_kd
            Me.CHO_B2_kd = .CHO_B2_kd
            Me.CHO_B3_kd = .CHO_B3_kd
            Me.CHO_A1_ID = .CHO_A1_ID
            Me.CHO_A2_ID = .CHO_A2_ID
            Me.CHO_A3_ID = .CHO_A3_ID
            Me.CHO_A4_ID = .CHO_A4_ID
            Me.CHO_B1_ID = .CHO_B1_ID
            Me.CHO_B2_ID = .CHO_B2_ID
            Me.CHO_B3_ID = .CHO_B3_ID
            Me.EE = .EE
            Me.TFA = .TFA
            Me.Glycerol = .Glycerol
            Me.Pigment = .Pigment
            ' Fatty acids appear in three parallel ten-entry lists from C12_0 to OtherLipids: the
            ' amount, the _ID value and the NL_ID value. EE_ID stands apart from them, so an acid
            ' added to one list must be added to all three.
            Me.C12_0 = .C12_0
            Me.C14_0 = .C14_0
            Me.C16_0 = .C16_0
            Me.C16_1 = .C16_1
            Me.C18_0 = .C18_0
            Me.C18_1_t = .C18_1_t
            Me.C18_1_c = .C18_1_c
            Me.C18_2 = .C18_2
            Me.C18_3 = .C18_3
            Me.OtherLipids = .OtherLipids
            Me.LipolysisRate = .LipolysisRate
            Me.AdjFactor = .AdjFactor
            Me.EE_ID = .EE_ID
            Me.C12_0_ID = .C12_0_ID
            Me.C14_0_ID = .C14_0_ID
            Me.C16_0_ID = .C16_0_ID
            Me.C16_1_ID = .C16_1_ID
            Me.C18_0_ID = .C18_0_ID
            Me.C18_1_t_ID = .C18_1_t_ID
            Me.C18_1_c_ID = .C18_1_c_ID
            Me.C18_2_ID = .C18_2_ID
            Me.C18_3_ID = .C18_3_ID
            Me.OtherLipids_ID = .OtherLipids_ID
            Me.C12_0NL_ID = .C12_0NL_ID
            Me.C14_0NL_ID = .C14_0NL_ID
            Me.C16_0NL_ID = .C16_0NL_ID
            Me.C16_1NL_ID = .C16_1NL_ID
            Me.C18_0NL_ID = .C18_0NL_ID
            Me.C18_1_tNL_ID = .C18_1_tNL_ID
            Me.C18_1_cNL_ID = .C18_1_cNL_ID
            Me.C18_2NL_ID = .C18_2NL_ID
            Me.C18_3NL_ID = .C18_3NL_ID
            Me.OtherLipidsNL_ID = .OtherLipidsNL_ID
            Me.Ash = .Ash
            ' Each of the eighteen minerals and vitamins from Ca to VitE has a matching _BioAvail
            ' value copied further down, in the same order.
            Me.Ca = .Ca
            Me.P = .P
            Me.Mg = .Mg
            Me.K = .K
            Me.S = .S
            Me.Cl = .Cl
            Me.Na = .Na
            Me.Fe = .Fe
            Me.Zn = .Zn
            Me.Cu = .Cu
            Me.Mn = .Mn
            Me.Se = .Se
            Me.Co = .Co
            Me.I = .I
            Me.Cr = .Cr
            Me.VitA = .VitA
            Me.VitD = .VitD
            Me.VitE = .VitE
            Me.Ash_ID = .Ash_ID
            Me.Ca_BioAvail = .Ca_BioAvail
            Me.P_BioAvail = .P_BioAvail
            Me.Mg_BioAvail = .Mg_BioAvail
            Me.K_BioAvail = .K_BioAvail
            Me.S_BioAvail = .S_BioAvail
            Me.Cl_BioAvail = .Cl_BioAvail
            Me.Na_BioAvail = .Na_BioAvail
            Me.Fe_BioAvail = .Fe_BioAvail
            Me.Zn_BioAvail = .Zn_BioAvail
            Me.Cu_BioAvail = .Cu_BioAvail
            Me.Mn_BioAvail = .Mn_BioAvail
            Me.Se_BioAvail = .Se_BioAvail
            Me.Co_BioAvail = .Co_BioAvail
            Me.I_BioAvail = .I_BioAvail
            Me.Cr_BioAvail = .Cr_BioAvail
            Me.VitA_BioAvail = .VitA_BioAvail
            Me.VitD_BioAvail = .VitD_BioAvail
            Me.VitE_BioAvail = .VitE_BioAvail
            ' These are the last stored values. The seven-argument constructor stops copying
            ' composition after ODC.
            Me.TCT = .TCT
            Me.SCT = .SCT
            Me.PCT = .PCT
            Me.FCT = .FCT
            Me.Alkaloids = .Alkaloids
            Me.Terpenoids = .Terpenoids
            Me.ODC = .ODC
            ' Because no derived values were copied, the flag is set False whatever the source
            ' held. The one-argument constructor instead copies the source's flag along with the
            ' derived values.
            Me.isCalcDone = False
        End With

        ' Amounts and percents are stored exactly as passed, with no range check and no check that
        ' the dry-matter and as-fed figures agree. Keeping them consistent is left to the caller.
        Me.DryMatterAmount = DM_Amount
        Me.DryMatterPercent = DM_Percent
        Me.AsFedAmount = AF_Amount
        Me.AsFedPercent = AF_Percent
        ' Both constructors start an ingredient unchecked, whatever state the caller had for the
        ' source.
        Me.Checked = False
        ' The parameters OptMin and OptMax share their names with the properties, and Visual Basic
        ' ignores case. Me. selects the property; without it the line would assign the parameter
        ' to itself and leave the property unset.
        Me.OptMin = OptMin
        Me.OptMax = OptMax

    End Sub
    ''' <summary>
    ''' Builds an ingredient that keeps the source's calculated state. Like the seven-argument
    ''' constructor, it fails with a NullReferenceException if the source is Nothing. It copies the
    ''' stored list, then a longer list of derived values, then sets default quantities and bounds.
    ''' </summary>
    Public Sub New(ByVal objFeedLibItem As FeedLibItemCal)

        'copy everything from feedlibitem to new feedingredient object
        With objFeedLibItem
            Me.FeedID = .FeedID
            Me.FeedName = .FeedName
            Me.FeedType = .FeedType
            Me.FeedPrice = .FeedPrice
            Me.DM = .DM
            Me.Concentrate = .Concentrate
            Me.Forage = .Forage
            Me.Purchased = .Purchased
            Me.TDN_1x = .TDN_1x
            Me.NEm_Beef = .NEm_Beef
            Me.NEg_Beef = .NEg_Beef
            Me.NEl_Beef = .NEl_Beef
            Me.NEm_Dairy = .NEm_Dairy
            Me.NEg_Dairy = .NEg_Dairy
            Me.NEl_Dairy = .NEl_Dairy
            Me.NEm_Goats = .NEm_Goats
            Me.NEg_Goats = .NEg_Goats
            Me.NEl_Goats = .NEl_Goats
            Me.NEm_Sheep = .NEm_Sheep
            Me.NEg_Sheep = .NEg_Sheep
            Me.NEl_Sheep = .NEl_Sheep
            Me.PAF = .PAF
            Me.Phi = .Phi
            Me.CPD = .CPD
            Me.EED = .EED
            Me.TDNAdjFactor = .TDNAdjFactor
            Me.RUP_1x = .RUP_1x
            Me.CP = .CP
            Me.SP = .SP
            Me.NPN = .NPN
            Me.NDIP = .NDIP
            Me.ADIP = .ADIP
            Me.Prot_A_kd = .Prot_A_kd
            Me.Prot_B1_kd = .Prot_B1_kd
            Me.Prot_B2_kd = .Prot_B2_kd
            Me.Prot_B3_kd = .Prot_B3_kd
            Me.Prot_A_ID = .Prot_A_ID
            Me.Prot_B1_ID = .Prot_B1_ID
            Me.Prot_B2_ID = .Prot_B2_ID
            Me.Prot_B3_ID = .Prot_B3_ID
            Me.Met = .Met
            Me.Lys = .Lys
            Me.Arg = .Arg
            Me.Thr = .Thr
            Me.Leu = .Leu
            Me.Ile = .Ile
            Me.Val = .Val
            Me.His = .His
            Me.Phe = .Phe
            Me.Trp = .Trp
            Me.Leu_CP = .Leu_CP
            Me.Ile_CP = .Ile_CP
            Me.Val_CP = .Val_CP
            Me.Leu_DM = .Leu_DM
            Me.Ile_DM = .Ile_DM
            Me.Val_DM = .Val_DM
            Me.Acetic = .Acetic
            Me.Propionic = .Propionic
            Me.Butyric = .Butyric
            Me.Lactic = .Lactic
            Me.OtherOA = .OtherOA
            Me.Sugars = .Sugars
            Me.Starch = .Starch
            Me.SF = .SF
            Me.NFC = .NFC
            Me.NDF = .NDF
            Me.ADF = .ADF
            Me.Lignin = .Lignin
            Me.peNDF = .peNDF
            Me.CHO_A1_kd = .CHO_A1_kd
            Me.CHO_A2_kd = .CHO_A2_kd
            Me.CHO_A3_kd = .CHO_A3_kd
            Me.CHO_A4_kd = .CHO_A4_kd
            Me.CHO_B1_kd = .CHO_B1_kd
            Me.CHO_B2_kd = .CHO_B2_kd
            Me.CHO_B3_kd = .CHO_B3_kd
            Me.CHO_A1_ID = .CHO_A1_ID
            Me.CHO_A2_ID = .CHO_A2_ID
            Me.CHO_A3_ID = .CHO_A3_ID
            Me.CHO_A4_ID = .CHO_A4_ID
            Me.CHO_B1_ID = .CHO_B1_ID
            Me.CHO_B2_ID = .CHO_B2_ID
            Me.CHO_B3_ID = .CHO_B3_ID
            Me.EE = .EE
            Me.TFA = .TFA
            Me.Glycerol = .Glycerol
            Me.Pigment = .Pigment
            Me.C12_0 = .C12_0
            Me.C14_0 = .C14_0
            Me.C16_0 = .C16_0
            Me.C16_1 = .C16_1
            Me.C18_0 = .C18_0
            Me.C18_1_t = .C18_1_t
            Me.C18_1_c = .C18_1_c
            Me.C18_2 = .C18_2
            Me.C18_3 = .C18_3
            Me.OtherLipids = .OtherLipids
            Me.LipolysisRate = .LipolysisRate
            Me.AdjFactor = .AdjFactor
            Me.EE_ID = .EE_ID
            Me.C12_0_ID = .C12_0_ID
            Me.C14_0_ID = .C14_0_ID
            Me.C16_0_ID = .C16_0_ID
            Me.C16_1_ID = .C16_1_ID
            Me.C18_0_ID = .C18_0_ID
            Me.C18_1_t_ID = .C18_1_t_ID
            Me.C18_1_c_ID = .C18_1_c_ID
            Me.C18_2_ID = .C18_2_ID
            Me.C18_3_ID = .C18_3_ID
            Me.OtherLipids_ID = .OtherLipids_ID
            Me.C12_0NL_ID = .C12_0NL_ID
            Me.C14_0NL_ID = .C14_0NL_ID
            Me.C16_0NL_ID = .C16_0NL_ID
            Me.C16_1NL_ID = .C16_1NL_ID
            Me.C18_0NL_ID = .C18_0NL_ID
            Me.C18_1_tNL_ID = .C18_1_tNL_ID
            Me.C18_1_cNL_ID = .C18_1_cNL_ID
            Me.C18_2NL_ID = .C18_2NL_ID
            Me.C18_3NL_ID = .C18_3NL_ID
            Me.OtherLipidsNL_ID = .OtherLipidsNL_ID
            Me.Ash = .Ash
            Me.Ca = .Ca
            Me.P = .P
            Me.Mg = .Mg
            Me.K = .K
            Me.S = .S
            Me.Cl = .Cl
            Me.Na = .Na
            Me.Fe = .Fe
            Me.Zn = .Zn
            Me.Cu = .Cu
            Me.Mn = .Mn
            Me.Se = .Se
            Me.Co = .Co
            Me.I = .I
            Me.Cr = .Cr
            Me.VitA = .VitA
            Me.VitD = .VitD
            Me.VitE = .VitE
            Me.Ash_ID = .Ash_ID
            Me.Ca_BioAvail = .Ca_BioAvail
            Me.P_BioAvail = .P_BioAvail
            Me.Mg_BioAvail = .Mg_BioAvail
            Me.K_BioAvail = .K_BioAvail
            Me.S_BioAvail = .S_BioAvail
            Me.Cl_BioAvail = .Cl_BioAvail
            Me.Na_BioAvail = .Na_BioAvail
            Me.Fe_BioAvail = .Fe_BioAvail
            Me.Zn_BioAvail = .Zn_BioAvail
            Me.Cu_BioAvail = .Cu_BioAvail
            Me.Mn_BioAvail = .Mn_BioAvail
            Me.Se_BioAvail = .Se_BioAvail
            Me.Co_BioAvail = .Co_BioAvail
            Me.I_BioAvail = .I_BioAvail
            Me.Cr_BioAvail = .Cr_BioAvail
            Me.VitA_BioAvail = .VitA_BioAvail
            Me.VitD_BioAvail = .VitD_BioAvail
            Me.VitE_BioAvail = .VitE_BioAvail
            Me.TCT = .TCT
            Me.SCT = .SCT
            Me.PCT = .PCT
            Me.FCT = .FCT
            Me.Alkaloids = .Alkaloids
            Me.Terpenoids = .Terpenoids
            Me.ODC = .ODC

            'additional calculated properties copied from feedlibitemcalc
            Me.Acetic_NFC = .Acetic_NFC
            ' The derived values come in families named by suffix: shares of NFC, CHO, DM, EE or
            ' Ash, rates ending in _Kp with _Opt counterparts, and per-species energies ending in
            ' Level_1. Each family must stay complete when a member is added.
            Me.Propionic_NFC = .Propionic_NFC
            Me.Butyric_NFC = .Butyric_NFC
            Me.Lactic_NFC = .Lactic_NFC
            Me.OtherOA_NFC = .OtherOA_NFC
            Me.Sugars_NFC = .Sugars_NFC
            Me.Starch_NFC = .Starch_NFC
            Me.SF_NFC = .SF_NFC
            Me.NDF_CHO = .NDF_CHO
            Me.Lignin_DM = .Lignin_DM
            Me.peNDF_DM = .peNDF_DM
            Me.NFC_CHO = .NFC_CHO
            Me.AdjNDF_DM = .AdjNDF_DM
            Me.AdjNDF_CHO = .AdjNDF_CHO
            Me.CHO_DM = .CHO_DM
            Me.CHO_A1_DM = .CHO_A1_DM
            Me.CHO_A2_DM = .CHO_A2_DM
            Me.CHO_A3_DM = .CHO_A3_DM
            Me.CHO_A4_DM = .CHO_A4_DM
            Me.CHO_B1_DM = .CHO_B1_DM
            Me.CHO_B2_DM = .CHO_B2_DM
            Me.CHO_B3_DM = .CHO_B3_DM
            Me.CHO_C_DM = .CHO_C_DM
            Me.CHO_A1_CHO = .CHO_A1_CHO
            Me.CHO_A2_CHO = .CHO_A2_CHO
            Me.CHO_A3_CHO = .CHO_A3_CHO
            Me.CHO_A4_CHO = .CHO_A4_CHO
            Me.CHO_B1_CHO = .CHO_B1_CHO
            Me.CHO_B2_CHO = .CHO_B2_CHO
            Me.CHO_B3_CHO = .CHO_B3_CHO
            Me.CHO_C_CHO = .CHO_C_CHO
            Me.CHO_A1_NFC = .CHO_A1_NFC
            Me.CHO_A2_NFC = .CHO_A2_NFC
            Me.CHO_A3_NFC = .CHO_A3_NFC
            Me.CHO_A4_NFC = .CHO_A4_NFC
            Me.CHO_B1_NFC = .CHO_B1_NFC
            Me.CHO_B2_NFC = .CHO_B2_NFC
            Me.CHO_B3_NDF = .CHO_B3_NDF
            Me.CHO_C_NDF = .CHO_C_NDF
            ' The six GnG1 values are copied as a group. Nothing shown here relates them to the
            ' stored values, so they hold whatever the source held.
            Me.GnG1Lambda_R = .GnG1Lambda_R
            Me.GnG1Kd = .GnG1Kd
            Me.GnG1N = .GnG1N
            Me.GnG1Ke = .GnG1Ke
            Me.GnG1NDFD = .GnG1NDFD
            Me.GnG1Kp = .GnG1Kp
            Me.SP_DM = .SP_DM
            Me.NPN_CP = .NPN_CP
            Me.NPN_DM = .NPN_DM
            Me.NDIP_DM = .NDIP_DM
            Me.ADIP_DM = .ADIP_DM
            Me.Prot_A_DM = .Prot_A_DM
            Me.Prot_B1_DM = .Prot_B1_DM
            Me.Prot_B2_DM = .Prot_B2_DM
            Me.Prot_B3_DM = .Prot_B3_DM
            Me.Prot_C_DM = .Prot_C_DM
            Me.Prot_A_CP = .Prot_A_CP
            Me.Prot_B1_CP = .Prot_B1_CP
            Me.Prot_B2_CP = .Prot_B2_CP
            Me.Prot_B3_CP = .Prot_B3_CP
            Me.Prot_C_CP = .Prot_C_CP
            ' Fatty acids are derived twice, once as a share of DM and once as a share of EE. Both
            ' ten-entry lists list C18_1_c before C18_1_t, the reverse of the stored order.
            Me.TFA_DM = .TFA_DM
            Me.Glycerol_EE = .Glycerol_EE
            Me.Pigment_EE = .Pigment_EE
            Me.C12_0_DM = .C12_0_DM
            Me.C14_0_DM = .C14_0_DM
            Me.C16_0_DM = .C16_0_DM
            Me.C16_1_DM = .C16_1_DM
            Me.C18_0_DM = .C18_0_DM
            Me.C18_1_c_DM = .C18_1_c_DM
            Me.C18_1_t_DM = .C18_1_t_DM
            Me.C18_2_DM = .C18_2_DM
            Me.C18_3_DM = .C18_3_DM
            Me.OtherLipids_DM = .OtherLipids_DM
            Me.C12_0_EE = .C12_0_EE
            Me.C14_0_EE = .C14_0_EE
            Me.C16_0_EE = .C16_0_EE
            Me.C16_1_EE = .C16_1_EE
            Me.C18_0_EE = .C18_0_EE
            Me.C18_1_c_EE = .C18_1_c_EE
            Me.C18_1_t_EE = .C18_1_t_EE
            Me.C18_2_EE = .C18_2_EE
            Me.C18_3_EE = .C18_3_EE
            Me.OtherLipids_EE = .OtherLipids_EE
            Me.FatType = .FatType
            ' Ash shares exist for the fifteen minerals Ca to Cr only. The three vitamins have no
            ' _Ash value, unlike their _BioAvail values, which are copied above.
            Me.Ca_Ash = .Ca_Ash
            Me.P_Ash = .P_Ash
            Me.Mg_Ash = .Mg_Ash
            Me.K_Ash = .K_Ash
            Me.S_Ash = .S_Ash
            Me.Cl_Ash = .Cl_Ash
            Me.Na_Ash = .Na_Ash
            Me.Fe_Ash = .Fe_Ash
            Me.Zn_Ash = .Zn_Ash
            Me.Cu_Ash = .Cu_Ash
            Me.Mn_Ash = .Mn_Ash
            Me.Se_Ash = .Se_Ash
            Me.Co_Ash = .Co_Ash
            Me.I_Ash = .I_Ash
            Me.Cr_Ash = .Cr_Ash
            Me.SodiumSulfite = .SodiumSulfite
            Me.AdjCHOforNPN = .AdjCHOforNPN
            ' There are 23 rate values: 8 carbohydrate fractions A1 to C, 5 protein fractions A to
            ' C, and 10 fatty acids. The fatty-acid names drop the underscores, C120 rather than
            ' C12_0, so matching them to the stored acids by name needs care.
            Me.CHO_A1_Kp = .CHO_A1_Kp
            Me.CHO_A2_Kp = .CHO_A2_Kp
            Me.CHO_A3_Kp = .CHO_A3_Kp
            Me.CHO_A4_Kp = .CHO_A4_Kp
            Me.CHO_B1_Kp = .CHO_B1_Kp
            Me.CHO_B2_Kp = .CHO_B2_Kp
            Me.CHO_B3_Kp = .CHO_B3_Kp
            Me.CHO_C_Kp = .CHO_C_Kp
            Me.Prot_A_Kp = .Prot_A_Kp
            Me.Prot_B1_Kp = .Prot_B1_Kp
            Me.Prot_B2_Kp = .Prot_B2_Kp
            Me.Prot_B3_Kp = .Prot_B3_Kp
            Me.Prot_C_Kp = .Prot_C_Kp
            Me.C120_Kp = .C120_Kp
            Me.C140_Kp = .C140_Kp
            Me.C160_Kp = .C160_Kp
            Me.C161_Kp = .C161_Kp
            Me.C180_Kp = .C180_Kp
            Me.C181c_Kp = .C181c_Kp
            Me.C181t_Kp = .C181t_Kp
            Me.C182_Kp = .C182_Kp
            Me.C183_Kp = .C183_Kp
            Me.Other_Kp = .Other_Kp
            ' Ke_Opt has no plain counterpart. The other 23 _Opt values mirror the _Kp list one
            ' for one and in the same order.
            Me.Ke_Opt = .Ke_Opt
            Me.CHO_A1_Kp_Opt = .CHO_A1_Kp_Opt
            Me.CHO_A2_Kp_Opt = .CHO_A2_Kp_Opt
            Me.CHO_A3_Kp_Opt = .CHO_A3_Kp_Opt
            Me.CHO_A4_Kp_Opt = .CHO_A4_Kp_Opt
            Me.CHO_B1_Kp_Opt = .CHO_B1_Kp_Opt
            Me.CHO_B2_Kp_Opt = .CHO_B2_Kp_Opt
            Me.CHO_B3_Kp_Opt = .CHO_B3_Kp_Opt
            Me.CHO_C_Kp_Opt = .CHO_C_Kp_Opt
            Me.Prot_A_Kp_Opt = .Prot_A_Kp_Opt
            Me.Prot_B1_Kp_Opt = .Prot_B1_Kp_Opt
            Me.Prot_B2_Kp_Opt = .Prot_B2_Kp_Opt
            Me.Prot_B3_Kp_Opt = .Prot_B3_Kp_Opt
            Me.Prot_C_Kp_Opt = .Prot_C_Kp_Opt
            Me.C120_Kp_Opt = .C120_Kp_Opt
            Me.C140_Kp_Opt = .C140_Kp_Opt
            Me.C160_Kp_Opt = .C160_Kp_Opt
            Me.C161_Kp_Opt = .C161_Kp_Opt
            Me.C180_Kp_Opt = .C180_Kp_Opt
            Me.C181c_Kp_Opt = .C181c_Kp_Opt
            Me.C181t_Kp_Opt = .C181t_Kp_Opt
            Me.C182_Kp_Opt = .C182_Kp_Opt
            Me.C183_Kp_Opt = .C183_Kp_Opt
            Me.Other_Kp_Opt = .Other_Kp_Opt
            ' These twelve Level_1 energies run beef, dairy, sheep, goats. That differs from the
            ' stored energy order of beef, dairy, goats, sheep, so pairing the two lists by
            ' position would mismatch the last six values.
            Me.NEm_Beef_Level_1 = .NEm_Beef_Level_1
            Me.NEg_Beef_Level_1 = .NEg_Beef_Level_1
            Me.NEl_Beef_Level_1 = .NEl_Beef_Level_1
            Me.NEm_Dairy_Level_1 = .NEm_Dairy_Level_1
            Me.NEg_Dairy_Level_1 = .NEg_Dairy_Level_1
            Me.NEl_Dairy_Level_1 = .NEl_Dairy_Level_1
            Me.NEm_Sheep_Level_1 = .NEm_Sheep_Level_1
            Me.NEg_Sheep_Level_1 = .NEg_Sheep_Level_1
            Me.NEl_Sheep_Level_1 = .NEl_Sheep_Level_1
            Me.NEm_Goats_Level_1 = .NEm_Goats_Level_1
            Me.NEg_Goats_Level_1 = .NEg_Goats_Level_1
            Me.NEl_Goats_Level_1 = .NEl_Goats_Level_1
            ' The condensed-tannin shares and RUPID are the last derived values copied before the
            ' flag.
            Me.SCT_DM = .SCT_DM
            Me.PCT_DM = .PCT_DM
            Me.FCT_DM = .FCT_DM
            Me.TDC_DM = .TDC_DM
            Me.RUPID = .RUPID
            ' The flag follows the source here, since the derived values travel with it. If the
            ' source had not finished its calculations, the copy holds the same unfinished values
            ' and says so.
            Me.isCalcDone = .isCalcDone
        End With

        ' A fresh ingredient starts with no quantity: all four amount and percent values are zero.
        ' A caller that needs a quantity must set these properties after construction.
        Me.DryMatterAmount = 0
        Me.DryMatterPercent = 0
        Me.AsFedAmount = 0
        Me.AsFedPercent = 0
        Me.Checked = False
        Me.OptMin = 0
        ' The bounds default to 0 and 100, while the parameterless constructor leaves OptMax at 0.
        ' An instance built that way and never given bounds has a zero upper limit.
        Me.OptMax = 100
    End Sub

    ''' <summary>
    ''' Backing field for Checked, defaulting to False. Both copying constructors also set it to
    ''' False explicitly.
    ''' </summary>
    Private _Checked As Boolean
    ''' <summary>
    ''' With this attribute, XmlSerializer writes the flag as an attribute on the ingredient's
    ''' element rather than as a child element. The same applies to the other six added properties
    ''' below.
    ''' </summary>
    <XmlAttributeAttribute()> _
    Public Property Checked() As Boolean
        Get
            Return Me._Checked
        End Get
        Set(ByVal Value As Boolean)
            Me._Checked = Value
        End Set
    End Property

    ''' <summary>
    ''' Amounts are Decimal while percents are Double. Arithmetic that mixes them produces Double,
    ''' so writing such a result back into an amount needs an explicit conversion under Option
    ''' Strict.
    ''' </summary>
    Private _DryMatterAmount As Decimal
    <XmlAttributeAttribute()> _
    Public Property DryMatterAmount() As Decimal
        Get
            Return Me._DryMatterAmount
        End Get
        Set(ByVal Value As Decimal)
            Me._DryMatterAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. Nothing here keeps the dry-matter percents of several ingredients summing
    ''' to any total.
    ''' </summary>
    Private _DryMatterPercent As Double
    <XmlAttributeAttribute()> _
    Public Property DryMatterPercent() As Double
        Get
            Return Me._DryMatterPercent
        End Get
        Set(ByVal Value As Double)
            Me._DryMatterPercent = Value
        End Set
    End Property

    ''' <summary>
    ''' Like DryMatterAmount, this is Decimal. It is independent of it, so setting one does not
    ''' update the other through any code shown here.
    ''' </summary>
    Private _AsFedAmount As Decimal
    <XmlAttributeAttribute()> _
    Public Property AsFedAmount() As Decimal
        Get
            Return Me._AsFedAmount
        End Get
        Set(ByVal Value As Decimal)
            Me._AsFedAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given, just as DryMatterPercent is. The setter accepts negative values and values
    ''' above 100 alike.
    ''' </summary>
    Private _AsFedPercent As Double
    <XmlAttributeAttribute()> _
    Public Property AsFedPercent() As Double
        Get
            Return Me._AsFedPercent
        End Get
        Set(ByVal Value As Double)
            Me._AsFedPercent = Value
        End Set
    End Property

    ''' <summary>
    ''' Lower bound for this ingredient. The setter accepts any Double, including one above OptMax,
    ''' so the ordering of the two bounds rests with the code that sets them.
    ''' </summary>
    Private _OptMin As Double
    <XmlAttributeAttribute()> _
    Public Property OptMin() As Double
        Get
            Return Me._OptMin
        End Get
        Set(ByVal Value As Double)
            Me._OptMin = Value
        End Set
    End Property

    ''' <summary>
    ''' Upper bound, set to 100 by the one-argument constructor, to the caller's value by the
    ''' seven-argument one, and left at 0 by the parameterless one or by XML reading without this
    ''' attribute.
    ''' </summary>
    Private _OptMax As Double
    <XmlAttributeAttribute()> _
    Public Property OptMax() As Double
        Get
            Return Me._OptMax
        End Get
        Set(ByVal Value As Double)
            Me._OptMax = Value
        End Set
    End Property

End Class
