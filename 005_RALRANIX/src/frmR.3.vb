Imports RALRANIX.ClassDefinitions

Partial Public Class frmR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set while the form loads so that C1Button5_Click skips its "no Group/Animal/Stage" message
    ''' during the first scan.
    ''' </summary>
    Public Shared blnLoadingRNSforRForm As Boolean

    Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Private WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    Private Sub frmR_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        blnLoadingRNSforRForm = True

        Dim FormXscale As Single = 1
        Dim FormYscale As Single = 1

        Me.SetLocation(FormXscale, FormYscale)
        ListBox1.Height = 96 * FormXscale

        Me.Cursor = Cursors.WaitCursor

        C1DockingTab1.SelectedIndex = 0


        ' Shows the form before the scan so that it is on screen while Label5 reports progress.
        Me.Show()
        C1Button5_Click(sender, e)

        If C1ComboBox2.Items.Count = 0 Then
            MessageBox.Show("No R engine was found. Please Select the location Of RScript.EXE.", "RALRANIX For R", MessageBoxButtons.OK, MessageBoxIcon.Error)
            With OpenFileDialog1
                .FileName = "RScript.EXE"
                .InitialDirectory = ProgramFilesDirectory
                .Filter = "EXE Files (*.EXE)|*.EXE"
                .CheckPathExists = True
                If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel leaves Load here, so the script check and the centering are skipped.
                    Exit Sub
                ElseIf System.IO.File.Exists(.FileName) And System.IO.Path.GetFileName(.FileName).ToLower = "rscript.exe" Then
                    C1ComboBox2.Items.Add(.FileName)
                    ' The list was empty before the Add, so index 0 is the file just picked.
                    C1ComboBox2.Text = CStr(C1ComboBox2.Items(0))
                End If
            End With
        Else
            ' Picks the last engine found.
            C1ComboBox2.Text = CStr(C1ComboBox2.Items(C1ComboBox2.Items.Count - 1))
        End If

        If C1ComboBox3.Items.Count = 0 Then
            MessageBox.Show("No R scripts was found. Please Select the location Of *.ZZZ Or *.ZZX files.", "RALRANIX For R", MessageBoxButtons.OK, MessageBoxIcon.Error)
            With OpenFileDialog1
                .FileName = "*.ZZX"
                .InitialDirectory = MyDocuments
                .Filter = "RALRANIX For R Files (*.ZZZ Or *.ZZX)|*.ZZZ;*.ZZX"
                .CheckPathExists = True
                If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                ElseIf System.IO.File.Exists(.FileName) Then
                    C1ComboBox3.Items.Add(.FileName)
                    C1ComboBox3.Text = CStr(C1ComboBox3.Items(0))
                End If
            End With
        Else
            ' Walks the list from the end, so the last .zzx entry wins.
            For i As Integer = C1ComboBox3.Items.Count - 1 To 0 Step -1
                If System.IO.Path.GetExtension(CStr(C1ComboBox3.Items(i))).ToLower = ".zzx" Then
                    C1ComboBox3.SelectedText = CStr(C1ComboBox3.Items(i))
                    Exit For
                End If
            Next
        End If

        Me.CenterToParent()
        blnLoadingRNSforRForm = False
    End Sub

    Private Sub c1Button8_Click(sender As Object, e As EventArgs) Handles C1Button8.Click
        If C1ComboBox2.Text <> "" Then
            ' Rgui.EXE is looked for in the same folder as the selected RScript.EXE. If it is not
            ' there, nothing happens.
            Dim RGuiLocation As String = System.IO.Path.GetDirectoryName(C1ComboBox2.Text) & "\Rgui.EXE"

            If System.IO.File.Exists(RGuiLocation) Then
                Dim startInfo As New ProcessStartInfo()
                Dim process As New Process()
                startInfo.FileName = RGuiLocation
                startInfo.WindowStyle = ProcessWindowStyle.Normal
                startInfo.UseShellExecute = True
                startInfo.CreateNoWindow = False
                process.StartInfo = startInfo
                process.Start()
            End If
        End If
    End Sub

    Private Sub C1Button5_Click(sender As Object, e As EventArgs) Handles C1Button5.Click
        Me.Cursor = Cursors.WaitCursor

        getGrAnSt()

        If Me.C1ComboBox1.Items.Count = 0 And Not blnLoadingRNSforRForm Then
            Me.Cursor = Cursors.Default
            MessageBox.Show("Current simulation has no Group/Animal/Stage information", "RALRANIX for R", MessageBoxButtons.OK)
        End If

        '#######################
        '# LOAD R SCRIPT paths #
        '#######################
        Dim strText, result() As String
        Dim lengthPool As Long

        strText = String.Empty
        ' Both lists are rebuilt from scratch on every scan, so entries picked by hand earlier are
        ' lost.
        C1ComboBox3.Items.Clear()

        With Label5
            .ForeColor = Color.Red
            .Visible = True
            .Text = "Locating R scripts (*.ZZZ) in your personal folder"
            .Refresh()
        End With
        ' Lets pending window messages run so the form stays responsive before the slow search.
        Application.DoEvents()

        strText = RNSforR.getZZZfiles(CommonHelper.path_Dir_RNSforRScripts)

        If strText <> String.Empty Then
            result = strText.Split(";")
            ' A single entry that is not an existing file is treated as message text from the
            ' search and shown to the user. More than one entry is a path list, and blank pieces
            ' are dropped.
            If result.Count > 1 Then
                For lengthPool = 0 To result.Count - 1 Step 1
                    If result(lengthPool).Trim <> "" Then Me.C1ComboBox3.Items.Add(result(lengthPool))
                Next
            Else
                If IO.File.Exists(result(0)) Then
                    Me.C1ComboBox3.Items.Add(result(0))
                Else
                    MessageBox.Show(result(0), "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            With Label5
                .ForeColor = Color.Red
                .Visible = True
                .Text = "Locating R scripts (*.ZZX) in your personal folder"
                .Refresh()
            End With

            ' Reached only when the ZZZ search returned text. An empty ZZZ result skips the ZZX
            ' search as well.
            strText = RNSforR.getZZXfiles(CommonHelper.path_Dir_RNSforRScripts)

            result = strText.Split(";"c)
            If result.Count > 1 Then
                For lengthPool = 0 To result.Count - 1 Step 1
                    If result(lengthPool).Trim <> "" Then Me.C1ComboBox3.Items.Add(result(lengthPool))
                Next
            Else
                If IO.File.Exists(result(0)) Then
                    Me.C1ComboBox3.Items.Add(result(0))
                Else
                    MessageBox.Show(result(0), "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        '########################
        '# LOAD existing RENGINE #
        '########################

        C1ComboBox2.Items.Clear()
        ' Stays disabled unless at least one engine is listed when the scan ends.
        Me.C1Button8.Enabled = False

        With Label5
            .ForeColor = Color.Red
            .Visible = True
            .Text = "Locating existing R engines in your computer"
            .Refresh()
        End With
        Application.DoEvents()

        strText = RNSforR.getREngines()

        If strText <> String.Empty Then
            result = strText.Split(";")
            If result.Count > 1 Then
                For lengthPool = 0 To result.Count - 1 Step 1
                    If result(lengthPool).Trim <> "" Then Me.C1ComboBox2.Items.Add(result(lengthPool))
                Next
            Else
                If System.IO.File.Exists(result(0)) Then
                    Me.C1ComboBox2.Items.Add(result(0))
                Else
                    MessageBox.Show(result(0), "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        Label5.Visible = False
        If C1ComboBox2.Items.Count > 0 Then
            C1Button8.Enabled = True
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        Me.Close()
    End Sub

End Class
