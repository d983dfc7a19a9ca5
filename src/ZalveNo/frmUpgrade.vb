Namespace ZalveNo
''' <summary>
''' Tells the user that the feature needs a better licence and offers the upgrade page.
''' ActionMode: 0 e-mail verification, 1 e-mail sending.
''' </summary>
Public Class frmUpgrade

    Public Property ActionMode As Integer

    Private Sub frmUpgrade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim feature As String = If(ActionMode = 1, "Sending e-mails", "E-mail verification")
        lblText.Text = feature & " is not included in your licence." & vbCrLf & "Upgrade your licence to use it."
    End Sub

    Private Sub btnUpgrade_Click(sender As Object, e As EventArgs) Handles btnUpgrade.Click
        GoOpenUpgradeLink()
        Close()
    End Sub

End Class
End Namespace
