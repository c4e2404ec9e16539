''' <summary>
''' A TextBox that refuses any typed character not listed in CharactersAllowed. With
''' CaseInsensitive set, "a" in the list also lets "A" through. Backspace, Enter and the other
''' control keys always pass.
''' </summary>
Public Class RestrictedTextBox
    Inherits System.Windows.Forms.TextBox

    Public Property CharactersAllowed As String = String.Empty
    Public Property CaseInsensitive As Boolean

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) Then
            If CaseInsensitive Then
                e.Handled = CharactersAllowed.IndexOf(e.KeyChar.ToString, StringComparison.OrdinalIgnoreCase) = -1
            Else
                e.Handled = CharactersAllowed.IndexOf(e.KeyChar) = -1
            End If
        End If
        MyBase.OnKeyPress(e)
    End Sub
End Class
