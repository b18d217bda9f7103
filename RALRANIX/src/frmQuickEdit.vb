Imports System.Globalization
Imports System.Reflection

''' <summary>
''' Quick edit of all feeds of the collection in one table: a row per feed and a column per feed
''' library value (RALRANIXGlobal.GetFeedProperties). On OK only the changed values are written to
''' the feeds; Cancel leaves them as they were.
''' </summary>
Public Class frmQuickEdit

    Private Sub frmQuickEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Edits still held in the feed window's boxes go into the feed first, so the table
            ' shows them and OK does not overwrite them.
            If frmFeeds.objCurrentFeed IsNot Nothing Then frmFeeds.SaveFeedInputData()

            Dim strText As String = languageResourceManager?.GetString("STR_FEED_NAME") : If strText Is Nothing Then strText = "Feed Name"
            DataGridView1.Columns.Add("FeedName", strText)
            DataGridView1.Columns("FeedName").ReadOnly = True
            DataGridView1.Columns("FeedName").Frozen = True

            For Each item As FeedsCollectionItem In RALRANIXGlobal.GetFeedProperties(New FeedLibItem, 0)
                Dim col As New DataGridViewTextBoxColumn
                col.Name = item.Name
                col.HeaderText = If(String.IsNullOrEmpty(item.Unit), item.Name, item.Name & ", " & item.Unit)
                col.Tag = item.Unit
                col.ValueType = GetType(Decimal)
                col.DefaultCellStyle.Format = FeedNavFields_FormatString
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The feed window keeps concentrate as 100 - forage and has no box for it.
                col.ReadOnly = (item.Name = "Concentrate")
                If col.ReadOnly Then col.DefaultCellStyle.BackColor = Color_ReadOnly
                DataGridView1.Columns.Add(col)
            Next

            Dim objGlobal As New RALRANIXGlobal
            For Each objFeed As FeedLibItemCal In objGlobal.Feeds
                Dim row As DataGridViewRow = DataGridView1.Rows(DataGridView1.Rows.Add())
                row.Tag = objFeed
                row.Cells("FeedName").Value = objFeed.FeedName
                For i As Integer = 1 To DataGridView1.Columns.Count - 1
                    row.Cells(i).Value = GetType(FeedLibItem).GetProperty(DataGridView1.Columns(i).Name).GetValue(objFeed, Nothing)
                Next
            Next
        Catch ex As Exception
            Dim strMsg As String = languageResourceManager?.GetString("ERR_VB_EXCEPTION") : If strMsg Is Nothing Then strMsg = "An exception has occured."
            MessageBox.Show(strMsg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        CenterToParent()
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Only typed text is checked, with the limits of the feed window's boxes: trace minerals
        ' in ppm up to 1,000,000; percentages from 0 to 100, except CP (above 100 for urea) and
        ' rates in %/h; every other value only not negative. A refused entry keeps the focus in
        ' the cell; Esc restores the value.
        If Not DataGridView1.IsCurrentCellInEditMode Then Exit Sub
        Dim strValue As String = CStr(e.FormattedValue)
        Dim strUnit As String = CStr(DataGridView1.Columns(e.ColumnIndex).Tag)
        Dim blnValid As Boolean
        If strUnit = "ppm" Then
            blnValid = ValidPPM(strValue)
        ElseIf strUnit.StartsWith("%") AndAlso strUnit <> "%/h" AndAlso DataGridView1.Columns(e.ColumnIndex).Name <> "CP" Then
            blnValid = ValidPercentage(strValue)
        Else
            blnValid = ValidPositive(strValue)
        End If
        If Not blnValid Then
            Beep()
            e.Cancel = True
        End If
    End Sub

    Private Sub DataGridView1_CellParsing(ByVal sender As Object, ByVal e As DataGridViewCellParsingEventArgs) Handles DataGridView1.CellParsing
        ' Read as the feed window reads its boxes: the local separator becomes a point and the
        ' text is parsed with the invariant culture.
        e.Value = CDec(Convert.ToDouble(ToPoint(CStr(e.Value)), CultureInfo.InvariantCulture))
        e.ParsingApplied = True
    End Sub

    Private Sub C1Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button1.Click
        Try
            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim objFeed As FeedLibItemCal = CType(row.Tag, FeedLibItemCal)
                For i As Integer = 1 To DataGridView1.Columns.Count - 1
                    Dim pi As PropertyInfo = GetType(FeedLibItem).GetProperty(DataGridView1.Columns(i).Name)
                    If CDec(row.Cells(i).Value) <> CDec(pi.GetValue(objFeed, Nothing)) Then
                        pi.SetValue(objFeed, row.Cells(i).Value, Nothing)
                        If pi.Name = "Forage" Then objFeed.Concentrate = 100 - objFeed.Forage
                    End If
                Next
            Next

            ' The feed shown in the feed window is shown again with its new and derived values.
            If frmFeeds.objCurrentFeed IsNot Nothing Then
                frmFeeds.objCurrentFeed.Calculate_RALRANIX_Fractions()
                frmFeeds.FillFeedProperties(frmFeeds.objCurrentFeed)
                frmFeeds.SetDataBindings(frmFeeds.objCurrentFeed)
                frmFeeds.FeedNavFields_ApplyFormat()
            End If
            Close()
        Catch ex As Exception
            Dim strMsg As String = languageResourceManager?.GetString("ERR_VB_EXCEPTION") : If strMsg Is Nothing Then strMsg = "An exception has occured."
            MessageBox.Show(strMsg & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
