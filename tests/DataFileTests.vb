Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports RALRANIX.ClassDefinitions

''' <summary>
''' The library's files as the program uses them. The program's own files are looked for beside
''' this test assembly, as they sit beside RALRANIX.exe; the user's folders are a fresh temporary
''' folder for each test.
''' </summary>
Public Class DataFileTests
    Implements IDisposable

    ''' <summary>
    ''' A random name under the temporary folder. xUnit builds a new instance for each test, so each
    ''' test gets its own folder.
    ''' </summary>
    Private ReadOnly home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ''' <summary>
    ''' A Shared constructor runs once, before the first instance is made, so this setup comes ahead
    ''' of every test's constructor.
    ''' </summary>
    Shared Sub New()
        TestFolders.UseProgramFilesBesideTests()
    End Sub

    ''' <summary>
    ''' These CommonHelper paths are Shared, so each test points them at its own folder before it
    ''' runs. CurrentSimulationFile names a file that does not exist yet.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(home)
        CommonHelper.path_Dir_SimulationFile = home
        CommonHelper.path_File_SettingsFile = Path.Combine(home, "Settings.RALRANIX")
        CommonHelper.path_File_DatabaseData = Path.Combine(home, "Databases.RALRANIX")
        CommonHelper.CurrentSimulationFile = Path.Combine(home, "Farm.RALRANIX")
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test; True deletes the folder along with every file the test
    ''' wrote.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(home, True)
    End Sub

    ''' <summary>
    ''' Serializes with the runtime type, so two objects can be compared by their XML text without
    ''' an Equals of their own.
    ''' </summary>
    Private Shared Function ToXml(obj As Object) As String
        Using w As New StringWriter()
            Call New XmlSerializer(obj.GetType()).Serialize(w, obj)
            Return w.ToString()
        End Using
    End Function

    <Fact>
    Public Sub DataFilesAndEnglishStringsAreBesideTheProgram()
        Assert.True(File.Exists(CommonHelper.path_File_ParametersFile))
        Assert.True(File.Exists(CommonHelper.path_File_TemplateFile))
        Assert.True(File.Exists(CommonHelper.path_Default_DatabaseData))
        ' Read the way frmMDI.setCultureInfo opens the language file.
        Dim rm = Resources.ResourceManager.CreateFileBasedResourceManager("RALRANIX.en", CommonHelper.path_Dir_Languages, Nothing)
        ' Two known entries prove the English language file is found and read.
        Assert.Equal("Ruminant Nutrition System", rm.GetString("INFO_APPLICATION_TITLE"))
        Assert.Equal("Save changes to", rm.GetString("INFO_SAVE_CHANGES_TO"))
    End Sub

    <Fact>
    Public Sub NewSimulationFromTheTemplateIsSavedAndLoadedBackEqual()
        ' Without the template GetDefaultSimFilePath shows a message box, which would wait here.
        Assert.True(File.Exists(CommonHelper.path_File_TemplateFile))
        ' No file exists yet in the fresh folder, so the first default name is Untitled1.
        CommonHelper.CurrentSimulationFile = CommonHelper.GetDefaultSimFilePath()
        Assert.Equal(Path.Combine(home, "Untitled1.RALRANIX"), CommonHelper.CurrentSimulationFile)
        ' Empties the shared simulation, so what DeSerializeUserData returns can only come from
        ' the file.
        RALRANIXGlobal.ClearData()
        Dim sim As RALRANIXGlobal = CommonHelper.DeSerializeUserData()
        ' A simulation made from the template takes the current Windows user as the one
        ' responsible and has bacteria parameters filled in.
        Assert.Equal(Environment.UserName, sim.Farm.UserResponsible)
        Assert.NotNull(sim.Parameters.Bacteria)
        sim.Farm.Name = "Hillside"
        Assert.True(CommonHelper.SaveSimulation(CommonHelper.CurrentSimulationFile))
        ' The XML of the data as it was saved becomes the reference for the round trip below.
        Dim saved As String = ToXml(sim)

        RALRANIXGlobal.ClearData()
        Assert.Equal(saved, ToXml(CommonHelper.DeSerializeUserData()))
        ' Untitled1 now exists, so the next default name moves on to Untitled2.
        Assert.Equal(Path.Combine(home, "Untitled2.RALRANIX"), CommonHelper.GetDefaultSimFilePath())

        ' A file whose parameters have no bacteria loads with the master data's parameters.
        Dim xml As New Xml.XmlDocument()
        xml.Load(CommonHelper.CurrentSimulationFile)
        Dim bacteria As Xml.XmlNode = xml.SelectSingleNode("/RALRANIXGlobal/Parameters/Bacteria")
        bacteria.ParentNode.RemoveChild(bacteria)
        xml.Save(CommonHelper.CurrentSimulationFile)
        RALRANIXGlobal.ClearData()
        Assert.NotNull(CommonHelper.DeSerializeUserData().Parameters.Bacteria)
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndReadBack()
        CommonHelper.SerializeInitSettingsData()
        ' Written with no settings of its own, the settings file reads back as English.
        Assert.Equal(CommonHelper.Language_English, CommonHelper.DeSerializeInitSettingsData().UserSettings.Language)

        Dim settings As New RALRANIXSettings(True)
        settings.UserSettings.Language = CommonHelper.Language_Spanish
        settings.UserSettings.AdjFactorTDN = 95
        Assert.True(CommonHelper.SerializeSettingsData(settings))
        ' Replaces the in-memory user settings, so the checks below pass only if the values came
        ' back from the file.
        settings.UserSettings = New UserSettings(True)
        Dim back As RALRANIXSettings = CommonHelper.DeSerializeSettingsData(CommonHelper.CurrentSimulationFile)
        Assert.Equal(CommonHelper.Language_Spanish, back.UserSettings.Language)
        Assert.Equal(95, back.UserSettings.AdjFactorTDN)
    End Sub

    <Fact>
    Public Sub SettingsMadeOnAnotherMachineAreReset()
        Dim settings As New RALRANIXSettings(True)
        settings.UserSettings.AdjFactorTDN = 95
        settings.UserSettings.MacAddress = "0A0B0C0D0E0F"
        CommonHelper.SerializeSettingsData(settings)
        Dim back As RALRANIXSettings = CommonHelper.DeSerializeSettingsData(CommonHelper.CurrentSimulationFile)
        ' Expects the saved 95 back at 100, and the MAC address replaced by FindMACAddress's
        ' value.
        Assert.Equal(100, back.UserSettings.AdjFactorTDN)
        Assert.Equal(back.UserSettings.FindMACAddress(), back.UserSettings.MacAddress)
    End Sub

    <Fact>
    Public Sub MasterDataIsTheProgramsDefaultsAndIsRead()
        Dim shipped As String = CommonHelper.path_File_ParametersFile
        ' Redirects the write to the temporary folder. Finally restores the shared path even if
        ' serializing throws, so no later test reads the temporary file.
        CommonHelper.path_File_ParametersFile = Path.Combine(home, "MasterData.RALRANIX")
        Try
            CommonHelper.RALRANIXDataSet("serialize")
        Finally
            CommonHelper.path_File_ParametersFile = shipped
        End Try
        ' The text written must equal the shipped file exactly, which shows the shipped file is
        ' what the program would write from its defaults.
        Assert.Equal(File.ReadAllText(shipped), File.ReadAllText(Path.Combine(home, "MasterData.RALRANIX")))

        Dim data As RALRANIXData = CommonHelper.RALRANIXDataSet("deserialize")
        Assert.Equal(New String() {"Cattle", "Sheep", "Goats"}, data.DisplayData.GetSpeciesTypes())
    End Sub

    <Fact>
    Public Sub BuiltInFeedLibraryIsFoundInTheDatabaseFolder()
        ' As frmMDI.ValidateRALRANIXFolders does on the first start.
        File.Copy(CommonHelper.path_Default_DatabaseData, CommonHelper.path_File_DatabaseData)
        CommonHelper.DeSerializeAppDBData()
        Dim master As String = CommonHelper.GetMasterDBLocation
        Try
            CommonHelper.SelectedFeedLibrary = 1
            ' Library 1 is the built-in one: provider, then the full path, then an empty password.
            Assert.Equal(CommonHelper.Conn_Provider & master & ";Jet OLEDB:Database Password=;", CommonHelper.GetFeedLibConnString)
            Assert.Equal("tblFeedLibrary", CommonHelper.GetFeedLibraryTableName)
            ' Registered by its full path, as frmMDI does when the list is empty: not prefixed again.
            RALRANIX_DB_Global.InsertUserDatabase(master, "RALRANIX Feed Library", False, "tblFeedLibrary")
            CommonHelper.SelectedFeedLibrary = 2
            ' With the password "pw" the string ends in that password with no trailing semicolon,
            ' and the path appears once, not prefixed again.
            Assert.Equal(CommonHelper.Conn_Provider & master & ";Jet OLEDB:Database Password=pw", CommonHelper.GetFeedLibConnString("pw"))
            Assert.True(CommonHelper.SerializeDBdata())
            Assert.Contains("<Location>" & master & "</Location>", File.ReadAllText(CommonHelper.path_File_DatabaseData))
        Finally
            ' Removes both test entries, the higher number first. SelectedFeedLibrary goes back to
            ' 0 so the shared selection does not carry into another test.
            RALRANIX_DB_Global.RemoveUserDatabase(2)
            RALRANIX_DB_Global.RemoveUserDatabase(1)
            CommonHelper.SelectedFeedLibrary = 0
        End Try
    End Sub

    <Fact>
    Public Sub FeedSetIsExportedAndImported()
        RALRANIXGlobal.ClearData()
        Dim sim As New RALRANIXGlobal()
        sim.Farm = New FarmInfo(True)
        Dim feed As New FeedLibItemCal()
        feed.FeedID = 7
        feed.FeedName = "Corn silage"
        feed.DM = 35.5D
        Dim feeds As New RALRANIXFeeds()
        feeds.Feeds.Add(feed)
        Dim file As String = CommonHelper.SerializeRALRANIXFeedsData(feeds, home)
        ' The export name is the user name followed by "(", inside the folder given.
        Assert.StartsWith(Path.Combine(home, Environment.UserName & "("), file)
        Assert.Equal(ToXml(feeds), ToXml(CommonHelper.DeSerializeRALRANIXFeedsData(file)))
        ' A second export of the same feeds gets another name, so it does not overwrite the first.
        Assert.NotEqual(file, CommonHelper.SerializeRALRANIXFeedsData(feeds, home))
    End Sub

    <Fact>
    Public Sub ADistinctNameForABareFileNameStaysInTheCurrentFolder()
        Dim current As String = Environment.CurrentDirectory
        ' A bare file name resolves against the current directory, which is process-wide; it is
        ' set to home and restored in Finally.
        Environment.CurrentDirectory = home
        Try
            File.WriteAllText("report.txt", "")
            ' "report.txt" exists, so both helpers give "report (1).txt", and the result stays a
            ' bare name with no folder added.
            Assert.Equal("report (1).txt", CommonHelper.getDistinctFilename("report.txt"))
            Assert.Equal("report (1).txt", RNSrVur.frmFilePreview.getDistinctFilename("report.txt"))
        Finally
            Environment.CurrentDirectory = current
        End Try
    End Sub

    <Fact>
    Public Sub CompactPathShortensALongPathToTheWidth()
        Dim sep As Char = Path.DirectorySeparatorChar
        Dim longPath As String = String.Join(sep, {"", "home", "user", "JALNOVIO", "RALRANIX Files", "Simulations", "Untitled1.RALRANIX"})
        Using box As New TextBox()
            Dim shortPath As String = CommonHelper.CompactPath(longPath, 200, box)
            ' At 200 pixels in the box's font, the middle folders become "...", the file name is
            ' kept whole, and the result fits the width.
            Assert.StartsWith(sep & "..." & sep, shortPath)
            Assert.EndsWith(sep & "Untitled1.RALRANIX", shortPath)
            Assert.True(TextRenderer.MeasureText(shortPath, box.Font).Width <= 200)
            ' At 2000 pixels the whole path fits, so it is returned unchanged.
            Assert.Equal(longPath, CommonHelper.CompactPath(longPath, 2000, box))
        End Using
    End Sub

End Class
