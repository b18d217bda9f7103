' Copies the values of the feed form's input controls into the in-memory feed held in
' objCurrentFeed. SaveFeedInputData reads text boxes, check boxes, a combo box, a numeric up-down
' and radio buttons, and writes each value to a matching property. Numeric text goes through
' CommonHelper.ToPoint, an invariant-culture Double parse and CDec before assignment. Radio
' buttons become Kp option constants or small integer type codes. A null current feed makes the
' method return at once. Any conversion failure ends the copy at that field and shows an error box
' instead of letting the exception reach the caller.
Imports RALRANIX.ClassDefinitions

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region "Class Level Methods"

#Region "Information"

#Region "Input Data"

#Region "Save"

    ''' <summary>
    ''' Save the feed data 
    ''' </summary>
    Public Sub SaveFeedInputData()
        ' One Try block covers every assignment, so the first control whose text cannot be
        ' converted jumps straight to the Catch. Properties assigned before that line keep their
        ' new values, and properties after it keep whatever they held before. Callers that need
        ' all-or-nothing behaviour must check the input before calling, because nothing here rolls
        ' back a half-finished copy.
        Try
            ' Without a loaded feed there is no object to write into, and every later line would
            ' throw a NullReferenceException on the first property set. Returning quietly here
            ' also keeps the error box from appearing when the form has no feed selected.
            If objCurrentFeed Is Nothing Then
                Exit Sub
            End If
            'get the information for the input info tab.
            objCurrentFeed.DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Same conversion chain as the DM line above and most lines below. The box text is
            ' passed through CommonHelper.ToPoint, parsed as Double with the invariant culture
            ' (point decimal separator), then narrowed to Decimal by CDec. For example "12.5"
            ' becomes 12.5 and then 12.5D. Empty text gives a FormatException. Text such as "1e30"
            ' parses as a Double but is beyond Decimal's range, so CDec throws an
            ' OverflowException and the Catch runs.
            objCurrentFeed.FeedPrice = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCost.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Forage = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtForage.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Concentrate is not read from its own box but derived from the forage text, parsed a
            ' second time. The two shares therefore always sum to 100 in the stored feed. For
            ' example, forage "35" stores Forage = 35 and Concentrate = 100 - 35 = 65. Forage
            ' "120" would store a Concentrate of -20, because no range check is applied.
            objCurrentFeed.Concentrate = CDec(100 - System.Convert.ToDouble(CommonHelper.ToPoint(txtForage.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Purchased follows the same text-to-Decimal chain, so a blank box here stops the copy
            ' after DM, FeedPrice, Forage and Concentrate have already been updated.
            objCurrentFeed.Purchased = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPurchased.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' FeedType takes the combo box text verbatim, with no parsing. This line cannot raise
            ' a conversion error, and an empty selection stores an empty string.
            objCurrentFeed.FeedType = C1ComboBox1.Text
            ' RUP_1x, RUPID and TDN_1x are stored exactly as typed. Nothing here recomputes them
            ' from other fields, so whatever the boxes show at save time is what the feed keeps.
            objCurrentFeed.RUP_1x = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.RUPID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtRUPID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.TDN_1x = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtTDN.Text), System.Globalization.CultureInfo.InvariantCulture))

            'nutrient requirements
            objCurrentFeed.NEm_Beef = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNemBeef_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' The net energy values for beef, dairy, sheep and goats come from the _soln_0 boxes
            ' and go to the properties without a level suffix. The block at the next group repeats
            ' the same twelve species and energy slots from the _soln_1 boxes.
            objCurrentFeed.NEg_Beef = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNegBeef_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEl_Beef = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNelBeef_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEm_Dairy = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNemDairy_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEg_Dairy = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNegDairy_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEl_Dairy = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNelDairy_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEm_Sheep = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNemSheep_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEg_Sheep = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNegSheep_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEl_Sheep = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNelSheep_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEm_Goats = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNemGoats_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEg_Goats = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNegGoats_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEl_Goats = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNelGoats_soln_0.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' These twelve assignments mirror the previous group, reading the _soln_1 boxes into
            ' the _Level_1 properties. Every target is Decimal, so swapping a box and a property
            ' name compiles without complaint but silently stores a value in the wrong slot. Keep
            ' the box suffix and property suffix paired when editing.
            objCurrentFeed.NEm_Beef_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNemBeef_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEg_Beef_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNegBeef_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEl_Beef_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNelBeef_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEm_Dairy_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNemDairy_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEg_Dairy_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNegDairy_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEl_Dairy_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNelDairy_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEm_Sheep_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNemSheep_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEg_Sheep_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNegSheep_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEl_Sheep_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNelSheep_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEm_Goats_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNemGoats_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEg_Goats_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNegGoats_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NEl_Goats_Level_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNelGoats_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' PAF, Phi, CPD and EED also read from _soln_1 boxes. Like the Level_1 energy values,
            ' they are taken as displayed rather than recomputed here.
            objCurrentFeed.PAF = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPAF_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Phi = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPhi_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CPD = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCPD_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.EED = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtEED_soln_1.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' The up-down control already holds a Decimal, but it is turned into text with CStr
            ' (current culture) and sent through the same ToPoint and invariant parse as the text
            ' boxes. A value of 1.05 round-trips to 1.05D, so TDNAdjFactor is stored in the same
            ' way as every other numeric field.
            objCurrentFeed.TDNAdjFactor = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(CStr(NumericUpDown2.Value)), System.Globalization.CultureInfo.InvariantCulture))
            ' The organic acid, sugar, starch and soluble fibre values on a dry-matter basis come
            ' from the boxes ending in DM. Their NFC-based counterparts are stored separately
            ' further down, and nothing here checks that the two sets agree.
            objCurrentFeed.Acetic = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtAcDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Propionic = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPropDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Butyric = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtButDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Lactic = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtLactDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.OtherOA = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtOADM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Sugars = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSugarsDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Starch = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtStarchDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.SF = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSFDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' NDF and ADF are stored as typed in their DM boxes. No ordering such as ADF not
            ' exceeding NDF is enforced.
            objCurrentFeed.NDF = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNDFDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.ADF = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtADFDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Lignin and peNDF read the boxes expressed on an NDF basis. The dry-matter versions
            ' of the same two nutrients go to Lignin_DM and peNDF_DM a few lines later from
            ' different boxes.
            objCurrentFeed.Lignin = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtLigninNDF.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.peNDF = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtpeNDFNDF.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' NFC reads from the DM box. The per-component NFC shares that follow are independent
            ' fields and are not summed or scaled against it here.
            objCurrentFeed.NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNFCDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Each _NFC property takes the NFC-based box for the same component: acetic,
            ' propionic, butyric, lactic, other organic acids, sugars, starch and soluble fibre.
            ' The dry-matter values for these components were stored in the group above.
            objCurrentFeed.Acetic_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtAcNFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Propionic_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPropNFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Butyric_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtButNFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Lactic_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtLactNFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.OtherOA_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtOANFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Sugars_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSugarsNFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Starch_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtStarchNFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.SF_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSFNFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' NDF_CHO and NFC_CHO carry the carbohydrate-based shares, while Lignin_DM and
            ' peNDF_DM carry the dry-matter versions of the NDF-based values stored earlier.
            objCurrentFeed.NDF_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNDFCHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Lignin_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtLigninDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.peNDF_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtpeNDFDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NFC_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNFCCHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' The adjusted NDF is saved on both the dry-matter and the carbohydrate basis, each
            ' read from its own box rather than derived from the other.
            objCurrentFeed.AdjNDF_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtAdjNDFDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.AdjNDF_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtAdjNDFCHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            'CHO updates
            objCurrentFeed.SodiumSulfite = CheckBox1.Checked
            ' Check box states are stored directly as Booleans, so this line and the SodiumSulfite
            ' line above cannot fail conversion or trigger the Catch.
            objCurrentFeed.AdjCHOforNPN = CheckBox2.Checked
            ' The total carbohydrate figure is read from txtCHOTot and stored as CHO_DM. The
            ' fraction values that follow are not checked against this total.
            objCurrentFeed.CHO_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHOTot.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Carbohydrate fractions A1 to A4, B1 to B3 and C on a dry-matter basis. Eight values
            ' are stored, each one independently of the others.
            objCurrentFeed.CHO_A1_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A1_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A2_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A2_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A3_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A3_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A4_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A4_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B1_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B1_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B2_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B2_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B3_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B3_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_C_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_C_DM.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' The same eight fractions are stored again on a carbohydrate basis from the _CHO
            ' boxes.
            objCurrentFeed.CHO_A1_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A1_CHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A2_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A2_CHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A3_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A3_CHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A4_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A4_CHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B1_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B1_CHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B2_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B2_CHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B3_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B3_CHO.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_C_CHO = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_C_CHO.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' This group holds the fractions on an NFC basis for A1 to B2. The last two entries
            ' switch to the NDF basis and use the CHO_B3_NDF and CHO_C_NDF properties and boxes,
            ' so the property suffix changes within the group.
            objCurrentFeed.CHO_A1_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A1_NFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A2_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A2_NFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A3_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A3_NFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A4_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A4_NFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B1_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B1_NFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B2_NFC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B2_NFC.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B3_NDF = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B3_NDF.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_C_NDF = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_C_NDF.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Rates (kd) are stored for the seven fractions A1 to B3 only. Fraction C has no kd
            ' box or property on this form.
            objCurrentFeed.CHO_A1_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A1_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A2_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A2_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A3_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A3_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A4_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A4_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B1_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B1_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B2_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B2_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B3_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B3_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Values ending in ID are stored for the same seven fractions as the rates, again with
            ' no entry for C.
            objCurrentFeed.CHO_A1_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A1_ID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A2_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A2_ID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A3_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A3_ID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A4_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A4_ID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B1_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B1_ID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B2_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B2_ID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B3_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B3_ID.Text), System.Globalization.CultureInfo.InvariantCulture))


            ' The Kp properties take the _User boxes for all eight fractions, including C. The
            ' text is saved whether or not the user option is selected. The matching _Kp_Opt field
            ' set below records which source applies, so the typed value is kept even when the
            ' option is automatic.
            objCurrentFeed.CHO_A1_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A1_User.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A2_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A2_User.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A3_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A3_User.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_A4_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_A4_User.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B1_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B1_User.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B2_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B2_User.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_B3_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_B3_User.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHO_C_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHO_C_User.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Each fraction's option comes from one radio button of a pair. If that button is
            ' checked, the option is KpOptAuto. Otherwise it is KpOptUser, and this includes the
            ' case where neither button in the pair is checked. For example, RadioButton4 checked
            ' gives CHO_A1_Kp_Opt = KpOptAuto.
            If RadioButton4.Checked Then
                objCurrentFeed.CHO_A1_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.CHO_A1_Kp_Opt = CommonHelper.KpOptUser
            End If
            ' Same rule for A2, driven by RadioButton6. Only this one button is tested, not its
            ' partner.
            If RadioButton6.Checked Then
                objCurrentFeed.CHO_A2_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.CHO_A2_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton8.Checked Then
                objCurrentFeed.CHO_A3_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.CHO_A3_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton10.Checked Then
                objCurrentFeed.CHO_A4_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.CHO_A4_Kp_Opt = CommonHelper.KpOptUser
            End If
            ' B1 follows the pattern with RadioButton12. The buttons tested here step by two for
            ' each fraction.
            If RadioButton12.Checked Then
                objCurrentFeed.CHO_B1_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.CHO_B1_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton14.Checked Then
                objCurrentFeed.CHO_B2_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.CHO_B2_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton16.Checked Then
                objCurrentFeed.CHO_B3_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.CHO_B3_Kp_Opt = CommonHelper.KpOptUser
            End If
            ' Fraction C gets a Kp option like the other seven, although it has no kd or ID value
            ' stored above.
            If RadioButton18.Checked Then
                objCurrentFeed.CHO_C_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.CHO_C_Kp_Opt = CommonHelper.KpOptUser
            End If

            ' The six GnG1 values (lambda, kd, N, Ke, NDFD and Kp) are each stored from their own
            ' box. Nothing on these lines links GnG1Kp to the fraction Kp values above.
            objCurrentFeed.GnG1Lambda_R = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtGnG1Lambda_R.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.GnG1Kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtGnG1Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.GnG1N = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtGnG1N.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.GnG1Ke = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtGnG1Ke.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.GnG1NDFD = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtGnG1NDFD.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.GnG1Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtGnG1Kp.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Ke_Opt reuses the KpOptAuto and KpOptUser constants, with the same rule as the Kp
            ' options: RadioButton2 checked means automatic, and anything else means user.
            If RadioButton2.Checked Then
                objCurrentFeed.Ke_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.Ke_Opt = CommonHelper.KpOptUser
            End If

            ' Select Case True runs the first Case whose button is checked, so RadioButton20 takes
            ' priority if both were checked. If neither is checked, no Case matches and CHOCType
            ' keeps its previous value. This differs from the Kp options, which fall back to
            ' KpOptUser.
            Select Case True
                Case RadioButton20.Checked
                    objCurrentFeed.CHOCType = 1
                Case RadioButton19.Checked
                    objCurrentFeed.CHOCType = 2
            End Select

            ' CHOC_L and CHOC_S are saved whatever CHOCType was just set, so both values survive
            ' switching between type 1 and type 2.
            objCurrentFeed.CHOC_L = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHOC_L.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.CHOC_S = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCHOC_S.Text), System.Globalization.CultureInfo.InvariantCulture))

            'CP updates
            objCurrentFeed.CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCPDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Soluble protein, NPN, NDIP and ADIP are stored in the units of their boxes: SP from
            ' the CP-based box and NPN from the SP-based box. CP itself was read from txtCPDM on
            ' the line above.
            objCurrentFeed.SP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSPCP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NPN = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNPNSP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NDIP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNDIPCP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.ADIP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtADIPCP.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' The dry-matter and CP-based equivalents of the same protein values are stored as
            ' separate fields from their own boxes rather than being derived from the previous
            ' group.
            objCurrentFeed.SP_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSPDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NPN_CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNPNCP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NPN_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNPNDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.NDIP_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNDIPDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.ADIP_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtADIPDM.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' The ten amino acid values are read from the RUP-based boxes into the unsuffixed
            ' properties.
            objCurrentFeed.Met = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtMETRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Lys = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtLYSRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Arg = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtARGRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Thr = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtTHRRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Leu = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtLEURUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Ile = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtILERUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Val = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtVALRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.His = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtHISRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Phe = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPHERUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Trp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtTRPRUP.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Only leucine, isoleucine and valine also have a CP-based value, stored in the _CP
            ' properties. The other seven amino acids keep just the RUP-based value.
            objCurrentFeed.Leu_CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtLEUCP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Ile_CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtILECP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Val_CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtVALCP.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Protein rates and the ID values are interleaved per fraction for A and B1 to B3.
            ' Fraction C has neither here, which matches the carbohydrate C fraction.
            objCurrentFeed.Prot_A_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_A_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_A_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_A_ID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B1_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B1_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B1_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B1_ID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B2_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B2_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B2_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B2_ID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B3_kd = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B3_Kd.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B3_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B3_ID.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Protein fractions A to C are each stored on both a dry-matter and a CP basis, ten
            ' assignments in all.
            objCurrentFeed.Prot_A_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_A_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_A_CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_A_CP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B1_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B1_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B1_CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B1_CP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B2_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B2_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B2_CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B2_CP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B3_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B3_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B3_CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_B3_CP.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_C_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_C_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_C_CP = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProt_C_CP.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Protein Kp boxes follow a different naming pattern (txtProtAKp and so on) from the
            ' carbohydrate _User boxes. They are still stored regardless of the matching option
            ' below.
            objCurrentFeed.Prot_A_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProtAKp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B1_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProtB1Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B2_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProtB2Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_B3_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProtB3Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Prot_C_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtProtCKp.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' The five protein Kp options use the same single-button test as the carbohydrate
            ' ones, with odd-numbered buttons RadioButton21 to RadioButton29. An unchecked button
            ' means KpOptUser.
            If RadioButton21.Checked Then
                objCurrentFeed.Prot_A_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.Prot_A_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton23.Checked Then
                objCurrentFeed.Prot_B1_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.Prot_B1_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton25.Checked Then
                objCurrentFeed.Prot_B2_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.Prot_B2_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton27.Checked Then
                objCurrentFeed.Prot_B3_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.Prot_B3_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton29.Checked Then
                objCurrentFeed.Prot_C_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.Prot_C_Kp_Opt = CommonHelper.KpOptUser
            End If

            'EE updates
            objCurrentFeed.EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtEEDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' TFA is read from the EE-based box. Glycerol and Pigment are read from DM boxes, and
            ' EE itself came from txtEEDM on the line above.
            objCurrentFeed.TFA = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtTFAEE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Glycerol = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtGlycerolDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Pigment = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPigmentsDM.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' The reverse bases are stored here: TFA on DM, and glycerol and pigments on EE, each
            ' from its own box.
            objCurrentFeed.TFA_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtTFADM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Glycerol_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtGlycerolEE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Pigment_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPigmentsEE.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Ten fatty acid groups are stored on a dry-matter basis, C12:0 through C18:3 plus
            ' other lipids. The same ten are repeated below on an EE basis, on a TFA basis, and as
            ' ID values.
            objCurrentFeed.C12_0_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC120DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C14_0_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC140DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_0_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC160DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_1_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC161DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_0_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC180DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_c_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181cDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_t_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181tDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_2_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC182DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_3_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC183DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.OtherLipids_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtOtherDM.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' The EE-based copies of the ten fatty acid groups, using the _EE properties.
            objCurrentFeed.C12_0_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC120EE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C14_0_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC140EE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_0_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC160EE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_1_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC161EE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_0_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC180EE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_c_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181cEE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_t_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181tEE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_2_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC182EE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_3_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC183EE.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.OtherLipids_EE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtOtherEE.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' The TFA-based boxes feed the properties with no suffix. C12_0 here is the TFA share,
            ' not the dry-matter one.
            objCurrentFeed.C12_0 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC120TFA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C14_0 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC140TFA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_0 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC160TFA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_1 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC161TFA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_0 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC180TFA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_c = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181cTFA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_t = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181tTFA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_2 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC182TFA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_3 = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC183TFA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.OtherLipids = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtOtherTFA.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' The _ID_Free boxes go to the plain _ID properties, and the _ID_NFree boxes go to the
            ' NL_ID properties. Two ID values are kept for each of the ten fatty acid groups.
            objCurrentFeed.C12_0_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC120ID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C14_0_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC140ID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_0_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC160ID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_1_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC161ID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_0_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC180ID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_c_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181cID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_t_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181tID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_2_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC182ID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_3_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC183ID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.OtherLipids_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtOtherID_Free.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C12_0NL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC120ID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C14_0NL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC140ID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_0NL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC160ID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C16_1NL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC161ID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_0NL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC180ID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_cNL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181cID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_1_tNL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181tID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_2NL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC182ID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C18_3NL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC183ID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.OtherLipidsNL_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtOtherID_NFree.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' A single LipolysisRate is stored for the feed, not one per fatty acid.
            objCurrentFeed.LipolysisRate = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtLipolysisRate.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Each of the ten fatty acid groups has its own Kp, saved whatever its option below
            ' says.
            objCurrentFeed.C120_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC120_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C140_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC140_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C160_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC160_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C161_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC161_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C180_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC180_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C181c_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181c_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C181t_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC181t_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C182_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC182_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.C183_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtC183_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Other_Kp = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtOther_Kp.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Fatty acid Kp options use RadioButton31 to RadioButton49 in steps of two, with the
            ' usual rule: checked means KpOptAuto, otherwise KpOptUser.
            If RadioButton31.Checked Then
                objCurrentFeed.C120_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.C120_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton33.Checked Then
                objCurrentFeed.C140_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.C140_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton35.Checked Then
                objCurrentFeed.C160_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.C160_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton37.Checked Then
                objCurrentFeed.C161_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.C161_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton39.Checked Then
                objCurrentFeed.C180_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.C180_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton41.Checked Then
                objCurrentFeed.C181c_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.C181c_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton43.Checked Then
                objCurrentFeed.C181t_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.C181t_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton45.Checked Then
                objCurrentFeed.C182_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.C182_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton47.Checked Then
                objCurrentFeed.C183_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.C183_Kp_Opt = CommonHelper.KpOptUser
            End If
            If RadioButton49.Checked Then
                objCurrentFeed.Other_Kp_Opt = CommonHelper.KpOptAuto
            Else
                objCurrentFeed.Other_Kp_Opt = CommonHelper.KpOptUser
            End If

            ' FatType is 1, 2 or 3 depending on the first of RadioButton51 to RadioButton53 that
            ' is checked. With none checked, the previous FatType is left unchanged.
            Select Case True
                Case RadioButton51.Checked
                    objCurrentFeed.FatType = 1
                Case RadioButton52.Checked
                    objCurrentFeed.FatType = 2
                Case RadioButton53.Checked
                    objCurrentFeed.FatType = 3
            End Select

            ' Ash and the fifteen minerals are stored from their DM boxes, in the same order as
            ' the Ash-based and bioavailability groups that follow.
            objCurrentFeed.Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtAshDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Ca = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCaDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.P = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Mg = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtMgDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.K = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtKDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.S = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Cl = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtClDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Na = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNaDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Fe = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtFeDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Zn = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtZnDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Cu = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCuDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Mn = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtMnDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Se = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSeDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Co = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCoDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.I = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtIDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Cr = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCrDM.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' The three vitamins have only one box each, so no Ash, ID or bioavailability
            ' counterpart is stored for them.
            objCurrentFeed.VitA = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtVitA.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.VitD = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtVitD.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.VitE = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtVitE.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Each mineral's Ash-based value is kept separately from its dry-matter value. The two
            ' are not cross-checked here.
            objCurrentFeed.Ca_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCaAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.P_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Mg_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtMgAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.K_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtKAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.S_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Cl_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtClAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Na_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNaAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Fe_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtFeAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Zn_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtZnAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Cu_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCuAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Mn_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtMnAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Se_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSeAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Co_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCoAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.I_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtIAsh.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Cr_Ash = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCrAsh.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' Ash_ID is a single value for the whole ash, while bioavailability is stored per
            ' mineral from the Bio boxes.
            objCurrentFeed.Ash_ID = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtAshID.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Ca_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCaBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.P_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Mg_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtMgBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.K_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtKBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.S_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Cl_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtClBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Na_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtNaBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Fe_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtFeBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Zn_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtZnBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Cu_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCuBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Mn_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtMnBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Se_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSeBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Co_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCoBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.I_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtIBio.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Cr_BioAvail = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtCrBio.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' The tannin values use two bases. TCT comes from its DM box, and SCT, FCT and PCT are
            ' taken from the TCT-based boxes. The DM-based versions of those three go to the _DM
            ' properties.
            objCurrentFeed.TCT = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtTCT_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.SCT_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSCT_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.SCT = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtSCT_TCT.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.FCT_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtFCT_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.FCT = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtFCT_TCT.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.PCT_DM = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPCT_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.PCT = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtPCT_TCT.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Alkaloids = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtAlkaloids_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            objCurrentFeed.Terpenoids = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtTerpenoids_DM.Text), System.Globalization.CultureInfo.InvariantCulture))
            ' Alkaloids, terpenoids and ODC are each stored from their DM box.
            objCurrentFeed.ODC = CDec(System.Convert.ToDouble(CommonHelper.ToPoint(txtODC_DM.Text), System.Globalization.CultureInfo.InvariantCulture))

            ' The flag is stored only. No NFC value is adjusted in this method when it is set.
            objCurrentFeed.AdjustNFCforTDC = CheckBox4.Checked

            ' Notes are copied as free text with no conversion, so this last assignment cannot
            ' fail. It runs only if every numeric field above converted successfully.
            objCurrentFeed.Notes = C1TextBox1.Text
        Catch ex As Exception
            ' Reached on the first exception from any assignment, most often a FormatException or
            ' OverflowException from the numeric conversions. Fields already assigned keep their
            ' new values.
            Dim message As String
            ' The message is looked up by key in the application's language resources, so the text
            ' follows the current UI language.
            message = CommonHelper.languageResourceManager.GetString("ERR_SAVE_FEED_INPUT")
            ' ResourceManager.GetString returns Nothing when the key is missing, so a built-in
            ' English message is used rather than showing a blank line.
            If message Is Nothing Then
                message = "Unable To save feed information"
            End If
            ' The beep, then the modal box, is all the caller sees. The method returns normally
            ' afterwards, so code that calls it cannot tell from the call that the copy stopped
            ' partway.
            Beep()

            ' The exception text is appended on a new line after the localized message, so the
            ' user can see which conversion failed. Dismissing the box ends the method.
            MessageBox.Show(message & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

#End Region

#End Region

End Class
