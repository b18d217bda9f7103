''' <summary>
''' Holds a saved file's creation and modification details: dates, users, program versions, computer
''' names and Windows versions. The constructor encrypts an empty string once with
''' CommonHelper.EncryptionKey and stores that same ciphertext in all ten properties. A new instance
''' therefore carries encrypted blanks rather than Nothing. The properties store and return values
''' unchanged, so whatever a caller assigns is kept exactly as given.
''' </summary>
<Serializable()> Public Class FileProperties

    Public Sub New()
        Dim crypto As CryptoRegLib.clsCrypto = New CryptoRegLib.clsCrypto
        ' Encrypting once and reusing the result gives all ten properties identical text.
        ' XmlSerializer runs this constructor before reading, so a deserialized instance keeps
        ' these defaults for any value absent from the XML.
        Dim blanks As String = crypto.StringEncrypt("", CommonHelper.EncryptionKey)
        Me.DateCreated = blanks
        Me.CreatedBy = blanks
        Me.VersionCreated = blanks
        Me.ComputerCreated = blanks
        Me.WindowsVersionCreated = blanks
        Me.DateModified = blanks
        Me.ModifiedBy = blanks
        Me.VersionModified = blanks
        Me.ComputerModified = blanks
        Me.WindowsVersionModified = blanks
    End Sub

    Private _DateCreated As String
    ''' <summary>
    ''' These setters do no encryption, unlike those in Breed. To match the constructor's defaults,
    ''' a caller must pass text already encrypted with the same key.
    ''' </summary>
    Public Property DateCreated As String
        Get
            Return Me._DateCreated
        End Get
        Set(value As String)
            Me._DateCreated = value
        End Set
    End Property

    Private _DateModified As String
    Public Property DateModified As String
        Get
            Return Me._DateModified
        End Get
        Set(value As String)
            Me._DateModified = value
        End Set
    End Property

    Private _CreatedBy As String
    Public Property CreatedBy As String
        Get
            Return Me._CreatedBy
        End Get
        Set(value As String)
            Me._CreatedBy = value
        End Set
    End Property

    Private _ModifiedBy As String
    Public Property ModifiedBy As String
        Get
            Return Me._ModifiedBy
        End Get
        Set(value As String)
            Me._ModifiedBy = value
        End Set
    End Property

    Private _VersionCreated As String
    ''' <summary>
    ''' The two version properties are written as XML attributes named RALRANIX_VersionCreated and
    ''' RALRANIX_VersionModified. The other eight serialize as child elements under their own
    ''' property names.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute("RALRANIX_VersionCreated")> Public Property VersionCreated As String
        Get
            Return Me._VersionCreated
        End Get
        Set(value As String)
            Me._VersionCreated = value
        End Set
    End Property

    Private _VersionModified As String
    <System.Xml.Serialization.XmlAttribute("RALRANIX_VersionModified")> Public Property VersionModified As String
        Get
            Return Me._VersionModified
        End Get
        Set(value As String)
            Me._VersionModified = value
        End Set
    End Property

    Private _ComputerCreated As String
    Public Property ComputerCreated As String
        Get
            Return Me._ComputerCreated
        End Get
        Set(value As String)
            Me._ComputerCreated = value
        End Set
    End Property

    Private _ComputerModified As String
    Public Property ComputerModified As String
        Get
            Return Me._ComputerModified
        End Get
        Set(value As String)
            Me._ComputerModified = value
        End Set
    End Property

    Private _WindowsVersionCreated As String
    Public Property WindowsVersionCreated As String
        Get
            Return Me._WindowsVersionCreated
        End Get
        Set(value As String)
            Me._WindowsVersionCreated = value
        End Set
    End Property

    Private _WindowsVersionModified As String
    Public Property WindowsVersionModified As String
        Get
            Return Me._WindowsVersionModified
        End Get
        Set(value As String)
            Me._WindowsVersionModified = value
        End Set
    End Property

End Class
