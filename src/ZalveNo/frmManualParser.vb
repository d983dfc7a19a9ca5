Namespace ZalveNo
''' <summary>
''' Scans pasted text or HTML for contacts with SearchEmails in manual mode; what it finds goes to
''' the main list like any other result.
''' </summary>
Public Class frmManualParser

    Private Sub btnParse_Click(sender As Object, e As EventArgs) Handles btnParse.Click
        Dim sText As String = txtSource.Text
        If Trim(sText) = "" Then Exit Sub
        Cursor = Cursors.WaitCursor
        Try
            Dim r As sSearchEmailsResult = SearchEmails(sText, TOQ_Types.TypeFile, "", "", "", Nothing, True, Nothing)
            lblResult.Text = "E-mails: " & r.TotalEmails & ", phones: " & r.TotalPhones & ", Skype: " & r.TotalSkypes & ", other: " & r.TotalCustoms
        Catch ex As Exception
            lblResult.Text = ex.Message
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
