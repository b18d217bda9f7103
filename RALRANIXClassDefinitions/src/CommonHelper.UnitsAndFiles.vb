Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports CryptoRegLib

Partial Public Class CommonHelper

#Region "FeedTypes"

#End Region

#Region "Method"
    ''' <summary>
    ''' Retrives the sort order for the given feed property
    ''' </summary>
    ''' <param name="feedProperty">Feed Property to Sort</param>
    ''' <returns>Returns the sort order, or 100 if the property is unknown</returns>
    Public Shared Function GetFeedPropertySortOrder(ByVal feedProperty As String) As Integer
        ' Known properties map to 1 to 56. Unknown names get 100, so they sort after all known
        ' ones.
        Select Case feedProperty
            Case "DM"
                Return 1
            Case "CP"
                Return 2
            Case "EE_DM"
                Return 3
            Case "Ash"
                Return 4
            Case "Sugars"
                Return 5
            Case "Starch"
                Return 6
            Case "SF"
                Return 7
            Case "NFC"
                Return 8
            Case "NDF"
                Return 9
            Case "ADF"
                Return 10
            Case "SP_DM"
                Return 11
            Case "NPN_DM"
                Return 12
            Case "NDIP_DM"
                Return 13
            Case "ADIP_DM"
                Return 14
            Case "Lignin_DM"
                Return 15
            Case "peNDF_DM"
                Return 16
            Case "CHO_Total"
                Return 17
            Case "CHO_A1_DM"
                Return 18
            Case "CHO_A2_DM"
                Return 19
            Case "CHO_A3_DM"
                Return 20
            Case "CHO_A4_DM"
                Return 21
            Case "CHO_B1_DM"
                Return 22
            Case "CHO_B2_DM"
                Return 23
            Case "CHO_B3_DM"
                Return 24
            Case "CHO_C_DM"
                Return 25
            Case "Prot_A_DM"
                Return 26
            Case "Prot_B1_DM"
                Return 27
            Case "Prot_B2_DM"
                Return 28
            Case "Prot_B3_DM"
                Return 29
            Case "Prot_C_DM"
                Return 30
            Case "TFA_DM"
                Return 31
            Case "C12_0_DM"
                Return 32
            Case "C14_0_DM"
                Return 33
            Case "C16_0_DM"
                Return 34
            Case "C16_1_DM"
                Return 35
            Case "C18_0_DM"
                Return 36
            Case "C18_1_c_DM"
                Return 37
            Case "C18_1_t_DM"
                Return 38
            Case "C18_2_DM"
                Return 39
            Case "C18_3_DM"
                Return 40
            Case "Ca"
                Return 41
            Case "P"
                Return 42
            Case "Mg"
                Return 43
            Case "K"
                Return 44
            Case "S"
                Return 45
            Case "Cl"
                Return 46
            Case "Na"
                Return 47
            Case "OtherLipids_DM"
                Return 48
            Case "Fe"
                Return 49
            Case "Zn"
                Return 50
            Case "Cu"
                Return 51
            Case "Mn"
                Return 52
            Case "Se"
                Return 53
            Case "Co"
                Return 54
            Case "I"
                Return 55
            Case "Cr"
                Return 56
            Case Else
                Return 100
        End Select
    End Function

    ''' <summary>
    ''' Retrives existing feed type info
    ''' </summary>
    ''' <returns>Returns Array of feed type</returns>
    Public Shared Function GetFeedTypes() As ArrayList
        ' The list is filled once, on the first call when it is empty. The same ArrayList is
        ' returned every time, so a caller that adds or removes items changes what later calls
        ' see.
        If (_arrFeedTypes.Count = 0) Then
            _arrFeedTypes.Add(FeedType_Energy)
            _arrFeedTypes.Add(FeedType_Grass)
            _arrFeedTypes.Add(FeedType_Grain)
            _arrFeedTypes.Add(FeedType_Mineral_Vit)
            _arrFeedTypes.Add(FeedType_Protein)
            _arrFeedTypes.Add(FeedType_Legume)
            _arrFeedTypes.Add(FeedType_ByProd)
            _arrFeedTypes.Add(FeedType_Branded)
        End If
        Return _arrFeedTypes
    End Function

    ''' <summary>
    ''' Validates FileName as per the requirement
    ''' </summary>
    ''' <param name="fileName">File name to be checked</param>
    ''' <returns>True if the file name contains no invalid characters</returns>
    Public Shared Function ValidateFileName(ByVal fileName As String) As Boolean
        Dim arrInvalidChars As Char() = System.IO.Path.GetInvalidFileNameChars()
        ' Each Char is checked as a one-character String. Path separators are among the
        ' invalid file-name characters, so a full path returns False. An empty name returns
        ' True.
        For Each eachChar As String In arrInvalidChars
            If fileName.Contains(eachChar) = True Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Updates Status message on MDI form
    ''' </summary>
    ''' <param name="message">Status Message</param>
    Public Shared Sub UpdateStatusMessage(ByVal message As String, ByVal frmMDI As Form)
        ' The search includes nested controls. Nothing happens when no "statusStripMDI"
        ' exists, but the control found must be a StatusStrip with at least one item.
        Dim oControl As Control() = frmMDI.Controls.Find("statusStripMDI", True)
        If (Not oControl Is Nothing AndAlso oControl.Length > 0) Then
            CType(oControl(0), System.Windows.Forms.StatusStrip).Items(0).Text = message
        End If
    End Sub

    ''' <summary>
    ''' Clears Status message on MDI form
    ''' </summary>
    ''' <param name="frmMDI">Form</param>
    Public Shared Sub ClearStatusMessage(ByRef frmMDI As Form)
        ' Same lookup and preconditions as UpdateStatusMessage.
        Dim oControl As Control() = frmMDI.Controls.Find("statusStripMDI", True)
        If (Not oControl Is Nothing AndAlso oControl.Length > 0) Then
            CType(oControl(0), System.Windows.Forms.StatusStrip).Items(0).Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Convert kgs to lbs
    ''' </summary>
    ''' <param name="pWt">The weight in Kgs</param>
    ''' <returns>The weight in pounds</returns>
    Public Shared Function CPounds(ByVal pWt As Decimal) As Decimal
        ' Uses the rounded factor 2.205 via Double and rounds to 3 places, e.g. 10 kg gives
        ' 22.05 lb. Convert_KgToLb uses 2.20462262.
        Return Decimal.Round(CDec(CDbl(pWt) * 2.205), 3)
    End Function

    ''' <summary>
    ''' Convert lbs to kgs
    ''' </summary>
    ''' <param name="pWt">The weight in pounds</param>
    ''' <returns>The weight in kgs</returns>
    Public Shared Function CKgs(ByVal pWt As Decimal) As Decimal
        ' Uses 0.454 and rounds to 3 places, e.g. 10 lb gives 4.54 kg.
        Return Decimal.Round(CDec(CDbl(pWt) * 0.454), 3)
    End Function


    ''' <summary>
    ''' Calculates Percentage
    ''' </summary>
    ''' <param name="pNumerator">The numerator for percent calculation</param>
    ''' <param name="pDenominator">The denominator for percent calculation</param>
    ''' <returns>The percentage</returns>
    Public Shared Function CalcPct(ByVal pNumerator As Decimal, ByVal pDenominator As Decimal) As Decimal
        ' A zero denominator returns 0 instead of raising DivideByZeroException.
        If pDenominator = 0 Then
            Return 0
        Else
            ' Rounded to 3 places, e.g. 1 of 3 gives 33.333.
            Return Decimal.Round((pNumerator / pDenominator) * 100, 3)
        End If
    End Function

    ''' <summary>
    ''' Method ensure that number and one decimal can be entered only once and also doesn't allow special characters
    ''' </summary>
    ''' <param name="keyCode">Key code of the pressed key</param>
    ''' <param name="textVal">string to be checked</param>
    ''' <returns>boolean indicates if key is number or a single decimal point</returns>
    Public Shared Function IsValidNum(ByVal keyCode As Integer, ByVal textVal As String, Optional ByVal blnAllowNeg As Boolean = False) As Boolean
        If (blnAllowNeg) Then 'param is true, allow only -ive sign at the beginning 
            ' keyCode is a character code: 44 is comma, 45 minus, 46 dot, 48 to 57 the digits,
            ' 8 backspace. The minus is accepted only while textVal holds none, and the dot
            ' only while it holds no dot. textVal must not be Nothing.
            If (((keyCode = 44) And (Not textVal.Contains(","))) Or ((keyCode = 45) And (Not textVal.Contains("-"))) Or ((keyCode = 46) And (Not textVal.Contains("."))) Or ((keyCode >= 48) And (keyCode <= 57)) Or (keyCode = 8)) Then
                ' 8 is Keycode for back key; 46 is Keycode for dot; 48 to 57 is Keycode for numbers from 0 to 9
                Return True
            End If
        Else 'Check for numeric values only
            ' Same rules as above without the minus, so 45 falls through to False.
            If (((keyCode = 44) And (Not textVal.Contains(","))) Or ((keyCode = 46) And (Not textVal.Contains("."))) Or ((keyCode >= 48) And (keyCode <= 57)) Or (keyCode = 8)) Then
                ' 8 is Keycode for back key; 46 is Keycode for dot; 48 to 57 is Keycode for numbers from 0 to 9
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Checks an entered percentage: a number from 0 to 100. Empty or non-numeric text is invalid.
    ''' </summary>
    Public Shared Function ValidPercentage(ByVal textVal As String) As Boolean
        Return ValidRange(textVal, 0, 100)
    End Function

    ''' <summary>
    ''' Checks an entered parts-per-million value: a number from 0 to 1,000,000.
    ''' </summary>
    Public Shared Function ValidPPM(ByVal textVal As String) As Boolean
        Return ValidRange(textVal, 0, 1000000)
    End Function

    ''' <summary>
    ''' Checks an entered value that has no upper limit: a number of 0 or more.
    ''' </summary>
    Public Shared Function ValidPositive(ByVal textVal As String) As Boolean
        Return ValidRange(textVal, 0, Double.MaxValue)
    End Function

    ''' <summary>
    ''' The text is read as the callers then store it: the local separator turned into a point,
    ''' parsed with the invariant culture, so a text that passes always converts.
    ''' </summary>
    Private Shared Function ValidRange(ByVal textVal As String, ByVal minValue As Double, ByVal maxValue As Double) As Boolean
        Dim dblValue As Double
        If textVal Is Nothing OrElse Not Double.TryParse(ToPoint(textVal), Globalization.NumberStyles.Float Or Globalization.NumberStyles.AllowThousands, Globalization.CultureInfo.InvariantCulture, dblValue) Then Return False
        Return dblValue >= minValue AndAlso dblValue <= maxValue
    End Function

    ''' <summary>
    ''' Replaces the local decimal separator with a point
    ''' </summary>
    ''' <param name="textVal">string to be converted</param>
    ''' <returns>string with a point as decimal separator</returns>
    Public Shared Function ToPoint(ByVal textVal As String) As String
        ' DecimalSeparator must be set before use. With "," the text "12,5" becomes "12.5".
        If DecimalSeparator <> "." Then
            Return textVal.Replace(DecimalSeparator, ".")
        Else
            Return textVal
        End If
    End Function

    ''' <summary>
    ''' Returns red for negative values and black otherwise
    ''' </summary>
    ''' <param name="dblValue">value to be checked</param>
    ''' <returns>Color for the value</returns>
    Public Shared Function GetColor(ByVal dblValue As Double) As Color
        If dblValue < 0 Then
            Return Color.Red
        Else
            Return Color.Black
        End If
    End Function

    Public Shared Function GetUnit_FeedPrice(ByVal unit As String) As String
        Dim desc As String = Nothing
        ' Any unit other than Unit_Metric is treated as imperial.
        If unit = Unit_Metric Then
            If Not (languageResourceManager Is Nothing) Then
                desc = languageResourceManager.GetString("STR_METRIC_TON")
            End If
            ' Falls back to English text when no resource manager is set or the key is
            ' missing. The result looks like "$/Metric Ton".
            If (desc Is Nothing) Then desc = "Metric Ton"
        Else
            If Not (languageResourceManager Is Nothing) Then
                desc = languageResourceManager.GetString("STR_ENGLISH_TON")
            End If
            If (desc Is Nothing) Then desc = "English Ton"
        End If
        Return "$/" + desc
    End Function

    ''' <summary>
    ''' Only an exact match with Unit_Metric gives the metric symbol; every other value gives
    ''' the imperial one.
    ''' </summary>
    Public Shared Function GetUnit_Mass_Level_0(ByVal unit As String) As String
        If (unit = Unit_Metric) Then Return "g"
        Return "oz"
    End Function
    Public Shared Function GetUnit_Mass_Level_1(ByVal unit As String) As String
        If (unit = Unit_Metric) Then Return "kg"
        Return "lb"
    End Function

    Public Shared Function GetUnit_Velocity(ByVal unit As String) As String
        If (unit = Unit_Metric) Then Return "kph"
        Return "mph"
    End Function

    Public Shared Function GetUnit_Temperature(ByVal unit As String) As String
        If (unit = Unit_Metric) Then Return "°C"
        Return "°F"
    End Function

    Public Shared Function GetUnit_Length_Small_Level_0(ByVal unit As String) As String
        If (unit = Unit_Metric) Then Return "mm"
        Return "in"
    End Function
    Public Shared Function GetUnit_Length_Level_1(ByVal unit As String) As String
        ' mm and cm both map to "in" in imperial, so callers must convert each with its own
        ' factor.
        If (unit = Unit_Metric) Then Return "cm"
        Return "in"
    End Function
    Public Shared Function GetUnit_Length_Level_2(ByVal unit As String) As String
        If (unit = Unit_Metric) Then Return "m"
        Return "ft"
    End Function
    ''' <summary>
    ''' Conversion from Celcius to Fahrenheit
    ''' </summary>
    ''' <param name="value">value to be converted</param>
    Public Shared Function Convert_CelciusToFahrenheit(ByVal value As Decimal) As Decimal
        ' Pure Decimal arithmetic, e.g. 100 gives 212.
        Return ((value * 9 / 5) + 32)
    End Function


    ''' <summary>
    ''' Conversion from Fahrenheit to Celcius 
    ''' </summary>
    Public Shared Function Convert_FahrenheitToCelcius(ByVal value As Decimal) As Decimal
        ' 212 gives 100. Division by 9 can leave a long repeating Decimal fraction.
        Return ((value - 32) * 5 / 9)
    End Function


    ''' <summary>
    ''' Conversion from Miles per Hour to Kilometers per Hour
    ''' </summary>
    ''' <returns>Returns Kilometers per Hour</returns>
    Public Shared Function Convert_MphToKph(ByVal value As Decimal) As Decimal
        ' The multiply is done in Double and narrowed back to Decimal on return, so results
        ' carry Double rounding. For example, 60 mph gives 96.56064 kph. The converters below
        ' work the same way.
        Return (CDbl(value) * 1.609344)
    End Function


    ''' <summary>
    ''' Conversion from Kilometers per Hour to Miles per Hour
    ''' </summary>
    ''' <param name="value">Value in Kilometer</param>
    ''' <returns>Returns value in Miles per Hour</returns>
    Public Shared Function Convert_KphToMph(ByVal value As Decimal) As Decimal
        ' 100 kph gives about 62.137 mph.
        Return (CDbl(value) / 1.609344)
    End Function


    ''' <summary>
    ''' Convert millimeters to inches
    ''' </summary>
    ''' <param name="value">value in millimeters</param>
    ''' <returns>value in inches</returns>
    Public Shared Function Convert_mmToInches(ByVal value As Decimal) As Decimal
        Return (CDbl(value) / 25.4)
    End Function

    ''' <summary>
    ''' Convert inches to millimeters
    ''' </summary>
    ''' <param name="value">value in inches</param>
    ''' <returns>value in millimeters</returns>
    Public Shared Function Convert_InchesToMM(ByVal value As Decimal) As Decimal
        Return (CDbl(value) * 25.4)
    End Function

    ''' <summary>
    ''' Convert Centimeter to Inches
    ''' </summary>
    ''' <param name="value">value in centimeter</param>
    ''' <returns>value in inches</returns>
    Public Shared Function Convert_CmsToInches(ByVal value As Decimal) As Decimal
        Return (CDbl(value) / 2.54)
    End Function

    ''' <summary>
    ''' Converts Inches to Cms
    ''' </summary>
    ''' <returns>Value in Cms</returns>
    Public Shared Function Convert_InchesToCms(ByVal value As Decimal) As Decimal
        Return (CDbl(value) * 2.54)
    End Function

    ''' <summary>
    ''' Convert meters to Feet
    ''' </summary>
    ''' <param name="value">value in meters</param>
    ''' <returns>value in feet</returns>
    Public Shared Function Convert_MetersToFeet(ByVal value As Decimal) As Decimal
        ' 10 m gives 32.808399 ft.
        Return (CDbl(value) * 3.2808399)
    End Function

    ''' <summary>
    ''' Convert feet to meters
    ''' </summary>
    ''' <param name="value">value in feet</param>
    ''' <returns>value in meters</returns>
    Public Shared Function Convert_FeetToMeters(ByVal value As Decimal) As Decimal
        Return (CDbl(value) / 3.2808399)
    End Function

    ''' <summary>
    ''' Returns value in lbs from Kgs
    ''' </summary>
    ''' <param name="value">value in kgs</param>
    ''' <returns>value in lbs</returns>
    Public Shared Function Convert_KgToLb(ByVal value As Decimal) As Decimal
        ' 100 kg gives 220.462262 lb.
        Return (CDbl(value) * 2.20462262)
    End Function

    ''' <summary>
    ''' Returns value in Kgs from lbs
    ''' </summary>
    ''' <param name="value">value in lbs</param>
    ''' <returns>value in kgs</returns>
    Public Shared Function Convert_LbToKg(ByVal value As Decimal) As Decimal
        Return (CDbl(value) / 2.20462262)
    End Function

    ''' <summary>
    ''' Converts Megacalories(Mcal) to Megajoules(MJ)
    ''' </summary>
    ''' <param name="value">value in megacalories</param>
    ''' <returns>value in megajoules</returns>
    Public Shared Function Convert_McalToMJ(ByVal value As Decimal) As Decimal
        ' 1 Mcal is 4.184 MJ, so 2 gives 8.368.
        Return (CDbl(value) * 4.184)
    End Function
    ''' <summary>
    ''' Converts Megajoules(MJ) to Megacalories(Mcal)
    ''' </summary>
    ''' <param name="value">value in megajoules</param>
    ''' <returns>value in megacalories</returns>
    Public Shared Function Convert_MJToMcal(ByVal value As Decimal) As Decimal
        Return (CDbl(value) / 4.184)
    End Function
#End Region

#Region "File I/O"

    ''' <summary>
    ''' Saves Simulation file to given Directory
    ''' </summary>
    ''' <param name="SimFilePath">Desired Path to be saved</param>
    ''' <returns>Status of the file being save</returns>
    Public Shared Function SaveSimulation(ByVal SimFilePath As String) As Boolean
        Dim oRALRANIXGlobal As New RALRANIXGlobal

        'Decrypt Before Cloning As :: There is nothing like decrypting and encrypting when sim file selected for evaluation
        oRALRANIXGlobal.Parameters.Bacteria.DecryptAll()
        oRALRANIXGlobal.Parameters.AminoAcids.DecryptAll()

        ' The clone is taken while Bacteria and AminoAcids are decrypted, so OpenParameters
        ' holds their plain values. Cloning after EncryptAll would copy the encrypted form
        ' instead.
        oRALRANIXGlobal.OpenParameters = CType(CloneObject(oRALRANIXGlobal.Parameters), Parameters)

        ' Re-encrypts the two lists right after cloning, so Parameters is back in encrypted
        ' form before the object is serialized below.
        oRALRANIXGlobal.Parameters.Bacteria.EncryptAll()
        oRALRANIXGlobal.Parameters.AminoAcids.EncryptAll()

        Dim objCrypto As New clsCrypto

        ' A new file gets only the Created fields. An existing FileProperties keeps its
        ' Created fields and has only the Modified fields overwritten. Every value is
        ' encrypted with EncryptionKey before it is stored.
        If oRALRANIXGlobal.FileProperties Is Nothing Then
            Dim oFileProperties As New FileProperties()
            With oFileProperties
                .DateCreated = objCrypto.StringEncrypt(DateTime.Now.ToString, EncryptionKey)
                .CreatedBy = objCrypto.StringEncrypt(Environment.UserName, EncryptionKey)
                ' Only Major.Minor.Build is recorded, e.g. "4.2.17"; the revision number is
                ' left out.
                .VersionCreated = objCrypto.StringEncrypt(String.Format("{0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build), EncryptionKey)
                .ComputerCreated = objCrypto.StringEncrypt(Environment.MachineName, EncryptionKey)
                .WindowsVersionCreated = objCrypto.StringEncrypt(Environment.OSVersion.VersionString, EncryptionKey)
            End With
            oRALRANIXGlobal.FileProperties = oFileProperties
        Else
            With oRALRANIXGlobal.FileProperties
                .DateModified = objCrypto.StringEncrypt(DateTime.Now.ToString, EncryptionKey)
                .ModifiedBy = objCrypto.StringEncrypt(Environment.UserName, EncryptionKey)
                .VersionModified = objCrypto.StringEncrypt(String.Format("{0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build), EncryptionKey)
                .ComputerModified = objCrypto.StringEncrypt(Environment.MachineName, EncryptionKey)
                .WindowsVersionModified = objCrypto.StringEncrypt(Environment.OSVersion.VersionString, EncryptionKey)
            End With
        End If

        ' By this point OpenParameters and FileProperties have both been set on oRALRANIXGlobal.
        Return SerializeClass(oRALRANIXGlobal, SimFilePath)
    End Function

    ''' <summary>
    ''' Retrives the Default Simulation File path for evaluation
    ''' </summary>
    ''' <returns>Returns the Simulation File path as string</returns>
    Public Shared Function GetDefaultSimFilePath() As String
        Dim oDefaultFileName As String = "Untitled"
        Dim nn As Integer = 1
        ' Names run Untitled1, Untitled2, and so on in path_Dir_SimulationFile with
        ' FileExtnSimulation appended. If Untitled1 and Untitled2 exist, the loop settles on
        ' Untitled3.
        Dim sDefaultSimFilePath As String = CommonHelper.path_Dir_SimulationFile & Path.DirectorySeparatorChar & oDefaultFileName & nn.ToString & CommonHelper.FileExtnSimulation
        Try
            ' File.Exists returns False rather than throwing when the path cannot be checked,
            ' so such a name is treated as free.
            While File.Exists(sDefaultSimFilePath) = True
                nn += 1
                sDefaultSimFilePath = CommonHelper.path_Dir_SimulationFile & Path.DirectorySeparatorChar & oDefaultFileName & nn.ToString & CommonHelper.FileExtnSimulation
            End While
            'Create the new file in the user documents directory
            'If the template file is present and accessible.
            If (System.IO.File.Exists(path_File_TemplateFile)) Then
                Try
                    ' Copy does not overwrite, so it throws if the target appeared after the
                    ' check above. The error is shown and the path is still returned.
                    File.Copy(path_File_TemplateFile, sDefaultSimFilePath)
                    ' Resets attributes copied from the template, such as read-only, so the
                    ' new simulation file can be written later.
                    File.SetAttributes(sDefaultSimFilePath, FileAttributes.Normal)
                Catch exc As Exception
                    'Description: Unable to Access the default template file to create a new simulation. This messagebox is seen when the template file access permission is denied or the template file is missing. There might be another application language resource file or a access rights issue.
                    'Trigger:  Open nutritionist evaluator application.
                    'Resolution Proposed:No resolution, call the development team to investigate
                    MessageBox.Show("Unable to create temporary file at " & sDefaultSimFilePath + Environment.NewLine + " Detailed Error " + Environment.NewLine + exc.Message, "Saved Data Load Error", MessageBoxButtons.OK)
                End Try
            Else
                'Description: Unable to Access the default template file to create a new simulation. 
                'Trigger:  Open nutritionist evaluator application.
                'Resolution Proposed:No resolution, call the development team to investigate
                MessageBox.Show("The Template File is corrupt/not found at " + Environment.NewLine + Environment.NewLine + _
                                path_File_TemplateFile + Environment.NewLine + Environment.NewLine + "Please re-install the Application", "Critical Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A missing template sets ForceExit for the caller to act on and returns an
                ' empty string instead of a path.
                ForceExit = True
                Return String.Empty
            End If

        Catch ex As Exception
            'Description:  Error that is seen when when unable to provide a temp file in the background as well. 
            'Trigger:  Open nutritionist evaluator application.
            'Resolution Proposed:No resolution, call the development team to investigate
            MessageBox.Show("[GetDefaultSimFilePath] Detailed Error " + Environment.NewLine + ex.Message, "Data Load Error", MessageBoxButtons.OK)
        End Try
        ' Also reached after a shown copy error or loop error, so the file at this path may
        ' not exist.
        Return sDefaultSimFilePath
    End Function


    ''' <summary>
    ''' Removes Given File from the system
    ''' </summary>
    ''' <param name="SimFilePath">Path of the file to be deleted</param>
    ''' <returns>Status that the file is deleted from the system</returns>
    Public Shared Function RemoveFile(ByVal SimFilePath As String) As Boolean
        Try
            ' File.Delete does not throw when the file is absent, so True is also returned for
            ' a missing file. Any exception, e.g. a locked file or denied access, gives False.
            File.Delete(SimFilePath)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Clones given Object/Class
    ''' </summary>
    ''' <param name="obj">The Given Object</param>
    ''' <returns>The object that has been cloned</returns>
    Public Shared Function CloneObject(ByVal obj As Object) As Object
        ' 10000 is only the initial capacity; the stream grows as needed.
        Dim MemStrm As New System.IO.MemoryStream(10000)
        Dim BinFmt As New BinaryFormatter()
        ' Every object reachable from obj must be marked Serializable, otherwise Serialize
        ' throws. The result is a deep copy that shares no references with obj.
        BinFmt.Serialize(MemStrm, obj)
        ' Rewinds to the start, because Serialize leaves the position at the end and
        ' Deserialize would find nothing to read.
        MemStrm.Seek(0, IO.SeekOrigin.Begin)
        CloneObject = BinFmt.Deserialize(MemStrm)
    End Function


    ''' <summary>
    ''' Compares given 2 files
    ''' </summary>
    ''' <param name="file1">File1</param>
    ''' <param name="file2">File2</param>
    ''' <returns>Status wheter both the files are same or not</returns>
    Public Shared Function CompareFiles(ByVal file1 As String, ByVal file2 As String) As Boolean
        Dim md5Hash As New Security.Cryptography.MD5CryptoServiceProvider
        Dim fileBytes As Byte()
        Try
            ' A missing file raises an exception rather than returning False.
            If Not File.Exists(file1) Then
                Throw New Exception(file1 & " doesn't exist")
            End If
            If Not File.Exists(file2) Then
                Throw New Exception(file2 & " doesn't exist")
            End If
            ' FileMode.Open throws if the file was removed after the existence check.
            Dim inStream As New FileStream(file1, FileMode.Open)
            fileBytes = md5Hash.ComputeHash(inStream)
            Dim fileHash1 As String = Convert.ToBase64String(fileBytes)
            inStream.Close()
            inStream = New FileStream(file2, FileMode.Open)
            fileBytes = md5Hash.ComputeHash(inStream)
            Dim fileHash2 As String = Convert.ToBase64String(fileBytes)
            inStream.Close()
            fileBytes = Nothing
            If fileHash1 = fileHash2 Then
                Return True
            End If
        Catch ex As Exception
            ' Errors reach the caller. False means only that both files were read and their
            ' hashes differ.
            Throw ex
        End Try
        Return False
    End Function


#End Region

End Class
