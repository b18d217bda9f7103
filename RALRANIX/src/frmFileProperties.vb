Imports System.Text.RegularExpressions

Public Class frmFileProperties

    ''' <summary>
    ''' Lists the current file's properties, decrypted as SaveSimulation encrypted them. After an
    ''' open the window is a notice that Timer1 closes.
    ''' </summary>
    Private Sub frmFileProperties_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim fileProps As FileProperties = New RALRANIXGlobal().FileProperties
        Dim crypto As New CryptoRegLib.clsCrypto

        Me.Text = Me.Text & " - " & IO.Path.GetFileName(CommonHelper.CurrentSimulationFile)
        If fileProps Is Nothing Then Exit Sub

        For Each pi As Reflection.PropertyInfo In GetType(FileProperties).GetProperties()
            ' DateCreated is shown as "Date Created".
            ListView1.Items.Add(Regex.Replace(pi.Name, "\B([A-Z])", " $1")).SubItems.Add(crypto.StringDecrypt(CStr(pi.GetValue(fileProps, Nothing)), CommonHelper.EncryptionKey))
        Next
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Me.Close()
    End Sub
End Class
