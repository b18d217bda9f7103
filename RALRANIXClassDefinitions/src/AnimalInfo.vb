Imports System

''' <summary>
''' Holds one animal's breed, body and production traits plus its ordered feeding stages. Stages
''' is filled even when the constructor loads no defaults.
''' </summary>
<Serializable()> _
Public Class AnimalInfo
	''' <summary>
	''' Format of the following "as new" syntax from Microsoft's Visual Basic guide to upgrading from .NET 1.x to .NET 2.0
	''' </summary>
	''' <remarks>
	''' "As new" syntax is NOT valid in .NET 1.x, exists in .NET 2.0, but is not currently supported in Visual Studio 03
	''' Therefore, it should only be used in .NET 2.0 solutions.
	''' </remarks>
	Private _tmpName As String

	''' <summary>
	''' Fills the same defaults as New(True), except that BreedingSystem is the literal
	''' "StraightBred" here instead of the display-data value.
	''' </summary>
	Public Sub New()
		MyBase.New()

		Name = "New Animal"
		Species = "Cattle"
		Sex = "Male"
		BreedType = "Meat/Beef"
		Hide = "Thin"
		HairDepth = 2.54
		WoolDepth = 0.0
		SpeciesDesc = ""

		CleanWoolProduce = 0.0
		WeaningWeight = 31.0
		WeaningAge = 7.0
		GoatIndigenous = False

		BreedingSystem = "StraightBred"
		Breed = "Angus"
		DamBreed = ""
		SireBreed = ""
		GrandDamBreed = ""
		GrandSireBreed = ""
		Checked = False

		NEma1 = 0.07
		L = 1.2
		Bweight = 31.0
		PeakM = 8.0
		PeakMFat = 4.0
		PeakMProt = 3.8

		FirstConcWeight = 0.6

		AllowChanges = False
	End Sub

	Public Sub New(ByVal loadDefault As Boolean)
		MyBase.New()

		' With False, every property keeps its type default (Nothing, 0 or False); only Stages
		' starts as an empty list.
		If (loadDefault) Then
			Dim tmpData As New RALRANIXData

			Name = "New Animal"
			Species = "Cattle"
			Sex = "Male"
			BreedType = "Meat/Beef"
			Hide = "Thin"
			HairDepth = 2.54
			WoolDepth = 0.0
			SpeciesDesc = ""

			CleanWoolProduce = 0.0
			WeaningWeight = 31.0
			WeaningAge = 7.0
			GoatIndigenous = False

			BreedingSystem = tmpData.DisplayData.StraightBred
			Breed = "Angus"
			DamBreed = ""
			SireBreed = ""
			GrandDamBreed = ""
			GrandSireBreed = ""
			Checked = False

			NEma1 = 0.07
			L = 1.2
			Bweight = 31.0
			PeakM = 8.0
			PeakMFat = 4.0
			PeakMProt = 3.8

			FirstConcWeight = 0.6

			AllowChanges = False
		End If
	End Sub

	''' <summary>
	''' Format of the following "as new" syntax from Microsoft's Visual Basic guide to upgrading from .NET 1.x to .NET 2.0
	''' </summary>
	''' <remarks>
	''' "As new" syntax is NOT valid in .NET 1.x, exists in .NET 2.0, but is not currently supported in Visual Studio 03
	''' Therefore, it should only be used in .NET 2.0 solutions.
	''' </remarks>
	<Xml.Serialization.XmlAttribute(AttributeName:="AnimalName")> _
	Public Property Name() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property Species() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property Sex() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property BreedType() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property Hide() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property HairDepth() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property WoolDepth() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property CleanWoolProduce() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property WeaningWeight() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property WeaningAge() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property GoatIndigenous() As Boolean
	<Xml.Serialization.XmlAttribute()> _
	Public Property SpeciesDesc() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property BreedingSystem() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property Breed() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property DamBreed() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property SireBreed() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property GrandDamBreed() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property GrandSireBreed() As String
	<Xml.Serialization.XmlAttribute()> _
	Public Property NEma1() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property L() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property Bweight() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property PeakM() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property PeakMFat() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property PeakMProt() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property FirstConcWeight() As Double
	<Xml.Serialization.XmlAttribute()> _
	Public Property AllowChanges() As Boolean
	<Xml.Serialization.XmlArray("Stages"), Xml.Serialization.XmlArrayItem("Stage", GetType(StageInfo))> _
	Public ReadOnly Property Stages() As List(Of StageInfo) = New List(Of StageInfo)
	<Xml.Serialization.XmlAttribute()> _
	Public Property Checked() As Boolean

	''' <summary>
	''' Format of the following "as new" syntax from Microsoft's Visual Basic guide to upgrading from .NET 1.x to .NET 2.0
	''' </summary>
	''' <remarks>
	''' "As new" syntax is NOT valid in .NET 1.x, exists in .NET 2.0, but is not currently supported in Visual Studio 03
	''' Therefore, it should only be used in .NET 2.0 solutions.
	''' </remarks>
	<Xml.Serialization.XmlIgnore()> _
	Public ReadOnly Property RationItems(ByVal OnlyDistinct As Boolean) As List(Of RationInfo)
		Get
			' With OnlyDistinct, entries with equal FeedName and MixName are merged into one
			' new RationInfo whose FeedAmount is their sum, so the stage items are not
			' changed. FeedID and FeedPercent come from the first match. Otherwise the stage's
			' own objects are returned, in stage order.
			Dim tmpRations As New List(Of RationInfo)

			For Each tmpStageInfo As StageInfo In Stages
				For Each tmpRationInfo As RationInfo In tmpStageInfo.RationItems
					Dim exists As Boolean = False

					If OnlyDistinct Then
						For Each refRationInfo As RationInfo In tmpRations
							If (tmpRationInfo.FeedName = refRationInfo.FeedName) AndAlso _
								 (tmpRationInfo.MixName = refRationInfo.MixName) Then
								refRationInfo.FeedAmount += tmpRationInfo.FeedAmount
								exists = True
							End If
						Next
						If exists = False Then
							If OnlyDistinct Then
								tmpRations.Add(New RationInfo(tmpRationInfo.FeedID, tmpRationInfo.FeedAmount, tmpRationInfo.FeedName, CDbl(tmpRationInfo.FeedPercent), tmpRationInfo.MixName))
							End If
						End If
					Else
						tmpRations.Add(tmpRationInfo)
					End If
				Next
			Next

			Return tmpRations
		End Get
	End Property

	Public Function GetNextStageName(ByVal baseStr As String) As String
		' IsNameUsed reads _tmpName, so it must be set before each Exists call. For "Stage",
		' if "Stage" and "Stage 1" are taken, this returns "Stage 2".
		_tmpName = baseStr

		Dim cnt As Integer = 1

		Do While Stages.Exists(AddressOf IsNameUsed)
			_tmpName = baseStr & " " & cnt.ToString
			cnt += 1
		Loop

		Return _tmpName
	End Function

	Private Function IsNameUsed(ByVal stageObj As StageInfo) As Boolean
		If stageObj.Name = _tmpName Then
			Return True
		End If

		Return False
	End Function

	Public Function GetFirstStage() As StageInfo
		If Stages.Count > 0 Then
			Return Stages(0)
		End If

		' Nothing when the animal has no stages.
		Return Nothing
	End Function

	Public Sub ConvertUnits()
		'convert only if the units of mesure are different
		Dim tmpGlobal As New RALRANIXGlobal
		' Only hair depth, wool depth, wool produce, weaning weight, body weight and PeakM are
		' converted; other values stay as stored. For example, the default hair depth of 2.54
		' cm equals one inch.
		If tmpGlobal.Farm.Unit <> tmpGlobal.Farm.Unit_Previous Then
			'convert to english
			If tmpGlobal.Farm.Unit = CommonHelper.Unit_English Then
				'HairDepth:
				HairDepth = CommonHelper.Convert_CmsToInches(HairDepth)
				'Wool:
				WoolDepth = CommonHelper.Convert_CmsToInches(WoolDepth)
				CleanWoolProduce = CommonHelper.Convert_KgToLb(CleanWoolProduce)
				'Animal:
				WeaningWeight = CommonHelper.Convert_KgToLb(WeaningWeight)
				Bweight = CommonHelper.Convert_KgToLb(Bweight)
				PeakM = CommonHelper.Convert_KgToLb(PeakM)
			ElseIf tmpGlobal.Farm.Unit = CommonHelper.Unit_Metric Then
				'convert to metric

				'HairDepth:
				HairDepth = CommonHelper.Convert_InchesToCms(HairDepth)
				'Wool:
				WoolDepth = CommonHelper.Convert_InchesToCms(WoolDepth)
				CleanWoolProduce = CommonHelper.Convert_LbToKg(CleanWoolProduce)
				'Animal:
				WeaningWeight = CommonHelper.Convert_LbToKg(WeaningWeight)
				Bweight = CommonHelper.Convert_LbToKg(Bweight)
				PeakM = CommonHelper.Convert_LbToKg(PeakM)
			End If
		End If

		' Stages are passed on even when the animal's own unit has not changed.
		For Each tmpStage As StageInfo In Stages
			tmpStage.ConvertUnits()
		Next
	End Sub

	Public Function RemoveRation(ByVal FeedID As Long) As Boolean
		For Each tmpStage As StageInfo In Stages
			If tmpStage.RemoveRation(FeedID) Then RemoveRation = True
		Next
	End Function

	''' <summary> Remove a Mix from Stages </summary>
	Public Function RemoveRation(ByVal mixName As String) As Boolean
		For Each tmpStage As StageInfo In Stages
			If tmpStage.RemoveRation(mixName) Then RemoveRation = True
		Next
	End Function

	''' <summary> Remove a Ration from Stages </summary>
	Public Function RemoveRation(ByVal objRationInfo As RationInfo) As Boolean
		'By this method we remove a Mix or a Feed, there is only to consider the mixName var (if is empty then remove a Feed)

		If objRationInfo.MixName <> String.Empty Then
			Return Me.RemoveRation(objRationInfo.MixName)
		Else
			Return Me.RemoveRation(objRationInfo.FeedID)
		End If
	End Function

End Class
