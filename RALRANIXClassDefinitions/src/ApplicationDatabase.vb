' Holds one database registration: a numeric ID, a location, a library name, an optional flag and
' a table name, each stored in a private field behind a plain property.
' RALRANIX_DB_Global.InsertUserDatabase builds entries with the five-argument constructor. The
' parameterless constructor leaves every field at its default: 0, Nothing and False.
Imports System

<Serializable()> _
Public Class ApplicationDatabase

#Region "Private Variables"

	Private _DatabaseID As Integer
	Private _Location As String
	Private _LibraryName As String
	Private _IsOptional As Boolean
	Private _TableName As String

#End Region '/Private Variables

#Region "Contructors"

	''' <summary>
	''' Values go through the properties rather than straight into the fields, so any logic in a
	''' setter also runs here.
	''' </summary>
	Public Sub New(databaseID As Integer, databaseLocation As String, libraryName As String, isOptional As Boolean, tableName As String)
		MyBase.New
		Me.DatabaseID = databaseID
		Me.Location = databaseLocation
		Me.LibraryName = libraryName
		Me.IsOptional = isOptional
		Me.TableName = tableName
	End Sub

	Public Sub New()
		MyBase.New()
	End Sub

#End Region '/Contructors

#Region "Properties"

	''' <summary>
	''' Not validated; uniqueness of IDs comes only from RALRANIX_DB_Global.InsertUserDatabase.
	''' </summary>
	Public Property DatabaseID() As Integer
		Get
			Return _DatabaseID
		End Get
		Set(ByVal value As Integer)
			_DatabaseID = value
		End Set
	End Property

	Public Property Location() As String
		Get
			Return _Location
		End Get
		Set(ByVal value As String)
			_Location = value
		End Set
	End Property

	Public Property LibraryName() As String
		Get
			Return _LibraryName
		End Get
		Set(ByVal value As String)
			_LibraryName = value
		End Set
	End Property

	''' <summary>
	''' RALRANIX_DB_Global.GetUserDatabaseList keeps only the entries where this flag is True.
	''' </summary>
	Public Property IsOptional() As Boolean
		Get
			Return _IsOptional
		End Get
		Set(ByVal value As Boolean)
			_IsOptional = value
		End Set
	End Property

	''' <summary>
	''' TableName, Location and LibraryName together form the key that
	''' RALRANIX_DB_Global.GetDatabase matches on.
	''' </summary>
	Public Property TableName() As String
		Get
			Return _TableName
		End Get
		Set(ByVal value As String)
			_TableName = value
		End Set
	End Property

#End Region '/Properties

End Class
