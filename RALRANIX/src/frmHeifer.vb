Imports System.Globalization
Imports RALRANIX.ClassDefinitions

''' <summary>
''' Heifer growth calculator. From the animal and stage values on frmFarm it lists the targets of
''' a replacement heifer: first conception at the animal's first conception weight (a fraction of
''' mature weight), then 82, 92 and 96% of mature weight at the first three calvings and 100% at
''' the fourth (NRC 2001), with the age at each, the days left and the daily gain needed from the
''' current weight. Weights are in the farm's mass unit.
''' </summary>
Public Class frmHeifer

    Private Const GestationDays As Double = 280
    Private Const DaysPerMonth As Double = 30.4

    Private Sub frmHeifer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateFields()
    End Sub

    ''' <summary>
    ''' Recomputes the table from frmFarm's boxes. frmFarm calls it whenever one of them changes
    ''' while this window is open.
    ''' </summary>
    Public Sub UpdateFields()
        Dim strMass As String = CommonHelper.GetUnit_Mass_Level_1((New RALRANIXGlobal).Farm.Unit)
        Dim dblMature As Double = FieldValue(frmFarm.txtBodyWtMature)
        Dim dblWeight As Double = FieldValue(frmFarm.txtBodyWtMean)
        Dim dblAge As Double = FieldValue(frmFarm.txtStageAge)
        Dim dblFirstCalving As Double = FieldValue(frmFarm.txtCalvingFirstAge)
        Dim dblInterval As Double = FieldValue(frmFarm.txtCalvingInterval)
        Dim dblPregnant As Double = FieldValue(frmFarm.txtDaysPregn)
        Dim intLactation As Integer = CInt(Math.Floor(FieldValue(frmFarm.txtLactatingNum)))
        Dim aryEvents() As String = {"First conception", "First calving", "Second calving", "Third calving", "Fourth calving (mature)"}
        Dim aryFractions() As Double = {FieldValue(frmFarm.txtFirstConcWeight), 0.82, 0.92, 0.96, 1.0}
        Dim aryDays(4) As Double
        Dim intFirst As Integer = 0

        ' Days from now: conception comes one gestation before the first calving, and the
        ' calvings follow one calving interval apart.
        aryDays(0) = (dblFirstCalving - dblAge) * DaysPerMonth - GestationDays
        For k As Integer = 1 To 4
            aryDays(k) = (dblFirstCalving + (k - 1) * dblInterval - dblAge) * DaysPerMonth
        Next
        ' A pregnant animal calves when its gestation ends, a cow that is not pregnant one interval
        ' after her last calving. That calving and the later ones are set from it; those before are
        ' past and show only their target weight.
        If dblPregnant > 0 Or intLactation > 0 Then
            intFirst = Math.Min(intLactation + 1, 4)
            Dim dblToCalving As Double = If(dblPregnant > 0, GestationDays - dblPregnant, dblInterval * DaysPerMonth - FieldValue(frmFarm.txtDaysMilk))
            Dim dblShift As Double = dblToCalving - aryDays(intFirst)
            For k As Integer = intFirst To 4
                aryDays(k) += dblShift
            Next
        End If

        lblInputs.Text = String.Format("Mature weight {0} {1}, current weight {2} {1}, age {3} mo, first calving at {4} mo, calving interval {5} mo", _
                                       dblMature, strMass, dblWeight, dblAge, dblFirstCalving, dblInterval)
        colWeight.HeaderText = "Target weight, " & strMass
        colGain.HeaderText = "Required gain, " & strMass & "/d"
        DataGridView1.Rows.Clear()
        For k As Integer = 0 To 4
            Dim dblTarget As Double = aryFractions(k) * dblMature
            Dim blnAhead As Boolean = k >= intFirst AndAlso aryDays(k) > 0
            DataGridView1.Rows.Add(aryEvents(k), If(blnAhead, Format(dblAge + aryDays(k) / DaysPerMonth, "0.0"), ""), _
                                   Format(dblTarget, CommonHelper.FeedNavFields_FormatString), _
                                   If(blnAhead, Format(aryDays(k), "0"), ""), _
                                   If(blnAhead, Format((dblTarget - dblWeight) / aryDays(k), CommonHelper.FeedNavFields_FormatString), ""))
        Next
    End Sub

    ''' <summary>
    ''' The box's number, read as frmFarm writes it; 0 when empty or not a number.
    ''' </summary>
    Private Function FieldValue(ByVal box As TextBox) As Double
        Dim dblValue As Double = 0
        Double.TryParse(CommonHelper.ToPoint(box.Text), NumberStyles.Float, CultureInfo.InvariantCulture, dblValue)
        Return dblValue
    End Function
End Class
