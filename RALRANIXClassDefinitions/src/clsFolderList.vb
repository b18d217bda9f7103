''' <summary>
''' EnvironParameters holds four values only as ciphertext in public fields and exposes decrypted
''' plaintext through properties. FeedBank pairs a feed id and name with a FeedLibItemCal. The
''' XmlIgnore attributes keep XML serialization off the plaintext properties, so XmlSerializer
''' writes the public encrypted fields instead, and stored output holds ciphertext.
''' </summary>
<Serializable()> Public Class EnvironParameters

    Public _timeStanding As String
    Public _postnChanges As String
    Public _walkingFlat As String
    Public _walkingSlope As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Each argument goes through its property setter, so it is encrypted on the way in rather than
    ''' stored as given.
    ''' </summary>
    Public Sub New(ByVal timeStand As String, ByVal postnChanges As String, ByVal walkFlat As String, ByVal walkSlope As String)
        TimeStanding = timeStand
        PositionChanges = postnChanges
        WalkingFlat = walkFlat
        WalkingSlope = walkSlope
    End Sub

    <Xml.Serialization.XmlIgnore()> Public Property TimeStanding As String
        Get
            ' An unset field reads as an empty string instead of being passed to StringDecrypt.
            If _timeStanding Is Nothing Then Return ""
            ' Each read creates a new clsCrypto and decrypts with the current
            ' CommonHelper.EncryptionKey. Fields stored under a different key are therefore read
            ' with whatever key is current now.
            Return New CryptoRegLib.clsCrypto().StringDecrypt(_timeStanding, CommonHelper.EncryptionKey)
        End Get
        Set(ByVal Value As String)
            Dim crypto As New CryptoRegLib.clsCrypto()
            ' Only the encrypted result is kept, in the public field that serialization writes.
            ' The plaintext is not stored anywhere.
            _timeStanding = crypto.StringEncrypt(Value, CommonHelper.EncryptionKey)
        End Set
    End Property

    ''' <summary>
    ''' PositionChanges, WalkingFlat and WalkingSlope repeat the TimeStanding pattern, each over its
    ''' own backing field.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> Public Property PositionChanges As String
        Get
            If _postnChanges Is Nothing Then Return ""
            Return New CryptoRegLib.clsCrypto().StringDecrypt(_postnChanges, CommonHelper.EncryptionKey)
        End Get
        Set(ByVal Value As String)
            Dim crypto As New CryptoRegLib.clsCrypto()
            _postnChanges = crypto.StringEncrypt(Value, CommonHelper.EncryptionKey)
        End Set
    End Property

    <Xml.Serialization.XmlIgnore()> Public Property WalkingFlat As String
        Get
            If _walkingFlat Is Nothing Then Return ""
            Return New CryptoRegLib.clsCrypto().StringDecrypt(_walkingFlat, CommonHelper.EncryptionKey)
        End Get
        Set(ByVal Value As String)
            Dim crypto As New CryptoRegLib.clsCrypto()
            _walkingFlat = crypto.StringEncrypt(Value, CommonHelper.EncryptionKey)
        End Set
    End Property

    <Xml.Serialization.XmlIgnore()> Public Property WalkingSlope As String
        Get
            If _walkingSlope Is Nothing Then Return ""
            Return New CryptoRegLib.clsCrypto().StringDecrypt(_walkingSlope, CommonHelper.EncryptionKey)
        End Get
        Set(ByVal Value As String)
            Dim crypto As New CryptoRegLib.clsCrypto()
            _walkingSlope = crypto.StringEncrypt(Value, CommonHelper.EncryptionKey)
        End Set
    End Property
End Class


Public Class FeedBank
    Private _FeedID As Long
    Private _FeedName As String
    Private _FeedLibItem As FeedLibItemCal

    Public Sub New()

    End Sub

    Public Property FeedID() As Long
        Get
            Return _FeedID
        End Get
        Set(ByVal Value As Long)
            _FeedID = Value
        End Set
    End Property

    Public Property FeedName() As String
        Get
            Return _FeedName
        End Get
        Set(ByVal Value As String)
            _FeedName = Value
        End Set
    End Property

    Public Property FeedLibItem() As FeedLibItemCal
        Get
            Return _FeedLibItem
        End Get
        Set(ByVal Value As FeedLibItemCal)
            _FeedLibItem = Value
        End Set
    End Property

    ''' <summary>
    ''' The object's text form is its FeedName, which is Nothing until that property is set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.FeedName
    End Function

End Class
