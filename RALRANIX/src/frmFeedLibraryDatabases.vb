' Lists the feed library databases known to the application and lets the user import an existing
' database file, create a new one or remove a user-added one. Import opens the chosen file over
' OleDb, settles on one table, checks that every column of that table is "ID" or a FeedLibItem
' property name, and registers it through RALRANIX_DB_Global. A password-protected file is retried
' in a loop, prompting for a password until it opens or the user cancels. The grid's first column
' is kept to at most one checked row, and Remove acts on that row. Every change ends by rebinding
' the grid, and the list is serialized when the form closes.
Imports RALRANIX.Foundation.Classes
Imports RALRANIX.ClassDefinitions
Imports System.IO
Imports OleDb

Partial Public Class frmFeedLibraryDatabases

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table name used by the import query, the duplicate check and the registration; when the file
    ''' has several tables, the import reads it after the selection dialog closes without assigning
    ''' it here.
    ''' </summary>
    Public Shared feedLibraryTable As String

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmFLDatabase_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether from btnClose or the window's own close box, so the
        ' database list is saved either way.
        CommonHelper.SerializeDBdata()
    End Sub

    Private Sub frmFLDatabase_Load(sender As Object, e As EventArgs) Handles Me.Load
        PopulateFeedLibraries()
        CenterToParent()
    End Sub

    Sub PopulateFeedLibraries()
        Try
            dgFeedLibraries.AutoGenerateColumns = False
            ' The list is bound through a new BindingSource each time: a position kept from the
            ' list as it was (Mono) would point past a removed last row.
            ' With AutoGenerateColumns off, only the designer columns show, matched by
            ' DataPropertyName.
            dgFeedLibraries.DataSource = Nothing
            dgFeedLibraries.DataBindings.Clear()
            dgFeedLibraries.DataSource = New BindingSource With {.DataSource = RALRANIX_DB_Global.GetDatabaseList()}

        Catch ee As Exception
            ' Each message here and below is looked up by resource key, and the English text is
            ' used only when the key is missing.
            Dim eMsg = CommonHelper.languageResourceManager.GetString("ERR_FEEDLIB_POPULATE")
            If IsNothing(eMsg) Then
                eMsg = "Error Populating the Feed Libraries."
            End If
            MessageBox.Show(eMsg & Environment.NewLine & ee.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        If ofdDatabase.ShowDialog = DialogResult.OK Then
            Dim LibraryPath As String = ofdDatabase.FileName
            'get filename
            Dim fname As String = LibraryPath.Substring(LibraryPath.LastIndexOf(Path.DirectorySeparatorChar) + 1)
            Dim fSrcFile As String = fname.Substring(0, fname.LastIndexOf("."))
            Dim sConn As String
            Dim conn As OleDbConnection
            Dim cmd As New OleDbCommand
            Dim rs As OleDb.OleDbDataReader
            Dim udtTable As DataTable = Nothing
            Dim dtTable As DataTable
            ' The Tables schema takes four restrictions (catalog, schema, table name, table type);
            ' only the type is set, so views and system tables are left out.
            Dim restriction(3) As String
            restriction(3) = "TABLE"
            Dim isDone As Boolean = False

            ' An empty password means the first attempt uses the default credentials from
            ' CommonHelper.
            Dim dbPassword As String = ""

            ' Each pass repeats the whole open-and-validate sequence; a pass ends the loop by
            ' setting isDone or by Exit Do.
            Do While Not isDone
                Try
                    ' If the file no longer exists, nothing is imported, but isDone is still set
                    ' and the grid is refreshed.
                    If File.Exists(LibraryPath) Then
                        If dbPassword.Trim = "" Then
                            sConn = CommonHelper.Conn_Provider & LibraryPath & ";" & CommonHelper.Conn_UsrPwd
                        Else
                            sConn = CommonHelper.Conn_Provider & LibraryPath & ";Jet OLEDB:Database Password=" & dbPassword
                        End If
                        conn = New OleDbConnection(sConn)

                        conn.Open()
                        udtTable = conn.GetSchema("Tables", restriction)


                        If udtTable.Rows.Count > 1 Then
                            Dim selectedFeedLib As New frmSelectedFeedLibrary(udtTable)
                            selectedFeedLib.ShowDialog()
                        ElseIf udtTable.Rows.Count = 1 Then
                            ' With exactly one table there is no choice to make, so its name is
                            ' taken directly.
                            feedLibraryTable = udtTable.Rows(0)("TABLE_NAME").ToString()
                        Else
                            Dim eMsg = CommonHelper.languageResourceManager.GetString("ERR_INVALID_RALRANIX_DATABASE_FILE")
                            If IsNothing(eMsg) Then
                                eMsg = "The Selected Database does not have any Feed Library Table. Please select a valid Database File."
                            End If
                            MessageBox.Show(eMsg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Finally still runs on this exit, but isDone is False, so the grid is
                            ' not rebound.
                            Exit Do
                        End If

                        cmd.Connection = conn
                        ' Closing brackets in the name are doubled so it stays one quoted
                        ' identifier: a table "a]b" becomes [a]]b].
                        cmd.CommandText = "SELECT * FROM [" & Replace(feedLibraryTable, "]", "]]") & "]"
                        rs = cmd.ExecuteReader(CommandBehavior.KeyInfo)

                        ' The schema table has one row per result column, and its first field is
                        ' the column name used by the checks below.
                        dtTable = rs.GetSchemaTable

                        Dim Cnt As Integer = 0, validColumnFound As Boolean = False
                        Dim invalidColumn As String = ""
                        ' Columns are checked in order and the first unmatched one stops the scan:
                        ' with columns ID, Name and Foo, where Foo is not a FeedLibItem property,
                        ' invalidColumn becomes "Foo".
                        Do While Cnt <= dtTable.Rows.Count - 1
                            validColumnFound = False
                            For Each property1 As Reflection.PropertyInfo In GetType(FeedLibItem).GetProperties()
                                ' The comparisons use String.Equals, so they are case-sensitive:
                                ' "id" or "name" would not match.
                                If dtTable.Rows(Cnt)(0).ToString.Equals("ID") Then
                                    validColumnFound = True
                                    Exit For
                                ElseIf dtTable.Rows(Cnt)(0).ToString.Equals(property1.Name) Then
                                    validColumnFound = True
                                    Exit For
                                End If
                            Next
                            If validColumnFound = False Then
                                invalidColumn = dtTable.Rows(Cnt)(0).ToString
                                Exit Do
                            End If
                            Cnt = Cnt + 1
                        Loop

                        ' The connection is closed before any message is shown and before the file
                        ' is registered.
                        conn.Close()
                        If validColumnFound = False Then
                            Dim eMsg1 = CommonHelper.languageResourceManager.GetString("ERR_INVALID_COLUMN_FOUND")
                            If IsNothing(eMsg1) Then
                                eMsg1 = "The Selected Database has the following column which is not valid."
                            End If
                            MessageBox.Show(eMsg1 & Environment.NewLine & invalidColumn, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Do
                        End If

                        ' A file counts as already imported when the same path, name and table are
                        ' found together.
                        If Not IsNothing(RALRANIX_DB_Global.GetDatabase(LibraryPath, fSrcFile, feedLibraryTable)) Then
                            Dim eMsg = CommonHelper.languageResourceManager.GetString("ERR_DUPLICATE_DATABASE_IMPORT")
                            If IsNothing(eMsg) Then
                                eMsg = "The selected Database has already been imported."
                            End If
                            MessageBox.Show(eMsg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Do
                        Else
                            RALRANIX_DB_Global.InsertUserDatabase(LibraryPath, fSrcFile, True, feedLibraryTable)
                        End If

                        Dim sucMsg = CommonHelper.languageResourceManager.GetString("INFO_DATABASE_IMPORT_SUCCESS")
                        If IsNothing(sucMsg) Then
                            sucMsg = "Successfully Imported the Database."
                        End If
                        MessageBox.Show(Trim(sucMsg) & " " & LibraryPath & ".", CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' Reached after a successful import or a missing file, so the loop ends and
                    ' Finally rebinds the grid.
                    isDone = True
                Catch ex As Exception
                    ' Only an exception whose message is exactly this text starts the password
                    ' prompt; every other failure goes to the generic error below.
                    If ex.Message = "Not a valid password." Then
                        Dim frmPrmptPassword As frmPromptPassword
                        ' An empty dbPassword means no password has been tried yet, so the prompt
                        ' asks for one; otherwise the last password failed.
                        If dbPassword.Trim = "" Then 'First Time

                            Dim eMsg = CommonHelper.languageResourceManager.GetString("ERR_PASSWORD_REQD")
                            If IsNothing(eMsg) Then
                                eMsg = "Password required!"
                            End If

                            Dim iMsg = CommonHelper.languageResourceManager.GetString("INFO_ENTER_DATABASE_PASSWORD")
                            If IsNothing(iMsg) Then
                                iMsg = "The selected database is password protected. Please enter" & Environment.NewLine & "password to continue importing."
                            End If

                            frmPrmptPassword = New frmPromptPassword(eMsg, iMsg)
                            frmPrmptPassword.ShowDialog()
                        Else

                            Dim eMsg = CommonHelper.languageResourceManager.GetString("ERR_PASSWORD_INVALID")
                            If IsNothing(eMsg) Then
                                eMsg = "Invalid password!"
                            End If

                            Dim iMsg = CommonHelper.languageResourceManager.GetString("INFO_ENTER_DATABASE_CORRECT_PASSWORD")
                            If IsNothing(iMsg) Then
                                iMsg = "The password entered is incorrect. Please enter the correct" & Environment.NewLine & "password to continue importing."
                            End If

                            frmPrmptPassword = New frmPromptPassword(iMsg, eMsg)
                            frmPrmptPassword.ShowDialog()

                        End If

                        ' Cancel ends the loop; otherwise the new password is kept and the next
                        ' pass retries, with isDone still False so the grid is not rebound yet.
                        If frmPrmptPassword.BtnPressed = "Cancel" Then
                            isDone = True
                        Else
                            dbPassword = frmPrmptPassword.Password
                        End If
                    Else
                        Dim eMsg = CommonHelper.languageResourceManager.GetString("ERR_DATABASE_IMPORT")
                        If IsNothing(eMsg) Then
                            eMsg = "Error encountered while importing database."
                        End If
                        MessageBox.Show(eMsg & Environment.NewLine & ex.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        isDone = True
                    End If
                Finally
                    ' The grid is rebound only when an attempt is final, not between password
                    ' retries.
                    If isDone Then
                        PopulateFeedLibraries()
                    End If
                End Try
            Loop
        End If
    End Sub

    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        ' The form passes itself into frmCreateDB and also owns the dialog, which is shown
        ' modally.
        Dim frmCrtDB As New frmCreateDB(Me)
        frmCrtDB.ShowDialog(Me)

    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Try
            Dim Cnt As Integer = 0
            ' Rows are scanned for the first one whose checkbox cell is checked; the
            ' CellContentClick handler keeps at most one checked.
            For Cnt = 0 To dgFeedLibraries.RowCount - 1
                If dgFeedLibraries.Rows(Cnt).Cells(0).Value = True Then
                    ' The IsOptional cell is compared with the string "false"; a row that matches
                    ' is treated as built-in and the removal stops there.
                    If dgFeedLibraries.Rows(Cnt).Cells("IsOptional").Value = "false" Then
                        Dim eMsg = CommonHelper.languageResourceManager.GetString("ERR_REMOVE_BUILTIN_DATABASE")
                        If IsNothing(eMsg) Then
                            eMsg = "The Selected Database is a Built-In Database; it cannot be removed."
                        End If
                        MessageBox.Show(eMsg, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                    Dim wrnMsg = CommonHelper.languageResourceManager.GetString("WRN_CONFIRM_REMOVE_REFERENCE")
                    If IsNothing(wrnMsg) Then
                        wrnMsg = "The Reference to the selected Database will be removed from the Application. Do you want to proceed?"
                    End If
                    If MessageBox.Show(wrnMsg, CommonHelper.ApplicationTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                        RALRANIX_DB_Global.RemoveUserDatabase(CInt(dgFeedLibraries.Rows(Cnt).Cells("ID").Value)) 'Remove selected library
                    End If
                    ' Only the first checked row is handled, whether or not the user confirmed.
                    Exit Sub
                End If
            Next
        Catch ee As Exception
            Dim eMsg = CommonHelper.languageResourceManager.GetString("ERR_DELETING_DATABASE_REF")
            If IsNothing(eMsg) Then
                eMsg = "Error while deleting database reference."
            End If
            MessageBox.Show(Trim(eMsg) & Environment.NewLine & ee.Message, CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every path, including the Exit Sub exits, so the grid always matches the
            ' stored list after a removal attempt.
            PopulateFeedLibraries()
        End Try
    End Sub

    Private Sub dgFeedLibraries_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgFeedLibraries.CellContentClick
        ' Clicking a checkbox in the first column clears it in every other row, so the column acts
        ' like a single choice.
        If e.ColumnIndex = 0 Then
            For Cnt As Integer = 0 To dgFeedLibraries.RowCount - 1
                If Cnt <> e.RowIndex Then
                    dgFeedLibraries.Rows(Cnt).Cells(e.ColumnIndex).Value = False
                End If
            Next
        End If
    End Sub
End Class
