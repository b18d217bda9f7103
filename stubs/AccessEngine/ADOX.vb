' Stand-in for ADOX (Microsoft ADO Extensions for DDL and Security), the COM library that makes
' Access databases: the catalog's file is a new SQLite database, and each table appended to it is
' created there with its columns (Unicode text as VARCHAR(size), single-precision numbers as REAL).
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite

Namespace ADOX

    Public Enum DataTypeEnum
        adSingle = 4
        adVarWChar = 202
    End Enum

    Public Class Catalog
        Friend ConnectionString As String
        Public ReadOnly Property Tables As Tables
        ''' <summary>Each call opens and closes its own connection, so none stays open here.</summary>
        Public ReadOnly Property ActiveConnection As Object

        Public Sub New()
            Tables = New Tables(Me)
        End Sub

        ''' <summary>Makes the empty database file; like ADOX, it refuses a file that exists.</summary>
        Public Sub Create(ConnectString As String)
            Dim file As String = AccessFile.DataSource(ConnectString)
            If IO.File.Exists(file) Then Throw New COMException("Database already exists.")
            SqliteConnection.CreateFile(file)
            ConnectionString = ConnectString
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly catalog As Catalog

        Friend Sub New(owner As Catalog)
            catalog = owner
        End Sub

        Public Sub Append(Item As Table)
            Dim defs As New List(Of String)
            For Each col As Column In Item.Columns
                defs.Add("[" & col.Name & "] " & If(col.Type = DataTypeEnum.adVarWChar, "VARCHAR(" & col.DefinedSize & ")", "REAL"))
            Next
            Using conn As SqliteConnection = AccessFile.Connect(catalog.ConnectionString)
                conn.Open()
                Call New SqliteCommand("CREATE TABLE [" & Item.Name & "] (" & String.Join(", ", defs) & ")", conn).ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public Class Table
        Public Property Name As String
        Public ReadOnly Property Columns As New Columns()
    End Class

    Public Class Columns
        Inherits List(Of Column)

        Public Sub Append(Item As String, Optional Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional DefinedSize As Integer = 0)
            Add(New Column With {.Name = Item, .Type = Type, .DefinedSize = DefinedSize})
        End Sub
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public Property DefinedSize As Integer
    End Class

End Namespace
