Imports RALRANIX.ClassDefinitions

''' <summary>
''' Read-only table of DisplayData.EnvironParams: the standing time, position changes and walking
''' distances that choosing a physical activity on frmFarm's location page copies into its boxes.
''' </summary>
Public Class frmPhysicalActivityTable

    Private Sub frmPhysicalActivityTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objData As New RALRANIXData
        ' The walking distances follow the farm's unit (DisplayData.ChangeUnitTo).
        Dim strUnit As String = CommonHelper.GetUnit_Length_Level_2((New RALRANIXGlobal).Farm.Unit) & "/d"
        Dim aryActivities() As String = objData.DisplayData.ArrayPhysical_Dairy

        colWalkingFlat.HeaderText = "Walking flat, " & strUnit
        colWalkingSlope.HeaderText = "Walking slope, " & strUnit

        ' Row i is the activity at index i of frmFarm's activity list, which indexes EnvironParams.
        DataGridView1.Rows.Clear()
        For i As Integer = 0 To objData.DisplayData.EnvironParams.Length - 1
            With objData.DisplayData.EnvironParams(i)
                DataGridView1.Rows.Add(aryActivities(i), .TimeStanding, .PositionChanges, _
                                       Format(CDbl(.WalkingFlat), CommonHelper.FeedNavFields_FormatString), _
                                       Format(CDbl(.WalkingSlope), CommonHelper.FeedNavFields_FormatString))
            End With
        Next
    End Sub
End Class
