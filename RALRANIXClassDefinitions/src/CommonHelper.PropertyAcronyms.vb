' ****************************************************************************************************************************
' **** CLASS CommonHelper: Static class that contains common functions
' ****************************************************************************************************************************
Imports System.Management
Imports System.Reflection.Emit
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports CryptoRegLib.CryptoLib
Imports Microsoft.Win32
Imports RALRANIX.ClassDefinitions.RALRANIXConstants

Partial Public Class CommonHelper

    ''' <summary>
    ''' Converts a feed-property key string into the short label shown for it. The function is
    ''' shared and keeps no state. The key is first compared against the FeedLibrary_ constants. If
    ''' none matches, Case Else compares it against a second list of literal keys that end in a
    ''' suffix such as _DM, _CHO, _NFC, _NDF, _CP, _EE or _Ash, and that list drops the suffix from
    ''' the label. A key found in neither list is returned exactly as passed in, and because several
    ''' different keys share one label, a label cannot be turned back into a unique key.
    ''' </summary>
    Public Shared Function GetFeedPropertyAcronym(ByVal feedProperty As String) As String

        ' Cases are tested top to bottom and the first match wins. The FeedLibrary_ constants come
        ' from RALRANIXConstants. If two of them share a value, or one equals a literal in the inner
        ' list, only the earlier case is ever reached.
        Select Case feedProperty
            ' Each label is written out by hand rather than derived from the constant name, so
            ' labels do not always follow the names: UnitPrice yields "Feed Price", not "Unit
            ' Price". A renamed constant keeps its old label unless this text is changed too.
            Case FeedLibrary_FeedName
                Return "Feed Name"
            Case FeedLibrary_FeedType
                Return "Feed Type"
            Case FeedLibrary_UnitPrice
                Return "Feed Price"
            Case FeedLibrary_DM
                Return "DM"
            Case FeedLibrary_Concentrate
                Return "Concentrate"
            Case FeedLibrary_Forage
                Return "Forage"
            ' TDN_1X drops its "1X" and yields plain "TDN", whereas RUP_1X further down keeps it
            ' as "RUP 1X". A new _1X case has to choose one of these two styles explicitly.
            Case FeedLibrary_TDN_1X
                Return "TDN"
            Case FeedLibrary_PAF
                Return "PAF"
            Case FeedLibrary_Phi
                Return "Phi"
            Case FeedLibrary_CPD
                Return "CPD"
            Case FeedLibrary_EED
                Return "EED"
            ' Twelve cases follow: the prefixes NEm, NEg and NEl, each paired with Beef, Dairy,
            ' Sheep and Goats. Each label is the prefix, a space and the word, so NEg_Sheep gives
            ' "NEg Sheep". Adding another word means adding three cases here in the same pattern.
            Case FeedLibrary_NEm_Beef
                Return "NEm Beef"
            Case FeedLibrary_NEg_Beef
                Return "NEg Beef"
            Case FeedLibrary_NEl_Beef
                Return "NEl Beef"
            Case FeedLibrary_NEm_Dairy
                Return "NEm Dairy"
            Case FeedLibrary_NEg_Dairy
                Return "NEg Dairy"
            Case FeedLibrary_NEl_Dairy
                Return "NEl Dairy"
            Case FeedLibrary_NEm_Sheep
                Return "NEm Sheep"
            Case FeedLibrary_NEg_Sheep
                Return "NEg Sheep"
            Case FeedLibrary_NEl_Sheep
                Return "NEl Sheep"
            Case FeedLibrary_NEm_Goats
                Return "NEm Goats"
            Case FeedLibrary_NEg_Goats
                Return "NEg Goats"
            Case FeedLibrary_NEl_Goats
                Return "NEl Goats"
            Case FeedLibrary_RUP_1X
                Return "RUP 1X"
            ' TDNAdjFactor becomes "TDN x", while AdjFactor further down keeps the text
            ' "AdjFactor", so the two adjustment keys read differently on screen.
            Case FeedLibrary_TDNAdjFactor
                Return "TDN x"
            Case FeedLibrary_CP
                Return "CP"
            Case FeedLibrary_SP
                Return "SP"
            Case FeedLibrary_NPN
                Return "NPN"
            Case FeedLibrary_NDIP
                Return "NDIP"
            Case FeedLibrary_ADIP
                Return "ADIP"
            ' These keys return upper-case three-letter codes even though the constant names are
            ' mixed case; for example, Met gives "MET".
            Case FeedLibrary_Met
                Return "MET"
            Case FeedLibrary_Lys
                Return "LYS"
            Case FeedLibrary_Arg
                Return "ARG"
            Case FeedLibrary_Thr
                Return "THR"
            Case FeedLibrary_Leu
                Return "LEU"
            Case FeedLibrary_Ile
                Return "ILE"
            Case FeedLibrary_Val
                Return "VAL"
            Case FeedLibrary_His
                Return "HIS"
            Case FeedLibrary_Phe
                Return "PHE"
            Case FeedLibrary_Trp
                Return "TRP"
            ' Leucine, Isoleucine and Valine return the same texts as Leu, Ile and Val above. A
            ' label such as "LEU" can therefore come from either of two keys, and any lookup from
            ' label back to key would be ambiguous.
            Case FeedLibrary_Leucine
                Return "LEU"
            Case FeedLibrary_Isoleucine
                Return "ILE"
            Case FeedLibrary_Valine
                Return "VAL"
            ' Acetic gives the full word "Acetate", while Propionic, Butyric and Lactic give the
            ' shortened forms "Prop", "But" and "Lact". The literal keys in Case Else instead give
            ' "Propionate", "Butyrate" and "Lactate", so the label for the same item depends on
            ' which key a caller passes.
            Case FeedLibrary_Acetic
                Return "Acetate"
            Case FeedLibrary_Propionic
                Return "Prop"
            Case FeedLibrary_Butyric
                Return "But"
            Case FeedLibrary_Lactic
                Return "Lact"
            Case FeedLibrary_OtherOAs
                Return "OA"
            Case FeedLibrary_Sugar
                Return "Sugar"
            Case FeedLibrary_Starch
                Return "Starch"
            Case FeedLibrary_SF
                Return "SF"
            Case FeedLibrary_NFC
                Return "NFC"
            Case FeedLibrary_NDF
                Return "NDF"
            Case FeedLibrary_ADF
                Return "ADF"
            Case FeedLibrary_Lignin
                Return "Lignin"
            Case FeedLibrary_peNDF
                Return "peNDF"
            Case FeedLibrary_EE
                Return "EE"
            Case FeedLibrary_TFA
                Return "TFA"
            Case FeedLibrary_Glycerol
                Return "Glycerol"
            Case FeedLibrary_Pigment
                Return "Pigment"
            ' An underscore in the constant name becomes a colon in the label, and the Trans and
            ' Cis forms end in "t" and "c"; for example, C18_1_Trans gives "C18:1t".
            Case FeedLibrary_C12_0
                Return "C12:0"
            Case FeedLibrary_C14_0
                Return "C14:0"
            Case FeedLibrary_C16_0
                Return "C16:0"
            Case FeedLibrary_C16_1
                Return "C16:1"
            Case FeedLibrary_C18_0
                Return "C18:0"
            Case FeedLibrary_C18_1_Trans
                Return "C18:1t"
            Case FeedLibrary_C18_1_Cis
                Return "C18:1c"
            Case FeedLibrary_C18_2
                Return "C18:2"
            Case FeedLibrary_C18_3
                Return "C18:3"
            Case FeedLibrary_OtherLipid
                Return "Other Lipids"
            Case FeedLibrary_LipolysisRate
                Return "Lipolysis"
            Case FeedLibrary_AdjFactor
                Return "AdjFactor"
            ' From here each label is the matching label from the block above plus " ID", so
            ' C16_1_ID gives "C16:1 ID" and Other_Lipids_ID gives "Other Lipids ID".
            Case FeedLibrary_EE_ID
                Return "EE ID"
            Case FeedLibrary_C12_0_ID
                Return "C12:0 ID"
            Case FeedLibrary_C14_0_ID
                Return "C14:0 ID"
            Case FeedLibrary_C16_0_ID
                Return "C16:0 ID"
            Case FeedLibrary_C16_1_ID
                Return "C16:1 ID"
            Case FeedLibrary_C18_0_ID
                Return "C18:0 ID"
            Case FeedLibrary_C18_1_Trans_ID
                Return "C18:1t ID"
            Case FeedLibrary_C18_1_Cis_ID
                Return "C18:1c ID"
            Case FeedLibrary_C18_2_ID
                Return "C18:2 ID"
            Case FeedLibrary_C18_3_ID
                Return "C18:3 ID"
            Case FeedLibrary_Other_Lipids_ID
                Return "Other Lipids ID"
            ' The NL variants attach "NL" to the base label with no space and then add " ID". For
            ' example, C18_1_TransNL_ID gives "C18:1tNL ID" and Other_LipidsNL_ID gives "Other
            ' LipidsNL ID", so code that splits these labels on spaces sees "C18:1tNL" as one
            ' token.
            Case FeedLibrary_C12_0NL_ID
                Return "C12:0NL ID"
            Case FeedLibrary_C14_0NL_ID
                Return "C14:0NL ID"
            Case FeedLibrary_C16_0NL_ID
                Return "C16:0NL ID"
            Case FeedLibrary_C16_1NL_ID
                Return "C16:1NL ID"
            Case FeedLibrary_C18_0NL_ID
                Return "C18:0NL ID"
            Case FeedLibrary_C18_1_TransNL_ID
                Return "C18:1tNL ID"
            Case FeedLibrary_C18_1_CisNL_ID
                Return "C18:1cNL ID"
            Case FeedLibrary_C18_2NL_ID
                Return "C18:2NL ID"
            Case FeedLibrary_C18_3NL_ID
                Return "C18:3NL ID"
            Case FeedLibrary_Other_LipidsNL_ID
                Return "Other LipidsNL ID"
            ' In these CHO keys, underscores become spaces and the suffix kd is shown as "Kd" with
            ' a capital K, so CHO_B2_kd gives "CHO B2 Kd". The same eight fractions, A1 to A4, B1
            ' to B3 and C, repeat in the ID block that follows.
            Case FeedLibrary_CHO_A1_kd
                Return "CHO A1 Kd"
            Case FeedLibrary_CHO_A2_kd
                Return "CHO A2 Kd"
            Case FeedLibrary_CHO_A3_kd
                Return "CHO A3 Kd"
            Case FeedLibrary_CHO_A4_kd
                Return "CHO A4 Kd"
            Case FeedLibrary_CHO_B1_kd
                Return "CHO B1 Kd"
            Case FeedLibrary_CHO_B2_kd
                Return "CHO B2 Kd"
            Case FeedLibrary_CHO_B3_kd
                Return "CHO B3 Kd"
            Case FeedLibrary_CHO_C_kd
                Return "CHO C Kd"
            Case FeedLibrary_CHO_A1_ID
                Return "CHO A1 ID"
            Case FeedLibrary_CHO_A2_ID
                Return "CHO A2 ID"
            Case FeedLibrary_CHO_A3_ID
                Return "CHO A3 ID"
            Case FeedLibrary_CHO_A4_ID
                Return "CHO A4 ID"
            Case FeedLibrary_CHO_B1_ID
                Return "CHO B1 ID"
            Case FeedLibrary_CHO_B2_ID
                Return "CHO B2 ID"
            Case FeedLibrary_CHO_B3_ID
                Return "CHO B3 ID"
            Case FeedLibrary_CHO_C_ID
                Return "CHO C ID"
            ' Prot keys have five fractions, A, B1, B2, B3 and C, with no numbered A fractions.
            ' They appear first as Kd labels and then as ID labels, following the CHO pattern.
            Case FeedLibrary_Prot_A_kd
                Return "Prot A Kd"
            Case FeedLibrary_Prot_B1_kd
                Return "Prot B1 Kd"
            Case FeedLibrary_Prot_B2_kd
                Return "Prot B2 Kd"
            Case FeedLibrary_Prot_B3_kd
                Return "Prot B3 Kd"
            Case FeedLibrary_Prot_C_kd
                Return "Prot C Kd"
            Case FeedLibrary_Prot_A_ID
                Return "Prot A ID"
            Case FeedLibrary_Prot_B1_ID
                Return "Prot B1 ID"
            Case FeedLibrary_Prot_B2_ID
                Return "Prot B2 ID"
            Case FeedLibrary_Prot_B3_ID
                Return "Prot B3 ID"
            Case FeedLibrary_Prot_C_ID
                Return "Prot C ID"
            ' Each element key returns its bare symbol, the same text that follows FeedLibrary_ in
            ' the constant name; for example, Zn gives "Zn".
            Case FeedLibrary_Ash
                Return "Ash"
            Case FeedLibrary_Ca
                Return "Ca"
            Case FeedLibrary_P
                Return "P"
            Case FeedLibrary_Mg
                Return "Mg"
            Case FeedLibrary_K
                Return "K"
            Case FeedLibrary_S
                Return "S"
            Case FeedLibrary_Cl
                Return "Cl"
            Case FeedLibrary_Na
                Return "Na"
            Case FeedLibrary_Fe
                Return "Fe"
            Case FeedLibrary_Zn
                Return "Zn"
            Case FeedLibrary_Cu
                Return "Cu"
            Case FeedLibrary_Mn
                Return "Mn"
            Case FeedLibrary_Se
                Return "Se"
            Case FeedLibrary_Co
                Return "Co"
            Case FeedLibrary_I
                Return "I"
            Case FeedLibrary_Cr
                Return "Cr"
            ' VitA, VitD and VitE gain a space after "Vit", giving labels such as "Vit A".
            Case FeedLibrary_VitA
                Return "Vit A"
            Case FeedLibrary_VitD
                Return "Vit D"
            Case FeedLibrary_VitE
                Return "Vit E"
            ' Ash_ID sits ahead of the BioAvail block but follows the " ID" pattern, giving "Ash
            ' ID". Each BioAvail label is the label from the element or vitamin block above plus "
            ' BioAvail", so VitE_BioAvail becomes "Vit E BioAvail".
            Case FeedLibrary_Ash_ID
                Return "Ash ID"
            Case FeedLibrary_Ca_BioAvail
                Return "Ca BioAvail"
            Case FeedLibrary_P_BioAvail
                Return "P BioAvail"
            Case FeedLibrary_Mg_BioAvail
                Return "Mg BioAvail"
            Case FeedLibrary_K_BioAvail
                Return "K BioAvail"
            Case FeedLibrary_S_BioAvail
                Return "S BioAvail"
            Case FeedLibrary_Cl_BioAvail
                Return "Cl BioAvail"
            Case FeedLibrary_Na_BioAvail
                Return "Na BioAvail"
            Case FeedLibrary_Fe_BioAvail
                Return "Fe BioAvail"
            Case FeedLibrary_Zn_BioAvail
                Return "Zn BioAvail"
            Case FeedLibrary_Cu_BioAvail
                Return "Cu BioAvail"
            Case FeedLibrary_Mn_BioAvail
                Return "Mn BioAvail"
            Case FeedLibrary_Se_BioAvail
                Return "Se BioAvail"
            Case FeedLibrary_Co_BioAvail
                Return "Co BioAvail"
            Case FeedLibrary_I_BioAvail
                Return "I BioAvail"
            Case FeedLibrary_Cr_BioAvail
                Return "Cr BioAvail"
            Case FeedLibrary_VitA_BioAvail
                Return "Vit A BioAvail"
            Case FeedLibrary_VitD_BioAvail
                Return "Vit D BioAvail"
            Case FeedLibrary_VitE_BioAvail
                Return "Vit E BioAvail"
            ' These last outer cases return their names unchanged, and ODC is the final key
            ' matched by a constant.
            Case FeedLibrary_TCT
                Return "TCT"
            Case FeedLibrary_SCT
                Return "SCT"
            Case FeedLibrary_PCT
                Return "PCT"
            Case FeedLibrary_FCT
                Return "FCT"
            Case FeedLibrary_Alkaloids
                Return "Alkaloids"
            Case FeedLibrary_Terpenoids
                Return "Terpenoids"
            Case FeedLibrary_ODC
                Return "ODC"
            ' This branch is reached only when the key equals none of the constants above. The key
            ' then goes through the literal list below before it is handed back.
            Case Else
                ' Starting from the input means any key not listed below comes back unchanged. For
                ' example, "CHO_C_NFC" has no literal case, so unless some constant above equals
                ' it, it returns "CHO_C_NFC" rather than "CHO C".
                Dim acronym As String = feedProperty
                Select Case feedProperty
                    ' Each literal key is an item name plus a suffix, and the suffix is dropped,
                    ' so "CHO_A1_DM", "CHO_A1_CHO" and "CHO_A1_NFC" all give "CHO A1". A caller
                    ' that needs to show the suffix must add it itself. Under Option Compare
                    ' Binary, the Visual Basic default, a key must match exactly, including case.
                    Case "Acetic_NFC"
                        acronym = "Acetate"
                    Case "Propionic_NFC"
                        acronym = "Propionate"
                    Case "Butyric_NFC"
                        acronym = "Butyrate"
                    Case "Lactic_NFC"
                        acronym = "Lactate"
                    Case "OtherOA_NFC"
                        acronym = "OA"
                    Case "Sugars_NFC"
                        acronym = "Sugar"
                    Case "Starch_NFC"
                        acronym = "Starch"
                    Case "SF_NFC"
                        acronym = "SF"
                    ' NDF_CHO and NFC_CHO give "NDF" and "NFC", the same labels the outer NDF and
                    ' NFC constants produce.
                    Case "NDF_CHO"
                        acronym = "NDF"
                    Case "Lignin_DM"
                        acronym = "Lignin"
                    Case "peNDF_DM"
                        acronym = "peNDF"
                    Case "NFC_CHO"
                        acronym = "NFC"
                    ' Both suffixed forms of the AdjNDF key collapse to the one label "Adj NDF".
                    Case "AdjNDF_DM"
                        acronym = "Adj NDF"
                    Case "AdjNDF_CHO"
                        acronym = "Adj NDF"
                    ' CHO_Total has none of the listed suffixes, yet it still loses its second
                    ' part and gives "CHO".
                    Case "CHO_Total"
                        acronym = "CHO"
                    Case "CHO_A1_DM"
                        acronym = "CHO A1"
                    Case "CHO_A2_DM"
                        acronym = "CHO A2"
                    Case "CHO_A3_DM"
                        acronym = "CHO A3"
                    Case "CHO_A4_DM"
                        acronym = "CHO A4"
                    Case "CHO_B1_DM"
                        acronym = "CHO B1"
                    Case "CHO_B2_DM"
                        acronym = "CHO B2"
                    Case "CHO_B3_DM"
                        acronym = "CHO B3"
                    Case "CHO_C_DM"
                        acronym = "CHO C"
                    Case "CHO_A1_CHO"
                        acronym = "CHO A1"
                    Case "CHO_A2_CHO"
                        acronym = "CHO A2"
                    Case "CHO_A3_CHO"
                        acronym = "CHO A3"
                    Case "CHO_A4_CHO"
                        acronym = "CHO A4"
                    Case "CHO_B1_CHO"
                        acronym = "CHO B1"
                    Case "CHO_B2_CHO"
                        acronym = "CHO B2"
                    Case "CHO_B3_CHO"
                        acronym = "CHO B3"
                    Case "CHO_C_CHO"
                        acronym = "CHO C"
                    ' The _NFC suffix is listed for A1 to B3 only, and the _NDF suffix for B3 and
                    ' C only. Other combinations, such as CHO_A1_NDF, are not listed and fall
                    ' through unchanged.
                    Case "CHO_A1_NFC"
                        acronym = "CHO A1"
                    Case "CHO_A2_NFC"
                        acronym = "CHO A2"
                    Case "CHO_A3_NFC"
                        acronym = "CHO A3"
                    Case "CHO_A4_NFC"
                        acronym = "CHO A4"
                    Case "CHO_B1_NFC"
                        acronym = "CHO B1"
                    Case "CHO_B2_NFC"
                        acronym = "CHO B2"
                    Case "CHO_B3_NFC"
                        acronym = "CHO B3"
                    Case "CHO_B3_NDF"
                        acronym = "CHO B3"
                    Case "CHO_C_NDF"
                        acronym = "CHO C"
                    ' NPN_CP and NPN_DM both give "NPN". SP_DM, NDIP_DM and ADIP_DM give the same
                    ' labels as their outer constants.
                    Case "SP_DM"
                        acronym = "SP"
                    Case "NPN_CP"
                        acronym = "NPN"
                    Case "NPN_DM"
                        acronym = "NPN"
                    Case "NDIP_DM"
                        acronym = "NDIP"
                    Case "ADIP_DM"
                        acronym = "ADIP"
                    ' Prot fraction keys with the _DM and _CP suffixes map to identical labels, so
                    ' "Prot_B2_DM" and "Prot_B2_CP" both give "Prot B2".
                    Case "Prot_A_DM"
                        acronym = "Prot A"
                    Case "Prot_B1_DM"
                        acronym = "Prot B1"
                    Case "Prot_B2_DM"
                        acronym = "Prot B2"
                    Case "Prot_B3_DM"
                        acronym = "Prot B3"
                    Case "Prot_C_DM"
                        acronym = "Prot C"
                    Case "Prot_A_CP"
                        acronym = "Prot A"
                    Case "Prot_B1_CP"
                        acronym = "Prot B1"
                    Case "Prot_B2_CP"
                        acronym = "Prot B2"
                    Case "Prot_B3_CP"
                        acronym = "Prot B3"
                    Case "Prot_C_CP"
                        acronym = "Prot C"
                    ' TFA appears only with _DM, and Glycerol and Pigment only with _EE. Any other
                    ' pairing, such as "TFA_EE", comes back unchanged.
                    Case "TFA_DM"
                        acronym = "TFA"
                    Case "Glycerol_EE"
                        acronym = "Glycerol"
                    Case "Pigment_EE"
                        acronym = "Pigment"
                    ' In these literal keys the C18_1 forms carry a lower-case c or t between
                    ' underscores, as in "C18_1_c_DM", where the constant names use the words
                    ' Trans and Cis. Both spellings end in the same "C18:1c" or "C18:1t" label,
                    ' and the list repeats the same ten labels for the _DM and _EE suffixes.
                    Case "C12_0_DM"
                        acronym = "C12:0"
                    Case "C14_0_DM"
                        acronym = "C14:0"
                    Case "C16_0_DM"
                        acronym = "C16:0"
                    Case "C16_1_DM"
                        acronym = "C16:1"
                    Case "C18_0_DM"
                        acronym = "C18:0"
                    Case "C18_1_c_DM"
                        acronym = "C18:1c"
                    Case "C18_1_t_DM"
                        acronym = "C18:1t"
                    Case "C18_2_DM"
                        acronym = "C18:2"
                    Case "C18_3_DM"
                        acronym = "C18:3"
                    Case "OtherLipids_DM"
                        acronym = "Other Lipids"
                    Case "C12_0_EE"
                        acronym = "C12:0"
                    Case "C14_0_EE"
                        acronym = "C14:0"
                    Case "C16_0_EE"
                        acronym = "C16:0"
                    Case "C16_1_EE"
                        acronym = "C16:1"
                    Case "C18_0_EE"
                        acronym = "C18:0"
                    Case "C18_1_c_EE"
                        acronym = "C18:1c"
                    Case "C18_1_t_EE"
                        acronym = "C18:1t"
                    Case "C18_2_EE"
                        acronym = "C18:2"
                    Case "C18_3_EE"
                        acronym = "C18:3"
                    Case "OtherLipids_EE"
                        acronym = "Other Lipids"
                    ' Keys with the _Ash suffix reduce to the element symbol, the same label the
                    ' outer element constants give. No Vit key with an _Ash suffix is listed, so
                    ' such a key comes back unchanged.
                    Case "Ca_Ash"
                        acronym = "Ca"
                    Case "P_Ash"
                        acronym = "P"
                    Case "Mg_Ash"
                        acronym = "Mg"
                    Case "K_Ash"
                        acronym = "K"
                    Case "S_Ash"
                        acronym = "S"
                    Case "Cl_Ash"
                        acronym = "Cl"
                    Case "Na_Ash"
                        acronym = "Na"
                    Case "Fe_Ash"
                        acronym = "Fe"
                    Case "Zn_Ash"
                        acronym = "Zn"
                    Case "Cu_Ash"
                        acronym = "Cu"
                    Case "Mn_Ash"
                        acronym = "Mn"
                    Case "Se_Ash"
                        acronym = "Se"
                    Case "Co_Ash"
                        acronym = "Co"
                    Case "I_Ash"
                        acronym = "I"
                    Case "Cr_Ash"
                        acronym = "Cr"
                    ' Only SCT, PCT and FCT have _DM keys, so "TCT_DM" is not listed here and
                    ' comes back unchanged.
                    Case "SCT_DM"
                        acronym = "SCT"
                    Case "PCT_DM"
                        acronym = "PCT"
                    Case "FCT_DM"
                        acronym = "FCT"
                End Select
                ' Returns either the label set by a literal case or, when none matched, the
                ' original feedProperty.
                Return acronym
        End Select

    End Function

End Class
