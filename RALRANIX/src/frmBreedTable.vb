' Shows per-breed reference values in a grid, with column captions taken from the language
' resources and English fallbacks when a resource is missing. On load, the form binds the breed
' list, then sets the caption, alignment and width of each column. SetLocation works out DPI scale
' factors and passes them back by reference. Load uses those factors to size rows, and both Load
' and Resize use SetLocation to fit the splitter panel to its container. Any exception while
' loading is shown in a message box and is not rethrown.
Imports System.Resources
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper

Public Class frmBreedTable
    Private Sub frmBreedTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim title As String = languageResourceManager.GetString("STR_BREED_TABLE")
            If title Is Nothing Then title = "Breeds - Reference Values"
            Me.Text = title

            ' Both factors start at 1 and are overwritten by SetLocation through ByRef, so
            ' SetLocation must run before RowHeight uses DPIxF below.
            Dim DPIxF = 1.0!
            Dim DPIyF = 1.0!
            SetLocation(DPIxF, DPIyF)

            Dim _mData As New RALRANIXData()
            Dim bs As New BindingSource()
            ' A fresh RALRANIXData instance supplies the breed list, and the BindingSource wraps
            ' it so the grid binds to it like any other data source.
            bs.DataSource = _mData.DisplayData.CattleBreed.GetBreedsDataList
            Dim wk As String

            With Me.C1TrueDBGrid1
                ' Clearing old bindings before assigning DataSource stops earlier bindings from
                ' staying attached when the grid is bound to the new source.
                .DataBindings.Clear()
                .DataSource = bs
                wk = languageResourceManager.GetString("STR_BREED")
                If wk Is Nothing Then wk = "Breed"
                ' Each column key such as "Name" or "NEm" must match a member of the bound breed
                ' items; a missing key raises an exception, which the Catch block reports.
                .Columns("Name").Caption = wk
                .Splits(0).DisplayColumns("Name").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                .Splits(0).DisplayColumns("Name").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
                .Splits(0).DisplayColumns("Name").AutoSize()

                wk = languageResourceManager.GetString("STR_NEM_FACTOR")
                If wk Is Nothing Then wk = "NEm (factor a1)"
                .Columns("NEm").Caption = wk
                .Splits(0).DisplayColumns("NEm").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                ' Numeric columns are right-aligned (Far) so their digits line up, while the Name
                ' column above stays left-aligned (Near).
                .Splits(0).DisplayColumns("NEm").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .Splits(0).DisplayColumns("NEm").AutoSize()

                wk = languageResourceManager.GetString("STR_L_FACTOR")
                If wk Is Nothing Then wk = "Lactation factor"
                .Columns("L").Caption = wk
                .Splits(0).DisplayColumns("L").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                .Splits(0).DisplayColumns("L").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .Splits(0).DisplayColumns("L").AutoSize()

                wk = languageResourceManager.GetString("STR_BIRTH_WT_KG")
                If wk Is Nothing Then wk = "Birth weight, kg"
                .Columns("BirthWeight").Caption = wk
                .Splits(0).DisplayColumns("BirthWeight").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                .Splits(0).DisplayColumns("BirthWeight").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .Splits(0).DisplayColumns("BirthWeight").AutoSize()

                wk = languageResourceManager.GetString("STR_PEAK_MILK")
                If wk Is Nothing Then wk = "Peak Milk"
                .Columns("Peak_Milk").Caption = wk
                .Splits(0).DisplayColumns("Peak_Milk").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                .Splits(0).DisplayColumns("Peak_Milk").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .Splits(0).DisplayColumns("Peak_Milk").AutoSize()


                wk = languageResourceManager.GetString("STR_PEAK_FAT")
                If wk Is Nothing Then wk = "Peak Fat"
                .Columns("Peak_Fat").Caption = wk
                .Splits(0).DisplayColumns("Peak_Fat").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                .Splits(0).DisplayColumns("Peak_Fat").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .Splits(0).DisplayColumns("Peak_Fat").AutoSize()

                wk = languageResourceManager.GetString("STR_PEAK_PROTEIN")
                If wk Is Nothing Then wk = "Peak Protein"
                .Columns("Peak_Protein").Caption = wk
                .Splits(0).DisplayColumns("Peak_Protein").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                .Splits(0).DisplayColumns("Peak_Protein").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .Splits(0).DisplayColumns("Peak_Protein").AutoSize()

                wk = languageResourceManager.GetString("STR_FIRST_CONCEPTION_WEIGHT")
                If wk Is Nothing Then wk = "First conception weight"
                .Columns("FirstConceptionWeight").Caption = wk
                .Splits(0).DisplayColumns("FirstConceptionWeight").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                .Splits(0).DisplayColumns("FirstConceptionWeight").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .Splits(0).DisplayColumns("FirstConceptionWeight").AutoSize()

                ' One bold copy of the grid font is shared by the caption and heading styles.
                Dim BoldFont As New Font(.Font, FontStyle.Bold)
                .Splits(0).CaptionStyle.Font = BoldFont
                .Splits(0).HeadingStyle.Font = BoldFont
                ' Column 0 stays in place during horizontal scrolling, and its shaded background
                ' sets it apart from the value columns.
                .Splits(0).DisplayColumns(0).Frozen = True
                .Splits(0).DisplayColumns(0).Style.BackColor = Color.LightSteelBlue
                .MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows

                ' Heights scale with the DPI factor, for example 96 DPI gives 96/144 ≈ 0.667, so
                ' 30 × 0.667 = 20 pixels, while 144 DPI keeps 30.
                .RowHeight = 30 * DPIxF
                .Splits(0).ColumnCaptionHeight = 30 * DPIxF
            End With
            ' Centering happens after the grid is configured, so the form is placed using its
            ' final size.
            CenterToParent()
        Catch er As Exception
            ' Any failure above, in captions, binding or column setup, ends up here, and the
            ' exception text is appended to the localized message.
            Dim wk = languageResourceManager.GetString("ERR_LOAD_DATA")
            If wk Is Nothing Then wk = "Unable to Load Data"
            MessageBox.Show(wk & Environment.NewLine & er.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form when C1Button1 is clicked.
    ''' </summary>
    Private Sub C1Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refits the splitter panel on every resize; the DPI factors returned here are not used.
    ''' </summary>
    Private Sub frmBreedTable_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim DPIxF = 1.0!
        Dim DPIyF = 1.0!
        SetLocation(DPIxF, DPIyF)
    End Sub

    ''' <summary>
    ''' DPI factors are measured relative to 144 DPI and passed back through the ByRef parameters,
    ''' so callers must pass variables if they want the values.
    ''' </summary>
    Private Sub SetLocation(Optional ByRef DPIxF As Single = 1.0!, Optional ByRef DPIyF As Single = 1.0!)
        Dim canvas As Graphics = Me.CreateGraphics()

        ' For example, 96 DPI gives 0.667 and 192 DPI gives 1.333.
        DPIxF = canvas.DpiX / 144
        DPIyF = canvas.DpiY / 144
        ' The Graphics object from CreateGraphics is disposed once the DPI values have been read,
        ' so it does not hold on to its resources.
        canvas.Dispose()

        ' The panel leaves a scaled 60-pixel margin, so a 500-pixel container at 96 DPI gives 500
        ' − 40 = 460.
        Me.C1SplitterPanel1.Height = Me.C1SplitContainer1.Height - (60 * DPIxF)
    End Sub
End Class
