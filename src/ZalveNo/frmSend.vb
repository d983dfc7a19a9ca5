Imports System.ComponentModel
Imports System.IO

Namespace ZalveNo
''' <summary>
''' The e-mail sender: picks a sender account and a template (both kept in the settings, edited
''' here; edits are kept when another entry is picked, on a test, on start and on close), chooses
''' which found addresses get the message and queues one sender job per address. Send test sends
''' the template to one address at once.
''' </summary>
Public Class frmSend

    ''' <summary>Indexes of the account and template whose values the fields show (-1 none).</summary>
    Private ShownAccount As Integer = -1
    Private ShownTemplate As Integer = -1
    ''' <summary>The attachments of the shown template as edited here.</summary>
    Private Attachments As New List(Of _SenderTemplateAttachment)

    Private Sub frmSend_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If EESettings.SenderAccounts Is Nothing Then EESettings.SenderAccounts = New List(Of _SenderAccount)
        If EESettings.SenderTemplates Is Nothing Then EESettings.SenderTemplates = New List(Of _SenderTemplate)

        cmbMode.Items.Clear()
        cmbMode.Items.Add("All e-mails")
        cmbMode.Items.Add("Verified e-mails only")
        cmbMode.Items.Add("The first e-mails:")
        cmbMode.SelectedIndex = If(EESettings.SenderMode >= 0 AndAlso EESettings.SenderMode <= 2, EESettings.SenderMode, 0)
        If EESettings.SenderModeNum >= numModeNum.Minimum AndAlso EESettings.SenderModeNum <= numModeNum.Maximum Then numModeNum.Value = EESettings.SenderModeNum
        numModeNum.Enabled = (cmbMode.SelectedIndex = 2)
        chkSkipProcessed.Checked = EESettings.SenderSkipProcessedEmails
        txtTestEmail.Text = EESettings.LastSMTPTestEmail

        FillAccounts(EESettings.SenderAcccountsCurrentID)
        FillTemplates(EESettings.SenderTemplatesCurrentID)
        lblText.Text = "Found e-mails: " & ListEmailsCacheV2.Count
    End Sub

    Private Sub frmSend_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        StoreAll()
    End Sub

    ''' <summary>Writes every field back to the settings: the shown account and template, and the options.</summary>
    Private Sub StoreAll()
        StoreAccount()
        StoreTemplate()
        EESettings.SenderMode = cmbMode.SelectedIndex
        EESettings.SenderModeNum = CInt(numModeNum.Value)
        EESettings.SenderSkipProcessedEmails = chkSkipProcessed.Checked
        EESettings.LastSMTPTestEmail = txtTestEmail.Text
    End Sub

    '--- sender accounts

    Private Sub FillAccounts(ByVal nSelect As Integer)
        ShownAccount = -1
        cmbAccounts.Items.Clear()
        For Each a In EESettings.SenderAccounts
            cmbAccounts.Items.Add(If(a.AccountName, ""))
        Next
        If cmbAccounts.Items.Count = 0 Then
            ShowAccount(-1)
        Else
            cmbAccounts.SelectedIndex = If(nSelect >= 0 AndAlso nSelect < cmbAccounts.Items.Count, nSelect, 0)
        End If
    End Sub

    Private Sub cmbAccounts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAccounts.SelectedIndexChanged
        StoreAccount()
        ShowAccount(cmbAccounts.SelectedIndex)
    End Sub

    Private Sub ShowAccount(ByVal i As Integer)
        Dim a As _SenderAccount = If(i >= 0 AndAlso i < EESettings.SenderAccounts.Count, EESettings.SenderAccounts(i), New _SenderAccount)
        txtAccountName.Text = a.AccountName
        txtFromName.Text = a.FromName
        txtFromEmail.Text = a.FromEmail
        txtReplyTo.Text = a.ReplyTo
        txtSMTPHost.Text = a.SMTPHost
        txtSMTPPort.Text = a.SMTPPort
        txtSMTPLogin.Text = a.SMTPLogin
        txtSMTPPassword.Text = a.SMTPPassword
        chkSkipAuth.Checked = a.SkipSMTPAuth
        chkSSL.Checked = a.IsSSL
        chkTLS.Checked = a.IsTLS
        grpAccount.Enabled = True
        ShownAccount = If(i >= 0 AndAlso i < EESettings.SenderAccounts.Count, i, -1)
        If ShownAccount >= 0 Then EESettings.SenderAcccountsCurrentID = ShownAccount
    End Sub

    Private Sub StoreAccount()
        If ShownAccount < 0 OrElse ShownAccount >= EESettings.SenderAccounts.Count Then Exit Sub
        With EESettings.SenderAccounts(ShownAccount)
            .AccountName = txtAccountName.Text
            .FromName = txtFromName.Text
            .FromEmail = Trim(txtFromEmail.Text)
            .ReplyTo = Trim(txtReplyTo.Text)
            .SMTPHost = Trim(txtSMTPHost.Text)
            .SMTPPort = Trim(txtSMTPPort.Text)
            .SMTPLogin = txtSMTPLogin.Text
            .SMTPPassword = txtSMTPPassword.Text
            .SkipSMTPAuth = chkSkipAuth.Checked
            .IsSSL = chkSSL.Checked
            .IsTLS = chkTLS.Checked
        End With
        If ShownAccount < cmbAccounts.Items.Count AndAlso CStr(cmbAccounts.Items(ShownAccount)) <> txtAccountName.Text Then
            cmbAccounts.Items(ShownAccount) = txtAccountName.Text
        End If
    End Sub

    Private Sub btnNewAccount_Click(sender As Object, e As EventArgs) Handles btnNewAccount.Click
        StoreAccount()
        EESettings.SenderAccounts.Add(New _SenderAccount With {.AccountName = "New profile", .SMTPPort = "25"})
        FillAccounts(EESettings.SenderAccounts.Count - 1)
        txtAccountName.Focus()
    End Sub

    Private Sub btnRemoveAccount_Click(sender As Object, e As EventArgs) Handles btnRemoveAccount.Click
        If ShownAccount < 0 Then Exit Sub
        If MsgBox(LCL(66), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim i As Integer = ShownAccount
        ShownAccount = -1
        EESettings.SenderAccounts.RemoveAt(i)
        FillAccounts(Math.Max(0, i - 1))
    End Sub

    '--- templates

    Private Sub FillTemplates(ByVal nSelect As Integer)
        ShownTemplate = -1
        cmbTemplates.Items.Clear()
        For i As Integer = 0 To EESettings.SenderTemplates.Count - 1
            cmbTemplates.Items.Add(TemplateCaption(i))
        Next
        If cmbTemplates.Items.Count = 0 Then
            ShowTemplate(-1)
        Else
            cmbTemplates.SelectedIndex = If(nSelect >= 0 AndAlso nSelect < cmbTemplates.Items.Count, nSelect, 0)
        End If
    End Sub

    Private Function TemplateCaption(ByVal i As Integer) As String
        Return (i + 1) & ". " & EESettings.SenderTemplates(i).Subject
    End Function

    Private Sub cmbTemplates_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTemplates.SelectedIndexChanged
        StoreTemplate()
        ShowTemplate(cmbTemplates.SelectedIndex)
    End Sub

    Private Sub ShowTemplate(ByVal i As Integer)
        Dim t As _SenderTemplate = If(i >= 0 AndAlso i < EESettings.SenderTemplates.Count, EESettings.SenderTemplates(i), New _SenderTemplate)
        txtSubject.Text = t.Subject
        txtBody.Text = t.HTMLBody
        chkPlainText.Checked = t.PlainText
        Attachments = If(t.Attachments Is Nothing, New List(Of _SenderTemplateAttachment), New List(Of _SenderTemplateAttachment)(t.Attachments))
        ShowAttachments()
        ShownTemplate = If(i >= 0 AndAlso i < EESettings.SenderTemplates.Count, i, -1)
        If ShownTemplate >= 0 Then EESettings.SenderTemplatesCurrentID = ShownTemplate
    End Sub

    Private Sub ShowAttachments()
        lstAttachments.Items.Clear()
        For Each a In Attachments
            lstAttachments.Items.Add(a.FileName & " (" & a.Size & ")")
        Next
    End Sub

    Private Sub StoreTemplate()
        If ShownTemplate < 0 OrElse ShownTemplate >= EESettings.SenderTemplates.Count Then Exit Sub
        With EESettings.SenderTemplates(ShownTemplate)
            .Subject = txtSubject.Text
            .HTMLBody = txtBody.Text
            .PlainText = chkPlainText.Checked
            .Attachments = New List(Of _SenderTemplateAttachment)(Attachments)
        End With
        If ShownTemplate < cmbTemplates.Items.Count AndAlso CStr(cmbTemplates.Items(ShownTemplate)) <> TemplateCaption(ShownTemplate) Then
            cmbTemplates.Items(ShownTemplate) = TemplateCaption(ShownTemplate)
        End If
    End Sub

    Private Sub btnNewTemplate_Click(sender As Object, e As EventArgs) Handles btnNewTemplate.Click
        StoreTemplate()
        EESettings.SenderTemplates.Add(New _SenderTemplate With {.Subject = DefaultSenderTemplateSubject, .HTMLBody = DefaultSenderTemplateBody})
        FillTemplates(EESettings.SenderTemplates.Count - 1)
    End Sub

    Private Sub btnRemoveTemplate_Click(sender As Object, e As EventArgs) Handles btnRemoveTemplate.Click
        If ShownTemplate < 0 Then Exit Sub
        If MsgBox(LCL(66), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim i As Integer = ShownTemplate
        ShownTemplate = -1
        EESettings.SenderTemplates.RemoveAt(i)
        FillTemplates(Math.Max(0, i - 1))
    End Sub

    ''' <summary>Reads the chosen files into the template (their bytes are saved with it).</summary>
    Private Sub btnAddAttachment_Click(sender As Object, e As EventArgs) Handles btnAddAttachment.Click
        Using ofd As New OpenFileDialog
            ofd.Multiselect = True
            ofd.Filter = "All files|*.*"
            If ofd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            For Each f In ofd.FileNames
                AddAttachment(f)
            Next
        End Using
        ShowAttachments()
    End Sub

    Public Sub AddAttachment(ByVal sPath As String)
        Try
            Dim b As Byte() = File.ReadAllBytes(sPath)
            Attachments.Add(New _SenderTemplateAttachment With {.FileName = Path.GetFileName(sPath), .Path = sPath, .Size = FormatFileSize(b.Length), .Body = b})
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ShowAttachments()
    End Sub

    Private Sub btnRemoveAttachment_Click(sender As Object, e As EventArgs) Handles btnRemoveAttachment.Click
        Dim i As Integer = lstAttachments.SelectedIndex
        If i < 0 OrElse i >= Attachments.Count Then Exit Sub
        Attachments.RemoveAt(i)
        ShowAttachments()
    End Sub

    '--- sending

    Private Sub cmbMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMode.SelectedIndexChanged
        numModeNum.Enabled = (cmbMode.SelectedIndex = 2)
    End Sub

    ''' <summary>An account can send when it names a server and a sender address.</summary>
    Private Function AccountReady() As Boolean
        If ShownAccount < 0 OrElse ShownTemplate < 0 Then
            MsgBox("Please add a sender account and a template.", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Trim(txtSMTPHost.Text) = "" OrElse Trim(txtFromEmail.Text) = "" Then
            MsgBox("Please fill the 'From e-mail' and 'SMTP server' fields.", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>Sends the template to the test address in the background and says how it went.</summary>
    Private Async Sub btnSendTest_Click(sender As Object, e As EventArgs) Handles btnSendTest.Click
        StoreAll()
        If Not AccountReady() Then Exit Sub
        If Trim(txtTestEmail.Text) = "" Then
            MsgBox("Please fill the 'Test e-mail' field.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim acc = EESettings.SenderAccounts(ShownAccount)
        Dim tpl = EESettings.SenderTemplates(ShownTemplate)
        Dim sTo As String = Trim(txtTestEmail.Text)
        btnSendTest.Enabled = False
        lblText.Text = "Sending a test e-mail to " & sTo & "..."
        Dim sError As String = ""
        Await Task.Run(Sub()
                           Try
                               frmMain.SendTemplateEmail(acc, tpl, sTo, "")
                           Catch ex As Exception
                               sError = ex.Message
                           End Try
                       End Sub)
        If IsDisposed Then Exit Sub
        btnSendTest.Enabled = True
        If sError = "" Then
            lblText.Text = "The test e-mail was sent to " & sTo & "."
            MsgBox(lblText.Text, MsgBoxStyle.Information)
        Else
            lblText.Text = "The test e-mail was not sent."
            MsgBox(sError, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' The rows to send to: e-mail rows (image 0 unverified, 4 verified) of the chosen kind, less
    ''' those already sent when they are to be skipped, at most the given number in mode 2.
    ''' </summary>
    Private Function GetEmails() As List(Of _EmailToSend)
        Dim EList As New List(Of _EmailToSend)
        SyncLock ListEmailsCacheV2
            For i As Integer = 0 To ListEmailsCacheV2.Count - 1
                Dim BB = ListEmailsCacheV2(i)
                If BB.Subitem0 = "" OrElse InStr(BB.Subitem0, "@") = 0 Then Continue For
                If Not (BB.ImageIndex = 4 OrElse (cmbMode.SelectedIndex <> 1 AndAlso BB.ImageIndex = 0)) Then Continue For
                If chkSkipProcessed.Checked AndAlso BB.Subitem24 <> "" Then Continue For
                EList.Add(New _EmailToSend With {.Email = BB.Subitem0, .Index = i})
                If cmbMode.SelectedIndex = 2 AndAlso EList.Count >= numModeNum.Value Then Exit For
            Next
        End SyncLock
        Return EList
    End Function

    ''' <summary>Queues one sender job per chosen address and shows the queue.</summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        StoreAll()
        If Not AccountReady() Then Exit Sub
        Dim EmailList As List(Of _EmailToSend) = GetEmails()
        If EmailList.Count = 0 Then
            MsgBox("There are no e-mails to send to.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ClearALL(True)
        frmMain.tabControl1.SelectTab(1)
        For Each EM In EmailList
            Dim GUID1 As String = GetGUID()
            SyncLock TOQ
                Dim MM As New sToq(EM.Email, 0, TOQ_Types.TypeSender, GUID1, 0, "", sToqMainType.TypeOutputEmail, Nothing, Nothing)
                MM.Index = EM.Index
                TOQ.Add(MM)
            End SyncLock
            frmMain.AddListQueueSub("Send email to " & EM.Email, 0, TOQ_Types.TypeSender, GUID1)
        Next
        frmMain.UpdateStatus1()
        Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class
End Namespace
