Public Class Failure

    'Main appends a notice to TBFail when an alarm's retries run out
    Private Sub TBFail_TextChanged(sender As Object, e As EventArgs) Handles TBFail.TextChanged
        ' The window comes up by itself with each new notice.
        If TBFail.TextLength > 0 Then Me.Visible = True
    End Sub

    Private Sub Failure_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing only hides the window, so earlier notices stay listed.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
