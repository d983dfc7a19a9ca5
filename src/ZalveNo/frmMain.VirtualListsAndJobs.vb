Imports System.IO
Imports System.Threading

Namespace ZalveNo
Partial Public Class frmMain

    ''' <summary>
    ''' Keeps the statistics of the URL's domain (the host in lower case). Mode 0: a URL of the
    ''' domain was queued. Mode 1: a page of it was processed, with its scan result and size; a
    ''' page of size 0 counts as failed. When AllowSkip is set, a processed page can make the
    ''' domain blocked by the connection settings (maximum pages or contacts per domain, no
    ''' contacts after N pages, no new contacts for N pages, N failures in a row); a blocked domain
    ''' goes to DomainBlockQueue, whose URLs RemoveBlockedDomains then drops.
    ''' </summary>
    Public Sub DomainsCheck(ByVal Mode As Integer, ByVal sURL As String, ByVal Result As sSearchEmailsResult, ByVal Size As Long, ByVal AllowSkip As Boolean)
        Dim key As String = LCase(GetDomainOnlyFromURL(sURL))
        If key = "" Then Exit Sub
        Dim block As Boolean = False

        SyncLock Domains
            Dim d As sDomains = Domains.Find(Function(m) m.GetDomain = key)
            If d Is Nothing Then
                d = New sDomains(key)
                Domains.Add(d)
            End If

            If Mode = 0 Then
                d.AddSeen()
                Exit Sub
            End If

            Dim contacts As Long = Result.TotalEmails + Result.TotalPhones + Result.TotalSkypes + Result.TotalCustoms
            d.AddProcessed(contacts, Size, Size = 0)

            If AllowSkip AndAlso Not d.GetIsBlocked AndAlso EESettings IsNot Nothing Then
                With EESettings.ConnectionSettings
                    If .MaximumPagesCheck AndAlso .MaximumPagesNum > 0 AndAlso d.GetTotalProcessed >= .MaximumPagesNum Then block = True
                    If .MaximumEmailsCheck AndAlso .MaximumEmailsNum > 0 AndAlso d.GetTotalFoundContacts >= .MaximumEmailsNum Then block = True
                    If .SkipIfEmailsNotExistsCheck AndAlso .SkipIfEmailsNotExistsNum > 0 AndAlso d.GetTotalFoundContacts = 0 AndAlso d.GetTotalProcessed >= .SkipIfEmailsNotExistsNum Then block = True
                    If .SkipIfNewEMailsNotExistsCheck AndAlso .SkipIfNewEMailsNotExistsNum > 0 AndAlso d.GetPagesSinceNewContact >= .SkipIfNewEMailsNotExistsNum Then block = True
                    If .SkipIfTimeoutCheck AndAlso .SkipIfTimeoutNum > 0 AndAlso d.GetFailures >= .SkipIfTimeoutNum Then block = True
                End With
                If block Then d.DoBlockDomain()
            End If
        End SyncLock

        If block Then
            SyncLock DomainBlockQueue
                If Not DomainBlockQueue.Contains(key) Then DomainBlockQueue.Add(key)
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' The domain refresh calls this after each rebuild: the failures (timeouts) of the domains
    ''' that are not blocked are forgotten, so a domain is skipped for timeouts only when they come
    ''' within one refresh period. True when any domain had failures.
    ''' </summary>
    Public Function ClearDomainsTimeouts() As Boolean
        Dim cleared As Boolean = False
        SyncLock Domains
            For Each d As sDomains In Domains
                If Not d.GetIsBlocked AndAlso d.GetFailures > 0 Then
                    d.ClearFailures()
                    cleared = True
                End If
            Next
        End SyncLock
        Return cleared
    End Function

    ''' <summary>
    ''' Sets the sizes of the virtual e-mail and queue lists to the numbers of cached rows.
    ''' </summary>
    Public Sub RecalcVirtualListSize()
        If ListEmails.InvokeRequired Then
            ListEmails.Invoke(New Action(AddressOf RecalcVirtualListSize))
            Exit Sub
        End If
        ListEmails.VirtualListSize = ListEmailsCacheV2.Count
        ListQueue.VirtualListSize = ListQueueCacheV2.Count
    End Sub

    ''' <summary>
    ''' Row of the virtual e-mail list: the cache entry's image, name and 26 column texts. A row
    ''' the cache no longer has (it shrank before the size was set again) is shown blank. No lock
    ''' is taken: writers hold the cache's lock while they Invoke onto this thread.
    ''' </summary>
    Private Sub ListEmails_RetrieveVirtualItem(sender As Object, e As RetrieveVirtualItemEventArgs) Handles ListEmails.RetrieveVirtualItem
        Try
            With ListEmailsCacheV2(e.ItemIndex)
                e.Item = New ListViewItem(New String() {.Subitem0, .Subitem1, .Subitem2, .Subitem3, .Subitem4, .Subitem5, .Subitem6, .Subitem7, .Subitem8, .Subitem9, .Subitem10, .Subitem11, .Subitem12, .Subitem13, .Subitem14, .Subitem15, .Subitem16, .Subitem17, .Subitem18, .Subitem19, .Subitem20, .Subitem21, .Subitem22, .Subitem23, .Subitem24, .Subitem25}, .ImageIndex)
                e.Item.Name = .Name
            End With
        Catch ex As Exception
            e.Item = New ListViewItem("")
        End Try
    End Sub

    ''' <summary>
    ''' Row of the virtual queue list: the cache entry's image, name (the queue GUID) and 7 column
    ''' texts; as above, a row the cache no longer has is shown blank.
    ''' </summary>
    Private Sub ListQueue_RetrieveVirtualItem(sender As Object, e As RetrieveVirtualItemEventArgs) Handles ListQueue.RetrieveVirtualItem
        Try
            With ListQueueCacheV2(e.ItemIndex)
                e.Item = New ListViewItem(New String() {.Subitem0, .Subitem1, .Subitem2, .Subitem3, .Subitem4, .Subitem5, .Subitem6}, .ImageIndex)
                e.Item.Name = .Name
            End With
        Catch ex As Exception
            e.Item = New ListViewItem("")
        End Try
    End Sub

    ''' <summary>
    ''' Answers FindItemWithText for both virtual lists: the first row from e.StartIndex whose text,
    ''' or with e.IncludeSubItemsInSearch any column's text, begins with e.Text, ignoring case.
    ''' </summary>
    Private Sub List_SearchForVirtualItem(sender As Object, e As SearchForVirtualItemEventArgs) Handles ListEmails.SearchForVirtualItem, ListQueue.SearchForVirtualItem
        Dim lv As ListView = DirectCast(sender, ListView)
        For i As Integer = e.StartIndex To lv.VirtualListSize - 1
            For Each s As ListViewItem.ListViewSubItem In lv.Items(i).SubItems
                If s.Text.StartsWith(e.Text, StringComparison.CurrentCultureIgnoreCase) Then e.Index = i : Exit Sub
                If Not e.IncludeSubItemsInSearch Then Exit For
            Next
        Next
    End Sub

    ''' <summary>
    ''' Empties the current project: found contacts, queue, seen URLs, domains, counters and the
    ''' pending list buffers, then refreshes the status bar.
    ''' </summary>
    Public Sub NewProject()
        ClearALL(False)
        SyncLock TOQ
            TOQ.Clear()
        End SyncLock
        SyncLock EmailsBuffer
            EmailsBuffer.Clear()
        End SyncLock
        SyncLock QueueBuffer2
            QueueBuffer2.Clear()
        End SyncLock
        SyncLock QueueUpdateBuffer
            QueueUpdateBuffer.Clear()
        End SyncLock
        RecalcStatus()
        UpdateStatus1Wrapper()
    End Sub

    ''' <summary>
    ''' Timer work: applies the queued row status changes to the queue list.
    ''' </summary>
    Public Function DoUpdateQueueModified() As Boolean
        Try
            DoUpdateQueueUpdateBufferWrapper()
        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Timer work: rebuilds the thread list.
    ''' </summary>
    Public Function DoUpdateThreads() As Boolean
        Try
            DoThreadsUpdate()
        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Timer work: refreshes the status bar on the UI thread.
    ''' </summary>
    Public Function UpdateStatus() As Object
        Try
            UpdateStatus1Wrapper()
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Applies the queued row status changes; runs on the UI thread.
    ''' </summary>
    Public Sub UpdateQueueBufferOnUiThread()
        DoUpdateQueueUpdateBufferVirtual()
    End Sub

    ''' <summary>
    ''' Writes the URL of every queue row, one per line, to a text file the user picks.
    ''' </summary>
    Public Sub SaveUrlsList()
        Using sfd As New SaveFileDialog
            sfd.Filter = "Text files|*.txt|All files|*.*"
            sfd.FileName = "urls.txt"
            If sfd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim lines As New List(Of String)
            SyncLock ListQueueCacheV2
                For Each q As ListQueueCacheV2Structure In ListQueueCacheV2
                    If q.Subitem1 <> "" Then lines.Add(q.Subitem1)
                Next
            End SyncLock
            Try
                File.WriteAllLines(sfd.FileName, lines)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Removes every found address whose domain is the domain of one of the selected rows (the
    ''' inverse of MenuRemoveOtherDomains).
    ''' </summary>
    Public Sub RemoveAllFromSelectedDomain()
        Dim domainsToDelete As New List(Of String)
        For Each itemindex In ListEmails.SelectedIndices
            domainsToDelete.Add(GetDomainFromEmail(ListEmailsCacheV2(CInt(itemindex)).Subitem0))
        Next
        If domainsToDelete.Count = 0 Then Exit Sub

        Try
            Dim iTotalRemoved As Integer
            SyncLock ListEmailsCacheV2
                Dim ItemsToDelete = ListEmailsCacheV2.FindAll(Function(itm) domainsToDelete.Contains(GetDomainFromEmail(itm.Subitem0)))
                For Each itm In ItemsToDelete
                    ListEmailsCacheV2.Remove(itm)
                    Emails.Remove(itm.Subitem0)
                    iTotalRemoved += 1
                Next
                RecalcVirtualListSize()
                RecalcStatus()
            End SyncLock
            MsgBox(iTotalRemoved & " item(s) removed.", MsgBoxStyle.Information)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Company search: the maps extractor dialog, which queues a maps search for a kind of company
    ''' in a place (StartGoogleMaps).
    ''' </summary>
    Public Sub MenuCompanySearchClick()
        ' Lite licences get the upgrade prompt, as the menu item is off for them.
        If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
            If MsgBox(LCL(425), MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                GoOpenUpgradeLink()
            End If
            Exit Sub
        End If
        frmMapsExtractor.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Worker of a queued file: scans it for contacts (ReadAndDisplayFilesAsync clears
    ''' FileNowProcessing when done).
    ''' </summary>
    Public Async Function ReadEmailsFromFiles(ByVal TempTOQ As sToq) As Task
        Await ReadAndDisplayFilesAsync(TempTOQ)
    End Function

    ''' <summary>
    ''' Thread start of a mailbox search: the argument is the _MailBoxSearchData.
    ''' </summary>
    Public Sub ProcessMailBoxSearch(ByVal obj As Object)
        StartMailBoxSearch(CType(obj, _MailBoxSearchData))
    End Sub

    ''' <summary>
    ''' Whois worker: asks the whois server of the settings (WhoisServer) which server holds the
    ''' domain, asks the server it refers to (if any) and scans the reply for contacts.
    ''' </summary>
    Public Sub ReadAndProcessWhois(ByVal yelpthread1 As YelpThread)
        Dim TempTOQ As sToq = yelpthread1.TempTOQ
        Try
            ShowPlayIconSub(TempTOQ.Guid)
            Dim ss1 As Date = Now
            Dim sDomain As String = Trim(TempTOQ.URL)
            If InStr(sDomain, "://") <> 0 Then sDomain = GetDomainOnlyFromURL(sDomain)
            sDomain = Replace(sDomain, "www.", "", 1, 1, CompareMethod.Text)

            Dim sServer As String = WhoisServer
            Dim sReply As String = DoWhoisLookup(sDomain, sServer)
            Dim refer As String = GetBetween(Replace(sReply, "<br>", vbLf), "refer:", vbLf).Trim()
            If refer <> "" Then sReply = DoWhoisLookup(sDomain, refer)
            sReply = Replace(sReply, "<br>", vbCrLf)

            Dim sr = SearchEmails(sReply, TOQ_Types.TypeWhois, "whois://" & sDomain, TempTOQ.Keywords, TempTOQ.Guid, TempTOQ.GlobalRules, False, Nothing)
            Dim tsb As TimeSpan = Now.Subtract(ss1)
            UpdateListQueuebyGUIDSub(TempTOQ.Guid, 1, "OK", "", FormatFileSize(Len(sReply)), LCL(296) & " " & Int(tsb.TotalMilliseconds) & " ms", sr.TotalEmails + sr.TotalPhones + sr.TotalSkypes, "")
        Catch ex As Exception
            UpdateListQueuebyGUIDSub(TempTOQ.Guid, 2, ex.Message, "", "", "", "", "")
        End Try
        Interlocked.Increment(ProcessedCounter)
        ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
    End Sub

    ' The verifier and sender workers (VerifyEmailSub, SendEmailSub) are in frmMain.VerifyAndSend.vb.

    Private Sub EndUnavailableJob(ByVal yelpthread1 As YelpThread)
        UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid, 2, "Not available in this version", "", "", "", "", "")
        Interlocked.Increment(ProcessedCounter)
        ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
    End Sub

End Class
End Namespace
