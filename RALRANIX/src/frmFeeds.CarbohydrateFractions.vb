' Keeps the feed editor's carbohydrate and protein boxes in step with the current feed object.
' Each calc_ routine asks objCurrentFeed to recompute one value, writes it into its textbox with
' FeedNavFields_FormatString and sets the box colour from GetColor. Many then call further calc_
' routines, so one change spreads to every value that depends on it. The protein LostFocus
' handlers check the typed text, store it on the feed and start such a chain; they compare against
' the strXXX fields, which hold each box's text from before the edit. Every routine reads
' objCurrentFeed, so it must be set before any of them runs.
#Region " Imports "
Imports System.Windows.Forms
Imports C1.Win.C1Input
Imports RALRANIX.Common
Imports RALRANIX.Optimization
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Common.Global_Variables
#End Region

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region " Calc functions "
    ''' <summary>
    ''' Like the other single-value routines here, the feed recomputes first and the property is
    ''' read back afterwards, so the box shows the value just computed and not the one from before.
    ''' </summary>
    Private Sub calc_SugarsNFC()
        objCurrentFeed.calc_SugarsNFC()
        txtSugarsNFC.Text = Format(objCurrentFeed.Sugars_NFC, FeedNavFields_FormatString)
        txtSugarsNFC.ForeColor = GetColor(objCurrentFeed.Sugars_NFC)
    End Sub
    Private Sub calc_StarchNFC()
        objCurrentFeed.calc_StarchNFC()
        txtStarchNFC.Text = Format(objCurrentFeed.Starch_NFC, FeedNavFields_FormatString)
        txtStarchNFC.ForeColor = GetColor(objCurrentFeed.Starch_NFC)
    End Sub
    Private Sub calc_SFNFC()
        objCurrentFeed.calc_SFNFC()
        txtSFNFC.Text = Format(objCurrentFeed.SF_NFC, FeedNavFields_FormatString)
        txtSFNFC.ForeColor = GetColor(objCurrentFeed.SF_NFC)
    End Sub
    Private Sub calc_peNDFDM()
        objCurrentFeed.calc_peNDFDM()
        txtpeNDFDM.Text = Format(objCurrentFeed.peNDF_DM, FeedNavFields_FormatString)
        txtpeNDFDM.ForeColor = GetColor(objCurrentFeed.peNDF_DM)
    End Sub
    Private Sub calc_NFCDM()
        ' The two checkbox states go to the feed as options for the NFC calculation. Nothing here
        ' reacts to a checkbox on its own; their state is read only when calc_NFCDM runs.
        objCurrentFeed.calc_NFCDM(CheckBox1.Checked, CheckBox4.Checked)
        ' NFC is read through the FeedLibItem view of the feed. NDF, peNDF, lignin, CP, SP, NDIP,
        ' ADIP and NPN are also read or written that way in this file.
        txtNFCDM.Text = Format(CType(objCurrentFeed, FeedLibItem).NFC, FeedNavFields_FormatString)
        ' Once NFC on dry matter changes, the shares measured against NFC are refreshed: NFC of
        ' CHO, starch, SF on DM, and the A1 to B2 fractions on NFC. The NFC box's colour is set
        ' only after this whole chain has run.
        calc_NFCCHO()
        calc_StarchNFC()
        calc_SFDM()
        calc_CHO_A1_NFC()
        calc_CHO_A2_NFC()
        calc_CHO_A3_NFC()
        calc_CHO_A4_NFC()
        calc_CHO_B1_NFC()
        calc_CHO_B2_NFC()
        txtNFCDM.ForeColor = GetColor(CType(objCurrentFeed, FeedLibItem).NFC)
    End Sub
    Private Sub calc_AdjNDFDM()
        ' The same two checkbox states as in calc_NFCDM go in here, so NFC and adjusted NDF are
        ' computed under the same options.
        objCurrentFeed.calc_AdjNDFDM(CheckBox1.Checked, CheckBox4.Checked)
        txtAdjNDFDM.Text = Format(objCurrentFeed.AdjNDF_DM, FeedNavFields_FormatString)
        ' Adjusted NDF feeds the B3 and C values, refreshed in the order AdjNDF on CHO, B3 on DM,
        ' B3 on CHO, B3 on NDF, then C on NDF. calc_CHO_B3_DM itself also refreshes B3 on CHO and
        ' on NDF.
        calc_AdjNDFCHO()
        calc_CHO_B3_DM()
        calc_CHO_B3_CHO()
        calc_CHO_B3_NDF()
        calc_CHO_C_NDF()
        txtAdjNDFDM.ForeColor = GetColor(objCurrentFeed.AdjNDF_DM)
    End Sub
    Private Sub calc_peNDFNDF()
        objCurrentFeed.calc_peNDFNDF()
        txtpeNDFNDF.Text = Format(CType(objCurrentFeed, FeedLibItem).peNDF, FeedNavFields_FormatString)
        txtpeNDFNDF.ForeColor = GetColor(CType(objCurrentFeed, FeedLibItem).peNDF)
    End Sub
    Private Sub calc_NDFCHO()
        objCurrentFeed.calc_NDFCHO()
        txtNDFCHO.Text = Format(objCurrentFeed.NDF_CHO, FeedNavFields_FormatString)
        txtNDFCHO.ForeColor = GetColor(objCurrentFeed.NDF_CHO)
    End Sub
    Private Sub calc_NDFDM()
        objCurrentFeed.calc_NDFDM()
        txtNDFDM.Text = Format(CType(objCurrentFeed, FeedLibItem).NDF, FeedNavFields_FormatString)
        txtNDFDM.ForeColor = GetColor(CType(objCurrentFeed, FeedLibItem).NDF)
        ' The Level0_1 box gets the already formatted text copied over, not a new Format call, so
        ' both boxes always show the same string.
        txtNDFDM_Level0_1.Text = txtNDFDM.Text
        ' Lignin/NDF and peNDF/NDF are refreshed first. Then come the NFC and adjusted NDF totals
        ' with their own chains, and last the NFC shares named Ac, Prop, But, Lact, OA, sugars,
        ' starch and SF. A maintainer adding a value derived from NDF should place it in this list
        ' after the totals it reads.
        calc_LigninNDF()
        calc_peNDFNDF()
        calc_NFCDM()
        calc_NFCCHO()
        calc_AdjNDFDM()
        calc_AdjNDFCHO()
        calc_AcNFC()
        calc_PropNFC()
        calc_ButNFC()
        calc_LactNFC()
        calc_OANFC()
        calc_SugarsNFC()
        calc_StarchNFC()
        calc_SFDM()
    End Sub
    Private Sub calc_LigninDM()
        objCurrentFeed.calc_LigninDM()
        txtLigninDM.Text = Format(objCurrentFeed.Lignin_DM, FeedNavFields_FormatString)
        txtLigninDM.ForeColor = GetColor(objCurrentFeed.Lignin_DM)
        ' Mirrors the lignin text into the Level0_1 box, like the NDF and protein mirrors
        ' elsewhere in this file.
        txtLigninDM_Level0_1.Text = txtLigninDM.Text
        ' Lignin on DM drives the C fraction. Its routine goes on to B2 on DM, C on CHO, B3 on DM
        ' with its CHO and NDF shares, and C on NDF. So one lignin change reaches all of these
        ' through this single call.
        calc_CHO_C_DM()
    End Sub
    Private Sub calc_LigninNDF()
        objCurrentFeed.calc_LigninNDF()
        txtLigninNDF.Text = Format(CType(objCurrentFeed, FeedLibItem).Lignin, FeedNavFields_FormatString)
        txtLigninNDF.ForeColor = GetColor(CType(objCurrentFeed, FeedLibItem).Lignin)
    End Sub
    Private Sub calc_NFCCHO()
        objCurrentFeed.calc_NFCCHO()
        txtNFCCHO.Text = Format(objCurrentFeed.NFC_CHO, FeedNavFields_FormatString)
        txtNFCCHO.ForeColor = GetColor(objCurrentFeed.NFC_CHO)
    End Sub
    Private Sub calc_AdjNDFCHO()
        objCurrentFeed.calc_AdjNDFCHO()
        txtAdjNDFCHO.Text = Format(objCurrentFeed.AdjNDF_CHO, FeedNavFields_FormatString)
        txtAdjNDFCHO.ForeColor = GetColor(objCurrentFeed.AdjNDF_CHO)
    End Sub
    Private Sub calc_CHO_A1_DM()
        objCurrentFeed.calc_CHO_A1_DM()
        txtCHO_A1_DM.Text = Format(objCurrentFeed.CHO_A1_DM, FeedNavFields_FormatString)
        txtCHO_A1_DM.ForeColor = GetColor(objCurrentFeed.CHO_A1_DM)
        ' Each A1 to B2 routine on DM then refreshes the same fraction on CHO and on NFC. The B3
        ' routine uses NDF as its second basis instead of NFC.
        calc_CHO_A1_CHO()
        calc_CHO_A1_NFC()
    End Sub
    Private Sub calc_CHO_A2_DM()
        objCurrentFeed.calc_CHO_A2_DM()
        txtCHO_A2_DM.Text = Format(objCurrentFeed.CHO_A2_DM, FeedNavFields_FormatString)
        txtCHO_A2_DM.ForeColor = GetColor(objCurrentFeed.CHO_A2_DM)
        calc_CHO_A2_CHO()
        calc_CHO_A2_NFC()
    End Sub
    Private Sub calc_CHO_A3_DM()
        objCurrentFeed.calc_CHO_A3_DM()
        txtCHO_A3_DM.Text = Format(objCurrentFeed.CHO_A3_DM, FeedNavFields_FormatString)
        txtCHO_A3_DM.ForeColor = GetColor(objCurrentFeed.CHO_A3_DM)
        calc_CHO_A3_CHO()
        calc_CHO_A3_NFC()
    End Sub
    Private Sub calc_CHO_A4_DM()
        objCurrentFeed.calc_CHO_A4_DM()
        txtCHO_A4_DM.Text = Format(objCurrentFeed.CHO_A4_DM, FeedNavFields_FormatString)
        txtCHO_A4_DM.ForeColor = GetColor(objCurrentFeed.CHO_A4_DM)
        calc_CHO_A4_CHO()
        calc_CHO_A4_NFC()
    End Sub
    Private Sub calc_CHO_B1_DM()
        objCurrentFeed.calc_CHO_B1_DM()
        txtCHO_B1_DM.Text = Format(objCurrentFeed.CHO_B1_DM, FeedNavFields_FormatString)
        txtCHO_B1_DM.ForeColor = GetColor(objCurrentFeed.CHO_B1_DM)
        calc_CHO_B1_CHO()
        calc_CHO_B1_NFC()
    End Sub
    Private Sub calc_CHO_B2_DM()
        objCurrentFeed.calc_CHO_B2_DM()
        txtCHO_B2_DM.Text = Format(objCurrentFeed.CHO_B2_DM, FeedNavFields_FormatString)
        txtCHO_B2_DM.ForeColor = GetColor(objCurrentFeed.CHO_B2_DM)
        calc_CHO_B2_CHO()
        calc_CHO_B2_NFC()
    End Sub
    Private Sub calc_CHO_B3_DM()
        objCurrentFeed.calc_CHO_B3_DM()
        txtCHO_B3_DM.Text = Format(objCurrentFeed.CHO_B3_DM, FeedNavFields_FormatString)
        txtCHO_B3_DM.ForeColor = GetColor(objCurrentFeed.CHO_B3_DM)
        calc_CHO_B3_CHO()
        calc_CHO_B3_NDF()
    End Sub
    Private Sub calc_CHO_C_DM()
        objCurrentFeed.calc_CHO_C_DM()
        txtCHO_C_DM.Text = Format(objCurrentFeed.CHO_C_DM, FeedNavFields_FormatString)
        txtCHO_C_DM.ForeColor = GetColor(objCurrentFeed.CHO_C_DM)
        ' Order within the C chain: B2 on DM comes before C on CHO, and B3 on DM comes before C on
        ' NDF. Any change that reorders these should keep each fraction on DM ahead of the shares
        ' built on it.
        calc_CHO_B2_DM()
        calc_CHO_C_CHO()
        calc_CHO_B3_DM()
        calc_CHO_C_NDF()
    End Sub
    ''' <summary>
    ''' The routines on the CHO, NFC and NDF basis below are leaves: they call no other routine on
    ''' the form, so a change to them stays local.
    ''' </summary>
    Private Sub calc_CHO_A1_CHO()
        objCurrentFeed.calc_CHO_A1_CHO()
        txtCHO_A1_CHO.Text = Format(objCurrentFeed.CHO_A1_CHO, FeedNavFields_FormatString)
        txtCHO_A1_CHO.ForeColor = GetColor(objCurrentFeed.CHO_A1_CHO)
    End Sub
    Private Sub calc_CHO_A2_CHO()
        objCurrentFeed.calc_CHO_A2_CHO()
        txtCHO_A2_CHO.Text = Format(objCurrentFeed.CHO_A2_CHO, FeedNavFields_FormatString)
        txtCHO_A2_CHO.ForeColor = GetColor(objCurrentFeed.CHO_A2_CHO)
    End Sub
    Private Sub calc_CHO_A3_CHO()
        objCurrentFeed.calc_CHO_A3_CHO()
        txtCHO_A3_CHO.Text = Format(objCurrentFeed.CHO_A3_CHO, FeedNavFields_FormatString)
        txtCHO_A3_CHO.ForeColor = GetColor(objCurrentFeed.CHO_A3_CHO)
    End Sub
    Private Sub calc_CHO_A4_CHO()
        objCurrentFeed.calc_CHO_A4_CHO()
        txtCHO_A4_CHO.Text = Format(objCurrentFeed.CHO_A4_CHO, FeedNavFields_FormatString)
        txtCHO_A4_CHO.ForeColor = GetColor(objCurrentFeed.CHO_A4_CHO)
    End Sub
    Private Sub calc_CHO_B1_CHO()
        objCurrentFeed.calc_CHO_B1_CHO()
        txtCHO_B1_CHO.Text = Format(objCurrentFeed.CHO_B1_CHO, FeedNavFields_FormatString)
        txtCHO_B1_CHO.ForeColor = GetColor(objCurrentFeed.CHO_B1_CHO)
    End Sub
    Private Sub calc_CHO_B2_CHO()
        objCurrentFeed.calc_CHO_B2_CHO()
        txtCHO_B2_CHO.Text = Format(objCurrentFeed.CHO_B2_CHO, FeedNavFields_FormatString)
        txtCHO_B2_CHO.ForeColor = GetColor(objCurrentFeed.CHO_B2_CHO)
    End Sub
    Private Sub calc_CHO_B3_CHO()
        objCurrentFeed.calc_CHO_B3_CHO()
        txtCHO_B3_CHO.Text = Format(objCurrentFeed.CHO_B3_CHO, FeedNavFields_FormatString)
        txtCHO_B3_CHO.ForeColor = GetColor(objCurrentFeed.CHO_B3_CHO)
    End Sub
    Private Sub calc_CHO_C_CHO()
        objCurrentFeed.calc_CHO_C_CHO()
        txtCHO_C_CHO.Text = Format(objCurrentFeed.CHO_C_CHO, FeedNavFields_FormatString)
        txtCHO_C_CHO.ForeColor = GetColor(objCurrentFeed.CHO_C_CHO)
    End Sub
    Private Sub calc_CHO_A1_NFC()
        objCurrentFeed.calc_CHO_A1_NFC()
        txtCHO_A1_NFC.Text = Format(objCurrentFeed.CHO_A1_NFC, FeedNavFields_FormatString)
        txtCHO_A1_NFC.ForeColor = GetColor(objCurrentFeed.CHO_A1_NFC)
    End Sub
    Private Sub calc_CHO_A2_NFC()
        objCurrentFeed.calc_CHO_A2_NFC()
        txtCHO_A2_NFC.Text = Format(objCurrentFeed.CHO_A2_NFC, FeedNavFields_FormatString)
        txtCHO_A2_NFC.ForeColor = GetColor(objCurrentFeed.CHO_A2_NFC)
    End Sub
    Private Sub calc_CHO_A3_NFC()
        objCurrentFeed.calc_CHO_A3_NFC()
        txtCHO_A3_NFC.Text = Format(objCurrentFeed.CHO_A3_NFC, FeedNavFields_FormatString)
        txtCHO_A3_NFC.ForeColor = GetColor(objCurrentFeed.CHO_A3_NFC)
    End Sub
    Private Sub calc_CHO_A4_NFC()
        objCurrentFeed.calc_CHO_A4_NFC()
        txtCHO_A4_NFC.Text = Format(objCurrentFeed.CHO_A4_NFC, FeedNavFields_FormatString)
        txtCHO_A4_NFC.ForeColor = GetColor(objCurrentFeed.CHO_A4_NFC)
    End Sub
    Private Sub calc_CHO_B1_NFC()
        objCurrentFeed.calc_CHO_B1_NFC()
        txtCHO_B1_NFC.Text = Format(objCurrentFeed.CHO_B1_NFC, FeedNavFields_FormatString)
        txtCHO_B1_NFC.ForeColor = GetColor(objCurrentFeed.CHO_B1_NFC)
    End Sub
    Private Sub calc_CHO_B2_NFC()
        objCurrentFeed.calc_CHO_B2_NFC()
        txtCHO_B2_NFC.Text = Format(objCurrentFeed.CHO_B2_NFC, FeedNavFields_FormatString)
        txtCHO_B2_NFC.ForeColor = GetColor(objCurrentFeed.CHO_B2_NFC)
    End Sub
    Private Sub calc_CHO_B3_NDF()
        objCurrentFeed.calc_CHO_B3_NDF()
        txtCHO_B3_NDF.Text = Format(objCurrentFeed.CHO_B3_NDF, FeedNavFields_FormatString)
        txtCHO_B3_NDF.ForeColor = GetColor(objCurrentFeed.CHO_B3_NDF)
    End Sub
    Private Sub calc_CHO_C_NDF()
        objCurrentFeed.calc_CHO_C_NDF()
        txtCHO_C_NDF.Text = Format(objCurrentFeed.CHO_C_NDF, FeedNavFields_FormatString)
        txtCHO_C_NDF.ForeColor = GetColor(objCurrentFeed.CHO_C_NDF)
    End Sub
#End Region
#Region " Protein "
    ''' <summary>
    ''' Only CP is checked with ValidPositive; every other handler here uses ValidPercentage.
    ''' </summary>
    Private Sub txtCPDM_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCPDM.LostFocus
        If Not ValidPositive(txtCPDM.Text) Then
            ' Rejected text triggers a beep, the previous text comes back from strCPDM, focus
            ' returns to the box with the text selected, and the handler returns before anything
            ' on the feed changes.
            Beep() : txtCPDM.Text = strCPDM : txtCPDM.Focus() : txtCPDM.SelectAll() : Return
        End If
        ' The check is a plain string comparison, so changing "15" to "15.0" counts as an edit and
        ' runs the full chain, even though the number is the same.
        If txtCPDM.Text = strCPDM Then Exit Sub
        txtCPDM_Level0_1.Text = txtCPDM.Text
        ' The text goes through ToPoint and is then parsed with the invariant culture, whose
        ' decimal separator is a period. So "15.5" becomes 15.5 whatever the machine's regional
        ' settings are.
        CType(objCurrentFeed, FeedLibItem).CP = Convert.ToDouble(ToPoint(txtCPDM.Text), System.Globalization.CultureInfo.InvariantCulture)
        ' CP underlies nearly everything in this handler: the SP, NPN, NDIP and ADIP shares of CP;
        ' the NFC and adjusted NDF totals with their carbohydrate chains; the protein fractions on
        ' CP and B2 on DM; then CHO, Weiss and TDNRef last.
        calc_SPCP()
        calc_NPNCP()
        calc_NDIPCP()
        calc_NFCDM()
        calc_AdjNDFDM()
        calc_ADIPCP()
        calc_NPNSP()
        calc_Prot_A_CP()
        calc_Prot_B1_CP()
        calc_Prot_B2_DM()
        calc_Prot_B2_CP()
        calc_Prot_B3_CP()
        calc_Prot_C_CP()
        calc_CHODM()
        calc_Weiss()
        calc_TDNRef()
    End Sub
    Private Sub txtSPDM_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSPDM.LostFocus
        If Not ValidPercentage(txtSPDM.Text) Then
            Beep() : txtSPDM.Text = strSPDM : txtSPDM.Focus() : txtSPDM.SelectAll() : Return
        End If
        If txtSPDM.Text = strSPDM Then Exit Sub
        ' Entering SP on DM stores SP_DM and derives SP on CP. txtSPCP does the reverse, storing
        ' SP on CP and deriving SP_DM. Every DM/CP pair of boxes in this region follows this
        ' pattern.
        objCurrentFeed.SP_DM = Convert.ToDouble(ToPoint(txtSPDM.Text), System.Globalization.CultureInfo.InvariantCulture)
        calc_SPCP()
        calc_NPNSP()
        calc_Prot_B1_DM()
        calc_Prot_B1_CP()
        calc_Prot_B2_DM()
        calc_Prot_B2_CP()
        calc_CHODM()
    End Sub
    Private Sub txtNPNDM_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNPNDM.LostFocus
        If Not ValidPercentage(txtNPNDM.Text) Then
            Beep() : txtNPNDM.Text = strNPNDM : txtNPNDM.Focus() : txtNPNDM.SelectAll() : Return
        End If
        If txtNPNDM.Text = strNPNDM Then Exit Sub
        objCurrentFeed.NPN_DM = Convert.ToDouble(ToPoint(txtNPNDM.Text), System.Globalization.CultureInfo.InvariantCulture)
        ' NPN changes reach the A, B1 and B2 protein fractions and CHO. Unlike NDIP and ADIP, they
        ' don't touch NFC, adjusted NDF or Weiss.
        calc_NPNCP()
        calc_NPNSP()
        calc_Prot_A_DM()
        calc_Prot_A_CP()
        calc_Prot_B1_DM()
        calc_Prot_B1_CP()
        calc_Prot_B2_DM()
        calc_Prot_B2_CP()
        calc_CHODM()
    End Sub
    Private Sub txtNDIPDM_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNDIPDM.LostFocus
        ' The NDIP, ADIP, SP on CP, NPN on CP and NPN on SP handlers below use the same reject,
        ' unchanged and store steps as the CP handler, written as one If/ElseIf/Else.
        If Not ValidPercentage(txtNDIPDM.Text) Then
            Beep() : txtNDIPDM.Text = strNDIPDM : txtNDIPDM.Focus() : txtNDIPDM.SelectAll() : Exit Sub
        ElseIf txtNDIPDM.Text = strNDIPDM Then
            Exit Sub
        Else
            txtNDIPDM_Level0_1.Text = txtNDIPDM.Text
            objCurrentFeed.NDIP_DM = Convert.ToDouble(ToPoint(txtNDIPDM.Text), System.Globalization.CultureInfo.InvariantCulture)
            ' NDIP on DM also feeds the NFC and adjusted NDF totals, so those chains run here. B3
            ' is refreshed before B2 so that B2 is computed after the new B3 values.
            calc_NDIPCP()
            calc_NFCDM()
            calc_AdjNDFDM()
            calc_Prot_B3_DM()
            calc_Prot_B3_CP()
            calc_Prot_B2_DM()
            calc_Prot_B2_CP()
            calc_Weiss()
        End If
    End Sub
    Private Sub txtADIPDM_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtADIPDM.LostFocus
        If Not ValidPercentage(txtADIPDM.Text) Then
            Beep() : txtADIPDM.Text = strADIPDM : txtADIPDM.Focus() : txtADIPDM.SelectAll() : Exit Sub
        ElseIf txtADIPDM.Text = strADIPDM Then
            Exit Sub
        Else
            txtADIPDM_Level0_1.Text = txtADIPDM.Text
            ' ADIP reaches B3 and C. B2 is refreshed after both of them, and Weiss comes last.
            objCurrentFeed.ADIP_DM = Convert.ToDouble(ToPoint(txtADIPDM.Text), System.Globalization.CultureInfo.InvariantCulture)
            calc_ADIPCP()
            calc_Prot_B3_DM()
            calc_Prot_B3_CP()
            calc_Prot_C_DM()
            calc_Prot_C_CP()
            calc_Prot_B2_DM()
            calc_Prot_B2_CP()
            calc_Weiss()
        End If
    End Sub
    Private Sub txtSPCP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSPCP.LostFocus
        If Not ValidPercentage(txtSPCP.Text) Then
            Beep() : txtSPCP.Text = strSPCP : txtSPCP.Focus() : txtSPCP.SelectAll() : Exit Sub
        ElseIf txtSPCP.Text = strSPCP Then
            Exit Sub
        Else
            ' SP is stored on the CP basis and SP on DM is derived from it. The dependents are the
            ' same as in txtSPDM_LostFocus, minus its SP/CP step.
            CType(objCurrentFeed, FeedLibItem).SP = Convert.ToDouble(ToPoint(txtSPCP.Text), System.Globalization.CultureInfo.InvariantCulture)
            calc_SPDM()
            calc_NPNSP()
            calc_Prot_B1_DM()
            calc_Prot_B1_CP()
            calc_Prot_B2_DM()
            calc_Prot_B2_CP()
            calc_CHODM()
        End If
    End Sub
    Private Sub txtNPNCP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNPNCP.LostFocus
        If Not ValidPercentage(txtNPNCP.Text) Then
            Beep() : txtNPNCP.Text = strNPNCP : txtNPNCP.Focus() : txtNPNCP.SelectAll() : Exit Sub
        ElseIf txtNPNCP.Text = strNPNCP Then
            Exit Sub
        Else
            ' NPN is stored on the CP basis; NPN on DM is derived from it before the NPN/SP share
            ' and the protein fractions are refreshed.
            objCurrentFeed.NPN_CP = Convert.ToDouble(ToPoint(txtNPNCP.Text), System.Globalization.CultureInfo.InvariantCulture)
            calc_NPNDM()
            calc_NPNSP()
            calc_Prot_A_DM()
            calc_Prot_A_CP()
            calc_Prot_B1_DM()
            calc_Prot_B1_CP()
            calc_Prot_B2_DM()
            calc_Prot_B2_CP()
            calc_CHODM()
        End If
    End Sub
    Private Sub txtNDIPCP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNDIPCP.LostFocus
        If Not ValidPercentage(txtNDIPCP.Text) Then
            Beep() : txtNDIPCP.Text = strNDIPCP : txtNDIPCP.Focus() : txtNDIPCP.SelectAll() : Exit Sub
        ElseIf txtNDIPCP.Text = strNDIPCP Then
            Exit Sub
        Else
            ' This handler has the same dependents as txtNDIPDM_LostFocus but runs them in a
            ' different order: the B3 and B2 fractions first, then the NFC and adjusted NDF
            ' totals, then Weiss.
            CType(objCurrentFeed, FeedLibItem).NDIP = Convert.ToDouble(ToPoint(txtNDIPCP.Text), System.Globalization.CultureInfo.InvariantCulture)
            calc_NDIPDM()
            calc_Prot_B3_DM()
            calc_Prot_B3_CP()
            calc_Prot_B2_DM()
            calc_Prot_B2_CP()
            calc_NFCDM()
            calc_AdjNDFDM()
            calc_Weiss()
        End If
    End Sub
    Private Sub txtADIPCP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtADIPCP.LostFocus
        If Not ValidPercentage(txtADIPCP.Text) Then
            Beep() : txtADIPCP.Text = strADIPCP : txtADIPCP.Focus() : txtADIPCP.SelectAll() : Exit Sub
        ElseIf txtADIPCP.Text = strADIPCP Then
            Exit Sub
        Else
            ' ADIP stored on the CP basis; ADIP on DM is derived from it, followed by the same B3,
            ' C, B2 and Weiss sequence as in the DM handler.
            CType(objCurrentFeed, FeedLibItem).ADIP = Convert.ToDouble(ToPoint(txtADIPCP.Text), System.Globalization.CultureInfo.InvariantCulture)
            calc_ADIPDM()
            calc_Prot_B3_DM()
            calc_Prot_B3_CP()
            calc_Prot_C_DM()
            calc_Prot_C_CP()
            calc_Prot_B2_DM()
            calc_Prot_B2_CP()
            calc_Weiss()
        End If
    End Sub
    Private Sub txtNPNSP_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNPNSP.LostFocus
        If Not ValidPercentage(txtNPNSP.Text) Then
            Beep() : txtNPNSP.Text = strNPNSP : txtNPNSP.Focus() : txtNPNSP.SelectAll() : Exit Sub
        ElseIf txtNPNSP.Text = strNPNSP Then
            Exit Sub
        Else
            ' NPN is entered as a share of SP. calc_NPNCP_SP derives NPN on CP from it, not
            ' calc_NPNCP, and NPN on DM follows. So the CP value must be current before the DM
            ' value is recomputed.
            CType(objCurrentFeed, FeedLibItem).NPN = Convert.ToDouble(ToPoint(txtNPNSP.Text), System.Globalization.CultureInfo.InvariantCulture)
            calc_NPNCP_SP()
            calc_NPNDM()
            calc_Prot_A_DM()
            calc_Prot_A_CP()
            calc_Prot_B1_DM()
            calc_Prot_B1_CP()
            calc_Prot_B2_DM()
            calc_Prot_B2_CP()
            calc_CHODM()
        End If
    End Sub
#End Region

End Class
