' Keeps one registry of ApplicationDatabase entries in a Shared list, so every instance and every
' Shared method reads and changes the same entries. InsertUserDatabase gives each new entry an ID
' one above the current maximum, and lookups scan the list in order. The instance property
' ApplicationDatabase exposes that list for XML serialization. GetDatabaseList returns the live
' list, so changes a caller makes to it change the registry itself.
Imports System

<Serializable()> _
Public Class RALRANIX_DB_Global

#Region "Private Variables"

	''' <summary>
	''' Being Shared, this list is the one that the ApplicationDatabase property hands to the XML
	''' serializer when it reads or writes any instance.
	''' </summary>
	Private Shared lstApplicationDatabases As New List(Of ApplicationDatabase)

#End Region '/Private Variables

#Region "Public Functions"

	<Xml.Serialization.XmlArray("ApplicationDatabase"), Xml.Serialization.XmlArrayItem("ApplicationDatabase", GetType(ApplicationDatabase))> _
	Public ReadOnly Property ApplicationDatabase() As List(Of ApplicationDatabase)
		Get
			Return lstApplicationDatabases
		End Get
	End Property

	Public Shared Sub RemoveUserDatabase(ByVal dbID As Integer)
		' The Exit For right after Remove is needed, because changing a List inside For Each makes
		' the enumerator throw on its next step. Only the first entry with the ID is removed.
		For Each objAppDB As ApplicationDatabase In lstApplicationDatabases
			If dbID = objAppDB.DatabaseID Then
				lstApplicationDatabases.Remove(objAppDB)
				Exit For
			End If
		Next
	End Sub

	Public Shared Sub InsertUserDatabase(ByVal databaseLocation As String, ByVal libraryName As String, ByVal isOptional As Boolean, ByVal tableName As String)
		' Example: with IDs 1, 4 and 2 present, the new ID is 5, and with an empty list it is 1.
		' Freed IDs below the maximum are not reused.
		Dim intDatabaseID As Integer = GetNextDatabaseID()
		lstApplicationDatabases.Add(New ApplicationDatabase(intDatabaseID, databaseLocation, libraryName, isOptional, tableName))
	End Sub

	Public Shared Function GetDatabase(ByVal databaseLocation As String, ByVal libraryName As String, ByVal tableName As String) As ApplicationDatabase
		For Each objAppDB As ApplicationDatabase In lstApplicationDatabases
			' All three values must be equal, and the first match wins. Nothing is returned when
			' no entry matches.
			If objAppDB.Location = databaseLocation AndAlso objAppDB.LibraryName = libraryName AndAlso objAppDB.TableName = tableName Then
				Return objAppDB
			End If
		Next
		Return Nothing
	End Function

	Public Shared Function GetDatabase(ByVal dbID As Integer) As ApplicationDatabase
		For Each objAppDB As ApplicationDatabase In lstApplicationDatabases
			If objAppDB.DatabaseID = dbID Then
				Return objAppDB
			End If
		Next
		Return Nothing
	End Function

	Public Shared Function GetDatabaseList() As List(Of ApplicationDatabase)
		Return lstApplicationDatabases
	End Function

	Public Shared Function GetUserDatabaseList() As List(Of ApplicationDatabase)
		' A new list is returned, so changing it leaves the registry alone, but its items are the
		' same objects.
		Dim lstUserDatabases As New List(Of ApplicationDatabase)
		For i As Integer = 0 To lstApplicationDatabases.Count - 1
			If lstApplicationDatabases(i).IsOptional Then
				lstUserDatabases.Add(lstApplicationDatabases(i))
			End If
		Next
		Return lstUserDatabases
	End Function

	Public Shared Function Count() As Integer
		Return lstApplicationDatabases.Count
	End Function

#End Region '/Public Functions

#Region "Private Functions"

	Private Shared Function GetNextDatabaseID() As Integer
		Return (GetMaxDatabaseID() + 1)
	End Function

	Private Shared Function GetMaxDatabaseID() As Integer
		' Starting at 0 means IDs of zero or below never raise the maximum.
		Dim maxDatabaseID As Integer = 0
		For Each objAppDB As ApplicationDatabase In lstApplicationDatabases
			If objAppDB.DatabaseID > maxDatabaseID Then maxDatabaseID = objAppDB.DatabaseID
		Next
		Return maxDatabaseID
	End Function

#End Region '/Private Functions

End Class
