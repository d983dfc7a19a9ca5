Namespace ZalveNo
''' <summary>
''' Shows the product name and version.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitle.Text = Application.ProductName
        lblVersion.Text = "Version " & Application.ProductVersion
        lblCopyright.Text = Application.CompanyName
    End Sub

End Class
End Namespace
