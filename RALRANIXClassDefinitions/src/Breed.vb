''' <summary>
''' Holds a breed's eight text values, a name plus seven figures such as birth weight and peak milk,
''' fat and protein, only in encrypted form. Each public underscore field keeps ciphertext. The
''' matching property decrypts it on read and encrypts on write, using CryptoRegLib.clsCrypto with
''' CommonHelper.EncryptionKey. The properties carry XmlIgnore while the fields are public, so XML
''' serialization writes and reads only the encrypted fields and a saved breed holds just
''' ciphertext. GetPropertyNames gathers seven of the decrypted values into a list.
''' </summary>
<Serializable()> Public Class Breed
    ''' <summary>
    ''' Each of these eight fields holds its property's encrypted form, and Nothing means unset.
    ''' Assign one directly only with text already encrypted under the same key, because the getter
    ''' passes whatever it finds straight to StringDecrypt.
    ''' </summary>
    Public _Name As String
    Public _NEm As String
    Public _L As String
    Public _birthWeight As String
    Public _peakMilk As String
    Public _peakFat As String
    Public _peakProtein As String
    Public _firstConcepWeight As String

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor. It leaves every field Nothing, so each
    ''' property reads as an empty string until it is set or deserialized.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Assigns through the properties rather than the fields so that every argument is encrypted
    ''' before it is stored. The firstConceptionWeight argument ends up in the _firstConcepWeight
    ''' field.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal NEm As String, ByVal L As String,
                   ByVal birthWeight As String, ByVal peakMilk As String, ByVal peakFat As String,
                   ByVal peakProtein As String, ByVal firstConceptionWeight As String
                   )
        Me.Name = Name
        Me.NEm = NEm
        Me.L = L
        Me.BirthWeight = birthWeight
        Me.Peak_Milk = peakMilk
        Me.Peak_Fat = peakFat
        Me.Peak_Protein = peakProtein
        Me.FirstConceptionWeight = firstConceptionWeight
    End Sub

    ''' <summary>
    ''' All eight properties read the same way. A Nothing field yields an empty string without
    ''' touching the crypto library. Otherwise a new clsCrypto decrypts the field on every read, so
    ''' each repeated read costs another decryption.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> Public Property Name As String
        Get
            If Me._Name Is Nothing Then
                Return ""
            Else
                Dim crypto As New CryptoRegLib.clsCrypto
                ' Inside a Get accessor the property name acts as the return variable, so this
                ' assignment stores the decrypted text rather than calling the setter.
                Name = crypto.StringDecrypt(Me._Name, CommonHelper.EncryptionKey)
                Return Name
            End If
        End Get
        Set(value As String)
            ' Every write re-encrypts, including an empty string. After any write the field is no
            ' longer Nothing, so later reads decrypt it instead of short-circuiting to "".
            Dim crypto As New CryptoRegLib.clsCrypto
            Me._Name = crypto.StringEncrypt(value, CommonHelper.EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> Public Property NEm As String
        Get
            If Me._NEm Is Nothing Then
                Return ""
            Else
                Dim crypto As New CryptoRegLib.clsCrypto
                NEm = crypto.StringDecrypt(Me._NEm, CommonHelper.EncryptionKey)
                Return NEm
            End If
        End Get
        Set(value As String)
            Dim crypto As New CryptoRegLib.clsCrypto
            Me._NEm = crypto.StringEncrypt(value, CommonHelper.EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> Public Property L As String
        Get
            If Me._L Is Nothing Then
                Return ""
            Else
                Dim crypto As New CryptoRegLib.clsCrypto
                L = crypto.StringDecrypt(Me._L, CommonHelper.EncryptionKey)
                Return L
            End If
        End Get
        Set(value As String)
            Dim crypto As New CryptoRegLib.clsCrypto
            Me._L = crypto.StringEncrypt(value, CommonHelper.EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> Public Property BirthWeight As String
        Get
            If Me._birthWeight Is Nothing Then
                Return ""
            Else
                Dim crypto As New CryptoRegLib.clsCrypto
                BirthWeight = crypto.StringDecrypt(Me._birthWeight, CommonHelper.EncryptionKey)
                Return BirthWeight
            End If
        End Get
        Set(value As String)
            Dim crypto As New CryptoRegLib.clsCrypto
            Me._birthWeight = crypto.StringEncrypt(value, CommonHelper.EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> Public Property Peak_Milk As String
        Get
            If Me._peakMilk Is Nothing Then
                Return ""
            Else
                Dim crypto As New CryptoRegLib.clsCrypto
                Peak_Milk = crypto.StringDecrypt(Me._peakMilk, CommonHelper.EncryptionKey)
                Return Peak_Milk
            End If
        End Get
        Set(value As String)
            Dim crypto As New CryptoRegLib.clsCrypto
            Me._peakMilk = crypto.StringEncrypt(value, CommonHelper.EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> Public Property Peak_Fat As String
        Get
            If Me._peakFat Is Nothing Then
                Return ""
            Else
                Dim crypto As New CryptoRegLib.clsCrypto
                Peak_Fat = crypto.StringDecrypt(Me._peakFat, CommonHelper.EncryptionKey)
                Return Peak_Fat
            End If
        End Get
        Set(value As String)
            Dim crypto As New CryptoRegLib.clsCrypto
            Me._peakFat = crypto.StringEncrypt(value, CommonHelper.EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> Public Property Peak_Protein As String
        Get
            If Me._peakProtein Is Nothing Then
                Return ""
            Else
                Dim crypto As New CryptoRegLib.clsCrypto
                Peak_Protein = crypto.StringDecrypt(Me._peakProtein, CommonHelper.EncryptionKey)
                Return Peak_Protein
            End If
        End Get
        Set(value As String)
            Dim crypto As New CryptoRegLib.clsCrypto
            Me._peakProtein = crypto.StringEncrypt(value, CommonHelper.EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> Public Property FirstConceptionWeight As String
        Get
            If Me._firstConcepWeight Is Nothing Then
                Return ""
            Else
                Dim crypto As New CryptoRegLib.clsCrypto
                FirstConceptionWeight = crypto.StringDecrypt(Me._firstConcepWeight, CommonHelper.EncryptionKey)
                Return FirstConceptionWeight
            End If
        End Get
        Set(value As String)
            Dim crypto As New CryptoRegLib.clsCrypto
            Me._firstConcepWeight = crypto.StringEncrypt(value, CommonHelper.EncryptionKey)
        End Set
    End Property

    Private _p1 As String
    Private _p2 As String
    Private _p3 As String
    Private _p4 As String
    Private _p5 As String
    Private _p6 As String
    Private _p7 As String
    Private _p8 As String

    ''' <summary>
    ''' Returns values, not property names: the decrypted NEm, L, BirthWeight, Peak_Milk, Peak_Fat,
    ''' Peak_Protein and FirstConceptionWeight, in that fixed order, with Name left out. Unset
    ''' values appear as empty strings, and each call builds a new list.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> Public ReadOnly Property GetPropertyNames As List(Of String)
        Get
            Dim names As New List(Of String)
            names.Add(Me.NEm)
            names.Add(Me.L)
            names.Add(Me.BirthWeight)
            names.Add(Me.Peak_Milk)
            names.Add(Me.Peak_Fat)
            names.Add(Me.Peak_Protein)
            names.Add(Me.FirstConceptionWeight)
            Return names
        End Get
    End Property

End Class
