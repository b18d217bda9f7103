' Holds form-level state, including a FeedMix reference, two C1 render tables created with the
' form and two flags starting False; the constructor builds the form's controls.
Imports C1.C1Preview
Imports C1.Win.C1Report
Imports C1.Win.C1Preview
Imports VB = Microsoft.VisualBasic
Imports RALRANIX.Optimization
Imports RALRANIX.Data
Imports RALRANIX.ClassDefinitions

Partial Public Class frmMixOptimize
    Dim cloneobjFeedMix As RALRANIX.ClassDefinitions.FeedMix
    Dim tabHeader As New C1.C1Preview.RenderTable
    Dim tabFooter As New C1.C1Preview.RenderTable
    Dim optimizemixIngredientGridSetup As Boolean = False
    Dim optimizemixPropertyGridSetup As Boolean = False
    ''' <summary>
    ''' Shared, so one value is common to every instance of this form rather than kept per form.
    ''' </summary>
    Public Shared objCurrentFeed As FeedLibItemCal

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
