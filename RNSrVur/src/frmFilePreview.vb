' Shows report files in a preview window and turns plain-text report output into paginated print
' documents with a branded header, a footer and a table of contents. Form_Load reads command-line
' switches (/r opens a file, /x converts one and saves it), and OpenFile_Click does the same from
' a file dialog; both pick a path by file extension. Files already in C1 print format load
' directly. Other text goes through ProcessASCDoc as one block, while .TXTr text goes through
' ProcessRNSrDoc, which builds the header and footer and then calls Reflow to split the text into
' pages, charts and contents entries before SaveFileasRNSr writes the result. The form's
' properties carry state between these steps: strFileName names the source that Reflow reads,
' strRNSrFileName names the output, and boolRetrieveGraphs decides whether charts are embedded.
' The font pickers set the document style and call Reflow again.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports C1.C1Report
Imports C1.C1Preview
Imports System.Drawing.Printing

Public Class frmFilePreview

    ''' <summary>
    ''' Declares the shell path-compaction function. It rewrites the StringBuilder in place so the
    ''' path fits the given pixel width in the device context, and it returns False when it cannot.
    ''' </summary>
    <DllImport("shlwapi.dll", EntryPoint:="PathCompactPath", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function PathCompactPath(ByVal hdc As IntPtr, ByVal lpszPath As StringBuilder, ByVal dx As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Compacts the path of the file (example: C:\FolderName ... \filename_1.RNSr)
    ''' </summary>
    ''' <param name="strPath">Path</param>
    ''' <param name="intWidth">Width of the path to display. When specified (i.e. 350), the API uses the width of the control.</param>
    ''' <param name="control">Control that will display the path as (i.e. a textbox).</param>
    ''' <returns></returns>
    Public Shared Function CompactPath(ByVal strPath As String, Optional ByVal intWidth As Integer = 0, Optional ByVal control As Control = Nothing) As String
        ' URL: http://www.pcreview.co.uk/forums/uk-compact-file-path-display-api-t1005324.html
        Dim Stub As New StringBuilder(strPath, 260)
        ' The buffer is created with capacity 260 so the native call has room to write into it.
        ' The device context comes from control, so a control is needed even when intWidth is
        ' given. The Finally block releases the context and disposes the Graphics on every return
        ' path.
        Dim g As Graphics = control.CreateGraphics
        Try
            ' A positive intWidth is used as the pixel width. Zero or less falls back to the
            ' control's client width. ProcessRNSrDoc passes 500, so the path is fitted to 500
            ' pixels.
            If intWidth > 0 Then
                If PathCompactPath(g.GetHdc, Stub, intWidth) Then
                    Return Stub.ToString
                Else
                    ' When compaction fails, only the file name is kept behind an ellipsis and the
                    ' separator. For example, "C:\Data\Run\a.RNSr" gives "...\a.RNSr" on Windows.
                    Return "..." & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(strPath)
                End If
            Else
                If PathCompactPath(g.GetHdc, Stub, control.ClientSize.Width) Then
                    Return Stub.ToString
                Else
                    Return "..." & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(strPath)
                End If
            End If
        Finally
            ' The handle taken by GetHdc is given back before the Graphics object is disposed.
            If g IsNot Nothing Then
                g.ReleaseHdc()
                g.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieve a distinct document name.
    ''' </summary>
    ''' <param name="strFullName">Path and filename.</param>
    ''' <returns>New filename [where (#) is incremental].</returns>
    ''' <remarks></remarks>
    Public Shared Function getDistinctFilename(ByVal strFullName As String) As String
        ' The counter starts at 1, so the first alternative name carries "(1)".
        Dim intTally As Integer = 1
        Dim strPath As String = String.Empty
        Dim strFilename As String = String.Empty
        Dim strExtension As String = String.Empty
        Dim strResult As String = strFullName
        strPath = System.IO.Path.GetDirectoryName(strFullName)
        strFilename = System.IO.Path.GetFileNameWithoutExtension(strFullName)
        strExtension = System.IO.Path.GetExtension(strFullName)
        ' The given name is returned unchanged when no file has it. Otherwise numbered names are
        ' built from the original stem each time. With "a.RNSr" and "a (1).RNSr" present, the
        ' result is "a (2).RNSr", never "a (1) (1).RNSr".
        While System.IO.File.Exists(strResult)
            strResult = System.IO.Path.Combine(strPath, strFilename & " (" & intTally.ToString.Trim & ")" & strExtension)
            intTally += 1
        End While
        Return strResult
    End Function

    Private _boolOpenRNSrFile As Boolean
    Public Property boolOpenRNSfile() As Boolean
        Get
            Return _boolOpenRNSrFile
        End Get
        Set(ByVal Value As Boolean)
            _boolOpenRNSrFile = Value
        End Set
    End Property

    ''' <summary>
    ''' Source path read by Reflow, ProcessASCDoc, GetChartPath and the PDF export. Writing through
    ''' strFileName instead of the field also updates the window caption.
    ''' </summary>
    Friend _strFileName As String = String.Empty
    ''' <summary>
    ''' Opens the RNSr file (i.e. myrnsrdoc.RNSr)
    ''' </summary>
    ''' <value>String</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property strFileName() As String
        Get
            Return _strFileName
        End Get
        Set(ByVal value As String)
            _strFileName = value
            ' The caption shows only the lower-cased file name, so "C:\Runs\Herd.TXTr" appears as
            ' "herd.txtr".
            Me.Text = "RALRANIX for R Viewer - " & System.IO.Path.GetFileName(value.ToLower)
        End Set
    End Property

    ''' <summary>
    ''' Set True on the paths that build a document through ProcessRNSrDoc. The /r switch sets it
    ''' False.
    ''' </summary>
    Friend _boolProcessRNSr As Boolean
    Public Property boolProcessRNSr() As Boolean
        Get
            Return _boolProcessRNSr
        End Get
        Set(ByVal value As Boolean)
            _boolProcessRNSr = value
        End Set
    End Property

    ''' <summary>
    ''' Output path for SaveFileasRNSr. ProcessRNSrDoc compacts it into the footer and searches for
    ''' brand files relative to its folder, so it must be set before ProcessRNSrDoc runs.
    ''' </summary>
    Private _strRNSrfilename As String
    ''' <summary>
    ''' RNSr filename to be created (i.e. myrnsrdoc.RNSr)
    ''' </summary>
    ''' <value>String</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property strRNSrFileName() As String
        Get
            Return _strRNSrfilename
        End Get
        Set(ByVal value As String)
            _strRNSrfilename = value
        End Set
    End Property

    ''' <summary>
    ''' Shown in red under "Solution Level" in the page header. Both conversion paths set it to
    ''' "N/A" before ProcessRNSrDoc trims it.
    ''' </summary>
    Private _strSolutionLevel As String
    Public Property strSolutionLevel() As String
        Get
            Return _strSolutionLevel
        End Get
        Set(ByVal value As String)
            _strSolutionLevel = value
        End Set
    End Property

    ''' <summary>
    ''' When False, Reflow writes a text note naming the chart instead of embedding the image. Every
    ''' load path shown here sets it True.
    ''' </summary>
    Private _boolRetrieveGraphs As Boolean
    Public Property boolRetrieveGraphs() As Boolean
        Get
            Return _boolRetrieveGraphs
        End Get
        Set(ByVal value As Boolean)
            _boolRetrieveGraphs = value
        End Set
    End Property

    ''' <summary>
    ''' Form load sequence.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Command() returns the raw argument text, so this branch runs only when some argument was
        ' given. The arguments are then read one by one from CommandLineArgs and handled in order,
        ' so with two /r arguments the second file is the one left on screen.
        If Command() <> "" Then
            ' As of version 1.0.7174.40655, command-line arguments accepted are (examples are shown):
            ' /r"C:\Testing Folder\read_me.RNSr"                    [Opens the file and sets the font to Courier New (8pt)]
            ' /r"C:\Testing Folder\read_me.TXTr"                    [Opens the file and sets the font to Courier New (8pt)]
            ' /x"C:\Testing Folder\read_me.TXTr"                    [Opens the file and converts it into a RNSr document.]
            Dim mycommandlines As Integer = My.Application.CommandLineArgs.Count
            Dim intCounter As Integer
            Dim strCommand As String = String.Empty
            For intCounter = 0 To mycommandlines - 1
                strCommand = My.Application.CommandLineArgs(intCounter)
                ' The first two characters pick the switch, case-insensitively, and the rest of
                ' the argument is the path. For example, "/XC:\Runs\a.TXTr" converts
                ' "C:\Runs\a.TXTr". Arguments with any other prefix fall through the Select and
                ' are ignored.
                Select Case strCommand.Substring(0, 2).ToLower
                    Case "/r" 'open RNSr / TXTr file
                        Try
                            Dim myFile As String = strCommand.Substring(2)
                            ' A path that does not exist is skipped silently, with no message.
                            If IO.File.Exists(myFile) Then
                                strFileName = myFile    'make public
                                boolProcessRNSr = False
                                boolOpenRNSfile = True
                                boolRetrieveGraphs = True
                                ' Opened files use a fixed monospace style, so the pickers are
                                ' hidden. The font is Consolas if installed, else Courier New,
                                ' else the existing font, and the size is always 8 points.
                                Me.FontName.Visible = False
                                Me.FontSize.Visible = False
                                With Me.C1PrintDocument1.Style
                                    If CheckFont("Consolas") Then
                                        .FontName = "Consolas"
                                    ElseIf CheckFont("Courier New") Then
                                        .FontName = "Courier New"
                                    End If
                                    .FontSize = 8
                                End With
                                ' SaveFileasRNSr writes .RNSr files in C1dx format, so they share
                                ' the C1dx loader with .c1dx files. Only .c1d uses the other
                                ' format, and any other extension is read as plain text.
                                If System.IO.Path.GetExtension(strFileName).ToLower = ".rnsr" Or System.IO.Path.GetExtension(strFileName).ToLower = ".c1dx" Then
                                    Me.Cursor = Cursors.WaitCursor
                                    Me.C1PrintDocument1.Load(_strFileName, C1DocumentFormatEnum.C1dx) ' Load document from file
                                    Me.C1PrintPreviewControl1.Document = Me.C1PrintDocument1
                                ElseIf System.IO.Path.GetExtension(strFileName).ToLower = ".c1d" Then
                                    Me.Cursor = Cursors.WaitCursor
                                    Me.C1PrintDocument1.Load(_strFileName, C1DocumentFormatEnum.C1d) ' Load document from file
                                    Me.C1PrintPreviewControl1.Document = Me.C1PrintDocument1
                                Else
                                    Me.Cursor = Cursors.WaitCursor
                                    ' ProcessASCDoc attaches the document to the preview itself,
                                    ' so no Document assignment follows here.
                                    Call ProcessASCDoc()
                                End If
                            End If
                        Catch ex As Exception
                            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                                            ex.Message, "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Finally
                            ' Restores the cursor whether the load succeeded or an error was
                            ' shown.
                            Me.Cursor = Cursors.Default
                        End Try
                    ' Converts a text file: the header and pages are built from it and the result
                    ' is saved beside it as .RNSr.
                    Case "/x" 'Export TXTr / RALRANIX file
                        Try
                            Dim myFile As String = strCommand.Substring(2)
                            If IO.File.Exists(myFile) Then
                                strFileName = myFile
                                boolProcessRNSr = True
                                boolOpenRNSfile = True
                                strSolutionLevel = "N/A"
                                boolRetrieveGraphs = True
                                Me.FontName.Visible = False
                                Me.FontSize.Visible = False
                                With Me.C1PrintDocument1.Style
                                    If CheckFont("Consolas") Then
                                        .FontName = "Consolas"
                                    ElseIf CheckFont("Courier New") Then
                                        .FontName = "Courier New"
                                    End If
                                    .FontSize = 8
                                End With
                                ' For example, "C:\Runs\a.TXTr" becomes "C:\Runs\a.RNSr", or "a
                                ' (1).RNSr" when that already exists, so an earlier conversion is
                                ' never overwritten.
                                Dim strNewRNSrFile As String = System.IO.Path.ChangeExtension(strFileName, ".RNSr")
                                Me.Cursor = Cursors.WaitCursor
                                strRNSrFileName = getDistinctFilename(strNewRNSrFile)
                                ' The order matters. strRNSrFileName is set first because
                                ' ProcessRNSrDoc puts it in the footer and searches for brand
                                ' files from its folder. SaveFileasRNSr can only save what
                                ' ProcessRNSrDoc and Reflow have generated.
                                Call ProcessRNSrDoc()
                                Call SaveFileasRNSr()
                            End If
                        Catch ex As Exception
                            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                                            ex.Message, "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Finally
                            Me.Cursor = Cursors.Default
                        End Try
                End Select
            Next intCounter
        Else
            ' With no arguments the form opens empty, with the pickers shown and preset to the
            ' document's current style. The picker lists are filled only on this branch.
            Try
                Me.FontName.Visible = True
                Me.FontSize.Visible = True
                Me.FontName.Text = Me.C1PrintDocument1.Style.FontName
                Me.FontSize.Text = Convert.ToString(Me.C1PrintDocument1.Style.FontSize)
                ' BEGIN: Set font sizes available in 'fontSize'
                Dim objFonts As New System.Drawing.Text.InstalledFontCollection
                Dim i As Integer
                For Each F As System.Drawing.FontFamily In objFonts.Families
                    Me.FontName.Items.Add(F.Name)
                Next
                ' Sizes 6 through 24 in whole points, 19 entries in all.
                For i = 6 To 24
                    Me.FontSize.Items.Add(i.ToString)
                Next i
            Catch ex As Exception
                MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                                ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' Centering runs on both branches, after any file has been loaded.
        Call CenterToParent()
    End Sub

    Private Sub OpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFile.Click
        With Me.OpenFileDialog1
            .Filter = "RALRANIX for R (*.RNSr)|*.RNSr|RALRANIX for R Text (*.TXTr)|*.TXTr|All Files (*.*)|*.*"
            .Title = "Open"
            .CheckFileExists = True
            .Multiselect = False
            .FileName = ""
            ' Only an OK result loads anything. Cancelling leaves the current document as it was.
            If (.ShowDialog() = DialogResult.OK) Then
                Try
                    ' The document is cleared before any branch runs, so a load that fails leaves
                    ' it empty.
                    Me.C1PrintDocument1.Clear()
                    strFileName = .FileName 'make .FileName public
                    ' The same extension rules as the /r switch apply, plus a .txtr branch that
                    ' converts the way /x does.
                    If System.IO.Path.GetExtension(strFileName).ToLower = ".rnsr" Or System.IO.Path.GetExtension(strFileName).ToLower = ".c1dx" Then
                        '-------------------------------------------------------------------------
                        '   Existing C1PrintDocument type *.C1DX
                        '-------------------------------------------------------------------------
                        Me.Cursor = Cursors.WaitCursor
                        Me.C1PrintDocument1.Load(_strFileName, C1DocumentFormatEnum.C1dx) ' Load document from file
                        Me.C1PrintPreviewControl1.Document = Me.C1PrintDocument1
                        Me.FontName.Visible = False
                        Me.FontSize.Visible = False
                    ElseIf System.IO.Path.GetExtension(strFileName).ToLower = ".c1d" Then
                        '-------------------------------------------------------------------------
                        '   Existing C1PrintDocument type *.C1D
                        '-------------------------------------------------------------------------
                        Me.Cursor = Cursors.WaitCursor
                        Me.C1PrintDocument1.Load(_strFileName, C1DocumentFormatEnum.C1d) ' Load document from file
                        Me.C1PrintPreviewControl1.Document = Me.C1PrintDocument1
                        Me.FontName.Visible = False
                        Me.FontSize.Visible = False
                    ElseIf System.IO.Path.GetExtension(strFileName).ToLower = ".txtr" Then
                        '-------------------------------------------------------------------------
                        '   Non-RNSr document, read the TXT file and convert it into RNSr
                        '-------------------------------------------------------------------------
                        If System.IO.File.Exists(strFileName) Then
                            Me.Cursor = Cursors.WaitCursor
                            ' Assigning the property to itself runs the setter again, which
                            ' refreshes the caption.
                            strFileName = strFileName
                            boolProcessRNSr = True
                            boolOpenRNSfile = True
                            strSolutionLevel = "N/A"
                            boolRetrieveGraphs = True
                            Me.FontName.Visible = False
                            Me.FontSize.Visible = False
                            With Me.C1PrintDocument1.Style
                                If CheckFont("Consolas") Then
                                    .FontName = "Consolas"
                                ElseIf CheckFont("Courier New") Then
                                    .FontName = "Courier New"
                                End If
                                .FontSize = 8
                            End With
                            ' Uses the same distinct-name rule and the same order of steps as the
                            ' /x switch.
                            strRNSrFileName = getDistinctFilename(System.IO.Path.ChangeExtension(strFileName, ".RNSr"))
                            Call ProcessRNSrDoc()
                            Call SaveFileasRNSr()
                        End If
                    Else
                        ' Any other extension, including files picked under "All Files", is read
                        ' as plain text.
                        Call ProcessASCDoc()
                        ' The pickers come back for a text file, where Form_Load filled them.
                        Me.FontName.Visible = Me.FontName.Items.Count > 0
                        Me.FontSize.Visible = Me.FontSize.Items.Count > 0
                    End If
                Catch ex As Exception
                    MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                                    ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Save the file as a PDF file.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrintPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPDF.Click
        ' The PDF goes beside the current file with the same base name. For example,
        ' "C:\Runs\a.RNSr" gives "C:\Runs\a.PDF".
        Dim strPDFPath As String = System.IO.Path.GetDirectoryName(_strFileName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileNameWithoutExtension(_strFileName) & ".PDF"
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.C1PrintDocument1.Export(strPDFPath, True)
            ' The path is wrapped in quotes so a folder name with spaces reaches xdg-open as one
            ' argument. xdg-open opens the file with the desktop's default viewer.
            Process.Start("xdg-open", """" & strPDFPath & """")
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                            ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' This line sits after the Try block and still runs on failure, because the Catch shows
        ' the error instead of rethrowing.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves the current file as RNSr file.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveFileasRNSr()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Saving in C1dx format under a .RNSr name is what lets the open paths load .RNSr
            ' files with the C1dx loader.
            Me.C1PrintDocument1.Save(strRNSrFileName, C1DocumentFormatEnum.C1dx)
            ' Afterwards strFileName points at the saved file, so the caption and a later PDF
            ' export use the .RNSr name.
            strFileName = strRNSrFileName
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                            ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Process a non-RNSr document and convert it into RNSr format.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcessASCDoc()
        Try
            ' A missing file changes nothing, and the previous document stays in place.
            If System.IO.File.Exists(_strFileName) Then
                'Read the contents of the document to a string
                Dim strContents As String = My.Computer.FileSystem.ReadAllText(_strFileName)

                ' Create the text
                Dim rt As New RenderText()
                ' The whole file becomes one RenderText. Its pages come only from layout, not from
                ' form feeds as in Reflow.
                rt.Text = strContents

                Dim doc As C1PrintDocument = Me.C1PrintDocument1
                doc.Clear()

                ' Create footer
                Dim footer As New RenderText("[iif(PageNo=1, ""Page "" & PageNo & "" of "" & PageCount, ""Page "" & PageNo & "" of "" & PageCount)]")
                With footer
                    ' The leading newline puts a blank line between the body and the page number.
                    .Text = Environment.NewLine & .Text
                    .Style.TextAlignHorz = AlignHorzEnum.Right
                    .Style.FontBold = True
                End With

                ' Set footer.
                doc.PageLayout.PageFooter = footer

                ' Add the text to the document
                doc.Body.Children.Add(rt)
                ' This is the print document's own Reflow method, which lays out the new content.
                ' The form's Reflow is not called on this path, so no contents page or branded
                ' header is built.
                doc.Reflow()
                Me.C1PrintPreviewControl1.Document = Me.C1PrintDocument1
            End If
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                            ex.Message, "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Processes the opening of an RNSr document.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcessRNSrDoc()
        Try
            Me.Cursor = Cursors.WaitCursor
            If System.IO.File.Exists(strFileName) Then
                ' GetTempFileName creates an empty temporary file. The brand image, if one is
                ' found, is written there and later loaded from it.
                Dim tempImageLocation As String = My.Computer.FileSystem.GetTempFileName()
                Dim strKeyCrypt As String = "BRAND_KEY_PLACEHOLDER"
                Dim myCrypt As New CryptoRegLib.clsCrypto

                ' rt becomes the page header and renFooter the page footer. Both are filled below
                ' and assigned only after the margins are set.
                Dim rt As New RenderTable() ' MAIN HEADER
                Dim renFooter As New RenderTable()

                Dim strLine1 As String = String.Empty   ' Contains the Building / Line 1
                Dim strLine2 As String = String.Empty   ' Contains the Line 2
                Dim strAddress As String = String.Empty ' Contains the Address (collapsed Line 3 to Line 6)
                Dim strOther As String = String.Empty
                Dim strWebEmail As String = String.Empty

                ' The compacted output path appears in the footer's second row. 500 is a pixel
                ' width measured through the preview control.
                Dim compactedFile As String = CommonHelper.CompactPath(strRNSrFileName, 500, Me.C1PrintPreviewControl1)
                Dim strRNSrDirectory As String = System.IO.Path.GetDirectoryName(strRNSrFileName)
                Dim strDefSerDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                Dim strApplicationDirectory As String = Application.StartupPath

                ' The first existing location in the order below wins. When none exists,
                ' strTriBrand stays empty, File.Exists on it is False, and the header gets no
                ' image.
                Dim strTriBrand As String = String.Empty
                '------------------------------------------------------------------------------------
                '   Locate the encrypted trillium brand (located wherever found in the order: 
                '   rnsr directoy, ../Brand/, brand/, root, my documents).
                '------------------------------------------------------------------------------------
                If System.IO.File.Exists(strRNSrDirectory & "\..\Brand\brand_256.z1z") Then
                    '----------------------------
                    ' C:\Path\Brand\*.*
                    ' C:\Path\rnsr directory\
                    '----------------------------
                    strTriBrand = strRNSrDirectory & "\..\Brand\brand_256.z1z"
                ElseIf System.IO.File.Exists(strRNSrDirectory & "\Brand\brand_256.z1z") Then
                    '----------------
                    ' C:\Path\Brand\*.*
                    '----------------
                    strTriBrand = strRNSrDirectory & "\Brand\brand_256.z1z"
                ElseIf System.IO.File.Exists(strRNSrDirectory & "\brand_256.z1z") Then
                    '----------------
                    ' C:\Path\rnsr directory\*.*
                    '----------------
                    strTriBrand = strRNSrDirectory & "\brand_256.z1z"
                ElseIf System.IO.File.Exists(strDefSerDir & "\JALNOVIO\RALRANIX Files\Brand\brand_256.z1z") Then
                    '----------------
                    ' My Documents\JALNOVIO\
                    '----------------
                    strTriBrand = strDefSerDir & "\JALNOVIO\RALRANIX Files\Brand\brand_256.z1z"
                ElseIf System.IO.File.Exists(Application.StartupPath & "\Brand\brand_256.z1z") Then
                    '----------------
                    ' C:\
                    '----------------
                    strTriBrand = Application.StartupPath & "\Brand\brand_256.z1z"
                End If
                ' The brand file found above passes through myCrypt.FileDecrypt with strKeyCrypt
                ' into the temporary file, which the header later loads as an image.
                If System.IO.File.Exists(strTriBrand) Then
                    Call myCrypt.FileDecrypt(strTriBrand, tempImageLocation, strKeyCrypt)
                End If

                ' The same five-place search as for the image, this time for the XML file that
                ' holds the header text.
                Dim strXMLBrandDoc As String = String.Empty
                '------------------------------------------------------------------------------------
                '   Locate the brand.xml file (located wherever found in the order: 
                '   rnsr directoy, ../Brand/, brand/, root, my documents).
                '------------------------------------------------------------------------------------
                If System.IO.File.Exists(strRNSrDirectory & "\..\Brand\brand.xml") Then
                    '----------------------------
                    ' C:\Path\Brand\*.*
                    ' C:\Path\rnsr directory\
                    '----------------------------
                    strXMLBrandDoc = strRNSrDirectory & "\..\Brand\brand.xml"
                ElseIf System.IO.File.Exists(strRNSrDirectory & "\Brand\brand.xml") Then
                    '----------------
                    ' C:\Path\Brand\*.*
                    '----------------
                    strXMLBrandDoc = strRNSrDirectory & "\Brand\brand.xml"
                ElseIf System.IO.File.Exists(strRNSrDirectory & "\brand.xml") Then
                    '----------------
                    ' C:\Path\rnsr directory\*.*
                    '----------------
                    strXMLBrandDoc = strRNSrDirectory & "\brand.xml"
                ElseIf System.IO.File.Exists(strDefSerDir & "\JALNOVIO\RALRANIX Files\Brand\brand.xml") Then
                    '----------------
                    ' My Documents\JALNOVIO\
                    '----------------
                    strXMLBrandDoc = strDefSerDir & "\JALNOVIO\RALRANIX Files\Brand\brand.xml"
                ElseIf System.IO.File.Exists(Application.StartupPath & "\Brand\brand.xml") Then
                    '----------------
                    ' C:\
                    '----------------
                    strXMLBrandDoc = Application.StartupPath & "\Brand\brand.xml"
                End If
                '----------------------------------------------------------------------------
                '   Read the XML Brand document and load elements onto memory
                '----------------------------------------------------------------------------
                If System.IO.File.Exists(strXMLBrandDoc) Then
                    Try
                        Dim myXMLDoc As New Xml.XmlDocument
                        myXMLDoc.Load(strXMLBrandDoc)
                        Dim DomNodeList As Xml.XmlNodeList

                        ' Only the first "Header" element is read. Its first five child nodes, in
                        ' order, become the five header lines, each passed through StringDecrypt
                        ' with the same key. A missing element or fewer children throws, the inner
                        ' Catch swallows it, and the lines already set are kept.
                        DomNodeList = myXMLDoc.GetElementsByTagName("Header")
                        '------------------------------------------------------------
                        ' Set individual Brand elements
                        '------------------------------------------------------------
                        strLine1 = myCrypt.StringDecrypt(DomNodeList(0).ChildNodes.Item(0).InnerText, strKeyCrypt)
                        strLine2 = myCrypt.StringDecrypt(DomNodeList(0).ChildNodes.Item(1).InnerText, strKeyCrypt)
                        strAddress = myCrypt.StringDecrypt(DomNodeList(0).ChildNodes.Item(2).InnerText, strKeyCrypt)
                        strOther = myCrypt.StringDecrypt(DomNodeList(0).ChildNodes.Item(3).InnerText, strKeyCrypt)
                        strWebEmail = myCrypt.StringDecrypt(DomNodeList(0).ChildNodes.Item(4).InnerText, strKeyCrypt)
                    Catch ex As Exception
                        '----------------------------------------------
                        ' Do not notify user for a missing brand file.
                        '----------------------------------------------
                    End Try
                End If
                ' Each empty header field is replaced by a single space, so none of the five lines
                ' in the header cell is empty, even without a brand file.
                If strLine1 = String.Empty Then strLine1 = " "
                If strLine2 = String.Empty Then strLine2 = " "
                If strAddress = String.Empty Then strAddress = " "
                If strOther = String.Empty Then strOther = " "
                If strWebEmail = String.Empty Then strWebEmail = " "

                Dim doc As C1PrintDocument = Me.C1PrintDocument1
                ' The margins leave a printable area 10in high and 6.5in wide, centered on the
                ' page. An 11in by 8.5in page gives 0.5in top and bottom and 1in left and right.
                ' InvariantCulture keeps the unit text as "0.5in" and not "0,5in" in cultures that
                ' use a decimal comma.
                Dim doc_height2 As Single = CSng(doc.ConvertUnit(doc.PageLayout.PageSettings.Height, UnitTypeEnum.Inch))
                doc.PageLayout.PageSettings.TopMargin = ((doc_height2 - (10)) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in"
                doc.PageLayout.PageSettings.BottomMargin = ((doc_height2 - (10)) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in"
                Dim doc_width2 As Single = CSng(doc.ConvertUnit(doc.PageLayout.PageSettings.Width, UnitTypeEnum.Inch))
                doc.PageLayout.PageSettings.LeftMargin = ((doc_width2 - (6.5)) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in"
                doc.PageLayout.PageSettings.RightMargin = ((doc_width2 - (6.5)) / 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in"

                '------------------------------------------------------------------------------------
                '   Create the header / footer 
                '------------------------------------------------------------------------------------
                With rt
                    ' The column widths add up to 100%: 68% brand text, three 10% columns
                    ' (solution level, empty, image) and a 2% edge.
                    .Cols(0).Width = "68%"
                    .Cols(1).Width = "10%"
                    .Cols(2).Width = "10%"
                    .Cols(3).Width = "10%"
                    .Cols(4).Width = "2%"
                    .Cells(0, 0).CellStyle.TextColor = Color.Black
                    .Cells(0, 0).Text = strLine1 & Environment.NewLine & _
                        strLine2 & Environment.NewLine & _
                        strAddress & Environment.NewLine & _
                        strOther & Environment.NewLine & _
                        strWebEmail
                    .Cells(0, 1).CellStyle.TextColor = Color.Red
                    .Cells(0, 1).CellStyle.TextAlignHorz = AlignHorzEnum.Center
                    ' For example, strSolutionLevel "N/A" gives three lines: a blank line,
                    ' "Solution" and "Level N/A".
                    .Cells(0, 1).Text = Environment.NewLine & "Solution" & Environment.NewLine & "Level " & strSolutionLevel.Trim

                    ' If not blank file, then add the image.
                    If System.IO.File.Exists(strTriBrand) Then
                        .Cells(0, 3).CellStyle.TextColor = Color.Black
                        .Cells(0, 3).Image = Image.FromFile(tempImageLocation)
                        .Cells(0, 3).CellStyle.ImageAlign.AlignHorz = ImageAlignHorzEnum.Center
                    End If


                    ' Row 1 is a blank white spacer under the shaded brand row.
                    .Rows(0).Style.BackColor = Color.WhiteSmoke

                    .Cells(1, 0).Text = " " & vbNewLine
                    .Rows(1).Style.BackColor = Color.White
                End With ' Row 0 inside rt contains building info

                ' The footer has three rows: a blank white spacer, then a shaded row with the path
                ' and time, then a shaded row with the version and page number.
                With renFooter
                    Dim rtFTime As New RenderText
                    ' Uses the same per-page expression as ProcessASCDoc. Only its text is copied
                    ' into a cell; rtFTime itself is never added to the document.
                    rtFTime.Text = "[iif(PageNo=1, ""Page "" & PageNo & "" of "" & PageCount, ""Page "" & PageNo & "" of "" & PageCount)]"
                    .Cols(0).Width = "75%"
                    .Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
                    .Cols(1).Width = "25%"
                    .Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
                    .Cells(0, 0).Text = " " & vbNewLine
                    .Rows(0).Style.BackColor = Color.White
                    .Cells(1, 0).Text = compactedFile
                    ' The time is printed as the abbreviated month, a two-digit day, a four-digit
                    ' year and a 12-hour time without AM or PM.
                    .Cells(1, 1).Text = Format(Now, "MMM dd, yyyy - hh:mm:ss")
                    .Rows(1).Style.BackColor = Color.WhiteSmoke
                    ' The version text joins the four parts of the application's assembly version
                    ' with periods.
                    .Cells(2, 0).Text = "Ruminant Nutrition System for R v. " & _
                                        String.Format("{0}.{1}.{2}.{3}", My.Application.Info.Version.Major, _
                                                                         My.Application.Info.Version.Minor, _
                                                                         My.Application.Info.Version.Build, _
                                                                         My.Application.Info.Version.Revision)
                    .Cells(2, 1).Text = rtFTime.Text
                    .Rows(2).Style.BackColor = Color.WhiteSmoke
                End With

                With doc
                    .PageLayout.PageHeader = rt
                    .PageLayout.PageHeader.Style.FontBold = True
                    .PageLayout.PageFooter = renFooter
                    .PageLayout.PageFooter.Style.TextColor = Color.Black
                    .PageLayout.PageFooter.Style.FontBold = True
                    ' Inside a With block only dotted members refer to doc, so this unqualified
                    ' call runs the form's Reflow. That method reads strFileName, fills the body
                    ' and generates the pages.
                    Call Reflow()
                End With

            End If
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                            ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Handles the re-flow of the RNSr document.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Reflow()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The whole source file is read as text on every call, so a font change rebuilds the
            ' body from the file and not from the document on screen.
            Dim strContents As String = My.Computer.FileSystem.ReadAllText(strFileName)
            ' BEGIN: Set default page stacking level
            Dim doc1 As C1PrintDocument = Me.C1PrintDocument1
            Dim myPageSettings As C1PageSettings = doc1.PageLayout.PageSettings
            Dim intTitleCount As Long
            ' "#Title" also matches inside "#Title#" and "#Title/Inv#", so each marker of either
            ' kind counts once.
            intTitleCount = CountWords("#Title", strContents)
            ' Estimates the number of contents pages at 65 entries per page, with 2 extra lines.
            ' 10 markers give ceil(12/65) = 1 page, and 64 give ceil(66/65) = 2. The / operator
            ' divides as floating point, so Ceiling rounds up the fraction.
            Dim compStackPages As Integer = Math.Ceiling((intTitleCount + 2) / 65)
            Me.C1PrintDocument1.Stacking = StackingRulesEnum.BlockTopToBottom
            ' Form feeds (character 12) split the text into segments. Each non-empty segment is
            ' laid out as one block.
            Dim strPagesArray As String() = strContents.Split(Chr(12))
            Dim strLine As String = String.Empty
            ' Entries are collected in this contents object during the loop, and it is placed at
            ' the top of the body afterwards.
            Dim tocItem As New RenderToc(Me.C1PrintDocument1)
            Dim doc As C1PrintDocument = Me.C1PrintDocument1
            Dim i As Integer = 0
            ' i counts the non-empty segments already added, and contents entries get page i + 1 +
            ' compStackPages. For example, the third non-empty segment (i = 2) with one contents
            ' page is listed as page 4. This assumes each segment fills exactly one page.
            For Each strLine In strPagesArray
                If strLine.Length > 0 Then
                    ' Markers are checked in this order: #RetrieveGraph#, #Title#, #Title/Inv#. A
                    ' segment holding more than one kind takes only the first matching branch, and
                    ' a segment with none is added as plain text.
                    Dim rt As New RenderText
                    Dim myImage As New RenderImage(Me.C1PrintDocument1)
                    ' Add chart(s)
                    If strLine.Contains("#RetrieveGraph#") Then
                        Dim strChartSource As String = String.Empty
                        ' Because the pattern has a capturing group, Regex.Split also returns the
                        ' captured text, so element (1) is the text inside the first pair of
                        ' braces. Example: "#RetrieveGraph# {plots/a.png}" gives "#RetrieveGraph#
                        ' ", "plots/a.png", "". A segment with no braces leaves the source empty.
                        Dim strChartBreak() As String = System.Text.RegularExpressions.Regex.Split(strLine.Trim(), "\{(.*?)\}", System.Text.RegularExpressions.RegexOptions.None)
                        If strChartBreak.Length > 1 Then strChartSource = strChartBreak(1)
                        Dim strChartFile As String = GetChartPath(strChartSource)
                        ' The image is embedded only when retrieval is on and GetChartPath found
                        ' the file. Otherwise a text note showing the reference as written takes
                        ' its place.
                        If _boolRetrieveGraphs And strChartFile IsNot Nothing Then
                            myImage.Image = Image.FromFile(strChartFile)
                            ' The image box spans the printable width and the printable height
                            ' minus 1.25, with values taken in the page settings' units and
                            ' written with an "in" suffix. With the ProcessRNSrDoc margins on an
                            ' 11 by 8.5 inch page, this gives 6.5in by 8.75in.
                            Dim myWidth As Single = myPageSettings.Width.Value - myPageSettings.LeftMargin.Value - myPageSettings.RightMargin.Value
                            Dim myHeight As Single = myPageSettings.Height.Value - myPageSettings.TopMargin.Value - myPageSettings.BottomMargin.Value - (1.25)
                            myImage.Clip = False
                            myImage.Style.ImageAlign.KeepAspectRatio = True
                            myImage.Style.ImageAlign.StretchHorz = True
                            myImage.Style.ImageAlign.StretchVert = True
                            myImage.Width = myWidth.ToString(System.Globalization.CultureInfo.InvariantCulture) & "in"
                            myImage.Height = myHeight.ToString(System.Globalization.CultureInfo.InvariantCulture) & "in"
                            ' An image wider than it is tall is rotated 90 degrees clockwise
                            ' before layout, so an 800 by 600 image is laid out as 600 by 800.
                            ' KeepAspectRatio then scales it into the box.
                            If myImage.Image.Width > myImage.Image.Height Then
                                myImage.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                            End If
                            myImage.Style.ImageAlign.AlignHorz = ImageAlignHorzEnum.Center
                            doc.Body.Children.Add(myImage)
                        Else
                            rt.Text = Environment.NewLine & "The following graphic was generated by the R script: " & Environment.NewLine & Environment.NewLine & strChartSource
                            doc.Body.Children.Add(rt)
                        End If
                        ' Every chart gets a contents entry with only its file name, whether it
                        ' was embedded or replaced by the note.
                        tocItem.AddItem("Graphic '" & System.IO.Path.GetFileName(strChartSource) & "'", i + 1 + compStackPages)
                    ElseIf strLine.Contains("#Title#") Then
                        ' The text after each "#Title#" marker supplies one contents entry: its
                        ' first non-empty line, trimmed. For example, "#Title# Intake" followed by
                        ' a CRLF and the body yields "Intake". The text before the first marker
                        ' (element 0) is skipped.
                        Dim strSplit() As String = strLine.Split(New String() {"#Title#"}, StringSplitOptions.None)
                        ' There is one slot per split part, which is one more than the number of
                        ' markers. Entries fill from index 0 with no gaps, and markers followed by
                        ' no text leave slots as Nothing.
                        Dim strSolution(0 To strSplit.Length - 1) As String
                        Dim ii As Integer
                        Dim iCtr As Integer = 0
                        For ii = 1 To strSplit.Length - 1
                            Dim strCurrentLine As String = String.Empty
                            If strSplit(ii).Trim.Length > 0 Then
                                strCurrentLine = strSplit(ii).Trim.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries)(0)
                            End If
                            If strCurrentLine.Trim.Length > 0 Then
                                strSolution(iCtr) = strCurrentLine.Trim
                                iCtr += 1
                            End If
                        Next
                        ' The segment is shown with the markers removed, but the title lines stay
                        ' in the body.
                        rt.Text = strLine.Replace("#Title#", "")
                        doc.Body.Children.Add(rt)
                        ' Stopping at UBound minus one visits exactly as many slots as there are
                        ' markers. Unset or blank slots are skipped.
                        For iCtr = 0 To UBound(strSolution) - 1
                            If Not IsNothing(strSolution(iCtr)) Then
                                If Not strSolution(iCtr).Trim = "" Then
                                    tocItem.AddItem(strSolution(iCtr), i + 1 + compStackPages)
                                End If
                            End If
                        Next iCtr
                    ElseIf strLine.Contains("#Title/Inv#") Then
                        ' Contents entries are extracted the same way as for "#Title#", but using
                        ' "#Title/Inv#".
                        Dim strSplit() As String = strLine.Split(New String() {"#Title/Inv#"}, StringSplitOptions.None)
                        Dim intArr As Integer = strSplit.Length - 1
                        Dim strSolution(0 To intArr) As String
                        Dim ii As Integer
                        Dim iCtr As Integer = 0
                        For ii = 1 To strSplit.Length - 1
                            Dim strCurrentLine As String = String.Empty
                            If strSplit(ii).Trim.Length > 0 Then
                                strCurrentLine = strSplit(ii).Trim.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries)(0)
                            End If
                            If strCurrentLine.Trim.Length > 0 Then
                                strSolution(iCtr) = strCurrentLine.Trim
                                iCtr += 1
                            End If
                        Next
                        Dim strRecompiled As String = String.Empty
                        ' Any line holding a "#Title/Inv#" marker is removed with its CRLF, so
                        ' that title appears only in the table of contents. Then runs of three
                        ' and of two CRLFs become placeholders before splitting, so blank-line
                        ' spacing survives the filter that drops empty lines. Triples
                        ' are replaced first. Otherwise "\r\n\r\n\r\n" would become "{NLNL}\r\n"
                        ' and lose a line. Splitting on both CR and LF leaves an empty entry
                        ' between them, and the Length > 0 test below removes it.
                        Dim strLines() As String = Regex.Replace(Regex.Replace(Regex.Replace(strLine, "[^\r\n]*#Title/Inv#[^\r\n]*(\r\n)?", ""), vbCrLf & vbCrLf & vbCrLf, "{NLNLNL}"), vbCrLf & vbCrLf, "{NLNL}").Split(vbCrLf.ToCharArray, StringSplitOptions.None)
                        For Each line As String In strLines
                            ' Every kept line, including a placeholder line, gets one
                            ' Environment.NewLine appended.
                            If line.Length > 0 Then strRecompiled += line & Environment.NewLine
                        Next
                        ' Trace: "A\r\n\r\nB" becomes "A{NLNL}B", which is kept as one line,
                        ' "A{NLNL}B" plus CRLF, and then is restored to "A\r\n\r\nB\r\n".
                        strRecompiled = strRecompiled.Replace("{NLNLNL}", vbCrLf & vbCrLf & vbCrLf)
                        rt.Text = strRecompiled.Replace("{NLNL}", vbCrLf & vbCrLf)
                        doc.Body.Children.Add(rt)
                        ' Stopping at intArr - 1 covers one slot per marker, as in the "#Title#"
                        ' branch.
                        For iCtr = 0 To intArr - 1
                            If Not IsNothing(strSolution(iCtr)) Then
                                If Not strSolution(iCtr).Trim = "" Then
                                    tocItem.AddItem(strSolution(iCtr), i + 1 + compStackPages)
                                End If
                            End If
                        Next iCtr
                    Else
                        ' A segment with no marker is added exactly as written.
                        rt.Text = strLine
                        doc.Body.Children.Add(rt)
                    End If
                    i += 1
                    ' i now counts the non-empty segments added. A page break follows each one
                    ' (the text or the chart just added) except when i has reached the total
                    ' segment count.
                    If i < strPagesArray.Count Then
                        ' The break is set on the last child, which is the block just added. For
                        ' example, "A", a form feed and "B" split into two segments: A gets a
                        ' break and B does not.
                        doc.Body.Children(doc.Body.Children.Count - 1).BreakAfter = BreakEnum.Page
                    End If
                End If
            Next
            ' ##########
            ' BEGIN: Create the table of contents
            ' ##########
            Dim renTOCTitle As New RenderText
            renTOCTitle.Style.FontUnderline = True
            renTOCTitle.Style.TextAlignHorz = AlignHorzEnum.Center
            renTOCTitle.Text = "Table of Contents" & Environment.NewLine & Environment.NewLine
            ' Inserting at index 0 twice puts the title first and the contents list second, ahead
            ' of all segments.
            doc.Body.Children.Insert(0, tocItem)
            doc.Body.Children.Insert(0, renTOCTitle)
            ' The contents list ends with a page break, so the first segment starts on a new page,
            ' which the compStackPages offset in the page numbers relies on.
            tocItem.BreakAfter = BreakEnum.Page
            ' Generate lays out the whole document once all blocks are in place. The preview is
            ' then attached to it again.
            Me.C1PrintDocument1.Generate()
            ' This only drops the local reference; C1PrintDocument1 still holds the document.
            doc = Nothing
            Me.C1PrintPreviewControl1.Document = Me.C1PrintDocument1

        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                            ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Checks whether the lookfor is a font that was found in the system.
    ''' </summary>
    ''' <param name="myfont"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function CheckFont(ByVal myfont As String) As Boolean
        Try
            ' The match is a case-insensitive substring test, so "Consolas" is found in any family
            ' whose name contains it. If enumeration fails, the error is shown and the result is
            ' False.
            For Each fonty As FontFamily In FontFamily.Families
                If fonty.Name.ToLower.Contains(myfont.ToLower) = True Then
                    Return True
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                            ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return False
    End Function

    Private Sub FontName_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontName.SelectedIndexChanged
        Try
            ' The style is set before Clear and Reflow, so the blocks rebuilt from strFileName use
            ' the new font.
            Me.C1PrintDocument1.Style.FontName = FontName.SelectedItem.ToString
            Me.C1PrintDocument1.Clear()
            Call Reflow()
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                            ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub FontSize_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontSize.SelectedIndexChanged
        Try
            ' Picker entries are whole numbers from 6 to 24, so Convert.ToInt32 accepts them.
            Me.C1PrintDocument1.Style.FontSize = Convert.ToInt32(FontSize.SelectedItem)
            Me.C1PrintDocument1.Clear()
            Call Reflow()
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & _
                            ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a chart referenced by the document to a file within the document's folder.
    ''' </summary>
    ''' <param name="strChartSource">Chart path as written in the document.</param>
    ''' <returns>Full path of the chart file, or Nothing when it is not found.</returns>
    Private Function GetChartPath(ByVal strChartSource As String) As String
        ' The folder path ends with exactly one separator, so the prefix test below does not
        ' accept a sibling folder such as "C:\Runs2\" for "C:\Runs\".
        Dim strDocDir As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(strFileName)).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
        ' GetFullPath resolves ".." parts. A rooted reference replaces the folder entirely in
        ' Combine.
        Dim strCandidate As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(strDocDir, strChartSource))
        ' A reference that leaves the folder or points to a missing file falls back to its bare
        ' file name in the folder. For a document in "C:\Runs\", "plots\a.png" gives
        ' "C:\Runs\plots\a.png" when that file exists, and "..\x\a.png" gives "C:\Runs\a.png".
        If Not strCandidate.StartsWith(strDocDir, StringComparison.OrdinalIgnoreCase) OrElse Not System.IO.File.Exists(strCandidate) Then
            strCandidate = strDocDir & System.IO.Path.GetFileName(strChartSource)
        End If
        If System.IO.File.Exists(strCandidate) Then
            Return strCandidate
        End If
        ' Nothing makes Reflow write the text note instead of the image. An empty reference ends
        ' here, because the folder path itself is not a file.
        Return Nothing
    End Function

    ''' <summary>
    ''' Counts occurrences by jumping past each match, so matches never overlap. For example, "aa"
    ''' in "aaaa" counts 2.
    ''' </summary>
    Private Function CountWords(ByVal strTextSearched As String, ByVal strText As String) As Long
        Dim Pos As Integer = 0
        Dim WordCount As Integer = 0
        Do
            Pos = strText.IndexOf(strTextSearched, Pos)
            If (Pos <> -1) Then
                WordCount += 1
                Pos += strTextSearched.Length
            End If
        Loop Until Pos = -1
        ' The Integer count is widened to Long on return.
        Return WordCount
    End Function
End Class
