Public Class Splash

    Private Sub Splash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The program's name comes from the assembly, the same place About reads it.
        LblTitle.Text = My.Application.Info.ProductName
    End Sub
End Class
