' Shows the user's feed-library databases in a grid and exports the feed bank passed to the
' constructor into the chosen library. The constructor stores the feed bank, Load fills and
' formats the grid, and the first button exports using the current row through
' RetrieveFeedLibraryPresenter.ExportFeedItem. The second button opens frmCreateDB and the third
' closes the form. SetLocation rescales the splitter panel and the button positions from the
' screen DPI on load and on every resize.
Imports RALRANIX.Foundation.Classes

Public Class frmExport

    ''' <summary>
    ''' Set once in the constructor; it is the item handed to every export call.
    ''' </summary>
    Private _feedRow As ClassDefinitions.FeedBank

    Public Sub New(feedBank As ClassDefinitions.FeedBank)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _feedRow = feedBank
        Me.CenterToParent()
    End Sub

    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateFeedLibraries()
        Me.CenterToParent()
    End Sub

    Public Sub PopulateFeedLibraries()
        ' Both start at 1 but are overwritten through SetLocation's ByRef parameters, so the row
        ' heights below use the real DPI factor.
        Dim xDPI As Single = 1
        Dim yDPI As Single = 1

        Try
            SetLocation(xDPI, yDPI)

            With C1TrueDBGrid1
                .DataBindings.Clear()

                .DataSource = ClassDefinitions.RALRANIX_DB_Global.GetUserDatabaseList()

                Dim Col As C1.Win.C1TrueDBGrid.C1DisplayColumn
                ' The LibraryName column is captured, the entry keyed "2" is removed, and the
                ' captured column is reinserted at position 0 so the library name shows first.
                Col = .Splits(0).DisplayColumns("LibraryName")
                .Splits(0).DisplayColumns.RemoveAt("2")
                .Splits(0).DisplayColumns.Insert(0, Col)

                .Splits(0).DisplayColumns("DatabaseID").Visible = False

                .Columns("LibraryName").Caption = "Database"
                .Splits(0).DisplayColumns("LibraryName").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                .Splits(0).DisplayColumns("LibraryName").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
                .Splits(0).DisplayColumns("LibraryName").AutoSize()

                .Columns("Location").Caption = "Folder"
                .Splits(0).DisplayColumns("Location").Style.VerticalAlignment = C1.Win.C1TrueDBGrid.AlignVertEnum.Center
                .Splits(0).DisplayColumns("Location").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
                .Splits(0).DisplayColumns("Location").AutoSize()

                .Splits(0).DisplayColumns("IsOptional").Visible = False
                .Splits(0).DisplayColumns("TableName").Visible = False

                ' One bold font is shared by the caption and heading styles.
                Dim boldFont As Font = New Font(.Font, FontStyle.Bold)
                .Splits(0).CaptionStyle.Font = boldFont
                .Splits(0).HeadingStyle.Font = boldFont

                .MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
                ' At 96 DPI the factor is 96/144 ≈ 0.667, giving 30 × 0.667 = 20 pixel rows.
                .RowHeight = 30 * xDPI
                .Splits(0).ColumnCaptionHeight = 30 * xDPI
            End With
        Catch ex As Exception
            ' If the resource lookup returns Nothing, the English literal is shown instead; the
            ' other messages follow the same pattern.
            MessageBox.Show(If(ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_LOAD_DATA"), "Unable to Load Data") & System.Environment.NewLine & ex.Message, ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        Dim retrieveFeedLib As New RetrieveFeedLibraryPresenter()
        Try
            ' The current row's bookmark is added so the highlighted row is processed even if the
            ' user never explicitly selected it.
            C1TrueDBGrid1.SelectedRows.Add(C1TrueDBGrid1.Bookmark)
            For Each i As Integer In C1TrueDBGrid1.SelectedRows
                ' A row is exported only when DatabaseId is non-null and converts to True; for a
                ' numeric value, CBool treats any nonzero value as True.
                If Not C1TrueDBGrid1.Columns("DatabaseId").CellValue(i) Is DBNull.Value AndAlso CBool(C1TrueDBGrid1.Columns("DatabaseId").CellValue(i)) = True Then
                    Dim libraryName As String = CStr(C1TrueDBGrid1.Columns("LibraryName").CellValue(i))
                    Dim fpath As String = CStr(C1TrueDBGrid1.Columns("Location").CellValue(i))
                    Dim tableName As String = CStr(C1TrueDBGrid1.Columns("TableName").CellValue(i))

                    ' A result greater than zero counts as success; zero or a negative result
                    ' shows the failure message.
                    If retrieveFeedLib.ExportFeedItem(_feedRow, fpath, tableName) > 0 Then
                        MessageBox.Show(Trim(If(ClassDefinitions.CommonHelper.languageResourceManager.GetString("INFO_FEEDITEM_EXPORT_SUCESS"), "The selected Feed Item was successfully exported to the Feed Library")) & " " & libraryName & ".", ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(If(ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_FEED_EXPORT"), "Feed Export Failed."), ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    ' Close is requested after each exported row, whether the export succeeded or
                    ' not.
                    Me.Close()
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(If(ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION"), "An exception has occured.") & System.Environment.NewLine & ex.Message, ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub C1Button2_Click(sender As Object, e As EventArgs) Handles C1Button2.Click
        ' The dialog is modal, so this handler waits until frmCreateDB closes.
        Dim dlg As New frmCreateDB(Me)
        dlg.ShowDialog()
    End Sub

    Private Sub C1Button3_Click(sender As Object, e As EventArgs) Handles C1Button3.Click
        Me.Close()
    End Sub

    Private Sub frmExport_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The DPI factors computed here are discarded because only the layout is needed.
        SetLocation()
    End Sub

    Private Sub SetLocation(Optional ByRef DPIxF As Single = 1, Optional ByRef DPIyF As Single = 1)

        Dim _gr As System.Drawing.Graphics = Me.CreateGraphics
        ' 144 DPI is the base: there the factor is 1 and the coordinates apply unchanged, while at
        ' 96 DPI the button at 494 moves to x ≈ 329.
        DPIxF = _gr.DpiX / 144
        DPIyF = _gr.DpiY / 144
        _gr.Dispose()

        ' Leaves 60 × factor pixels below the panel for the button strip; the horizontal factor is
        ' used for this height.
        Me.C1SplitterPanel1.Height = Me.C1SplitContainer1.Height - (60 * DPIxF)

        ' The buttons sit 126 scaled units apart on one row.
        Me.C1Button1.Location = New Point(CInt(494 * DPIxF), CInt(7 * DPIyF))
        Me.C1Button2.Location = New Point(CInt(620 * DPIxF), CInt(7 * DPIyF))
        Me.C1Button3.Location = New Point(CInt(746 * DPIxF), CInt(7 * DPIyF))

    End Sub

End Class
