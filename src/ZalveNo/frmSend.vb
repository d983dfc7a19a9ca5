Namespace ZalveNo
''' <summary>
''' Entry of the e-mail sender. The sender is not part of this version, so the window only says
''' so.
''' </summary>
Public Class frmSend

    Private Sub frmSend_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblText.Text = "The e-mail sender is not part of this version."
    End Sub

End Class
End Namespace
