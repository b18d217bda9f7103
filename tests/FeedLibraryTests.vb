Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Foundation.Classes

' The program keeps its paths, feed-library list and selected library in Shared members, which the
' test classes set: they run one after the other.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Feed libraries as the program reads and writes them: the built-in library beside the program
''' (Database/), the list of libraries as frmMDI loads it on start, user libraries in a fresh
''' temporary folder.
''' </summary>
Public Class FeedLibraryTests
    Implements IDisposable

    Private ReadOnly home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly presenter As New RetrieveFeedLibraryPresenter()

    Public Sub New()
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
        Directory.CreateDirectory(home)
        CommonHelper.path_Dir_InBuiltDatabase = Path.Combine(bin, "Database") & Path.DirectorySeparatorChar
        CommonHelper.path_File_DatabaseData = Path.Combine(home, "Databases.RALRANIX")
        ' As frmMDI sets it when it finds the Access engine.
        CommonHelper.Conn_Provider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="
        File.Copy(Path.Combine(bin, "Data", "Databases.RALRANIX"), CommonHelper.path_File_DatabaseData)
        CommonHelper.DeSerializeAppDBData()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RALRANIX_DB_Global.GetDatabaseList().Clear()
        CommonHelper.SelectedFeedLibrary = 0
        Directory.Delete(home, True)
    End Sub

    ''' <summary>The selected library's rows, read as frmImport reads them.</summary>
    Private Function ReadSelectedLibrary(libraryID As Integer) As DataView
        CommonHelper.SelectedFeedLibrary = libraryID
        Return presenter.GetFeedLibrary("", CommonHelper.GetFeedLibConnString, CommonHelper.GetFeedLibraryTableName).Tables("dsLibraries").DefaultView
    End Function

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
        For Each row As DataRowView In rows
            Assert.NotNull(presenter.GetFeedLibraryObject(row))
        Next
    End Sub

    <Fact>
    Public Sub ExportedFeedIsReadBackFromTheLibrary()
        ' A user library with the built-in library's table, as the Management dialog registers it.
        Dim library As String = Path.Combine(home, "My feeds.accdb")
        File.Copy(Path.Combine(CommonHelper.path_Dir_InBuiltDatabase, CommonHelper.Master_Database), library)
        RALRANIX_DB_Global.InsertUserDatabase(library, "My feeds", True, "tblFeedLibrary")

        Dim fb As New FeedBank()
        fb.FeedLibItem = New FeedLibItemCal()
        fb.FeedLibItem.FeedID = 40
        fb.FeedLibItem.FeedName = "Barley silage"
        fb.FeedLibItem.FeedType = CommonHelper.FeedType_Grain
        fb.FeedLibItem.DM = 42.5D
        fb.FeedLibItem.CP = 17.25D
        fb.FeedLibItem.Ca = 0.625D
        ' The new row takes the next ID after the library's six feeds.
        Assert.Equal(7, presenter.ExportFeedItem(fb, library, "tblFeedLibrary"))

        Dim rows As DataView = ReadSelectedLibrary(2)
        rows.RowFilter = "ID = 7"
        Dim back As FeedLibItem = presenter.GetFeedLibraryObject(rows(0))
        Assert.Equal("Barley silage", back.FeedName)
        Assert.Equal(CommonHelper.FeedType_Grain, back.FeedType)
        Assert.Equal(42.5D, back.DM)
        Assert.Equal(17.25D, back.CP)
        Assert.Equal(0.625D, back.Ca)
        Assert.Equal(0D, back.NDF)
    End Sub

End Class
