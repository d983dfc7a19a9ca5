Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports KellermanSoftware.NetEmailValidation

Namespace ZalveNo
Partial Public Class frmMain

    ''' <summary>
    ''' Shows a message of the mailbox search, which runs on its own thread, on the main window's
    ''' thread; the search waits until it is closed.
    ''' </summary>
    Public Sub MailBoxMessage(ByVal sText As String, ByVal Style As MsgBoxStyle)
        If InvokeRequired Then
            Invoke(New Action(Sub() MailBoxMessage(sText, Style)))
            Exit Sub
        End If
        MsgBox(sText, Style)
    End Sub

    ''' <summary>
    ''' Verifier worker: checks the queued address (TempTOQ.URL, row TempTOQ.Index) with the
    ''' verifier options of the settings and writes the outcome to its row: image 4 valid or 7
    ''' invalid, the explanation in column 25 and the whole dialogue in ValidationLog.
    ''' </summary>
    Public Sub VerifyEmailSub(ByVal yelpthread1 As YelpThread)
        Dim TempTOQ As sToq = yelpthread1.TempTOQ
        Try
            ShowPlayIconSub(TempTOQ.Guid)
            Dim ss1 As Date = Now
            Dim r As Result = VerifyOneEmail(Trim(TempTOQ.URL))
            SetEmailVerified(TempTOQ.URL, TempTOQ.Index, r.IsValid, r.UserMessage, r.Log)
            Dim tsb As TimeSpan = Now.Subtract(ss1)
            UpdateListQueuebyGUIDSub(TempTOQ.Guid, If(r.IsValid, 1, 2), If(r.IsValid, "OK", r.UserMessage), "", "", LCL(296) & " " & Int(tsb.TotalMilliseconds) & " ms", "", "")
        Catch ex As Exception
            UpdateListQueuebyGUIDSub(TempTOQ.Guid, 2, ex.Message, "", "", "", "", "")
        End Try
        Threading.Interlocked.Increment(ProcessedCounter)
        ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
    End Sub

    ''' <summary>
    ''' One address through the verifier options: the white list passes it at once, the black list
    ''' fails it, then the validator checks syntax and, as chosen, the mail server (MX records)
    ''' and the mailbox (SMTP RCPT TO, with the catch-all probe).
    ''' </summary>
    Public Shared Function VerifyOneEmail(ByVal sEmail As String) As Result
        Dim hit As String = ListHit(sEmail, EESettings.VerifierWhiteListCheck, EESettings.VerifierWhiteList)
        If hit <> "" Then Return ListResult(sEmail, True, "In the white list (" & hit & ").")
        hit = ListHit(sEmail, EESettings.VerifierBlackListCheck, EESettings.VerifierBlackList)
        If hit <> "" Then Return ListResult(sEmail, False, "In the black list (" & hit & ").")

        Dim level As ValidationLevel = ValidationLevel.Syntax
        If EESettings.VerifierMXSMTPCheck Then level = ValidationLevel.MXRecord
        If EESettings.VerifierMailboxCheck Then level = ValidationLevel.Mailbox
        Dim v As New EmailValidation
        v.DnsServer = EESettings.VerifierDNSServer
        If EESettings.VerifierSMTPPort > 0 Then v.SmtpPort = EESettings.VerifierSMTPPort
        v.FromAddress = EESettings.VerifierMailFrom
        v.HeloDomain = EESettings.VerifierHELO
        v.CatchAllCheck = EESettings.VerifierCatchAllCheck
        Return v.ValidateEmail(sEmail, level)
    End Function

    ''' <summary>The first list entry the address contains (with the entry's compare method), or "".</summary>
    Private Shared Function ListHit(ByVal sEmail As String, ByVal bCheck As Boolean, ByVal d As Dictionary(Of String, CompareMethod)) As String
        If Not bCheck OrElse d Is Nothing Then Return ""
        For Each kv In d
            If kv.Key <> "" AndAlso InStr(sEmail, kv.Key, kv.Value) > 0 Then Return kv.Key
        Next
        Return ""
    End Function

    Private Shared Function ListResult(ByVal sEmail As String, ByVal bValid As Boolean, ByVal sMessage As String) As Result
        Dim r As New Result With {.Email = sEmail, .IsValid = bValid, .UserMessage = sMessage}
        r.Status = If(bValid, ResultStatus.Valid, ResultStatus.MailboxRejected)
        r.Log = "Checking " & sEmail & vbCrLf & sMessage & vbCrLf
        Return r
    End Function

    ''' <summary>
    ''' Index of the results row of the address: the given index when it still holds the address,
    ''' else the first row that does (-1 if none). Call with ListEmailsCacheV2 locked.
    ''' </summary>
    Private Shared Function FindEmailRow(ByVal sEmail As String, ByVal nIndex As Integer) As Integer
        If nIndex >= 0 AndAlso nIndex < ListEmailsCacheV2.Count AndAlso ListEmailsCacheV2(nIndex).Subitem0 = sEmail Then Return nIndex
        Return ListEmailsCacheV2.FindIndex(Function(x) x.Subitem0 = sEmail)
    End Function

    ''' <summary>Writes a verification result to the address's row; runs on the UI thread.</summary>
    Public Sub SetEmailVerified(ByVal sEmail As String, ByVal nIndex As Integer, ByVal bValid As Boolean, ByVal sResult As String, ByVal sLog As String)
        If InvokeRequired Then
            Invoke(New Action(Sub() SetEmailVerified(sEmail, nIndex, bValid, sResult, sLog)))
            Exit Sub
        End If
        SyncLock ListEmailsCacheV2
            Dim i As Integer = FindEmailRow(sEmail, nIndex)
            If i < 0 Then Exit Sub
            With ListEmailsCacheV2(i)
                .ImageIndex = If(bValid, 4, 7)
                .Subitem25 = sResult
                .ValidationLog = sLog
            End With
            RedrawEmailRow(i)
        End SyncLock
        RecalcStatus()
    End Sub

    Private Sub RedrawEmailRow(ByVal i As Integer)
        Try
            If i < ListEmails.VirtualListSize Then ListEmails.RedrawItems(i, i, False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sender worker: sends the chosen template from the chosen sender account to the queued
    ''' address (TempTOQ.URL, row TempTOQ.Index) and marks the row as sent (column 24).
    ''' </summary>
    Public Sub SendEmailSub(ByVal yelpthread1 As YelpThread)
        Dim TempTOQ As sToq = yelpthread1.TempTOQ
        Try
            ShowPlayIconSub(TempTOQ.Guid)
            Dim ss1 As Date = Now
            Dim sName As String = ""
            SyncLock ListEmailsCacheV2
                Dim i As Integer = FindEmailRow(TempTOQ.URL, TempTOQ.Index)
                If i >= 0 Then sName = ListEmailsCacheV2(i).Subitem2
            End SyncLock
            SendTemplateEmail(CurrentSenderAccount(), CurrentSenderTemplate(), TempTOQ.URL, sName)
            SetEmailSent(TempTOQ.URL, TempTOQ.Index, Now.ToString("yyyy-MM-dd HH:mm:ss"))
            Dim tsb As TimeSpan = Now.Subtract(ss1)
            UpdateListQueuebyGUIDSub(TempTOQ.Guid, 1, "OK", "", "", LCL(296) & " " & Int(tsb.TotalMilliseconds) & " ms", "", "")
        Catch ex As Exception
            UpdateListQueuebyGUIDSub(TempTOQ.Guid, 2, ex.Message, "", "", "", "", "")
        End Try
        Threading.Interlocked.Increment(ProcessedCounter)
        ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
    End Sub

    ''' <summary>The sender account chosen in the settings (the first one if the ID is out of range).</summary>
    Public Shared Function CurrentSenderAccount() As _SenderAccount
        Dim l = EESettings.SenderAccounts
        If l Is Nothing OrElse l.Count = 0 Then Throw New Exception("No sender account.")
        Dim i As Integer = EESettings.SenderAcccountsCurrentID
        Return l(If(i >= 0 AndAlso i < l.Count, i, 0))
    End Function

    ''' <summary>The template chosen in the settings (the first one if the ID is out of range).</summary>
    Public Shared Function CurrentSenderTemplate() As _SenderTemplate
        Dim l = EESettings.SenderTemplates
        If l Is Nothing OrElse l.Count = 0 Then Throw New Exception("No e-mail template.")
        Dim i As Integer = EESettings.SenderTemplatesCurrentID
        Return l(If(i >= 0 AndAlso i < l.Count, i, 0))
    End Function

    ''' <summary>
    ''' Sends one message through the account's SMTP server: from, reply-to, subject, body (HTML
    ''' unless the template is plain text) and the template's attachments. SSL or TLS switches on
    ''' the encrypted connection; the login is given unless the account skips authentication.
    ''' Throws on failure.
    ''' </summary>
    Public Shared Sub SendTemplateEmail(ByVal Acc As _SenderAccount, ByVal Tpl As _SenderTemplate, ByVal sTo As String, ByVal sToName As String)
        Using msg As New MailMessage()
            msg.From = New MailAddress(Acc.FromEmail, If(Acc.FromName, ""))
            If Trim(Acc.ReplyTo) <> "" Then msg.ReplyToList.Add(New MailAddress(Trim(Acc.ReplyTo)))
            msg.To.Add(New MailAddress(Trim(sTo), If(sToName, "")))
            msg.Subject = If(Tpl.Subject, "")
            msg.Body = If(Tpl.HTMLBody, "")
            msg.IsBodyHtml = Not Tpl.PlainText
            msg.SubjectEncoding = System.Text.Encoding.UTF8
            msg.BodyEncoding = System.Text.Encoding.UTF8
            If Tpl.Attachments IsNot Nothing Then
                For Each a In Tpl.Attachments
                    If a.Body IsNot Nothing Then msg.Attachments.Add(New Attachment(New MemoryStream(a.Body), a.FileName))
                Next
            End If
            Using smtp As New SmtpClient(Acc.SMTPHost, CInt(Val(Acc.SMTPPort)))
                smtp.Timeout = 30000
                smtp.EnableSsl = Acc.IsSSL OrElse Acc.IsTLS
                If Acc.SkipSMTPAuth Then
                    smtp.UseDefaultCredentials = False
                Else
                    smtp.Credentials = New NetworkCredential(Acc.SMTPLogin, Acc.SMTPPassword)
                End If
                smtp.Send(msg)
            End Using
        End Using
    End Sub

    ''' <summary>Marks the address's row as sent (column 24); runs on the UI thread.</summary>
    Public Sub SetEmailSent(ByVal sEmail As String, ByVal nIndex As Integer, ByVal sMark As String)
        If InvokeRequired Then
            Invoke(New Action(Sub() SetEmailSent(sEmail, nIndex, sMark)))
            Exit Sub
        End If
        SyncLock ListEmailsCacheV2
            Dim i As Integer = FindEmailRow(sEmail, nIndex)
            If i < 0 Then Exit Sub
            ListEmailsCacheV2(i).Subitem24 = sMark
            RedrawEmailRow(i)
        End SyncLock
        RecalcStatus()
    End Sub

End Class
End Namespace
