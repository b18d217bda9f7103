Imports System
Imports System.Xml.Serialization
Imports System.IO
Imports System.Collections
Imports CryptoRegLib
Imports System.Text
Imports System.Windows.Forms
Imports System.Management
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl


Partial Public Class CommonHelper

#Region "FarmC3 Initializations"

    ''' <summary>
    ''' Loads the simulation in CurrentSimulationFile and repairs what an older or partial file
    ''' lacks before returning it. A missing Bacteria._NFCAmino_N gets a fixed stored value and
    ''' marks the file as a previous version. A missing Farm is created with defaults. Missing
    ''' Parameters, AminoAcids or Bacteria are replaced by the parameters file, and a missing unit
    ''' becomes metric. Any write-back waits for the Finally block.
    ''' </summary>
    Public Shared Function DeSerializeUserData() As RALRANIXGlobal
        Dim objStreamReader As StreamReader = Nothing
        Dim objRALRANIXGlobal As RALRANIXGlobal
        objRALRANIXGlobal = New RALRANIXGlobal()
        Dim objRALRANIXData As RALRANIXData
        Dim saveRequired As Boolean = False
        Try
            ' The False argument turns off byte-order-mark detection, so the reader always decodes
            ' with its default UTF-8 encoding; the same holds for every reader in this file.
            objStreamReader = New StreamReader(CurrentSimulationFile, False)
            Dim x As New XmlSerializer(objRALRANIXGlobal.GetType)
            ' A file whose root element is not a RALRANIXGlobal makes Deserialize throw
            ' InvalidOperationException, which goes on to the caller.
            objRALRANIXGlobal = x.Deserialize(objStreamReader)
            ' This patch runs before the Parameters replacement below, so it only touches Bacteria
            ' that came from the file; a set taken from the parameters file is used as it stands.
            If objRALRANIXGlobal.Parameters IsNot Nothing AndAlso objRALRANIXGlobal.Parameters.Bacteria IsNot Nothing Then
                If objRALRANIXGlobal.Parameters.Bacteria._NFCAmino_N Is Nothing Then
                    objRALRANIXGlobal.Parameters.Bacteria._NFCAmino_N = "TCy6sKFb/6cti/LHmEjNmA=="
                    ' RALRANIXPreviousVersion is shared state that this method sets but never
                    ' clears, and the Finally block reads it to decide on the backup.
                    RALRANIXPreviousVersion = True
                End If
            End If
            ' Farm must be non-null before the Unit check further down, which dereferences it; a
            ' newly created Farm also requests a save.
            If objRALRANIXGlobal.Farm Is Nothing Then
                objRALRANIXGlobal.Farm = New FarmInfo(True)
                saveRequired = True
            End If
            ' The parameters file is read on every load, even when nothing is missing. When that
            ' file is absent the deserialize case returns Nothing, so the replacement below relies
            ' on the file existing.
            objRALRANIXData = RALRANIXDataSet("deserialize")
            ' OrElse short-circuits, so AminoAcids and Bacteria are read only once Parameters is
            ' known to exist. If any one of them is missing, the whole Parameters object is
            ' swapped, which discards the parts the file did hold.
            If objRALRANIXGlobal.Parameters Is Nothing OrElse objRALRANIXGlobal.Parameters.AminoAcids Is Nothing OrElse objRALRANIXGlobal.Parameters.Bacteria Is Nothing Then
                objRALRANIXGlobal.Parameters = objRALRANIXData.Parameters
                saveRequired = True
            End If
            ' Missing FileProperties are not filled in here; they only cause the file to be
            ' rewritten.
            If objRALRANIXGlobal.FileProperties Is Nothing Then
                saveRequired = True
            End If
            ' A missing unit is set in memory only and does not by itself request a save.
            If objRALRANIXGlobal.Farm.Unit Is Nothing Then
                objRALRANIXGlobal.Farm.Unit = Unit_Metric
            End If
            Return objRALRANIXGlobal
        Catch ex As Exception
            Throw ex
        Finally
            ' Saving waits until the reader is closed, because SaveSimulation writes the same file
            ' and the open reader would keep it locked. This block runs after success and failure
            ' alike, but only once the reader was opened.
            If Not objStreamReader Is Nothing Then
                objStreamReader.Close()
                If RALRANIXPreviousVersion = True Then
                    ' For "herd.xml" the backup name is "herd.bak"; getDistinctFilename is given
                    ' that name, and the copy overwrites any file carrying the name it returns.
                    Dim backupFileName As String = Path.ChangeExtension(CurrentSimulationFile, ".bak")
                    File.Copy(CurrentSimulationFile, getDistinctFilename(backupFileName), True)
                    SaveSimulation(CurrentSimulationFile)
                    ' Clearing the flag keeps the general save below from writing the file a
                    ' second time.
                    saveRequired = False
                End If
                If saveRequired = True Then
                    SaveSimulation(CurrentSimulationFile)
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Writes the settings as XML to the simulation path with "S" appended, so "herd.xml" keeps its
    ''' settings in "herd.xmlS", the name DeSerializeSettingsData reads. The argument is never
    ''' reassigned, and because every failure is rethrown the method never returns False.
    ''' </summary>
    Public Shared Function SerializeSettingsData(ByRef objSettings As RALRANIXSettings) As Boolean

        Dim objStreamWriter As StreamWriter = Nothing

        Try
            If Not File.Exists(CurrentSimulationFile & "S") Then 'Serialize data to XML file
                objStreamWriter = New StreamWriter(CurrentSimulationFile & "S", False)
                Dim x As New XmlSerializer(objSettings.GetType)
                x.Serialize(objStreamWriter, objSettings)
            Else 'remove readonly attribute
                ' An existing file first has its attributes reset to Normal, which clears a
                ' read-only flag that would make opening it for writing fail. Apart from that
                ' step, both branches write the same way, truncating any earlier content.
                File.SetAttributes(CurrentSimulationFile & "S", FileAttributes.Normal)
                'serialize object and write to xml file
                objStreamWriter = New StreamWriter(CurrentSimulationFile & "S", False)
                Dim x As New XmlSerializer(objSettings.GetType)
                x.Serialize(objStreamWriter, objSettings)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing here, on success or failure, also flushes the serialized XML to disk.
            If Not objStreamWriter Is Nothing Then objStreamWriter.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the application-wide settings file at path_File_SettingsFile. A missing file is
    ''' created from RALRANIXSettings(True). An existing file is overwritten with an object from the
    ''' parameterless constructor, and its current contents are never read, so a call resets the
    ''' file rather than updating it.
    ''' </summary>
    Public Shared Sub SerializeInitSettingsData()
        'Create an instance to store serialize data
        Dim objStreamWriter As StreamWriter = Nothing
        Try
            If File.Exists(path_File_SettingsFile) = False Then
                Dim objRALRANIXSettings As RALRANIXSettings = New RALRANIXSettings(True)
                'serialize object and write to xml file
                objStreamWriter = New StreamWriter(path_File_SettingsFile, False)
                Dim x As New XmlSerializer(objRALRANIXSettings.GetType)
                x.Serialize(objStreamWriter, objRALRANIXSettings)
            Else
                Dim objRALRANIXSettings As RALRANIXSettings = New RALRANIXSettings()
                File.SetAttributes(path_File_SettingsFile, FileAttributes.Normal)
                objStreamWriter = New StreamWriter(path_File_SettingsFile, False)
                Dim x As New XmlSerializer(objRALRANIXSettings.GetType)
                x.Serialize(objStreamWriter, objRALRANIXSettings)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If Not objStreamWriter Is Nothing Then
                objStreamWriter.Close()

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads the per-simulation settings that SerializeSettingsData writes, from fileName with "S"
    ''' appended. When no such file exists, a RALRANIXSettings from the parameterless constructor is
    ''' returned.
    ''' </summary>
    Public Shared Function DeSerializeSettingsData(ByVal fileName As String) As RALRANIXSettings

        Dim objStreamReader As StreamReader = Nothing
        Dim objRALRANIXSettings As New RALRANIXSettings()
        Try
            If File.Exists(fileName & "S") Then
                objStreamReader = New StreamReader(fileName & "S", False)
                Dim x As New XmlSerializer(objRALRANIXSettings.GetType)
                objRALRANIXSettings = x.Deserialize(objStreamReader)
                ' Settings are bound to the machine. When the stored MacAddress differs from what
                ' FindMACAddress reports now, the loaded values are dropped and replaced by
                ' RALRANIXSettings(True), so a simulation copied to another computer loses its
                ' settings.
                If Not objRALRANIXSettings.UserSettings.MacAddress = objRALRANIXSettings.UserSettings.FindMACAddress() Then
                    objRALRANIXSettings = New RALRANIXSettings(True)
                End If
            End If
            ' Comparing with Nothing matches the type's default value, so an unset AdjFactorTDN
            ' becomes 100; this applies to the fallback objects built above as well.
            If objRALRANIXSettings.UserSettings.AdjFactorTDN = Nothing Then objRALRANIXSettings.UserSettings.AdjFactorTDN = 100
            Return objRALRANIXSettings
        Catch ex As Exception
            Throw ex
        Finally
            If Not objStreamReader Is Nothing Then
                objStreamReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Follows the same rules as DeSerializeSettingsData, but for the application-wide file that
    ''' SerializeInitSettingsData writes. A missing file yields parameterless defaults, a MAC
    ''' mismatch yields RALRANIXSettings(True), and a default AdjFactorTDN becomes 100.
    ''' </summary>
    Public Shared Function DeSerializeInitSettingsData() As RALRANIXSettings
        'Create an instance to store serialize data
        Dim objStreamReader As StreamReader = Nothing
        'open the file and read back into the object
        Dim objRALRANIXSettings As New RALRANIXSettings()
        Try
            If File.Exists(path_File_SettingsFile) = True Then
                objStreamReader = New StreamReader(path_File_SettingsFile, False)
                Dim x As New XmlSerializer(objRALRANIXSettings.GetType)
                objRALRANIXSettings = x.Deserialize(objStreamReader)
                If Not objRALRANIXSettings.UserSettings.MacAddress = objRALRANIXSettings.UserSettings.FindMACAddress() Then
                    objRALRANIXSettings = New RALRANIXSettings(True)
                End If
            End If
            If objRALRANIXSettings.UserSettings.AdjFactorTDN = Nothing Then objRALRANIXSettings.UserSettings.AdjFactorTDN = 100
            Return objRALRANIXSettings
        Catch ex As Exception
            Throw ex
        Finally
            If Not objStreamReader Is Nothing Then
                objStreamReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Loads the library catalogue from path_File_DatabaseData, the path GetDBXMlFileLocation
    ''' exposes. There is no existence check, so a missing file makes the StreamReader constructor
    ''' throw, and that exception reaches the caller.
    ''' </summary>
    Public Shared Function DeSerializeAppDBData() As RALRANIX_DB_Global
        'Create an instance to store serialize data
        Dim objStreamReader As StreamReader = Nothing
        'open the file and read back into the object
        Dim objRNSDBGlobal As New RALRANIX_DB_Global()
        Try
            objStreamReader = New StreamReader(path_File_DatabaseData, False)
            Dim x As New XmlSerializer(objRNSDBGlobal.GetType)
            objRNSDBGlobal = x.Deserialize(objStreamReader)
            Return objRNSDBGlobal
        Catch ex As Exception
            Throw ex
        Finally
            If Not objStreamReader Is Nothing Then
                objStreamReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Handles both directions for the parameters file, chosen by the operation string. "serialize"
    ''' writes a fresh RALRANIXData(True) over path_File_ParametersFile and returns it.
    ''' "deserialize" returns the file's contents, or Nothing when the file is absent. Any other
    ''' string writes nothing and returns an empty RALRANIXData(False).
    ''' </summary>
    Public Shared Function RALRANIXDataSet(ByVal operation As String) As RALRANIXData
        'Create an instance to store serialize data
        Dim objStreamWriter As StreamWriter = Nothing
        Dim objStreamReader As StreamReader = Nothing
        Dim objRALRANIXData As New RALRANIXData(False)
        Try
            Dim x As XmlSerializer
            Select Case operation
                Case "serialize"
                    objRALRANIXData = New RALRANIXData(True)
                    ' Attributes are reset only when the file exists, because SetAttributes on a
                    ' missing file would throw. On an existing file the reset clears a read-only
                    ' flag.
                    If File.Exists(path_File_ParametersFile) Then File.SetAttributes(path_File_ParametersFile, FileAttributes.Normal)
                    objStreamWriter = New StreamWriter(path_File_ParametersFile, False)
                    x = New XmlSerializer(objRALRANIXData.GetType)
                    x.Serialize(objStreamWriter, objRALRANIXData)
                Case "deserialize"
                    If Not File.Exists(path_File_ParametersFile) Then
                        objRALRANIXData = Nothing
                        Return objRALRANIXData
                    End If
                    objStreamReader = New StreamReader(path_File_ParametersFile, False)
                    x = New XmlSerializer(objRALRANIXData.GetType)
                    objRALRANIXData = x.Deserialize(objStreamReader)
            End Select
        Catch ex As Exception
            Throw ex
        Finally
            ' A call opens at most one of the two streams, and each is closed on its own, so the
            ' one block cleans up either case, including the early Return above.
            If Not objStreamWriter Is Nothing Then
                objStreamWriter.Close()
            End If
            If Not objStreamReader Is Nothing Then
                objStreamReader.Close()
            End If
        End Try
        Return objRALRANIXData
    End Function

#End Region

#Region "RALRANIX APP 3.0 code"


    Shared Function VerifyGlobalEditPermissions(ByVal passCode As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Starts xdg-open with "." as its argument and Location as the working directory, so the
    ''' relative path resolves to Location. The process is started and not waited for.
    ''' </summary>
    Public Shared Sub OpenFolder(ByVal Location As String)
        Dim explorerProcess As New Process
        explorerProcess.StartInfo.FileName = "xdg-open"
        explorerProcess.StartInfo.Arguments = "."
        explorerProcess.StartInfo.WorkingDirectory = Location
        explorerProcess.Start()
    End Sub

    ''' <summary>
    ''' This is the same file that DeSerializeAppDBData reads.
    ''' </summary>
    Public Shared ReadOnly Property GetDBXMlFileLocation() As String
        Get
            Return path_File_DatabaseData
        End Get
    End Property

    ''' <summary>
    ''' Builds an OLE DB connection string for a library inside the built-in database folder. Folder
    ''' and name are joined by plain concatenation, so path_Dir_InBuiltDatabase must end with a
    ''' separator. For "Feeds.mdb" the result is Conn_Provider, the folder, "Feeds.mdb", then ";Jet
    ''' OLEDB:Database Password=", the decrypted password and ";".
    ''' </summary>
    Public Shared Function GetConnectionString(ByVal libraryName As String) As String
        Dim objClsCrypto = New clsCrypto()
        Dim Password As String = objClsCrypto.StringDecrypt("", Keytext)
        'Here we are adding connection string of available libraries which are not optional
        Dim strfilepassword As String = "Jet OLEDB:Database Password=" & Password & ";"
        libraryName = path_Dir_InBuiltDatabase & libraryName
        Return Conn_Provider & libraryName & ";" & strfilepassword
    End Function

    ''' <summary>
    ''' Uses the same concatenation as GetConnectionString, so it names the file that
    ''' GetConnectionString(Master_Database) connects to.
    ''' </summary>
    Public Shared ReadOnly Property GetMasterDBLocation() As String
        Get
            Return path_Dir_InBuiltDatabase & Master_Database
        End Get
    End Property

    ''' <summary>
    ''' Shared selection read by the feed-library getters below. A value of 0 means no library is
    ''' selected, and those getters then return the cached connection string unchanged.
    ''' </summary>
    Public Shared Property SelectedFeedLibrary As Integer
        Get
            Return _SelectedFeedLibrary
        End Get
        Set(ByVal value As Integer)
            _SelectedFeedLibrary = value
        End Set
    End Property

    Public Shared Property SelectedFeedIndex As Integer
        Get
            Return _SelectedFeedIndex
        End Get
        Set(ByVal value As Integer)
            _SelectedFeedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the connection string for the selected feed library and caches it in
    ''' _Connection_String. As a side effect it records the library's table name in
    ''' _Feed_Library_Table_Name. With no selection, or when the lookup throws, the previously
    ''' cached string comes back, and it may belong to an earlier selection. The password is
    ''' decrypted outside the Try, so a failure there still reaches the caller.
    ''' </summary>
    Public Shared ReadOnly Property GetFeedLibConnString() As String
        Get
            Dim strdblocation = ""
            Dim objClsCrypto = New clsCrypto()
            Dim Password As String = objClsCrypto.StringDecrypt("", Keytext)
            Dim strfilepassword As String = "Jet OLEDB:Database Password=" & Password & ";"
            Try
                'Check weather selected library is empty if so return default master db connection
                If SelectedFeedLibrary <> 0 Then
                    Dim libInfo As ApplicationDatabase = RALRANIX_DB_Global.GetDatabase(SelectedFeedLibrary)
                    strdblocation = libInfo.Location
                    _Feed_Library_Table_Name = libInfo.TableName
                    ' A non-optional library's Location is relative to the built-in folder, and
                    ' Path.Combine supplies the separator; a rooted Location comes back from
                    ' Path.Combine unchanged. An optional library's Location is used as a full
                    ' path on its own, and it is returned through the final Return.
                    If Not libInfo.IsOptional Then 'If library is non optional append value to master db location 
                        _Connection_String = Conn_Provider & Path.Combine(path_Dir_InBuiltDatabase, strdblocation) & ";" & strfilepassword
                        Return _Connection_String
                    Else 'Else append value to located location pointed in tbl_DatabaseInfo for the selected value
                        _Connection_String = Conn_Provider & strdblocation & ";" & strfilepassword
                    End If
                End If
            Catch ex As Exception
                'Do nothing except passing the value
            End Try

            'Here we set the previously stored selected connection string values
            Return _Connection_String
        End Get
    End Property


    ''' <summary>
    ''' Works like the parameterless getter, except that the caller supplies the password and it is
    ''' appended without a trailing ";". A blank Location falls back to
    ''' GetConnectionString(Master_Database). That call uses the decrypted password instead of this
    ''' one and leaves _Connection_String untouched.
    ''' </summary>
    Public Shared ReadOnly Property GetFeedLibConnString(ByVal Password As String) As String
        Get
            Dim strdblocation = ""
            Dim libInfo As ApplicationDatabase

            Try
                'Check weather selected library is empty if so return default master db connection
                If SelectedFeedLibrary <> 0 Then
                    libInfo = RALRANIX_DB_Global.GetDatabase(SelectedFeedLibrary)
                    strdblocation = libInfo.Location
                    ' The table name is recorded before the blank-Location check, so it changes
                    ' even when the master database connection is returned.
                    _Feed_Library_Table_Name = libInfo.TableName
                    If Trim(strdblocation).Equals(String.Empty) Then
                        Return GetConnectionString(Master_Database)
                    End If

                    If Not libInfo.IsOptional Then 'If library is non optional append value to master db location
                        _Connection_String = Conn_Provider & Path.Combine(path_Dir_InBuiltDatabase, strdblocation) & ";Jet OLEDB:Database Password=" & Password
                        Return _Connection_String
                    Else 'Else append value to located location pointed in tbl_DatabaseInfo for the selected value
                        _Connection_String = Conn_Provider & strdblocation & ";Jet OLEDB:Database Password=" & Password
                    End If
                End If
            Catch ex As Exception
                'Do nothing except passing the value
            End Try

            'Here we set the previously stored selected connection string values
            Return _Connection_String
        End Get
    End Property

    ''' <summary>
    ''' Fills the cached table name lazily. VB's Trim turns Nothing into an empty string, so a null
    ''' name and a blank name both trigger a lookup for the current SelectedFeedLibrary. A non-blank
    ''' name is returned as it is until a GetFeedLibConnString getter overwrites it, and failed
    ''' lookups are swallowed, keeping the old value.
    ''' </summary>
    Public Shared ReadOnly Property GetFeedLibraryTableName As String
        Get
            Try
                If Trim(_Feed_Library_Table_Name).Equals(String.Empty) Then
                    _Feed_Library_Table_Name = RALRANIX_DB_Global.GetDatabase(SelectedFeedLibrary).TableName
                End If
            Catch ex As Exception
                'Do nothing except passing the value
            End Try
            Return _Feed_Library_Table_Name
        End Get
    End Property

    ''' <summary>
    ''' Serializes any object to an XML string through an in-memory UTF-16 stream. The bytes are
    ''' read back from position 0, decoded with UnicodeEncoding and trimmed. Any exception yields an
    ''' empty string instead of propagating.
    ''' </summary>
    Private Function GetXMLData(ByVal xmlObject As Object) As String
        Dim fileStream As MemoryStream = Nothing
        Dim writer As TextWriter = Nothing
        Try
            'create new MemoryStream object
            fileStream = New MemoryStream
            'create new instance of a Textwriter
            writer = New StreamWriter(fileStream, Encoding.Unicode)
            'create instance of XmlSerializer object
            Dim x As New XmlSerializer(xmlObject.GetType)
            'serialize the object
            x.Serialize(writer, xmlObject)
            'Now we get the serialized data in a byte array, decode it into a string and return it
            Dim size As Integer = CType(fileStream.Length, Integer)
            ' The length is cast to Integer, so a stream longer than Integer.MaxValue bytes makes
            ' CType throw, and the Catch turns that into an empty string.
            Dim bytesInStream As Byte() = New Byte(size - 1) {}
            fileStream.Seek(0, SeekOrigin.Begin)
            fileStream.Read(bytesInStream, 0, size)
            Return (New UnicodeEncoding().GetString(bytesInStream)).Trim
        Catch ex As Exception
            Return String.Empty
        Finally
            'Make sure that the fileStream are closed when the control exits from this method
            If Not fileStream Is Nothing Then
                fileStream.Close()
            End If

            If Not writer Is Nothing Then
                writer.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns the feed-library column names in a fixed order, filling the shared list on first
    ''' use. Every call hands back the same ArrayList instance, so a caller that changes it changes
    ''' it for everyone, and a list a caller emptied is refilled on the next call.
    ''' </summary>
    Public Shared ReadOnly Property GetFeedLibraryColumnList() As ArrayList
        Get
            If _arr_FeedLib_Col_List.Count = 0 Then
                _arr_FeedLib_Col_List.Add("ID")
                _arr_FeedLib_Col_List.Add("FeedName")
                _arr_FeedLib_Col_List.Add("FeedType")
                _arr_FeedLib_Col_List.Add("FeedPrice")
                _arr_FeedLib_Col_List.Add("DM")
                _arr_FeedLib_Col_List.Add("Concentrate")
                _arr_FeedLib_Col_List.Add("Forage")
                _arr_FeedLib_Col_List.Add("Purchased")
                _arr_FeedLib_Col_List.Add("TDN_1x")
                _arr_FeedLib_Col_List.Add("NEm_Beef")
                _arr_FeedLib_Col_List.Add("NEg_Beef")
                _arr_FeedLib_Col_List.Add("NEl_Beef")
                _arr_FeedLib_Col_List.Add("NEm_Dairy")
                _arr_FeedLib_Col_List.Add("NEg_Dairy")
                _arr_FeedLib_Col_List.Add("NEl_Dairy")
                _arr_FeedLib_Col_List.Add("NEm_Sheep")
                _arr_FeedLib_Col_List.Add("NEg_Sheep")
                _arr_FeedLib_Col_List.Add("NEl_Sheep")
                _arr_FeedLib_Col_List.Add("NEm_Goats")
                _arr_FeedLib_Col_List.Add("NEg_Goats")
                _arr_FeedLib_Col_List.Add("NEl_Goats")
                _arr_FeedLib_Col_List.Add("PAF")
                _arr_FeedLib_Col_List.Add("Phi")
                _arr_FeedLib_Col_List.Add("CPD")
                _arr_FeedLib_Col_List.Add("EED")
                _arr_FeedLib_Col_List.Add("RUP_1x")
                _arr_FeedLib_Col_List.Add("CP")
                _arr_FeedLib_Col_List.Add("SP")
                _arr_FeedLib_Col_List.Add("NPN")
                _arr_FeedLib_Col_List.Add("NDIP")
                _arr_FeedLib_Col_List.Add("ADIP")
                ' The four protein _kd entries and the four _ID entries follow the same A, B1, B2,
                ' B3 order; the carbohydrate _kd and _ID groups below repeat the A1 to B3 order
                ' the same way.
                _arr_FeedLib_Col_List.Add("Prot_A_kd")
                _arr_FeedLib_Col_List.Add("Prot_B1_kd")
                _arr_FeedLib_Col_List.Add("Prot_B2_kd")
                _arr_FeedLib_Col_List.Add("Prot_B3_kd")
                _arr_FeedLib_Col_List.Add("Prot_A_ID")
                _arr_FeedLib_Col_List.Add("Prot_B1_ID")
                _arr_FeedLib_Col_List.Add("Prot_B2_ID")
                _arr_FeedLib_Col_List.Add("Prot_B3_ID")
                _arr_FeedLib_Col_List.Add("Met")
                _arr_FeedLib_Col_List.Add("Lys")
                _arr_FeedLib_Col_List.Add("Arg")
                _arr_FeedLib_Col_List.Add("Thr")
                _arr_FeedLib_Col_List.Add("Leu")
                _arr_FeedLib_Col_List.Add("Ile")
                _arr_FeedLib_Col_List.Add("Val")
                _arr_FeedLib_Col_List.Add("His")
                _arr_FeedLib_Col_List.Add("Phe")
                _arr_FeedLib_Col_List.Add("Trp")
                _arr_FeedLib_Col_List.Add("Leu_CP")
                _arr_FeedLib_Col_List.Add("Ile_CP")
                _arr_FeedLib_Col_List.Add("Val_CP")
                _arr_FeedLib_Col_List.Add("Acetic")
                _arr_FeedLib_Col_List.Add("Propionic")
                _arr_FeedLib_Col_List.Add("Butyric")
                _arr_FeedLib_Col_List.Add("Lactic")
                _arr_FeedLib_Col_List.Add("OtherOA")
                _arr_FeedLib_Col_List.Add("Sugars")
                _arr_FeedLib_Col_List.Add("Starch")
                _arr_FeedLib_Col_List.Add("SF")
                _arr_FeedLib_Col_List.Add("NFC")
                _arr_FeedLib_Col_List.Add("NDF")
                _arr_FeedLib_Col_List.Add("ADF")
                _arr_FeedLib_Col_List.Add("Lignin")
                _arr_FeedLib_Col_List.Add("peNDF")
                _arr_FeedLib_Col_List.Add("CHO_A1_kd")
                _arr_FeedLib_Col_List.Add("CHO_A2_kd")
                _arr_FeedLib_Col_List.Add("CHO_A3_kd")
                _arr_FeedLib_Col_List.Add("CHO_A4_kd")
                _arr_FeedLib_Col_List.Add("CHO_B1_kd")
                _arr_FeedLib_Col_List.Add("CHO_B2_kd")
                _arr_FeedLib_Col_List.Add("CHO_B3_kd")
                _arr_FeedLib_Col_List.Add("CHO_A1_ID")
                _arr_FeedLib_Col_List.Add("CHO_A2_ID")
                _arr_FeedLib_Col_List.Add("CHO_A3_ID")
                _arr_FeedLib_Col_List.Add("CHO_A4_ID")
                _arr_FeedLib_Col_List.Add("CHO_B1_ID")
                _arr_FeedLib_Col_List.Add("CHO_B2_ID")
                _arr_FeedLib_Col_List.Add("CHO_B3_ID")
                _arr_FeedLib_Col_List.Add("EE")
                _arr_FeedLib_Col_List.Add("TFA")
                _arr_FeedLib_Col_List.Add("Glycerol")
                _arr_FeedLib_Col_List.Add("Pigment")
                _arr_FeedLib_Col_List.Add("C12_0")
                _arr_FeedLib_Col_List.Add("C14_0")
                _arr_FeedLib_Col_List.Add("C16_0")
                _arr_FeedLib_Col_List.Add("C16_1")
                _arr_FeedLib_Col_List.Add("C18_0")
                _arr_FeedLib_Col_List.Add("C18_1_t")
                _arr_FeedLib_Col_List.Add("C18_1_c")
                _arr_FeedLib_Col_List.Add("C18_2")
                _arr_FeedLib_Col_List.Add("C18_3")
                _arr_FeedLib_Col_List.Add("OtherLipids")
                _arr_FeedLib_Col_List.Add("LipolysisRate")
                _arr_FeedLib_Col_List.Add("AdjFactor")
                _arr_FeedLib_Col_List.Add("EE_ID")
                ' The fatty-acid _ID entries, and after them the NL_ID entries, follow the same
                ' order as the fatty-acid columns from C12_0 to OtherLipids.
                _arr_FeedLib_Col_List.Add("C12_0_ID")
                _arr_FeedLib_Col_List.Add("C14_0_ID")
                _arr_FeedLib_Col_List.Add("C16_0_ID")
                _arr_FeedLib_Col_List.Add("C16_1_ID")
                _arr_FeedLib_Col_List.Add("C18_0_ID")
                _arr_FeedLib_Col_List.Add("C18_1_t_ID")
                _arr_FeedLib_Col_List.Add("C18_1_c_ID")
                _arr_FeedLib_Col_List.Add("C18_2_ID")
                _arr_FeedLib_Col_List.Add("C18_3_ID")
                _arr_FeedLib_Col_List.Add("OtherLipids_ID")
                _arr_FeedLib_Col_List.Add("C12_0NL_ID")
                _arr_FeedLib_Col_List.Add("C14_0NL_ID")
                _arr_FeedLib_Col_List.Add("C16_0NL_ID")
                _arr_FeedLib_Col_List.Add("C16_1NL_ID")
                _arr_FeedLib_Col_List.Add("C18_0NL_ID")
                _arr_FeedLib_Col_List.Add("C18_1_tNL_ID")
                _arr_FeedLib_Col_List.Add("C18_1_cNL_ID")
                _arr_FeedLib_Col_List.Add("C18_2NL_ID")
                _arr_FeedLib_Col_List.Add("C18_3NL_ID")
                _arr_FeedLib_Col_List.Add("OtherLipidsNL_ID")
                _arr_FeedLib_Col_List.Add("Ash")
                _arr_FeedLib_Col_List.Add("Ca")
                _arr_FeedLib_Col_List.Add("P")
                _arr_FeedLib_Col_List.Add("Mg")
                _arr_FeedLib_Col_List.Add("K")
                _arr_FeedLib_Col_List.Add("S")
                _arr_FeedLib_Col_List.Add("Cl")
                _arr_FeedLib_Col_List.Add("Na")
                _arr_FeedLib_Col_List.Add("Fe")
                _arr_FeedLib_Col_List.Add("Zn")
                _arr_FeedLib_Col_List.Add("Cu")
                _arr_FeedLib_Col_List.Add("Mn")
                _arr_FeedLib_Col_List.Add("Se")
                _arr_FeedLib_Col_List.Add("Co")
                _arr_FeedLib_Col_List.Add("I")
                _arr_FeedLib_Col_List.Add("Cr")
                _arr_FeedLib_Col_List.Add("VitA")
                _arr_FeedLib_Col_List.Add("VitD")
                _arr_FeedLib_Col_List.Add("VitE")
                _arr_FeedLib_Col_List.Add("Ash_ID")
                ' Each _BioAvail entry follows the mineral and vitamin columns above in the same
                ' order, Ca through VitE, with Ash_ID between the two groups.
                _arr_FeedLib_Col_List.Add("Ca_BioAvail")
                _arr_FeedLib_Col_List.Add("P_BioAvail")
                _arr_FeedLib_Col_List.Add("Mg_BioAvail")
                _arr_FeedLib_Col_List.Add("K_BioAvail")
                _arr_FeedLib_Col_List.Add("S_BioAvail")
                _arr_FeedLib_Col_List.Add("Cl_BioAvail")
                _arr_FeedLib_Col_List.Add("Na_BioAvail")
                _arr_FeedLib_Col_List.Add("Fe_BioAvail")
                _arr_FeedLib_Col_List.Add("Zn_BioAvail")
                _arr_FeedLib_Col_List.Add("Cu_BioAvail")
                _arr_FeedLib_Col_List.Add("Mn_BioAvail")
                _arr_FeedLib_Col_List.Add("Se_BioAvail")
                _arr_FeedLib_Col_List.Add("Co_BioAvail")
                _arr_FeedLib_Col_List.Add("I_BioAvail")
                _arr_FeedLib_Col_List.Add("Cr_BioAvail")
                _arr_FeedLib_Col_List.Add("VitA_BioAvail")
                _arr_FeedLib_Col_List.Add("VitD_BioAvail")
                _arr_FeedLib_Col_List.Add("VitE_BioAvail")
                _arr_FeedLib_Col_List.Add("TCT")
                _arr_FeedLib_Col_List.Add("SCT")
                _arr_FeedLib_Col_List.Add("PCT")
                _arr_FeedLib_Col_List.Add("FCT")
                _arr_FeedLib_Col_List.Add("Alkaloids")
                _arr_FeedLib_Col_List.Add("Terpenoids")
                _arr_FeedLib_Col_List.Add("ODC")
            End If
            Return _arr_FeedLib_Col_List
        End Get
    End Property

    ''' <summary>
    ''' Only FeedName and FeedType count as text, so every other column from
    ''' GetFeedLibraryColumnList is treated as non-text. String.Equals is an ordinal, case-sensitive
    ''' match, so "feedname" is not text, and a Nothing colName throws NullReferenceException.
    ''' </summary>
    Public Shared ReadOnly Property IsColumnTypeText(ByVal colName As String) As Boolean
        Get
            If colName.Equals("FeedName") Or colName.Equals("FeedType") Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

#End Region

End Class
