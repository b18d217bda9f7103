''' <summary>
''' Dialog for renaming one feed. It is built with the feed's record, shows the current name on
''' load, and on confirm passes the typed text with the stored feed ID to RenameFeed. It returns OK
''' only when that call returns True. Blank input, a False result or an exception shows a localized
''' message and keeps the dialog open, falling back to built-in English text when the resource
''' lookup returns Nothing.
''' </summary>
Public Class PopUpFeedName

    Private _feedRow As ClassDefinitions.FeedBank

    Public Sub New(ByVal feedBank As ClassDefinitions.FeedBank)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _feedRow = feedBank
    End Sub

    Private Sub PopUpFeedName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = _feedRow.FeedName
        CenterToParent()
    End Sub

    Private Sub C1Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button1.Click
        Try
            ' Trim makes whitespace-only input count as blank, but the untrimmed text is what gets
            ' passed to RenameFeed.
            If TextBox1.Text.Trim.Equals(String.Empty) Then
                Dim errMessage As String

                errMessage = ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_FEED_NAME_BLANKS")
                If errMessage Is Nothing Then
                    errMessage = "Feed name cannot be blanks."
                End If
                MessageBox.Show(errMessage, ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TextBox1.Focus()
                Exit Sub
            Else
                Dim rename As Boolean
                rename = ClassDefinitions.RALRANIXGlobal.RenameFeed(_feedRow.FeedID, TextBox1.Text)
                ' A False result is always reported as a duplicate name; selecting the text lets
                ' the user overwrite it at once.
                If Not rename Then
                    Dim errMessage As String
                    errMessage = ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_FEED_RENAME")
                    If errMessage Is Nothing Then
                        errMessage = "The entered feed name is already in use. Please select a different name."
                    End If
                    MessageBox.Show(errMessage, ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextBox1.Focus()
                    TextBox1.SelectAll()
                    Exit Sub
                End If
            End If
            ' Setting DialogResult closes a form shown with ShowDialog and hands OK back to the
            ' caller.
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Dim errMessage As String
            errMessage = ClassDefinitions.CommonHelper.languageResourceManager.GetString("ERR_VB_EXCEPTION")
            If errMessage Is Nothing Then
                errMessage = "An exception has occured."
            End If
            MessageBox.Show(errMessage + Environment.NewLine + ex.Message, ClassDefinitions.CommonHelper.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub C1Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button2.Click
        Close()
    End Sub
End Class
