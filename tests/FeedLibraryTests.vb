Imports System.Reflection
Imports System.Windows.Forms
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Foundation.Classes

' The program keeps its paths, feed-library list and selected library in Shared members, which the
' test classes set: they run one after the other.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Feed libraries in the running program: the built-in library beside it (Database/), the list of
''' libraries it loaded at start, and user libraries in a fresh temporary folder, which each test
''' takes off the list again.
''' </summary>
<Collection("Program")>
Public Class FeedLibraryTests
    Implements IDisposable

    Private ReadOnly program As ProgramFixture
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly presenter As New RetrieveFeedLibraryPresenter()
    Private ReadOnly selected As Integer = CommonHelper.SelectedFeedLibrary

    Public Sub New(program As ProgramFixture)
        Me.program = program
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RALRANIX_DB_Global.GetDatabaseList().RemoveAll(Function(d) d.Location.StartsWith(folder))
        CommonHelper.SelectedFeedLibrary = selected
        Directory.Delete(folder, True)
    End Sub

    Private ReadOnly Property BuiltIn As String
        Get
            Return Path.Combine(CommonHelper.path_Dir_InBuiltDatabase, CommonHelper.Master_Database)
        End Get
    End Property

    Private Function Registered(library As String) As ApplicationDatabase
        Return RALRANIX_DB_Global.GetDatabaseList().FirstOrDefault(Function(d) d.Location = library)
    End Function

    ''' <summary>The selected library's rows, read as frmImport and frmFeedLibrary read them.</summary>
    Private Function ReadSelectedLibrary(libraryID As Integer) As DataView
        CommonHelper.SelectedFeedLibrary = libraryID
        Return presenter.GetFeedLibrary("", CommonHelper.GetFeedLibConnString, CommonHelper.GetFeedLibraryTableName).Tables("dsLibraries").DefaultView
    End Function

    Private Function NewFeed(name As String, dm As Decimal, cp As Decimal) As FeedBank
        Dim fb As New FeedBank()
        fb.FeedLibItem = New FeedLibItemCal() With {.FeedID = 40, .FeedName = name, .FeedType = CommonHelper.FeedType_Grain, .DM = dm, .CP = cp, .Ca = 0.625D}
        Return fb
    End Function

    ''' <summary>
    ''' Runs a step that shows dialogs, answered as a user would: Mono's file dialog (a form) opens
    ''' the file's folder, then the file; the table choice takes the given table; a message box its
    ''' default button, its text and title kept in program.Messages. The program's own closer waits
    ''' meanwhile. Clicks are posted, so that what they open is answered in turn.
    ''' </summary>
    Private Sub Answering(file As String, table As String, stepToRun As Action)
        Dim closer As Timer = CType(GetType(ProgramFixture).GetField("closer", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(program), Timer)
        Dim answerer As New Timer With {.Interval = 500}
        Dim ticks As New Dictionary(Of Form, Integer)
        AddHandler answerer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    Dim button As Button = Nothing
                    Select Case f.GetType().Name
                        Case "DialogForm"
                            ' Answered once it has listed its folder, which may be a virtual one.
                            ticks(f) = If(ticks.ContainsKey(f), ticks(f), -1) + 1
                            If ticks(f) = 0 Then Continue For
                            Dim boxes As New List(Of Control)({f})
                            For i As Integer = 0 To Integer.MaxValue
                                If i >= boxes.Count Then Exit For
                                boxes.AddRange(boxes(i).Controls.Cast(Of Control)())
                            Next
                            boxes.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = If(ticks(f) Mod 2 = 1, Path.GetDirectoryName(file), Path.GetFileName(file))
                            button = CType(f.AcceptButton, Button)
                        Case "frmSelectedFeedLibrary"
                            Dim frm As RALRANIX.frmSelectedFeedLibrary = CType(f, RALRANIX.frmSelectedFeedLibrary)
                            frm.dgFeedCollTables.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = table).Cells(1).Value = True
                            button = frm.btnSelect
                        Case "MessageBoxForm"
                            program.Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)) & " " & f.Text)
                            button = CType(f.AcceptButton, Button)
                    End Select
                    If button IsNot Nothing Then f.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
                Next
            End Sub
        closer.Stop()
        answerer.Start()
        Try
            stepToRun()
        Finally
            answerer.Stop()
            closer.Start()
        End Try
    End Sub

    <Fact>
    Public Sub BuiltInLibraryIsReadIntoFeeds()
        Dim rows As DataView = ReadSelectedLibrary(1)
        Assert.Equal(6, rows.Count)
        Dim feed As FeedLibItem = presenter.GetFeedLibraryObject(rows(0))
        Assert.Equal(1, feed.FeedID)
        Assert.Equal("Corn silage, normal", feed.FeedName)
        Assert.Equal(CommonHelper.FeedType_Grain, feed.FeedType)
        Assert.Equal(35D, feed.DM)
        Assert.Equal(8.5D, feed.CP)
        Assert.Equal(0.94D, feed.PAF)
        Assert.Equal(42D, feed.NDF)
        Assert.Equal(2D, feed.SF)
        Assert.Equal(100D, presenter.GetFeedLibraryObject(rows(1)).Purchased)
        For Each row As DataRowView In rows
            Assert.NotNull(presenter.GetFeedLibraryObject(row))
        Next
    End Sub

    <Fact>
    Public Sub ExportedFeedIsReadBackFromTheLibrary()
        ' A user library with the built-in library's table, as the Management dialog registers it.
        Dim library As String = Path.Combine(folder, "My feeds.accdb")
        File.Copy(BuiltIn, library)
        RALRANIX_DB_Global.InsertUserDatabase(library, "My feeds", True, "tblFeedLibrary")

        ' The new row takes the next ID after the library's six feeds.
        Assert.Equal(7, presenter.ExportFeedItem(NewFeed("Barley silage", 42.5D, 17.25D), library, "tblFeedLibrary"))

        Dim rows As DataView = ReadSelectedLibrary(Registered(library).DatabaseID)
        rows.RowFilter = "ID = 7"
        Dim back As FeedLibItem = presenter.GetFeedLibraryObject(rows(0))
        Assert.Equal("Barley silage", back.FeedName)
        Assert.Equal(CommonHelper.FeedType_Grain, back.FeedType)
        Assert.Equal(42.5D, back.DM)
        Assert.Equal(17.25D, back.CP)
        Assert.Equal(0.625D, back.Ca)
        Assert.Equal(0D, back.NDF)
    End Sub

    <Fact>
    Public Sub CreatedLibraryIsRegisteredAndTakesFeeds()
        Dim library As String = Path.Combine(folder, "New feeds.accdb")
        Using parent As New RALRANIX.frmFeedLibraryDatabases()
            Assert.True(New RALRANIX.frmCreateDB(parent).CreateAccessDatabase(library, "New feeds"))
        End Using
        Dim entry As ApplicationDatabase = Registered(library)
        Assert.Equal("New feeds", entry.LibraryName)
        Assert.True(entry.IsOptional)
        Assert.Equal("tblFeeds", entry.TableName)

        ' An empty library: the first exported feed gets ID 1 and reads back whole.
        Assert.Equal(1, presenter.ExportFeedItem(NewFeed("Oat hay", 88D, 9.5D), library, "tblFeeds"))
        Dim rows As DataView = ReadSelectedLibrary(entry.DatabaseID)
        Assert.Equal(1, rows.Count)
        Dim back As FeedLibItem = presenter.GetFeedLibraryObject(rows(0))
        Assert.Equal("Oat hay", back.FeedName)
        Assert.Equal(88D, back.DM)
        Assert.Equal(9.5D, back.CP)
    End Sub

    <Fact>
    Public Sub LibraryIsRegisteredWithItsChosenTableAndRemoved()
        ' Two valid tables, so the user is asked which one; a third library has a foreign column.
        Dim library As String = Path.Combine(folder, "Neighbour feeds.accdb")
        Dim foreign As String = Path.Combine(folder, "Other.accdb")
        Using parent As New RALRANIX.frmFeedLibraryDatabases()
            Dim create As New RALRANIX.frmCreateDB(parent)
            create.CreateAccessDatabase(library, "x")
            create.CreateAccessDatabase(foreign, "y")
        End Using
        RALRANIX_DB_Global.GetDatabaseList().RemoveAll(Function(d) d.Location.StartsWith(folder))
        For Each change As String() In {({library, "CREATE TABLE tblSilages AS SELECT ID, FeedName, DM FROM tblFeeds"}), ({foreign, "ALTER TABLE tblFeeds ADD COLUMN Colour VARCHAR(10)"})}
            Dim conn As New OleDb.OleDbConnection(CommonHelper.Conn_Provider & change(0))
            conn.Open()
            Call New OleDb.OleDbCommand(change(1), conn).ExecuteNonQuery()
            conn.Close()
        Next

        Using frm As New RALRANIX.frmFeedLibraryDatabases()
            frm.Show()
            Answering(library, "tblSilages", AddressOf frm.btnImport.PerformClick)
            Dim entry As ApplicationDatabase = Registered(library)
            Assert.Equal("Neighbour feeds", entry.LibraryName)
            Assert.Equal("tblSilages", entry.TableName)
            Assert.True(entry.IsOptional)

            Answering(foreign, Nothing, AddressOf frm.btnImport.PerformClick)
            Assert.Null(Registered(foreign))
            Assert.Contains("not valid." & Environment.NewLine & "Colour ", program.Messages.Last())

            ' The built-in library is refused; the user library goes, and the list is saved on close.
            Dim rows As List(Of DataGridViewRow) = frm.dgFeedLibraries.Rows.Cast(Of DataGridViewRow)().ToList()
            rows.First(Function(r) CInt(r.Cells("ID").Value) = 1).Cells(0).Value = True
            Answering(Nothing, Nothing, AddressOf frm.btnRemove.PerformClick)
            Assert.Contains("Built-In", program.Messages.Last())
            Assert.NotNull(RALRANIX_DB_Global.GetDatabase(1))

            rows = frm.dgFeedLibraries.Rows.Cast(Of DataGridViewRow)().ToList()
            ' The user library is the last row, selected as a click selects it.
            Assert.Equal(library, CStr(rows.Last().Cells("LibraryLocation").Value))
            frm.dgFeedLibraries.CurrentCell = rows.Last().Cells(0)
            rows.Last().Cells(0).Value = True
            Answering(Nothing, Nothing, AddressOf frm.btnRemove.PerformClick)
            Assert.Null(Registered(library))
            Assert.DoesNotContain(program.Messages, Function(m) m.Contains("Populating"))
            Assert.Equal(RALRANIX_DB_Global.GetDatabaseList().Count, frm.dgFeedLibraries.Rows.Count)
            frm.Close()
        End Using
        Dim saved As String = File.ReadAllText(CommonHelper.path_File_DatabaseData)
        Assert.Contains(CommonHelper.Master_Database, saved)
        Assert.DoesNotContain("Neighbour feeds", saved)
    End Sub

    <Fact>
    Public Sub CompactedLibraryKeepsItsFeeds()
        Dim library As String = Path.Combine(folder, "Old feeds.accdb")
        File.Copy(BuiltIn, library)
        Answering(library, Nothing, AddressOf RALRANIX.My.MyProject.Forms.frmMDI.RepairCompressToolStripMenuItem.PerformClick)
        Assert.Equal("Database was compressed and repaired successfully. Compress & Repair", program.Messages.Last().Trim())
        Dim rows As DataView = presenter.GetFeedLibrary("", CommonHelper.Conn_Provider & library, "tblFeedLibrary").Tables(0).DefaultView
        Assert.Equal(6, rows.Count)
        Assert.Equal("Corn silage, normal", presenter.GetFeedLibraryObject(rows(0)).FeedName)
    End Sub

    ''' <summary>
    ''' File>Import>From CPM-Dairy 3.0.8 on a small ration file: the library's feeds are ranked
    ''' against the chosen imported feed, and Import adds it to the simulation's feeds as the
    ''' closest library feed with the imported values.
    ''' </summary>
    <Fact>
    Public Sub ImportedCPMDairyFeedIsRankedAndAdded()
        Dim file As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "CPMDairy.ssn"))
        Dim frm As RALRANIX.frmImport = Nothing
        Answering(file, Nothing, AddressOf RALRANIX.My.MyProject.Forms.frmMDI.FromCPMDairy308ToolStripMenuItem.PerformClick)
        program.Pump()
        frm = Application.OpenForms.OfType(Of RALRANIX.frmImport)().Single()
        Try
            Assert.Equal({"CornSilage", "SoyMeal", "GrassHay"}, frm.lstBxImpFeeds.Items.Cast(Of String)())
            frm.lstBxImpFeeds.SelectedItem = "SoyMeal"
            program.Pump()
            ' By the summed relative differences over ADIP, ash, CP, DM, EE, lignin, NDF, NDIP and SP.
            Assert.Equal({"Soybean meal, 48% CP", "Corn grain, ground", "Corn silage, normal", "Alfalfa hay, mid bloom", "Grass hay, mature", "Cottonseed, whole with lint"},
                         frm.lstBxRALRANIXFeeds.Items.Cast(Of DataRowView)().Select(Function(r) CStr(r("FeedName"))))

            frm.btnImport.PerformClick()
            program.Pump()
            Dim feed As FeedLibItemCal = RALRANIXGlobal.GetFeedLibraryItemByName("SoyMeal")
            Assert.Equal("Protein concentrate", feed.FeedType)
            Assert.Equal(88.5D, feed.DM)
            Assert.Equal(52D, feed.CP)
            Assert.Equal(410D, feed.FeedPrice)
            Assert.Equal(100D, feed.Purchased)
            RALRANIXGlobal.RemoveFeedItem(CStr(feed.FeedID))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CPMDairyFeedNamesKeepAllTheirWords()
        Dim sample As String = File.ReadAllText(Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "CPMDairy.ssn")))
        CommonHelper.CurrentImportFile = Path.Combine(folder, "Grasses.ssn")
        File.WriteAllText(CommonHelper.CurrentImportFile, sample.Replace("CornSilage", "Grass silage").Replace("GrassHay", "Grass hay"))
        Using frm As New RALRANIX.frmImport()
            ' As the form's Load runs it.
            GetType(RALRANIX.frmImport).GetMethod("frmImport_Load", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
            Assert.Equal({"Grass silage", "SoyMeal", "Grass hay"}, CType(frm.lstBxImpFeeds.DataSource, ArrayList).Cast(Of String)())
        End Using
    End Sub

End Class
