''' <summary>
''' Describes one nutrient property of a feed mix, with its value, display labels and allowed range,
''' all written to XML as attributes. The main constructor takes the property name and fills in the
''' acronym, unit and sort order from CommonHelper lookups. It then starts the value at zero and
''' picks the upper bound from the name. The parameterless constructor serves deserialization, which
''' then sets each attribute through the plain property setters.
''' </summary>
<Serializable()> Public Class FeedMixProperty

    ''' <summary>
    ''' AcronymUnit is computed once here from the looked-up acronym and unit, so acronym X with
    ''' unit Y gives "X, Y". Changing Acronym or Unit later does not refresh it.
    ''' </summary>
    Public Sub New(ByVal Name As String, FeedLibraryProperty As Boolean)
        Me.Name = Name
        Me.Acronym = CommonHelper.GetFeedPropertyAcronym(Name)
        Me.Unit = CommonHelper.GetFeedPropertyUnit(Name)
        Me.Value = 0
        Me.FeedLibraryProperty = FeedLibraryProperty
        Me.AcronymUnit = Me.Acronym & ", " & Me.Unit
        Me.Min = 0
        ' Only the eight trace-mineral names listed get a ceiling of 1000000, matched on the exact
        ' string. For example, "Zn" gives Max 1000000, while "Ca" or any other name gives 100.
        If Me.Name = "Fe" Or Me.Name = "Zn" Or Me.Name = "Cu" Or Me.Name = "Mn" Or Me.Name = "Se" Or Me.Name = "Co" Or Me.Name = "I" Or Me.Name = "Cr" Then
            Me.Max = 1000000
        Else
            Me.Max = 100
        End If
        Me.SortOrder = CommonHelper.GetFeedPropertySortOrder(Name)
        Me.Checked = False
    End Sub

    ''' <summary>
    ''' XmlSerializer needs this constructor. It leaves everything at default, so any attribute
    ''' missing from the XML stays Nothing, zero or False, including Min and Max.
    ''' </summary>
    Public Sub New()

    End Sub

    'Construct all below to be Xml serialized
    Private _Name As String
    <System.Xml.Serialization.XmlAttribute("Name")> Public Property Name As String
        Get
            Return Me._Name
        End Get
        Set(value As String)
            Me._Name = value
        End Set
    End Property

    Private _Acronym As String
    <System.Xml.Serialization.XmlAttribute("Acronym")> Public Property Acronym As String
        Get
            Return Me._Acronym
        End Get
        Set(value As String)
            Me._Acronym = value
        End Set
    End Property

    Private _Unit As String
    <System.Xml.Serialization.XmlAttribute("Unit")> Public Property Unit As String
        Get
            Return Me._Unit
        End Get
        Set(value As String)
            Me._Unit = value
        End Set
    End Property

    Private _Value As Decimal
    ''' <summary>
    ''' The setter stores any decimal it is given, and nothing here clamps Value to Min and Max.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute("Value")> Public Property Value As Decimal
        Get
            Return Me._Value
        End Get
        Set(value As Decimal)
            Me._Value = value
        End Set
    End Property

    Private _FeedLibraryProperty As Boolean
    <System.Xml.Serialization.XmlAttribute("FeedLibraryProperty")> Public Property FeedLibraryProperty As Boolean
        Get
            Return Me._FeedLibraryProperty
        End Get
        Set(value As Boolean)
            Me._FeedLibraryProperty = value
        End Set
    End Property

    Private _AcronymUnit As String
    <System.Xml.Serialization.XmlAttribute("AcronymUnit")> Public Property AcronymUnit As String
        Get
            Return Me._AcronymUnit
        End Get
        Set(value As String)
            Me._AcronymUnit = value
        End Set
    End Property

    Private _Min As Decimal
    <System.Xml.Serialization.XmlAttribute("Min")> Public Property Min As Decimal
        Get
            Return Me._Min
        End Get
        Set(value As Decimal)
            Me._Min = value
        End Set
    End Property

    Private _Max As Decimal
    <System.Xml.Serialization.XmlAttribute("Max")> Public Property Max As Decimal
        Get
            Return Me._Max
        End Get
        Set(value As Decimal)
            Me._Max = value
        End Set
    End Property

    Private _SortOrder As Decimal
    <System.Xml.Serialization.XmlAttribute("SortOrder")> Public Property SortOrder As Decimal
        Get
            Return Me._SortOrder
        End Get
        Set(value As Decimal)
            Me._SortOrder = value
        End Set
    End Property

    Private _Checked As Boolean
    <System.Xml.Serialization.XmlAttribute("Checked")> Public Property Checked As Boolean
        Get
            Return Me._Checked
        End Get
        Set(value As Boolean)
            Me._Checked = value
        End Set
    End Property

End Class
