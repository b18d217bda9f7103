' Turns a feed property name into the unit label shown beside its value. The name is matched first
' against the FeedLibrary_ constants in the outer Select Case, and only if none match, against
' string literals for derived ratio names such as "CHO_A1_DM"; the first matching Case wins and
' anything unmatched yields an empty string. Most labels are fixed text, but the price, net-energy
' and vitamin A, D and E cases build theirs from the current farm's unit settings by creating a
' RALRANIXGlobal and calling GetUnit_FeedPrice or GetUnit_Mass_Level_1. The method is Shared and
' holds no state between calls.
Option Strict Off


Partial Public Class CommonHelper

    ''' <summary>
    ''' Returns "" both for properties that carry no unit (TDNAdjFactor, PAF, Phi) and for names it
    ''' does not recognise, so a caller cannot tell these apart from the result alone.
    ''' </summary>
    Public Shared Function GetFeedPropertyUnit(ByVal feedProperty As String) As String

        ' Cases are tested top to bottom and only the first match runs, so a constant listed in
        ' two Cases would always get the earlier label.
        Select Case feedProperty

            Case FeedLibrary_UnitPrice
                ' A new RALRANIXGlobal is built on each call rather than held, so this Shared method
                ' keeps no farm setting between calls.
                Dim farmGlobal As New RALRANIXGlobal

                ' The label depends on the farm's unit system, so the same property can give
                ' different text on farms set to different units.
                Return GetUnit_FeedPrice(farmGlobal.Farm.Unit)

            Case FeedLibrary_DM

                ' This is the only percentage here given on an as-fed basis rather than as a share
                ' of another component.
                Return "% as fed"

            Case FeedLibrary_Concentrate

                Return "%"

            Case FeedLibrary_Forage

                Return "%"

            Case FeedLibrary_TDN_1X

                Return "%"

            ' All twelve net-energy constants, across beef, dairy, sheep and goats, share one
            ' label, so species does not change the unit.
            Case FeedLibrary_NEm_Beef, FeedLibrary_NEg_Beef, FeedLibrary_NEl_Beef, FeedLibrary_NEm_Dairy, FeedLibrary_NEg_Dairy, FeedLibrary_NEl_Dairy, FeedLibrary_NEm_Sheep, FeedLibrary_NEg_Sheep, FeedLibrary_NEl_Sheep, FeedLibrary_NEm_Goats, FeedLibrary_NEg_Goats, FeedLibrary_NEl_Goats

                Dim farmGlobal As New RALRANIXGlobal

                ' Energy per mass: the farm's EnergyUnit text, a slash, then the first-level mass
                ' label for the farm's unit system. For example, an EnergyUnit of "Mcal" with a
                ' mass label of "kg" gives "Mcal/kg".
                Return farmGlobal.Farm.EnergyUnit & "/" & GetUnit_Mass_Level_1(farmGlobal.Farm.Unit)

            Case FeedLibrary_TDNAdjFactor

                Return ""

            Case FeedLibrary_PAF

                Return ""

            Case FeedLibrary_Phi

                Return ""

            Case FeedLibrary_CPD

                Return "%"

            Case FeedLibrary_EED

                Return "%"

            Case FeedLibrary_RUP_1X

                Return "%"

            Case FeedLibrary_CP

                Return "% DM"

            Case FeedLibrary_SP

                ' Each label names the base its percentage is taken of: SP and NDIP are shares of
                ' CP, while NPN is a share of SP.
                Return "% CP"

            Case FeedLibrary_NPN

                Return "% SP"

            Case FeedLibrary_NDIP

                Return "% CP"

            Case FeedLibrary_ADIP

                Return "% CP"

            ' The short amino-acid names are given as a share of RUP, whereas the spelled-out
            ' Leucine, Isoleucine and Valine constants in the next Case are a share of CP; the two
            ' sets have separate Cases and different bases.
            Case FeedLibrary_Met, FeedLibrary_Lys, FeedLibrary_Arg, FeedLibrary_Thr, FeedLibrary_Leu, FeedLibrary_Ile, FeedLibrary_Val, FeedLibrary_His, FeedLibrary_Phe, FeedLibrary_Trp

                Return "% RUP"

            Case FeedLibrary_Leucine, FeedLibrary_Isoleucine, FeedLibrary_Valine

                Return "% CP"

            Case FeedLibrary_Acetic, FeedLibrary_Propionic, FeedLibrary_Butyric, FeedLibrary_Lactic, FeedLibrary_OtherOAs

                Return "% DM"

            Case FeedLibrary_Sugar, FeedLibrary_Starch, FeedLibrary_SF, FeedLibrary_NFC

                Return "% DM"

            Case FeedLibrary_NDF, FeedLibrary_ADF

                Return "% DM"

            Case FeedLibrary_Lignin

                Return "% NDF"

            Case FeedLibrary_peNDF

                Return "% NDF"

            Case FeedLibrary_EE

                Return "% DM"

            Case FeedLibrary_TFA

                Return "% EE"

            Case FeedLibrary_Glycerol

                Return "% DM"

            Case FeedLibrary_Pigment

                Return "% DM"

            ' Fatty acids are shares of TFA, which is a share of EE, which is in turn a share of
            ' DM, so these labels chain through three bases.
            Case FeedLibrary_C12_0, FeedLibrary_C14_0, FeedLibrary_C16_0, FeedLibrary_C16_1, FeedLibrary_C18_0, FeedLibrary_C18_1_Trans, FeedLibrary_C18_1_Cis, FeedLibrary_C18_2, FeedLibrary_C18_3, FeedLibrary_OtherLipid

                Return "% TFA"

            Case FeedLibrary_LipolysisRate

                Return "%/h"

            Case FeedLibrary_AdjFactor

                Return "%"

            ' Every _ID constant here, including the NL variants, is a plain percentage with no
            ' base component.
            Case FeedLibrary_EE_ID, FeedLibrary_C12_0_ID, FeedLibrary_C14_0_ID, FeedLibrary_C16_0_ID, FeedLibrary_C16_1_ID, FeedLibrary_C18_0_ID, FeedLibrary_C18_1_Trans_ID, FeedLibrary_C18_1_Cis_ID, FeedLibrary_C18_2_ID, FeedLibrary_C18_3_ID, FeedLibrary_Other_Lipids_ID, FeedLibrary_C12_0NL_ID, FeedLibrary_C14_0NL_ID, FeedLibrary_C16_0NL_ID, FeedLibrary_C16_1NL_ID, FeedLibrary_C18_0NL_ID, FeedLibrary_C18_1_TransNL_ID, FeedLibrary_C18_1_CisNL_ID, FeedLibrary_C18_2NL_ID, FeedLibrary_C18_3NL_ID, FeedLibrary_Other_LipidsNL_ID

                Return "%"

            ' Rate constants (_kd) are labelled percent per hour, while the matching _ID constants
            ' in the next Case are plain percentages.
            Case FeedLibrary_CHO_A1_kd, FeedLibrary_CHO_A2_kd, FeedLibrary_CHO_A3_kd, FeedLibrary_CHO_A4_kd, FeedLibrary_CHO_B1_kd, FeedLibrary_CHO_B2_kd, FeedLibrary_CHO_B3_kd, FeedLibrary_CHO_C_kd

                Return "%/h"

            Case FeedLibrary_CHO_A1_ID, FeedLibrary_CHO_A2_ID, FeedLibrary_CHO_A3_ID, FeedLibrary_CHO_A4_ID, FeedLibrary_CHO_B1_ID, FeedLibrary_CHO_B2_ID, FeedLibrary_CHO_B3_ID, FeedLibrary_CHO_C_ID

                Return "%"

            Case FeedLibrary_Prot_A_kd, FeedLibrary_Prot_B1_kd, FeedLibrary_Prot_B2_kd, FeedLibrary_Prot_B3_kd, FeedLibrary_Prot_C_kd

                Return "%/h"

            Case FeedLibrary_Prot_A_ID, FeedLibrary_Prot_B1_ID, FeedLibrary_Prot_B2_ID, FeedLibrary_Prot_B3_ID, FeedLibrary_Prot_C_ID

                Return "%"

            Case FeedLibrary_Ash, FeedLibrary_Ca, FeedLibrary_P, FeedLibrary_Mg, FeedLibrary_K, FeedLibrary_S, FeedLibrary_Cl, FeedLibrary_Na

                Return "% DM"

            Case FeedLibrary_Fe, FeedLibrary_Zn, FeedLibrary_Cu, FeedLibrary_Mn, FeedLibrary_Se, FeedLibrary_Co, FeedLibrary_I, FeedLibrary_Cr

                Return "ppm"

            ' A and D use "kIU" per mass unit while vitamin E below uses "IU", so the two labels
            ' differ by a factor of 1000 for the same mass.
            Case FeedLibrary_VitA, FeedLibrary_VitD

                Dim farmGlobal As New RALRANIXGlobal

                ' As in the energy case, the denominator comes from the farm's unit system rather
                ' than a fixed string.
                Return "kIU/" & GetUnit_Mass_Level_1(farmGlobal.Farm.Unit)

            Case FeedLibrary_VitE

                Dim farmGlobal As New RALRANIXGlobal

                Return "IU/" & GetUnit_Mass_Level_1(farmGlobal.Farm.Unit)

            Case FeedLibrary_Ash_ID

                Return "%"

            ' Bioavailability of every mineral and vitamin listed is a plain percentage, even for
            ' the trace minerals whose amounts are in ppm above.
            Case FeedLibrary_Ca_BioAvail,
                 FeedLibrary_P_BioAvail,
                 FeedLibrary_Mg_BioAvail,
                 FeedLibrary_K_BioAvail,
                 FeedLibrary_S_BioAvail,
                 FeedLibrary_Cl_BioAvail,
                 FeedLibrary_Na_BioAvail,
                 FeedLibrary_Fe_BioAvail,
                 FeedLibrary_Zn_BioAvail,
                 FeedLibrary_Cu_BioAvail,
                 FeedLibrary_Mn_BioAvail,
                 FeedLibrary_Se_BioAvail,
                 FeedLibrary_Co_BioAvail,
                 FeedLibrary_I_BioAvail,
                 FeedLibrary_Cr_BioAvail,
                 FeedLibrary_VitA_BioAvail,
                 FeedLibrary_VitD_BioAvail,
                 FeedLibrary_VitE_BioAvail

                Return "%"

            Case FeedLibrary_TCT

                Return "% DM"

            ' These fractions are shares of TCT, which is itself reported on a DM basis in the
            ' Case above.
            Case FeedLibrary_SCT,
                 FeedLibrary_PCT,
                 FeedLibrary_FCT

                Return "% TCT"

            Case FeedLibrary_Alkaloids,
                 FeedLibrary_Terpenoids,
                 FeedLibrary_ODC

                Return "% DM"

            Case Else

                ' Reached only when no constant matched, so a literal equal to one of the outer
                ' constants would never be tested here. In these literal names the text after the
                ' last underscore names the base ("_DM" gives "% DM", "_CHO" "% CHO", "_NFC" "%
                ' NFC", "_EE" "% EE", "_Ash" "% Ash"), except "CHO_Total", which is on a DM basis.
                Select Case feedProperty

                    Case "Acetic_NFC", "Propionic_NFC", "Butyric_NFC", "Lactic_NFC", "OtherOA_NFC", "Sugars_NFC", "Starch_NFC", "SF_NFC"

                        Return "% NFC"

                    Case "NDF_CHO"

                        Return "% CHO"

                    Case "Lignin_DM", "peNDF_DM"

                        Return "% DM"

                    Case "NFC_CHO"

                        Return "% CHO"

                    Case "AdjNDF_DM"

                        Return "% DM"

                    Case "AdjNDF_CHO"

                        Return "% CHO"

                    Case "CHO_Total"

                        Return "% DM"

                    Case "CHO_A1_DM", "CHO_A2_DM", "CHO_A3_DM", "CHO_A4_DM", "CHO_B1_DM", "CHO_B2_DM", "CHO_B3_DM", "CHO_C_DM"

                        Return "% DM"

                    Case "CHO_A1_CHO", "CHO_A2_CHO", "CHO_A3_CHO", "CHO_A4_CHO", "CHO_B1_CHO", "CHO_B2_CHO", "CHO_B3_CHO", "CHO_C_CHO"

                        Return "% CHO"

                    ' Only A1 through B3 have an NFC form in this list; "CHO_C_NFC" is not listed
                    ' and would reach Case Else and get "".
                    Case "CHO_A1_NFC", "CHO_A2_NFC", "CHO_A3_NFC", "CHO_A4_NFC", "CHO_B1_NFC", "CHO_B2_NFC", "CHO_B3_NFC"

                        Return "% NFC"

                    ' Only the B3 and C fractions have an NDF form.
                    Case "CHO_B3_NDF", "CHO_C_NDF"

                        Return "% NDF"

                    Case "SP_DM"

                        Return "% DM"

                    Case "NPN_CP"

                        Return "% CP"

                    Case "NPN_DM", "NDIP_DM", "ADIP_DM", "Leu_DM", "Ile_DM", "Val_DM"

                        Return "% DM"

                    Case "Prot_A_DM", "Prot_B1_DM", "Prot_B2_DM", "Prot_B3_DM", "Prot_C_DM"

                        Return "% DM"

                    Case "Prot_A_CP", "Prot_B1_CP", "Prot_B2_CP", "Prot_B3_CP", "Prot_C_CP"

                        Return "% CP"

                    Case "TFA_DM"

                        Return "% DM"

                    Case "Glycerol_EE", "Pigment_EE"

                        Return "% EE"

                    Case "C12_0_DM", "C14_0_DM", "C16_0_DM", "C16_1_DM", "C18_0_DM", "C18_1_c_DM", "C18_1_t_DM", "C18_2_DM", "C18_3_DM", "OtherLipids_DM"

                        Return "% DM"

                    Case "C12_0_EE", "C14_0_EE", "C16_0_EE", "C16_1_EE", "C18_0_EE", "C18_1_c_EE", "C18_1_t_EE", "C18_2_EE", "C18_3_EE", "OtherLipids_EE"

                        Return "% EE"

                    ' All fifteen minerals here are shares of ash, including the trace minerals
                    ' that the outer block reports in ppm.
                    Case "Ca_Ash", "P_Ash", "Mg_Ash", "K_Ash", "S_Ash", "Cl_Ash", "Na_Ash", "Fe_Ash", "Zn_Ash", "Cu_Ash", "Mn_Ash", "Se_Ash", "Co_Ash", "I_Ash", "Cr_Ash"

                        Return "% Ash"

                    Case "SCT_DM", "PCT_DM", "FCT_DM"

                        Return "% DM"

                    ' Any name not listed at either level ends here with an empty label rather
                    ' than an exception.
                    Case Else

                        Return ""

                End Select

        End Select

    End Function

End Class
