' Looks up the display format for a feed library column by its name, so that numeric columns can
' show values rounded to a fixed number of decimals. The single shared function keeps no state and
' needs no setup or call order, so it can be called from anywhere at any time. Every listed column
' name gets the same custom numeric pattern. Any other name gets an empty string, which leaves the
' caller's own default formatting in place.
Imports System.Windows.Forms
Imports RALRANIX.ClassDefinitions.ClassDefinitions
Imports RALRANIX.ClassDefinitions.SimTables


Partial Public Class CommonHelper
#Region "Property Database and Other Constants"




#End Region

#Region "Feed Library Column Format Helper"
    ''' <summary>
    ''' Returns a .NET custom numeric format string for the given column name. The result depends
    ''' only on the argument, so repeated calls with the same name always give the same answer. The
    ''' match is against the column name constants brought in by the imported namespaces, so
    ''' renaming one of those constants changes which columns match here. A column that is added to
    ''' the feed library but not to the list below silently gets no format rather than causing an
    ''' error.
    ''' </summary>
    Public Shared Function GetFeedLibColumnFormat(ByVal columnName As String) As String

        ' The string comparison follows the project's Option Compare setting, so whether letter
        ' case matters is decided there and not here. The first matching Case wins, but because
        ' only one Case returns a pattern, two constants with the same value would still give the
        ' same result.
        Select Case columnName

            ' Every nutrient, energy, rate, digestibility, fatty acid, mineral, vitamin,
            ' bioavailability and rank column in this list shares one format. To give a column a
            ' different precision, move its constant into a new Case with its own pattern. Leaving
            ' it here as well would hide the new Case, because the first match wins.
            Case FeedLibrary_CP _
                , FeedLibrary_SP _
                , FeedLibrary_NPN _
                , FeedLibrary_NDIP _
                , FeedLibrary_TDN_1X _
                , FeedLibrary_NEm_Beef _
                , FeedLibrary_NEg_Beef _
                , FeedLibrary_NEl_Beef _
                , FeedLibrary_NEm_Dairy _
                , FeedLibrary_NEg_Dairy _
                , FeedLibrary_NEl_Dairy _
                , FeedLibrary_NEm_Sheep _
                , FeedLibrary_NEg_Sheep _
                , FeedLibrary_NEl_Sheep _
                , FeedLibrary_NEm_Goats _
                , FeedLibrary_NEg_Goats _
                , FeedLibrary_NEl_Goats _
                , FeedLibrary_TDNAdjFactor _
                , FeedLibrary_ADIP _
                , FeedLibrary_Prot_A_kd _
                , FeedLibrary_Prot_B1_kd _
                , FeedLibrary_Prot_B2_kd _
                , FeedLibrary_Prot_B3_kd _
                , FeedLibrary_Prot_C_kd _
                , FeedLibrary_Prot_A_ID _
                , FeedLibrary_Prot_B1_ID _
                , FeedLibrary_Prot_B2_ID _
                , FeedLibrary_Prot_B3_ID _
                , FeedLibrary_Prot_C_ID _
                , FeedLibrary_Met _
                , FeedLibrary_Lys _
                , FeedLibrary_Arg _
                , FeedLibrary_Thr _
                , FeedLibrary_Leu _
                , FeedLibrary_Ile _
                , FeedLibrary_Val _
                , FeedLibrary_His _
                , FeedLibrary_Phe _
                , FeedLibrary_Trp _
                , FeedLibrary_Leucine _
                , FeedLibrary_Isoleucine _
                , FeedLibrary_Valine _
                , FeedLibrary_Acetic _
                , FeedLibrary_Propionic _
                , FeedLibrary_Lactic _
                , FeedLibrary_Butyric _
                , FeedLibrary_OtherOAs _
                , FeedLibrary_Sugar _
                , FeedLibrary_Starch _
                , FeedLibrary_SF _
                , FeedLibrary_NFC _
                , FeedLibrary_NDF _
                , FeedLibrary_ADF _
                , FeedLibrary_Lignin _
                , FeedLibrary_peNDF _
                , FeedLibrary_CHO_A1_kd _
                , FeedLibrary_CHO_A2_kd _
                , FeedLibrary_CHO_A3_kd _
                , FeedLibrary_CHO_A4_kd _
                , FeedLibrary_CHO_B1_kd _
                , FeedLibrary_CHO_B2_kd _
                , FeedLibrary_CHO_B3_kd _
                , FeedLibrary_CHO_C_kd _
                , FeedLibrary_CHO_A1_ID _
                , FeedLibrary_CHO_A2_ID _
                , FeedLibrary_CHO_A3_ID _
                , FeedLibrary_CHO_A4_ID _
                , FeedLibrary_CHO_B1_ID _
                , FeedLibrary_CHO_B2_ID _
                , FeedLibrary_CHO_B3_ID _
                , FeedLibrary_CHO_C_ID _
                , FeedLibrary_EE _
                , FeedLibrary_TFA _
                , FeedLibrary_Glycerol _
                , FeedLibrary_Pigment _
                , FeedLibrary_C12_0 _
                , FeedLibrary_C14_0 _
                , FeedLibrary_C16_0 _
                , FeedLibrary_C16_1 _
                , FeedLibrary_C18_0 _
                , FeedLibrary_C18_1_Trans _
                , FeedLibrary_C18_1_Cis _
                , FeedLibrary_C18_2 _
                , FeedLibrary_C18_3 _
                , FeedLibrary_OtherLipid _
                , FeedLibrary_LipolysisRate _
                , FeedLibrary_AdjFactor _
                , FeedLibrary_EE_ID _
                , FeedLibrary_C12_0_ID _
                , FeedLibrary_C14_0_ID _
                , FeedLibrary_C16_0_ID _
                , FeedLibrary_C16_1_ID _
                , FeedLibrary_C18_0_ID _
                , FeedLibrary_C18_1_Trans_ID _
                , FeedLibrary_C18_1_Cis_ID _
                , FeedLibrary_C18_2_ID _
                , FeedLibrary_C18_3_ID _
                , FeedLibrary_Other_Lipids_ID _
                , FeedLibrary_C12_0NL_ID _
                , FeedLibrary_C14_0NL_ID _
                , FeedLibrary_C16_0NL_ID _
                , FeedLibrary_C16_1NL_ID _
                , FeedLibrary_C18_0NL_ID _
                , FeedLibrary_C18_1_TransNL_ID _
                , FeedLibrary_C18_1_CisNL_ID _
                , FeedLibrary_C18_2NL_ID _
                , FeedLibrary_C18_3NL_ID _
                , FeedLibrary_Other_LipidsNL_ID _
                , FeedLibrary_Ash _
                , FeedLibrary_Ca _
                , FeedLibrary_P _
                , FeedLibrary_Mg _
                , FeedLibrary_K _
                , FeedLibrary_S _
                , FeedLibrary_Cl _
                , FeedLibrary_Na _
                , FeedLibrary_Fe _
                , FeedLibrary_Zn _
                , FeedLibrary_Cu _
                , FeedLibrary_Mn _
                , FeedLibrary_Se _
                , FeedLibrary_Co _
                , FeedLibrary_I _
                , FeedLibrary_Cr _
                , FeedLibrary_VitA _
                , FeedLibrary_VitD _
                , FeedLibrary_VitE _
                , FeedLibrary_Ash_ID _
                , FeedLibrary_Ca_BioAvail _
                , FeedLibrary_P_BioAvail _
                , FeedLibrary_Mg_BioAvail _
                , FeedLibrary_K_BioAvail _
                , FeedLibrary_S_BioAvail _
                , FeedLibrary_Cl_BioAvail _
                , FeedLibrary_Na_BioAvail _
                , FeedLibrary_Fe_BioAvail _
                , FeedLibrary_Zn_BioAvail _
                , FeedLibrary_Cu_BioAvail _
                , FeedLibrary_Mn_BioAvail _
                , FeedLibrary_Se_BioAvail _
                , FeedLibrary_Co_BioAvail _
                , FeedLibrary_I_BioAvail _
                , FeedLibrary_Cr_BioAvail _
                , FeedLibrary_VitA_BioAvail _
                , FeedLibrary_VitD_BioAvail _
                , FeedLibrary_VitE_BioAvail _
                , FeedLibrary_Rank
                ' The pattern shows at least one integer digit and up to three decimal places, and
                ' it drops trailing zeros. For example, 12.5 shows as "12.5", 0.12345 shows as
                ' "0.123", 3.0 shows as "3", and 1.23456 rounds to "1.235". The decimal separator
                ' comes from the current culture.
                Return "0.###"

            ' Names that are not in the list, such as text or identifier columns, fall through to
            ' this branch.
            Case Else
                ' An empty format string applies no custom pattern. A value formatted with it uses
                ' the general numeric format, so the caller can assign the result without first
                ' checking for a special case.
                Return ""

        End Select
    End Function


#End Region

End Class
