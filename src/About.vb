Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Product, version and company are read from the assembly information.
        LblProduct.Text = My.Application.Info.ProductName
        LblVersion.Text = "Version " & My.Application.Info.Version.ToString(3)
        LblCompany.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub
End Class
