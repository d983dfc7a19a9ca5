Imports System.IO
Imports System.Text
Imports System.Net.Sockets

Namespace ZalveNo
    Partial Public Class frmMain
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Makes the three charts visible, clears every series and rebinds them from the shared
        ''' counters. The pies show URL and contact totals, and the two-series chart plots
        ''' per-minute e-mails and URLs from the minute report.
        ''' </summary>
        Public Sub ShowCharts()
            If Not ChartEmails.Visible Then
                ChartEmails.Visible = True
            End If
            If Not ChartUrls.Visible Then
                ChartUrls.Visible = True
            End If
            If Not ChartEmailsUrlsThreads.Visible Then
                ChartEmailsUrlsThreads.Visible = True
            End If

            ChartEmails.Series(0).Points.Clear()
            ChartUrls.Series(0).Points.Clear()
            ChartEmailsUrlsThreads.Series(0).Points.Clear()
            ChartEmailsUrlsThreads.Series(1).Points.Clear()

            ' An empty TOQ falls back to TOQPrevious. With TOQ at 0 and TOQPrevious at 120, the
            ' pie shows "Urls in queue: 120" rather than an empty slice.
            Dim queueCount As Integer = Module1.TOQ.Count
            If queueCount = 0 Then
                queueCount = Module1.TOQPrevious.Count
            End If

            ' Each label carries its own number so the legend reads, for example, "Urls Processed:
            ' 350". The values and labels arrays must stay the same length and in the same order
            ' for DataBindXY.
            Dim urlValues As Double() = {Module1.ProcessedCounter, queueCount, Module1.GlobalTotalSkipped}
            Dim urlLabels As String() = {"Urls Processed: " & Module1.ProcessedCounter, "Urls in queue: " & queueCount, "Urls skipped: " & Module1.GlobalTotalSkipped}
            ChartUrls.Series(0).Points.DataBindXY(urlLabels, urlValues)

            Dim emailValues As Double() = {Module1.SER.TotalEmails, Module1.SER.TotalPhones, Module1.SER.TotalSkypes, Module1.SER.TotalCustoms}
            Dim emailLabels As String() = {"Emails: " & Module1.SER.TotalEmails, "Phones: " & Module1.SER.TotalPhones, "Skype IDs: " & Module1.SER.TotalSkypes, "Others: " & Module1.SER.TotalCustoms}
            ChartEmails.Series(0).Points.DataBindXY(emailLabels, emailValues)

            ' The new instance is replaced straight away by GetData. Both series share ReportIDs
            ' as X values: series 0 takes ReportEmails and series 1 takes ReportUrls, so all three
            ' arrays must line up.
            Dim report As _MinuteReport = New _MinuteReport
            report = Module1.FormMinuteReport.GetData
            ChartEmailsUrlsThreads.Series(0).Points.DataBindXY(report.ReportIDs, report.ReportEmails)
            ChartEmailsUrlsThreads.Series(1).Points.DataBindXY(report.ReportIDs, report.ReportUrls)
        End Sub

        ''' <summary>
        ''' Replaces the whole domain list with LI2. Off the UI thread it re-enters itself through
        ''' Invoke, which blocks until the UI thread is done, so the caller may build LI2 on a
        ''' worker thread.
        ''' </summary>
        Public Sub DoUpdateDomains2(LI2 As List(Of ListViewItem))
            If ListDomains.InvokeRequired Then
                ListDomains.Invoke(New Action(Sub() DoUpdateDomains2(LI2)))
                Exit Sub
            End If
            ' The lock is on the same Items object that ListDomains_ColumnClick locks, so a column
            ' sort cannot run while the list is being refilled.
            SyncLock ListDomains.Items
                ListDomains.Items.Clear()
                GC.Collect()
                GC.WaitForPendingFinalizers()
                GC.Collect()
                ListDomains.BeginUpdate()
                ' If AddRange throws, the exception is swallowed. Sort and EndUpdate still run, so
                ' the control is never left stuck in BeginUpdate, though it may show fewer rows.
                Try
                    ListDomains.Items.AddRange(LI2.ToArray())
                Catch ex As Exception
                End Try
                ' The refill re-sorts with whatever column and order ColumnClick last set, so new
                ' data keeps the user's sort.
                ListDomains.Sort()
                ListDomains.EndUpdate()
                LI2 = Nothing
            End SyncLock
        End Sub

        ''' <summary>
        ''' Builds one row per live worker from both thread lists, Threads first and then ThreadsSE,
        ''' each read under its own lock. Only the finished list is handed to the UI thread through
        ''' DoThreadsUpdateWrapper, so neither lock is held during the UI call.
        ''' </summary>
        Public Sub DoThreadsUpdate()
            Dim items As List(Of ListViewItem)
            Dim thread As MyThread
            Dim item As ListViewItem
            Try
                items = New List(Of ListViewItem)
                SyncLock Module1.Threads
                    For Each thread In Module1.Threads
                        If thread IsNot Nothing Then
                            item = New ListViewItem
                            ' The row is keyed by the thread GUID. ListThreads_Click uses the same
                            ' key to find the matching ListQueue row.
                            item.Name = thread.GetThreadGUID
                            item.ImageIndex = 3
                            ' The URL goes into sub-item 1, which ListThreads_DoubleClick opens.
                            item.SubItems.Add(thread.GetURL)
                            ' A thread with no status yet shows localized string 10 instead of a
                            ' blank cell.
                            If thread.GetLastStatus = "" Then
                                item.Text = Module1.LCL(10)
                            Else
                                item.Text = thread.GetLastStatus
                            End If
                            items.Add(item)
                        End If
                    Next
                End SyncLock

                SyncLock Module1.ThreadsSE
                    For Each seThread As MyThread In Module1.ThreadsSE
                        If seThread IsNot Nothing Then
                            Dim seItem As New ListViewItem
                            seItem.Name = seThread.GetThreadGUID
                            seItem.ImageIndex = 3
                            seItem.SubItems.Add(seThread.GetURL)
                            If seThread.GetLastStatus = "" Then
                                seItem.Text = Module1.LCL(10)
                            Else
                                seItem.Text = seThread.GetLastStatus
                            End If
                            items.Add(seItem)
                        End If
                    Next
                End SyncLock

                If items IsNot Nothing Then
                    DoThreadsUpdateWrapper(items)
                End If
                items = Nothing
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Marshals the thread list to the UI thread and re-enters itself there, so
        ''' DoThreadsUpdate2 only ever touches ListThreads on the thread that owns it.
        ''' </summary>
        Public Sub DoThreadsUpdateWrapper(LI2 As List(Of ListViewItem))
            If ListThreads.InvokeRequired Then
                ListThreads.Invoke(New Action(Sub() DoThreadsUpdateWrapper(LI2)))
                Exit Sub
            End If
            DoThreadsUpdate2(LI2)
            LI2 = Nothing
        End Sub

        ''' <summary>
        ''' Expects to run on the UI thread; the only caller here is DoThreadsUpdateWrapper. The
        ''' list is emptied first and then refilled in one AddRange inside BeginUpdate/EndUpdate, so
        ''' the rows are rebuilt in a single batch.
        ''' </summary>
        Public Sub DoThreadsUpdate2(LI2 As List(Of ListViewItem))
            ListThreads.Items.Clear()
            ListThreads.BeginUpdate()
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            ListThreads.Items.AddRange(LI2.ToArray())
            ListThreads.EndUpdate()
            LI2 = Nothing
        End Sub

        ''' <summary>
        ''' Toggles or resets the sort order, then sorts. Assigning ListViewItemSorter also makes
        ''' the ListView sort again with a comparer for the clicked column and chosen order. The
        ''' SyncLock matches DoUpdateDomains2.
        ''' </summary>
        Private Sub ListDomains_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListDomains.ColumnClick
            SyncLock ListDomains.Items
                If e.Column <> sortColumnListDomains Then
                    sortColumnListDomains = e.Column
                    ListDomains.Sorting = SortOrder.Ascending
                Else
                    If ListDomains.Sorting = SortOrder.Ascending Then
                        ListDomains.Sorting = SortOrder.Descending
                    Else
                        ListDomains.Sorting = SortOrder.Ascending
                    End If
                End If
                ListDomains.Sort()
                ListDomains.ListViewItemSorter = New ListViewItemComparer(e.Column, ListDomains.Sorting)
            End SyncLock
        End Sub

        Private Sub Button1_Click_7(sender As Object, e As EventArgs)
        End Sub

        Private Sub FBSupport_Click(sender As Object, e As EventArgs)
            Process.Start("https://www.product-site.example/support.htm")
        End Sub

        ''' <summary>
        ''' Each tick pushes the counts gathered since the last tick into the minute report and then
        ''' zeroes them, so every chart point is per interval, not cumulative. For example, 40
        ''' e-mails found since the last tick become one point of 40, and the counter starts again
        ''' from 0.
        ''' </summary>
        Private Sub tmrMinute_Tick(sender As Object, e As EventArgs) Handles tmrMinute.Tick
            Try
                Module1.FormMinuteReport.AddMinuteReport(Module1.ThisMinuteEmailsFound, Module1.ThisMinuteUrlsFound)
                Module1.ThisMinuteEmailsFound = 0
                Module1.ThisMinuteUrlsFound = 0
                ShowChartsWrapper()
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Makes up to RetryNum download attempts. Each attempt first reports its number to the
        ''' queue row for sGuid, then waits a random pause, and the first successful DownloadURL
        ''' ends the loop. A failure on the last attempt is rethrown. If Stop was pressed, or
        ''' RetryNum is 0 or less, the result is Nothing.
        ''' </summary>
        Public Function RetryDownload(sURL As String, sGuid As String, Optional GetAsBrowser As Boolean = False, Optional SetReferer As String = "", Optional SetUserAgent As String = "") As _DownloadURL
            Dim result As _DownloadURL = Nothing
            Dim attempt As Long
            Dim delay As Integer
            For attempt = 0 To Module1.EESettings.ConnectionSettings.RetryNum - 1
                If Module1.StopButtonPressed Then
                    Exit For
                End If
                Module1.ReportEmailSearchPercent(sGuid, Module1.LCL(319) & " " & (attempt + 1) & "...")
                ' DoEvents lets the form repaint the status text before the sleep when this runs
                ' on the UI thread.
                Application.DoEvents()
                ' Thread.Sleep takes milliseconds, so the pause lies between the two bounds in ms.
                ' Spreading the retries out means they do not hit the server back to back.
                delay = Module1.GetRandom(2500, 5000)
                If delay <> 0 Then
                    Threading.Thread.Sleep(delay)
                End If
                Try
                    result = DownloadURL(sURL, GetAsBrowser, SetReferer, SetUserAgent, False)
                    Exit For
                Catch ex As Exception
                    ' With RetryNum 3, attempts 0 and 1 swallow their errors and retry, while an
                    ' error on attempt 2 (RetryNum - 1) is thrown to the caller.
                    If attempt >= Module1.EESettings.ConnectionSettings.RetryNum - 1 Then
                        Throw ex
                    End If
                End Try
            Next
            Return result
        End Function

        ''' <summary>
        ''' Counts only the Threads list; search-engine threads in ThreadsSE do not affect the
        ''' result. The check runs under the same lock that writers of Threads use.
        ''' </summary>
        Public Function AllThreadsComplete() As Boolean
            SyncLock Module1.Threads
                If Module1.Threads.Count <= 0 Then
                    Return True
                End If
                Return False
            End SyncLock
        End Function

        Private Sub mContextListQueue_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mContextListQueue.Opening
        End Sub

        ''' <summary>
        ''' Queues a whois task for the domain and adds a matching ListQueue row. One fresh GUID
        ''' ties together the TOQ entry, the row and later the worker thread's status updates.
        ''' </summary>
        Public Sub AddNewDomain(sDomain As String, GR As _GlobalRules)
            Dim sGUID As String = Module1.GetGUID()
            SyncLock Module1.TOQ
                Module1.TOQ.Add(New sToq(sDomain, 0, TOQ_Types.TypeWhois, sGUID, 0, "", sToqMainType.TypeWhois, GR, Nothing))
            End SyncLock
            AddListQueueSub(sDomain, 0, TOQ_Types.TypeWhois, sGUID)
        End Sub

        ''' <summary>
        ''' Queues one file-crawl task and one ListQueue row per path, each with its own GUID. TOQ
        ''' is locked per item, so other threads can take tasks while a long array is still being
        ''' added.
        ''' </summary>
        Public Sub AddFileSearchTOQ(sMas As String(), GR As _GlobalRules)
            tmrTrial200.Enabled = True
            If sMas IsNot Nothing Then
                Dim i As Long
                ' UBound of an empty array is -1, so an empty array adds nothing.
                For i = 0 To UBound(sMas, 1)
                    Dim sGUID As String = Module1.GetGUID()
                    SyncLock Module1.TOQ
                        Module1.TOQ.Add(New sToq(sMas(i), 0, TOQ_Types.TypeFile, sGUID, 0, "", sToqMainType.TypeCrawler, GR, Nothing))
                    End SyncLock
                    AddListQueueSub(sMas(i), 0, TOQ_Types.TypeFile, sGUID)
                Next
            End If
        End Sub

        Private Sub Timer2_Tick_1(sender As Object, e As EventArgs)
        End Sub

        ''' <summary>
        ''' Opens the selected thread's URL (sub-item 1) with the shell's default handler. With
        ''' nothing selected, SelectedItems(0) throws and the Catch ends the handler silently.
        ''' </summary>
        Private Sub ListThreads_DoubleClick(sender As Object, e As EventArgs) Handles ListThreads.DoubleClick
            Try
                If ListThreads.SelectedItems Is Nothing Then
                    Exit Sub
                End If
                If ListThreads.SelectedItems(0).Name <> "" Then
                    Process.Start(ListThreads.SelectedItems(0).SubItems(1).Text)
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub EngerRegistrationKeyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EngerRegistrationKeyToolStripMenuItem.Click
            My.Forms.frmRegister.ShowDialog(Me)
        End Sub

        ''' <summary>
        ''' Queries a WHOIS server on TCP port 43. It sends the domain plus CRLF in ASCII and reads
        ''' lines back, joining them with "&lt;br&gt;" for HTML display. Failures are returned as
        ''' text rather than thrown: a failed connect gives the exception message, and a later
        ''' failure gives the full exception text.
        ''' </summary>
        Private Function DoWhoisLookup(strDomain As String, strServer As String) As String
            Dim result As String = ""
            Dim tcp As New TcpClient
            Dim requestBytes As Byte()
            Try
                tcp.Connect(strServer, 43)
            Catch ex As Exception
                result = ex.Message
                tcp.Close()
                Return result
            End Try

            strDomain &= vbCrLf
            requestBytes = Encoding.ASCII.GetBytes(strDomain.ToCharArray())
            Try
                tcp.GetStream().Write(requestBytes, 0, strDomain.Length)
                Dim reader As New StreamReader(tcp.GetStream(), Encoding.ASCII)
                Dim response As New StringBuilder
                Dim line As String = ""
                line = reader.ReadLine()
                ' Reading stops only at the end of the stream, when ReadLine returns Nothing, so
                ' blank lines in the reply are kept.
                While line IsNot Nothing
                    response.Append(line & "<br>")
                    line = reader.ReadLine()
                End While
                tcp.Close()
                result = response.ToString()
            Catch ex As Exception
                result = ex.ToString()
                tcp.Close()
                Return result
            End Try
            Return result
        End Function

        Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        End Sub

        ''' <summary>
        ''' Off the UI thread it invokes UpdateQueueBufferOnUiThread. On the UI thread it applies
        ''' the buffer directly through the virtual-list variant.
        ''' </summary>
        Private Sub DoUpdateQueueUpdateBufferWrapper()
            If ListQueue.InvokeRequired Then
                ListQueue.Invoke(New Action(Sub() UpdateQueueBufferOnUiThread()))
                Exit Sub
            End If
            DoUpdateQueueUpdateBufferVirtual()
        End Sub

        ''' <summary>
        ''' Applies buffered status updates to the ListQueueCacheV2 entries, matched by name, and
        ''' then redraws that row so the virtual list shows the new values. An empty string or an
        ''' ImageKeyIndex of -1 means "leave this field unchanged". Entries with no cache match are
        ''' kept and retried; once their miss count passes 10, they are dropped.
        ''' </summary>
        Public Sub DoUpdateQueueUpdateBufferVirtual()
            Dim doneItems As New List(Of sQueueList)
            SyncLock Module1.QueueUpdateBuffer
                For Each queueItem As sQueueList In Module1.QueueUpdateBuffer
                    ' The match is a linear Find on Name, so each buffered entry costs one scan of
                    ' the cache.
                    Dim cached As ListQueueCacheV2Structure = Module1.ListQueueCacheV2.Find(Function(c) c.Name = queueItem.ItemName)
                    If cached IsNot Nothing Then
                        If queueItem.ItemName <> "" Then
                            If queueItem.ItemName <> "" Then
                                cached.Name = queueItem.ItemName
                            End If
                            If queueItem.ImageKeyIndex <> -1 Then
                                cached.ImageIndex = queueItem.ImageKeyIndex
                            End If
                            If queueItem.Text <> "" Then
                                cached.Subitem0 = queueItem.Text
                            End If
                            If queueItem.Subitem2 <> "" Then
                                cached.Subitem2 = queueItem.Subitem2
                            End If
                            If queueItem.Subitem3 <> "" Then
                                cached.Subitem3 = queueItem.Subitem3
                            End If
                            If queueItem.Subitem4 <> "" Then
                                cached.Subitem4 = queueItem.Subitem4
                            End If
                            If queueItem.Subitem5 <> "" Then
                                cached.Subitem5 = queueItem.Subitem5
                            End If

                            Dim listItem As New ListViewItem
                            ' The key lookup returns Nothing when no row has that name, and
                            ' RedrawItems is then skipped.
                            listItem = ListQueue.Items(queueItem.ItemName)
                            If listItem IsNot Nothing AndAlso listItem.Index <> -1 Then
                                ListQueue.RedrawItems(listItem.Index, listItem.Index, False)
                            End If

                            ' Finished entries are collected here and removed after the loop,
                            ' because removing from QueueUpdateBuffer inside its own For Each
                            ' would throw.
                            doneItems.Add(queueItem)
                            Try
                                ' Copies the row's status text to the worker whose GUID matches,
                                ' so the thread list and the queue show the same status.
                                SyncLock Module1.Threads
                                    For Each thread As MyThread In Module1.Threads
                                        If thread.GetThreadGUID = queueItem.ItemName Then
                                            thread.SetStatus = queueItem.Text
                                        End If
                                    Next
                                End SyncLock
                            Catch ex As Exception
                            End Try
                        End If
                    Else
                        ' Not in the cache yet. The entry stays buffered, and it is dropped only
                        ' after the counter exceeds 10, that is, on the 11th miss.
                        queueItem.PlusOneNotFoundCounter()
                        If queueItem.GetNotFound > 10 Then
                            doneItems.Add(queueItem)
                        End If
                    End If
                Next

                ' Re-locking QueueUpdateBuffer is allowed because a thread that already holds a
                ' Monitor lock can enter it again.
                SyncLock Module1.QueueUpdateBuffer
                    For Each doneItem As sQueueList In doneItems
                        Module1.QueueUpdateBuffer.Remove(doneItem)
                    Next
                End SyncLock

                doneItems.Clear()
                doneItems = Nothing
                GC.Collect()
                GC.WaitForPendingFinalizers()
                GC.Collect()
            End SyncLock
        End Sub

        ''' <summary>
        ''' The non-virtual counterpart of DoUpdateQueueUpdateBufferVirtual. It writes buffered
        ''' fields straight into the ListViewItem found by key, with the same rules: an empty string
        ''' or -1 means "keep", and an entry is dropped after its miss count passes 10. SubItems(0)
        ''' is the item's own text. Any exception ends the pass silently.
        ''' </summary>
        Public Sub DoUpdateQueueUpdateBuffer()
            Dim doneItems As List(Of sQueueList)
            Dim queueItem As sQueueList
            Dim listItem As ListViewItem
            Dim thread As MyThread
            Dim threadError As Exception
            Try
                doneItems = New List(Of sQueueList)
                SyncLock Module1.QueueUpdateBuffer
                    For Each queueItem In Module1.QueueUpdateBuffer
                        ' Each entry is applied under the Items lock and inside its own
                        ' BeginUpdate/EndUpdate pair, so a row is never half-updated while another
                        ' writer holds the list.
                        SyncLock ListQueue.Items
                            ListQueue.BeginUpdate()
                            listItem = ListQueue.Items(queueItem.ItemName)
                            If listItem IsNot Nothing Then
                                If queueItem.ItemName <> "" Then
                                    If queueItem.ItemName <> "" Then
                                        listItem.Name = queueItem.ItemName
                                    End If
                                    If queueItem.ImageKeyIndex <> -1 Then
                                        listItem.ImageIndex = queueItem.ImageKeyIndex
                                    End If
                                    If queueItem.Text <> "" Then
                                        listItem.SubItems(0).Text = queueItem.Text
                                    End If
                                    If queueItem.Subitem2 <> "" Then
                                        listItem.SubItems(2).Text = queueItem.Subitem2
                                    End If
                                    If queueItem.Subitem3 <> "" Then
                                        listItem.SubItems(3).Text = queueItem.Subitem3
                                    End If
                                    If queueItem.Subitem4 <> "" Then
                                        listItem.SubItems(4).Text = queueItem.Subitem4
                                    End If
                                    If queueItem.Subitem5 <> "" Then
                                        listItem.SubItems(5).Text = queueItem.Subitem5
                                    End If

                                    doneItems.Add(queueItem)
                                    Try
                                        SyncLock Module1.Threads
                                            For Each thread In Module1.Threads
                                                If thread.GetThreadGUID = queueItem.ItemName Then
                                                    thread.SetStatus = queueItem.Text
                                                End If
                                            Next
                                        End SyncLock
                                    Catch ex As Exception
                                        threadError = ex
                                    End Try
                                End If
                            Else
                                queueItem.PlusOneNotFoundCounter()
                                If queueItem.GetNotFound > 10 Then
                                    doneItems.Add(queueItem)
                                End If
                            End If
                            ListQueue.EndUpdate()
                        End SyncLock
                    Next

                    ' Entries that were applied or gave up are removed only after the loop, for
                    ' the same reason as in the virtual variant.
                    SyncLock Module1.QueueUpdateBuffer
                        For Each doneItem As sQueueList In doneItems
                            Module1.QueueUpdateBuffer.Remove(doneItem)
                        Next
                    End SyncLock
                    doneItems.Clear()
                End SyncLock
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Lite personal licences are sent to a different checkout page from every other licence
        ''' type.
        ''' </summary>
        Private Sub UpgradeLicenseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpgradeLicenseToolStripMenuItem.Click
            Dim upgradeUrl As String = "https://store.payproglobal.com/checkout?products[1][id]=45365"
            Dim personalUpgradeUrl As String = "https://store.payproglobal.com/checkout?products[1][id]=45364"
            Try
                If Module1.CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
                    Process.Start(personalUpgradeUrl)
                    Exit Sub
                End If
                Process.Start(upgradeUrl)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End Sub

        ''' <summary>
        ''' Stores the menu's Tag as the current language, checks only this entry, loads that
        ''' language file and asks for a restart. The Tag serves both as the CurrentLang value and
        ''' as the index into Langs, so it must equal the language's position in that list.
        ''' </summary>
        Private Sub MenuID2_Click(sender As Object, e As EventArgs) Handles MenuID2.Click
            Module1.EESettings.CurrentLang = CLng(MenuID2.Tag)
            MenuID0.Checked = False
            MenuID1.Checked = False
            MenuID2.Checked = True
            MenuID3.Checked = False
            MenuID4.Checked = False
            MenuID5.Checked = False
            MenuID6.Checked = False
            Module1.LoadLanguage(Module1.EESettings.Langs(CInt(Val(MenuID2.Tag))).FileName)
            MsgBox("Please restart the application.", MsgBoxStyle.Information)
        End Sub

        ''' <summary>
        ''' Same steps as MenuID2_Click for the language held in MenuID3.Tag.
        ''' </summary>
        Private Sub MenuID3_Click(sender As Object, e As EventArgs) Handles MenuID3.Click
            Module1.EESettings.CurrentLang = CLng(MenuID3.Tag)
            MenuID0.Checked = False
            MenuID1.Checked = False
            MenuID2.Checked = False
            MenuID3.Checked = True
            MenuID4.Checked = False
            MenuID5.Checked = False
            MenuID6.Checked = False
            Module1.LoadLanguage(Module1.EESettings.Langs(CInt(Val(MenuID3.Tag))).FileName)
            MsgBox("Please restart the application.", MsgBoxStyle.Information)
        End Sub

        ''' <summary>
        ''' Same steps as MenuID2_Click for the language held in MenuID4.Tag.
        ''' </summary>
        Private Sub MenuID4_Click(sender As Object, e As EventArgs) Handles MenuID4.Click
            Module1.EESettings.CurrentLang = CLng(MenuID4.Tag)
            MenuID0.Checked = False
            MenuID1.Checked = False
            MenuID2.Checked = False
            MenuID3.Checked = False
            MenuID4.Checked = True
            MenuID5.Checked = False
            MenuID6.Checked = False
            Module1.LoadLanguage(Module1.EESettings.Langs(CInt(Val(MenuID4.Tag))).FileName)
            MsgBox("Please restart the application.", MsgBoxStyle.Information)
        End Sub

        Private Sub UpgradeButton_Click(sender As Object, e As EventArgs)
            Module1.GoOpenUpgradeLink()
        End Sub

        Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BW1.DoWork
            e.Result = ListFolderFiles(CType(e.Argument, frmMainBW1Params))
            If e.Result Is Nothing Then e.Cancel = True
        End Sub

        ''' <summary>
        ''' Removes lstItem from ListQueue on the UI thread. If called from another thread, it
        ''' re-invokes itself through Invoke and does no work on the calling thread.
        ''' </summary>
        Private Sub AddListItem(lstItem As ListViewItem)
            If Not ListQueue.InvokeRequired Then
                SyncLock ListQueue.Items
                    ListQueue.Items.Remove(lstItem)
                End SyncLock
            Else
                ListQueue.Invoke(Sub() AddListItem(lstItem))
            End If
        End Sub

        ''' <summary>
        ''' Removes lstItem from ListQueue on the UI thread, inside BeginUpdate/EndUpdate and under
        ''' the Items lock shared with the other ListQueue writers.
        ''' </summary>
        Private Sub AddListItem2(lstItem As ListViewItem)
            If ListQueue.InvokeRequired Then
                ListQueue.Invoke(New Action(Sub() AddListItem2(lstItem)))
                Exit Sub
            End If
            SyncLock ListQueue.Items
                ListQueue.BeginUpdate()
                ListQueue.Items.Remove(lstItem)
                ListQueue.EndUpdate()
            End SyncLock
        End Sub

        ''' <summary>
        ''' Scrolls ListQueue to the row whose key equals the clicked thread's GUID. If no such row
        ''' exists, or nothing is selected, the exception is caught and nothing happens.
        ''' </summary>
        Private Sub ListThreads_Click(sender As Object, e As EventArgs) Handles ListThreads.Click
            Try
                If ListThreads.SelectedItems Is Nothing Then
                    Exit Sub
                End If
                Dim sGUID As String = ListThreads.SelectedItems(0).Name
                If sGUID <> "" Then
                    ListQueue.Items(sGUID).EnsureVisible()
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Handles one blocked domain per call, taking the oldest entry in DomainBlockQueue. Each
        ''' lock is taken and released in turn: DomainBlockQueue, then TOQ, then SeenURLs, then
        ''' Domains with URLsRemoveQueue nested inside it. The domain is then removed from the lists
        ''' by RemoveItemsByDomain.
        ''' </summary>
        Public Sub RemoveBlockedURLs()
            Dim domainName As String
            SyncLock Module1.DomainBlockQueue
                If Module1.DomainBlockQueue.Count = 0 Then
                    Exit Sub
                End If
                domainName = Module1.DomainBlockQueue.First()
                ' Remove drops the first occurrence, which is the same entry just read through
                ' First, so the queue works first-in first-out.
                Module1.DomainBlockQueue.Remove(Module1.DomainBlockQueue.First())
            End SyncLock

            ' A blank or whitespace-only name is taken off the queue but otherwise ignored.
            If Trim(domainName) <> "" Then
                SyncLock Module1.TOQ
                    ' Matching is by substring. Blocking "site.com" also removes queued URLs of
                    ' "mysite.com" and "site.com.au".
                    Module1.TOQ.RemoveAll(Function(q) q.URL.Contains(domainName))
                End SyncLock
                SyncLock Module1.SeenURLs
                    Module1.SeenURLs.RemoveWhere(Function(u) u.Contains(domainName))
                End SyncLock

                Dim domain As sDomains = Nothing
                SyncLock Module1.Domains
                    domain = Module1.Domains.Find(Function(d) d.GetDomain = domainName)
                    If domain IsNot Nothing Then
                        SyncLock Module1.URLsRemoveQueue
                            ' Marks every URL seen on the domain as skipped, so its skipped count
                            ' equals its total seen.
                            domain.SetSkipped(CInt(domain.GetTotalSeen))
                        End SyncLock
                    End If
                End SyncLock

                RemoveItemsByDomain(domainName)
            End If
        End Sub

        Private Sub DomainsToolbar_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)
        End Sub

        Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        End Sub

        ''' <summary>
        ''' Blocks the domain selected in ListDomains and queues it for RemoveBlockedURLs. A domain
        ''' that is already blocked is not queued again.
        ''' </summary>
        Private Sub ButtonSkipDomain_Click(sender As Object, e As EventArgs) Handles ButtonSkipDomain.Click
            Dim domainName As String = ""
            If ListDomains.SelectedItems IsNot Nothing AndAlso ListDomains.SelectedItems.Count > 0 Then
                domainName = ListDomains.SelectedItems(0).Text
                domainName = Trim(domainName)
                If domainName <> "" Then
                    SyncLock Module1.Domains
                        Dim domain As sDomains = Module1.Domains.Find(Function(d) d.GetDomain = domainName)
                        If domain IsNot Nothing AndAlso Not domain.GetIsBlocked Then
                            domain.DoBlockDomain()
                            SyncLock Module1.DomainBlockQueue
                                Module1.DomainBlockQueue.Add(domainName)
                                ' Distinct keeps the first occurrence of each name and the
                                ' original order, so a duplicate never changes which domain is
                                ' handled next.
                                Module1.DomainBlockQueue = Module1.DomainBlockQueue.Distinct().ToList()
                            End SyncLock
                        End If
                    End SyncLock
                End If
            End If
        End Sub

        Private Sub ButtonReScanDomain_Click(sender As Object, e As EventArgs)
        End Sub

        Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW1.RunWorkerCompleted
            FolderSearchCompleted(e)
        End Sub

        Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs)
        End Sub

        Private Sub ExportToOpenOfficeCalcToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToOpenOfficeCalcToolStripMenuItem.Click
            SaveToOpenOffice()
        End Sub

        Private Sub StopSearchToolStripMenuItem_Click(sender As Object, e As EventArgs)
            StopSearch()
        End Sub

        ''' <summary>
        ''' Lite licences get an upgrade prompt: Yes opens the upgrade link, and No does nothing.
        ''' Every other licence type goes straight to MenuSearchList.
        ''' </summary>
        Public Sub MenuSearchByList()
            If Module1.CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or Module1.CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
                If MsgBox(Module1.LCL(425), MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    Module1.GoOpenUpgradeLink()
                    Exit Sub
                End If
            Else
                MenuSearchList()
            End If
        End Sub

        Private Sub CompanySearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompanySearchToolStripMenuItem.Click
            MenuCompanySearchClick()
        End Sub
    End Class
End Namespace
