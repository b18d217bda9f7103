Imports RALRANIX.Foundation.Classes

''' <summary>
''' Lists the feeds of a registered feed library and adds the chosen ones to the simulation's feeds,
''' which frmFeeds' tree then shows. Opened modeless by View>Feed Library, the toolbar and frmFeeds'
''' Add button.
''' </summary>
Public Class frmFeedLibrary

    Private ReadOnly dbRetrieve As New RetrieveFeedLibraryPresenter()

    Private Sub frmFeedLibrary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Binding the list selects its first library, whose feeds are then loaded.
        cmbBxFeedLibs.DisplayMember = "LibraryName"
        cmbBxFeedLibs.ValueMember = "DatabaseID"
        cmbBxFeedLibs.DataSource = RALRANIX_DB_Global.GetDatabaseList()
    End Sub

    Private Sub cmbBxFeedLibs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBxFeedLibs.SelectedIndexChanged
        If cmbBxFeedLibs.SelectedValue Is Nothing Then Exit Sub
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The library is read as frmImport reads it: the selected library's connection and table.
            SelectedFeedLibrary = CInt(cmbBxFeedLibs.SelectedValue)
            SelectedFeedIndex = cmbBxFeedLibs.SelectedIndex
            dgvFeeds.DataSource = dbRetrieve.GetFeedLibrary("", GetFeedLibConnString, GetFeedLibraryTableName).Tables(0)
            dgvFeeds.Columns(FeedLibrary_FeedID).Visible = False
            dgvFeeds.Columns(FeedLibrary_FeedName).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Catch ex As Exception
            dgvFeeds.DataSource = Nothing
            Dim errMessage As String = languageResourceManager.GetString("ERR_LOAD_DATA")
            If errMessage Is Nothing Then errMessage = "Unable to Load Data"
            MessageBox.Show(errMessage & Environment.NewLine & ex.Message, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If dgvFeeds.SelectedRows.Count = 0 Then Exit Sub
        Dim bDupFound As Boolean = False
        ' In the order the rows are listed; each feed gets the next free FeedID of the simulation.
        For Each row As DataGridViewRow In dgvFeeds.SelectedRows.Cast(Of DataGridViewRow)().OrderBy(Function(r) r.Index)
            Dim feed As FeedLibItemCal = dbRetrieve.GetDefaultUserFeedsObj(dbRetrieve.GetFeedLibraryObject(CType(row.DataBoundItem, DataRowView)))
            If feed Is Nothing Then
                Dim errMessage As String = languageResourceManager.GetString("ERR_LOAD_DATA")
                If errMessage Is Nothing Then errMessage = "Unable to Load Data"
                MessageBox.Show(errMessage & Environment.NewLine & row.Cells(FeedLibrary_FeedName).Value.ToString(), ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf Not RALRANIXGlobal.AddFeedLibraryItem(feed) Then
                bDupFound = True
            End If
        Next

        If bDupFound Then
            Dim msg As String = languageResourceManager.GetString("ERR_DUPLICATE_FEEDS_IMPORT")
            If msg Is Nothing Then msg = "We detected a few duplicate feeds and they were not imported"
            MessageBox.Show(msg, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' As frmFeeds does after importing feeds.
        frmFeeds.LoadUserFeedBank(True, -1)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
