Namespace ZalveNo
''' <summary>
''' The semi-automatic mode: the user opens a page by its address (downloaded as the crawler does,
''' through the proxy of the settings when set) or pastes text or HTML, and scans it for contacts
''' with SearchEmails in manual mode; what it finds goes to the main list like any other result and
''' is listed in txtFound.
''' </summary>
Public Class frmManualParser

    Private Sub frmManualParser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = LCL(491)
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Dim sURL As String = Trim(txtURL.Text)
        If sURL = "" Then Exit Sub
        If InStr(sURL, "://") = 0 Then sURL = "http://" & sURL
        Cursor = Cursors.WaitCursor
        Try
            Dim d As _DownloadURL = DownloadURL(sURL, True, "", "", False)
            txtURL.Text = d.sNewURL
            txtSource.Text = d.sText
            btnParse.PerformClick()
        Catch ex As Exception
            lblResult.Text = ex.Message
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnParse_Click(sender As Object, e As EventArgs) Handles btnParse.Click
        Dim sText As String = txtSource.Text
        If Trim(sText) = "" Then Exit Sub
        Cursor = Cursors.WaitCursor
        Try
            Dim r As sSearchEmailsResult = SearchEmails(sText, TOQ_Types.TypeFile, Trim(txtURL.Text), "", "", Nothing, True, Nothing)
            lblResult.Text = "E-mails: " & r.TotalEmails & ", phones: " & r.TotalPhones & ", Skype: " & r.TotalSkypes & ", other: " & r.TotalCustoms
            txtFound.AppendText(CStr(r.ManualSearchListOfEmailsFound))
        Catch ex As Exception
            lblResult.Text = ex.Message
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
