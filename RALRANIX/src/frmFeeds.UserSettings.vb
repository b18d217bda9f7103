' Loads the saved decimal precision into the form, reapplies formatting to the calculated fields
' and clears the total recovery checkbox. Saving feed input and loading settings each report
' failures in an error message box rather than letting them propagate.
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel.Design

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

    Private Sub LoadUserSettings()
        Try
            Dim tmpSet As New ClassDefinitions.RALRANIXSettings

            ' A stored precision outside the control's Minimum..Maximum range throws here and is
            ' reported by the handler below.
            NumericUpDown1.Value = tmpSet.UserSettings.DecimalPrecision

            'Format the Calculated value fields
            SetFeedNavFieldsFormatString()

            ''Reset the Total Recovery field
            CheckBox5.Checked = False

        Catch ex As Exception
            Dim tmpString As String
            tmpString = Nothing

            ' Use the localized text only when a resource manager exists and the key resolves;
            ' otherwise fall back to the English message.
            If ClassDefinitions.CommonHelper.languageResourceManager IsNot Nothing Then tmpString = ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_LOAD_USER_SETTINGS")
            If tmpString Is Nothing Then tmpString = "An Error has occurred While loading user settings."

            MessageBox.Show(tmpString & System.Environment.NewLine & ex.Message, ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Sub SaveUserData()
        Try
            SaveFeedInputData()
        Catch ex As Exception
            ' Only the exception text is shown here, with no localized prefix.
            MessageBox.Show(ex.Message, ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
