Public Class frmParms

    ''' <summary>
    ''' Shows the bacteria parameters of the current simulation. They are read again whenever the
    ''' window comes up, since New and Open replace them; an edit goes through the parameter's
    ''' property, which stores it encrypted, and is saved with the simulation.
    ''' </summary>
    Private Sub frmParms_Activated(sender As Object, e As EventArgs) Handles Me.Activated, Me.VisibleChanged
        Dim current As Parameters = New RALRANIXGlobal().Parameters

        If current IsNot Nothing Then PropertyGrid1.SelectedObject = current.Bacteria
    End Sub

    ''' <summary>
    ''' The window's close button hides it as View > Parameters does, and clears that check.
    ''' </summary>
    Private Sub frmParms_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
            frmMDI.ParametersToolStripMenuItem.Checked = False
            frmMDI.C1Command6.Pressed = False
        End If
    End Sub
End Class
