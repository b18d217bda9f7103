' Password prompt form. The constructor stores the title and message, and the Load handler applies
' them. After the form closes, the caller reads BtnPressed and Password. BtnPressed holds the
' caption of the button that closed the form. It starts as C1Button2's caption, so closing the
' form any other way reads the same as pressing that button.
Imports System.Windows.Forms

Public Class frmPromptPassword

#Region "Class-level vars"

    Private _frmTitle As String
    Private _frmPwdMsg As String
    Public _btnPressed As String

#End Region

#Region "Main"

    Public Sub New(ByVal Title As String, _
                   ByVal PwdMsg As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _frmTitle = Title
        _frmPwdMsg = PwdMsg
        _btnPressed = Me.C1Button2.Text
    End Sub

#End Region

#Region "Private Subs"

    Private Sub frmPromptPassword_Load(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
                                       Handles MyBase.Load

        Me.Text = _frmTitle
        Me.Label1.Text = _frmPwdMsg
        CenterToParent()

    End Sub

#End Region

#Region "Public Functions"

    Public ReadOnly Property BtnPressed() As String
        Get
            Return _btnPressed
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return Me.TextBox1.Text
        End Get
    End Property
#End Region

    Private Sub C1Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button1.Click
        ' A blank or whitespace-only entry keeps the form open and leaves BtnPressed unchanged.
        ' Password returns the untrimmed text.
        If Not Me.TextBox1.Text.Trim.Equals(String.Empty) Then
            _btnPressed = Me.C1Button1.Text
            Me.Close()
        End If
    End Sub

    Private Sub C1Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button2.Click
        _btnPressed = Me.C1Button2.Text
        Me.Close()
    End Sub
End Class
