' Turns an internal feed-property key into a short human-readable label through one shared
' function on the partial CommonHelper class. The key is first compared against named FeedLibrary_
' constants. Only if none of them matches is it compared against a second set of literal key
' strings such as "CHO_A1_DM" or "Ca_Ash". A key that matches neither set is handed back
' unchanged, so an unknown key still yields text instead of an error. No state is kept between
' calls, so callers need no setup and may call it in any order.
Option Strict Off
Option Explicit On

Imports RALRANIX
Imports System.Math
Imports CryptoRegLib
Imports System.Management

Partial Public Class CommonHelper

    ''' <summary>
    ''' Shared, so callers reach it as CommonHelper.GetFeedPropertyDescription without an instance.
    ''' It returns the label of the first matching case, or feedProperty itself when nothing
    ''' matches: "Ca_Ash" gives "Calcium" and "MyColumn" gives "MyColumn". Many keys share one
    ''' label, for example FeedLibrary_Leu and FeedLibrary_Leucine both give "Leucine", so a label
    ''' cannot be turned back into a single key. A caller that needs the key later must keep it next
    ''' to the label.
    ''' </summary>
    Public Shared Function GetFeedPropertyDescription(feedProperty As String) As String
        ' Cases are tested from top to bottom and the first match returns at once. If two
        ' FeedLibrary_ constants ever held the same string, only the earlier label could be
        ' reached, so a new constant that reuses an existing value hides the later case without
        ' any error.
        Select Case feedProperty
            ' The FeedLibrary_ names are not declared in this file. This Select compares against
            ' their values, so renaming a constant is harmless but changing its value changes
            ' which label a stored key receives.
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
            ' Labels are free text for display; editing one changes what users see but not which
            ' key matches.
            Case FeedLibrary_TDN_1X
                Return "Total Digestible Nutrients"
            Case FeedLibrary_PAF
                Return "Processing Adjustment Factor"
            Case FeedLibrary_Phi
                Return "NDF to Lignin surface area factor"
            Case FeedLibrary_CPD
                Return "CP digestibility for animal-based feedstuffs"
            Case FeedLibrary_EED
                Return "EE digestibility for fat-based feedstuffs"
            ' The net energy cases repeat maintenance, growth and lactation for four species, with
            ' the species in parentheses so otherwise identical labels stay distinct.
            Case FeedLibrary_NEm_Beef
                Return "Net Energy Maintenance (Beef)"
            Case FeedLibrary_NEg_Beef
                Return "Net Energy Growth (Beef)"
            Case FeedLibrary_NEl_Beef
                Return "Net Energy Lactation (Beef)"
            Case FeedLibrary_NEm_Dairy
                Return "Net Energy Maintenance (Dairy)"
            Case FeedLibrary_NEg_Dairy
                Return "Net Energy Growth (Dairy)"
            Case FeedLibrary_NEl_Dairy
                Return "Net Energy Lactation (Dairy)"
            Case FeedLibrary_NEm_Sheep
                Return "Net Energy Maintenance (Sheep)"
            Case FeedLibrary_NEg_Sheep
                Return "Net Energy Growth (Sheep)"
            Case FeedLibrary_NEl_Sheep
                Return "Net Energy Lactation (Sheep)"
            Case FeedLibrary_NEm_Goats
                Return "Net Energy Maintenance (Goats)"
            Case FeedLibrary_NEg_Goats
                Return "Net Energy Growth (Goats)"
            Case FeedLibrary_NEl_Goats
                Return "Net Energy Lactation (Goats)"
            Case FeedLibrary_RUP_1X
                Return "Rumen Undegraded Protein 1X"
            Case FeedLibrary_TDNAdjFactor
                Return "TDN L1 Multiplier"
            Case FeedLibrary_CP
                Return "Crude Protein"
            Case FeedLibrary_SP
                Return "Soluble Protein"
            Case FeedLibrary_NPN
                Return "Non-Protein N"
            Case FeedLibrary_NDIP
                Return "NDF Insoluble Protein"
            Case FeedLibrary_ADIP
                Return "ADF Insoluble Protein"
            Case FeedLibrary_Met
                Return "Methionine"
            Case FeedLibrary_Lys
                Return "Lysine"
            Case FeedLibrary_Arg
                Return "Arginine"
            Case FeedLibrary_Thr
                Return "Threonine"
            Case FeedLibrary_Leu
                Return "Leucine"
            Case FeedLibrary_Ile
                Return "Isoleucine"
            Case FeedLibrary_Val
                Return "Valine"
            Case FeedLibrary_His
                Return "Histidine"
            Case FeedLibrary_Phe
                Return "Phenylalanine"
            Case FeedLibrary_Trp
                Return "Tryptophan"
            ' These three long-name constants return the same text as FeedLibrary_Leu,
            ' FeedLibrary_Ile and FeedLibrary_Val above, so two different keys display
            ' identically.
            Case FeedLibrary_Leucine
                Return "Leucine"
            Case FeedLibrary_Isoleucine
                Return "Isoleucine"
            Case FeedLibrary_Valine
                Return "Valine"
            ' Keys named for the acids are shown under the anion names. The literal keys
            ' "Acetic_NFC" through "Lactic_NFC" in the second tier use the same wording.
            Case FeedLibrary_Acetic
                Return "Acetate" 'Acetate
            Case FeedLibrary_Propionic
                Return "Propionate" 'Propionate
            Case FeedLibrary_Butyric
                Return "Butyrate" 'Butyrate
            Case FeedLibrary_Lactic
                Return "Lactate" 'Lactate
            Case FeedLibrary_OtherOAs
                Return "Other Organic Acids"
            Case FeedLibrary_Sugar
                Return "Sugars" 'Sugar
            Case FeedLibrary_Starch
                Return "Starch"
            Case FeedLibrary_SF
                Return "Soluble Fiber" 'Soluble Fiber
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
                Return "Ether Extract"
            Case FeedLibrary_TFA
                Return "Fatty Acids" 'TFA
            Case FeedLibrary_Glycerol
                Return "Glycerol"
            Case FeedLibrary_Pigment
                Return "Pigments"
            Case FeedLibrary_C12_0
                Return "Lauric acid"
            Case FeedLibrary_C14_0
                Return "Myristic acid"
            Case FeedLibrary_C16_0
                Return "Palmitic acid"
            Case FeedLibrary_C16_1
                Return "Palmitoleic acid"
            Case FeedLibrary_C18_0
                Return "Stearic acid"
            ' Both plain oleic keys return the same text with no cis or trans marker. The _ID and
            ' NL_ID constants and the literal "_c_" and "_t_" keys further down add "(Cis)" or
            ' "(Trans)", so only those variants can be told apart by label.
            Case FeedLibrary_C18_1_Trans
                Return "Oleic acid"
            Case FeedLibrary_C18_1_Cis
                Return "Oleic acid"
            Case FeedLibrary_C18_2
                Return "Linoleic acid"
            Case FeedLibrary_C18_3
                Return "Linolenic acid"
            Case FeedLibrary_OtherLipid
                Return "Other Lipids" 'Other Lipids
            Case FeedLibrary_LipolysisRate
                Return "Lipolysis"
            Case FeedLibrary_AdjFactor
                Return "Lipolysis Adjustment"
            ' This _ID key keeps "ID" in its label, unlike the fatty-acid _ID keys that follow.
            Case FeedLibrary_EE_ID
                Return "EE ID"
            ' The _ID group and the NL_ID group below reuse the base fatty-acid names. A key, its
            ' _ID form and its NL_ID form therefore show the same text: FeedLibrary_C16_0,
            ' FeedLibrary_C16_0_ID and FeedLibrary_C16_0NL_ID all give "Palmitic acid".
            Case FeedLibrary_C12_0_ID
                Return "Lauric acid"
            Case FeedLibrary_C14_0_ID
                Return "Myristic acid"
            Case FeedLibrary_C16_0_ID
                Return "Palmitic acid"
            Case FeedLibrary_C16_1_ID
                Return "Palmitoleic acid"
            Case FeedLibrary_C18_0_ID
                Return "Stearic acid"
            Case FeedLibrary_C18_1_Trans_ID
                Return "Oleic acid (Trans)"
            Case FeedLibrary_C18_1_Cis_ID
                Return "Oleic acid (Cis)"
            Case FeedLibrary_C18_2_ID
                Return "Linoleic acid"
            Case FeedLibrary_C18_3_ID
                Return "Linolenic acid"
            Case FeedLibrary_Other_Lipids_ID
                Return "Other Lipids"
            Case FeedLibrary_C12_0NL_ID
                Return "Lauric acid"
            Case FeedLibrary_C14_0NL_ID
                Return "Myristic acid"
            Case FeedLibrary_C16_0NL_ID
                Return "Palmitic acid"
            Case FeedLibrary_C16_1NL_ID
                Return "Palmitoleic acid"
            Case FeedLibrary_C18_0NL_ID
                Return "Stearic acid"
            Case FeedLibrary_C18_1_TransNL_ID
                Return "Oleic acid (Trans)"
            Case FeedLibrary_C18_1_CisNL_ID
                Return "Oleic acid (Cis)"
            Case FeedLibrary_C18_2NL_ID
                Return "Linoleic acid"
            Case FeedLibrary_C18_3NL_ID
                Return "Linolenic acid"
            Case FeedLibrary_Other_LipidsNL_ID
                Return "Other Lipids"
            ' The _kd group and the _ID group below both reduce to the bare fraction name, such as
            ' "CHO A1". The suffix does not appear in the label.
            Case FeedLibrary_CHO_A1_kd
                Return "CHO A1"
            Case FeedLibrary_CHO_A2_kd
                Return "CHO A2"
            Case FeedLibrary_CHO_A3_kd
                Return "CHO A3"
            Case FeedLibrary_CHO_A4_kd
                Return "CHO A4"
            Case FeedLibrary_CHO_B1_kd
                Return "CHO B1"
            Case FeedLibrary_CHO_B2_kd
                Return "CHO B2"
            Case FeedLibrary_CHO_B3_kd
                Return "CHO B3"
            Case FeedLibrary_CHO_C_kd
                Return "CHO C"
            Case FeedLibrary_CHO_A1_ID
                Return "CHO A1"
            Case FeedLibrary_CHO_A2_ID
                Return "CHO A2"
            Case FeedLibrary_CHO_A3_ID
                Return "CHO A3"
            Case FeedLibrary_CHO_A4_ID
                Return "CHO A4"
            Case FeedLibrary_CHO_B1_ID
                Return "CHO B1"
            Case FeedLibrary_CHO_B2_ID
                Return "CHO B2"
            Case FeedLibrary_CHO_B3_ID
                Return "CHO B3"
            Case FeedLibrary_CHO_C_ID
                Return "CHO C"
            ' Protein fractions are labelled by kind of nitrogen rather than by letter. B2 and B3
            ' both give "Insoluble N" here and in every _ID, _DM and _CP variant, so the label
            ' does not separate the two fractions.
            Case FeedLibrary_Prot_A_kd
                Return "Non Amino N"
            Case FeedLibrary_Prot_B1_kd
                Return "Amino N"
            Case FeedLibrary_Prot_B2_kd
                Return "Insoluble N"
            Case FeedLibrary_Prot_B3_kd
                Return "Insoluble N"
            Case FeedLibrary_Prot_C_kd
                Return "Unavailable N"
            Case FeedLibrary_Prot_A_ID
                Return "Non Amino N"
            Case FeedLibrary_Prot_B1_ID
                Return "Amino N"
            Case FeedLibrary_Prot_B2_ID
                Return "Insoluble N"
            Case FeedLibrary_Prot_B3_ID
                Return "Insoluble N"
            Case FeedLibrary_Prot_C_ID
                Return "Unavailable N"
            ' Mineral keys return full element names. The "_Ash" literal keys in the second tier
            ' return the same names, so "Ca_Ash" and FeedLibrary_Ca both show "Calcium".
            Case FeedLibrary_Ash
                Return "Ash"
            Case FeedLibrary_Ca
                Return "Calcium"
            Case FeedLibrary_P
                Return "Phosphorous"
            Case FeedLibrary_Mg
                Return "Magnesium"
            Case FeedLibrary_K
                Return "Potassium"
            Case FeedLibrary_S
                Return "Sulfur"
            Case FeedLibrary_Cl
                Return "Chlorine"
            Case FeedLibrary_Na
                Return "Sodium"
            Case FeedLibrary_Fe
                Return "Iron"
            Case FeedLibrary_Zn
                Return "Zinc"
            Case FeedLibrary_Cu
                Return "Copper"
            Case FeedLibrary_Mn
                Return "Manganese"
            Case FeedLibrary_Se
                Return "Selenium"
            Case FeedLibrary_Co
                Return "Cobalt"
            Case FeedLibrary_I
                Return "Iodine"
            Case FeedLibrary_Cr
                Return "Chromium"
            Case FeedLibrary_VitA
                Return "Vitamin A"
            Case FeedLibrary_VitD
                Return "Vitamin D"
            Case FeedLibrary_VitE
                Return "Vitamin E"
            ' Like the EE key above, this _ID key keeps "ID" in its label.
            Case FeedLibrary_Ash_ID
                Return "Ash ID"
            ' Bioavailability labels use the element symbol, "Ca BioAvail" rather than "Calcium
            ' BioAvail", which keeps them separate from the mineral labels above.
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
                Return "VitA BioAvail"
            Case FeedLibrary_VitD_BioAvail
                Return "VitD BioAvail"
            Case FeedLibrary_VitE_BioAvail
                Return "VitE BioAvail"
            ' Tannin and defensive-compound keys. SCT, PCT and FCT reappear as "_DM" literal keys
            ' near the end with identical labels; TCT has no such literal.
            Case FeedLibrary_TCT
                Return "Total Condensed Tannins"
            Case FeedLibrary_SCT
                Return "Soluble Condensed Tannins"
            Case FeedLibrary_PCT
                Return "Protein-bound Condensed Tannins"
            Case FeedLibrary_FCT
                Return "Fiber-bound Condensed Tannins"
            Case FeedLibrary_Alkaloids
                Return "Alkaloids"
            Case FeedLibrary_Terpenoids
                Return "Terpenoids"
            Case FeedLibrary_ODC
                Return "Other Defensive Compounds"
            ' Second tier, reached only when feedProperty equals none of the constants above. A
            ' literal listed below is never used if some constant already holds the same string,
            ' because the outer Select returns first.
            Case Else
                ' Compares the same value again, now against fixed string literals, using whatever
                ' Option Compare mode the project sets. A caller key that differs in spelling, or
                ' in case under binary comparison, gets the key itself back instead of a label.
                Select Case feedProperty
                    ' Literal keys have the form base_suffix. The label is the base nutrient's
                    ' name and the suffix is dropped, so "Acetic_NFC" gives "Acetate", the same
                    ' text as FeedLibrary_Acetic.
                    Case "Acetic_NFC"
                        Return "Acetate"
                    Case "Propionic_NFC"
                        Return "Propionate"
                    Case "Butyric_NFC"
                        Return "Butyrate"
                    Case "Lactic_NFC"
                        Return "Lactate"
                    Case "OtherOA_NFC"
                        Return "Other Organic Acids"
                    Case "Sugars_NFC"
                        Return "Sugars"
                    Case "Starch_NFC"
                        Return "Starch"
                    Case "SF_NFC"
                        Return "Soluble Fiber"
                    ' "NDF_CHO" and "NFC_CHO" show the same labels as FeedLibrary_NDF and
                    ' FeedLibrary_NFC.
                    Case "NDF_CHO"
                        Return "NDF"
                    Case "Lignin_DM"
                        Return "Lignin"
                    Case "peNDF_DM"
                        Return "peNDF"
                    Case "NFC_CHO"
                        Return "NFC"
                    ' Both adjusted NDF keys produce one label. This is the only place the word
                    ' "Adjusted" separates a label from plain "NDF".
                    Case "AdjNDF_DM"
                        Return "Adjusted NDF"
                    Case "AdjNDF_CHO"
                        Return "Adjusted NDF"
                    ' The total key is shown as bare "CHO", without the word Total.
                    Case "CHO_Total"
                        Return "CHO"
                    ' The _DM, _CHO and _NFC groups map each fraction to the same "CHO xx" text as
                    ' the kd and ID constants. Up to five differently suffixed keys can therefore
                    ' produce "CHO A1".
                    Case "CHO_A1_DM"
                        Return "CHO A1"
                    Case "CHO_A2_DM"
                        Return "CHO A2"
                    Case "CHO_A3_DM"
                        Return "CHO A3"
                    Case "CHO_A4_DM"
                        Return "CHO A4"
                    Case "CHO_B1_DM"
                        Return "CHO B1"
                    Case "CHO_B2_DM"
                        Return "CHO B2"
                    Case "CHO_B3_DM"
                        Return "CHO B3"
                    Case "CHO_C_DM"
                        Return "CHO C"
                    ' The _CHO group mirrors the _DM group above key for key; "CHO_C_CHO" gives
                    ' "CHO C" just as "CHO_C_DM" does.
                    Case "CHO_A1_CHO" ' CHO fraction A1
                        Return "CHO A1"
                    Case "CHO_A2_CHO" ' CHO fraction A2
                        Return "CHO A2"
                    Case "CHO_A3_CHO" ' CHO fraction A3
                        Return "CHO A3"
                    Case "CHO_A4_CHO" ' CHO fraction A4
                        Return "CHO A4"
                    Case "CHO_B1_CHO" ' CHO fraction B1
                        Return "CHO B1"
                    Case "CHO_B2_CHO" ' CHO fraction B2
                        Return "CHO B2"
                    Case "CHO_B3_CHO" ' CHO fraction B3
                        Return "CHO B3"
                    Case "CHO_C_CHO" ' CHO fraction C
                        Return "CHO C"
                    ' The _NFC group lists fractions A1 through B3 only. "CHO_C_NFC" is not a case
                    ' here, so that exact key would come back unchanged from the final branch.
                    Case "CHO_A1_NFC" ' CHO fraction A1
                        Return "CHO A1"
                    Case "CHO_A2_NFC" ' CHO fraction A2
                        Return "CHO A2"
                    Case "CHO_A3_NFC" ' CHO fraction A3
                        Return "CHO A3"
                    Case "CHO_A4_NFC" ' CHO fraction A4
                        Return "CHO A4"
                    Case "CHO_B1_NFC" ' CHO fraction B1
                        Return "CHO B1"
                    Case "CHO_B2_NFC" ' CHO fraction B2
                        Return "CHO B2"
                    Case "CHO_B3_NFC" ' CHO fraction B3
                        Return "CHO B3"
                    ' B3 and C also have "_NDF" keys. "CHO_B3_NDF" gives "CHO B3", the same as
                    ' "CHO_B3_NFC" just above.
                    Case "CHO_B3_NDF" ' CHO fraction B3
                        Return "CHO B3"
                    Case "CHO_C_NDF" ' CHO fraction C
                        Return "CHO C"
                    ' Protein-related literals. "NPN_CP" and "NPN_DM" share "Non-Protein N",
                    ' matching FeedLibrary_NPN.
                    Case "SP_DM"
                        Return "Soluble Protein"
                    Case "NPN_CP"
                        Return "Non-Protein N"
                    Case "NPN_DM"
                        Return "Non-Protein N" 'NPN_DM
                    Case "NDIP_DM"
                        Return "NDF Insoluble Protein" 'NDIP_DM
                    Case "ADIP_DM"
                        Return "ADF Insoluble Protein" 'ADIP_DM
                    ' "Prot_xx_DM" and "Prot_xx_CP" reuse the nitrogen labels of the
                    ' FeedLibrary_Prot constants; for example "Prot_B3_CP" gives "Insoluble N".
                    Case "Prot_A_DM"
                        Return "Non Amino N"
                    Case "Prot_B1_DM"
                        Return "Amino N"
                    Case "Prot_B2_DM"
                        Return "Insoluble N"
                    Case "Prot_B3_DM"
                        Return "Insoluble N"
                    Case "Prot_C_DM"
                        Return "Unavailable N"
                    Case "Prot_A_CP" ' Protein
                        Return "Non Amino N"
                    Case "Prot_B1_CP" ' Protein
                        Return "Amino N"
                    Case "Prot_B2_CP" ' Protein
                        Return "Insoluble N"
                    Case "Prot_B3_CP" ' Protein
                        Return "Insoluble N"
                    Case "Prot_C_CP" ' Protein
                        Return "Unavailable N"
                    ' Lipid literals follow: "TFA_DM" uses the plural "Fatty Acids", and
                    ' "Glycerol_EE" and "Pigment_EE" match the FeedLibrary_Glycerol and
                    ' FeedLibrary_Pigment labels.
                    Case "TFA_DM"
                        Return "Fatty Acids" 'TFA_DM
                    Case "Glycerol_EE"
                        Return "Glycerol" 'Glycerol
                    Case "Pigment_EE"
                        Return "Pigments" 'Pigment_EE
                    ' In the _DM fatty-acid keys, "_c_" or "_t_" in the key chooses "(Cis)" or
                    ' "(Trans)"; for example "C18_1_t_DM" gives "Oleic acid (Trans)".
                    Case "C12_0_DM"
                        Return "Lauric acid"
                    Case "C14_0_DM"
                        Return "Myristic acid"
                    Case "C16_0_DM"
                        Return "Palmitic acid"
                    Case "C16_1_DM"
                        Return "Palmitoleic acid"
                    Case "C18_0_DM"
                        Return "Stearic acid"
                    Case "C18_1_c_DM"
                        Return "Oleic acid (Cis)"
                    Case "C18_1_t_DM"
                        Return "Oleic acid (Trans)"
                    Case "C18_2_DM"
                        Return "Linoleic acid"
                    Case "C18_3_DM"
                        Return "Linolenic acid"
                    Case "OtherLipids_DM"
                        Return "Other Lipids" 'OtherLipids_DM
                    ' The _EE keys repeat the _DM labels one for one, so "C18_2_EE" and "C18_2_DM"
                    ' both give "Linoleic acid".
                    Case "C12_0_EE"
                        Return "Lauric acid"
                    Case "C14_0_EE"
                        Return "Myristic acid"
                    Case "C16_0_EE"
                        Return "Palmitic acid"
                    Case "C16_1_EE"
                        Return "Palmitoleic acid"
                    Case "C18_0_EE"
                        Return "Stearic acid"
                    Case "C18_1_c_EE"
                        Return "Oleic acid (Cis)"
                    Case "C18_1_t_EE"
                        Return "Oleic acid (Trans)"
                    Case "C18_2_EE"
                        Return "Linoleic acid"
                    Case "C18_3_EE"
                        Return "Linolenic acid"
                    Case "OtherLipids_EE"
                        Return "Other Lipids" 'OtherLipids_EE
                    ' The _Ash keys cover the same fifteen minerals as the FeedLibrary_ mineral
                    ' constants, in the same order and with the same names. No vitamin key has an
                    ' "_Ash" form.
                    Case "Ca_Ash"
                        Return "Calcium"
                    Case "P_Ash"
                        Return "Phosphorous"
                    Case "Mg_Ash"
                        Return "Magnesium"
                    Case "K_Ash"
                        Return "Potassium"
                    Case "S_Ash"
                        Return "Sulfur"
                    Case "Cl_Ash"
                        Return "Chlorine"
                    Case "Na_Ash"
                        Return "Sodium"
                    Case "Fe_Ash"
                        Return "Iron"
                    Case "Zn_Ash"
                        Return "Zinc"
                    Case "Cu_Ash"
                        Return "Copper"
                    Case "Mn_Ash"
                        Return "Manganese"
                    Case "Se_Ash"
                        Return "Selenium"
                    Case "Co_Ash"
                        Return "Cobalt"
                    Case "I_Ash"
                        Return "Iodine"
                    Case "Cr_Ash"
                        Return "Chromium"
                    ' Only the three bound and soluble tannin fractions have "_DM" literals.
                    ' "TCT_DM" would fall through and come back unchanged.
                    Case "SCT_DM"
                        Return "Soluble Condensed Tannins" 'SCT_DM
                    Case "PCT_DM"
                        Return "Protein-bound Condensed Tannins" 'PCT_DM
                    Case "FCT_DM"
                        Return "Fiber-bound Condensed Tannins" 'FCT_DM
                    ' Final fallback for any key matched by neither tier. Returning the input
                    ' means the caller always receives displayable text, namely the raw key, so
                    ' unlabelled keys still show up on screen without an error being raised.
                    Case Else
                        ' The value is returned as received, not trimmed or reformatted, so
                        ' "CHO_C_NFC" comes back as "CHO_C_NFC".
                        Return feedProperty
                End Select
        End Select
    End Function

End Class
