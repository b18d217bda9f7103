Namespace My

    ''' <summary>
    ''' The start: frmMDI's default instance is the main form, because the child forms reach the
    ''' main window through it (frmMDI.…). frmMDI's constructor and Load do the rest.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.RALRANIX.frmMDI
        End Sub

    End Class

End Namespace
