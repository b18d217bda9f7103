Imports System.Windows.Forms

<Collection("Program")>
Public Class StartTests

    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub StartShowsTheMainWindowWithItsFourChildWindowsOnANewSimulation()
        ' The MDI children of the main window that the fixture started. Each of the four
        ' default-instance child forms must be among them and visible.
        Dim children = program.Main.MdiChildren
        With RALRANIX.My.MyProject.Forms
            For Each child As Form In {.frmMap, .frmFarm, .frmRation, .frmFeeds}
                Assert.Contains(child, children)
                Assert.True(child.Visible, child.Name)
            Next
        End With
        ' The fixture reads StartFile right after the start, so later saves by other tests, such
        ' as Herd.RALRANIX, do not change it.
        Assert.StartsWith("Untitled", Path.GetFileName(program.StartFile))
    End Sub

End Class
