' Refreshes the mineral fields on the feed form: each routine asks the current feed object to
' recompute one mineral value, then writes that value into the matching text box. Every routine
' follows the same two steps. First it calls into objCurrentFeed, then it reads the resulting
' property, formats it with the shared FeedNavFields_FormatString and colors it through
' CommonHelper.GetColor. The first region fills the dry matter boxes from the bare element
' properties such as P or Mg. The second fills the ash boxes from the properties with an _Ash
' suffix. The only shared state is objCurrentFeed, which must be assigned before any routine here
' runs.
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

#Region "Calc Dry Matter Basis"
    ''' <summary>
    ''' Every routine below uses the same pattern: the feed object's calc method runs first, and the
    ''' property is read only after it. Swapping the two lines would put whatever the property held
    ''' before the recalculation into the box.
    ''' </summary>
    Private Sub calc_PDM()
        objCurrentFeed.calc_PDM()
        ' All mineral boxes share one format string, so they keep the same numeric layout. Editing
        ' FeedNavFields_FormatString changes the display of every box at once, not just
        ' phosphorus.
        txtPDM.Text = Format(objCurrentFeed.P, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        ' GetColor receives the same value that was just formatted, so the text and its color
        ' always describe one number. The rule that maps a value to a color lives in CommonHelper,
        ' not here.
        txtPDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.P)
    End Sub
    ''' <summary>
    ''' Magnesium uses the same pattern. A new mineral needs its own calc method and property on the
    ''' feed object and its own text box, wired exactly like this pair of lines.
    ''' </summary>
    Private Sub calc_MgDM()
        objCurrentFeed.calc_MgDM()
        txtMgDM.Text = Format(objCurrentFeed.Mg, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtMgDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Mg)
    End Sub
    Private Sub calc_KDM()
        objCurrentFeed.calc_KDM()
        txtKDM.Text = Format(objCurrentFeed.K, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtKDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.K)
    End Sub
    Private Sub calc_SDM()
        objCurrentFeed.calc_SDM()
        txtSDM.Text = Format(objCurrentFeed.S, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtSDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.S)
    End Sub
    Private Sub calc_ClDM()
        objCurrentFeed.calc_ClDM()
        txtClDM.Text = Format(objCurrentFeed.Cl, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtClDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Cl)
    End Sub
    Private Sub calc_NaDM()
        objCurrentFeed.calc_NaDM()
        txtNaDM.Text = Format(objCurrentFeed.Na, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtNaDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Na)
    End Sub
    ''' <summary>
    ''' The trace elements from here on use the same helper and format string as the major minerals,
    ''' so this form gives them no separate precision or coloring.
    ''' </summary>
    Private Sub calc_FeDM()
        objCurrentFeed.calc_FeDM()
        txtFeDM.Text = Format(objCurrentFeed.Fe, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtFeDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Fe)
    End Sub
    Private Sub calc_ZnDM()
        objCurrentFeed.calc_ZnDM()
        txtZnDM.Text = Format(objCurrentFeed.Zn, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtZnDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Zn)
    End Sub
    Private Sub calc_CuDM()
        objCurrentFeed.calc_CuDM()
        txtCuDM.Text = Format(objCurrentFeed.Cu, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtCuDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Cu)
    End Sub
    Private Sub calc_MnDM()
        objCurrentFeed.calc_MnDM()
        txtMnDM.Text = Format(objCurrentFeed.Mn, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtMnDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Mn)
    End Sub
    Private Sub calc_SeDM()
        objCurrentFeed.calc_SeDM()
        txtSeDM.Text = Format(objCurrentFeed.Se, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtSeDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Se)
    End Sub
    Private Sub calc_CoDM()
        objCurrentFeed.calc_CoDM()
        txtCoDM.Text = Format(objCurrentFeed.Co, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtCoDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Co)
    End Sub
    Private Sub calc_IDM()
        objCurrentFeed.calc_IDM()
        txtIDM.Text = Format(objCurrentFeed.I, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtIDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.I)
    End Sub
    Private Sub calc_CrDM()
        objCurrentFeed.calc_CrDM()
        txtCrDM.Text = Format(objCurrentFeed.Cr, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtCrDM.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Cr)
    End Sub
#End Region

#Region "Calc Ash Basis"
    ''' <summary>
    ''' Ash routines read the _Ash property rather than the bare element property. Reading Ca
    ''' instead of Ca_Ash here would show a different figure in the ash box.
    ''' </summary>
    Private Sub calc_CaAsh()
        objCurrentFeed.calc_CaAsh()
        txtCaAsh.Text = Format(objCurrentFeed.Ca_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtCaAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Ca_Ash)
    End Sub
    Private Sub calc_PAsh()
        objCurrentFeed.calc_PAsh()
        txtPAsh.Text = Format(objCurrentFeed.P_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtPAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.P_Ash)
    End Sub
    Private Sub calc_MgAsh()
        objCurrentFeed.calc_MgAsh()
        txtMgAsh.Text = Format(objCurrentFeed.Mg_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtMgAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Mg_Ash)
    End Sub
    Private Sub calc_KAsh()
        objCurrentFeed.calc_KAsh()
        txtKAsh.Text = Format(objCurrentFeed.K_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtKAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.K_Ash)
    End Sub
    Private Sub calc_SAsh()
        objCurrentFeed.calc_SAsh()
        txtSAsh.Text = Format(objCurrentFeed.S_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtSAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.S_Ash)
    End Sub
    Private Sub calc_ClAsh()
        objCurrentFeed.calc_ClAsh()
        txtClAsh.Text = Format(objCurrentFeed.Cl_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtClAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Cl_Ash)
    End Sub
    Private Sub calc_NaAsh()
        objCurrentFeed.calc_NaAsh()
        txtNaAsh.Text = Format(objCurrentFeed.Na_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtNaAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Na_Ash)
    End Sub
    Private Sub calc_FeAsh()
        ' Each ash routine updates only its own box and never calls its dry matter counterpart. A
        ' caller that needs both the dry matter and ash values current must call both routines.
        objCurrentFeed.calc_FeAsh()
        txtFeAsh.Text = Format(objCurrentFeed.Fe_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtFeAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Fe_Ash)
    End Sub
    Private Sub calc_ZnAsh()
        objCurrentFeed.calc_ZnAsh()
        txtZnAsh.Text = Format(objCurrentFeed.Zn_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtZnAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Zn_Ash)
    End Sub
    Private Sub calc_CuAsh()
        objCurrentFeed.calc_CuAsh()
        txtCuAsh.Text = Format(objCurrentFeed.Cu_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtCuAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Cu_Ash)
    End Sub
    Private Sub calc_MnAsh()
        objCurrentFeed.calc_MnAsh()
        txtMnAsh.Text = Format(objCurrentFeed.Mn_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtMnAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Mn_Ash)
    End Sub
    Private Sub calc_SeAsh()
        objCurrentFeed.calc_SeAsh()
        txtSeAsh.Text = Format(objCurrentFeed.Se_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtSeAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Se_Ash)
    End Sub
    Private Sub calc_CoAsh()
        objCurrentFeed.calc_CoAsh()
        txtCoAsh.Text = Format(objCurrentFeed.Co_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtCoAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Co_Ash)
    End Sub
    Private Sub calc_IAsh()
        objCurrentFeed.calc_IAsh()
        txtIAsh.Text = Format(objCurrentFeed.I_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtIAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.I_Ash)
    End Sub
    ''' <summary>
    ''' Like every other routine in this file, this one dereferences objCurrentFeed before touching
    ''' the text box. If the field is Nothing, a NullReferenceException is raised and the box keeps
    ''' its old text and color.
    ''' </summary>
    Private Sub calc_CrAsh()
        objCurrentFeed.calc_CrAsh()
        txtCrAsh.Text = Format(objCurrentFeed.Cr_Ash, ClassDefinitions.CommonHelper.FeedNavFields_FormatString)
        txtCrAsh.ForeColor = ClassDefinitions.CommonHelper.GetColor(objCurrentFeed.Cr_Ash)
    End Sub
#End Region

End Class
