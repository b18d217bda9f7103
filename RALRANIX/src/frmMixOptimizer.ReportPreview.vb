' Builds the header and footer tables for the report print documents and handles the preview
' window's buttons. The header takes an optional caption and logo from brand files, looked for
' first under the user's Documents folder and then under the startup folder, both decrypted with
' CommonHelper.Keytext. Three parallel sets of controls (Detach1-3, NavigationPane1-3) map by
' sender name onto C1PrintDocument1-3 and C1PrintPreviewControl1-3. Detaching saves the chosen
' document as a temporary .C1dx file, opens it in frmPreview and deletes the file when that window
' closes.
Imports RALRANIX.Optimization.clsReversePartialMixingMathFunctions

Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1List
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Input
Imports C1.Win.C1Command
Imports C1.C1Preview
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.ClassDefinitions.CommonHelper
Imports RALRANIX.Optimization
Imports RALRANIX.Foundation.Classes.clsIngredients
Imports System.IO

Partial Public Class frmMixOptimizer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills a header table: row 0 holds the caption text in column 0 and the logo in column 3, and
    ''' row 1 is a blank spacer.
    ''' </summary>
    Public Sub MainPageHeader(tabHeader As RenderTable)
        Dim strImagePath As String = String.Empty
        Dim enc As New CryptoRegLib.clsCrypto
        Dim strCompanyName As String = String.Empty
        Dim strAddress1 As String = String.Empty
        Dim strAddress2 As String = String.Empty
        Dim strAddress3 As String = String.Empty
        Dim strAddress4 As String = String.Empty
        Dim strBrandDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Dim strBrandWorkingDir As String = Application.StartupPath
        Dim strBrandImageFile As String = String.Empty

        ' The logo search order is the full-size file under Documents, then the 256 variant there,
        ' then the 256 variant in the startup folder; if none exists the path stays empty and no
        ' logo is drawn.
        If File.Exists(strBrandDir & "\JALNOVIO\RALRANIX Files\Brand\brand.z1z") Then
            strBrandImageFile = strBrandDir & "\JALNOVIO\RALRANIX Files\Brand\brand.z1z"
        ElseIf File.Exists(strBrandDir & "\JALNOVIO\RALRANIX Files\Brand\brand_256.z1z") Then
            strBrandImageFile = strBrandDir & "\JALNOVIO\RALRANIX Files\Brand\brand_256.z1z"
        ElseIf File.Exists(strBrandWorkingDir & "\Brand\brand_256.z1z") Then
            strBrandImageFile = strBrandWorkingDir & "\Brand\brand_256.z1z"
        End If

        Dim strCaptionFile As String = String.Empty

        ' The caption file is taken from Documents first, otherwise from the startup folder, and
        ' it is skipped if neither exists.
        If File.Exists(strBrandDir & "\JALNOVIO\RALRANIX Files\Brand\brand.xml") Then
            strCaptionFile = strBrandDir & "\JALNOVIO\RALRANIX Files\Brand\brand.xml"
        ElseIf File.Exists(strBrandWorkingDir & "\Brand\brand.xml") Then
            strCaptionFile = strBrandWorkingDir & "\Brand\brand.xml"
        End If

        If File.Exists(strCaptionFile) = True Then
            Try
                Dim xmlDoc As New System.Xml.XmlDocument
                xmlDoc.Load(strCaptionFile)
                ' The first Header element must hold five children in order: company name, then
                ' four address lines. Any failure is swallowed, so fields read before the error
                ' keep their values and the rest stay empty.
                Dim elemList As System.Xml.XmlNodeList = xmlDoc.GetElementsByTagName("Header")

                strCompanyName = enc.StringDecrypt(elemList(0).ChildNodes.Item(0).InnerText, CommonHelper.Keytext)
                strAddress1 = enc.StringDecrypt(elemList(0).ChildNodes.Item(1).InnerText, CommonHelper.Keytext)
                strAddress2 = enc.StringDecrypt(elemList(0).ChildNodes.Item(2).InnerText, CommonHelper.Keytext)
                strAddress3 = enc.StringDecrypt(elemList(0).ChildNodes.Item(3).InnerText, CommonHelper.Keytext)
                strAddress4 = enc.StringDecrypt(elemList(0).ChildNodes.Item(4).InnerText, CommonHelper.Keytext)
            Catch ex As Exception

            End Try
        End If

        ' Blank fields become a single space, so each of the five newline-separated lines in cell
        ' (0,0) holds a character.
        If strCompanyName = String.Empty Then strCompanyName = " "
        If strAddress1 = String.Empty Then strAddress1 = " "
        If strAddress2 = String.Empty Then strAddress2 = " "
        If strAddress3 = String.Empty Then strAddress3 = " "
        If strAddress4 = String.Empty Then strAddress4 = " "

        With tabHeader
            ' Widths total 100%: 68% caption, three 10% columns with the logo in the third, and a
            ' 2% right margin.
            .Cols(0).Width = "68%"
            .Cols(1).Width = "10%"
            .Cols(2).Width = "10%"
            .Cols(3).Width = "10%"
            .Cols(4).Width = "2%"
            ' The 5 cm row height also bounds the stretched logo.
            .Rows(0).Height = New Unit(5, UnitTypeEnum.Cm)

            .Cells(0, 0).CellStyle.TextColor = Color.Black
            .Cells(0, 0).Text = strCompanyName & Environment.NewLine & strAddress1 & Environment.NewLine & strAddress2 & Environment.NewLine & strAddress3 & Environment.NewLine & strAddress4

            If File.Exists(strBrandImageFile) Then
                ' The logo is stored encrypted, so it is decrypted into a temp file and loaded
                ' from there. The image is read into memory so the temp file can be deleted.
                strImagePath = My.Computer.FileSystem.GetTempFileName
                enc.FileDecrypt(strBrandImageFile, strImagePath, CommonHelper.Keytext)
                With .Cells(0, 3)
                    .CellStyle.TextColor = Color.Black
                    .Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(strImagePath)))
                    ' The logo is stretched both ways to fill its cell and centred.
                    With .Style.ImageAlign
                        .StretchHorz = True
                        .StretchVert = True
                        .AlignHorz = ImageAlignHorzEnum.Center
                        .AlignVert = ImageAlignVertEnum.Center
                    End With
                End With
                File.Delete(strImagePath)
            End If
            .Rows(0).Style.BackColor = Color.WhiteSmoke

            .Cells(1, 0).Text = " " & vbCrLf
            .Rows(1).Style.BackColor = Color.White
            ' The font and size apply to the whole table.
            .Style.FontName = "Consolas"
            .Style.FontSize = 8
        End With
    End Sub
    ''' <summary>
    ''' The parameter is untyped, so these members are late-bound. Column 0 (75%) is left-aligned
    ''' and column 1 (25%) right-aligned.
    ''' </summary>
    Private Sub MainPageFooter(tabfooter)
        With tabfooter
            Dim textpagenumbers As New RenderText
            ' The bracketed text is an expression evaluated at render time; both iif branches give
            ' the same text, e.g. "Page 2 of 5".
            textpagenumbers.Text = "[iif(PageNo=1, ""Page "" & PageNo & "" of "" & PageCount, ""Page "" & PageNo & "" of "" & PageCount)]"

            .Cols(0).Width = "75%"
            .Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
            .Cols(1).Width = "25%"
            .Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

            .Cells(0, 0).Text = " " & vbCrLf
            .Rows(0).Style.BackColor = Color.White
            .Cells(1, 0).Text = "Ruminant Nutrition System for R v. " & String.Format("{0}.{1}.{2}.{3}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
            ' Only the RenderText's Text string is placed in the cell.
            .Cells(1, 1).Text = textpagenumbers.Text
            .Rows(1).Style.BackColor = Color.WhiteSmoke

        End With
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub C1Button3_Click(sender As Object, e As EventArgs) Handles C1Button3.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' One handler serves all three detach buttons; the sender's name selects the document.
    ''' </summary>
    Private Sub Detach_Click(sender As Object, e As EventArgs) Handles Detach1.Click, Detach2.Click, Detach3.Click
        Try
            Dim strFileName As String = My.Computer.FileSystem.GetTempFileName
            Dim strTempFile As String = strFileName
            ' GetTempFileName creates an empty .tmp file; its path is reused with a .C1dx
            ' extension and the placeholder is deleted, e.g. tmp1A2.tmp becomes tmp1A2.C1dx in the
            ' same folder.
            strFileName = System.IO.Path.GetDirectoryName(strFileName) & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileNameWithoutExtension(strFileName) & ".C1dx"
            File.Delete(strTempFile)

            ' sender is late-bound; if no name matches, nothing is saved but the preview still
            ' opens.
            If sender.name = "Detach1" Then
                C1PrintDocument1.Save(strFileName, C1.C1Preview.C1DocumentFormatEnum.C1dx)
            ElseIf sender.name = "Detach2" Then
                C1PrintDocument2.Save(strFileName, C1.C1Preview.C1DocumentFormatEnum.C1dx)
            ElseIf sender.name = "Detach3" Then
                C1PrintDocument3.Save(strFileName, C1.C1Preview.C1DocumentFormatEnum.C1dx)
            End If

            Dim f As New frmPreview
            f.strFileName = strFileName
            ' The lambda captures the path, so the saved copy is removed when the detached preview
            ' closes.
            AddHandler f.FormClosed, Sub(s As Object, args As FormClosedEventArgs) File.Delete(strFileName)
            f.Show()
        Catch ex As Exception
            ' Any save or open error is shown and the form stays open.
            MessageBox.Show("The following error(s) occurred:" & Environment.NewLine & Environment.NewLine & ex.Message, "File Preview", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the navigation panel of the preview control whose number matches the clicked
    ''' button's name.
    ''' </summary>
    Private Sub NavigationPane_Clicked(sender As Object, e As EventArgs) Handles NavigationPane1.Click, NavigationPane2.Click, NavigationPane3.Click
        If sender.name = "NavigationPane1" Then
            C1PrintPreviewControl1.NavigationPanelVisible = Not C1PrintPreviewControl1.NavigationPanelVisible
        ElseIf sender.name = "NavigationPane2" Then
            C1PrintPreviewControl2.NavigationPanelVisible = Not C1PrintPreviewControl2.NavigationPanelVisible
        ElseIf sender.name = "NavigationPane3" Then
            C1PrintPreviewControl3.NavigationPanelVisible = Not C1PrintPreviewControl3.NavigationPanelVisible
        End If
    End Sub

End Class
