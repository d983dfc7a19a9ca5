Imports System.Web
Imports Newtonsoft.Json
Imports HtmlAgilityPack
Imports WhoisClient
Imports Telerik.WinControls
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.RichTextEditor.UI.Formatting

Namespace ZalveNo
Partial Public Class frmMain
    Inherits Form

#Region "Domains tab"

    ' =================================================================================================
    ' ========================================== DOMAINS ==============================================
    ' =================================================================================================

    ''' <summary>
    ''' Rebuilds the domain statistics list in two phases: all rows are built first while Domains is
    ''' locked, then ListDomains is emptied and refilled in one batch. ClearDomainsTimeouts runs
    ''' after that. Any exception ends the refresh without being rethrown.
    ''' </summary>
    Public Async Function DoUpdateDomains() As Task

        Try
            Dim _ListViewItem1 As List(Of ListViewItem) = New List(Of ListViewItem)

            ' Add of update items to the clean ListView
            SyncLock (Domains)

                ' Each domain becomes one row, and the sub-items must follow the column order of
                ' ListDomains: found contacts, seen, processed, skipped, traffic, status and last
                ' time.
                For Each _Domain As sDomains In Domains
                    Dim x As ListViewItem = New ListViewItem
                    x.Text = _Domain.GetDomain
                    x.SubItems.Add(_Domain.GetTotalFoundContacts)
                    x.SubItems.Add(_Domain.GetTotalSeen)
                    x.SubItems.Add(_Domain.GetTotalProcessed)
                    x.SubItems.Add(_Domain.GetTotalSkipped)
                    x.SubItems.Add(FormatFileSize(_Domain.GetTotalTraffic))

                    ' Blocked domains get the LCL(305) status text and a light red background. RGB
                    ' builds an OLE colour value, which FromOle converts to a Color.
                    If _Domain.GetIsBlocked Then
                        x.SubItems.Add(LCL(305))
                        x.BackColor = ColorTranslator.FromOle(RGB(255, 192, 192))
                    Else
                        x.SubItems.Add(LCL(306))
                    End If

                    Dim wx As Date? = _Domain.GetLastDateTime

                    ' A domain with no recorded time shows "-" rather than an empty cell.
                    If wx.HasValue Then
                        x.SubItems.Add(_Domain.GetLastDateTime)
                    Else
                        x.SubItems.Add("-")
                    End If

                    ' Domains without their own image key fall back to the "WWW" image.
                    If _Domain.GetImageKey <> "" Then
                        x.ImageKey = _Domain.GetImageKey
                    Else
                        x.ImageKey = "WWW"
                    End If


                    _ListViewItem1.Add(x)
                    x = Nothing
                Next
            End SyncLock

            If _ListViewItem1 IsNot Nothing Then

                ' Clearing, adding and sorting happen under one lock on ListDomains.Items.
                ' BeginUpdate and EndUpdate hold back repainting until the new rows are in place,
                ' so the list is never drawn half filled.
                Await Task.Factory.StartNew(Function()
                                                SyncLock (ListDomains.Items)
                                                    ListDomains.Items.Clear()
                                                    ' Forces a full collection of the rows just released
                                                    ' before the new batch is added.
                                                    GC.Collect()
                                                    GC.WaitForPendingFinalizers()
                                                    GC.Collect()

                                                    ListDomains.BeginUpdate()
                                                    Try

                                                        ListDomains.Items.AddRange(_ListViewItem1.ToArray)
                                                    Catch ex As Exception

                                                    End Try

                                                    ' Sorting runs after AddRange, so the whole new set
                                                    ' is ordered by the list's current sorter.
                                                    ListDomains.Sort()
                                                    ListDomains.EndUpdate()
                                                    _ListViewItem1 = Nothing
                                                End SyncLock

                                            End Function, Threading.CancellationToken.None, TaskCreationOptions.None, TaskScheduler.FromCurrentSynchronizationContext())
                ' (The list is a control: the refill runs on the window's thread.)

            End If

            Await Task.Factory.StartNew(Function() Me.ClearDomainsTimeouts())

        Catch ex As Exception

        End Try

    End Function

    ' =================================================================================================
    ' ========================================== QUEUE AREA ===========================================
    ' =================================================================================================

    Public Async Sub AddSingleTOQ(ByVal tStr As String, ByVal GR As _GlobalRules)
        ' The same GUID goes to the crawl queue entry and to its row in the queue view, which ties
        ' the two together.
        Dim g As String = GetGUID()
        SyncLock (TOQ)
            TOQ.Add(New sToq(tStr, 0, TOQ_Types.TypeSEExternal, g, 1, "", sToqMainType.TypeCrawler, GR, Nothing))
        End SyncLock
        ' The queue view row is added as TypeURLNext, while the queued entry itself is
        ' TypeSEExternal.
        AddListQueueSub(tStr, 0, TOQ_Types.TypeURLNext, g)
    End Sub

    ''' <summary>
    ''' Deletes every queue view row whose Subitem6 equals s exactly and returns how many went.
    ''' Example: 120 rows with 15 matches leaves 105 and returns 15.
    ''' </summary>
    Public Async Function RemoveItemsByDomain(s As String) As Task(Of Long)
        Dim n As Long

        SyncLock (ListQueueCacheV2)
            Dim OldCount As Long = ListQueueCacheV2.Count
            ListQueueCacheV2.RemoveAll(Function(m) m.Subitem6 = s)
            SyncLock (ListQueue)
                ' ListQueue is virtual, so its size must be set to the new cache count or it would
                ' ask for rows that no longer exist.
                ListQueue.VirtualListSize = ListQueueCacheV2.Count
            End SyncLock
            n = OldCount - ListQueueCacheV2.Count
        End SyncLock

        Return n
    End Function

    Private Async Sub tabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabControl1.SelectedIndexChanged

        ' Index 2 is the domains tab. The flag is cleared before the click, so one pending request
        ' gives exactly one refresh.
        If tabControl1.SelectedIndex = 2 Then

            If UpdateDomainFlag Then
                UpdateDomainFlag = False
                ButtonUpdateDomains.PerformClick()
            End If

        End If

    End Sub

    Private Async Sub ButtonUpdateDomains_Click(sender As Object, e As EventArgs) Handles ButtonUpdateDomains.Click

        ' The timer is stopped while refreshing so that a tick cannot start a second refresh on
        ' top of this one.
        tmrUpdateDomains.Enabled = False
        Await DoUpdateDomains()
        tmrUpdateDomains.Enabled = True

    End Sub

    ''' <summary>
    ''' Handles one domain per call, taken from the front of DomainBlockQueue.
    ''' </summary>
    Public Async Function RemoveBlockedDomains() As Task

        Dim blk As Long
        Dim a As String

        SyncLock (DomainBlockQueue)
            ' A non-zero Count counts as True. On an empty queue, a stays Nothing, and
            ' Trim(Nothing) gives "", so the code jumps straight to Exits.
            If DomainBlockQueue.Count Then
                a = DomainBlockQueue.First
                DomainBlockQueue.Remove(DomainBlockQueue.First)
            End If
        End SyncLock

        If Trim(a) = "" Then GoTo Exits

        SyncLock (TOQ)
            TOQ.RemoveAll(Function(m) m.URL.Contains("http://" & a))
        End SyncLock
        SyncLock (TOQ)
            TOQ.RemoveAll(Function(m) m.URL.Contains("https://" & a))
        End SyncLock

        SyncLock (SeenURLs)
            SeenURLs.RemoveWhere(Function(m) m.Contains("http://" & a))
        End SyncLock
        SyncLock (SeenURLs)
            SeenURLs.RemoveWhere(Function(m) m.Contains("https://" & a))
        End SyncLock

        ' The number of queue view rows removed is stored as the domain's skipped count.
        blk = Await RemoveItemsByDomain(a)

        Dim sd As sDomains = Nothing
        SyncLock (Domains)
            sd = Domains.Find(Function(m) m.GetDomain = a)
            If sd IsNot Nothing Then
                SyncLock (URLsRemoveQueue)
                    sd.SetSkipped(blk)
                End SyncLock
            End If
        End SyncLock

' Both paths reach this point, so BWBusy2 is always reset when the call ends.
Exits:

        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
        BWBusy2 = False


    End Function

#End Region

#Region "Emails panel"

    ''' <summary>
    ''' The timer is stopped while the e-mails view updates and restarted afterwards, so updates
    ''' never overlap.
    ''' </summary>
    Private Async Sub tmrUpdateEmails_Tick(sender As Object, e As EventArgs) Handles tmrUpdateEmails.Tick

        tmrUpdateEmails.Enabled = False
        Await DoListEmailsUpdate(1000)
        tmrUpdateEmails.Enabled = True

    End Sub

#End Region

End Class
End Namespace
