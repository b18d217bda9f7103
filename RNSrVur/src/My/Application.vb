Namespace My

    ''' <summary>
    ''' The start: frmFilePreview is the main form; its Load reads the command line
    ''' (My.Application.CommandLineArgs).
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.RNSrVur.frmFilePreview
        End Sub

    End Class

End Namespace
