Namespace ZalveNo
''' <summary>
''' Shown after a failed Gmail login: explains that Gmail needs IMAP/POP turned on and an app
''' password, and links to the page where one is made.
''' </summary>
Public Class frmGmail

    Private Sub frmGmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblText.Text = "Gmail refused the login." & vbCrLf & vbCrLf &
            "Turn on IMAP or POP in the Gmail settings (Forwarding and POP/IMAP) and log in with an app password instead of your account password."
    End Sub

    Private Sub lnkHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Try
            Process.Start(lnkHelp.Text)
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
