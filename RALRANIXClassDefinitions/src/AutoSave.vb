' Holds an auto-save setting: a Required flag and an Interval, both written as XML attributes with
' those names.
Imports System

<Serializable()> _
Public Class AutoSave

#Region "Private Variables"

	Private _Required As Boolean
	Private _Interval As Integer

#End Region '/Private Variables

#Region "Constructors"

	''' <summary>
	''' Defaults to off with an interval of 0, and nothing here checks Interval's range.
	''' </summary>
	Public Sub New()
		Required = False
		Interval = 0
	End Sub

#End Region '/Constructors

#Region "Properties"

	<Xml.Serialization.XmlAttribute(AttributeName:="Required")> _
	Public Property Required() As Boolean
		Get
			Return _Required
		End Get
		Set(ByVal value As Boolean)
			_Required = value
		End Set
	End Property

	<Xml.Serialization.XmlAttribute(AttributeName:="Interval")> _
	Public Property Interval() As Integer
		Get
			Return _Interval
		End Get
		Set(ByVal value As Integer)
			_Interval = value
		End Set
	End Property

#End Region '/Properties

End Class
