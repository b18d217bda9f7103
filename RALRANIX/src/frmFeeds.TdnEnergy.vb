' Estimates feed energy values from the composition figures typed into the feed form and writes
' each result back as formatted, colour-coded text. calc_Weiss builds a TDN figure from fibre,
' protein, fat and ash inputs and scales it by a discount percentage. When the map's selected node
' carries a StageInfo, calc_Weiss also turns that TDN into maintenance, gain and lactation energy
' for beef, dairy, sheep and goats, converted to the farm's weight and energy units. calc_TDNRef
' derives crude fibre and NFE and evaluates the Harris and Kearl regression sets. The LostFocus
' handlers validate an edited acid percentage, store it on the current feed and rerun dependent
' calculations in a fixed order.
Option Strict Off
Option Explicit On

Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.ClassDefinitions
Imports System.Globalization
Imports System.Resources
Imports System.Drawing.Color

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form
#Region "Methods"
    
    ''' <summary>
    ''' Reads its inputs from the text boxes, computes TDN, and shows it both unscaled and after the
    ''' discount factor. Net energy is then filled only for a positive adjusted TDN while a
    ''' StageInfo node is selected. In every other case those twelve boxes are set to zero.
    ''' </summary>
    Private Sub calc_Weiss()
        Dim objGlobal As New RALRANIXGlobal
        ' Pounds per kilogram. Dividing by this turns a per-kilogram energy value into a per-pound
        ' one.
        Dim unitHelper As Decimal = CommonHelper.Convert_KgToLb(1D)
        Dim res As Double

        ' This multiplier is applied only to the net energy outputs. TDN is shown without any unit
        ' conversion.
        Dim mfFeedConv As Decimal = 1

        If objGlobal.Farm IsNot Nothing AndAlso objGlobal.Farm.Unit = CommonHelper.Unit_English Then
            mfFeedConv = 1 / unitHelper
        End If
        ' The energy conversion is applied to the value already adjusted for English units, so
        ' both conversions can combine.
        If objGlobal.Farm IsNot Nothing AndAlso objGlobal.Farm.EnergyUnit = EnergyUnit_MJ Then
            mfFeedConv = Convert_McalToMJ(mfFeedConv)
        End If

        Try
            ' Prefixing "0" lets an empty box parse as 0 and ".5" parse as "0.5". Text that still
            ' cannot be parsed throws and ends up in the Catch below. Such text includes a leading
            ' minus sign, which becomes "0-5".
            Dim NDFDM As Double = System.Convert.ToDouble(ToPoint("0" & txtNDFDM.Text), System.Globalization.CultureInfo.InvariantCulture)
            Dim NDIPDM As Double = System.Convert.ToDouble(ToPoint("0" & txtNDIPDM.Text), System.Globalization.CultureInfo.InvariantCulture)
            Dim CPDM As Double = System.Convert.ToDouble(ToPoint("0" & txtCPDM.Text), System.Globalization.CultureInfo.InvariantCulture)
            Dim EEDM As Double = System.Convert.ToDouble(ToPoint("0" & txtEEDM.Text), System.Globalization.CultureInfo.InvariantCulture)
            Dim AshDM As Double = System.Convert.ToDouble(ToPoint("0" & txtAshDM.Text), System.Globalization.CultureInfo.InvariantCulture)
            Dim ligninDM As Double = System.Convert.ToDouble(ToPoint("0" & txtLigninDM.Text), System.Globalization.CultureInfo.InvariantCulture)
            Dim forage As Double = System.Convert.ToDouble(ToPoint("0" & txtForage.Text), System.Globalization.CultureInfo.InvariantCulture)
            Dim adCP As Double = System.Convert.ToDouble(ToPoint("0" & txtADIPCP.Text), System.Globalization.CultureInfo.InvariantCulture)
            ' The discount is entered as a percentage, so 95 becomes a factor of 0.95.
            Dim df As Double = System.Convert.ToDouble(ToPoint("0" & NumericUpDown2.Value), System.Globalization.CultureInfo.InvariantCulture) / 100
            Dim paf As Double = System.Convert.ToDouble(ToPoint("0" & txtPAF_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture)
            Dim phi As Double = System.Convert.ToDouble(ToPoint("0" & txtPhi_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture)
            ' Both eed and cpd are fractions. A nonzero value in either box changes which fat,
            ' protein and TDN formulas are used below.
            Dim eed As Double = System.Convert.ToDouble(ToPoint("0" & txtEED_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture) / 100
            Dim cpd As Double = System.Convert.ToDouble(ToPoint("0" & txtCPD_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture) / 100
            Dim dcp As Double = 0
            Dim dcl As Double = 0
            Dim ufat As Double = 0
            Dim mcp As Double = 0
            Dim idcf As Double = 0

            Dim sinfo As New StageInfo

            ' With eed set, the fat term is 2.25*eed*EEDM; for example, 0.9 and 4 give 8.1.
            ' Otherwise one unit is taken off EEDM when it is above 1, so 3 gives 4.5 and 0.8
            ' gives 1.8.
            If eed > 0 Then
                dcl = 2.25 * eed * EEDM
            Else
                If EEDM > 1 Then
                    dcl = 2.25 * (EEDM - 1)
                Else
                    dcl = 2.25 * EEDM
                End If

            End If
            ' With CPDM 16 and adCP 10, a forage share above 50 gives 16*exp(-0.12) ≈ 14.19. A
            ' forage share of 50 or less uses the linear form, 16*0.96 = 15.36.
            If cpd > 0 Then
                dcp = cpd * CPDM
            Else
                If forage > 50 Then
                    dcp = CPDM * Math.Exp(-0.012 * adCP)
                Else
                    dcp = CPDM * (1 - 0.004 * adCP)
                End If

            End If

            ' With adCP 10 and CPDM 16, the base term is 1.6. It becomes 1.12 when forage is above
            ' 50 and 0.64 otherwise.
            If forage > 50 Then
                ufat = 0.7 * (adCP * CPDM / 100)
            Else
                ufat = 0.4 * (adCP * CPDM / 100)
            End If

            ' The idcf > 0 guard keeps the lignin ratio from dividing by zero or raising a
            ' negative base to a fractional power. Example: NDF 40, NDIP 3, ufat 1.12 and lignin 5
            ' with phi 1 give idcf 38.12. The ratio^(2/3) is ≈ 0.258, so mcp ≈ 0.75*33.12*0.742 ≈
            ' 18.43.
            idcf = NDFDM - NDIPDM + ufat
            If idcf > 0 Then
                mcp = 0.75 * (idcf - ligninDM) * (1 - phi * (ligninDM / idcf) ^ (2 / 3))
            Else
                mcp = 0
            End If

            res = 0
            ' eed takes precedence over cpd. In that branch TDN comes from the fat term alone, and
            ' the protein and fibre terms are ignored.
            If eed > 0 Then
                res = dcl - 1.4
            ElseIf cpd > 0 Then
                res = 0.98 * (100 - CPDM - EEDM - AshDM) + dcp + dcl - 4.13
            Else
                res = 0.98 * (100 - idcf - CPDM - EEDM - AshDM + ufat) * paf + dcp + dcl + mcp - 7
            End If
            ' The unscaled TDN is shown before the discount is applied, so the form displays both
            ' figures.
            With txtTDN_SolnLevel_1_Original
                .Text = Format(res, FeedNavFields_FormatString)
                .ForeColor = GetColor(res)
            End With

            ' For example, 70 with a factor of 0.95 gives an adjusted TDN of 66.5. All net energy
            ' values below start from this adjusted figure.
            res = res * df

            With txtTDN_SolnLevel_1_Adjusted
                .Text = Format(res, FeedNavFields_FormatString)
                .ForeColor = GetColor(res)
            End With

            If res > 0 Then
                ' The node tag's type is checked by comparing type names, using the freshly
                ' created sinfo only as a template. The cast that follows then replaces sinfo with
                ' the selected node's data.
                If frmMap.CurrentNode IsNot Nothing AndAlso frmMap.CurrentNode.Tag IsNot Nothing AndAlso frmMap.CurrentNode.Tag.GetType().Name = sinfo.GetType().Name Then
                    sinfo = CType(frmMap.CurrentNode.Tag, StageInfo)


                    ' Continuing the example, a TDN of 66.5 gives an intake of 2.932. That makes
                    ' NE 2.404.
                    Dim intake As Double = (res * 4.409) / 100

                    Dim NE As Double = intake * 0.82


                    ' This cubic gives the maintenance value. For NE 2.404 it evaluates to ≈ 3.293
                    ' - 0.798 + 0.146 - 1.12 ≈ 1.521.
                    Dim Val As Double = 1.37 * NE - 0.138 * NE ^ 2 + 0.0105 * NE ^ 3 - 1.12
                    ' The 1.12 ionophore factor is applied only to the maintenance values of each
                    ' species, never to gain or lactation.
                    If sinfo.IsIonophorePresent Then
                        Val = Val * 1.12
                    End If
                    With txtNemBeef_soln_1
                        .Text = Format(Val * mfFeedConv, FeedNavFields_FormatString)
                        ' Text shows the unit-converted value, while the colour comes from the
                        ' unconverted value. The conversion factor is positive, so both share a
                        ' sign.
                        .ForeColor = GetColor(Val)
                    End With

                    ' The gain cubic uses the same NE without any ionophore factor. For NE 2.404
                    ' it gives ≈ 0.928.
                    Val = 1.42 * NE - 0.174 * NE ^ 2 + 0.0122 * NE ^ 3 - 1.65

                    With txtNegBeef_soln_1
                        .Text = Format(Val * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val)
                    End With

                    ' Beef lactation is 0.644 times the 0.82-based NE.
                    Dim Val2 As Double = NE * 0.644

                    With txtNelBeef_soln_1
                        .Text = Format(Val2 * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val2)
                    End With

                    ' Dairy switches to a linear NE, for example 2.932*1.01 - 0.45 ≈ 2.511, which
                    ' gives lactation ≈ 1.617. This NE stays in use for dairy maintenance and gain
                    ' below.
                    NE = intake * 1.01 - 0.45
                    Val2 = NE * 0.644

                    With txtNelDairy_soln_1
                        .Text = Format(Val2 * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val2)
                    End With
                    ' When the stage has days in milk, dairy maintenance takes the lactation
                    ' value. The ionophore factor is still applied afterwards.
                    If sinfo.DaysMilk > 0 Then

                        Val = Val2
                    Else
                        Val = 1.37 * NE - 0.138 * NE ^ 2 + 0.0105 * NE ^ 3 - 1.12
                    End If
                    If sinfo.IsIonophorePresent Then
                        Val = Val * 1.12
                    End If
                    With txtNemDairy_soln_1
                        .Text = Format(Val * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val)
                    End With

                    Val = 1.42 * NE - 0.174 * NE ^ 2 + 0.0122 * NE ^ 3 - 1.65

                    With txtNegDairy_soln_1
                        .Text = Format(Val * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val)
                    End With

                    ' NE must be reset here because the dairy block overwrote it. Without the
                    ' reset, sheep would inherit the dairy NE.
                    NE = intake * 0.82
                    Val = 1.37 * NE - 0.138 * NE ^ 2 + 0.0105 * NE ^ 3 - 1.12
                    If sinfo.IsIonophorePresent Then
                        Val = Val * 1.12
                    End If
                    With txtNemSheep_soln_1
                        .Text = Format(Val * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val)
                    End With

                    Val = 1.42 * NE - 0.174 * NE ^ 2 + 0.0122 * NE ^ 3 - 1.65
                    With txtNegSheep_soln_1
                        .Text = Format(Val * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val)
                    End With

                    Val2 = NE * 0.644
                    With txtNelSheep_soln_1
                        .Text = Format(Val2 * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val2)
                    End With

                    ' Goats repeat the sheep calculation exactly, starting again from the
                    ' 0.82-based NE.
                    NE = intake * 0.82
                    Val = 1.37 * NE - 0.138 * NE ^ 2 + 0.0105 * NE ^ 3 - 1.12
                    If sinfo.IsIonophorePresent Then
                        Val = Val * 1.12
                    End If
                    With txtNemGoats_soln_1
                        .Text = Format(Val * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val)
                    End With

                    Val = 1.42 * NE - 0.174 * NE ^ 2 + 0.0122 * NE ^ 3 - 1.65
                    With txtNegGoats_soln_1
                        .Text = Format(Val * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val)
                    End With

                    Val2 = NE * 0.644
                    With txtNelGoats_soln_1
                        .Text = Format(Val2 * mfFeedConv, FeedNavFields_FormatString)
                        .ForeColor = GetColor(Val2)
                    End With

                Else
                    ' Without a StageInfo node, the message goes into the first item of the main
                    ' window's status strip, found by a recursive name search. The twelve net
                    ' energy boxes are then zeroed.
                    Dim children() As Control = My.Forms.frmMDI.Controls.Find("statusStripMDI", True)
                    ' Find returns an empty array when nothing matches, so the length check keeps
                    ' the cast from failing.
                    If children IsNot Nothing AndAlso children.Length > 0 Then
                        Dim tsp As StatusStrip = CType(children(0), StatusStrip)

                        tsp.Items(0).Text = "Net energy (NE) values For maintenance, growth, And lactation Is computed at the Stage level only"
                    End If
                    With txtNemBeef_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With


                    With txtNegBeef_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNelBeef_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNemDairy_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNegDairy_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNelDairy_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNemSheep_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNegSheep_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNelSheep_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNemGoats_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNegGoats_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With

                    With txtNelGoats_soln_1
                        .Text = Format(0, FeedNavFields_FormatString)
                        .ForeColor = GetColor(0)
                    End With


                End If


            Else
                ' A non-positive adjusted TDN zeroes the same twelve boxes but sets no status
                ' message.
                With txtNemBeef_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With


                With txtNegBeef_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNelBeef_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNemDairy_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNegDairy_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNelDairy_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNemSheep_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNegSheep_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNelSheep_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNemGoats_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNegGoats_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With

                With txtNelGoats_soln_1
                    .Text = Format(0, FeedNavFields_FormatString)
                    .ForeColor = GetColor(0)
                End With
            End If

        Catch ex As Exception
            ' Any parse or arithmetic failure above lands here. Boxes already written before the
            ' failure keep their new values. If the resource lookup finds no localized text, the
            ' English message is used instead.
            Dim message As String = CommonHelper.languageResourceManager.GetString("ERR_CALC_TDN_WEISS")
            If message Is Nothing Then
                message = "Unable To calculate theoretical TDN"
            End If
            MessageBox.Show(message & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Expects every one of the five composition boxes to hold a number. No "0" is prefixed here
    ''' and there is no Try, so an empty or invalid box raises an exception to the caller.
    ''' </summary>
    Private Sub calc_TDNRef()
        Dim CPDM As Double = System.Convert.ToDouble(ToPoint(txtCPDM.Text), System.Globalization.CultureInfo.InvariantCulture)
        Dim EEDM As Double = System.Convert.ToDouble(ToPoint(txtEEDM.Text), System.Globalization.CultureInfo.InvariantCulture)
        Dim AshDM As Double = System.Convert.ToDouble(ToPoint(txtAshDM.Text), System.Globalization.CultureInfo.InvariantCulture)
        Dim ligninDM As Double = System.Convert.ToDouble(ToPoint(txtLigninDM.Text), System.Globalization.CultureInfo.InvariantCulture)
        Dim NDFDM As Double = System.Convert.ToDouble(ToPoint(txtNDFDM.Text), System.Globalization.CultureInfo.InvariantCulture)
        ' With NDF 40 and lignin 5, B is 35 and CFDM is 40 - 10.5 - 2.5 = 27. With CP 16, ash 8
        ' and EE 3, NFE is then 100 - 54 = 46.
        Dim B As Double = NDFDM - ligninDM
        Dim CFDM As Double = NDFDM - 0.3 * B - 0.5 * ligninDM
        Dim NFE As Double = 100 - (CPDM + AshDM + EEDM + CFDM)
        Dim res As Double = 0

        ' The derived crude fibre is displayed because every equation below depends on it.
        txtCFDM_Level0_1.Text = Format(CFDM, FeedNavFields_FormatString)
        txtCFDM_Level0_1.ForeColor = GetColor(CFDM)

        'Harris

        res = (92.464 - (3.338 * CFDM) - (6.945 * EEDM) - (0.762 * NFE) + (1.115 * CPDM) + (0.031 * CFDM ^ 2) - (0.133 * EEDM ^ 2) + (0.036 * CFDM * NFE) + (0.027 * EEDM * NFE) + (0.1 * EEDM * CPDM) - (0.022 * EEDM ^ 2 * CPDM))
        txtDF_Harris.Text = Format(res, FeedNavFields_FormatString)
        txtDF_Harris.ForeColor = GetColor(res)

        res = (-54.572 + (6.769 * CFDM) - (51.083 * EEDM) + (1.851 * NFE) - (0.334 * CPDM) - (0.049 * CFDM ^ 2) + (3.384 * EEDM ^ 2) - (0.086 * CFDM * NFE) + (0.687 * EEDM * NFE) + (0.942 * EEDM * CPDM) - (0.112 * EEDM ^ 2 * CPDM))
        txtPast_Harris.Text = Format(res, FeedNavFields_FormatString)
        txtPast_Harris.ForeColor = GetColor(res)

        res = (-72.943 + (4.675 * CFDM) - (1.28 * EEDM) + (1.611 * NFE) + (0.497 * CPDM) - (0.044 * CFDM ^ 2) - (0.76 * EEDM ^ 2) - (0.039 * CFDM * NFE) + (0.087 * EEDM * NFE) - (0.152 * EEDM * CPDM) + (0.074 * EEDM ^ 2 * CPDM))
        txtSil_Harris.Text = Format(res, FeedNavFields_FormatString)
        txtSil_Harris.ForeColor = GetColor(res)

        res = (-202.686 - (1.357 * CFDM) + (2.638 * EEDM) + (3.003 * NFE) + (2.347 * CPDM) + (0.046 * CFDM ^ 2) + (0.647 * EEDM ^ 2) + (0.041 * CFDM * NFE) - (0.081 * EEDM * NFE) + (0.553 * EEDM * CPDM) - (0.046 * EEDM ^ 2 * CPDM))
        txtEF_Harris.Text = Format(res, FeedNavFields_FormatString)
        txtEF_Harris.ForeColor = GetColor(res)

        res = (-133.726 - (0.254 * CFDM) + (19.593 * EEDM) + (2.784 * NFE) + (2.315 * CPDM) + (0.028 * CFDM ^ 2) - (0.341 * EEDM ^ 2) - (0.008 * CFDM * NFE) - (0.215 * EEDM * NFE) - (0.193 * EEDM * CPDM) + (0.004 * EEDM ^ 2 * CPDM))
        txtPF_Harris.Text = Format(res, FeedNavFields_FormatString)
        txtPF_Harris.ForeColor = GetColor(res)

        'Kearl

        res = (-17.2649 + (1.212 * CPDM) + (0.8352 * NFE) + (2.4637 * EEDM) + (0.4475 * CFDM))
        txtDF_Kearl.Text = Format(res, FeedNavFields_FormatString)
        txtDF_Kearl.ForeColor = GetColor(res)

        res = (-21.7656 + (1.4284 * CPDM) + (1.0277 * NFE) + (1.2321 * EEDM) + (0.4867 * CFDM))
        txtPast_Kearl.Text = Format(res, FeedNavFields_FormatString)
        txtPast_Kearl.ForeColor = GetColor(res)

        res = (-21.9391 + (1.0538 * CPDM) + (0.9736 * NFE) + (3.0016 * EEDM) + (0.459 * CFDM))
        txtSil_Kearl.Text = Format(res, FeedNavFields_FormatString)
        txtSil_Kearl.ForeColor = GetColor(res)

        res = (40.2625 + (0.1969 * CPDM) + (0.4228 * NFE) + (1.1903 * EEDM) - (0.1379 * CFDM))
        txtEF_Kearl.Text = Format(res, FeedNavFields_FormatString)
        txtEF_Kearl.ForeColor = GetColor(res)

        res = (40.3227 + (0.5398 * CPDM) + (0.448 * NFE) + (1.4218 * EEDM) - (0.7007 * CFDM))
        txtPF_Kearl.Text = Format(res, FeedNavFields_FormatString)
        txtPF_Kearl.ForeColor = GetColor(res)

    End Sub
    ''' <summary>
    ''' A valid value is stored only when the text differs from strAcDM, which avoids recalculating
    ''' when focus simply passes through. The acid-specific step runs first, then calc_SFDM, then
    ''' calc_CHO_A1_DM.
    ''' </summary>
    Private Sub txtAcDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcDM.LostFocus
        If ValidPercentage(txtAcDM.Text) Then
            If txtAcDM.Text <> strAcDM Then
                ' The value is parsed in the invariant culture and stored as Decimal on the
                ' current feed, cast to FeedLibItem.
                CType(objCurrentFeed, FeedLibItem).Acetic = CDec(System.Convert.ToDouble(ToPoint(txtAcDM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_AcNFC()
                calc_SFDM()
                calc_CHO_A1_DM()
            End If
        Else
            ' Invalid input is rejected by restoring the previous text and returning focus with
            ' the text selected, so the user cannot leave the box with a bad value.
            Beep()
            txtAcDM.Text = strAcDM
            txtAcDM.Focus()
            txtAcDM.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Propionic edits follow the same validate, store and recalculate pattern as acetic, ending
    ''' with calc_CHO_A1_DM.
    ''' </summary>
    Private Sub txtPropDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropDM.LostFocus
        If ValidPercentage(txtPropDM.Text) Then
            If txtPropDM.Text <> strPropDM Then
                CType(objCurrentFeed, FeedLibItem).Propionic = CDec(System.Convert.ToDouble(ToPoint(txtPropDM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_PropNFC()
                calc_SFDM()
                calc_CHO_A1_DM()
            End If
        Else
            Beep()
            txtPropDM.Text = strPropDM
            txtPropDM.Focus()
            txtPropDM.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Butyric edits follow the same pattern and end with calc_CHO_A1_DM.
    ''' </summary>
    Private Sub txtButDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtButDM.LostFocus
        If ValidPercentage(txtButDM.Text) Then
            If txtButDM.Text <> strButDM Then
                CType(objCurrentFeed, FeedLibItem).Butyric = CDec(System.Convert.ToDouble(ToPoint(txtButDM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_ButNFC()
                calc_SFDM()
                calc_CHO_A1_DM()
            End If
        Else
            Beep()
            txtButDM.Text = strButDM
            txtButDM.Focus()
            txtButDM.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other three acids, a lactic edit finishes with calc_CHO_A2_DM instead of
    ''' calc_CHO_A1_DM.
    ''' </summary>
    Private Sub txtLactDM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLactDM.LostFocus
        If ValidPercentage(txtLactDM.Text) Then
            If txtLactDM.Text <> strLactDM Then
                CType(objCurrentFeed, FeedLibItem).Lactic = CDec(System.Convert.ToDouble(ToPoint(txtLactDM.Text), System.Globalization.CultureInfo.InvariantCulture))
                calc_LactNFC()
                calc_SFDM()
                calc_CHO_A2_DM()
            End If
        Else
            Beep()
            txtLactDM.Text = strLactDM
            txtLactDM.Focus()
            txtLactDM.SelectAll()
        End If
    End Sub
#End Region
End Class
