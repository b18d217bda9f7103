' Holds the display texts for a livestock model: species, sexes, breeds, hide thickness,
' production types, breeding systems, breed labels, activity levels and body-condition choices.
' Each text is kept encrypted in its backing field and decrypted through clsCrypto with
' EncryptionKey on every read. The LoadData constructor fills everything through the property
' setters, so each text passes through StringEncrypt before it is stored. The Get functions build
' option lists from the decrypted properties and match caller input against those same texts, so
' callers should pass back values they received from this class. ChangeUnitTo rescales the walking
' distances of the stored EnvironParameters between metric and English units and records the
' current unit so the same conversion does not run twice.
Imports CryptoRegLib

''' <summary>
''' Binary serialization writes every field, private ones included. The texts go out in their
''' encrypted form, while the environment parameters and the unit marker are written as they are
''' held.
''' </summary>
<Serializable()> _
Public Class DisplayData

#Region "CLASS PROPERTIES"

    ''' <summary>
    ''' An upper bound of 6 gives seven slots (indices 0 to 6), which hold the encrypted dairy
    ''' activity texts. The ArrayPhysical_Dairy setter swaps in a new array sized to its input.
    ''' </summary>
    Public _arrPhyAct_Dairy(6) As String
    ''' <summary>
    ''' Seven slots of encrypted beef activity texts. Unlike the dairy array, the ArrayPhysical_Beef
    ''' setter writes into this existing array in place, so its length stays seven.
    ''' </summary>
    Public _arrPhyAct_Beef(6) As String
    ''' <summary>
    ''' Seven EnvironParameters objects, stored without encryption. ChangeUnitTo changes their
    ''' walking fields in place, so their numbers depend on the current _LocalUnit.
    ''' </summary>
    Public _objEnvironParams(6) As EnvironParameters

    ''' <summary>
    ''' Every String field from here to _lblGrandDamBreed holds ciphertext, not display text.
    ''' Nothing means the value was never set, and the matching getter then returns an empty string
    ''' instead of decrypting. Because these fields are public and their properties carry XmlIgnore,
    ''' XmlSerializer writes only the encrypted form of these texts.
    ''' </summary>
    Public _speciesCattle As String
    Public _speciesSheep As String
    Public _speciesGoat As String
    Public _sexMale As String
    Public _sexCastrateMale As String
    Public _sexFemale As String
    Public _breedMeat As String
    Public _breedMilk As String
    Public _breedDual As String
    Public _breedIndigenous As String

    Public _hideThin As String
    Public _hideThick As String
    Public _hideMedium As String

    Public _intactMaleCattle As String
    Public _intactMaleGoat As String
    Public _intactMaleSheep As String
    Public _castrateMaleCattle As String
    Public _castrateMaleGoat As String
    Public _castrateMaleSheep As String

    Public _femaleCattle As String
    Public _femaleGoat As String
    Public _femaleSheep As String

    Public _lactation As String
    Public _dry As String
    Public _replacement As String
    Public _grwFinish As String

    Public _straightBred As String
    Public _2way As String
    Public _3way As String

    Public _lblBreed As String
    Public _lblDamBreed As String
    Public _lblSireBreed As String
    Public _lblGrandSireBreed As String
    Public _lblGrandDamBreed As String

    ''' <summary>
    ''' Public backing field for CattleBreed. The property adds no logic, so both give the same
    ''' object.
    ''' </summary>
    Public _CattleBreed As CattleBreed
    ''' <summary>
    ''' Records the unit that WalkingFlat and WalkingSlope are currently expressed in. It starts as
    ''' metric, so ChangeUnitTo treats the constructor's numbers as metric values.
    ''' </summary>
    Private _LocalUnit As String = Unit_Metric

#End Region

#Region "CONSTRUCTORS"

    ''' <summary>
    ''' Leaves every field at its default: arrays with Nothing slots, scalar texts Nothing (read
    ''' back as empty strings) and no EnvironParameters objects. XmlSerializer needs a parameterless
    ''' constructor like this to create instances.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Passing False gives the same empty object as the parameterless constructor. Passing True
    ''' loads the full set of display texts and defaults.
    ''' </summary>
    Sub New(LoadData As Boolean)
        If LoadData Then
            'Physiological Activity Level
            'Dairy Cow/Cattle
            Me.ArrayPhysical_Dairy = {"Tie-stall barns", "Small free-stall (< 200 cows)",
                                      "Large free-stall (close parlor)", "Large free-stall (far parlor)",
                                      "Dry lots", "Intensive grazing", "Continous grazing"}

            'Beef Cow and Young Cattle
            Me.ArrayPhysical_Beef = {"Confinement pen", "Conventional pen (30-50 sq ft/hd)", "Dry lot (50-100 sq ft/hd)",
                                     "Dry lot (100-200 sq ft/hd)", "Dry lot (>200 sq ft/hd)", "Intensive grazing",
                                     "Continous grazing"}

            'Environmental Parameters
            Me._objEnvironParams(0) = New EnvironParameters("12", "6", "0", "1")
            ' The parameters are passed as text. ChangeUnitTo later runs Decimal.Parse on
            ' WalkingFlat and WalkingSlope, so whichever arguments feed those fields must stay
            ' numeric text.
            Me._objEnvironParams(1) = New EnvironParameters("12", "9", "500", "1")
            Me._objEnvironParams(2) = New EnvironParameters("15", "9", "1000", "1")
            Me._objEnvironParams(3) = New EnvironParameters("15", "9", "1500", "1")
            Me._objEnvironParams(4) = New EnvironParameters("18", "6", "1500", "1")
            Me._objEnvironParams(5) = New EnvironParameters("16", "6", "1000", "0")
            Me._objEnvironParams(6) = New EnvironParameters("18", "6", "2000", "0")

            'Resource List
            Me.SpeciesCattle = "Cattle"
            ' Assigning through the properties rather than the fields is what encrypts each text.
            ' These species texts are the values that GetBreedTypes, GetHideTypes and
            ' GetSpeciesDescription compare their arguments against.
            Me.SpeciesSheep = "Sheep"
            Me.SpeciesGoat = "Goats"

            ' GetProductionTypes tests for the literal "Female" instead of reading SexFemale, so
            ' the text stored here must stay exactly "Female" for the female production types to
            ' be offered.
            Me.SexMale = "Male"
            Me.SexCastrateMale = "Castrate male"
            Me.SexFemale = "Female"

            ' BreedIndigenous is stored, but none of the Get functions below include it in a list.
            Me.BreedMeat = "Meat/Beef"
            Me.BreedMilk = "Milk"
            Me.BreedDualPurpose = "Dual-purpose"
            Me.BreedIndigenous = "Indigenous"

            ' The assignment order does not matter. GetHideTypes always returns the hides as thin,
            ' medium, thick.
            Me.HideThin = "Thin"
            Me.HideMedium = "Medium"
            Me.HideThick = "Thick"

            'Detailed species names
            Me.IntactMaleCattle = "Bull"
            ' These descriptions are the results GetSpeciesDescription picks, by sex and species.
            ' For example, castrate male plus Goats gives "Kid".
            Me.IntactMaleGoat = "Billy"
            Me.IntactMaleSheep = "Ram"
            Me.CastrateMaleCattle = "Steer"
            Me.CastrateMaleGoat = "Kid"
            Me.CastrateMaleSheep = "Lamb"

            Me.FemaleCattle = "Cow"
            Me.FemaleGoat = "Doe"
            Me.FemaleSheep = "Ewe"

            'Production Types
            Me.Lactating = "Lactating"
            ' GetProductionTypes offers the first three texts to females and only GrowFinish to
            ' every other sex.
            Me.Dry = "Dry"
            Me.Replacement = "Replacement"
            Me.GrowFinish = "Growing/Finishing"

            'Breeding systems
            Me.StraightBred = "Straightbred"
            ' GetBreedLabels compares its argument with StraightBred and TwoWay. Any other text,
            ' ThreeWay included, falls to the three-label case.
            Me.TwoWay = "2-way"
            Me.ThreeWay = "3-way"

            'Breed Labels
            Me.LabelBreed = "Breed"
            ' The labels are ordered per system by GetBreedLabels: one label for straightbred, dam
            ' then sire for 2-way, and sire, grandsire, granddam for the remaining systems.
            Me.LabelDamBreed = "Dam breed"
            Me.LabelSireBreed = "Sire breed"
            Me.LabelGrandSireBreed = "Grandsire breed"
            Me.LabelGrandDamBreed = "Granddam breed"

            '*** GRID DATA ***
            Me.CattleBreed = New CattleBreed(True)

            'BCS & Conditions
            Me.ArrayHairCoat = {"No mud", "Some mud on lower body", "Mud on body and sides", "Heavily covered with mud"}
            ' Four hair-coat and three panting entries exactly fill the backing arrays and the
            ' fixed-size results their getters allocate. Changing these counts means changing
            ' those sizes too.
            Me.ArrayPanting = {"No panting", "Rapid shallow panting", "Open mouth panting"}

        End If
    End Sub

#End Region


    ''' <summary>
    ''' Excluded from XML serialization, so an object rebuilt by XmlSerializer has no CattleBreed
    ''' until one is assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property CattleBreed As CattleBreed
        Get
            Return _CattleBreed
        End Get
        Set(ByVal value As CattleBreed)
            _CattleBreed = value
        End Set
    End Property

#Region " Resource List - Strings"

    'Hide
    <System.Xml.Serialization.XmlIgnore()>
    Public Property HideThick As String
        Get
            ' The Nothing check lets a text that was never set read as an empty string. Only
            ' stored ciphertext reaches StringDecrypt, and every read builds a fresh clsCrypto and
            ' decrypts again.
            Return If(_hideThick Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_hideThick, EncryptionKey))
        End Get
        Set(ByVal value As String)
            ' Every write replaces the stored ciphertext. The same encrypt-on-set and
            ' decrypt-on-get pattern, with the same key, repeats in every String property below.
            Dim objTemp As New clsCrypto()
            _hideThick = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property HideMedium As String
        Get
            Return If(_hideMedium Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_hideMedium, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _hideMedium = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property HideThin As String
        Get
            Return If(_hideThin Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_hideThin, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _hideThin = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    'Breed
    <System.Xml.Serialization.XmlIgnore()>
    Public Property BreedIndigenous As String
        Get
            ' Returned by no list function, but readable and settable like the other breed texts.
            Return If(_breedIndigenous Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_breedIndigenous, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _breedIndigenous = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property BreedDualPurpose As String
        Get
            Return If(_breedDual Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_breedDual, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _breedDual = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property BreedMilk As String
        Get
            Return If(_breedMilk Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_breedMilk, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _breedMilk = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property BreedMeat As String
        Get
            Return If(_breedMeat Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_breedMeat, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _breedMeat = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    'Species
    <System.Xml.Serialization.XmlIgnore()>
    Public Property SpeciesGoat As String
        Get
            ' The species getters are called repeatedly by the Get functions, so each comparison
            ' there costs one decryption.
            Return If(_speciesGoat Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_speciesGoat, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _speciesGoat = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property SpeciesSheep As String
        Get
            Return If(_speciesSheep Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_speciesSheep, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _speciesSheep = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property SpeciesCattle As String
        Get
            Return If(_speciesCattle Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_speciesCattle, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _speciesCattle = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    'Sex
    <System.Xml.Serialization.XmlIgnore()>
    Public Property SexMale As String
        Get
            Return If(_sexMale Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_sexMale, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _sexMale = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property SexFemale As String
        Get
            Return If(_sexFemale Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_sexFemale, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _sexFemale = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property SexCastrateMale As String
        Get
            Return If(_sexCastrateMale Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_sexCastrateMale, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _sexCastrateMale = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    'Species
    Public Property IntactMaleCattle As String
        Get
            ' The intact, castrate and female description properties have no XmlIgnore.
            ' XmlSerializer therefore writes them as decrypted text alongside their encrypted
            ' public fields, and on reading it passes them through these setters, which encrypt
            ' them again.
            Return If(_intactMaleCattle Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_intactMaleCattle, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _intactMaleCattle = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    Public Property IntactMaleGoat As String
        Get
            ' Returned by GetSpeciesDescription for an intact male of the goat species.
            Return If(_intactMaleGoat Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_intactMaleGoat, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _intactMaleGoat = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    Public Property IntactMaleSheep As String
        Get
            Return If(_intactMaleSheep Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_intactMaleSheep, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _intactMaleSheep = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    Public Property CastrateMaleCattle As String
        Get
            Return If(_castrateMaleCattle Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_castrateMaleCattle, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _castrateMaleCattle = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    Public Property CastrateMaleGoat As String
        Get
            ' Returned by GetSpeciesDescription for a castrate male of the goat species.
            Return If(_castrateMaleGoat Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_castrateMaleGoat, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _castrateMaleGoat = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    Public Property CastrateMaleSheep As String
        Get
            Return If(_castrateMaleSheep Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_castrateMaleSheep, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _castrateMaleSheep = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    Public Property FemaleCattle As String
        Get
            Return If(_femaleCattle Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_femaleCattle, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _femaleCattle = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    Public Property FemaleGoat As String
        Get
            Return If(_femaleGoat Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_femaleGoat, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _femaleGoat = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    Public Property FemaleSheep As String
        Get
            Return If(_femaleSheep Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_femaleSheep, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _femaleSheep = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    'Environment
    <System.Xml.Serialization.XmlIgnore()>
    Public Property EnvironParams As EnvironParameters()
        Get
            ' Returns the stored array itself, not a copy. Changes a caller makes to its elements,
            ' and the in-place conversions made by ChangeUnitTo, are visible through every
            ' reference to it.
            Return _objEnvironParams
        End Get
        Set(value As EnvironParameters())
            _objEnvironParams = value
        End Set
    End Property

    'Physiological
    <System.Xml.Serialization.XmlIgnore()>
    Public Property ArrayPhysical_Dairy As String()
        Get
            ' The result is allocated with seven slots to match the loaded dairy list. If the
            ' stored array is shorter, the trailing slots stay Nothing.
            Dim arrayValues(6) As String
            Dim objCryptoLib As New clsCrypto()

            For intIdx = 0 To _arrPhyAct_Dairy.Length - 1
                ' One clsCrypto instance is reused for the whole loop rather than being created
                ' per element.
                arrayValues(intIdx) = objCryptoLib.StringDecrypt(_arrPhyAct_Dairy(intIdx), EncryptionKey)
            Next intIdx

            Return arrayValues
        End Get

        Set(value As String())
            ' Sizes the new array to the input, encrypts each element in order, then replaces the
            ' backing array. A partly encrypted array is therefore never left behind.
            Dim arrayValues(value.Length - 1) As String
            Dim objCryptoLib As New clsCrypto()

            For intIdx = 0 To value.Length - 1
                arrayValues(intIdx) = objCryptoLib.StringEncrypt(value(intIdx), EncryptionKey)
            Next intIdx

            Me._arrPhyAct_Dairy = arrayValues
        End Set
    End Property

    ''' <summary>
    ''' Four and three slots match the hair-coat and panting lists loaded by the constructor. Being
    ''' private, XmlSerializer reaches them only through ArrayHairCoat and ArrayPanting, which carry
    ''' no XmlIgnore and so expose decrypted text.
    ''' </summary>
    Private _arrayHairCoat(3) As String
    Private _arrayPanting(2) As String

    Public Property ArrayHairCoat() As String()
        Get
            ' The result has a fixed four slots, the same as the constructor's hair-coat list.
            Dim arrayValues(3) As String
            Dim objCryptoLib As New clsCrypto()

            For intIdx = 0 To _arrayHairCoat.Length - 1
                arrayValues(intIdx) = objCryptoLib.StringDecrypt(_arrayHairCoat(intIdx), EncryptionKey)
            Next intIdx

            Return arrayValues
        End Get

        Set(value As String())
            ' Builds a new array of the input's length, so the backing array takes whatever size
            ' the caller supplies.
            Dim arrayValues(value.Length - 1) As String
            Dim objCryptoLib As New clsCrypto()

            For intIdx = 0 To value.Length - 1
                arrayValues(intIdx) = objCryptoLib.StringEncrypt(value(intIdx), EncryptionKey)
            Next intIdx

            Me._arrayHairCoat = arrayValues
        End Set
    End Property

    Public Property ArrayPanting() As String()
        Get
            ' The result has a fixed three slots, matching the panting list loaded by the
            ' constructor.
            Dim arrayValues(2) As String
            Dim objCryptoLib As New clsCrypto()

            For intIdx = 0 To _arrayPanting.Length - 1
                arrayValues(intIdx) = objCryptoLib.StringDecrypt(_arrayPanting(intIdx), EncryptionKey)
            Next intIdx

            Return arrayValues
        End Get

        Set(value As String())
            ' Encrypts into a fresh array sized to the input and then swaps it in, the same
            ' approach as the hair-coat setter.
            Dim arrayValues(value.Length - 1) As String
            Dim objCryptoLib As New clsCrypto()

            For intIdx = 0 To value.Length - 1
                arrayValues(intIdx) = objCryptoLib.StringEncrypt(value(intIdx), EncryptionKey)
            Next intIdx

            Me._arrayPanting = arrayValues
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property ArrayPhysical_Beef As String()
        Get
            ' The result is allocated with seven slots, the same as the beef backing array's
            ' length.
            Dim arrayValues(6) As String
            Dim objCryptoLib As New clsCrypto()

            For intIdx = 0 To _arrPhyAct_Beef.Length - 1
                arrayValues(intIdx) = objCryptoLib.StringDecrypt(_arrPhyAct_Beef(intIdx), EncryptionKey)
            Next intIdx

            Return arrayValues
        End Get

        Set(value As String())
            ' No new array is made here. Each input element overwrites the slot with the same
            ' index in the existing seven-slot array, so at most seven entries fit and unwritten
            ' slots keep their earlier ciphertext.
            Dim objCryptoLib As New clsCrypto()

            For intIdx = 0 To value.Length - 1
                Me._arrPhyAct_Beef(intIdx) = objCryptoLib.StringEncrypt(value(intIdx), EncryptionKey)
            Next intIdx
        End Set
    End Property

    'Breed System
    <System.Xml.Serialization.XmlIgnore()>
    Public Property LabelBreed As String
        Get
            ' The breed labels are what GetBreedLabels returns, so label changes here show up in
            ' every breeding-system layout that uses them.
            Return If(_lblBreed Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_lblBreed, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _lblBreed = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property LabelDamBreed As String
        Get
            Return If(_lblDamBreed Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_lblDamBreed, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _lblDamBreed = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property LabelSireBreed As String
        Get
            Return If(_lblSireBreed Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_lblSireBreed, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _lblSireBreed = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property LabelGrandSireBreed As String
        Get
            Return If(_lblGrandSireBreed Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_lblGrandSireBreed, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _lblGrandSireBreed = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property LabelGrandDamBreed As String
        Get
            Return If(_lblGrandDamBreed Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_lblGrandDamBreed, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _lblGrandDamBreed = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property ThreeWay As String
        Get
            ' ThreeWay is listed by GetBreedingSystemTypes but never tested in GetBreedLabels.
            ' That method reaches the three-way labels through its final else branch.
            Return If(_3way Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_3way, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _3way = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property TwoWay As String
        Get
            Return If(_2way Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_2way, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _2way = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property Dry As String
        Get
            Return If(_dry Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_dry, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _dry = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property Replacement As String
        Get
            Return If(_replacement Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_replacement, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _replacement = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property GrowFinish As String
        Get
            Return If(_grwFinish Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_grwFinish, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _grwFinish = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property StraightBred As String
        Get
            Return If(_straightBred Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_straightBred, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _straightBred = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property Lactating As String
        Get
            ' Backed by _lactation, the first of the three female production types.
            Return If(_lactation Is Nothing,
                "",
                New clsCrypto().StringDecrypt(_lactation, EncryptionKey))
        End Get
        Set(ByVal value As String)
            Dim objTemp As New clsCrypto()
            _lactation = objTemp.StringEncrypt(value, EncryptionKey)
        End Set
    End Property

#End Region

#Region " Resource List - Functions"

    ''' <summary>
    ''' Converts the walking distances only when the unit actually changes. Calling with
    ''' Unit_English twice converts once, because the second call exits at the guard.
    ''' </summary>
    Public Sub ChangeUnitTo(unit As String)
        If unit = _LocalUnit Then Exit Sub
        ' The unit is recorded before any conversion. A unit that is neither English nor metric is
        ' therefore still stored but converts nothing. A later call with Unit_Metric would then
        ' run the feet-to-meters branch on values that were never converted to feet.
        _LocalUnit = unit

        If unit = Unit_English Then
            For Each param As EnvironParameters In EnvironParams
                ' Each field is parsed from text with Decimal.Parse, converted and written back.
                ' Parsing uses the current culture, and text that is not numeric makes
                ' Decimal.Parse throw partway through the loop.
                param.WalkingFlat = Convert_MetersToFeet(Decimal.Parse(param.WalkingFlat))
                param.WalkingSlope = Convert_MetersToFeet(Decimal.Parse(param.WalkingSlope))
            Next
        ElseIf unit = Unit_Metric Then
            For Each param As EnvironParameters In EnvironParams
                ' The reverse path, taken only when the recorded unit was something other than
                ' Unit_Metric.
                param.WalkingFlat = Convert_FeetToMeters(Decimal.Parse(param.WalkingFlat))
                param.WalkingSlope = Convert_FeetToMeters(Decimal.Parse(param.WalkingSlope))
            Next
        End If
    End Sub

    ''' <summary>
    ''' The order is cattle, sheep, goats. Each call decrypts all three texts.
    ''' </summary>
    Public Function GetSpeciesTypes() As String()
        Return New String() {Me.SpeciesCattle, Me.SpeciesSheep, Me.SpeciesGoat}
    End Function

    Public Function GetBreedTypes(ByVal species As String) As String()
        ' Or evaluates both comparisons even when the first already matches. Any species other
        ' than goats or sheep, including an empty or unknown text, gets the three-entry cattle
        ' list.
        If species = Me.SpeciesGoat Or species = Me.SpeciesSheep Then
            'Goat/Sheep
            Return New String() {Me.BreedMeat, Me.BreedMilk}
        End If

        'Cattle
        Return New String() {Me.BreedMeat, Me.BreedMilk, Me.BreedDualPurpose}
    End Function

    ''' <summary>
    ''' Returns intact male, castrate male and female, in that order.
    ''' </summary>
    Public Function GetSexTypes() As String()
        Return New String() {Me.SexMale, Me.SexCastrateMale, Me.SexFemale}
    End Function

    Public Function GetHideTypes(ByVal species As String) As String()
        ' Only cattle have hide options. For any other species the result is Nothing rather than
        ' an empty array, so callers must check for it.
        If species = Me.SpeciesCattle Then Return New String() {Me.HideThin, Me.HideMedium, Me.HideThick}
        Return Nothing
    End Function

    ''' <summary>
    ''' The sex is matched first, then the species inside that branch. For example, ("Female",
    ''' "Sheep") gives FemaleSheep, which the constructor sets to "Ewe".
    ''' </summary>
    Public Function GetSpeciesDescription(ByVal sex As String, ByVal species As String) As String
        Select Case sex
            Case Me.SexMale
                Select Case species
                    Case Me.SpeciesCattle
                        Return Me.IntactMaleCattle
                    Case Me.SpeciesGoat
                        Return Me.IntactMaleGoat
                    Case Me.SpeciesSheep
                        Return Me.IntactMaleSheep
                End Select

            Case Me.SexCastrateMale
                Select Case species
                    Case Me.SpeciesCattle
                        Return Me.CastrateMaleCattle
                    Case Me.SpeciesGoat
                        Return Me.CastrateMaleGoat
                    Case Me.SpeciesSheep
                        Return Me.CastrateMaleSheep
                End Select

            Case Me.SexFemale
                Select Case species
                    Case Me.SpeciesCattle
                        Return Me.FemaleCattle
                    Case Me.SpeciesGoat
                        Return Me.FemaleGoat
                    Case Me.SpeciesSheep
                        Return Me.FemaleSheep
                End Select
        End Select

        ' Reached when either the sex or the species matches none of the stored texts, because
        ' each inner Select without a match falls out of the outer Select.
        Return ""
    End Function

    ''' <summary>
    ''' Example: "2-way" gives {LabelDamBreed, LabelSireBreed}. "Straightbred" gives only
    ''' LabelBreed.
    ''' </summary>
    Public Function GetBreedLabels(ByVal breedSystemType As String) As String()
        If breedSystemType = Me.StraightBred Then
            Return New String() {Me.LabelBreed}

        ElseIf breedSystemType = Me.TwoWay Then
            Return New String() {Me.LabelDamBreed, Me.LabelSireBreed}

        Else
            ' Every remaining value, including empty or unknown text, gets the three-label layout.
            Return New String() {Me.LabelSireBreed, Me.LabelGrandSireBreed, Me.LabelGrandDamBreed}
        End If
    End Function

    Public Function GetProductionTypes(ByVal sex As String) As String()
        ' The exact literal is compared, not the SexFemale property. Any other value, including
        ' Nothing, gives the single GrowFinish entry.
        If sex = "Female" Then
            Return New String() {Me.Lactating, Me.Dry, Me.Replacement}
        Else
            Return New String() {Me.GrowFinish}
        End If
    End Function

    ''' <summary>
    ''' Returns the three systems in the order GetBreedLabels handles them: straightbred, 2-way,
    ''' 3-way.
    ''' </summary>
    Public Function GetBreedingSystemTypes() As String()
        Return New String() {Me.StraightBred, Me.TwoWay, Me.ThreeWay}
    End Function

#End Region

End Class
