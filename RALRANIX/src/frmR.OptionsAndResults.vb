#Region "Imports"

Imports System.Drawing
Imports System.IO
Imports System.Convert
Imports System.Math
Imports System.Globalization
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Foundation.Classes
Imports RALRANIX.ClassDefinitions.SupportClasses

#End Region

Partial Public Class frmR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the 64-bit Program Files folder, or an empty string. PROCESSOR_ARCHITEW6432 is set
    ''' for a 32-bit process running on 64-bit Windows.
    ''' </summary>
    Private Function GetProgramFilesX64Directory() As String
        If (IntPtr.Size = 8) Then
            ' A 64-bit process already gets the 64-bit folder from ProgramFiles.
            GetProgramFilesX64Directory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles)
        ElseIf (IntPtr.Size = 4) And _
            (Not String.IsNullOrEmpty(System.Environment.GetEnvironmentVariable("PROCESSOR_ARCHITEW6432"))) Then
            Dim strProgramFilesDIR As String
            strProgramFilesDIR = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles)

            If strProgramFilesDIR.ToLower.Contains("x86") Then
                ' A 32-bit process is given the "(x86)" folder, so the suffix is cut off.
                ' "C:\Program Files (x86)" becomes "C:\Program Files".
                GetProgramFilesX64Directory = strProgramFilesDIR.Substring(0, strProgramFilesDIR.ToLower.IndexOf("(x86)")).Trim
            Else
                GetProgramFilesX64Directory = String.Empty
            End If
        Else
            ' Returns an empty string when the variable is unset, which includes a 32-bit process
            ' on 32-bit Windows.
            GetProgramFilesX64Directory = String.Empty
        End If
    End Function

    ''' <summary>
    ''' Fills C1ComboBox1 with one "group/animal/stage" entry per stage, and fills GAS with the
    ''' matching argument text at the same index, so a combo index picks its GAS entry.
    ''' </summary>
    Private Sub getGrAnSt()
        Dim objRALRANIX As New RALRANIX.ClassDefinitions.RALRANIXGlobal
        Dim strGroupName As String
        Dim strAnimalName As String
        Dim strStageName As String
        Dim intCnt As Integer

        strGroupName = String.Empty
        strAnimalName = String.Empty
        strStageName = String.Empty
        intCnt = 0

        If CurrentSimulationFile <> "" Then TextBox1.Text = CompactPath(CurrentSimulationFile, 0, TextBox1)

        C1ComboBox1.Items.Clear()

        System.Array.Clear(GAS, 0, GAS.GetUpperBound(0))

        For intGr As Integer = 0 To objRALRANIX.Farm.Groups.Count - 1
            Dim objGroup As GroupInfo = objRALRANIX.Farm.Groups(intGr)
            For intAn As Integer = 0 To objGroup.Animals.Count - 1
                Dim objAnimal As AnimalInfo = objGroup.Animals(intAn)
                For intSt As Integer = 0 To objAnimal.Stages.Count - 1
                    Dim objStage As StageInfo = objAnimal.Stages(intSt)
                    strGroupName = objGroup.Name
                    strAnimalName = objAnimal.Name
                    strStageName = objStage.Name
                    C1ComboBox1.Items.Add(strGroupName &
                                          "/" &
                                          strAnimalName &
                                          "/" &
                                          strStageName)
                    ' Numbers are 1-based and each part starts with a space. The second stage of
                    ' the first animal in group 3 gives " /group3 /animal1 /stage2".
                    GAS(intCnt) = " /group" & (intGr + 1).ToString.Trim &
                                " /animal" & (intAn + 1).ToString.Trim &
                                " /stage" & (intSt + 1).ToString.Trim
                    intCnt = intCnt + 1
                    ' Keeps a free slot after the last entry. With 10 slots (upper bound 9), the
                    ' tenth entry makes intCnt 10 and the array grows to 20 slots.
                    If intCnt > GAS.GetUpperBound(0) Then System.Array.Resize(GAS, intCnt + 10)
                Next intSt
            Next intAn
        Next intGr

        C1ComboBox1.Text = ""
        ' An empty farm leaves the combo blank with nothing selected.
        If C1ComboBox1.Items.Count > 0 Then
            If frmFarm.Visible Then
                ' The index from frmFarm.C1ComboBox2 is reused as it is, so both lists must hold
                ' the combinations in the same order.
                If frmFarm.RadioButton3.Checked Then
                    C1ComboBox1.Text = frmFarm.C1ComboBox2.Text
                    C1ComboBox1.SelectedIndex = frmFarm.C1ComboBox2.SelectedIndex
                Else
                    C1ComboBox1.Text = CStr(C1ComboBox1.Items(0))
                    C1ComboBox1.SelectedIndex = 0
                End If
            Else
                C1ComboBox1.Text = CStr(C1ComboBox1.Items(0))
                C1ComboBox1.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Exit details are shown for a stop the user asked for. Another exit opens the run's result,
    ''' or reports that R wrote none.
    ''' </summary>
    Private Sub ProcessExited(ByVal sender As Object, ByVal e As EventArgs)
        Dim p As Process

        p = CType(sender, Process)
        If Not p Is Nothing And UserRequestedStop Then
            MessageBox.Show("The process ID " & p.Id & " was killed at: " & p.ExitTime & "." & Environment.NewLine & _
                "Exit Code: " & p.ExitCode)
        ElseIf p.ExitCode = 0 And IO.File.Exists(strResultFileName) Then
            OpenRNSforRResult(strResultFileName, FarmSolutionLevel())
        Else
            MessageBox.Show("R ended with exit code " & p.ExitCode & " and no result in " & strResultFileName, "RALRANIX for R", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Label5.Visible = False
        C1ComboBox3_TextChanged(sender, e)
    End Sub

    Private Sub C1Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button4.Click
        Dim strInitialPath As String

        strInitialPath = IO.Path.GetDirectoryName(CurrentSimulationFile)

        With OpenFileDialog1
            .Filter = "RALRANIX for R (*.RNSr; *.TXT)|*.RNSr;*.TXT"
            .Title = "Open"
            .FileName = ""
            .CheckFileExists = True
            .Multiselect = False
            .InitialDirectory = strInitialPath
            If .ShowDialog() = DialogResult.OK Then
                OpenRNSforRResult(.FileName)
            End If
        End With
    End Sub

    Private Sub OpenRNSforRResult(ByVal strFileName As String, Optional ByVal strSolutionLevel As String = "NA")
        Dim frmRNSforRPreviewNew As New frmRNSforRPreview
        frmRNSforRPreviewNew.strFileName = strFileName
        ' .rnsr and .c1dx files open as they are. Any other file, such as .TXT, is processed first
        ' with solution level "NA", or the run's. The extension is lower-cased, so its case doesn't
        ' matter.
        If IO.Path.GetExtension(strFileName).ToLower = ".rnsr" _
            Or IO.Path.GetExtension(strFileName).ToLower = ".c1dx" Then
            ' Allows operation on previously created RNSr files or saved C1 export
            frmRNSforRPreviewNew.boolProcessRNSr = False
            frmRNSforRPreviewNew.boolOpenRNSfile = True
        Else
            ' Executes RNSr file creation and manipulation functions
            frmRNSforRPreviewNew.strSolutionLevel = strSolutionLevel
            frmRNSforRPreviewNew.boolProcessRNSr = True
            frmRNSforRPreviewNew.boolOpenRNSfile = True
            frmRNSforRPreviewNew.boolRetrieveGraphs = True
            frmRNSforRPreviewNew.boolCreateTOC = True
        End If
        ' Each pick opens its own non-modal preview window.
        frmRNSforRPreviewNew.Show()
    End Sub

    ''' <summary>
    ''' Starts RGui on RDataFile and types a start-up command into its console. Returns True once R
    ''' is launched, whether or not the command was sent.
    ''' </summary>
    Private Function OpenRData(ByVal RDataFile As String) As Boolean
        Dim tmpFile As String
        Dim RCMD As String
        Dim args As String
        Dim P As Process
        Dim intCount As Integer

        tmpFile = My.Computer.FileSystem.GetTempFileName
        ' Only the directory of the path in C1ComboBox2 is used, so RGui.EXE must sit beside
        ' whatever file that path names.
        RCMD = IO.Path.GetDirectoryName(C1ComboBox2.Text) & _
               IO.Path.DirectorySeparatorChar & "RGui.EXE"
        args = String.Empty
        intCount = 0
        ' Forward slashes are turned into backslashes, so the path on the command line is in
        ' Windows form.
        RDataFile = RDataFile.Replace("/", IO.Path.DirectorySeparatorChar)

        ' A missing data file or R executable returns False before anything starts. These are the
        ' only False results.
        If Not IO.File.Exists(RDataFile) Then
            Return False
        End If

        If Not IO.File.Exists(RCMD) Then
            Return False
        End If
        ' --sdi gives R's console its own top-level window, --quiet drops the start-up banner and
        ' --vanilla skips saved workspaces and profile files. The data file path is quoted so that
        ' spaces in it survive.
        args = "--sdi --quiet --vanilla" & " " & Chr(34) & RDataFile & Chr(34)

        P = New Process
        Cursor = Cursors.WaitCursor
        With P
            .StartInfo.FileName = RCMD
            .StartInfo.Arguments = args
            .StartInfo.WindowStyle = ProcessWindowStyle.Normal
            ' With shell execution off, FileName has to be the executable itself, which was
            ' checked to exist above.
            .StartInfo.UseShellExecute = False
            .StartInfo.CreateNoWindow = False
            ' Start sits outside the Try, so a failure to launch goes to the caller instead of
            ' being shown here.
            .Start()

            System.Windows.Forms.Application.DoEvents()

            ' If R has already closed, nothing is shown and no keys are sent, yet the function
            ' still returns True.
            If Not P.HasExited Then
                Try
                    ' The "###" format prints no digit for zero, so a count of 0 shows as blank.
                    intCount = Process.GetProcessesByName("Rgui").Count()
                    ' This box is modal, so the keystrokes below are held back until the user
                    ' closes it.
                    MessageBox.Show("The RALRANIX for R RData was initiated" & Environment.NewLine & Environment.NewLine & _
                        "Windows name : " & P.MainWindowTitle & Environment.NewLine & _
                        "File name : " & RDataFile & Environment.NewLine & _
                        "Using R engine : " & RCMD & Environment.NewLine & Environment.NewLine & _
                        "There are currently " & intCount.ToString("###") & " Rgui process(es) running", "RALRANIX for R", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    System.Windows.Forms.Application.DoEvents()
                    ' Keystrokes go to whichever window has focus, so R's window is activated
                    ' first. Anything that takes focus before SendWait receives the text instead.
                    AppActivate(P.Id)
                    ' The braces escape characters SendKeys reserves: {(} and {)} type literal
                    ' parentheses, and each {' 2}{BACKSPACE} types two quotes then deletes one,
                    ' leaving a single quote. R then runs initRData() if the loaded data defines
                    ' it, or usage() if not, and {ENTER} submits the line.
                    SendKeys.SendWait("if{(}exists{(}{' 2}{BACKSPACE}initRData{' 2}{BACKSPACE}{)} == T{)} initRData{(}{)} else usage{(}{)}{ENTER}")

                Catch ex As Exception
                    ' Errors from the process count, the window activation or the keystrokes are
                    ' shown here and not rethrown.
                    System.Windows.Forms.MessageBox.Show("The following error(s) occurred:" & _
                        Environment.NewLine & System.Environment.NewLine & ex.Message, "RALRANIX for R", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End With
        Cursor = Cursors.Default
        OpenRData = True

    End Function

    ''' <summary>
    ''' CheckBox15 can only be edited for TDNEE options 1 and 2. Its checked state is still saved
    ''' while it is disabled.
    ''' </summary>
    Private Sub TDN_EE_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged, RadioButton16.CheckedChanged, RadioButton17.CheckedChanged
        If RadioButton15.Checked = True Then
            CheckBox15.Enabled = False
        Else
            CheckBox15.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Save RNSforR properties
    ''' </summary>
    ''' <param name="StageObj"></param>
    ''' <remarks></remarks>
    Public Sub SaveRNSforR(ByVal StageObj As StageInfo)
        ' Writes every option on the form into the stage. StageObj must be an RNSforR at run time,
        ' or the casts throw InvalidCastException. A radio group with no button checked leaves its
        ' property unchanged. Each value written must match what LoadRNSforRInfo reads back.
        If StageObj Is Nothing Then Exit Sub
        If RadioButton1.Checked Then CType(StageObj, RNSforR).CattleKp_Option = 0 'NASEM Eq 1-47
        If RadioButton2.Checked Then CType(StageObj, RNSforR).CattleKp_Option = 1 'XL fat adjustment
        CType(StageObj, RNSforR).CattleKp_AdjustforpeNDF = CheckBox14.Checked ' root(peNDF) adjustment
        If RadioButton3.Checked Then CType(StageObj, RNSforR).CHOB3kdAdjustment_Option = 0 'Match TDN FA
        ' RadioButton5 stores 1 and RadioButton4 stores 2, so the numbers follow the option, not
        ' the button name.
        If RadioButton5.Checked Then CType(StageObj, RNSforR).CHOB3kdAdjustment_Option = 1 'Default uses model's 18% DM FA
        If RadioButton4.Checked Then CType(StageObj, RNSforR).CHOB3kdAdjustment_Option = 2 'Use user's %DM FA
        If RadioButton6.Checked Then CType(StageObj, RNSforR).FecalMatter_Option = 0 'Adjust for indig fecal matter
        If RadioButton7.Checked Then CType(StageObj, RNSforR).FecalMatter_Option = 1 'ignore the available adj for indig fecal matter only
        If RadioButton8.Checked Then CType(StageObj, RNSforR).FecalMatter_Option = 2 'ignore the available adj for both indig and inflated fecal matter
        If RadioButton9.Checked Then CType(StageObj, RNSforR).RecycledN_Option = 0 'Add Recycled N RDP
        If RadioButton10.Checked Then CType(StageObj, RNSforR).RecycledN_Option = 1 'Ignore Recycled Ndependency
        If RadioButton11.Checked Then CType(StageObj, RNSforR).RuminalpH_Option = 0 'Don't adjust for lower rumen pH
        If RadioButton12.Checked Then CType(StageObj, RNSforR).RuminalpH_Option = 1 'Adjust for lower rumen pH growth rate
        If RadioButton13.Checked Then CType(StageObj, RNSforR).BacteriaYg_Option = 0 'Default 1 Culture and Lowry 2023 combined 
        If RadioButton14.Checked Then CType(StageObj, RNSforR).BacteriaYg_Option = 1 '0.4 (fixed)
        If RadioButton15.Checked Then CType(StageObj, RNSforR).TDNEE_Option = 0 'default TDNmlk requirement
        If RadioButton16.Checked Then CType(StageObj, RNSforR).TDNEE_Option = 1 'TDNadj(adjust little fatty acid accretion)
        If RadioButton17.Checked Then CType(StageObj, RNSforR).TDNEE_Option = 2 'TDN1X (expresses TDNmlk as 1X TDN(421)
        CType(StageObj, RNSforR).TDNEE_AddBacteriaFA = CheckBox15.Checked 'Add FA Production to TDN
        CType(StageObj, RNSforR).BodyReserves_UseSBWminusGUW = CheckBox16.Checked 'Use SBW full - gut fill when gaining
        CType(StageObj, RNSforR).BodyReserves_UseBodyAsh = CheckBox17.Checked ' Adjust backgr and empty weight for body ash
        If RadioButton18.Checked Then CType(StageObj, RNSforR).BodyReserves_Option = 0 'use model estimate of final body reserve concentration - as per DMI-NASEM 2024 equation 1-57
        If RadioButton19.Checked Then CType(StageObj, RNSforR).BodyReserves_Option = 1 'use final body reserve concentration = initial or background body reserve concentration
        If RadioButton20.Checked Then CType(StageObj, RNSforR).BodyReserves_Option = 2 'use previous default value of 0.4 for body reserves
        If RadioButton21.Checked Then CType(StageObj, RNSforR).BodyReserves_Option = 3 'Use user selected constant value for body reserves (final conc and background); This typical to a simulation end point- solve for energy balance
        ' The text is parsed with the invariant culture after ToPoint. If the result is blank or
        ' not a number, FormatException is thrown and the fields after this line are not saved.
        CType(StageObj, RNSforR).BodyReserves_UserValue = Convert.ToSingle(ToPoint(TextBox3.Text), CultureInfo.InvariantCulture)
        If RadioButton22.Checked Then CType(StageObj, RNSforR).Ionophore_Option = 0
        If RadioButton23.Checked Then CType(StageObj, RNSforR).Ionophore_Option = 1
        If RadioButton24.Checked Then CType(StageObj, RNSforR).PeptideKup_Option = 0 'Use model estimate rate of passage (qp), SubPP derived, for peptide turnover rate (kup)
        If RadioButton25.Checked Then CType(StageObj, RNSforR).PeptideKup_Option = 1 'Use model estimate rate of passage (qp), mass derived, for peptide turnover rate (kup)
        ' SelectedIndex is stored directly, so -1 is saved when nothing is selected.
        CType(StageObj, RNSforR).RuminalNandBCAA_Option = C1ComboBox4.SelectedIndex
        CType(StageObj, RNSforR).RuminalNandBCAA_Efficiency = Convert.ToSingle(ToPoint(TextBox4.Text), CultureInfo.InvariantCulture)
        CType(StageObj, RNSforR).RuminalNandBCAA_BPP = Convert.ToSingle(ToPoint(TextBox5.Text), CultureInfo.InvariantCulture)
        CType(StageObj, RNSforR).RuminalNandBCAA_CWc = Convert.ToSingle(ToPoint(TextBox6.Text), CultureInfo.InvariantCulture)
        CType(StageObj, RNSforR).RuminalNandBCAA_NFC = Convert.ToSingle(ToPoint(TextBox7.Text), CultureInfo.InvariantCulture)
        CType(StageObj, RNSforR).RuminalNandBCAA_FC = Convert.ToSingle(ToPoint(TextBox8.Text), CultureInfo.InvariantCulture)
        CType(StageObj, RNSforR).RuminalNandBCAA_AssumeProtA = CheckBox18.Checked
        If RadioButton26.Checked Then CType(StageObj, RNSforR).GrowthProteinEfficiency_Option = 0 'Default -65% MP Efficiency correction document for Feed composition and efficiency
        If RadioButton27.Checked Then CType(StageObj, RNSforR).GrowthProteinEfficiency_Option = 1 'use fixed 60% MP efficiency
        If RadioButton28.Checked Then CType(StageObj, RNSforR).GrowthProteinEfficiency_Option = 2 '(Default 3)use Ajustment based 7_Growth_Efficiency_Adjustment_042021.xlsm
        If RadioButton29.Checked Then CType(StageObj, RNSforR).GrowthProteinEfficiency_Option = 3 ' NASEM model diet based Growth efficiency (Natural Feed Adjustment)
        CType(StageObj, RNSforR).GrowthProteinEfficiency_UserAAEfficiency = CheckBox19.Checked 'Use Amino acid based Growth protein efficiency
        CType(StageObj, RNSforR).ForceEmpiricalMPmRequirement = CheckBox24.Checked
        If RadioButton30.Checked Then CType(StageObj, RNSforR).ReplacementHeifer_Option = 0
        If RadioButton31.Checked Then CType(StageObj, RNSforR).ReplacementHeifer_Option = 1
        CType(StageObj, RNSforR).ReplacementHeifer_AdjustFatandProtein = CheckBox20.Checked 'Heifer, pregnancy status and age/wt dependent fat requirement, and if they are not directly fed under lactation group then their protein requirement is also believe to be differernt and adjusted
        CType(StageObj, RNSforR).RPT_SummaryOnly = CheckBox21.Checked
        CType(StageObj, RNSforR).RPT_CreateTOC = CheckBox22.Checked
        If RadioButton32.Checked Then CType(StageObj, RNSforR).DMRType = 0
        If RadioButton33.Checked Then CType(StageObj, RNSforR).DMRType = 1
        If RadioButton34.Checked Then CType(StageObj, RNSforR).DMRType = 2
        If RadioButton35.Checked Then CType(StageObj, RNSforR).DMRType = 3
        If RadioButton36.Checked Then CType(StageObj, RNSforR).DMRType = 4
        If RadioButton37.Checked Then CType(StageObj, RNSforR).DMRType = 5
        If RadioButton38.Checked Then CType(StageObj, RNSforR).DMRType = 6
        ' DMROptimizer runs from 1 to 8, while the other options here start at 0.
        If RadioButton39.Checked Then CType(StageObj, RNSforR).DMROptimizer = 1
        If RadioButton40.Checked Then CType(StageObj, RNSforR).DMROptimizer = 2
        If RadioButton41.Checked Then CType(StageObj, RNSforR).DMROptimizer = 3
        If RadioButton42.Checked Then CType(StageObj, RNSforR).DMROptimizer = 4
        If RadioButton43.Checked Then CType(StageObj, RNSforR).DMROptimizer = 5
        If RadioButton44.Checked Then CType(StageObj, RNSforR).DMROptimizer = 6
        If RadioButton45.Checked Then CType(StageObj, RNSforR).DMROptimizer = 7
        If RadioButton46.Checked Then CType(StageObj, RNSforR).DMROptimizer = 8
    End Sub

    ''' <summary>
    ''' The stage picked in C1ComboBox1, whose R options the tabs show and save.
    ''' </summary>
    Private objCurrentStageInfo As StageInfo
    Private blnLoadingRNSforRInfo As Boolean = False

    ''' <summary>
    ''' getGrAnSt lists one entry per stage in the farm's group, animal and stage order, so the
    ''' same walk finds the stage at the picked index.
    ''' </summary>
    Private Sub C1ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1ComboBox1.SelectedIndexChanged
        Dim objRALRANIX As New RALRANIX.ClassDefinitions.RALRANIXGlobal
        Dim intCnt As Integer = 0

        objCurrentStageInfo = Nothing
        For Each objGroup As GroupInfo In objRALRANIX.Farm.Groups
            For Each objAnimal As AnimalInfo In objGroup.Animals
                For Each objStage As StageInfo In objAnimal.Stages
                    If intCnt = C1ComboBox1.SelectedIndex Then objCurrentStageInfo = objStage
                    intCnt = intCnt + 1
                Next
            Next
        Next
        LoadRNSforRInfo(objCurrentStageInfo)
    End Sub

    Public Sub LoadRNSforRInfo(ByVal stageObj As StageInfo)
        If stageObj Is Nothing Then Exit Sub

        ' The flag stops CheckedChanged from saving half-loaded controls back into the stage.
        ' Checking a radio button also unchecks its neighbour, which raises the event again. The
        ' flag must be cleared at the end, or later edits are not saved.
        blnLoadingRNSforRInfo = True
        ' A stored value with no matching button leaves that group's current selection showing.
        If CType(stageObj, RNSforR).CattleKp_Option = 0 Then RadioButton1.Checked = True 'NASEM Eq 1-47
        If CType(stageObj, RNSforR).CattleKp_Option = 1 Then RadioButton2.Checked = True 'XL fat adjustment
        CheckBox14.Checked = CType(stageObj, RNSforR).CattleKp_AdjustforpeNDF ' root(peNDF) adjustment
        If CType(stageObj, RNSforR).CHOB3kdAdjustment_Option = 0 Then RadioButton3.Checked = True 'Match TDN FA
        If CType(stageObj, RNSforR).CHOB3kdAdjustment_Option = 1 Then RadioButton5.Checked = True ' Default uses model's 18% DM FA
        If CType(stageObj, RNSforR).CHOB3kdAdjustment_Option = 2 Then RadioButton4.Checked = True 'Use user's %DM FA
        If CType(stageObj, RNSforR).FecalMatter_Option = 0 Then RadioButton6.Checked = True 'Adjust for indig fecal matter
        If CType(stageObj, RNSforR).FecalMatter_Option = 1 Then RadioButton7.Checked = True 'ignore the available adj for indig fecal matter only
        If CType(stageObj, RNSforR).FecalMatter_Option = 2 Then RadioButton8.Checked = True 'ignore the available adj for both indig and inflated fecal matter
        If CType(stageObj, RNSforR).RecycledN_Option = 0 Then RadioButton9.Checked = True 'Add Recycled N RDP
        If CType(stageObj, RNSforR).RecycledN_Option = 1 Then RadioButton10.Checked = True 'Ignore Recycled Ndependency
        If CType(stageObj, RNSforR).RuminalpH_Option = 0 Then RadioButton11.Checked = True 'Don't adjust for lower rumen pH
        If CType(stageObj, RNSforR).RuminalpH_Option = 1 Then RadioButton12.Checked = True 'Adjust for lower rumen pH growth rate
        If CType(stageObj, RNSforR).BacteriaYg_Option = 0 Then RadioButton13.Checked = True 'Default 1 value for Bacteria
        If CType(stageObj, RNSforR).BacteriaYg_Option = 1 Then RadioButton14.Checked = True '0.4 (fixed)
        If CType(stageObj, RNSforR).TDNEE_Option = 0 Then RadioButton15.Checked = True 'default TDNmlk requirement
        If CType(stageObj, RNSforR).TDNEE_Option = 1 Then RadioButton16.Checked = True 'TDNadj
        If CType(stageObj, RNSforR).TDNEE_Option = 2 Then RadioButton17.Checked = True 'TDN1X
        CheckBox15.Checked = CType(stageObj, RNSforR).TDNEE_AddBacteriaFA 'Add FA Production to TDN
        CheckBox16.Checked = CType(stageObj, RNSforR).BodyReserves_UseSBWminusGUW 'Use SBW full - gut fill when gaining
        CheckBox17.Checked = CType(stageObj, RNSforR).BodyReserves_UseBodyAsh ' Adjust backgr and empty weight for body ash
        If CType(stageObj, RNSforR).BodyReserves_Option = 0 Then RadioButton18.Checked = True 'use model estimate of final body reserve concentration
        If CType(stageObj, RNSforR).BodyReserves_Option = 1 Then RadioButton19.Checked = True 'use final body reserve concentration = background body reserve concentration
        If CType(stageObj, RNSforR).BodyReserves_Option = 2 Then RadioButton20.Checked = True 'use previous default value of 0.4 for body reserves
        If CType(stageObj, RNSforR).BodyReserves_Option = 3 Then RadioButton21.Checked = True 'Use user selected constant value for body reserves (final conc and background)
        ' This is written with the current culture. On save, the text goes through ToPoint before
        ' the invariant parse.
        TextBox3.Text = Convert.ToString(CType(stageObj, RNSforR).BodyReserves_UserValue)
        If CType(stageObj, RNSforR).Ionophore_Option = 0 Then RadioButton22.Checked = True
        If CType(stageObj, RNSforR).Ionophore_Option = 1 Then RadioButton23.Checked = True
        If CType(stageObj, RNSforR).PeptideKup_Option = 0 Then RadioButton24.Checked = True 'Use model estimate rate of passage (qp), SubPP derived, for peptide turnover rate (kup)
        If CType(stageObj, RNSforR).PeptideKup_Option = 1 Then RadioButton25.Checked = True 'Use model estimate rate of passage (qp), mass derived, for peptide turnover rate (kup)
        C1ComboBox4.SelectedIndex = CType(stageObj, RNSforR).RuminalNandBCAA_Option
        ' Setting Text saves nothing, since the text boxes only trigger a save on LostFocus.
        TextBox4.Text = Convert.ToString(CType(stageObj, RNSforR).RuminalNandBCAA_Efficiency)
        TextBox5.Text = Convert.ToString(CType(stageObj, RNSforR).RuminalNandBCAA_BPP)
        TextBox6.Text = Convert.ToString(CType(stageObj, RNSforR).RuminalNandBCAA_CWc)
        TextBox7.Text = Convert.ToString(CType(stageObj, RNSforR).RuminalNandBCAA_NFC)
        TextBox8.Text = Convert.ToString(CType(stageObj, RNSforR).RuminalNandBCAA_FC)
        CheckBox18.Checked = CType(stageObj, RNSforR).RuminalNandBCAA_AssumeProtA
        If CType(stageObj, RNSforR).GrowthProteinEfficiency_Option = 0 Then RadioButton26.Checked = True 'Default -65% MP Efficiency correction document for Feed composition and efficiency
        If CType(stageObj, RNSforR).GrowthProteinEfficiency_Option = 1 Then RadioButton27.Checked = True ' use fixed 60% MP efficiency
        If CType(stageObj, RNSforR).GrowthProteinEfficiency_Option = 2 Then RadioButton28.Checked = True ' use Ajustment based 7_Growth_Efficiency_Adjustment_042021.xlsm
        If CType(stageObj, RNSforR).GrowthProteinEfficiency_Option = 3 Then RadioButton29.Checked = True ' NASEM model diet based Growth efficiency (Natural Feed Adjustment)
        CheckBox19.Checked = CType(stageObj, RNSforR).GrowthProteinEfficiency_UserAAEfficiency 'Use Amino acid based Growth protein efficiency
        CheckBox24.Checked = CType(stageObj, RNSforR).ForceEmpiricalMPmRequirement
        If CType(stageObj, RNSforR).ReplacementHeifer_Option = 0 Then RadioButton30.Checked = True 'Don't Adjust for Heifer
        If CType(stageObj, RNSforR).ReplacementHeifer_Option = 1 Then RadioButton31.Checked = True 'Adjust for Heifer fat and Protein
        CheckBox20.Checked = CType(stageObj, RNSforR).ReplacementHeifer_AdjustFatandProtein 'Heifer, pregnancy status and age/wt dependent fat requirement, and if they are not directly fed under lactation group then their protein requirement is also believe to be differernt and adjusted
        CheckBox21.Checked = CType(stageObj, RNSforR).RPT_SummaryOnly
        CheckBox22.Checked = CType(stageObj, RNSforR).RPT_CreateTOC
        If CType(stageObj, RNSforR).DMRType = 0 Then RadioButton32.Checked = True
        If CType(stageObj, RNSforR).DMRType = 1 Then RadioButton33.Checked = True
        If CType(stageObj, RNSforR).DMRType = 2 Then RadioButton34.Checked = True
        If CType(stageObj, RNSforR).DMRType = 3 Then RadioButton35.Checked = True
        If CType(stageObj, RNSforR).DMRType = 4 Then RadioButton36.Checked = True
        If CType(stageObj, RNSforR).DMRType = 5 Then RadioButton37.Checked = True
        If CType(stageObj, RNSforR).DMRType = 6 Then RadioButton38.Checked = True
        If CType(stageObj, RNSforR).DMROptimizer = 1 Then RadioButton39.Checked = True
        If CType(stageObj, RNSforR).DMROptimizer = 2 Then RadioButton40.Checked = True
        If CType(stageObj, RNSforR).DMROptimizer = 3 Then RadioButton41.Checked = True
        If CType(stageObj, RNSforR).DMROptimizer = 4 Then RadioButton42.Checked = True
        If CType(stageObj, RNSforR).DMROptimizer = 5 Then RadioButton43.Checked = True
        If CType(stageObj, RNSforR).DMROptimizer = 6 Then RadioButton44.Checked = True
        If CType(stageObj, RNSforR).DMROptimizer = 7 Then RadioButton45.Checked = True
        If CType(stageObj, RNSforR).DMROptimizer = 8 Then RadioButton46.Checked = True
        blnLoadingRNSforRInfo = False
    End Sub

    ''' <summary>
    ''' Any option change, or a text box losing focus, writes the whole form back into
    ''' objCurrentStageInfo. Text boxes save on LostFocus, so half-typed numbers are not parsed.
    ''' TextBox3 is not listed, so its value is saved only when another control triggers a save.
    ''' </summary>
    Private Sub CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, _
    RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, _
    RadioButton5.CheckedChanged, RadioButton6.CheckedChanged, _
    CheckBox14.CheckedChanged, CheckBox15.CheckedChanged, CheckBox16.CheckedChanged, RadioButton10.CheckedChanged, _
    RadioButton9.CheckedChanged, RadioButton8.CheckedChanged, RadioButton14.CheckedChanged, RadioButton13.CheckedChanged, _
    RadioButton12.CheckedChanged, RadioButton11.CheckedChanged, RadioButton7.CheckedChanged, CheckBox17.CheckedChanged, _
    RadioButton15.CheckedChanged, RadioButton16.CheckedChanged, RadioButton17.CheckedChanged, RadioButton18.CheckedChanged, _
    RadioButton19.CheckedChanged, RadioButton20.CheckedChanged, RadioButton21.CheckedChanged, RadioButton22.CheckedChanged, _
    RadioButton23.CheckedChanged, RadioButton24.CheckedChanged, RadioButton25.CheckedChanged, C1ComboBox4.SelectedIndexChanged, _
    TextBox4.LostFocus, TextBox5.LostFocus, TextBox6.LostFocus, TextBox7.LostFocus, TextBox8.LostFocus, _
    RadioButton26.CheckedChanged, RadioButton27.CheckedChanged, RadioButton28.CheckedChanged, RadioButton29.CheckedChanged, _
    CheckBox18.CheckedChanged, CheckBox19.CheckedChanged, CheckBox20.CheckedChanged, CheckBox24.CheckedChanged, RadioButton30.CheckedChanged, _
    RadioButton31.CheckedChanged, CheckBox21.CheckedChanged, CheckBox22.CheckedChanged, RadioButton32.CheckedChanged, _
    RadioButton33.CheckedChanged, RadioButton34.CheckedChanged, RadioButton35.CheckedChanged, RadioButton36.CheckedChanged, _
    RadioButton37.CheckedChanged, RadioButton38.CheckedChanged, RadioButton39.CheckedChanged, RadioButton40.CheckedChanged, _
    RadioButton41.CheckedChanged, RadioButton42.CheckedChanged, RadioButton43.CheckedChanged, RadioButton44.CheckedChanged, _
    RadioButton45.CheckedChanged, RadioButton46.CheckedChanged

#Region "Method"
        ' The save is skipped while LoadRNSforRInfo fills the form, when there is no current
        ' stage, or while the form is hidden.
        If Not objCurrentStageInfo Is Nothing And Not blnLoadingRNSforRInfo Then
            If Not Me.Visible Then Exit Sub
            SaveRNSforR(objCurrentStageInfo)
        End If
#End Region

    End Sub
    ''' <summary>
    ''' Scales the base size of 1045 x 900, laid out for 144 DPI, to the screen DPI. At 96 DPI the
    ''' factor is 0.667 and the form becomes 697 x 600. The factors are returned through the ByRef
    ''' arguments.
    ''' </summary>
    Private Sub SetLocation(Optional ByRef DPIxF As Single = 1,
                            Optional ByRef DPIyF As Single = 1)
        Dim g As Graphics = Me.CreateGraphics()
        DPIxF = g.DpiX / 144
        DPIyF = g.DpiY / 144
        g.Dispose()
        Me.Size = New Drawing.Size(CInt(1045 * DPIxF), CInt(900 * DPIyF))
        ' The form can't be resized below this scaled size.
        Me.MinimumSize = Me.Size

    End Sub

    Private Sub Controls_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseHover, C1DockingTabPage1.MouseHover, C1DockingTabPage2.MouseHover, C1DockingTabPage3.MouseHover

        ' With blnAutoSelect set, hovering over the panel or a tab page brings this form to the
        ' front without a click.
        If blnAutoSelect Then Me.BringToFront()

    End Sub

End Class
