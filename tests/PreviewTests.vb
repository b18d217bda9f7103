Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports C1.C1Preview

''' <summary>
''' The report previews as their callers open them: R text output converted to a .RNSr document
''' and reopened (frmRNSforRPreview), text files and saved reports in frmPreview, PDF export, and
''' the viewer program RNSrVur started with /x and /r.
''' </summary>
<Collection("Program")>
Public Class PreviewTests
    Implements IDisposable

    ''' <summary>
    ''' The shared fixture that started RALRANIX. Its Messages list gets one entry for each message
    ''' box its timer closes, and Pump runs the queued window messages.
    ''' </summary>
    Private ReadOnly program As ProgramFixture
    ''' <summary>
    ''' Each test instance gets its own random folder. The constructor creates it and Dispose
    ''' deletes it with everything inside, so fixed names such as run.TXT and run.RNSr cannot clash
    ''' between tests.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Dispose closes each form shown through Open. Forms that a form opens by itself are not kept
    ''' here.
    ''' </summary>
    Private ReadOnly forms As New List(Of Form)

    Public Sub New(program As ProgramFixture)
        Me.program = program
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are closed and given 100 ms of pumping before the folder is deleted, so they
        ' can finish closing before Directory.Delete removes the files they showed.
        forms.ForEach(Sub(f) f.Close())
        program.Pump(100)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>R text output of two pages: a titled table, then a graph.</summary>
    Private Function ROutput(Optional graphMarker As String = Nothing) As String
        ' A blank 60 by 40 PNG that the graph marker points at. AssertRNSrDocument expects a
        ' contents entry named after this file, "Graphic 'intake.png'".
        Dim graph As String = Path.Combine(folder, "intake.png")
        Using bmp As New Bitmap(60, 40)
            bmp.Save(graph, Imaging.ImageFormat.Png)
        End Using
        Dim txt As String = Path.Combine(folder, "run.TXT")
        ' ChrW(12) is a form feed, which splits the text into two pages: the titled table, then
        ' the graph. A graphMarker replaces the whole marker, so passing "#RetrieveGraph#" gives a
        ' marker with no braces and no path.
        File.WriteAllText(txt, "#Title#" & vbCrLf & "Ration summary" & vbCrLf & "Corn silage  12.0" & vbCrLf & ChrW(12) &
                          If(graphMarker, "#RetrieveGraph#{" & graph & "}") & vbCrLf)
        Return txt
    End Function

    ''' <summary>Shows a form; no error box may come up.</summary>
    Private Function Open(Of T As Form)(f As T) As T
        ' The count taken before showing means the assertion looks only at message boxes raised by
        ' this form, not at those from earlier tests that share the fixture.
        Dim before As Integer = program.Messages.Count
        forms.Add(f)
        f.Show()
        ' 300 ms of pumping lets the form's load and shown handlers run. Any box they raise is
        ' closed and recorded by the fixture's 200 ms timer within that time.
        program.Pump(300)
        Assert.Empty(program.Messages.Skip(before))
        Return f
    End Function

    ''' <summary>Clicks a tool bar button; no error box may come up.</summary>
    Private Sub Click(button As ToolStripButton)
        Dim before As Integer = program.Messages.Count
        button.PerformClick()
        program.Pump(300)
        Assert.Empty(program.Messages.Skip(before))
    End Sub

    ''' <summary>As frmR opens the output of a run.</summary>
    Private Function Converted(txt As String) As RALRANIX.frmRNSforRPreview
        ' With these flags the form converts the text into a .RNSr, reopens it, pulls in graphs
        ' and builds a contents page. strSolutionLevel "NA" is expected back in the header as
        ' "Level NA".
        Return Open(New RALRANIX.frmRNSforRPreview With {.strFileName = txt, .strSolutionLevel = "NA", .boolProcessRNSr = True,
                    .boolOpenRNSfile = True, .boolRetrieveGraphs = True, .boolCreateTOC = True})
    End Function

    ''' <summary>As View > Doc Preview opens the chosen file.</summary>
    Private Function DocPreview(file As String) As RALRANIX.frmRNSforRPreview
        ' With both flags False the file is opened as it is, with no conversion step.
        Return Open(New RALRANIX.frmRNSforRPreview With {.strFileName = file, .boolProcessRNSr = False, .boolOpenRNSfile = False})
    End Function

    Private Shared Function PageTexts(doc As C1PrintDocument, page As Integer) As IEnumerable(Of String)
        ' Pages.List is zero-based, so page 1 here is the second page, the first one after the
        ' contents.
        Return doc.Pages.List(page).Items.Select(Function(it) it.Text)
    End Function

    ''' <summary>Contents, the titled page, the graph page; brand header, footer with path and page numbers.</summary>
    Private Shared Sub AssertRNSrDocument(doc As C1PrintDocument, rnsr As String, level As String)
        ' Three pages: the contents, then the two form-feed pages of ROutput.
        Assert.Equal(3, doc.Pages.Count)
        ' The checks rely on this child order: body child 1 is the contents and child 3 is the
        ' graph image.
        Dim toc As RenderToc = Assert.IsType(Of RenderToc)(doc.Body.Children(1))
        Assert.Equal({"Ration summary", "Graphic 'intake.png'"}, toc.Items.Select(Function(i) i.Key))
        ' The contents values are page numbers. The title lands on page 2 and the graph on page 3,
        ' because page 1 holds the contents.
        Assert.Equal({2, 3}, toc.Items.Select(Function(i) i.Value))
        Assert.Contains("Corn silage  12.0", PageTexts(doc, 1))
        Assert.NotNull(Assert.IsType(Of RenderImage)(doc.Body.Children(3)).Image)
        Dim header As RenderTable = doc.PageLayout.PageHeader
        ' The first header cell has no text once trimmed, and the second carries the level.
        Assert.Equal("", header.Cells(0, 0).Text.Trim())
        Assert.Contains("Level " & level, header.Cells(0, 1).Text)
        ' Zero-based page 1, printed as page 2, must show "Page 2 of 3", and page 3 must show the
        ' path of the .RNSr file.
        Assert.Contains("Page 2 of 3", PageTexts(doc, 1))
        Assert.Contains(rnsr, PageTexts(doc, 2))
    End Sub

    <Fact>
    Public Sub RTextOutputBecomesABrandedRNSrDocumentBesideIt()
        Dim txt As String = ROutput()
        Dim f As RALRANIX.frmRNSforRPreview = Converted(txt)
        Dim rnsr As String = Path.Combine(folder, "run.RNSr")
        ' The form replaces strFileName with the .RNSr it wrote beside the text, using the same
        ' base name.
        Assert.Equal(rnsr, f.strFileName)
        Assert.True(File.Exists(rnsr))
        AssertRNSrDocument(f.C1PrintDocument1, rnsr, "NA")
        ' A second conversion keeps the first document.
        Assert.Equal(Path.Combine(folder, "run (1).RNSr"), Converted(txt).strFileName)
    End Sub

    <Fact>
    Public Sub DocPreviewOpensASavedRNSr()
        ' A real converted .RNSr is made first, so the test has a file to reopen.
        Dim rnsr As String = Converted(ROutput()).strFileName
        AssertRNSrDocument(DocPreview(rnsr).C1PrintDocument1, rnsr, "NA")
        ' The font pickers rebuild the body from text, so a document file offers none.
        Dim c1dx As String = Path.ChangeExtension(rnsr, ".c1dx")
        ' Copying, rather than renaming, keeps the .RNSr and gives the same content under a .c1dx
        ' name.
        File.Copy(rnsr, c1dx)
        Assert.False(DocPreview(c1dx).FontName.Available)
    End Sub

    <Fact>
    Public Sub RNSrDocumentIsExportedToPDFBesideIt()
        Dim f As RALRANIX.frmRNSforRPreview = DocPreview(Converted(ROutput()).strFileName)
        ' The PDF is expected beside the opened file with only the extension changed, from
        ' run.RNSr to run.PDF.
        Click(f.PrintPDF)
        Dim pdf As String = File.ReadAllText(Path.Combine(folder, "run.PDF"))
        Assert.StartsWith("%PDF", pdf)
        ' The first "/Count n" in the PDF text is taken as the page count. It must be 3, the same
        ' as the previewed document.
        Assert.Equal("3", Regex.Match(pdf, "/Count (\d+)").Groups(1).Value)
    End Sub

    <Fact>
    Public Sub GraphMarkerWithoutAPathGetsTheNote()
        ' With no path in the marker there is no image, so body child 3 must be a RenderText
        ' holding the note instead.
        Dim doc As C1PrintDocument = Converted(ROutput("#RetrieveGraph#")).C1PrintDocument1
        Assert.Contains("generated by the R script", Assert.IsType(Of RenderText)(doc.Body.Children(3)).Text)
    End Sub

    <Fact>
    Public Sub AGraphPageEndsItsPage()
        Dim txt As String = ROutput()
        ' The text is rewritten so that the graph comes first, then a form feed and a title. Both
        ' the program's conversion and RNSrVur's /x conversion must set a page break after the
        ' image, which is body child 2.
        File.WriteAllText(txt, "#RetrieveGraph#{" & Path.Combine(folder, "intake.png") & "}" & vbCrLf & ChrW(12) & "#Title#" & vbCrLf & "Ration summary" & vbCrLf)
        For Each doc As C1PrintDocument In {Converted(txt).C1PrintDocument1, Viewer("/x" & txt).C1PrintDocument1}
            Assert.Equal(BreakEnum.Page, Assert.IsType(Of RenderImage)(doc.Body.Children(2)).BreakAfter)
        Next
    End Sub

    <Fact>
    Public Sub AHiddenTitleLeavesTheParagraphsAroundIt()
        Dim txt As String = ROutput()
        ' "#Title/Inv#" marks a title that is left out of the text. The blank lines around it must
        ' not split the body: one RenderText, child 2, keeps both neighbouring paragraphs.
        File.WriteAllText(txt, "Ration summary" & vbCrLf & vbCrLf & "#Title/Inv#Hidden" & vbCrLf & vbCrLf & "Corn silage  12.0" & vbCrLf)
        For Each doc As C1PrintDocument In {Converted(txt).C1PrintDocument1, Viewer("/x" & txt).C1PrintDocument1}
            Dim body As String = Assert.IsType(Of RenderText)(doc.Body.Children(2)).Text
            Assert.Contains("Ration summary", body)
            Assert.Contains("Corn silage  12.0", body)
            Assert.DoesNotContain("Hidden", body)
        Next
    End Sub

    <Fact>
    Public Sub TextFileOpenedAsADocumentIsShownAsText()
        ' As the /r switch opens a file.
        Dim txt As String = ROutput()
        ' Opening without processing, as /r does, loads a plain text file as a single RenderText
        ' holding the file's text unchanged.
        Dim f = Open(New RALRANIX.frmRNSforRPreview With {.strFileName = txt, .boolProcessRNSr = False, .boolOpenRNSfile = True})
        Assert.Equal(File.ReadAllText(txt), Assert.IsType(Of RenderText)(Assert.Single(f.C1PrintDocument1.Body.Children)).Text)
    End Sub

    <Fact>
    Public Sub FilePreviewShowsATextFileWithPageNumbersAndPrintsItToPDF()
        Dim txt As String = Path.Combine(folder, "lp.TXT")
        File.WriteAllText(txt, "/* Objective function */" & vbCrLf & "min: +0.2 x1 +0.3 x2;")
        ' As the lp_solve debug step shows its dump.
        Dim f = Open(New RALRANIX.frmPreview With {.strFileName = txt, .boolLandscape = True})
        Dim doc As C1PrintDocument = f.C1PrintDocument1
        Assert.Equal(File.ReadAllText(txt), Assert.IsType(Of RenderText)(Assert.Single(doc.Body.Children)).Text)
        ' boolLandscape must carry through to the page settings of the document.
        Assert.True(doc.PageLayout.PageSettings.Landscape)
        ' Two short lines fit on one page, so zero-based page 0 reads "Page 1 of 1".
        Assert.Contains("Page 1 of 1", PageTexts(doc, 0))
        Click(f.PrintPDF)
        ' frmPreview also writes its PDF beside the text: lp.TXT gives lp.PDF.
        Assert.StartsWith("%PDF", File.ReadAllText(Path.Combine(folder, "lp.PDF")))
    End Sub

    <Fact>
    Public Sub FilePreviewLoadsADetachedReport()
        ' As the optimiser's Detach saves a report and shows it.
        Dim c1dx As String = Path.Combine(folder, "report.C1dx")
        Dim report As New C1PrintDocument()
        report.Body.Children.Add(New RenderText("Optimal DM %"))
        ' The document is saved by the library itself under the mixed-case extension .C1dx.
        ' frmPreview must load it as a document, so its text appears on the first page.
        report.Save(c1dx, C1DocumentFormatEnum.C1dx)
        Dim f = Open(New RALRANIX.frmPreview With {.strFileName = c1dx})
        Assert.Contains("Optimal DM %", PageTexts(f.C1PrintDocument1, 0))
    End Sub

    ''' <summary>RNSrVur's main form as its start makes it, with the given command line.</summary>
    Private Function Viewer(arg As String) As RNSrVur.frmFilePreview
        ' The application framework supplies the command line. Setting the non-public
        ' InternalCommandLine on RNSrVur's application object makes the form see exactly one
        ' argument, the switch joined to the path with no space (for example "/x" plus a full
        ' path). The value stays set until the next Viewer call replaces it.
        GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic).
            SetValue(RNSrVur.My.MyProject.Application, New ReadOnlyCollection(Of String)({arg}))
        Return Open(New RNSrVur.frmFilePreview())
    End Function

    <Fact>
    Public Sub RNSrVurConvertsWithXAndOpensWithR()
        Dim rnsr As String = Path.Combine(folder, "run.RNSr")
        ' /x writes run.RNSr beside the text. RNSrVur's header must read "Level N/A", not the "NA"
        ' that the program's own form is given.
        AssertRNSrDocument(Viewer("/x" & ROutput()).C1PrintDocument1, rnsr, "N/A")
        Dim f As RNSrVur.frmFilePreview = Viewer("/r" & rnsr)
        ' The title shows the file name in lower case, "run.rnsr", even though the file on disk is
        ' run.RNSr.
        Assert.Equal("RALRANIX for R Viewer - run.rnsr", f.Text)
        AssertRNSrDocument(f.C1PrintDocument1, rnsr, "N/A")
    End Sub

End Class
