' Lets the user pick a folder and a name, then builds a new Access database file holding one feed
' table, registers it, and refreshes the list on whichever form opened this one. The create button
' validates input, joins folder, name and extension into a path, and hands it to
' CreateAccessDatabase. That method builds the file and table through ADOX, then uses OleDb to
' make ID an auto-number primary key. Each constructor sets only its own parent field, which
' decides the form that gets refreshed.
Imports System.IO
Imports OleDb
Imports System.Runtime.InteropServices
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.ClassDefinitions.RALRANIX_DB_Global

Public Class frmCreateDB

#Region "Class Variable Declaration"
    ''' <summary>
    ''' Set on each folder pick, but the database path is built from TextBox2.Text, not from this
    ''' field.
    ''' </summary>
    Private selectedFolder As String
#End Region

#Region "Class Property Declaration"
    ''' <summary>
    ''' Only the field matching the constructor used is set; the other stays Nothing.
    ''' </summary>
    Private frmParentFLDatabase As frmFeedLibraryDatabases
    Private frmParentExport As frmExport
#End Region

#Region "Core Methods"
    Public Sub New(ByRef parentForm As frmFeedLibraryDatabases)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        'set the parent form
        frmParentFLDatabase = parentForm
        Me.CenterToParent()
    End Sub

    Public Sub New(ByRef parentForm As frmExport)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        'set the parent form
        frmParentExport = parentForm
        Me.CenterToParent()
    End Sub

    ''' <summary>
    ''' Creates Access database for Feed Library
    ''' </summary>
    Public Function CreateAccessDatabase(ByVal DatabaseFullPath As String, ByVal DatabaseName As String) As Boolean
        Dim objCA As New ADOX.Catalog
        Dim objTbl As New ADOX.Table
        Dim sqlstr As String
        Dim objConn As OleDbConnection = Nothing
        Dim objCmnd As New OleDbCommand
        '--create file at the location provided
        Try
            ' Creating the catalog writes the database file; a failure here raises a COMException
            ' handled below.
            objCA.Create(Conn_Provider & DatabaseFullPath)
            objTbl.Name = "tblFeeds"
            ' Columns flagged as text become 100-character Unicode strings; all others become
            ' single-precision numbers.
            For Each fld As String In GetFeedLibraryColumnList()
                If IsColumnTypeText(fld) Then
                    objTbl.Columns.Append(fld, ADOX.DataTypeEnum.adVarWChar, 100)
                Else
                    objTbl.Columns.Append(fld, ADOX.DataTypeEnum.adSingle)
                End If
            Next
            objCA.Tables.Append(objTbl)
            ' The result is set to True before the ALTER steps run; an OleDbException from those
            ' steps is not a COMException, so it leaves this function and reaches the caller's
            ' handler.
            CreateAccessDatabase = True

            ' The ALTER statements below need the column list to include a column named ID.
            objConn = New OleDbConnection(Conn_Provider & DatabaseFullPath)
            'modify identity
            sqlstr = "ALTER TABLE tblFeeds ALTER COLUMN ID COUNTER(1,1)"
            objCmnd = New OleDbCommand(sqlstr, objConn)
            objConn.Open()
            objCmnd.ExecuteNonQuery()
            'add primary key constraint
            sqlstr = "ALTER TABLE tblFeeds ADD CONSTRAINT PK_FeedLibrary_ID PRIMARY KEY (ID)"
            objCmnd.CommandText = sqlstr
            objCmnd.ExecuteNonQuery()
            objConn.Close()
            'insert entry in database
            InsertUserDatabase(DatabaseFullPath, DatabaseName, True, "tblFeeds")
            'refresh feed libraries
            If frmParentFLDatabase IsNot Nothing Then
                frmParentFLDatabase.PopulateFeedLibraries()
            ElseIf frmParentExport IsNot Nothing Then
                frmParentExport.PopulateFeedLibraries()
            End If
        Catch ex As COMException
            CreateAccessDatabase = False
            MessageBox.Show(ex.Message, "Database creation Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The catalog keeps its own connection after Create; it is closed late-bound so the
            ' file is released.
            If objCA IsNot Nothing AndAlso objCA.ActiveConnection IsNot Nothing Then
                CallByName(objCA.ActiveConnection, "Close", CallType.Method)
            End If
            objCA = Nothing
            If objConn IsNot Nothing Then
                objConn.Close()
            End If
        End Try
    End Function
#End Region

#Region "Form Control events"
    Private Sub C1Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button1.Click
        ' The selected folder is shown in the path box, and focus moves to the name box.
        If ofdLocation.ShowDialog = Windows.Forms.DialogResult.OK Then
            selectedFolder = ofdLocation.SelectedPath
            TextBox2.Text = selectedFolder
            TextBox1.Focus()
        End If
    End Sub

    Private Sub C1Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button3.Click
        Try
            Dim databaseFullPath As String
            'validate name
            If TextBox1.Text.Trim.Equals(String.Empty) Then
                ' When the resource lookup returns Nothing, the English default text is shown
                ' instead.
                MessageBox.Show(If(languageResourceManager.GetString("INFO_REQUEST_DATABASE_NAME"), "Please enter a name for the database to proceed"), ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TextBox1.Focus()
                Exit Sub
            End If
            If TextBox2.Text.Trim.Equals(String.Empty) Then
                'validate location - only in case the text box is empty as the text box is actually the location selected
                If ofdLocation.ShowDialog = Windows.Forms.DialogResult.OK Then
                    selectedFolder = ofdLocation.SelectedPath
                    TextBox2.Text = selectedFolder
                Else
                    MessageBox.Show(If(languageResourceManager.GetString("ERR_SELECT_LOCATION"), "Please select a location to create the database at"), ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
            'validate file name
            If Not (ValidateFileName(TextBox1.Text)) Then
                MessageBox.Show(If(languageResourceManager.GetString("ERR_INVALID_FILE_NAME"), "Please enter a valid file name"), ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TextBox1.Focus()
                Exit Sub
            End If
            'pass the control to create method
            databaseFullPath = TextBox2.Text & Path.DirectorySeparatorChar & TextBox1.Text & Extn_Database
            'create the access file at the location provided
            If CreateAccessDatabase(databaseFullPath, TextBox1.Text) Then
                MessageBox.Show(Trim(If(languageResourceManager.GetString("INFO_DATABASE_CREATED"), "Database successfully created at")) & " " & databaseFullPath, ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(If(languageResourceManager.GetString("ERR_DATABASE_CREATION"), "Database creation failed."), ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without creating anything.
    ''' </summary>
    Private Sub C1Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the path box also opens the folder picker, so the box acts as the location chooser.
    ''' </summary>
    Private Sub TextBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseDown
        If ofdLocation.ShowDialog = Windows.Forms.DialogResult.OK Then
            selectedFolder = ofdLocation.SelectedPath
            TextBox2.Text = selectedFolder
            TextBox1.Focus()
        End If
    End Sub
#End Region


End Class
