' Stand-in for ComponentOne's C1.Zip (C1ZipFile, C1ZipEntry): reads zip archives through
' System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace C1.Zip

    Public Class C1ZipFile
        Private _entries As C1ZipEntryCollection

        Public Sub Open(ByVal fileName As String)
            _entries = New C1ZipEntryCollection(fileName)
        End Sub

        Public ReadOnly Property Entries As C1ZipEntryCollection
            Get
                Return _entries
            End Get
        End Property
    End Class

    Public Class C1ZipEntry
        Public Property FileName As String
        Public Property SizeCompressed As Long
    End Class

    Public Class C1ZipEntryCollection
        Implements IEnumerable

        Private ReadOnly _zipPath As String
        Private ReadOnly _list As New List(Of C1ZipEntry)

        Friend Sub New(ByVal zipPath As String)
            _zipPath = zipPath
            Using archive As ZipArchive = ZipFile.OpenRead(zipPath)
                For Each e As ZipArchiveEntry In archive.Entries
                    _list.Add(New C1ZipEntry With {.FileName = e.FullName, .SizeCompressed = e.CompressedLength})
                Next
            End Using
        End Sub

        ''' <summary>
        ''' Writes the entry to destination, making its folder: a file path, or a folder (ending in a separator) that
        ''' receives the entry under its own name.
        ''' </summary>
        Public Sub Extract(ByVal entryName As String, ByVal destination As String)
            If destination.EndsWith(Path.DirectorySeparatorChar) OrElse Directory.Exists(destination) Then
                destination = Path.Combine(destination, entryName)
            End If
            Directory.CreateDirectory(Path.GetDirectoryName(destination))
            Using archive As ZipArchive = ZipFile.OpenRead(_zipPath)
                archive.GetEntry(entryName).ExtractToFile(destination, True)
            End Using
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

End Namespace
