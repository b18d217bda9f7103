' Holds bacterial yield, digestibility and composition parameters as strings. Each value is kept
' encrypted in a public field and exposed in readable form through a property. Every property
' getter decrypts its backing field with clsCrypto and EncryptionKey, and every setter encrypts
' the incoming value before storing it, so the fields normally hold encrypted text. The properties
' are marked XmlIgnore, so XML serialization writes and reads the public fields and the XML
' carries the encrypted strings. DecryptAll and EncryptAll convert all 25 fields in place between
' the two forms and are meant to be used as a pair.
Imports System.Xml.Serialization
Imports CryptoRegLib

''' <summary>
''' This attribute allows runtime serialization of every field, including the private _LocalUnit,
''' whereas XmlSerializer sees only the public fields.
''' </summary>
<Serializable()>
Public Class Bacteria
    '''bacteria biomass yield
    Public _FC_Maint As String
    ''' <summary>
    ''' Each public field stores the encrypted text written by its matching property setter.
    ''' Assigning a field directly skips encryption, and the getter will then pass whatever was
    ''' assigned to StringDecrypt.
    ''' </summary>
    Public _NFC_Maint As String
    Public _FC_Maxyield As String
    Public _NFC_Maxyield As String
    Public _PepUp As String 'peptide uptake rate
    '''digestibility
    Public _Digest_TP As String 'true protein digestibility
    Public _Digest_Nuc As String 'nucleic acid digestibility
    Public _Digest_CW As String
    Public _Digest_CHOA As String
    Public _Digest_CHOB1 As String
    Public _Digest_Fat As String
    Public _Digest_Ash As String
    '''composition
    Public _Comp_BCP As String
    ''' <summary>
    ''' _Comp_BCP_Nuc, _Comp_BCP_TP and _Comp_BCP_CWP back the properties Composition_Nucleic,
    ''' Composition_TP and Composition_CWP, whose names drop the BCP part.
    ''' </summary>
    Public _Comp_BCP_Nuc As String
    Public _Comp_BCP_TP As String
    Public _Comp_BCP_CWP As String
    Public _Comp_CHO As String
    Public _Comp_CHO_A As String
    Public _Comp_CHO_B1 As String
    Public _Comp_Fat As String
    Public _Comp_Ash As String
    ''' <summary>
    ''' Unlike every other field, a Nothing value here reads back as "0.667" through NFCAmino_N
    ''' rather than as an empty string.
    ''' </summary>
    Public _NFCAmino_N As String
    Public _Comp_BTP_L1 As String 'Biochemical true protein in bacteria microbial protein which provide by lumen 
    Public _Comp_BTPID_L1 As String 'Biochemical true protein in bacteria microbial protein which digested versus passage
    Public _Comp_BCPY_L1 As String 'Microbial crude protein

    ''' <summary>
    ''' The parameterless constructor, which XmlSerializer needs to create instances, leaves every
    ''' field Nothing. Getters therefore return an empty string until a value is set, except
    ''' NFCAmino_N.
    ''' </summary>
    Public Sub New()
        ' _LocalUnit starts as Unit_Metric in both constructors, and ChangeUnitTo is the only
        ' other place that changes it.
        _LocalUnit = Unit_Metric
    End Sub
    ''' <summary>
    ''' With LoadData True, this fills every parameter with a default through the property setters,
    ''' so each default is stored already encrypted. With False it behaves like the parameterless
    ''' constructor.
    ''' </summary>
    Public Sub New(LoadData As Boolean)
        _LocalUnit = Unit_Metric
        If LoadData Then
            ' The order of these assignments does not matter, because each setter touches only its
            ' own field.
            FC_Maint = "0.05"
            NFC_Maint = "0.15"
            FC_MaxYield = "0.4"
            NFC_MaxYield = "0.4"
            PepUp = "0.0282"
            Digest_TP = "100"
            Digest_CW = "0"
            Digest_Nucleic = "100"
            Digest_CHOA = "95"
            Digest_CHOB1 = "95"
            Digest_Fat = "95"
            Digest_Ash = "50"
            ' The four composition parts sum to 100: 62.5 (BCP) + 21.1 (CHO) + 12 (Fat) + 4.4
            ' (Ash) = 100.0. Nothing in this class checks that sum, so edits to one default do not
            ' adjust the others.
            Composition_BCP = "62.5"
            ' Nucleic 15 + TP 60 + CWP 25 = 100. The three are stored independently and the total
            ' is not enforced.
            Composition_Nucleic = "15"
            Composition_TP = "60"
            Composition_CWP = "25"
            Composition_CHO = "21.1"
            ' CHO_A 80 + CHO_B1 20 = 100.
            Composition_CHO_A = "80"
            Composition_CHO_B1 = "20"
            Composition_Fat = "12"
            Composition_Ash = "4.4"
            ' This matches the fallback the NFCAmino_N getter returns when the field is Nothing,
            ' so a fresh object and a loaded one report the same value.
            NFCAmino_N = "0.667"
            ' These three defaults are fractions (0.80, 0.80, 0.13), not the values up to 100 used
            ' for the other composition entries, so the composition numbers are not all on one
            ' scale.
            Composition_BTP_L1 = "0.80"
            Composition_BTPID_L1 = "0.80"
            Composition_BCPY_L1 = "0.13"
        End If

    End Sub

    ''' <summary>
    ''' XmlIgnore keeps the decrypted view out of XML, and only _PepUp is written. On load, the
    ''' setter is not called, so the field receives the stored encrypted text unchanged and the
    ''' getter decrypts it on first read.
    ''' </summary>
    <XmlIgnore()>
    Public Property PepUp As String
        Get
            ' A new clsCrypto is created on every get and set, and every property below repeats
            ' this same pattern.
            Dim _Crypto As New clsCrypto

            ' Nothing is returned as an empty string without calling the decryptor. A field
            ' holding an empty string is not Nothing, so it still goes through StringDecrypt.
            If IsNothing(_PepUp) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_PepUp, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            ' The value is encrypted before it is stored, so reading PepUp back returns the
            ' original string only while the same EncryptionKey is in effect.
            _PepUp = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Digest_Ash As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Digest_Ash) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Digest_Ash, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Digest_Ash = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    ''' <summary>
    ''' Composition_CWP reads and writes _Comp_BCP_CWP, not a field spelled like the property.
    ''' </summary>
    <XmlIgnore()>
    Public Property Composition_CWP As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_BCP_CWP) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_BCP_CWP, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_BCP_CWP = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Composition_Ash As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_Ash) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_Ash, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_Ash = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property NFCAmino_N As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_NFCAmino_N) Then
                ' This is the only getter with a non-empty fallback, and it returns the same
                ' default the LoadData constructor writes.
                Return ("0.667")
            Else
                Return (_Crypto.StringDecrypt(_NFCAmino_N, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _NFCAmino_N = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Composition_Fat As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_Fat) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_Fat, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_Fat = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Composition_CHO_B1 As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_CHO_B1) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_CHO_B1, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_CHO_B1 = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Composition_CHO_A As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_CHO_A) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_CHO_A, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_CHO_A = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Composition_CHO As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_CHO) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_CHO, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_CHO = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    ''' <summary>
    ''' Composition_TP is backed by _Comp_BCP_TP.
    ''' </summary>
    <XmlIgnore()>
    Public Property Composition_TP As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_BCP_TP) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_BCP_TP, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_BCP_TP = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    ''' <summary>
    ''' Composition_Nucleic is backed by _Comp_BCP_Nuc.
    ''' </summary>
    <XmlIgnore()>
    Public Property Composition_Nucleic As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_BCP_Nuc) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_BCP_Nuc, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_BCP_Nuc = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Composition_BCP As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_BCP) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_BCP, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_BCP = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Digest_Fat As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Digest_Fat) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Digest_Fat, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Digest_Fat = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Digest_CHOA As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Digest_CHOA) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Digest_CHOA, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Digest_CHOA = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Digest_CHOB1 As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Digest_CHOB1) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Digest_CHOB1, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Digest_CHOB1 = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    ''' <summary>
    ''' Digest_Nucleic is backed by _Digest_Nuc, so XML element names use that shorter spelling.
    ''' </summary>
    <XmlIgnore()>
    Public Property Digest_Nucleic As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Digest_Nuc) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Digest_Nuc, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Digest_Nuc = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Digest_TP As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Digest_TP) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Digest_TP, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Digest_TP = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Digest_CW As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Digest_CW) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Digest_CW, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Digest_CW = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    ''' <summary>
    ''' The fields _NFC_Maxyield and _FC_Maxyield differ in case from these property names. VB
    ''' treats them as distinct members only by their full names, and the XML element names follow
    ''' the field spelling.
    ''' </summary>
    <XmlIgnore()>
    Public Property NFC_MaxYield As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_NFC_Maxyield) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_NFC_Maxyield, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _NFC_Maxyield = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property FC_MaxYield As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_FC_Maxyield) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_FC_Maxyield, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _FC_Maxyield = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property NFC_Maint As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_NFC_Maint) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_NFC_Maint, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _NFC_Maint = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property FC_Maint As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_FC_Maint) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_FC_Maint, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _FC_Maint = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Composition_BTP_L1 As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_BTP_L1) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_BTP_L1, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_BTP_L1 = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Composition_BTPID_L1 As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_BTPID_L1) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_BTPID_L1, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_BTPID_L1 = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property

    <XmlIgnore()>
    Public Property Composition_BCPY_L1 As String
        Get
            Dim _Crypto As New clsCrypto

            If IsNothing(_Comp_BCPY_L1) Then
                Return ("")
            Else
                Return (_Crypto.StringDecrypt(_Comp_BCPY_L1, EncryptionKey))
            End If

        End Get
        Set(ByVal value As String)

            Dim _Crypto As New clsCrypto

            _Comp_BCPY_L1 = _Crypto.StringEncrypt(value, EncryptionKey)

        End Set
    End Property


    ''' <summary>
    ''' Because it is private, XmlSerializer neither writes nor restores it. After XML
    ''' deserialization it holds Unit_Metric, as set by the parameterless constructor.
    ''' </summary>
    Private _LocalUnit As String

    ''' <summary>
    ''' Records a new unit name only. No stored value is converted, so the numbers read through the
    ''' properties stay the same after the call.
    ''' </summary>
    Public Sub ChangeUnitTo(unit As String)
        ' Passing the unit already held leaves the object untouched.
        If unit <> _LocalUnit Then

            _LocalUnit = unit

        End If
    End Sub


    ''' <summary>
    ''' Replaces each of the 25 encrypted fields with its decrypted text in place. Until EncryptAll
    ''' runs, the fields hold plain text, and the property getters would decrypt text that is
    ''' already plain. Code between the two calls should therefore work on the fields directly, and
    ''' EncryptAll should run before the properties are used or the object is serialized.
    ''' </summary>
    Public Sub DecryptAll()

        ' One clsCrypto instance serves all 25 conversions in this method.
        Dim _Crypto As New clsCrypto

        ' Each line converts one field on its own, so the order here does not matter. Unlike the
        ' getters, there is no Nothing check before StringDecrypt.
        _Comp_BCP_CWP = _Crypto.StringDecrypt(_Comp_BCP_CWP, EncryptionKey)
        _Comp_Ash = _Crypto.StringDecrypt(_Comp_Ash, EncryptionKey)
        _Comp_Fat = _Crypto.StringDecrypt(_Comp_Fat, EncryptionKey)
        _Comp_CHO_B1 = _Crypto.StringDecrypt(_Comp_CHO_B1, EncryptionKey)
        _Comp_CHO_A = _Crypto.StringDecrypt(_Comp_CHO_A, EncryptionKey)
        _Comp_CHO = _Crypto.StringDecrypt(_Comp_CHO, EncryptionKey)
        _Comp_BCP_TP = _Crypto.StringDecrypt(_Comp_BCP_TP, EncryptionKey)
        _Comp_BCP_Nuc = _Crypto.StringDecrypt(_Comp_BCP_Nuc, EncryptionKey)
        _Comp_BCP = _Crypto.StringDecrypt(_Comp_BCP, EncryptionKey)
        _Digest_Fat = _Crypto.StringDecrypt(_Digest_Fat, EncryptionKey)
        _Digest_Ash = _Crypto.StringDecrypt(_Digest_Ash, EncryptionKey)
        _Digest_CHOA = _Crypto.StringDecrypt(_Digest_CHOA, EncryptionKey)
        _Digest_CHOB1 = _Crypto.StringDecrypt(_Digest_CHOB1, EncryptionKey)
        _Digest_Nuc = _Crypto.StringDecrypt(_Digest_Nuc, EncryptionKey)
        _Digest_TP = _Crypto.StringDecrypt(_Digest_TP, EncryptionKey)
        _Digest_CW = _Crypto.StringDecrypt(_Digest_CW, EncryptionKey)
        _NFC_Maxyield = _Crypto.StringDecrypt(_NFC_Maxyield, EncryptionKey)
        _FC_Maxyield = _Crypto.StringDecrypt(_FC_Maxyield, EncryptionKey)
        _NFC_Maint = _Crypto.StringDecrypt(_NFC_Maint, EncryptionKey)
        _FC_Maint = _Crypto.StringDecrypt(_FC_Maint, EncryptionKey)
        _PepUp = _Crypto.StringDecrypt(_PepUp, EncryptionKey)
        _Comp_BTP_L1 = _Crypto.StringDecrypt(_Comp_BTP_L1, EncryptionKey)
        _Comp_BTPID_L1 = _Crypto.StringDecrypt(_Comp_BTPID_L1, EncryptionKey)
        _Comp_BCPY_L1 = _Crypto.StringDecrypt(_Comp_BCPY_L1, EncryptionKey)
        _NFCAmino_N = _Crypto.StringDecrypt(_NFCAmino_N, EncryptionKey)

    End Sub

    ''' <summary>
    ''' The inverse of DecryptAll over the same 25 fields. Calling it while the fields are already
    ''' encrypted adds a second layer of encryption that a getter's single decryption does not
    ''' remove, so it should follow exactly one DecryptAll.
    ''' </summary>
    Public Sub EncryptAll()

        ' As in DecryptAll, a single clsCrypto instance handles every field.
        Dim _Crypto As New clsCrypto

        ' As in DecryptAll, each field is encrypted independently, and the blank lines that follow
        ' carry no ordering meaning.
        _Comp_BCP_CWP = _Crypto.StringEncrypt(_Comp_BCP_CWP, EncryptionKey)
        _Comp_Ash = _Crypto.StringEncrypt(_Comp_Ash, EncryptionKey)
        _Comp_Fat = _Crypto.StringEncrypt(_Comp_Fat, EncryptionKey)
        _Comp_CHO_B1 = _Crypto.StringEncrypt(_Comp_CHO_B1, EncryptionKey)
        _Comp_CHO_A = _Crypto.StringEncrypt(_Comp_CHO_A, EncryptionKey)
        _Comp_CHO = _Crypto.StringEncrypt(_Comp_CHO, EncryptionKey)

        _Comp_BCP_TP = _Crypto.StringEncrypt(_Comp_BCP_TP, EncryptionKey)
        _Comp_BCP_Nuc = _Crypto.StringEncrypt(_Comp_BCP_Nuc, EncryptionKey)
        _Comp_BCP = _Crypto.StringEncrypt(_Comp_BCP, EncryptionKey)
        _Digest_Fat = _Crypto.StringEncrypt(_Digest_Fat, EncryptionKey)
        _Digest_Ash = _Crypto.StringEncrypt(_Digest_Ash, EncryptionKey)
        _Digest_CHOA = _Crypto.StringEncrypt(_Digest_CHOA, EncryptionKey)

        _Digest_CHOB1 = _Crypto.StringEncrypt(_Digest_CHOB1, EncryptionKey)
        _Digest_Nuc = _Crypto.StringEncrypt(_Digest_Nuc, EncryptionKey)
        _Digest_TP = _Crypto.StringEncrypt(_Digest_TP, EncryptionKey)
        _Digest_CW = _Crypto.StringEncrypt(_Digest_CW, EncryptionKey)

        _NFC_Maxyield = _Crypto.StringEncrypt(_NFC_Maxyield, EncryptionKey)
        _FC_Maxyield = _Crypto.StringEncrypt(_FC_Maxyield, EncryptionKey)
        _NFC_Maint = _Crypto.StringEncrypt(_NFC_Maint, EncryptionKey)
        _FC_Maint = _Crypto.StringEncrypt(_FC_Maint, EncryptionKey)
        _PepUp = _Crypto.StringEncrypt(_PepUp, EncryptionKey)

        _Comp_BTP_L1 = _Crypto.StringEncrypt(_Comp_BTP_L1, EncryptionKey)
        _Comp_BTPID_L1 = _Crypto.StringEncrypt(_Comp_BTPID_L1, EncryptionKey)
        _Comp_BCPY_L1 = _Crypto.StringEncrypt(_Comp_BCPY_L1, EncryptionKey)
        ' _NFCAmino_N is handled last here and in DecryptAll. Once encrypted, it no longer reads
        ' as Nothing, so its getter's "0.667" fallback stops applying.
        _NFCAmino_N = _Crypto.StringEncrypt(_NFCAmino_N, EncryptionKey)

    End Sub

End Class
