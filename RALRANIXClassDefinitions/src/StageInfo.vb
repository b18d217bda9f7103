Imports System.Xml.Serialization

''' <summary>
''' StageInfo Class represents stage item instance
''' </summary>
''' <remarks></remarks>
<Serializable()>
Public Class StageInfo
    Inherits RNSforR

#Region "Class Variables"
    Dim _RNSforR As New RNSforR
    Dim _Name As String
    Dim _ProductionType As String
    Dim _Age As Double
    Dim _DaysInStage As Double
    Dim _NumOfAnimals As Integer
    Dim _StageOption As String
    Dim _BodyWeightMean As Double
    Dim _BodyWeightInitial As Double
    Dim _BodyWeightFinal As Double
    Dim _BodyWeightMature As Double
    Dim _BodyWeightType As String
    Dim _IsIonophorePresent As Boolean
    Dim _DaysPregnant As Double
    Dim _DaysMilk As Double
    Dim _Lactation As Double
    Dim _CalvingInterval As Double
    Dim _BirthWeight As Double
    Dim _CalvingFirstAge As Double
    Dim _RelativeMilkProduction As Int32
    Dim _MilkProduction As Double
    Dim _MilkFat As Double
    Dim _MilkProtein As Double
    Dim _MilkProteinType As String
    Dim _BodyConditionScoreMean As Double
    Dim _BodyConditionScoreInitial As Double
    Dim _BodyConditionScoreFinal As Double
    Dim _BodyConditionScoreSystem As String
    Dim _GradingSystemOption As String
    Dim _GradingSystemOthersSRW As Double
    Dim _ObsADG As Double
    ''' <summary>
    ''' Checked is marked XmlIgnore, so it is not saved and every loaded stage starts unchecked.
    ''' </summary>
    Dim _Checked As Boolean
    ''' <summary>
    ''' The list is created with the instance, so RationItems is never Nothing, even after
    ''' New(False). Deserialization adds the saved items into this same list because the property
    ''' has no setter.
    ''' </summary>
    Dim _RationItems As New System.Collections.Generic.List(Of RationInfo)

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Create a default instance of StageInfo
    ''' </summary>
    Public Sub New()
        'set defaults
        Me.Name = "New Stage"
        ' These defaults are fixed numbers applied whatever the farm unit is. Per the property
        ' remarks the weights are in kg, and nothing here converts them when the farm is set to
        ' English units.
        Me.ProductionType = "Growing/Finishing"
        Me.Age = 12
        Me.DaysInStage = 30
        Me.NumOfAnimals = 1
        Me.IsIonophorePresent = False
        ' With the mean option, the mean, initial and final weights and condition scores all start
        ' at the same value.
        Me.StageOption = USE_MEAN
        Me.BodyWeightMean = 350
        Me.BodyWeightInitial = 350
        Me.BodyWeightFinal = 350
        ' The default mature weight equals the default GradingSystemOthersSRW set below, so both
        ' start at 476.
        Me.BodyWeightMature = 476
        Me.BodyWeightType = "Shrunk"
        Me.DaysPregnant = 0
        Me.DaysMilk = 0
        Me.Lactation = 0
        Me.CalvingInterval = 0
        Me.BirthWeight = 0
        Me.CalvingFirstAge = 0
        ' The relative milk level starts at 5 while the milk amount, fat and protein start at 0.
        Me.RelativeMilkProduction = 5
        Me.MilkProduction = 0
        Me.MilkFat = 0
        Me.MilkProtein = 0

        Me.BodyConditionScoreMean = 5
        Me.BodyConditionScoreInitial = 5
        Me.BodyConditionScoreFinal = 5
        ' The condition score defaults of 5 are read against this system. Changing the system
        ' without the scores can leave them outside the new range.
        Me.BodyConditionScoreSystem = "1_9"
        Me.GradingSystemOption = "Devoid"
        Me.GradingSystemOthersSRW = 476
        Me.ObsADG = 0
        Me.MilkProteinType = "Crude"
        Me.Checked = False
    End Sub

    ''' <summary>
    ''' Create an instance of StageInfo with or without default values. 
    ''' </summary>
    ''' <param name="loadDefault"> true - load with default, false - load with null values.</param>
    ''' <remarks>The use of this constructor is discouraged as it won't set any default value.</remarks>
    Public Sub New(ByVal loadDefault As Boolean)
        ' With False, no property is set. Strings stay Nothing, numbers stay 0, Checked stays
        ' False and the ration list stays empty. Callers must fill every value before use.
        If loadDefault = True Then 'set defaults
            Me.Name = "New Stage"
            Me.ProductionType = "Growing/Finishing"
            Me.Age = 12
            Me.DaysInStage = 30
            Me.NumOfAnimals = 1
            Me.IsIonophorePresent = False
            Me.StageOption = USE_MEAN
            Me.BodyWeightMean = 350
            Me.BodyWeightInitial = 350
            Me.BodyWeightFinal = 350
            Me.BodyWeightMature = 476
            Me.BodyWeightType = "Shrunk"
            Me.DaysPregnant = 0
            Me.DaysMilk = 0
            Me.Lactation = 0
            Me.CalvingInterval = 0
            Me.BirthWeight = 0
            Me.CalvingFirstAge = 0
            Me.RelativeMilkProduction = 5
            Me.MilkProduction = 0
            Me.MilkFat = 0
            Me.MilkProtein = 0

            Me.BodyConditionScoreMean = 5
            Me.BodyConditionScoreInitial = 5
            Me.BodyConditionScoreFinal = 5
            Me.BodyConditionScoreSystem = "1_9"
            Me.GradingSystemOption = "Devoid"
            Me.GradingSystemOthersSRW = 476
            Me.ObsADG = 0
            Me.MilkProteinType = "Crude"
            Me.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Create an instance of StageInfo with or without specific defaults based on AnimalType (for mature animals, such as BCow, DCow and Bull).
    ''' </summary>
    ''' <param name="loadDefault"> true - load with default, false - load with null values.</param>
    ''' <param name="animalObj"> AnimalInfo object to provide information of AnimalType.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal loadDefault As Boolean, ByVal animalObj As AnimalInfo)
        ' animalObj is read only inside this branch, so it may be Nothing when loadDefault is
        ' False but must not be Nothing when it is True.
        If loadDefault = True Then 'set defaults
            Me.Name = "New Stage"
            Dim ralranixData As New RALRANIXData
            ' The three-element array is replaced by whatever GetProductionTypes returns, so its
            ' size here has no effect.
            Dim PTlist(2) As String
            PTlist = ralranixData.DisplayData.GetProductionTypes(animalObj.Sex)
            ' If the sex has no production types, ProductionType stays Nothing instead of taking
            ' the "Growing/Finishing" value the other constructors use.
            If PTlist.Length > 0 Then
                ' The first production type listed for the animal's sex becomes the default for
                ' this stage.
                Me.ProductionType = PTlist(0)
            End If

            Me.Age = 12
            Me.DaysInStage = 30
            Me.NumOfAnimals = 1
            Me.StageOption = USE_MEAN
            Me.BodyWeightMean = 350
            Me.BodyWeightInitial = 350
            Me.BodyWeightFinal = 350
            Me.BodyWeightMature = 476
            Me.BodyWeightType = "Shrunk"
            Me.IsIonophorePresent = False
            Me.DaysPregnant = 0
            Me.DaysMilk = 0
            Me.Lactation = 0
            Me.CalvingInterval = 0
            Me.BirthWeight = 0
            Me.CalvingFirstAge = 0
            Me.RelativeMilkProduction = 5
            Me.MilkProduction = 0
            Me.MilkFat = 0
            Me.MilkProtein = 0

            Me.BodyConditionScoreMean = 5
            Me.BodyConditionScoreInitial = 5
            Me.BodyConditionScoreFinal = 5
            Me.BodyConditionScoreSystem = "1_9"
            Me.GradingSystemOption = "Devoid"
            Me.GradingSystemOthersSRW = 476
            Me.ObsADG = 0
            Me.MilkProteinType = "Crude"

            Me.Checked = False
        End If
    End Sub

#End Region

#Region "Attributes"
    ''' <summary>
    ''' Get/Set stage name
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute("StageName")> Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            Me._Name = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set production type of the stage
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property ProductionType() As String
        Get
            ' The other attributes take their XML names from the property names. Renaming any of
            ' these properties means saved stages no longer restore that value.
            Return Me._ProductionType
        End Get
        Set(ByVal value As String)
            Me._ProductionType = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set age value of the stage
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property Age() As Double
        Get
            Return Me._Age
        End Get
        Set(ByVal value As Double)
            ' None of the setters check their values. Ranges such as DaysPregnant being above 0
            ' whenever Lactation and DaysMilk are, are left to the callers.
            Me._Age = value
        End Set
    End Property
    ''' <summary>
    ''' Get/set total number of days assigned for the stage. Not the number of days the stage is actually fed.
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property DaysInStage() As Double
        Get
            Return Me._DaysInStage
        End Get
        Set(ByVal value As Double)
            Me._DaysInStage = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set number of animals in the stage
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property NumOfAnimals() As Integer
        Get
            Return Me._NumOfAnimals
        End Get
        Set(ByVal value As Integer)
            Me._NumOfAnimals = value
        End Set
    End Property
    ''' <summary>
    ''' Set/Get type of weighing of BW at this stage
    ''' </summary>
    ''' <remarks>Possible values: "Use Mean", "Use Initial and Final", "Use Increment"</remarks>
    <XmlAttribute()> Public Property StageOption() As String
        Get
            Return Me._StageOption
        End Get
        Set(ByVal value As String)
            Me._StageOption = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set mean value for body weight
    ''' </summary>
    ''' <remarks>BW value is in metric unit(kg) in model. But can be entered in english unit(lb) as specified by user in the setting.</remarks>
    <XmlAttribute> Public Property BodyWeightMean() As Double
        Get
            ' The value is stored in whatever unit the farm currently uses. ConvertUnits is what
            ' moves it between kg and lb.
            Return Me._BodyWeightMean
        End Get
        Set(ByVal value As Double)
            Me._BodyWeightMean = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set initial weight for body weight
    ''' </summary>
    ''' <remarks>BW value is in metric unit(kg) in model. But can be entered in english unit(lb) as specified by user in the setting.</remarks>
    <XmlAttribute()> Public Property BodyWeightInitial() As Double
        Get
            Return Me._BodyWeightInitial
        End Get
        Set(ByVal value As Double)
            Me._BodyWeightInitial = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set final weight for body weight
    ''' </summary>
    ''' <remarks>BW value is in metric unit(kg) in model. But can be entered in english unit(lb) as specified by user in the setting.</remarks>
    <XmlAttribute()> Public Property BodyWeightFinal() As Double
        Get
            Return Me._BodyWeightFinal
        End Get
        Set(ByVal value As Double)
            Me._BodyWeightFinal = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set mature body weight (aka shrunk body weight) value
    ''' </summary>
    ''' <remarks>BW value is in metric unit(kg) in model. But can be entered in english unit(lb) as specified by user in the setting.
    ''' Mature body weight is used for adult animals such as Bull, BCow and DCow. If the selected production type for a stage is adult, this value represents 
    '''  adult body weight and will be set to mature body weight (SMB). For other production types, it represents a sex or breed's mature body weight.
    '''  This value is used for computing body condition score and for computing process of pubertyMethod. Unlike mean body weight, it won't be changed over time.</remarks>
    <XmlAttribute()> Public Property BodyWeightMature() As Double
        Get
            Return Me._BodyWeightMature
        End Get
        Set(ByVal value As Double)
            Me._BodyWeightMature = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set body weight type
    ''' </summary>
    ''' <remarks>Possible values: "Shrunk", "Full", "Empty", "Normal", "Conceptus", "Uterus"</remarks>
    <XmlAttribute()> Public Property BodyWeightType() As String
        Get
            Return Me._BodyWeightType
        End Get
        Set(ByVal value As String)
            Me._BodyWeightType = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set whether or not ionophore is present at this stage
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property IsIonophorePresent() As Boolean
        Get
            Return Me._IsIonophorePresent
        End Get
        Set(ByVal value As Boolean)
            Me._IsIonophorePresent = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set number of days pregnant, which is expected to be filled with a value greater than 0 whenever Lactation > 0 and DaysMilk > 0.
    ''' </summary>
    ''' <remarks>Days Pregnant is required by the Setup Wizard for the following engine input parameter: bw_tld.</remarks>
    <XmlAttribute()> Public Property DaysPregnant() As Double
        Get
            Return Me._DaysPregnant
        End Get
        Set(ByVal value As Double)
            ' DaysPregnant, DaysMilk and Lactation are stored independently, and nothing here
            ' keeps them consistent with each other.
            Me._DaysPregnant = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set Days milking - the Days since fresh.
    ''' </summary>
    ''' <remarks>Days Milk is required by the Setup Wizard for the following engine
    '''   input parameter: "Days Lactating (dec)". </remarks>
    <XmlAttribute()> Public Property DaysMilk() As Double
        Get
            Return Me._DaysMilk
        End Get
        Set(ByVal value As Double)
            Me._DaysMilk = value
        End Set
    End Property
    ''' <summary>
    ''' Get/set the number of months into the lactation cycle.
    ''' </summary>
    ''' <remarks>Lactation is used in setting up the model(engine).
    ''' It isn't a direct model input</remarks>
    <XmlAttribute()> Public Property Lactation() As Double
        Get
            Return Me._Lactation
        End Get
        Set(ByVal value As Double)
            Me._Lactation = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set calving interval
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property CalvingInterval() As Double
        Get
            Return Me._CalvingInterval
        End Get
        Set(ByVal value As Double)
            Me._CalvingInterval = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set birth weight
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property BirthWeight() As Double
        Get
            Return Me._BirthWeight
        End Get
        Set(ByVal value As Double)
            Me._BirthWeight = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set age at first calving
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property CalvingFirstAge() As Double
        Get
            Return Me._CalvingFirstAge
        End Get
        Set(ByVal value As Double)
            Me._CalvingFirstAge = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set level of milk production of the stage
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property RelativeMilkProduction() As Integer
        Get
            ' The field is declared Int32 and the property Integer. Both are the same 32-bit type,
            ' so no conversion takes place.
            Return Me._RelativeMilkProduction
        End Get
        Set(ByVal value As Integer)
            Me._RelativeMilkProduction = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set milk production
    ''' </summary>
    ''' <remarks>Milk production is in kg/d in model. But can be entered in lb/d if specified by user in the setting.</remarks>
    <XmlAttribute()> Public Property MilkProduction() As Double
        Get
            Return Me._MilkProduction
        End Get
        Set(ByVal value As Double)
            Me._MilkProduction = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set milk fat value for the stage
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property MilkFat() As Double
        Get
            Return Me._MilkFat
        End Get
        Set(ByVal value As Double)
            Me._MilkFat = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set milk protein value for the stage
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property MilkProtein() As Double
        Get
            Return Me._MilkProtein
        End Get
        Set(ByVal value As Double)
            Me._MilkProtein = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set milk protein type
    ''' </summary>
    ''' <remarks>Possivle values: "Crude", "True"</remarks>
    <XmlAttribute()> Public Property MilkProteinType() As String
        Get
            Return Me._MilkProteinType
        End Get
        Set(ByVal value As String)
            Me._MilkProteinType = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set mean value for body condition score
    ''' </summary>
    ''' <value>the range of values depends on the selected body condition score system</value>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property BodyConditionScoreMean() As Double
        Get
            Return Me._BodyConditionScoreMean
        End Get
        Set(ByVal value As Double)
            Me._BodyConditionScoreMean = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set initial value for body condition score
    ''' </summary>
    ''' <value>the range of values depends on the selected body condition score system</value>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property BodyConditionScoreInitial() As Double
        Get
            Return Me._BodyConditionScoreInitial
        End Get
        Set(ByVal value As Double)
            Me._BodyConditionScoreInitial = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set final body condition score
    ''' </summary>
    ''' <value>the range of values depends on the selected body condition score system</value>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property BodyConditionScoreFinal() As Double
        Get
            Return Me._BodyConditionScoreFinal
        End Get
        Set(ByVal value As Double)
            Me._BodyConditionScoreFinal = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set body condition score system used for the stage.
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property BodyConditionScoreSystem() As String
        Get
            Return Me._BodyConditionScoreSystem
        End Get
        Set(ByVal value As String)
            Me._BodyConditionScoreSystem = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set type of grading system used (such as USDA's quality grade system).
    ''' </summary>
    ''' <remarks>values: "Devoid", "Average", "Choice", "Prime", "Others"</remarks>
    <XmlAttribute()> Public Property GradingSystemOption() As String
        Get
            Return Me._GradingSystemOption
        End Get
        Set(ByVal value As String)
            Me._GradingSystemOption = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set average live weight at slaughter adjusted to the degree of empty body fat of a grading system.
    ''' </summary>
    ''' <remarks>For example, BW at 28% of empty body fat defined by USDA standard.</remarks>
    <XmlAttribute()> Public Property GradingSystemOthersSRW() As Double
        Get
            Return Me._GradingSystemOthersSRW
        End Get
        Set(ByVal value As Double)
            Me._GradingSystemOthersSRW = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set observed average daily gain
    ''' </summary>
    ''' <remarks></remarks>
    <XmlAttribute()> Public Property ObsADG() As Double
        Get
            Return Me._ObsADG
        End Get
        Set(ByVal value As Double)
            Me._ObsADG = value
        End Set
    End Property
    ''' <summary>
    ''' Get/Set the status of whether the stage is selected for run in the run queue grid in multiple run
    ''' </summary>
    ''' <remarks></remarks>
    <XmlIgnore()> Public Property Checked() As Boolean
        Get
            Return Me._Checked
        End Get
        Set(ByVal value As Boolean)
            Me._Checked = value
        End Set
    End Property
    ''' <summary>
    ''' Get the feed items of the stage
    ''' </summary>
    ''' <remarks></remarks>
    <XmlArray("RationItems"), XmlArrayItem("RationInfo", GetType(RationInfo))> Public ReadOnly Property RationItems() As System.Collections.Generic.List(Of RationInfo)
        Get
            Return Me._RationItems
        End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Use this method to change the values of every class Attribute after the UnitsConverter has run.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConvertUnits()
        Dim objRALRANIXGlobal As New RALRANIXGlobal
        ' Conversion runs only when the farm unit differs from Unit_Previous. This method never
        ' updates Unit_Previous, so a second call before it is brought in line converts every
        ' value again.
        If objRALRANIXGlobal.Farm.Unit <> objRALRANIXGlobal.Farm.Unit_Previous Then
            ' The direction comes from the new unit only. If Unit is neither Unit_English nor
            ' Unit_Metric, nothing is converted even though the guard was passed.
            If objRALRANIXGlobal.Farm.Unit = Unit_English Then
                ' Unit changed from Metric to English.
                ' USE Convert_KgToLb instead of Convert_LbToKg for the attributes below
                Me.BirthWeight = Convert_KgToLb(Me.BirthWeight)
                Me.MilkProduction = Convert_KgToLb(Me.MilkProduction)
                Me.GradingSystemOthersSRW = Convert_KgToLb(Me.GradingSystemOthersSRW)
                Me.BodyWeightMean = Convert_KgToLb(Me.BodyWeightMean)
                Me.BodyWeightInitial = Convert_KgToLb(Me.BodyWeightInitial)
                Me.BodyWeightFinal = Convert_KgToLb(Me.BodyWeightFinal)
                Me.BodyWeightMature = Convert_KgToLb(Me.BodyWeightMature)
                ' ObsADG is converted as a mass per day, so the same kg/lb factor applies as for
                ' the body weights.
                Me.ObsADG = Convert_KgToLb(Me.ObsADG)

            ElseIf objRALRANIXGlobal.Farm.Unit = Unit_Metric Then
                ' Unit changed from English to Metric
                Me.BirthWeight = Convert_LbToKg(Me.BirthWeight)
                Me.MilkProduction = Convert_LbToKg(Me.MilkProduction)
                Me.GradingSystemOthersSRW = Convert_LbToKg(Me.GradingSystemOthersSRW)
                Me.BodyWeightMean = Convert_LbToKg(Me.BodyWeightMean)
                Me.BodyWeightInitial = Convert_LbToKg(Me.BodyWeightInitial)
                Me.BodyWeightFinal = Convert_LbToKg(Me.BodyWeightFinal)
                Me.BodyWeightMature = Convert_LbToKg(Me.BodyWeightMature)
                Me.ObsADG = Convert_LbToKg(Me.ObsADG)
            End If

            ' Feed amounts follow the same unit test as the stage values, so the stage and its
            ' ration always switch direction together.
            For Each ration As RationInfo In RationItems
                If objRALRANIXGlobal.Farm.Unit = Unit_English Then
                    ration.FeedAmount = Convert_KgToLb(ration.FeedAmount)
                ElseIf objRALRANIXGlobal.Farm.Unit = Unit_Metric Then
                    ration.FeedAmount = Convert_LbToKg(ration.FeedAmount)
                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Add a feed item whose feed id = vFeedID to the RationItems of the stage. And set its FeedAmount to 0.
    ''' </summary>
    ''' <param name="vFeedID">the feed id of the feed item</param>
    ''' <returns>true, if added successfully. false, otherwise.</returns>
    ''' <remarks>This is one of the AddRation methods through overload capability of Visual Basic.</remarks>
    Public Function AddRation(ByVal vFeedID As Long) As Boolean
        ' A feed already in the ration is not added twice, and its existing FeedAmount is kept.
        If GetRation(vFeedID) Is Nothing Then
            ' The display name is looked up in the feed library from the id at the moment of
            ' adding. The amount starts at 0 and must be set by the caller.
            Me.RationItems.Add(New RationInfo(vFeedID, 0.0, RALRANIXGlobal.GetFeedLibraryFeedName(vFeedID), 0))
        End If
    End Function
    ''' <summary>
    ''' Add a feed item whose mixname = a mixname(mixName) into the RationItems of the stage. And set its FeedAmount to 0.
    ''' </summary>
    ''' <param name="mixName">mixink of a feed item</param>
    ''' <returns>true, if added successfully. false, otherwise.</returns>
    ''' <remarks>This is one of the AddRation method through overload capability of Visual Basic.</remarks>
    Public Function AddRation(ByVal mixName As String) As Boolean
        ' An existing mix of the same name is left as it is, so a mix name appears at most once in
        ' the list.
        If GetRation(mixName) Is Nothing Then
            Me.RationItems.Add(New RationInfo(mixName, 0.0, 0))
        End If
    End Function
    ''' <summary>
    ''' get a RationInfo whose FeedID = feedID
    ''' </summary>
    ''' <param name="feedID">feed ID</param>
    ''' <returns>RationInfo whose FeedID = feedID</returns>
    ''' <remarks></remarks>
    Private Function GetRation(ByVal feedID As Long) As RationInfo
        Dim ration As RationInfo = Nothing
        For Each ration In RationItems
            If ration.MixName Is String.Empty And feedID = ration.FeedID Then
                Return ration
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' get a RationInfo whose MixName = mixName
    ''' </summary>
    ''' <param name="mixName">the mixname of a RationInfo object to get</param>
    ''' <returns>RationInfo whose mixname = mixName</returns>
    ''' <remarks></remarks>
    Private Function GetRation(ByVal mixName As String) As RationInfo
        Dim ration As RationInfo = Nothing
        For Each ration In RationItems
            ' The first item with this mix name is returned. The AddRation guards keep this to at
            ' most one.
            If mixName = ration.MixName Then
                Return ration
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Remove a feed item whose feed id = feedID from the RationItems
    ''' </summary>
    ''' <param name="FeedID">feed id of a feed item to remove</param>
    ''' <returns>true, if removed successfully. false, otherwise.</returns>
    ''' <remarks></remarks>
    Public Function RemoveRation(ByVal FeedID As Long) As Boolean
        Dim ration As RationInfo = Nothing
        ' The item is removed inside the For Each but the function returns at once, so the loop
        ' never advances after the list has changed. Only the first matching item is removed.
        For Each ration In RationItems
            If String.IsNullOrEmpty(ration.MixName) And ration.FeedID = FeedID Then
                RationItems.Remove(ration)
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Remove a feed item whose mixname = mixName from the RationItems
    ''' </summary>
    ''' <param name="mixName">a mixname of a feed item to remove</param>
    ''' <returns>true, if removed successfully. false, otherwise.</returns>
    ''' <remarks></remarks>
    Public Function RemoveRation(ByVal mixName As String) As Boolean
        Dim ration As RationInfo = Nothing
        For Each ration In RationItems
            If ration.MixName = mixName Then
                RationItems.Remove(ration)
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Remove an existing feed item from the RationItems 
    ''' </summary>
    ''' <param name="objRationInfo">a feed item object to remove</param>
    ''' <returns>true, if removed successfully. false, otherwise.</returns>
    ''' <remarks>This is one of the RemoveRation methods through overloading capability of Visual Basic.</remarks>
    Public Function RemoveRation(ByVal objRationInfo As RationInfo) As Boolean
        ' Removal goes by key, not by reference. Mix items are matched by name and plain feeds by
        ' feed id. The item removed is the first one with that key, which need not be
        ' objRationInfo itself. A Nothing argument throws here.
        If Not String.IsNullOrEmpty(objRationInfo.MixName) Then
            Return RemoveRation(objRationInfo.MixName)
        Else
            Return RemoveRation(objRationInfo.FeedID)
        End If
    End Function
    ''' <summary>
    ''' get total DMI (kg/d) from a stage
    ''' </summary>
    ''' <param name="stageID">A int32 value for a stage id</param>
    ''' <returns>always 0.0</returns>
    ''' <remarks></remarks>
    Public Shared Function GetRationTotalDMIFed(ByVal stageID As Int32) As Decimal
    End Function
#End Region

End Class
