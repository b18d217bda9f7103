' Stand-in for JRO (Jet and Replication Objects), the COM library that compacts Access databases.
' There is no COM under Mono: Mono's CreateObject("JRO.JetEngine") makes the class of that full name
' found beside the program. CompactDatabase writes a compacted copy of the SQLite file to the new
' file (SQLite's VACUUM INTO), which must not exist yet; the source is left as it is.
Imports Mono.Data.Sqlite

Namespace JRO

    Public Class JetEngine

        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            AccessFile.Run(Function()
                               Using conn As SqliteConnection = AccessFile.Connect(SourceConnection)
                                   conn.Open()
                                   Dim cmd As New SqliteCommand("VACUUM INTO ?", conn)
                                   cmd.Parameters.Add(New SqliteParameter With {.Value = AccessFile.DataSource(Destconnection)})
                                   Return cmd.ExecuteNonQuery()
                               End Using
                           End Function)
        End Sub

    End Class

End Namespace
