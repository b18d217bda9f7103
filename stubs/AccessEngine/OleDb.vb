' Stand-in for System.Data.OleDb with the Microsoft Access (ACE) provider, which Mono does not
' implement. The file named by "Data Source" is an SQLite database, reached through
' Mono.Data.Sqlite. The provider and the Jet options of the connection string (database password,
' engine type) are ignored: SQLite files have no password. The SQL is run as written; SQLite reads
' the Access forms the program uses ([bracketed] names, ? parameters) itself, and the two ALTER
' TABLE forms it lacks (ALTER COLUMN ... COUNTER, ADD CONSTRAINT ... PRIMARY KEY) are done here by
' rebuilding the table. The namespace is OleDb at the root, so that the program's
' "OleDb.OleDbConnection" and "Imports OleDb" find it before System.Data.OleDb.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace OleDb

    Public Class OleDbException
        Inherits DbException

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(connectionString As String)
            Sqlite = AccessFile.Connect(connectionString)
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            AccessFile.Run(Function()
                               Sqlite.Open()
                               Return True
                           End Function)
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ''' <summary>"Tables" with the OLE DB restrictions (catalog, schema, name, type "TABLE").</summary>
        Public Function GetSchema(collectionName As String, restrictionValues As String()) As DataTable
            Return Sqlite.GetSchema(collectionName, restrictionValues)
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly cmd As New SqliteCommand()
        Private conn As OleDbConnection
        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Sub New()
            Parameters = New OleDbParameterCollection(cmd)
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            Me.New()
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Property CommandText As String
            Get
                Return cmd.CommandText
            End Get
            Set(value As String)
                cmd.CommandText = value
            End Set
        End Property

        Public Property Connection As OleDbConnection
            Get
                Return conn
            End Get
            Set(value As OleDbConnection)
                conn = value
                cmd.Connection = value.Sqlite
            End Set
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return AccessFile.Run(Function() If(AccessFile.AlterTable(conn.Sqlite, CommandText), 0, cmd.ExecuteNonQuery()))
        End Function

        Public Function ExecuteScalar() As Object
            Return AccessFile.Run(Function() cmd.ExecuteScalar())
        End Function

        Public Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Return New OleDbDataReader(AccessFile.Run(Function() cmd.ExecuteReader(behavior)))
        End Function
    End Class

    ''' <summary>OLE DB binds ? parameters by position: the names given are not used.</summary>
    Public Class OleDbParameterCollection
        Private ReadOnly cmd As SqliteCommand

        Friend Sub New(command As SqliteCommand)
            cmd = command
        End Sub

        Public Function AddWithValue(parameterName As String, value As Object) As DbParameter
            Dim p As New SqliteParameter()
            p.Value = value
            cmd.Parameters.Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(r As SqliteDataReader)
            reader = r
        End Sub

        Public Function GetSchemaTable() As DataTable
            Return reader.GetSchemaTable()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Friend ReadOnly Sqlite As SqliteDataAdapter

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Sqlite = New SqliteDataAdapter(New SqliteCommand(selectCommandText, selectConnection.Sqlite))
        End Sub

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Return AccessFile.Run(Function() Sqlite.Fill(dataSet, srcTable))
        End Function
    End Class

    ''' <summary>Makes the adapter's insert, update and delete commands from its select.</summary>
    Public Class OleDbCommandBuilder
        Private ReadOnly builder As SqliteCommandBuilder

        Public Sub New(adapter As OleDbDataAdapter)
            builder = New SqliteCommandBuilder(adapter.Sqlite)
        End Sub
    End Class

End Namespace

''' <summary>The SQLite side shared by the OleDb, ADOX and JRO stand-ins.</summary>
Friend Module AccessFile

    ''' <summary>The file of an Access connection string "Provider=...;Data Source=file;...".</summary>
    Function DataSource(connectionString As String) As String
        Dim b As New DbConnectionStringBuilder()
        b.ConnectionString = connectionString
        Return CStr(b("Data Source"))
    End Function

    ''' <summary>A connection to the existing file, as Access opens no file that isn't there.</summary>
    Function Connect(connectionString As String) As SqliteConnection
        Dim b As New SqliteConnectionStringBuilder()
        b.DataSource = DataSource(connectionString)
        b.FailIfMissing = True
        Return New SqliteConnection(b.ConnectionString)
    End Function

    ''' <summary>SQLite's errors reach the program as OleDbExceptions with SQLite's message.</summary>
    Function Run(Of T)(work As Func(Of T)) As T
        Try
            Return work()
        Catch ex As SqliteException
            Throw New OleDb.OleDbException(ex.Message, ex)
        End Try
    End Function

    Private ReadOnly AlterColumn As New Regex("^\s*ALTER\s+TABLE\s+\[?([^\]\s]+)\]?\s+ALTER\s+COLUMN\s+\[?([^\]\s]+)\]?\s+(.+?)[\s;]*$", RegexOptions.IgnoreCase)
    Private ReadOnly AddPrimaryKey As New Regex("^\s*ALTER\s+TABLE\s+\[?([^\]\s]+)\]?\s+ADD\s+CONSTRAINT\s+\S+\s+PRIMARY\s+KEY\s*\(([^)]*)\)[\s;]*$", RegexOptions.IgnoreCase)

    ''' <summary>
    ''' Runs the Access forms ALTER TABLE t ALTER COLUMN c type (COUNTER, the autonumber, is an
    ''' INTEGER key column in SQLite) and ALTER TABLE t ADD CONSTRAINT name PRIMARY KEY (c, ...),
    ''' which SQLite lacks, by rebuilding the table with its rows. False for any other SQL.
    ''' </summary>
    Function AlterTable(conn As SqliteConnection, sql As String) As Boolean
        Dim table As String, column As String = Nothing, type As String = Nothing
        Dim keys As List(Of String) = Nothing
        Dim m As Match = AlterColumn.Match(sql)
        If m.Success Then
            table = m.Groups(1).Value
            column = m.Groups(2).Value
            type = If(m.Groups(3).Value.StartsWith("COUNTER", StringComparison.OrdinalIgnoreCase), "INTEGER", m.Groups(3).Value)
        Else
            m = AddPrimaryKey.Match(sql)
            If Not m.Success Then Return False
            table = m.Groups(1).Value
            keys = m.Groups(2).Value.Split(","c).Select(Function(k) "[" & k.Trim(" "c, "["c, "]"c) & "]").ToList()
        End If

        Dim defs As New List(Of String), oldKeys As New List(Of String)
        Using info As SqliteDataReader = New SqliteCommand("PRAGMA table_info([" & table & "])", conn).ExecuteReader()
            While info.Read()
                Dim name As String = info.GetString(1)
                Dim def As String = "[" & name & "] " & If(String.Equals(name, column, StringComparison.OrdinalIgnoreCase), type, info.GetString(2))
                If Not info.IsDBNull(4) Then def &= " DEFAULT " & info.GetString(4)
                defs.Add(def)
                If info.GetInt32(5) > 0 Then oldKeys.Add("[" & name & "]")
            End While
        End Using
        If defs.Count = 0 Then Throw New OleDb.OleDbException("no such table: " & table, Nothing)
        If keys Is Nothing Then keys = oldKeys
        If keys.Count > 0 Then defs.Add("PRIMARY KEY (" & String.Join(", ", keys) & ")")

        Using tr As SqliteTransaction = conn.BeginTransaction()
            Dim t As String = "[" & table & "]", rebuilt As String = "[" & table & "_rebuilt]"
            For Each statement As String In {"CREATE TABLE " & rebuilt & " (" & String.Join(", ", defs) & ")",
                                             "INSERT INTO " & rebuilt & " SELECT * FROM " & t,
                                             "DROP TABLE " & t,
                                             "ALTER TABLE " & rebuilt & " RENAME TO " & t}
                Call New SqliteCommand(statement, conn, tr).ExecuteNonQuery()
            Next
            tr.Commit()
        End Using
        Return True
    End Function

End Module
