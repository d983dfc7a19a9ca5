Imports System.Web

Namespace ZalveNo
Public Class frmAlreadyActivated
    ''' <summary>
    ''' Key to reset; it is trimmed and URL-encoded into the request query string.
    ''' </summary>
    Property RegKey As String


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Try

            Using Client As New CookieAwareWebClient
                Client.Timeout = 30000
                Dim html As String = Client.DownloadString(StatusServerURL & "Reset?Key=" & HttpUtility.UrlEncode(Trim(RegKey)))
                ' An empty reply, or one containing "Failed", counts as failure; any other text
                ' counts as success.
                If html = "" OrElse html.Contains("Failed") Then
                    MsgBox("Failed to reset license key.", MsgBoxStyle.Critical)
                Else
                    MsgBox("Your request has been successfully sent." & vbCrLf & "We will check it manually and reset the key within a maximum of 24 hours." & vbCrLf & "Please do not resubmit your request.", MsgBoxStyle.Information)
                End If
            End Using

        Catch ex As Exception
            ' Any download error shows its message here, so the dialog stays open and nothing is
            ' reported as sent.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub FrmAlreadyActivated_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Writes only whether a key is present, as asterisks, so the key itself never reaches
        ' console output.
        Console.WriteLine("key: " & If(String.IsNullOrEmpty(RegKey), "", "****"))
    End Sub
End Class
End Namespace
