' Builds the page header and footer tables for the mix optimization report, and handles the form's
' close button and its solver radio buttons. MainPageHeader looks for an encrypted brand image and
' an XML file of encrypted header lines, first under the user's Documents folder and then beside
' the executable. It decrypts both with one passphrase and lays them into tabHeader, with the text
' on the left and the image near the right. MainPageFooter fills tabFooter with a print timestamp
' and a page counter and attaches it to C1PrintDocument1's page layout.
Imports System.IO
Imports System.Data.SqlClient
Imports C1.C1Report
Imports C1.C1Preview
Imports C1.Win.C1Preview
Imports System.Environment
Imports C1.C1Excel
Imports System.Drawing.Color
Imports C1.Win
Imports System.Xml
Imports System.Drawing.Printing
Imports RALRANIX.Optimization
Imports CryptoRegLib.clsCrypto

Partial Public Class frmMixOptimize
    Inherits System.Windows.Forms.Form

#Region " Close Processes "

    Private Sub btnMixReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMixReturn.Click
        Me.Close()
    End Sub

#End Region

#Region " Reporting Functions "

    ''' <summary>
    ''' Fills tabHeader's first row with up to five decrypted brand lines and an optional decrypted
    ''' logo, then adds a blank white spacer row. A missing brand file only leaves that part blank;
    ''' it does not stop the header from being built.
    ''' </summary>
    Public Sub MainPageHeader()
        '==============================================================================
        '   Declare temporary variable(s). 
        '==============================================================================
        Dim tmpMainPic As String = My.Computer.FileSystem.GetTempFileName
        ' The same passphrase decrypts both the image file and every header string read from the
        ' XML.
        Dim tmpMainPass As String = "BRAND_KEY_PLACEHOLDER"

        '==============================================================================
        '   Define encryption library and decrypt file. 
        '==============================================================================
        Dim myLib As New CryptoRegLib.clsCrypto
        '==============================================================================
        '   Declare temporary variable(s). 
        '==============================================================================
        Dim tmpHF01 As String = String.Empty
        Dim tmpHF02 As String = String.Empty
        Dim tmpHF03 As String = String.Empty
        Dim tmpHF04 As String = String.Empty
        Dim tmpHF05 As String = String.Empty
        '==============================================================================
        '   Define local application data location. 
        '==============================================================================
        Dim strAppData As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        '==============================================================================

        '==============================================================================
        '   Dim an instance of xmlDocument object. 
        '==============================================================================
        Dim myXML As System.Xml.XmlDocument
        ' Stays empty when neither brand image exists, and File.Exists on an empty path returns
        ' False, so the decrypt step and the image placement are both skipped.
        Dim myPath As String = String.Empty
        '==============================================================================

        '==============================================================================
        '   Locate the brand image file. 
        '==============================================================================
        If File.Exists(strAppData & "\JALNOVIO\RALRANIX Files\Brand\brand_256.z1z") Then
            ' The copy under Documents takes precedence over the one shipped in the application's
            ' Brand folder.
            myPath = strAppData & "\JALNOVIO\RALRANIX Files\Brand\brand_256.z1z"
        ElseIf File.Exists(Application.StartupPath & "\Brand\brand_256.z1z") Then
            myPath = Application.StartupPath & "\Brand\brand_256.z1z"
        End If

        If File.Exists(myPath) Then
            ' The decrypted image goes into the temp file created above, which is read back when
            ' the header cell is filled and deleted afterwards.
            myLib.FileDecrypt(myPath, tmpMainPic, tmpMainPass)
        End If

        '==============================================================================
        '   Locate the brand header footer file. 
        '==============================================================================
        Dim strMyPath As String = String.Empty
        If File.Exists(strAppData & "\JALNOVIO\RALRANIX Files\Brand\brand.xml") Then
            strMyPath = strAppData & "\JALNOVIO\RALRANIX Files\Brand\brand.xml"
        ElseIf File.Exists(Application.StartupPath & "\Brand\brand.xml") Then
            strMyPath = Application.StartupPath & "\Brand\brand.xml"
        End If
        '==============================================================================

        '==============================================================================
        '   Read in the enciphered header footer data. 
        '==============================================================================
        If File.Exists(strMyPath) Then
            ' Any load or decrypt failure is swallowed. Lines decrypted before the failure keep
            ' their text and the rest stay empty.
            Try
                '==============================================================================
                '   Create a new instance of xmlDocument object. 
                '==============================================================================
                myXML = New System.Xml.XmlDocument
                '==============================================================================

                '==============================================================================
                '   Load xmlDocument with temp xml file. 
                '==============================================================================
                myXML.Load(strMyPath)
                '==============================================================================
                '   Declare xmlNodeList object to iterate through 
                '   temp xml file and search for matching objects. 
                '==============================================================================
                Dim myXMLNodes As XmlNodeList = myXML.GetElementsByTagName("Header")
                '==============================================================================

                tmpHF01 = myLib.StringDecrypt(myXMLNodes(0).ChildNodes.Item(0).InnerText, tmpMainPass)
                ' The Header element must have at least five child nodes in order, and each
                ' child's text becomes one header line. With fewer children, the out-of-range
                ' access ends the Try block early.
                tmpHF02 = myLib.StringDecrypt(myXMLNodes(0).ChildNodes.Item(1).InnerText, tmpMainPass)
                tmpHF03 = myLib.StringDecrypt(myXMLNodes(0).ChildNodes.Item(2).InnerText, tmpMainPass)
                tmpHF04 = myLib.StringDecrypt(myXMLNodes(0).ChildNodes.Item(3).InnerText, tmpMainPass)
                tmpHF05 = myLib.StringDecrypt(myXMLNodes(0).ChildNodes.Item(4).InnerText, tmpMainPass)

            Catch myXMLEx As Exception
            End Try
        End If
        '==============================================================================
        If tmpHF01 = String.Empty Then tmpHF01 = " "
        ' By this point every one of the five values is non-empty, so the joined cell text always
        ' has five lines.
        If tmpHF02 = String.Empty Then tmpHF02 = " "
        If tmpHF03 = String.Empty Then tmpHF03 = " "
        If tmpHF04 = String.Empty Then tmpHF04 = " "
        If tmpHF05 = String.Empty Then tmpHF05 = " "

        With tabHeader
            ' The five column widths add up to 100% of the table width.
            .Cols(0).Width = "68%"
            .Cols(1).Width = "10%"
            .Cols(2).Width = "10%"
            .Cols(3).Width = "10%"
            .Cols(4).Width = "2%"

            .Cells(0, 0).CellStyle.TextColor = Black
            .Cells(0, 0).Text = tmpHF01 & NewLine & tmpHF02 & NewLine & tmpHF03 & NewLine & tmpHF04 & NewLine & tmpHF05

            ' Column 1 is styled red and centered, but no text is put into it here.
            .Cells(0, 1).CellStyle.TextColor = Red
            .Cells(0, 1).CellStyle.TextAlignHorz = AlignHorzEnum.Center

            If File.Exists(myPath) Then
                .Cells(0, 3).CellStyle.TextColor = Black
                ' The image is copied into a new Bitmap and the loaded one is disposed. This
                ' releases the lock that Image.FromFile holds on the temp file, so the File.Delete
                ' below can succeed.
                Using tmpImg As System.Drawing.Image = System.Drawing.Image.FromFile(tmpMainPic)
                    .Cells(0, 3).Image = New System.Drawing.Bitmap(tmpImg)
                End Using
                .Cells(0, 3).CellStyle.ImageAlign.AlignHorz = ImageAlignHorzEnum.Center
            End If
            ' Runs even when no image was decrypted, because GetTempFileName already created an
            ' empty file on disk.
            File.Delete(tmpMainPic)

            .Rows(0).Style.BackColor = WhiteSmoke

            ' Second row is a blank white spacer that separates the shaded header row from the
            ' report body.
            .Cells(1, 0).Text = " " & vbCrLf
            .Rows(1).Style.BackColor = White

            ' A fixed-width font at size 8 keeps the five stacked brand lines aligned.
            .Style.FontName = "Courier New"
            .Style.FontSize = 8
        End With

    End Sub

    ''' <summary>
    ''' Builds a two-row footer: a blank white spacer row, then the print time on the left and the
    ''' page counter on the right. The finished table is assigned as the page footer of
    ''' C1PrintDocument1.
    ''' </summary>
    Private Sub MainPageFooter()
        With tabFooter
            Dim page As New RenderText
            ' The bracketed text is an expression that the print document evaluates on each page,
            ' so PageNo and PageCount are filled in when the document renders, not at this point.
            page.Text = "[iif(PageNo=1, ""Page "" & PageNo & "" of "" & PageCount, ""Page "" & PageNo & "" of "" & PageCount)]"

            .Cols(0).Width = "75%"
            .Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
            .Cols(1).Width = "25%"
            .Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right

            .Cells(0, 0).Text = " " & vbCrLf
            .Rows(0).Style.BackColor = White

            ' The timestamp is taken once, when the footer is built, so every page shows the same
            ' time.
            .Cells(1, 0).Text = Format(Now, "MMM dd, yyyy - hh:mm:ss")

            ' Only the expression text is copied into the cell; the RenderText object itself is
            ' not added to the table.
            .Cells(1, 1).Text = page.Text


            'Add the footer to the pagelayout object of the C1PrintDocument object
            C1PrintDocument1.PageLayout.PageFooter = tabFooter

        End With
    End Sub
#End Region

#Region " Optimization "

    ''' <summary>
    ''' Sets rdOpt_Intpt to enabled each time rdOpt_Glpk's checked state changes, whether it becomes
    ''' checked or unchecked.
    ''' </summary>
    Private Sub rdOpt_Glpk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdOpt_Glpk.CheckedChanged
        rdOpt_Intpt.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets rdOpt_Intpt to disabled each time rdOpt_LPSolve's checked state changes, whether it
    ''' becomes checked or unchecked.
    ''' </summary>
    Private Sub rdOpt_LPSolve_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdOpt_LPSolve.CheckedChanged
        rdOpt_Intpt.Enabled = False
    End Sub

#End Region

End Class
