' Reads and writes feed library data held in OleDb databases and turns their rows into feed
' objects. GetFeedLibrary fills a DataSet from one library table, looping and asking the user for
' a password whenever the provider reports an invalid one. ExportFeedItem appends a single
' FeedLibItem to a library table by building a parameterised INSERT from the item's properties
' through reflection. GetFeedLibraryObject and GetFeedPropertyObject map a data row onto a
' FeedLibItem or FeedsCollectionItem, and GetDefaultUserFeedsObj wraps a FeedLibItem under a fresh
' ID. Each database method opens and closes its own connection, so the methods can be called in
' any order.
Imports RALRANIX.ClassDefinitions
Imports System.Reflection

Public Class RetrieveFeedLibraryPresenter
    Private view As IRetrieveFeedLibrary
    Private fcView As IRetrieveFeedsCollection

    ''' <summary>
    ''' The constructor sets nothing. Each method works from its arguments and shared helper members
    ''' rather than from instance state, so one instance can serve any number of calls.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns a DataSet holding every row of tblFeedLibName in a table named dsLibraries. An empty
    ''' connString falls back to the master database string from CommonHelper. The loop repeats the
    ''' open and fill until one attempt succeeds. A password failure prompts the user and retries,
    ''' while a cancel or any other error is rethrown to the caller. The table name is pasted into
    ''' the SQL text, so it must be a valid table identifier in the target database.
    ''' </summary>
    Public Function GetFeedLibrary(ByVal feedType As String, ByVal connString As String, ByVal tblFeedLibName As String) As DataSet
        Dim ds As New DataSet
        Dim conn As OleDb.OleDbConnection = Nothing
        Dim da As OleDb.OleDbDataAdapter
        Dim dbFullPath As String = ""
        ' flag stays False until a fill completes, which is what ends the While loop. dbFullPath
        ' starts empty to mark that no password has been entered yet.
        Dim flag = False

        ' Trim makes a whitespace-only string count as empty too, so it also selects the master
        ' database connection.
        If Trim(connString) = "" Then
            connString = CommonHelper.GetConnectionString(CommonHelper.Master_Database)
        End If

        While flag = False
            Try
                ' While no password has been supplied, the caller's (or the master) connection
                ' string is used. Once the prompt has returned a value, the string is rebuilt from
                ' it by CommonHelper.GetFeedLibConnString, and that result replaces connString for
                ' this and later attempts.
                If dbFullPath.Trim = "" Then
                    conn = New OleDb.OleDbConnection(connString)
                Else
                    connString = CommonHelper.GetFeedLibConnString(dbFullPath)
                    conn = New OleDb.OleDbConnection(connString)
                End If

                da = New OleDb.OleDbDataAdapter("SELECT * FROM " & tblFeedLibName, conn)
                Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(da)
                ' A fresh connection is made on each pass, and the Finally block closes the one
                ' from a failed attempt before the next pass creates another.
                conn.Open()
                ' Fill adds the dsLibraries table to ds. Getting past this line means the read
                ' worked, so the loop ends.
                da.Fill(ds, "dsLibraries")
                flag = True

            Catch ex As Exception
                'Case where the selected feed library database is password protected
                If ex.Message = "Not a valid password." Then
                    ' The test is on the exact provider message text. An error with any other
                    ' text, even a differently worded password error, is rethrown at the outer
                    ' Else instead of prompting.
                    Dim pwd As frmPromptPassword
                    ' The first prompt, with no password tried yet, asks for one; any later prompt
                    ' means the last entered password was refused. An empty entry leaves
                    ' dbFullPath blank, so the next pass uses the plain connection string again
                    ' and, if that fails the same way, shows the first wording again.
                    If dbFullPath.Trim = "" Then
                        pwd = New frmPromptPassword("Password required!", "The selected database is password protected. Please enter" _
                            & Environment.NewLine & "password to open it.")
                    Else
                        pwd = New frmPromptPassword("Invalid password!", "The password entered is incorrect. Please enter the correct" _
                            & Environment.NewLine & "password to open feed library database.")
                    End If

                    ' ShowDialog blocks until the form closes, so BtnPressed and Password are read
                    ' only after the user has answered.
                    pwd.ShowDialog()
                    ' Cancel rethrows the original password error, which ends the loop and leaves
                    ' the caller to handle it. Any other button keeps looping with the entered
                    ' value.
                    If pwd.BtnPressed = "Cancel" Then
                        Throw ex
                    Else
                        ' The entered password is kept in dbFullPath and handed to
                        ' GetFeedLibConnString on the next pass.
                        dbFullPath = pwd.Password
                    End If
                Else
                    ' Errors other than the password message are not retried.
                    Throw ex
                End If
            Finally
                ' This runs after every attempt, successful or not. conn can still be Nothing if
                ' the first OleDbConnection constructor threw.
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try

        End While

        ' The DataSet is returned only after a successful fill; every failure path leaves the
        ' function by an exception instead.
        Return ds
    End Function

    ''' <summary>
    ''' Appends feedItem.FeedLibItem as a new row of tableName in the database file at
    ''' databaseFullPath. It returns the ID given to that row, or 0 when the insert reports no
    ''' affected rows. The ID is one more than the table's current largest ID. Any error is passed
    ''' on to the caller after the connection is closed. feedItem is only read, although it is
    ''' passed ByRef.
    ''' </summary>
    Public Function ExportFeedItem(ByRef feedItem As FeedBank, ByVal databaseFullPath As String, ByVal tableName As String) As Integer
        Dim sql As String
        Dim objConn As OleDb.OleDbConnection = Nothing

        Dim numFeedID As Integer = 0

        Try
            ' The connection string is the CommonHelper provider prefix followed directly by the
            ' file path, so databaseFullPath must be the full path to the database file.
            objConn = New OleDb.OleDbConnection(CommonHelper.Conn_Provider & databaseFullPath)

            'First retrieve next available ID
            sql = "SELECT MAX(ID) FROM " & tableName
            Dim cmdID As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, objConn)

            If objConn.State = ConnectionState.Closed Then
                objConn.Open()
            End If

            ' MAX over an empty table, or over one whose IDs are all null, yields DBNull, and
            ' numbering then starts at 1. Otherwise the new ID follows the largest one: a table
            ' whose highest ID is 41 gives the new row 42. CInt throws if the maximum cannot be
            ' converted to Integer, and that error is rethrown.
            Dim idObject As Object = cmdID.ExecuteScalar()
            If IsDBNull(idObject) = True Then
                numFeedID = 1
            Else
                numFeedID = CInt(idObject) + 1
            End If

            ' Only feedItem.FeedLibItem supplies the row's values.
            Dim objFeedLibItem As FeedLibItem = feedItem.FeedLibItem

            'Retrieve properties of feed library item
            Dim objProperties() As PropertyInfo = GetType(FeedLibItem).GetProperties()

            ' The column list is ID followed by every public property name of FeedLibItem except
            ' FeedID, so each such property needs a same-named column in tableName. The computed
            ' ID fills the ID column in place of FeedID.
            sql = "INSERT INTO " & tableName & " (ID,"
            For Each objProp As PropertyInfo In objProperties
                If objProp.Name <> "FeedID" Then
                    sql = sql & objProp.Name & ","
                End If
            Next
            ' Dropping the last character removes the trailing comma. With properties FeedID,
            ' FeedName and DM, the text becomes "INSERT INTO T (ID,FeedName,DM) VALUES (?," once
            ' the placeholder for ID is added.
            sql = sql.Substring(0, sql.Length - 1) & ") VALUES ("
            sql = sql & "?,"

            ' Values are collected as strings in the same order as the column names, starting with
            ' the new ID, because OleDb binds ? placeholders by position rather than by name.
            Dim paramValues As New List(Of String)
            paramValues.Add(CStr(numFeedID))

            Dim obj As Object

            For Each objProp As PropertyInfo In objProperties
                ' Only properties without index parameters supply a value, and FeedID is skipped
                ' here just as in the name loop. The name loop and the value loop must walk the
                ' same properties in the same order so that column n receives value n.
                If objProp.GetIndexParameters.Length = 0 Then
                    If objProp.Name = "FeedID" Then
                        Continue For
                    End If
                    obj = objProp.GetValue(objFeedLibItem, Nothing)
                    sql = sql & "?,"
                    ' Every value is bound as its ToString text. A property whose value is Nothing
                    ' makes this line throw, and the insert is abandoned.
                    paramValues.Add(obj.ToString())
                End If
            Next
            ' The trailing comma is replaced by the closing bracket, finishing for example as "...
            ' VALUES (?,?,?);" for three columns.
            sql = sql.Substring(0, sql.Length - 1) & ");"

            Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, objConn)
            For Each paramValue As String In paramValues
                ' Every parameter carries the same placeholder name; only the order of the
                ' AddWithValue calls ties each value to its ?.
                cmd.Parameters.AddWithValue("?", paramValue)
            Next

            ' The connection is normally still open from the MAX(ID) query, so this check only
            ' reopens it if it has been closed since.
            If objConn.State = ConnectionState.Closed Then
                objConn.Open()
            End If
            ' ExecuteNonQuery returns the number of affected rows. A result of 0 means the row was
            ' not added, and the caller then gets 0 instead of an ID.
            Dim ret As Integer = cmd.ExecuteNonQuery()
            If ret = 0 Then
                Return 0
            End If

        Catch ex As Exception
            ' The Finally block still closes the connection before the exception reaches the
            ' caller.
            Throw ex
        Finally
            If objConn IsNot Nothing Then
                objConn.Close()
            End If
        End Try

        ' This is reached only after a successful insert, so the returned value is the new row's
        ' ID, at least 1.
        Return numFeedID

    End Function

    ''' <summary>
    ''' Builds a FeedLibItem from the underlying DataRow of a DataRowView by reading each column
    ''' named by a CommonHelper constant. FeedID, FeedName and FeedType are always read. Every other
    ''' column is copied only when it holds a value, so a DBNull leaves that property as
    ''' FeedLibItem's constructor set it. Any failure, such as a missing column or a value that will
    ''' not convert, returns Nothing instead of throwing, so callers must check the result. row is
    ''' only read, although it is passed ByRef.
    ''' </summary>
    Public Function GetFeedLibraryObject(ByRef row As DataRowView) As FeedLibItem
        Dim libraryObject As FeedLibItem

        Try
            libraryObject = New FeedLibItem()
            ' FeedID goes through ToString before the Int64 conversion. A DBNull ID becomes an
            ' empty string, the conversion fails and the whole call returns Nothing; a stored 12
            ' reads as "12" and becomes 12.
            libraryObject.FeedID = CType(row.Row(CommonHelper.FeedLibrary_FeedID).ToString(), Int64)
            ' Name and type use ToString directly, so a DBNull in either gives an empty string
            ' rather than an error.
            libraryObject.FeedName = row.Row(CommonHelper.FeedLibrary_FeedName).ToString()
            libraryObject.FeedType = row.Row(CommonHelper.FeedLibrary_FeedType).ToString()
            ' Price is the only optional value converted through its text before the Decimal cast;
            ' the values below are cast straight from the column object.
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_UnitPrice)) = False Then
                libraryObject.FeedPrice = CType(row.Row(CommonHelper.FeedLibrary_UnitPrice).ToString(), Decimal)
            End If

            'Proximates
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_DM)) = False Then
                libraryObject.DM = CType(row.Row(CommonHelper.FeedLibrary_DM), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Concentrate)) = False Then
                libraryObject.Concentrate = CType(row.Row(CommonHelper.FeedLibrary_Concentrate), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Forage)) = False Then
                libraryObject.Forage = CType(row.Row(CommonHelper.FeedLibrary_Forage), Decimal)
            End If
            ' Unlike its neighbours, this column is addressed by the literal name Purchased rather
            ' than by a CommonHelper constant, so renaming the column means changing this text.
            If IsDBNull(row.Row("Purchased")) = False Then
                libraryObject.Purchased = CType(row.Row("Purchased"), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CP)) = False Then
                libraryObject.CP = CType(row.Row(CommonHelper.FeedLibrary_CP), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_SP)) = False Then
                libraryObject.SP = CType(row.Row(CommonHelper.FeedLibrary_SP), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NPN)) = False Then
                libraryObject.NPN = CType(row.Row(CommonHelper.FeedLibrary_NPN), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_ADIP)) = False Then
                libraryObject.ADIP = CType(row.Row(CommonHelper.FeedLibrary_ADIP), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NDIP)) = False Then
                libraryObject.NDIP = CType(row.Row(CommonHelper.FeedLibrary_NDIP), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NFC)) = False Then
                libraryObject.NFC = CType(row.Row(CommonHelper.FeedLibrary_NFC), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Acetic)) = False Then
                libraryObject.Acetic = CType(row.Row(CommonHelper.FeedLibrary_Acetic), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Propionic)) = False Then
                libraryObject.Propionic = CType(row.Row(CommonHelper.FeedLibrary_Propionic), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Butyric)) = False Then
                libraryObject.Butyric = CType(row.Row(CommonHelper.FeedLibrary_Butyric), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Lactic)) = False Then
                libraryObject.Lactic = CType(row.Row(CommonHelper.FeedLibrary_Lactic), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_OtherOAs)) = False Then
                ' The constant and the property name differ here (OtherOAs into OtherOA), as they
                ' do for Sugar into Sugars below. Columns and properties are paired by this code,
                ' not by matching names.
                libraryObject.OtherOA = CType(row.Row(CommonHelper.FeedLibrary_OtherOAs), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Sugar)) = False Then
                libraryObject.Sugars = CType(row.Row(CommonHelper.FeedLibrary_Sugar), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Starch)) = False Then
                libraryObject.Starch = CType(row.Row(CommonHelper.FeedLibrary_Starch), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_SF)) = False Then
                libraryObject.SF = CType(row.Row(CommonHelper.FeedLibrary_SF), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_ADF)) = False Then
                libraryObject.ADF = CType(row.Row(CommonHelper.FeedLibrary_ADF), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NDF)) = False Then
                libraryObject.NDF = CType(row.Row(CommonHelper.FeedLibrary_NDF), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_peNDF)) = False Then
                libraryObject.peNDF = CType(row.Row(CommonHelper.FeedLibrary_peNDF), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Lignin)) = False Then
                libraryObject.Lignin = CType(row.Row(CommonHelper.FeedLibrary_Lignin), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Ash)) = False Then
                libraryObject.Ash = CType(row.Row(CommonHelper.FeedLibrary_Ash), Decimal)
            End If

            'Energy
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_TDN_1X)) = False Then
                libraryObject.TDN_1x = CType(row.Row(CommonHelper.FeedLibrary_TDN_1X), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEg_Beef)) = False Then
                libraryObject.NEg_Beef = CType(row.Row(CommonHelper.FeedLibrary_NEg_Beef), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEm_Beef)) = False Then
                libraryObject.NEm_Beef = CType(row.Row(CommonHelper.FeedLibrary_NEm_Beef), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEl_Beef)) = False Then
                libraryObject.NEl_Beef = CType(row.Row(CommonHelper.FeedLibrary_NEl_Beef), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEg_Dairy)) = False Then
                libraryObject.NEg_Dairy = CType(row.Row(CommonHelper.FeedLibrary_NEg_Dairy), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEm_Dairy)) = False Then
                libraryObject.NEm_Dairy = CType(row.Row(CommonHelper.FeedLibrary_NEm_Dairy), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEl_Dairy)) = False Then
                libraryObject.NEl_Dairy = CType(row.Row(CommonHelper.FeedLibrary_NEl_Dairy), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEg_Sheep)) = False Then
                libraryObject.NEg_Sheep = CType(row.Row(CommonHelper.FeedLibrary_NEg_Sheep), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEm_Sheep)) = False Then
                libraryObject.NEm_Sheep = CType(row.Row(CommonHelper.FeedLibrary_NEm_Sheep), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEl_Sheep)) = False Then
                libraryObject.NEl_Sheep = CType(row.Row(CommonHelper.FeedLibrary_NEl_Sheep), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEg_Goats)) = False Then
                libraryObject.NEg_Goats = CType(row.Row(CommonHelper.FeedLibrary_NEg_Goats), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEm_Goats)) = False Then
                libraryObject.NEm_Goats = CType(row.Row(CommonHelper.FeedLibrary_NEm_Goats), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_NEl_Goats)) = False Then
                libraryObject.NEl_Goats = CType(row.Row(CommonHelper.FeedLibrary_NEl_Goats), Decimal)
            End If

            'Protein
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_RUP_1X)) = False Then
                libraryObject.RUP_1x = CType(row.Row(CommonHelper.FeedLibrary_RUP_1X), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_PAF)) = False Then
                libraryObject.PAF = CType(row.Row(CommonHelper.FeedLibrary_PAF), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Phi)) = False Then
                libraryObject.Phi = CType(row.Row(CommonHelper.FeedLibrary_Phi), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CPD)) = False Then
                libraryObject.CPD = CType(row.Row(CommonHelper.FeedLibrary_CPD), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_EED)) = False Then
                libraryObject.EED = CType(row.Row(CommonHelper.FeedLibrary_EED), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Cr)) = False Then
                libraryObject.Cr = CType(row.Row(CommonHelper.FeedLibrary_Cr), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Cr_BioAvail)) = False Then
                libraryObject.Cr_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Cr_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Met)) = False Then
                libraryObject.Met = CType(row.Row(CommonHelper.FeedLibrary_Met), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Lys)) = False Then
                libraryObject.Lys = CType(row.Row(CommonHelper.FeedLibrary_Lys), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Arg)) = False Then
                libraryObject.Arg = CType(row.Row(CommonHelper.FeedLibrary_Arg), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Thr)) = False Then
                libraryObject.Thr = CType(row.Row(CommonHelper.FeedLibrary_Thr), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Leu)) = False Then
                libraryObject.Leu = CType(row.Row(CommonHelper.FeedLibrary_Leu), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Ile)) = False Then
                libraryObject.Ile = CType(row.Row(CommonHelper.FeedLibrary_Ile), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Val)) = False Then
                libraryObject.Val = CType(row.Row(CommonHelper.FeedLibrary_Val), Decimal)
            End If
            ' The Leucine, Isoleucine and Valine columns fill the separate Leu_CP, Ile_CP and
            ' Val_CP properties. These are distinct from the Leu, Ile and Val values read just
            ' above.
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Leucine)) = False Then
                libraryObject.Leu_CP = CType(row.Row(CommonHelper.FeedLibrary_Leucine), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Isoleucine)) = False Then
                libraryObject.Ile_CP = CType(row.Row(CommonHelper.FeedLibrary_Isoleucine), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Valine)) = False Then
                libraryObject.Val_CP = CType(row.Row(CommonHelper.FeedLibrary_Valine), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_His)) = False Then
                libraryObject.His = CType(row.Row(CommonHelper.FeedLibrary_His), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Phe)) = False Then
                libraryObject.Phe = CType(row.Row(CommonHelper.FeedLibrary_Phe), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Trp)) = False Then
                libraryObject.Trp = CType(row.Row(CommonHelper.FeedLibrary_Trp), Decimal)
            End If

            'Lipid
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_EE)) = False Then
                libraryObject.EE = CType(row.Row(CommonHelper.FeedLibrary_EE), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_TFA)) = False Then
                libraryObject.TFA = CType(row.Row(CommonHelper.FeedLibrary_TFA), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Pigment)) = False Then
                libraryObject.Pigment = CType(row.Row(CommonHelper.FeedLibrary_Pigment), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Glycerol)) = False Then
                libraryObject.Glycerol = CType(row.Row(CommonHelper.FeedLibrary_Glycerol), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C12_0)) = False Then
                libraryObject.C12_0 = CType(row.Row(CommonHelper.FeedLibrary_C12_0), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C14_0)) = False Then
                libraryObject.C14_0 = CType(row.Row(CommonHelper.FeedLibrary_C14_0), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C16_0)) = False Then
                libraryObject.C16_0 = CType(row.Row(CommonHelper.FeedLibrary_C16_0), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C16_1)) = False Then
                libraryObject.C16_1 = CType(row.Row(CommonHelper.FeedLibrary_C16_1), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_0)) = False Then
                libraryObject.C18_0 = CType(row.Row(CommonHelper.FeedLibrary_C18_0), Decimal)
            End If
            ' The Trans and Cis constants map to the shorter _t and _c property names, the same
            ' pairing used for the matching _ID and NL_ID columns further down.
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_1_Trans)) = False Then
                libraryObject.C18_1_t = CType(row.Row(CommonHelper.FeedLibrary_C18_1_Trans), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_1_Cis)) = False Then
                libraryObject.C18_1_c = CType(row.Row(CommonHelper.FeedLibrary_C18_1_Cis), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_2)) = False Then
                libraryObject.C18_2 = CType(row.Row(CommonHelper.FeedLibrary_C18_2), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_3)) = False Then
                libraryObject.C18_3 = CType(row.Row(CommonHelper.FeedLibrary_C18_3), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_OtherLipid)) = False Then
                libraryObject.OtherLipids = CType(row.Row(CommonHelper.FeedLibrary_OtherLipid), Decimal)
            End If

            'Carbohydrate
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_A1_kd)) = False Then
                ' The seven carbohydrate _kd columns, and the protein _kd columns after them, are
                ' cast to Decimal like the rest; a column that is present but null leaves its
                ' property unchanged.
                libraryObject.CHO_A1_kd = CType(row.Row(CommonHelper.FeedLibrary_CHO_A1_kd), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_A2_kd)) = False Then
                libraryObject.CHO_A2_kd = CType(row.Row(CommonHelper.FeedLibrary_CHO_A2_kd), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_A3_kd)) = False Then
                libraryObject.CHO_A3_kd = CType(row.Row(CommonHelper.FeedLibrary_CHO_A3_kd), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_A4_kd)) = False Then
                libraryObject.CHO_A4_kd = CType(row.Row(CommonHelper.FeedLibrary_CHO_A4_kd), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_B1_kd)) = False Then
                libraryObject.CHO_B1_kd = CType(row.Row(CommonHelper.FeedLibrary_CHO_B1_kd), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_B2_kd)) = False Then
                libraryObject.CHO_B2_kd = CType(row.Row(CommonHelper.FeedLibrary_CHO_B2_kd), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_B3_kd)) = False Then
                libraryObject.CHO_B3_kd = CType(row.Row(CommonHelper.FeedLibrary_CHO_B3_kd), Decimal)
            End If

            'Protein Fractions
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Prot_A_kd)) = False Then
                libraryObject.Prot_A_kd = CType(row.Row(CommonHelper.FeedLibrary_Prot_A_kd), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Prot_B1_kd)) = False Then
                libraryObject.Prot_B1_kd = CType(row.Row(CommonHelper.FeedLibrary_Prot_B1_kd), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Prot_B2_kd)) = False Then
                libraryObject.Prot_B2_kd = CType(row.Row(CommonHelper.FeedLibrary_Prot_B2_kd), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Prot_B3_kd)) = False Then
                libraryObject.Prot_B3_kd = CType(row.Row(CommonHelper.FeedLibrary_Prot_B3_kd), Decimal)
            End If

            'Lipolysis Rate and Adjustment Factor
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_LipolysisRate)) = False Then
                libraryObject.LipolysisRate = CType(row.Row(CommonHelper.FeedLibrary_LipolysisRate), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_AdjFactor)) = False Then
                libraryObject.AdjFactor = CType(row.Row(CommonHelper.FeedLibrary_AdjFactor), Decimal)
            End If

            ' The _ID columns mirror the _kd columns above, first for carbohydrate and then for
            ' protein, followed by the lipid columns. Each has one property of its own and the
            ' same null-skipping rule.
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_A1_ID)) = False Then
                libraryObject.CHO_A1_ID = CType(row.Row(CommonHelper.FeedLibrary_CHO_A1_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_A2_ID)) = False Then
                libraryObject.CHO_A2_ID = CType(row.Row(CommonHelper.FeedLibrary_CHO_A2_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_A3_ID)) = False Then
                libraryObject.CHO_A3_ID = CType(row.Row(CommonHelper.FeedLibrary_CHO_A3_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_A4_ID)) = False Then
                libraryObject.CHO_A4_ID = CType(row.Row(CommonHelper.FeedLibrary_CHO_A4_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_B1_ID)) = False Then
                libraryObject.CHO_B1_ID = CType(row.Row(CommonHelper.FeedLibrary_CHO_B1_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_B2_ID)) = False Then
                libraryObject.CHO_B2_ID = CType(row.Row(CommonHelper.FeedLibrary_CHO_B2_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_CHO_B3_ID)) = False Then
                libraryObject.CHO_B3_ID = CType(row.Row(CommonHelper.FeedLibrary_CHO_B3_ID), Decimal)
            End If

            'Protein Fractions
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Prot_A_ID)) = False Then
                libraryObject.Prot_A_ID = CType(row.Row(CommonHelper.FeedLibrary_Prot_A_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Prot_B1_ID)) = False Then
                libraryObject.Prot_B1_ID = CType(row.Row(CommonHelper.FeedLibrary_Prot_B1_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Prot_B2_ID)) = False Then
                libraryObject.Prot_B2_ID = CType(row.Row(CommonHelper.FeedLibrary_Prot_B2_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Prot_B3_ID)) = False Then
                libraryObject.Prot_B3_ID = CType(row.Row(CommonHelper.FeedLibrary_Prot_B3_ID), Decimal)
            End If

            If IsDBNull(row.Row(CommonHelper.FeedLibrary_EE_ID)) = False Then
                libraryObject.EE_ID = CType(row.Row(CommonHelper.FeedLibrary_EE_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C12_0_ID)) = False Then
                libraryObject.C12_0_ID = CType(row.Row(CommonHelper.FeedLibrary_C12_0_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C14_0_ID)) = False Then
                libraryObject.C14_0_ID = CType(row.Row(CommonHelper.FeedLibrary_C14_0_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C16_0_ID)) = False Then
                libraryObject.C16_0_ID = CType(row.Row(CommonHelper.FeedLibrary_C16_0_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C16_1_ID)) = False Then
                libraryObject.C16_1_ID = CType(row.Row(CommonHelper.FeedLibrary_C16_1_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_0_ID)) = False Then
                libraryObject.C18_0_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_0_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_1_Trans_ID)) = False Then
                libraryObject.C18_1_t_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_1_Trans_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_1_Cis_ID)) = False Then
                libraryObject.C18_1_c_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_1_Cis_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_2_ID)) = False Then
                libraryObject.C18_2_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_2_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_3_ID)) = False Then
                libraryObject.C18_3_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_3_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Other_Lipids_ID)) = False Then
                libraryObject.OtherLipids_ID = CType(row.Row(CommonHelper.FeedLibrary_Other_Lipids_ID), Decimal)
            End If
            ' The NL_ID columns repeat the fatty acid list of the preceding _ID block, and each
            ' sets its own property.
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C12_0NL_ID)) = False Then
                libraryObject.C12_0NL_ID = CType(row.Row(CommonHelper.FeedLibrary_C12_0NL_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C14_0NL_ID)) = False Then
                libraryObject.C14_0NL_ID = CType(row.Row(CommonHelper.FeedLibrary_C14_0NL_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C16_0NL_ID)) = False Then
                libraryObject.C16_0NL_ID = CType(row.Row(CommonHelper.FeedLibrary_C16_0NL_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C16_1NL_ID)) = False Then
                libraryObject.C16_1NL_ID = CType(row.Row(CommonHelper.FeedLibrary_C16_1NL_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_0NL_ID)) = False Then
                libraryObject.C18_0NL_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_0NL_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_1_TransNL_ID)) = False Then
                libraryObject.C18_1_tNL_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_1_TransNL_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_1_CisNL_ID)) = False Then
                libraryObject.C18_1_cNL_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_1_CisNL_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_2NL_ID)) = False Then
                libraryObject.C18_2NL_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_2NL_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_C18_3NL_ID)) = False Then
                libraryObject.C18_3NL_ID = CType(row.Row(CommonHelper.FeedLibrary_C18_3NL_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Other_LipidsNL_ID)) = False Then
                libraryObject.OtherLipidsNL_ID = CType(row.Row(CommonHelper.FeedLibrary_Other_LipidsNL_ID), Decimal)
            End If

            'Minerals
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Ca)) = False Then
                ' Mineral values are read here, and their BioAvail counterparts are read under
                ' Mineral Fractions further down. The two groups are independent, so one can be
                ' null while the other is set.
                libraryObject.Ca = CType(row.Row(CommonHelper.FeedLibrary_Ca), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_P)) = False Then
                libraryObject.P = CType(row.Row(CommonHelper.FeedLibrary_P), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Mg)) = False Then
                libraryObject.Mg = CType(row.Row(CommonHelper.FeedLibrary_Mg), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_K)) = False Then
                libraryObject.K = CType(row.Row(CommonHelper.FeedLibrary_K), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_S)) = False Then
                libraryObject.S = CType(row.Row(CommonHelper.FeedLibrary_S), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Na)) = False Then
                libraryObject.Na = CType(row.Row(CommonHelper.FeedLibrary_Na), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Cl)) = False Then
                libraryObject.Cl = CType(row.Row(CommonHelper.FeedLibrary_Cl), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Fe)) = False Then
                libraryObject.Fe = CType(row.Row(CommonHelper.FeedLibrary_Fe), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Zn)) = False Then
                libraryObject.Zn = CType(row.Row(CommonHelper.FeedLibrary_Zn), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Cu)) = False Then
                libraryObject.Cu = CType(row.Row(CommonHelper.FeedLibrary_Cu), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Mn)) = False Then
                libraryObject.Mn = CType(row.Row(CommonHelper.FeedLibrary_Mn), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Se)) = False Then
                libraryObject.Se = CType(row.Row(CommonHelper.FeedLibrary_Se), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Co)) = False Then
                libraryObject.Co = CType(row.Row(CommonHelper.FeedLibrary_Co), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_I)) = False Then
                libraryObject.I = CType(row.Row(CommonHelper.FeedLibrary_I), Decimal)
            End If

            'Vitamins
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_VitA)) = False Then
                libraryObject.VitA = CType(row.Row(CommonHelper.FeedLibrary_VitA), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_VitD)) = False Then
                libraryObject.VitD = CType(row.Row(CommonHelper.FeedLibrary_VitD), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_VitE)) = False Then
                libraryObject.VitE = CType(row.Row(CommonHelper.FeedLibrary_VitE), Decimal)
            End If

            'Mineral Fractions
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Ash_ID)) = False Then
                libraryObject.Ash_ID = CType(row.Row(CommonHelper.FeedLibrary_Ash_ID), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Ca_BioAvail)) = False Then
                libraryObject.Ca_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Ca_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_P_BioAvail)) = False Then
                libraryObject.P_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_P_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Mg_BioAvail)) = False Then
                libraryObject.Mg_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Mg_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_K_BioAvail)) = False Then
                libraryObject.K_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_K_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_S_BioAvail)) = False Then
                libraryObject.S_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_S_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Na_BioAvail)) = False Then
                libraryObject.Na_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Na_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Cl_BioAvail)) = False Then
                libraryObject.Cl_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Cl_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Fe_BioAvail)) = False Then
                libraryObject.Fe_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Fe_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Zn_BioAvail)) = False Then
                libraryObject.Zn_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Zn_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Cu_BioAvail)) = False Then
                libraryObject.Cu_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Cu_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Mn_BioAvail)) = False Then
                libraryObject.Mn_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Mn_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Se_BioAvail)) = False Then
                libraryObject.Se_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Se_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Co_BioAvail)) = False Then
                libraryObject.Co_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_Co_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_I_BioAvail)) = False Then
                libraryObject.I_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_I_BioAvail), Decimal)
            End If

            'Vitamin Fractions
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_VitA_BioAvail)) = False Then
                libraryObject.VitA_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_VitA_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_VitD_BioAvail)) = False Then
                libraryObject.VitD_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_VitD_BioAvail), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_VitE_BioAvail)) = False Then
                libraryObject.VitE_BioAvail = CType(row.Row(CommonHelper.FeedLibrary_VitE_BioAvail), Decimal)
            End If

            ' The TCT, SCT, PCT and FCT columns, and the Alkaloids, Terpenoids and ODC columns
            ' after them, have no section heading but use the same null check and Decimal cast.
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_TCT)) = False Then
                libraryObject.TCT = CType(row.Row(CommonHelper.FeedLibrary_TCT), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_SCT)) = False Then
                libraryObject.SCT = CType(row.Row(CommonHelper.FeedLibrary_SCT), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_PCT)) = False Then
                libraryObject.PCT = CType(row.Row(CommonHelper.FeedLibrary_PCT), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_FCT)) = False Then
                libraryObject.FCT = CType(row.Row(CommonHelper.FeedLibrary_FCT), Decimal)
            End If

            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Alkaloids)) = False Then
                libraryObject.Alkaloids = CType(row.Row(CommonHelper.FeedLibrary_Alkaloids), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_Terpenoids)) = False Then
                libraryObject.Terpenoids = CType(row.Row(CommonHelper.FeedLibrary_Terpenoids), Decimal)
            End If
            If IsDBNull(row.Row(CommonHelper.FeedLibrary_ODC)) = False Then
                libraryObject.ODC = CType(row.Row(CommonHelper.FeedLibrary_ODC), Decimal)
            End If

            If IsDBNull(row.Row(CommonHelper.FeedLibrary_ODC)) = False Then
                libraryObject.ODC = CType(row.Row(CommonHelper.FeedLibrary_ODC), Decimal)
            End If

            ' Reaching here means every column lookup and conversion succeeded.
            Return libraryObject
        Catch ex As Exception
            ' The exception is discarded, so a caller cannot tell which column failed; it only
            ' sees Nothing.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Wraps objFeedLibItem in a FeedLibItemCal and sets its FeedID from RALRANIXGlobal.GetMaxFeedID(),
    ''' replacing whatever FeedID the constructor gave it. Returns Nothing if either step throws.
    ''' </summary>
    Public Function GetDefaultUserFeedsObj(ByVal objFeedLibItem As FeedLibItem) As FeedLibItemCal
        Try
            Dim objFeedLibItemCal As New FeedLibItemCal(objFeedLibItem)
            objFeedLibItemCal.FeedID = CType(RALRANIXGlobal.GetMaxFeedID(), Int64)
            Return objFeedLibItemCal
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a FeedsCollectionItem from one property row. It walks the row's values by position
    ''' and checks the column name at that position in tbl. A value is copied only when the name
    ''' matches one of five CommonHelper column names; other columns are ignored, and absent ones
    ''' leave their properties at the defaults. tbl is expected to list the columns of dr in the
    ''' same order. Any lookup or conversion error returns Nothing. Neither ByRef argument is
    ''' changed.
    ''' </summary>
    Public Function GetFeedPropertyObject(ByRef tbl As DataTable, ByRef dr As DataRow) As FeedsCollectionItem
        Dim feedCollectionObject As FeedsCollectionItem = New FeedsCollectionItem()

        Try
            ' The loop bound comes from dr but the names come from tbl, so a tbl with fewer
            ' columns than dr makes Columns(col) throw and the call returns Nothing. A
            ' three-column row whose names match the FeedID, name and value constants sets those
            ' three fields and leaves Unit and Acronym at their defaults.
            For col As Integer = 0 To dr.ItemArray.Length - 1
                If tbl.Columns(col).ColumnName = CommonHelper.FeedProp_FeedID Then
                    ' Both numeric fields, FeedID and Value, go through ToString before
                    ' conversion. A DBNull ID or value becomes an empty string, fails to convert,
                    ' and the whole call returns Nothing.
                    feedCollectionObject.FeedID = CType(dr(CommonHelper.FeedProp_FeedID).ToString, Int64)
                ElseIf tbl.Columns(col).ColumnName = CommonHelper.FeedProp_PropertyUnit Then
                    ' Text fields accept DBNull, which ToString turns into an empty string.
                    feedCollectionObject.Unit = dr(CommonHelper.FeedProp_PropertyUnit).ToString
                ElseIf tbl.Columns(col).ColumnName = CommonHelper.FeedProp_PropertyAcronym Then
                    feedCollectionObject.Acronym = dr(CommonHelper.FeedProp_PropertyAcronym).ToString
                ElseIf tbl.Columns(col).ColumnName = CommonHelper.FeedProp_PropertyName Then
                    feedCollectionObject.Name = dr(CommonHelper.FeedProp_PropertyName).ToString
                ElseIf tbl.Columns(col).ColumnName = CommonHelper.FeedProp_PropertyValue Then
                    feedCollectionObject.Value = CType(dr(CommonHelper.FeedProp_PropertyValue).ToString, Decimal)
                End If
            Next

            Return feedCollectionObject
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
