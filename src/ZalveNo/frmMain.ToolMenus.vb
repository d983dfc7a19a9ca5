Imports HtmlAgilityPack
Imports KellermanSoftware.NetEmailValidation
Imports System.Threading
Imports System.Web.HttpUtility
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Globalization
Imports System.Security.Cryptography
Imports Telerik.WinControls

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Function DoSomething(sKey As String)
        sKey = Trim(sKey)
        sKey = Replace(sKey, vbTab, "")
        sKey = Replace(sKey, vbCrLf, "")
        sKey = Replace(sKey, vbCr, "")
        sKey = Replace(sKey, vbLf, "")
        sKey = Trim(sKey)
        Dim Result As _DownloadURL
        Try
            Result = DownloadURL(StatusServerURL & "Check?Key=" & UrlEncode(sKey) & "&name=" & UrlEncode(System.Environment.MachineName), False, "", "", False)
        Catch ex As Exception
            ReplyFromDownloader = _ReplyFromDownloaderType.ConnectionError
            Return Nothing
        End Try
        Select Case Result.sText
            Case "<REPLY_CODE_PRO_BUSINESS>" 'ProBusiness
                CurrentLicense = _LicenseType.ProBusiness
                ReplyFromDownloader = _ReplyFromDownloaderType.SuccessfullyActivated
            Case "<REPLY_CODE_BASIC_PERSONAL>" 'Basic Personal 
                CurrentLicense = _LicenseType.BasicPersonal
                ReplyFromDownloader = _ReplyFromDownloaderType.SuccessfullyActivated
            Case "<REPLY_CODE_BASIC_BUSINESS>" 'Basic Business
                CurrentLicense = _LicenseType.BasicBusiness
                ReplyFromDownloader = _ReplyFromDownloaderType.SuccessfullyActivated
            Case "<REPLY_CODE_PRO_PERSONAL>" 'Pro Personal
                CurrentLicense = _LicenseType.ProPersonal
                ReplyFromDownloader = _ReplyFromDownloaderType.SuccessfullyActivated
            Case "<REPLY_CODE_ULTIMATE_PERSONAL>" 'Ultimate Personal
                CurrentLicense = _LicenseType.UltimatePersonal
                ReplyFromDownloader = _ReplyFromDownloaderType.SuccessfullyActivated
            Case "<REPLY_CODE_ULTIMATE_BUSINESS>" 'Ultimate Business
                CurrentLicense = _LicenseType.UltimateBusiness
                ReplyFromDownloader = _ReplyFromDownloaderType.SuccessfullyActivated
            Case "<REPLY_CODE_BLOCKED>" 'Blocked
                CurrentLicense = _LicenseType.TypeBlockedKey
                ReplyFromDownloader = _ReplyFromDownloaderType.BlockedByAdmin
            Case "<REPLY_CODE_OTHER_MACHINE>" 'Activated On Different Machine
                CurrentLicense = _LicenseType.TypeActivatedOnDifferentMachine
                ReplyFromDownloader = _ReplyFromDownloaderType.ActivatedOnDifferentMachine
            Case "<REPLY_CODE_FREE>" 'Free License
                CurrentLicense = _LicenseType.TypeFreeLicense
                ReplyFromDownloader = _ReplyFromDownloaderType.InvalidKey
            Case "error"
                ReplyFromDownloader = _ReplyFromDownloaderType.ConnectionError
            Case Else
                ReplyFromDownloader = _ReplyFromDownloaderType.ConnectionError
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks the saved key once after the start, on a worker thread; tmrCheckReply acts on the reply.
    ''' </summary>
    Private Sub tmrCheckLic_Tick(sender As Object, e As EventArgs) Handles tmrCheckLic.Tick
        tmrCheckLic.Enabled = False
        If EESettings.sKey = "" Then Exit Sub
        ReplyFromDownloader = _ReplyFromDownloaderType.NoReply
        Task.Run(Sub() DoSomething(EESettings.sKey))
        tmrCheckReply.Enabled = True
    End Sub

    Private Sub tmrCheckReply_Tick(sender As Object, e As EventArgs) Handles tmrCheckReply.Tick
        If ReplyFromDownloader <> _ReplyFromDownloaderType.NoReply Then
            tmrCheckReply.Enabled = False
            Select Case ReplyFromDownloader
                Case _ReplyFromDownloaderType.ActivatedOnDifferentMachine
                    With New frmAlreadyActivated
                        .RegKey = EESettings.sKey
                        .ShowDialog(Me)
                    End With
                    CurrentLicense = _LicenseType.TypeFreeLicense
                Case _ReplyFromDownloaderType.BlockedByAdmin
                    CurrentLicense = _LicenseType.TypeFreeLicense
                Case _ReplyFromDownloaderType.InvalidKey
                    MsgBox("Invalid license key!")
                    CurrentLicense = _LicenseType.TypeFreeLicense
                Case _ReplyFromDownloaderType.ConnectionError
                    MsgBox("Failed to activate the ZalveNo. Please check your Internet connection, firewall and anti-virus settings.", MsgBoxStyle.Critical)
            End Select
            ReplyFromDownloader = _ReplyFromDownloaderType.NoReply
            ShowMainFormCaption()
        End If
    End Sub

    Private Sub RedownloadURLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RedownloadURLToolStripMenuItem.Click
        If ListQueue.FocusedItem IsNot Nothing Then
            TOQ.Insert(0, New sToq(ListQueueCacheV2(ListQueue.FocusedItem.Index).Subitem1, 0, TOQ_Types.TypeURLNext, ListQueueCacheV2(ListQueue.FocusedItem.Index).Name, 1, "", sToqMainType.TypeUnknown, Nothing, Nothing))
            TimerTOQ.Enabled = True
        End If
    End Sub

    Private Sub Button3_Click_5(sender As Object, e As EventArgs)
        If "interesting".ToUpper(CultureInfo.InvariantCulture) = "INTERESTING" Then
            Me.Text = "equal"
        Else
            Me.Text = "non equal"
        End If
    End Sub

    Sub SendEmailsClick()
        Select Case ShowUpgradeNag(EU_TypeUpgradeAttempt.TypeSendEmails, CurrentLicense)
            Case _UpgradeNag.NoUpgrade : With New frmSend : .ShowDialog(Me) : End With
            Case _UpgradeNag.UpgradeRecommended : With New frmUpgrade : .ActionMode = 1 : .ShowDialog(Me) : End With
            Case _UpgradeNag.RegistrationReccommended : With New frmRegister : .ShowDialog(Me) : End With
        End Select
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles SendEmails.Click, StartEmailSenderToolStripMenuItem.Click
        SendEmailsClick()
    End Sub

    Private Sub VerifyEmailsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        VerifyEmailsClick()
    End Sub

    Private Sub CreateMailingToolStripMenuItem_Click(sender As Object, e As EventArgs)
        SendEmailsClick()
    End Sub

    Private Sub ContextShowEmailValidationLog_Click(sender As Object, e As EventArgs) Handles ContextShowEmailValidationLog.Click
        Try
            With New frmValidationLog
                .txtLog.Text = ListEmailsCacheV2(ListEmails.FocusedItem.Index).ValidationLog
                .ShowDialog(Me)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MainMenuImport_Click(sender As Object, e As EventArgs) Handles MainMenuImport.Click
        Try
            Using [OF] As New OpenFileDialog
                [OF].Filter = "TXT, CSV, HTML files|*.txt;*.csv;*.htm;*.html;*.xhtml|All files|*.*"
                [OF].Title = LCL(49)
                [OF].Multiselect = True
                [OF].ShowReadOnly = True

                If [OF].ShowDialog = Windows.Forms.DialogResult.OK Then
                    SeenURLs.Clear()
                    Domains.Clear()
                    ListDomains.Items.Clear()
                    FirstEmailFound = False
                    CancelFolderSearch = False
                    Dim GlobalRulesFile As New _GlobalRules
                    GlobalRulesFile.MaxDepth = -1
                    GlobalRulesFile.MaxLinks = -1
                    If [OF].FileName = "" Then Exit Sub
                    StopButtonPressed = False
                    ProcessedCounter = 0
                    GlobalTotalSkipped = 0
                    FormMinuteReport = New MinuteReports
                    SER = New sSearchEmailsResult
                    ProcessingTime.StartTime = Now
                    ProcessingTime.StopTime = Nothing
                    ClearALL(True)
                    AddFileSearchTOQ([OF].FileNames, GlobalRulesFile)
                    TimerTOQ.Enabled = True
                End If
            End Using

        Catch

        End Try
    End Sub

    Private Sub MenuAddEmails_Click(sender As Object, e As EventArgs) Handles MenuAddEmails.Click
        With New frmAddEmails
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ClearALL(True)
                Dim r = SearchEmails(.txtAddEmails.Text, TOQ_Types.TypeFile, "", "", "", Nothing, False, Nothing)
                MsgBox("Found emails: " & r.TotalEmails, MsgBoxStyle.Information)
                RecalcStatus()
                RecalcVirtualListSize()
            End If
        End With
    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click, RemoveAllWithName.Click
        Try
            Dim ToRemove = New List(Of String)
            For Each sel As Object In ListEmails.SelectedIndices
                ToRemove.Add(GetNameFromEmail(ListEmailsCacheV2(CType(sel, Integer)).Subitem0))
            Next
            SyncLock ListEmailsCacheV2
                Dim ToRemove2 As New List(Of ListEmailsCacheV2Structure)
                Dim i As Integer
                For Each item In ListEmailsCacheV2
                    For Each sEmail In ToRemove
                        If sEmail = GetNameFromEmail(item.Subitem0) Then
                            ToRemove2.Add(item)
                            i += 1
                        End If
                    Next

                Next
                For Each item In ToRemove2
                    ListEmailsCacheV2.Remove(item)
                    RecalcVirtualListSize()
                    Emails.RemoveWhere(Function(p) p = item.Subitem0)
                Next
                RecalcStatus()
                MsgBox(i & " item(s) removed.", MsgBoxStyle.Information)
            End SyncLock

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem21.Click
        Try
            Dim ToRemove = New List(Of String)
            For Each sel As Object In ListEmails.SelectedIndices
                ToRemove.Add(ListEmailsCacheV2(CType(sel, Integer)).Subitem3)
            Next
            SyncLock ListEmailsCacheV2
                Dim ToRemove2 = New List(Of ListEmailsCacheV2Structure)
                Dim i As Integer
                For Each item In ListEmailsCacheV2
                    For Each sEmail In ToRemove
                        If sEmail = item.Subitem3 Then
                            ToRemove2.Add(item)
                            i += 1
                        End If
                    Next

                Next
                For Each item In ToRemove2
                    ListEmailsCacheV2.Remove(item)
                    RecalcVirtualListSize()
                    Emails.RemoveWhere(Function(p) p = item.Subitem0)
                Next
                RecalcStatus()
                MsgBox(i & " item(s) removed.", MsgBoxStyle.Information)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        With New frmRemoveFilter
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub ToolStripMenuItem22_Click(sender As Object, e As EventArgs) Handles btnSaveToFile.Click
        SaveToFileClick()
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btnCopyToClipboard.Click
        CopyToClipboard()
    End Sub

    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs) Handles btnSaveToExcel.Click
        SaveToExcelFast()
    End Sub

    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs) Handles btnSaveToCalc.Click
        SaveToOpenOffice()
    End Sub

    Private Sub ToolStripMenuItem22_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem22.Click
        Try
            SyncLock ListEmailsCacheV2
                Dim ToRemove2 = New List(Of ListEmailsCacheV2Structure)
                Dim i As Integer
                For Each item In ListEmailsCacheV2
                    If item.ImageIndex = 7 Then
                        ToRemove2.Add(item)
                        i += 1
                    End If
                Next
                For Each item In ToRemove2
                    ListEmailsCacheV2.Remove(item)
                    RecalcVirtualListSize()
                    Emails.RemoveWhere(Function(p) p = item.Subitem0)
                Next
                RecalcStatus()
                MsgBox(i & " item(s) removed.", MsgBoxStyle.Information)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem25.Click
        Try
            SyncLock ListEmailsCacheV2
                Dim ToRemove2 = New List(Of ListEmailsCacheV2Structure)
                Dim i As Integer
                For Each item In ListEmailsCacheV2
                    If item.ImageIndex = 0 Then
                        ToRemove2.Add(item)
                        i += 1
                    End If
                Next
                For Each item In ToRemove2
                    ListEmailsCacheV2.Remove(item)
                    RecalcVirtualListSize()
                    Emails.RemoveWhere(Function(p) p = item.Subitem0)
                Next
                RecalcStatus()
                MsgBox(i & " item(s) removed.", MsgBoxStyle.Information)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem26_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem26.Click
        Try
            SyncLock ListEmailsCacheV2
                Dim ToRemove2 = New List(Of ListEmailsCacheV2Structure)
                Dim i As Integer
                For Each item In ListEmailsCacheV2
                    If item.ImageIndex = 4 Then
                        ToRemove2.Add(item)
                        i += 1
                    End If
                Next
                For Each item In ToRemove2
                    ListEmailsCacheV2.Remove(item)
                    RecalcVirtualListSize()
                    Emails.RemoveWhere(Function(p) p = item.Subitem0)
                Next
                RecalcStatus()
                MsgBox(i & " item(s) removed.", MsgBoxStyle.Information)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        Try
            SyncLock ListEmailsCacheV2
                For Each item In ListEmailsCacheV2
                    If item.ImageIndex = 4 Or item.ImageIndex = 7 Then
                        item.ImageIndex = 0
                        item.Subitem25 = Nothing
                        ListEmails.RedrawItems(ListEmailsCacheV2.IndexOf(item), ListEmailsCacheV2.IndexOf(item), False)
                    End If
                Next
                RecalcStatus()
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem24_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click
        Try
            SyncLock ListEmailsCacheV2
                For Each item In ListEmailsCacheV2
                    If item.Subitem24 <> "" Then
                        item.Subitem24 = Nothing
                        ListEmails.RedrawItems(ListEmailsCacheV2.IndexOf(item), ListEmailsCacheV2.IndexOf(item), False)
                    End If
                Next
                RecalcStatus()
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem23_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click
        Try
            SyncLock ListEmailsCacheV2
                Dim ToRemove2 = New List(Of ListEmailsCacheV2Structure)
                Dim i As Integer
                For Each item In ListEmailsCacheV2
                    If item.Subitem24 <> "" Then
                        ToRemove2.Add(item)
                        i += 1
                    End If
                Next
                For Each item In ToRemove2
                    ListEmailsCacheV2.Remove(item)
                    RecalcVirtualListSize()
                    Emails.RemoveWhere(Function(p) p = item.Subitem0)
                Next
                RecalcStatus()
                MsgBox(i & " item(s) removed.", MsgBoxStyle.Information)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListEmails_MouseUp(sender As Object, e As MouseEventArgs) Handles ListEmails.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListEmails.GetItemAt(e.X, e.Y) IsNot Nothing Then
                ListEmails.GetItemAt(e.X, e.Y).Selected = True
            End If
            mContextListEmails.Show(ListEmails, New Point(e.X, e.Y))
            If ListEmails.FocusedItem Is Nothing Then
                EditContact.Enabled = False
                MenuAddEmails.Enabled = True
                CreateEmail.Enabled = False
                OpenWebpage.Enabled = False
                OpenDomain.Enabled = False
                RemoveContact.Enabled = False
                RemoveAll.Enabled = False
                ContextShowEmailValidationLog.Enabled = False
            Else
                EditContact.Enabled = True
                MenuAddEmails.Enabled = True
                CreateEmail.Enabled = True
                OpenWebpage.Enabled = True
                OpenDomain.Enabled = True
                RemoveContact.Enabled = True
                RemoveAll.Enabled = True
                ContextShowEmailValidationLog.Enabled = True
                OpenWebpage.Text = LCL(156) & ": " & ListEmailsCacheV2(ListEmails.FocusedItem.Index).Subitem3
                OpenDomain.Text = LCL(157) & ": http://" & GetDomainFromEmail(ListEmailsCacheV2(ListEmails.FocusedItem.Index).Subitem0)

            End If
        End If
    End Sub

    Private Sub TmrTrial200_Tick(sender As Object, e As EventArgs) Handles tmrTrial200.Tick
        If EmailsFoundThisSession > 200 Then
            tmrTrial200.Enabled = False
            If CurrentLicense = _LicenseType.TypeFreeLicense Then
                StopSearch()
                Dim sText = "This is a trial version, the max extraction count: 200." & vbCrLf & "To extract without limitations, please purchase a license." & vbCrLf & "Want to purchase ZalveNo now?"
                If BackgroundThreadMessageBox(Me, sText) = MsgBoxResult.Yes Then
                    VisitZalveNo(_URLType.PurchasePage)
                End If
            End If
        End If
    End Sub

    Private Function BackgroundThreadMessageBox(owner As IWin32Window, text As String) As MsgBoxResult
        If Me.InvokeRequired Then
            Return Me.Invoke(New Func(Of MsgBoxResult)(Function() MessageBox.Show(Me, text, "Trial version", MessageBoxButtons.YesNo)))
        Else
            Return MessageBox.Show(Me, text, "Trial version", MessageBoxButtons.YesNo)
        End If
    End Function

    Private Sub Button3_Click_6(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

End Class
End Namespace
