Imports System.Reflection
Imports Xunit.Abstractions
Imports System.Windows.Forms
Imports RALRANIX.ClassDefinitions

<Assembly: TestCollectionOrderer("RALRANIX.Tests.ProgramFirst", "RALRANIX.Tests")>

''' <summary>
''' Starts RALRANIX once for the tests that use its windows, the way its start does: the
''' application's OnCreateMainForm names frmMDI's default instance the main form, which is then
''' shown. The program's own files are looked for beside this test assembly, the user's folders are
''' a temporary folder, and every message box is answered by closing it (its caption and text are
''' kept in Messages).
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Main As Form
    ''' <summary>The simulation the start opened.</summary>
    Public ReadOnly StartFile As String
    Private ReadOnly closer As New Timer With {.Interval = 200}

    Public Sub New()
        TestFolders.UseProgramFilesBesideTests()
        CommonHelper.path_Dir_SimulationFile = Path.Combine(Home, "Simulations")
        CommonHelper.path_Dir_SettingsFile = CommonHelper.path_Dir_SimulationFile
        CommonHelper.path_File_DatabaseData = Path.Combine(Home, "Databases", "Databases.RALRANIX")
        CommonHelper.path_File_SettingsFile = Path.Combine(Home, "Settings", "Settings.RALRANIX")
        CommonHelper.path_Dir_RNSforRScripts = Path.Combine(Home, "Scripts")
        Directory.CreateDirectory(Path.GetDirectoryName(CommonHelper.path_File_SettingsFile))

        AddHandler closer.Tick, AddressOf CloseMessageBoxes
        closer.Start()
        Dim app As Object = Activator.CreateInstance(GetType(RALRANIX.frmMDI).Assembly.GetType("RALRANIX.My.MyApplication"), True)
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Main = CType(app.GetType().GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(app), Form)
        Main.Show()
        Pump()
        StartFile = CommonHelper.CurrentSimulationFile
    End Sub

    ''' <summary>Lets the windows handle what is queued, as the message loop would.</summary>
    Public Sub Pump(Optional ms As Integer = 500)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop While Date.Now < until
    End Sub

    Private Sub CloseMessageBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)) & " " & f.Text)
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
        Pump()
        closer.Stop()
        Directory.Delete(Home, True)
    End Sub

End Class

''' <summary>The program's own files (Data, Database, Languages) as they sit beside the test assembly.</summary>
Public Module TestFolders
    Public Sub UseProgramFilesBesideTests()
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        CommonHelper.path_File_ParametersFile = Path.Combine(bin, "Data", "MasterData.RALRANIX")
        CommonHelper.path_File_TemplateFile = Path.Combine(bin, "Data", "Template.RALRANIX")
        CommonHelper.path_Default_DatabaseData = Path.Combine(bin, "Data", "Databases.RALRANIX")
        CommonHelper.path_Dir_InBuiltDatabase = Path.Combine(bin, "Database") & Path.DirectorySeparatorChar
        CommonHelper.path_Dir_Languages = Path.Combine(bin, "Languages") & Path.DirectorySeparatorChar
    End Sub
End Module

''' <summary>
''' Runs the tests of the started program before the others, which point the shared paths and
''' model elsewhere.
''' </summary>
Public Class ProgramFirst
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(collections As IEnumerable(Of ITestCollection)) As IEnumerable(Of ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(c) If(c.DisplayName = "Program", 0, 1))
    End Function
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
