Partial Public Class frmMDI

    Inherits System.Windows.Forms.Form
    Private WithEvents saveFileDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents openFileDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents timerAutoSave As System.Windows.Forms.Timer
    Private WithEvents importFileDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Private WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip

    Public Sub New()
        MyBase.New()
        ' The flag is cleared before any other startup step, so the folder check and culture setup
        ' always see it as False.
        ExitingRALRANIX = False

        ' Validate RALRANIX folders ensuring they exist before checking library make sure we init the structures
        Call ValidateRALRANIXFolders()

        ' establish the user thread culture based on windows regional settings to ensure proper date/time display
        ' and other issues related to globalization or regional settings
        Call setCultureInfo()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The form disposes itself once closing has finished, so it cannot be shown again and its
    ''' controls must not be used after this handler runs.
    ''' </summary>
    Private Sub frmMDI_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Pending window messages are processed first, so any handlers they reach run while the
        ' form and its controls still exist.
        Application.DoEvents()
        MyBase.Dispose()
    End Sub

End Class
