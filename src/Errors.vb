Public Class Errors

    'Main, Ports and Settings append error lines to TBErrors
    Private Sub TBErrors_TextChanged(sender As Object, e As EventArgs) Handles TBErrors.TextChanged
        ' The Errors menu is shown while the list holds anything, and hidden once Clear Errors
        ' empties it.
        Main.ErrorsToolStripMenuItem.Visible = TBErrors.TextLength > 0
    End Sub

    Private Sub Errors_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing only hides the window, so the list is kept until Clear Errors.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
