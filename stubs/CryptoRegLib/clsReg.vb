' Stand-in for CryptoRegLib.clsReg, the outside registration and trial library, which cannot be
' had here. It always refuses: CheckReg is False whatever is set, and ShowReg only says that
' registration is not available. No key, setting or date passes it.
Imports System.Windows.Forms

Public Class clsReg

    Public Enum REGProtectionEnum
        Limited_Evaluations = 1
        Limited_days = 2
        End_date = 3
    End Enum

    Public Property MaxAttempt As Integer
    Public Property ProtectionType As REGProtectionEnum
    Public Property Protectionvalue As String
    Public Property LinkRegistration As String
    Public Property Pathname As String
    Public Property RegAppName As String
    Public Property RegSectionName As String
    Public Property Passwordcode As Integer
    Public Property ApplicationName As String
    Public Property ModelName As String
    Public Property RegisterNow As Boolean
    Public ReadOnly Property UserName As String = ""

    Public Function CheckReg() As Boolean
        Return False
    End Function

    Public Sub ShowReg()
        MessageBox.Show("Registration is not available.", ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
