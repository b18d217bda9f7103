' Classifies feed-library entry names into nutrient categories and turns each category into a
' display color. GetFeedLibColorCode always calls GetFeedItemType first, so the color follows the
' category and never the raw name. Both methods rely on the same Nutrients category constants: one
' produces them and the other matches on them. An entry name that has no Case in GetFeedItemType
' gets the empty string and is then colored white. So a new entry shows a category color only
' after its name is added to one of the groups.
Option Explicit On

Imports Microsoft.Win32
Imports ADODB
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Math
Imports RALRANIX.Tools

Partial Public Class CommonHelper

	''' <summary>
	''' Returns one of the Nutrients category strings for a FeedLibrary_* entry name, or the empty
	''' string when the name matches no Case. Each name is compared as a whole string against the
	''' constants, in the order the Cases are written.
	''' </summary>
	Public Shared Function GetFeedItemType(feedItemName As String) As String

		' Every branch, including Case Else, assigns this variable, so it always holds a value at
		' the Return.
		Dim feedItemType As String

		' VB Select Case runs only the first Case that matches. If two FeedLibrary_* constants
		' ever share the same value, the earlier group decides the category and the later Case is
		' never reached.
		Select Case feedItemName

			' Protein group, covering the _kd and _ID fraction entries and the short-name entries.
			' The short and long forms (Leu/Leucine, Ile/Isoleucine, Val/Valine) are separate
			' constants and both map to Protein, so a rename must keep both Cases.
			Case FeedLibrary_CP
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_SP
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_NPN
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_NDIP
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_ADIP
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_A_kd
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_B1_kd
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_B2_kd
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_B3_kd
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_C_kd
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_A_ID
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_B1_ID
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_B2_ID
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_B3_ID
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Prot_C_ID
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Met
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Lys
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Arg
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Thr
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Leu
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Ile
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Val
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_His
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Phe
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Trp
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Leucine
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Isoleucine
				feedItemType = Nutrients.Nutrient_Protein
			Case FeedLibrary_Valine
				feedItemType = Nutrients.Nutrient_Protein

			' Carbohydrate group. Acetic, Propionic, Lactic, Butyric and OtherOAs are placed here
			' and not with the lipids, so they take the carbohydrate color. The _kd and _ID
			' entries cover the same fractions, A1 to A4, B1 to B3 and C, and a new fraction needs
			' both Cases.
			Case FeedLibrary_Acetic
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_Propionic
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_Lactic
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_Butyric
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_OtherOAs
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_Sugar
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_Starch
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_SF
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_NFC
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_NDF
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_ADF
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_Lignin
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_peNDF
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_A1_kd
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_A2_kd
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_A3_kd
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_A4_kd
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_B1_kd
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_B2_kd
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_B3_kd
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_C_kd
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_A1_ID
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_A2_ID
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_A3_ID
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_A4_ID
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_B1_ID
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_B2_ID
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_B3_ID
				feedItemType = Nutrients.Nutrient_CarboHydrate
			Case FeedLibrary_CHO_C_ID
				feedItemType = Nutrients.Nutrient_CarboHydrate

			' Lipid group, with each fatty-acid entry in up to three forms: plain, _ID and NL_ID.
			' A fatty acid added with only one form will return "" for the others.
			Case FeedLibrary_EE
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_TFA
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_Glycerol
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_Pigment
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C12_0
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C14_0
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C16_0
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C16_1
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_0
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_1_Trans
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_1_Cis
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_2
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_3
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_OtherLipid
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_LipolysisRate
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_AdjFactor
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_EE_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C12_0_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C14_0_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C16_0_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C16_1_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_0_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_1_Trans_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_1_Cis_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_2_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_3_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_Other_Lipids_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C12_0NL_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C14_0NL_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C16_0NL_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C16_1NL_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_0NL_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_1_TransNL_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_1_CisNL_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_2NL_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_C18_3NL_ID
				feedItemType = Nutrients.Nutrient_Lipid
			Case FeedLibrary_Other_LipidsNL_ID
				feedItemType = Nutrients.Nutrient_Lipid

			' Mineral group, which also holds the VitA, VitD and VitE entries and every _BioAvail
			' entry. Vitamins therefore report the Mineral category and share its color.
			Case FeedLibrary_Ash
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Ca
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_P
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Mg
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_K
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_S
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Cl
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Na
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Fe
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Zn
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Cu
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Mn
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Se
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Co
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_I
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Cr
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_VitA
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_VitD
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_VitE
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Ash_ID
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Ca_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_P_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Mg_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_K_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_S_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Cl_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Na_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Fe_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Zn_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Cu_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Mn_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Se_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Co_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_I_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_Cr_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_VitA_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_VitD_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral
			Case FeedLibrary_VitE_BioAvail
				feedItemType = Nutrients.Nutrient_Mineral


			' Descriptive fields (ID, name, type, price) fall into Feed_Desc together with DM,
			' Concentrate and Forage below, so all seven share one category.
			Case FeedLibrary_FeedID
				feedItemType = Nutrients.Feed_Desc
			Case FeedLibrary_FeedName
				feedItemType = Nutrients.Feed_Desc
			Case FeedLibrary_FeedType
				feedItemType = Nutrients.Feed_Desc
			Case FeedLibrary_UnitPrice
				feedItemType = Nutrients.Feed_Desc

			Case FeedLibrary_DM
				feedItemType = Nutrients.Feed_Desc
			Case FeedLibrary_Concentrate
				feedItemType = Nutrients.Feed_Desc
			Case FeedLibrary_Forage
				feedItemType = Nutrients.Feed_Desc

			' Level0 group, covering the TDN and RUP entries, the NEm/NEg/NEl entries for each of
			' the four species suffixes, and the adjustment and discount entries after them.
			Case FeedLibrary_TDN_1X
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_RUP_1X
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEm_Beef
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEg_Beef
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEl_Beef
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEm_Dairy
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEg_Dairy
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEl_Dairy
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEm_Sheep
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEg_Sheep
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEl_Sheep
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEm_Goats
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEg_Goats
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_NEl_Goats
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_TDNAdjFactor
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_PAF
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_Phi
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_CPD
				feedItemType = Nutrients.Nutrient_Level0
			Case FeedLibrary_EED
				feedItemType = Nutrients.Nutrient_Level0

			' Defensive_Compounds group with seven entries. It is the last explicit group before
			' the fallback.
			Case FeedLibrary_TCT
				feedItemType = Nutrients.Defensive_Compounds
			Case FeedLibrary_SCT
				feedItemType = Nutrients.Defensive_Compounds
			Case FeedLibrary_PCT
				feedItemType = Nutrients.Defensive_Compounds
			Case FeedLibrary_FCT
				feedItemType = Nutrients.Defensive_Compounds
			Case FeedLibrary_Alkaloids
				feedItemType = Nutrients.Defensive_Compounds
			Case FeedLibrary_Terpenoids
				feedItemType = Nutrients.Defensive_Compounds
			Case FeedLibrary_ODC
				feedItemType = Nutrients.Defensive_Compounds

			' Any name not listed above lands here. That includes a name spelled or cased
			' differently from its constant, whenever the comparison is case-sensitive. Callers
			' can test for "" to spot an unclassified name, and GetFeedLibColorCode turns "" into
			' white through its own Case Else.
			Case Else
				feedItemType = ""
		End Select

		' There is a single exit point, and the result is the category constant itself.
		' GetFeedLibColorCode can therefore compare it directly against the same Nutrients
		' constants.
		Return feedItemType

	End Function

	''' <summary>
	''' Returns the color for a feed-library entry in two steps: name to category through
	''' GetFeedItemType, then category to color. Example: FeedLibrary_Ca gives Nutrient_Mineral,
	''' which gives Color.Wheat. FeedLibrary_Lys gives Nutrient_Protein, which gives
	''' Color.LightPink.
	''' </summary>
	Public Shared Function GetFeedLibColorCode(feedItemName As String) As System.Drawing.Color

		' A Color is a structure, so this starts as the empty Color value. Every branch below
		' overwrites it, so that empty value is never returned.
		Dim cellBackColor As System.Drawing.Color
		' The category lookup is done once per call and reused for the match below. Changing a
		' name's group in GetFeedItemType changes its color here with no edit to this method.
		Dim FeedItemType As String = CommonHelper.GetFeedItemType(feedItemName)

		' This matches only the seven category constants that GetFeedItemType can return. Any
		' other string, including "", falls to Case Else.
		Select Case FeedItemType

			' Feed_Desc and the Case Else fallback both give Color.White. A descriptive field and
			' an unrecognised name therefore look the same, and the color alone cannot tell them
			' apart.
			Case Nutrients.Feed_Desc
				cellBackColor = Color.White
			' Each of the remaining categories gets its own distinct color, so no two categories
			' share a color except the white pair above.
			Case Nutrients.Nutrient_Level0
				cellBackColor = Color.LightGray
			Case Nutrients.Nutrient_Protein
				cellBackColor = Color.LightPink
			Case Nutrients.Nutrient_CarboHydrate
				cellBackColor = Color.LightYellow
			Case Nutrients.Nutrient_Lipid
				cellBackColor = Color.PaleTurquoise
			Case Nutrients.Nutrient_Mineral
				cellBackColor = Color.Wheat
			Case Nutrients.Defensive_Compounds
				cellBackColor = Color.LightSalmon
			' Reached when the name was not classified, for example FeedLibrary_X missing from
			' GetFeedItemType. It keeps the result a valid, visible color instead of the empty
			' Color value.
			Case Else
				cellBackColor = Color.White
		End Select

		' Returned by value, and every path reaches this line with a named color assigned.
		Return cellBackColor

	End Function

End Class
