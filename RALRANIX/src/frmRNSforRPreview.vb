' Shows a document in a print preview window and can turn a plain-text report into a branded,
' paged document saved in the preview library's C1DX format. On load, the form does one of three
' things: opens a C1DX or C1D file directly, lays out any other file as plain text, or, when
' boolProcessRNSr is set, builds the report. To build it, ProcessRNSrDoc makes header and footer
' tables from brand files, Reflow splits the text on form feeds into pages with graph and title
' markers, and SaveFileasRNSr saves the result next to the source. strFileName is shared state:
' ProcessRNSrDoc and Reflow read it as the source text, and SaveFileasRNSr then repoints it at the
' saved file, so the save has to come last. Changing the font name or size clears the document and
' rebuilds it through Reflow. Errors are caught and shown in a message box.
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports C1.C1Preview
Imports C1.Win.C1Preview
Imports RALRANIX.ClassDefinitions

Public Class frmRNSforRPreview

    ''' <summary>
    ''' Starts empty so that PrintPDF skips the export before any file is set. Being Friend, other
    ''' code in the assembly can assign it directly, which skips the window title update that the
    ''' strFileName setter performs.
    ''' </summary>
    Friend _strFileName As String = String.Empty
    ''' <summary>
    ''' When True at load, Form_Load builds and saves a new .RNSr file from strFileName instead of
    ''' only displaying that file.
    ''' </summary>
    Friend _boolProcessRNSr As Boolean
    ''' <summary>
    ''' When True, Form_Load hides the font pickers and picks a fixed-width font, the same treatment
    ''' a file ending in .rnsr gets.
    ''' </summary>
    Private _boolOpenRNSfile As Boolean
    Private _strRNSrFileName As String
    ''' <summary>
    ''' ProcessRNSrDoc trims this into the header's solution level cell. It must be set before a
    ''' processing load, because Trim on Nothing throws and the error ends the build with a message
    ''' box.
    ''' </summary>
    Private _strSolutionLevel As String
    ''' <summary>
    ''' Reflow embeds graph images only when this is True; otherwise each graph page gets a text
    ''' note giving the graph's path.
    ''' </summary>
    Private _boolRetrieveGraphs As Boolean
    ''' <summary>
    ''' Reflow adds the title and the table of contents in front of the body only when this is True.
    ''' </summary>
    Private _boolCreateTOC As Boolean

    Public Property boolOpenRNSfile() As Boolean
        Get
            Return _boolOpenRNSfile
        End Get
        Set(ByVal value As Boolean)
            _boolOpenRNSfile = value
        End Set
    End Property
    Public Property strFileName() As String
        Get
            Return _strFileName
        End Get

        Set(ByVal value As String)
            _strFileName = value

            ' Besides storing the path, the setter retitles the window with the lowercased file
            ' name. ToLower is called on the value, so Nothing cannot be assigned through this
            ' property.
            Me.Text = "RALRANIX for R - " + Path.GetFileName(value.ToLower)
        End Set
    End Property
    Public Property boolProcessRNSr() As Boolean
        Get
            Return _boolProcessRNSr
        End Get

        Set(ByVal value As Boolean)
            _boolProcessRNSr = value
        End Set
    End Property
    Public Property strRNSrFileName() As String
        Get
            Return _strRNSrFileName
        End Get
        Set(ByVal Value As String)
            _strRNSrFileName = Value
        End Set
    End Property
    Public Property strSolutionLevel() As String
        Get
            Return _strSolutionLevel
        End Get
        Set(ByVal Value As String)
            _strSolutionLevel = Value
        End Set
    End Property
    Public Property boolRetrieveGraphs() As Boolean
        Get
            Return _boolRetrieveGraphs
        End Get
        Set(ByVal Value As Boolean)
            _boolRetrieveGraphs = Value
        End Set
    End Property

    Public Property boolCreateTOC() As Boolean
        Get
            Return _boolCreateTOC
        End Get
        Set(ByVal Value As Boolean)
            _boolCreateTOC = Value
        End Set
    End Property


    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Saved reports and forced .RNSr viewing use a fixed 8-point font and hide the pickers.
        ' Any other file gets pickers so the user can restyle the text.
        If boolOpenRNSfile = True Or Path.GetExtension(strFileName).ToLower = ".rnsr" Then

            FontName.Visible = False
            FontSize.Visible = False

            With C1PrintDocument1.Style

                ' CheckFont matches by case-insensitive substring, so any installed family whose
                ' name contains the text counts. If neither font is found, the font name is left
                ' as it was.
                If CheckFont("Consolas") = True Then
                    .FontName = "Consolas"
                Else
                    If CheckFont("Courier New") = True Then
                        .FontName = "Courier New"
                    End If
                End If

                .FontSize = 8
            End With

        Else
            FontName.Visible = True
            FontSize.Visible = True

            ' Shows the current style in the pickers before their lists are filled.
            FontName.Text = C1PrintDocument1.Style.FontName
            FontSize.Text = Convert.ToString(C1PrintDocument1.Style.FontSize)

            Dim objInstalledFontCollection As New System.Drawing.Text.InstalledFontCollection()

            For Each objFontFamily As FontFamily In objInstalledFontCollection.Families
                FontName.Items.Add(objFontFamily.Name)
            Next

            ' Sizes 6 through 24 are stored as strings; the FontSize handler converts the chosen
            ' one back to an integer.
            For intCount As Integer = 6 To 24
                FontSize.Items.Add(intCount.ToString())
            Next
        End If

        Try

            If boolProcessRNSr Then
                ' The output keeps the source's folder and base name with a .RNSr extension, for
                ' example report.txt becomes report.RNSr.
                Dim tmpFileName As String = Path.ChangeExtension(strFileName, ".RNSr")

                Me.Cursor = Cursors.WaitCursor

                'Call the getDistinctFilename just in case the filename exixts
                strRNSrFileName = CommonHelper.getDistinctFilename(tmpFileName)


                ' Order matters: ProcessRNSrDoc ends in Reflow, which reads strFileName as the
                ' source text, and SaveFileasRNSr then writes strRNSrFileName and repoints
                ' strFileName at it. Saving first would make Reflow read the saved file.
                Call ProcessRNSrDoc()

                Call SaveFileasRNSr()
            Else

                ' .RNSr files are C1DX documents, the format SaveFileasRNSr writes, so both
                ' extensions load the same way; any other file is shown as text.
                If Path.GetExtension(strFileName).ToLower = ".rnsr" Or Path.GetExtension(strFileName).ToLower = ".c1dx" Then
                    Me.Cursor = Cursors.WaitCursor

                    Me.C1PrintDocument1.Load(Me._strFileName, C1DocumentFormatEnum.C1DX)
                    Me.C1PrintPreviewControl1.Document = C1PrintDocument1
                    FontName.Visible = False
                    FontSize.Visible = False

                ElseIf Path.GetExtension(strFileName).ToLower = ".c1d" Then
                    Me.Cursor = Cursors.WaitCursor

                    Me.C1PrintDocument1.Load(Me._strFileName, C1DocumentFormatEnum.C1D)
                    Me.C1PrintPreviewControl1.Document = C1PrintDocument1
                    FontName.Visible = False
                    FontSize.Visible = False

                Else

                    Me.Cursor = Cursors.WaitCursor
                    ' Anything that is not C1DX or C1D is read as text and shown on default pages,
                    ' without markers, header or branding.
                    Call ProcessASCDoc()

                End If

            End If
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The cursor is reset here whichever branch ran and whether or not it failed.
            Me.Cursor = Cursors.Default
        End Try

        'Center the form relative to parent
        Me.CenterToParent()
    End Sub

    Private Sub OpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFile.Click
        With Me.OpenFileDialog1
            ' Only one file can be picked, and it must exist; the All Files entry lets text files
            ' be opened as well.
            .Filter = "RALRANIX for R (*.RNSr)|*.RNSr|All Files (*.*)|*.*"
            .Title = "Open"
            .CheckFileExists = True
            .Multiselect = False
            .FileName = ""

            If (.ShowDialog = DialogResult.OK) Then
                Try
                    ' The document is cleared before strFileName changes, so a failed load leaves
                    ' an empty preview rather than the old content.
                    Me.C1PrintDocument1.Clear()

                    ' Assigning through the property also retitles the window.
                    strFileName = .FileName

                    If Path.GetExtension(strFileName).ToLower = ".rnsr" Or Path.GetExtension(strFileName).ToLower = ".c1dx" Then
                        Me.Cursor = Cursors.WaitCursor

                        Me.C1PrintDocument1.Load(Me._strFileName, C1DocumentFormatEnum.C1DX)
                        Me.C1PrintPreviewControl1.Document = C1PrintDocument1
                        FontName.Visible = False
                        FontSize.Visible = False

                    ElseIf Path.GetExtension(strFileName).ToLower = ".c1d" Then
                        Me.Cursor = Cursors.WaitCursor

                        Me.C1PrintDocument1.Load(Me._strFileName, C1DocumentFormatEnum.C1D)
                        Me.C1PrintPreviewControl1.Document = C1PrintDocument1
                        FontName.Visible = False
                        FontSize.Visible = False
                    Else

                        Me.Cursor = Cursors.WaitCursor
                        Call ProcessASCDoc()
                        ' The pickers come back for a text file, where Form_Load filled them.
                        FontName.Visible = FontName.Items.Count > 0
                        FontSize.Visible = FontSize.Items.Count > 0

                    End If

                Catch ex As Exception
                    MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            End If

        End With
    End Sub

    Private Sub PrintPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPDF.Click


        If _strFileName <> "" Then

            ' The PDF sits next to the current file with the same base name, for example
            ' C:\out\run1.RNSr gives C:\out\run1.PDF. An existing PDF with that name is
            ' overwritten.
            Dim strPDFfileName As String = Path.GetDirectoryName(_strFileName) + Path.DirectorySeparatorChar + Path.GetFileNameWithoutExtension(_strFileName) + ".PDF"

            Me.Cursor = Cursors.WaitCursor

            Try
                Me.C1PrintDocument1.Export(strPDFfileName, True)
                ' xdg-open hands the PDF to the desktop's default viewer. The path is quoted so
                ' that spaces in it survive.
                System.Diagnostics.Process.Start("xdg-open", """" + strPDFfileName + """")
            Catch ex As Exception
                MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' This line follows the Catch, so the cursor is reset both on success and after a
            ' reported failure.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub SaveFileasRNSr()
        Me.Cursor = Cursors.WaitCursor

        Try
            ' If the save fails, the exception skips the next line, so strFileName and the window
            ' title keep pointing at the source text.
            Me.C1PrintDocument1.Save(strRNSrFileName, C1DocumentFormatEnum.C1DX)
            strFileName = strRNSrFileName
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ProcessASCDoc()
        Try

            ' A missing file leaves the document and preview unchanged, with no message.
            If File.Exists(_strFileName) Then
                Dim strFileText As String = My.Computer.FileSystem.ReadAllText(_strFileName)

                Dim rtDocText As New RenderText

                rtDocText.Text = strFileText

                With Me.C1PrintDocument1
                    ' Clearing removes earlier body content before the single text block is added.
                    .Clear()

                    Dim rtPageFooter As RenderText

                    ' The bracketed text is an expression that the preview library evaluates on
                    ' each page, giving output such as Page 2 of 5.
                    rtPageFooter = New RenderText("[iif(PageNo=1, ""Page "" & PageNo & "" of "" & PageCount, ""Page "" & PageNo & "" of "" & PageCount)]")

                    With rtPageFooter
                        ' The leading newline puts a blank line between the body and the page
                        ' number.
                        .Text = Environment.NewLine + .Text
                        .Style.TextAlignHorz = AlignHorzEnum.Right
                        .Style.FontBold = True

                    End With

                    .PageLayout.PageFooter = rtPageFooter
                    .Body.Children.Add(rtDocText)
                    ' Inside this With block, Reflow is the document's own layout pass, not the
                    ' form's Reflow method.
                    .Reflow()

                    Me.C1PrintPreviewControl1.Document = Me.C1PrintDocument1
                End With
            End If

        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ProcessRNSrDoc()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' If the source file is missing, nothing is built, but Form_Load still calls
            ' SaveFileasRNSr afterwards, which saves whatever the document currently holds.
            If File.Exists(strFileName) Then
                ' GetTempFileName creates an empty temp file. The decrypted logo is written there
                ' and later loaded from it as an image.
                Dim tmpFileName As String = My.Computer.FileSystem.GetTempFileName


                'Instantiate the crypto class to encrypt/decrypt the files
                Dim c1Crypto As New CryptoRegLib.clsCrypto

                Dim tblHeader As New RenderTable

                Dim tblFooter As New RenderTable

                Dim strLine1, strLine2, strLine3, strLine4, strLine5 As String

                strLine1 = String.Empty
                strLine2 = String.Empty
                strLine3 = String.Empty
                strLine4 = String.Empty
                strLine5 = String.Empty


                'Compact the path
                Dim strCompactedPath As String = CommonHelper.CompactPath(strRNSrFileName, 500, Me.C1PrintPreviewControl1)

                'Document Title
                Dim strDocTitle As String = Path.GetDirectoryName(strRNSrFileName)

                ' Brand files are searched relative to the output folder (strDocTitle), the user's
                ' documents folder and the program's startup folder.
                Dim strMyDocumentsFolderPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                Dim strStartupPath As String = Application.StartupPath
                Dim strBrandPath As String = String.Empty


                ' The first existing candidate wins, and the plain brand.z1z names are tried
                ' before the _256 ones. If none exists, strBrandPath stays empty, and the
                ' File.Exists checks below skip both decryption and the logo.
                If File.Exists(strDocTitle + "\..\Brand\brand.z1z") Then
                    strBrandPath = strDocTitle + "\..\Brand\brand.z1z"
                ElseIf File.Exists(strMyDocumentsFolderPath + "\JALNOVIO\RALRANIX Files\Brand\brand.z1z") Then
                    strBrandPath = strMyDocumentsFolderPath + "\JALNOVIO\RALRANIX Files\Brand\brand.z1z"
                ElseIf File.Exists(strDocTitle + "\..\Brand\brand_256.z1z") Then
                    strBrandPath = strDocTitle + "\..\Brand\brand_256.z1z"
                ElseIf File.Exists(strDocTitle + "\Brand\brand_256.z1z") Then
                    strBrandPath = strDocTitle + "\Brand\brand_256.z1z"
                ElseIf File.Exists(strDocTitle + "\brand_256.z1z") Then
                    strBrandPath = strDocTitle + "\brand_256.z1z"
                ElseIf File.Exists(strMyDocumentsFolderPath + "\JALNOVIO\RALRANIX Files\Brand\brand_256.z1z") Then
                    strBrandPath = strMyDocumentsFolderPath + "\JALNOVIO\RALRANIX Files\Brand\brand_256.z1z"
                ElseIf File.Exists(strStartupPath + "\Brand\brand_256.z1z") Then
                    strBrandPath = strStartupPath + "\Brand\brand_256.z1z"
                End If


                'Decrypt the z1z file
                If File.Exists(strBrandPath) Then
                    ' The logo is decrypted into the temp file; the header's logo cell reads it
                    ' from there.
                    c1Crypto.FileDecrypt(strBrandPath, tmpFileName, CommonHelper.Keytext)
                End If

                Dim strXMLbrand As String

                strXMLbrand = String.Empty


                ' The XML brand search has its own order, separate from the logo search, so the
                ' logo and the text can come from different folders.
                If File.Exists(strDocTitle + "\..\Brand\brand.xml") Then
                    strXMLbrand = strDocTitle + "\..\Brand\brand.xml"
                ElseIf File.Exists(strDocTitle + "\Brand\brand.xml") Then
                    strXMLbrand = strDocTitle + "\Brand\brand.xml"
                ElseIf File.Exists(strDocTitle + "\brand.xml") Then
                    strXMLbrand = strDocTitle + "\brand.xml"
                ElseIf File.Exists(strMyDocumentsFolderPath + "\JALNOVIO\RALRANIX Files\Brand\brand.xml") Then
                    strXMLbrand = strMyDocumentsFolderPath + "\JALNOVIO\RALRANIX Files\Brand\brand.xml"
                ElseIf File.Exists(strStartupPath + "\Brand\brand.xml") Then
                    strXMLbrand = strStartupPath + "\Brand\brand.xml"
                End If

                Dim objHeaderList As XmlNodeList

                If File.Exists(strXMLbrand) Then

                    Dim objBrandFile As New XmlDocument

                    Try

                        objBrandFile.Load(strXMLbrand)
                        ' Retrieve the list of headers/or footers
                        objHeaderList = objBrandFile.GetElementsByTagName("Header")

                        ' Only the first Header element is read, and only its first five child
                        ' nodes, each decrypted with the same key. Any failure, such as a missing
                        ' element, fewer than five children or a failed decryption, is swallowed,
                        ' and lines already read are kept.
                        strLine1 = c1Crypto.StringDecrypt(objHeaderList(0).ChildNodes.Item(0).InnerText, CommonHelper.Keytext)
                        strLine2 = c1Crypto.StringDecrypt(objHeaderList(0).ChildNodes.Item(1).InnerText, CommonHelper.Keytext)
                        strLine3 = c1Crypto.StringDecrypt(objHeaderList(0).ChildNodes.Item(2).InnerText, CommonHelper.Keytext)
                        strLine4 = c1Crypto.StringDecrypt(objHeaderList(0).ChildNodes.Item(3).InnerText, CommonHelper.Keytext)
                        strLine5 = c1Crypto.StringDecrypt(objHeaderList(0).ChildNodes.Item(4).InnerText, CommonHelper.Keytext)

                    Catch ex As Exception

                    End Try

                End If

                ' Any header line still empty becomes a single space before the five lines are
                ' joined into the brand cell.
                If strLine1 = String.Empty Then
                    strLine1 = " "
                End If

                If strLine2 = String.Empty Then
                    strLine2 = " "
                End If

                If strLine3 = String.Empty Then
                    strLine3 = " "
                End If

                If strLine4 = String.Empty Then
                    strLine4 = " "
                End If

                If strLine5 = String.Empty Then
                    strLine5 = " "
                End If


                With Me.C1PrintDocument1

                    ' The margins centre a fixed 6.5 by 10 inch printable area. For an 8.5 by 11
                    ' inch page, top and bottom are (11 - 10) / 2 = 0.5in and left and right are
                    ' (8.5 - 6.5) / 2 = 1in. InvariantCulture keeps the decimal point a dot
                    ' whatever the system locale.
                    Dim sngPageHeight As Single = .ConvertUnit(.PageLayout.PageSettings.Height, UnitTypeEnum.Inch)
                    .PageLayout.PageSettings.TopMargin = ((sngPageHeight - 10) / 2).ToString(CultureInfo.InvariantCulture) + "in"
                    .PageLayout.PageSettings.BottomMargin = ((sngPageHeight - 10) / 2).ToString(CultureInfo.InvariantCulture) + "in"

                    Dim sngPageWidth As Single = .ConvertUnit(.PageLayout.PageSettings.Width, UnitTypeEnum.Inch)
                    .PageLayout.PageSettings.LeftMargin = ((sngPageWidth - 6.5) / 2).ToString(CultureInfo.InvariantCulture) + "in"
                    .PageLayout.PageSettings.RightMargin = ((sngPageWidth - 6.5) / 2).ToString(CultureInfo.InvariantCulture) + "in"
                    'Write the header
                    With tblHeader
                        ' Five columns adding up to 100%: brand text, solution level, an unused
                        ' column, the logo, and a narrow right edge.
                        .Cols(0).Width = "68%"
                        .Cols(1).Width = "10%"
                        .Cols(2).Width = "10%"
                        .Cols(3).Width = "10%"
                        .Cols(4).Width = "2%"

                        ' Row 0 is five character units high, which holds the five brand text
                        ' lines.
                        .Rows(0).Height = New Unit(5, UnitTypeEnum.Ch)

                        'Write the Brand Text
                        .Cells(0, 0).CellStyle.TextColor = Drawing.Color.Black
                        ' The brand lines are joined with newlines into a single cell.
                        .Cells(0, 0).Text = strLine1 + System.Environment.NewLine & _
                            strLine2 + System.Environment.NewLine + _
                            strLine3 + System.Environment.NewLine + _
                            strLine4 + System.Environment.NewLine + _
                            strLine5

                        'Write the Solution Level on the second column
                        .Cells(0, 1).CellStyle.TextColor = Drawing.Color.Red
                        .Cells(0, 1).CellStyle.TextAlignHorz = AlignHorzEnum.Center

                        ' The leading newline pushes the solution level text down one line within
                        ' the row.
                        .Cells(0, 1).Text = System.Environment.NewLine & _
                            "Solution" & System.Environment.NewLine & _
                            "Level " + _strSolutionLevel.Trim


                        'Show the Brand Logo
                        If File.Exists(strBrandPath) Then
                            .Cells(0, 3).CellStyle.TextColor = Drawing.Color.Black
                            ' The logo is loaded from the decrypted temp file and stretched to the
                            ' cell while staying centred.
                            .Cells(0, 3).Image = Drawing.Image.FromFile(tmpFileName)

                            With .Cells(0, 3).Style.ImageAlign
                                .StretchHorz = True
                                .StretchVert = True
                                .AlignHorz = ImageAlignHorzEnum.Center
                                .AlignVert = ImageAlignVertEnum.Center
                            End With
                        End If


                        ' The branded row gets a light grey background; row 1 is a white spacer
                        ' that separates the header from the body.
                        .Rows(0).Style.BackColor = Drawing.Color.WhiteSmoke
                        .Cells(1, 0).Text = " " + vbCrLf

                        .Rows(1).Style.BackColor = Drawing.Color.White


                    End With

                    'Write the footer. The document is not generated yet, so it may have no page; the
                    ' footer is still written once.

                    For intPg As Integer = 0 To Math.Max(C1PrintDocument1.Pages.Count, 1) - 1

                        ' Each pass writes the same cells again, so the result is one three-row
                        ' footer whatever the page count.
                        With tblFooter

                            Dim rtPageFooter As New RenderText

                            ' This is the same per-page number expression used for plain text
                            ' documents.
                            rtPageFooter.Text = "[iif(PageNo=1, ""Page "" & PageNo & "" of "" & PageCount, ""Page "" & PageNo & "" of "" & PageCount)]"


                            'Set the Column widths
                            .Cols(0).Width = "75%"
                            ' The left column is left-aligned and the right column right-aligned,
                            ' so the path and the timestamp sit at opposite edges.
                            .Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left

                            .Cols(1).Width = "25%"
                            .Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right

                            'set the empty row only
                            .Cells(0, 0).Text = " " + vbCrLf
                            .Rows(0).Style.BackColor = Drawing.Color.White

                            ' The path shown is the compacted output path, not the source. The
                            ' timestamp uses a 12-hour clock with no AM/PM marker.
                            .Cells(1, 0).Text = strCompactedPath
                            .Cells(1, 1).Text = Format(Now, "MMM dd, yyyy - hh:mm:ss")
                            .Rows(1).Style.BackColor = Drawing.Color.WhiteSmoke

                            'Add the RALRANIX Version and pages
                            .Cells(2, 0).Text = "Ruminant Nutrition System for R v. " + String.Format("{0}.{1}.{2}.{3}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
                            .Cells(2, 1).Text = rtPageFooter.Text

                            .Rows(2).Style.BackColor = Drawing.Color.WhiteSmoke

                        End With

                    Next


                    ' The tables are assigned only after they are filled; bold and colour are set
                    ' on the layout's header and footer objects.
                    .PageLayout.PageHeader = tblHeader
                    .PageLayout.PageHeader.Style.FontBold = True

                    .PageLayout.PageFooter = tblFooter

                    .PageLayout.PageFooter.Style.TextColor = Drawing.Color.Black
                    .PageLayout.PageFooter.Style.FontBold = True

                    ' This is the form's Reflow, which lays out the body text between this header
                    ' and footer.
                    Me.Reflow()
                End With
            End If

        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub Reflow()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The whole source text is read at once. Form feeds in it mark page boundaries, and
            ' markers in it mark graphs and titles.
            Dim strFileText As String = My.Computer.FileSystem.ReadAllText(strFileName)

            Dim objPSSettings As C1PageSettings = Me.C1PrintDocument1.PageLayout.PageSettings

            'Check if into TOC file contains a "#Title#" or "#Title/Inv#"
            Dim intPages As Integer
            ' CountWords finds "#Title" inside both #Title# and #Title/Inv#. The estimated number
            ' of table of contents pages is ceiling((titles + 2) / 65): 0 titles gives 1 page, and
            ' 130 titles gives ceiling(132 / 65) = 3. The body page numbers in the contents are
            ' shifted by this estimate.
            intPages = Math.Ceiling((CountWords("#Title", strFileText) + 2) / 65)

            'Stacking rule only for GUI
            Me.C1PrintDocument1.Stacking = StackingRulesEnum.BlockTopToBottom
            ' Each form feed (character 12) starts a new page segment.
            Dim strPages() As String = strFileText.Split(New Char() {ChrW(&HC)})

            Dim strLine As String
            strLine = String.Empty

            'Create the table of contents
            Dim tocTOC As New RenderToc(C1PrintDocument1)

            With Me.C1PrintDocument1
                Dim intPageCount As Integer = 0

                For Each sPage In strPages
                    strLine = sPage
                    ' Empty segments are skipped and do not advance intPageCount, so they take no
                    ' page and are not counted in contents page numbers.
                    If strLine.Length > 0 Then

                        Dim rtText As New RenderText
                        Dim rtGraph As New RenderImage(C1PrintDocument1)

                        ' Only one branch runs per page, in the order shown. A page with a graph
                        ' marker is treated as a graph page even if it also holds title markers,
                        ' and #Title# is checked before #Title/Inv#.
                        If strLine.Contains("#RetrieveGraph#") Then

                            ' The pattern has a capturing group, so the brace contents are
                            ' returned as their own array element. Index 1 is the text inside the
                            ' first {...} on the page; a marker with no path leaves it empty.
                            Dim strGraphBreak() As String = System.Text.RegularExpressions.Regex.Split(strLine.Trim, "\{(.*?)\}", System.Text.RegularExpressions.RegexOptions.None)

                            Dim strGraphFile As String
                            strGraphFile = String.Empty

                            ' With no braces on the page, the split returns a single element and
                            ' the graph path stays empty.
                            If strGraphBreak.Length > 1 Then strGraphFile = strGraphBreak(1)

                            ' When the recorded path no longer exists, a file with the same name
                            ' in the source file's folder is used instead.
                            If Not File.Exists(strGraphFile) Then
                                'Maybe the user decided to change the directory based on the .RNSr file....
                                If File.Exists(Path.GetDirectoryName(strFileName) + "\" + Path.GetFileName(strGraphFile)) Then
                                    strGraphFile = Path.GetDirectoryName(strFileName) + "\" + Path.GetFileName(strGraphFile)
                                End If
                            End If

                            ' The image is embedded only when graphs are requested and the file is
                            ' found. Otherwise a text note with the path is added. Both cases get
                            ' a contents entry pointing at this page.
                            If boolRetrieveGraphs And File.Exists(strGraphFile) Then

                                rtGraph.Image = System.Drawing.Image.FromFile(strGraphFile)

                                ' The page and margin values are used as plain numbers and written
                                ' back in inches. The height leaves a further 1.25 free,
                                ' presumably for the header and footer.
                                Dim sngWidth As Single = (objPSSettings.Width.Value - objPSSettings.LeftMargin.Value - objPSSettings.RightMargin.Value)
                                Dim sngHeight As Single = (objPSSettings.Height.Value - objPSSettings.TopMargin.Value - objPSSettings.BottomMargin.Value - 1.25)

                                rtGraph.Clip = False
                                rtGraph.Style.ImageAlign.KeepAspectRatio = True
                                rtGraph.Style.ImageAlign.StretchHorz = True
                                rtGraph.Style.ImageAlign.StretchVert = True

                                rtGraph.Width = sngWidth.ToString(CultureInfo.InvariantCulture) + "in"
                                rtGraph.Height = sngHeight.ToString(CultureInfo.InvariantCulture) + "in"

                                ' An image wider than it is tall is turned 90 degrees so that it
                                ' fills the tall page area as much as possible.
                                If rtGraph.Image.Width > rtGraph.Image.Height Then
                                    rtGraph.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                                End If
                                rtGraph.Style.ImageAlign.AlignHorz = ImageAlignHorzEnum.Center

                                .Body.Children.Add(rtGraph)
                            Else
                                rtText.Text = Environment.NewLine + "The following graphic was generated by the R script: " + Environment.NewLine + Environment.NewLine + strGraphFile

                                .Body.Children.Add(rtText)
                            End If

                            'Add the graphic filename
                            tocTOC.AddItem("Graphic '" + Path.GetFileName(strGraphFile) + "'", intPageCount + 1 + intPages)

                        ElseIf strLine.Contains("#Title#") Then

                            Dim strTitleSplit() As String
                            ' Element 0 is the text before the first marker and is never a title.
                            ' Each later element yields one title: the first non-empty line after
                            ' its marker.
                            strTitleSplit = strLine.Split(New String() {"#Title#"}, StringSplitOptions.None)

                            Dim intSplit As Integer
                            Dim intCtr As Integer

                            Dim strTitles() As String
                            Dim strTitle As String
                            ' strTitles gets one slot more than the number of markers and is
                            ' filled from index 0 without gaps. For example, "x#Title#Intro" +
                            ' CRLF + "y#Title#End" splits into three parts, so the array has slots
                            ' 0 to 2 and the titles Intro and End land in slots 0 and 1.
                            intCtr = UBound(strTitleSplit)

                            ReDim strTitles(intCtr)

                            intCtr = 0
                            For intSplit = 1 To UBound(strTitleSplit)
                                strTitle = String.Empty

                                If strTitleSplit(intSplit).Trim.Length > 0 Then
                                    ' Splitting on CR and LF separately, without empty entries,
                                    ' gives the first non-empty line of the piece.
                                    strTitle = (strTitleSplit(intSplit).Trim.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries))(0)
                                End If


                                If strTitle.Trim.Length > 0 Then

                                    strTitles(intCtr) = strTitle.Trim
                                    intCtr = intCtr + 1

                                End If
                            Next


                            ' The body keeps the title text; only the marker itself is removed.
                            rtText.Text = strLine.Replace("#Title#", "")

                            .Body.Children.Add(rtText)

                            ' The last slot can never be filled, because there is one slot more
                            ' than there are markers. Stopping one short of UBound still covers
                            ' every title collected: in the example above, the loop runs over
                            ' slots 0 and 1.
                            Dim intLimit As Integer = UBound(strTitles) - 1

                            For intCtr = LBound(strTitles) To intLimit
                                If (Not IsNothing(strTitles(intCtr))) Then
                                    If strTitles(intCtr).Trim <> "" Then
                                        tocTOC.AddItem(strTitles(intCtr), intPageCount + 1 + intPages)
                                    End If
                                End If


                            Next
                        ElseIf strLine.Contains("#Title/Inv#") Then

                            Dim strTitleSplit() As String
                            strTitleSplit = strLine.Split(New String() {"#Title/Inv#"}, StringSplitOptions.None)

                            Dim intSplit As Integer
                            Dim intCtr As Integer

                            Dim strTitles() As String
                            Dim strTitle As String
                            intCtr = UBound(strTitleSplit)

                            ReDim strTitles(intCtr)

                            intCtr = 0
                            For intSplit = 1 To UBound(strTitleSplit)
                                strTitle = String.Empty

                                If strTitleSplit(intSplit).Trim.Length > 0 Then
                                    ' The titles are collected in the same way as for #Title#.
                                    strTitle = (strTitleSplit(intSplit).Trim.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries))(0)
                                End If


                                If strTitle.Trim.Length > 0 Then
                                    strTitles(intCtr) = strTitle.Trim
                                    intCtr = intCtr + 1

                                End If
                            Next
                            Dim rdText As String
                            rdText = String.Empty

                            ' Lines carrying "#Title/Inv#" are removed with their CRLF, so the
                            ' title goes to the TOC but is not printed in the body. Then triple and
                            ' double CRLF runs are swapped for placeholders before splitting, so
                            ' blank-line spacing survives the split. Triples must be replaced
                            ' first, otherwise the double pattern would break them apart.
                            ' Splitting on both CR and LF leaves an empty entry for each single
                            ' CRLF, and the Length check drops it.
                            Dim strTitleBreak() As String = System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(strLine, "[^\r\n]*#Title/Inv#[^\r\n]*(\r\n)?", ""), vbCrLf + vbCrLf + vbCrLf, "{NLNLNL}"), vbCrLf + vbCrLf, "{NLNL}").Split(vbCrLf.ToCharArray, StringSplitOptions.None)

                            Dim strTitle1 As String

                            ' Only non-empty pieces are rejoined, each followed by a newline. The
                            ' placeholders survive as text inside the pieces until they are
                            ' restored below.
                            For Each strTitle1 In strTitleBreak
                                If strTitle1.Length > 0 Then


                                    rdText = rdText + strTitle1 + Environment.NewLine
                                End If
                            Next

                            ' Triples are restored before doubles, because the {NLNL} text does
                            ' not occur inside {NLNLNL}, so the order keeps the two apart.
                            rdText = rdText.Replace("{NLNLNL}", vbCrLf + vbCrLf + vbCrLf)

                            rtText.Text = rdText.Replace("{NLNL}", vbCrLf + vbCrLf)

                            .Body.Children.Add(rtText)

                            ' The same limit rule applies here as for #Title# pages.
                            Dim intLimit As Integer = UBound(strTitles) - 1

                            For intCtr = LBound(strTitles) To intLimit
                                If (Not IsNothing(strTitles(intCtr))) Then
                                    If strTitles(intCtr).Trim <> "" Then
                                        tocTOC.AddItem(strTitles(intCtr), intPageCount + 1 + intPages)
                                    End If
                                End If
                            Next
                        Else
                            ' Pages without markers are added as they stand.
                            rtText.Text = strLine
                            .Body.Children.Add(rtText)
                        End If

                        ' intPageCount counts only non-empty segments and is the base for contents
                        ' page numbers: the first body page gets 1 + intPages.
                        intPageCount = intPageCount + 1

                        ' A page break is added after the most recent block until the count
                        ' reaches the number of segments, so the last block normally gets no
                        ' trailing break.
                        If intPageCount < strPages.Count Then
                            .Body.Children(.Body.Children.Count - 1).BreakAfter = BreakEnum.Page
                        End If


                    End If
                Next

                'Add the auto-generated TOC
                If boolCreateTOC Then

                    Dim rtTOCtitle As New RenderText

                    rtTOCtitle.Style.FontUnderline = True
                    rtTOCtitle.Style.TextAlignHorz = AlignHorzEnum.Center
                    rtTOCtitle.Text = "Table of Contents" + Environment.NewLine + Environment.NewLine

                    ' Both blocks go to index 0, so inserting the heading second puts it before
                    ' the contents list.
                    .Body.Children.Insert(0, tocTOC)

                    .Body.Children.Insert(0, rtTOCtitle)

                    ' The break after the contents list makes the body start on a new page.
                    tocTOC.BreakAfter = BreakEnum.Page
                End If


                ' Generate lays out the pages; the preview is pointed at the document afterwards.
                .Generate()
            End With
            Me.C1PrintPreviewControl1.Document = Me.C1PrintDocument1

        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Public Function CheckFont(ByVal myfont As String) As Boolean
        Try
            For Each ff As FontFamily In FontFamily.Families
                ' Matching is case-insensitive and by substring, so "Courier New" also matches any
                ' family whose name contains it.
                If ff.Name.ToLower.Contains(myfont.ToLower) Then
                    Return True
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' False is returned when no family matches, or after a failure has been reported.
        Return False
    End Function

    Private Sub FontName_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontName.SelectedIndexChanged
        Try
            ' Changing the font rebuilds the document from the file through Reflow, marker
            ' handling included, rather than through ProcessASCDoc.
            Me.C1PrintDocument1.Style.FontName = Me.FontName.SelectedItem.ToString()
            Me.C1PrintDocument1.Clear()
            Me.Reflow()
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub FontSize_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontSize.SelectedIndexChanged
        Try
            ' The chosen item is one of the strings 6 to 24 added in Form_Load, converted to an
            ' integer size.
            Me.C1PrintDocument1.Style.FontSize = Convert.ToInt32(Me.FontSize.SelectedItem)
            Me.C1PrintDocument1.Clear()
            Me.Reflow()
        Catch ex As Exception
            MessageBox.Show("The following error(s) occurred:" + Environment.NewLine + Environment.NewLine + ex.Message, "RALRANIX for R Viewer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub NavigationPane_Clicked(sender As Object, e As EventArgs) Handles NavigationPane.Click
        ' Each click shows or hides the preview's navigation panel.
        Me.C1PrintPreviewControl1.NavigationPanelVisible = Not Me.C1PrintPreviewControl1.NavigationPanelVisible
    End Sub

    Private Function CountWords(strTextSearched As String, strText As String) As Long

        Dim intPosition As Int32 = 0
        Dim intCount As Int32 = 0
        Do
            ' The search restarts after each match, so matches never overlap. For example,
            ' "#Title" occurs twice in "#Title#a#Title/Inv#".
            intPosition = strText.IndexOf(strTextSearched, intPosition)
            If intPosition <> -1 Then
                intCount += 1
                intPosition += strTextSearched.Length
            End If
        Loop Until intPosition = -1

        Return intCount
    End Function

End Class
