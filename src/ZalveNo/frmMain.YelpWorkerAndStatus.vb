Imports HtmlAgilityPack
Imports System.Threading
Imports System.Net
Imports System.Windows
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web
Imports CefSharp
Imports System.Threading.Thread
Imports Telerik.WinControls.UI



Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on a worker thread for one queued page. It downloads the page, queues new links
    ''' according to the page type, extracts contacts, writes the results into the queue row and
    ''' then unregisters its thread. Listing and next pages yield business pages. Business pages
    ''' yield the business's own website. Every page type ends in SearchEmails.
    ''' </summary>
    Public Sub ReadAndProcessURLbyTOQforYELPSub(yelpthread1 As YelpThread)
        ' Marks the queue row as running (image index 3) before any network work starts.
        ShowPlayIconSub(yelpthread1.TempTOQ.Guid)
        Try
            Dim UrlsNum As Long
            Dim FoundEmails As Long
            Dim SDebugFinalTest1 As TimeSpan
            Dim DebugTimeStart As DateTime
            Dim DebugTotalTime1 As TimeSpan
            Dim Line123, CurrentHTML As String

            ' dt55 is the start of the download timing. SDebugFinalTest1 measures from here to the
            ' end of the download, including any retries.
            Dim dt55 As DateTime = Now()
            Try
                Dim sDownloadResult As _DownloadURL

                ' On success the code jumps past the retry block. If the download throws, the
                ' Catch lets control fall into the retry block below. With RetryNum at 0, the
                ' error goes on to the outer Catch, which marks the row as an error.
                sDownloadResult = DownloadURL(yelpthread1.TempTOQ.URL, False, "", "", False)
                CurrentHTML = sDownloadResult.sText
                ' The URL is replaced by the redirect target only when both are on the same
                ' domain. A redirect to another domain skips all link parsing and goes straight to
                ' extraction on the downloaded text.
                If CheckSameDomain(sDownloadResult.sNewURL, yelpthread1.TempTOQ.URL) Then
                    yelpthread1.TempTOQ.URL = sDownloadResult.sNewURL
                Else
                    GoTo FirstLevelZero
                End If
                GoTo FirstLevelReady

            Catch ex As Exception
                If EESettings.ConnectionSettings.RetryNum <= 0 Then Throw

            End Try

            If EESettings.ConnectionSettings.RetryNum > 0 Then
                Dim sDownloadResult As _DownloadURL

                sDownloadResult = RetryDownload(yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Guid, False, "", "")
                CurrentHTML = sDownloadResult.sText
                If CheckSameDomain(sDownloadResult.sNewURL, yelpthread1.TempTOQ.URL) Then
                    yelpthread1.TempTOQ.URL = sDownloadResult.sNewURL
                Else
                    GoTo FirstLevelZero
                End If
            End If

FirstLevelReady:

            Dim uri2 As New Uri(yelpthread1.TempTOQ.URL)

            Dim dt66 As DateTime = Now()

            SDebugFinalTest1 = dt66.Subtract(dt55)

            ' Listing and next-result pages are both treated as search result pages. Each business
            ' link found is queued once, and one further results page is queued.
            If yelpthread1.TempTOQ.Type = TOQ_Types.TypeYelpStart Or yelpthread1.TempTOQ.Type = TOQ_Types.TypeYelpNext Then
                DebugTimeStart = Now()
                Dim sReturnList As New List(Of String)
                Dim hdoc As New MyHTMLAgilityPackHTMLDocument
                hdoc.LoadHtml(CurrentHTML)


                ' Only anchors inside div/h3/span whose href contains "/biz" are taken. The hrefs
                ' are relative, so the current page's host is prefixed to build an absolute URL.
                ' A page with no business link (the last page) has no node list.
                For Each link3 As HtmlNode In If(hdoc.DocumentNode.SelectNodes("//div/h3/span/a[contains(@href,""/biz"")]"), Enumerable.Empty(Of HtmlNode)())
                    Line123 = link3.GetAttributeValue("href", "")
                    If InStr(Line123, "/biz", CompareMethod.Binary) <> 0 Then

                        Line123 = System.Net.WebUtility.UrlDecode("http://" + uri2.Authority + Line123)
                        Line123 = System.Net.WebUtility.HtmlDecode(Line123)
                        Line123 = CommonURLProcessing(Line123)
                        ' UrlsNum counts every matched business link, whether or not it gets
                        ' queued. FoundEmails counts only the links newly added to TOQ. Both
                        ' appear in the row's last column as "UrlsNum (FoundEmails)".
                        UrlsNum = UrlsNum + 1

                        ' Links with a filtered extension and links already seen are skipped. Only
                        ' the remaining ones are queued.
                        If CheckExtensions(Line123) = True Then


                        ElseIf CheckSeen(Line123) = True Then
                        Else
                            Dim newGUID As String = GetGUID()
                            ' TOQ is shared by all worker threads, so every Add happens under its
                            ' lock. The list view update and the domain bookkeeping run after the
                            ' lock is released.
                            SyncLock TOQ
                                TOQ.Add(New sToq(Line123, 0, TOQ_Types.TypeYelpPage, newGUID, 0, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))

                                FoundEmails += 1
                            End SyncLock
                            AddListQueueSub(Line123, 0, TOQ_Types.TypeYelpPage, newGUID)
                            ' DomainsCheck is called with 0 when a URL is queued. It is called
                            ' with 1 when a page finishes, as at the end of this method.
                            DomainsCheck(0, Line123, Nothing, 0, False)
                        End If
                    End If
                Next

                ' Pagination stops when the page contains the quoted "no-results" marker.
                ' Otherwise the next offset page is queued as TypeYelpNext, which brings it back
                ' into this same branch.
                If InStr(CurrentHTML, """no-results""") = 0 Then
                    Dim newGUID2 As String = GetGUID()
                    Dim LineGenNext As String
                    LineGenNext = GenerateNextYelpURL(yelpthread1.TempTOQ.URL)

                    If CheckSeen(LineGenNext) = True Then
                    Else

                        SyncLock TOQ
                            TOQ.Add(New sToq(LineGenNext, 0, TOQ_Types.TypeYelpNext, newGUID2, 0, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))

                            FoundEmails += 1
                        End SyncLock
                        AddListQueueSub(LineGenNext, 0, TOQ_Types.TypeYelpNext, newGUID2)
                        DomainsCheck(0, LineGenNext, Nothing, 0, False)
                    End If

                End If


                hdoc.Dispose()

                hdoc = Nothing


                ' Forces a full collection and a finalizer pass after each parsed page. This
                ' reclaims the memory of the disposed document before extraction starts.
                GC.Collect()
                GC.WaitForPendingFinalizers()
                GC.Collect()
            End If


            ' On a business page, the link to the business's own site is found in two ways: by
            ' anchor attributes, and by the redirect parameter in the raw HTML. Both results are
            ' queued as TypeSEExternal.
            If (yelpthread1.TempTOQ.Type = TOQ_Types.TypeYelpPage) Then
                DebugTimeStart = Now()

                Dim sReturnList As New List(Of String)
                Dim hdoc As New MyHTMLAgilityPackHTMLDocument

                hdoc.LoadHtml(CurrentHTML)

                If hdoc.DocumentNode.SelectNodes("//a[@href]") IsNot Nothing Then

                    For Each href As HtmlNode In hdoc.DocumentNode.SelectNodes("//a[@href]")

                        ' Only anchors opening in a new window with role "link" qualify. Their
                        ' visible text, not their href, is taken as the website address.
                        If href.GetAttributeValue("target", "") = "_blank" AndAlso href.GetAttributeValue("role", "") = "link" Then
                            Dim Line124 As String
                            Line124 = href.InnerText
                            If Line124 = "" Then


                            Else
                                If Line124.ToLower.StartsWith("http") = False Then
                                    Line124 = "http://" + Line124
                                End If
                                Dim Line125 As String
                                Line125 = System.Net.WebUtility.UrlDecode(Line124)
                                Line125 = WebUtility.HtmlDecode(Line125)

                                If CheckSeen(Line125) = True Then
                                Else
                                    Dim newGUID As String = GetGUID()
                                    SyncLock TOQ
                                        ' External sites are queued with 1 as the fifth argument,
                                        ' where links from listing pages pass 0.
                                        TOQ.Add(New sToq(Line125, 0, TOQ_Types.TypeSEExternal, newGUID, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                        FoundEmails += 1
                                    End SyncLock
                                    AddListQueueSub(Line125, 0, TOQ_Types.TypeSEExternal, newGUID)
                                    DomainsCheck(0, Line125, Nothing, 0, False)

                                End If
                            End If

                        End If
                    Next
                End If

                If CurrentHTML.Contains("/biz_redir?url=") = True Then
                    Dim Line125 As String
                    Line125 = GetBetween2(CurrentHTML, "/biz_redir?url=", "&amp;")

                    If Line125 = "" Then


                    Else

                        Dim Line126 As String
                        Line126 = System.Net.WebUtility.UrlDecode(Line125)
                        Line126 = WebUtility.HtmlDecode(Line126)

                        If Line126.ToLower.StartsWith("http") = False Then
                            Line126 = "http://" + Line126
                        End If
                        If CheckSeen(Line126) = True Then
                        Else


                            Dim newGUID As String = GetGUID()
                            SyncLock TOQ
                                TOQ.Add(New sToq(Line126, 0, TOQ_Types.TypeSEExternal, newGUID, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                FoundEmails += 1
                            End SyncLock
                            AddListQueueSub(Line126, 0, TOQ_Types.TypeSEExternal, newGUID)
                            DomainsCheck(0, Line126, Nothing, 0, False)

                        End If
                    End If

                End If

                hdoc.Dispose()

                hdoc = Nothing


                GC.Collect()
                GC.WaitForPendingFinalizers()
                GC.Collect()
            End If

            If yelpthread1.TempTOQ.Type = TOQ_Types.TypeYelpExternal Then
                DebugTimeStart = Now()
            End If

' The target of the cross-domain jump. Extraction runs for every page type, including result pages
' and business pages.
FirstLevelZero:

            Dim ExctractResult As sSearchEmailsResult = SearchEmails(CurrentHTML, yelpthread1.TempTOQ.Type, yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.Guid, yelpthread1.TempTOQ.GlobalRules, False, Nothing)
            ' The found column shows emails, phones and Skype names added together. For example, 2
            ' emails, 1 phone and 0 Skype names show as 3.
            Dim FoundEmailsCombined = ExctractResult.TotalEmails + ExctractResult.TotalPhones + ExctractResult.TotalSkypes
            Dim DebugTimeStop1 As DateTime = Now()
            DebugTotalTime1 = DebugTimeStop1.Subtract(DebugTimeStart)

            Dim DebugString As String

            ' The download time is rounded to one decimal place in milliseconds. The processing
            ' time is truncated to whole milliseconds.
            DebugString = LCL(295) + " " + CStr(Math.Round(CDbl(SDebugFinalTest1.TotalMilliseconds.ToString), 1)) + " ms, " + LCL(296) + " " & Int(DebugTotalTime1.TotalMilliseconds.ToString) & " ms"

            ' Image index 1 with status "OK". Empty strings leave the URL column untouched. The
            ' last column, for example, reads "10 (8)" when 10 business links matched, 7 were new
            ' and one next page was queued.
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString, 1, "OK", "", FormatFileSize(Len(CurrentHTML)), DebugString, CStr(FoundEmailsCombined), CStr(UrlsNum) + " (" + CStr(FoundEmails) + ")")

            Interlocked.Increment(ProcessedCounter)

            DomainsCheck(1, yelpthread1.TempTOQ.URL, ExctractResult, Len(CurrentHTML), False)

            CurrentHTML = Nothing

            ' The thread stays listed in the thread registry during this one-second pause. It is
            ' removed only afterwards.
            System.Threading.Thread.Sleep(1000)

            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
            Exit Sub

        Catch ex As Exception
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString, 2, ex.Message, "", "", "", "", "")
            Interlocked.Increment(ProcessedCounter)
            DomainsCheck(1, yelpthread1.TempTOQ.URL, Nothing, 0, False)
            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)

        End Try
    End Sub

    Private Sub ListQueue_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the focused row's URL with the shell's default handler. This relies on each list index
    ''' matching the same index in ListQueueCacheV2. Any failure, such as an empty URL, is ignored.
    ''' </summary>
    Private Sub ListQueue_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListQueue.DoubleClick
        Try

            If ListQueue.FocusedItem Is Nothing Then Exit Sub

            System.Diagnostics.Process.Start(ListQueueCacheV2(ListQueue.FocusedItem.Index).Subitem1)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the next results page by moving the "start" offset on by 10. "...?find_desc=x"
    ''' becomes "...?find_desc=x&amp;start=10", and "...&amp;start=20" becomes "...&amp;start=30".
    ''' Everything after the old "&amp;start=" value is dropped. Val reads digits only up to the
    ''' next "&amp;", so "&amp;start=20&amp;l=y" becomes "&amp;start=30".
    ''' </summary>
    Private Function GenerateNextYelpURL(sUrl As String) As String
        sUrl = System.Net.WebUtility.UrlDecode(sUrl)
        sUrl = System.Net.WebUtility.HtmlDecode(sUrl)

        Dim YelpNextPos As Long
        YelpNextPos = InStr(sUrl, "&start=")
        If YelpNextPos = 0 Then
            sUrl = sUrl + "&start=10"
        Else


            Dim num As Long
            num = Val(Mid(sUrl, YelpNextPos + 7))
            num = num + 10
            sUrl = Mid(sUrl, 1, YelpNextPos - 1) + "&start=" + num.ToString
        End If


        Return sUrl
    End Function


    ''' <summary>
    ''' Marshals UpdateStatus1 onto the UI thread with a synchronous Invoke when called from a
    ''' worker thread. Otherwise it runs UpdateStatus1 directly.
    ''' </summary>
    Private Function UpdateStatus1Wrapper() As Object
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Sub() UpdateStatus1()))
            Exit Function
        End If
        UpdateStatus1()
    End Function

    Public Function UpdateStatus1() As Object

        ' On a stop request, every row still showing the waiting text LCL(150), or no text, is
        ' relabelled LCL(290) with image index 9. Rows already done or running keep their state.
        If ExecuteStop = True Then
            ExecuteStop = False
            frmStopProcessing.Visible = False
            frmStopProcessing.Show(Me)
            frmStopProcessing.Label1.Text = LCL(36)

            Dim DebugCounter5 As Long = 0

            Dim DebugCounter6 As Long = 0

            SyncLock ListQueueCacheV2

                Dim DebugCounterMax1 As Long = ListQueueCacheV2.Count

                For Each ListQueueCacheV2Row In ListQueueCacheV2

                    If ListQueueCacheV2Row.Subitem0 = LCL(150) Or ListQueueCacheV2Row.Subitem0 = "" Then

                        ListQueueCacheV2Row.ImageIndex = 9
                        ListQueueCacheV2Row.Subitem0 = LCL(290)
                        DebugCounter5 += 1
                        DebugCounter6 += 1
                    End If

                    ' Progress is refreshed every 3000 relabelled rows. It is measured against all
                    ' rows: with 10000 rows and 3000 relabelled, the dialog shows 30%.
                    If DebugCounter5 >= 3000 Then
                        DebugCounter5 = 0

                        frmStopProcessing.Label1.Text = LCL(36) + " " + CStr(Int(DebugCounter6 * 100 / DebugCounterMax1)) + "%"
                    End If
                Next


                Try

                    ' Redraws every row at once, because the relabelling changed the cache without
                    ' notifying the list view. Redraw errors are ignored so the stop dialog still
                    ' closes.
                    SyncLock ListQueue

                        If ListQueue.Items.Count > 0 Then
                            ListQueue.RedrawItems(0, ListQueue.Items.Count - 1, False)
                        End If
                    End SyncLock
                Catch

                End Try

            End SyncLock

            frmStopProcessing.Close()

        End If


        Dim Ubound1 As Long

        SyncLock TOQ

            ' Only the count is read under the lock. The rest of the method works from this
            ' snapshot.
            Ubound1 = TOQ.Count

        End SyncLock

        SyncLock ListEmailsCacheV2
            RS.FormTotalEmails = LCL(151) + " " + CStr(ListEmailsCacheV2.Count)

        End SyncLock


        RS.FormTotalProcessed = LCL(152) + " " + CStr(ProcessedCounter)
        RS.FormTotalSent = "Emails Sent: " + CStr(SentCounter)
        RS.FormTotalVerified = "Emails Verified: " + CStr(VerifiedCounter)

        ' The run counts as finished only when TOQ is empty, every worker thread is done and no
        ' file is being processed. Then the controls are re-enabled, the interval still open is
        ' reported and drawn, and the minute timer stops.
        If (Ubound1 = 0 AndAlso AllThreadsComplete() = True) And FileNowProcessing = False Then

            RS.FormStatus1Text = LCL(154)
            EnableDisable(True)
            If tmrMinute.Enabled Then tmrMinute_Tick(tmrMinute, EventArgs.Empty)
            tmrMinute.Enabled = False

        Else
            tmrMinute.Enabled = True

            ' Moving StopTime forward only while busy freezes the elapsed time once the run
            ' finishes.
            ProcessingTime.StopTime = Now()
            ' Totals for kinds of extraction that are switched off are forced to 0 on every busy
            ' tick.
            If Not EESettings.OtherSettings.ExtractPhones Then
                SER.TotalPhones = 0
            End If
            If Not EESettings.OtherSettings.ExtractSkype Then
                SER.TotalSkypes = 0
            End If
            If Not EESettings.OtherSettings.ExtractCustom Then
                SER.TotalCustoms = 0
            End If

            RS.FormStatus1Text = LCL(149)

            EnableDisable(False)
        End If

        Dim sSeconds As Long

        ProcessingTime.ElapsedTime = ProcessingTime.StopTime.Subtract(ProcessingTime.StartTime)
        sSeconds = ProcessingTime.ElapsedTime.TotalSeconds

        ' A negative difference, for example when StopTime was never set after StartTime, is shown
        ' as 00:00:00.
        If sSeconds < 0 Then
            sSeconds = 0
        End If

        RS.FormProcessedTime = TimeFromSeconds(sSeconds)

        EmailsNum.Text = RS.FormTotalEmails
        ProcessedNum.Text = RS.FormTotalProcessed
        StatusText.Text = RS.FormStatus1Text
        ProcessingTimeLabel.Text = RS.FormProcessedTime
        StatusSent.Text = RS.FormTotalSent
        StatusVerified.Text = RS.FormTotalVerified
        ' When TOQ is empty, the to-do label falls back to the count in TOQPrevious.
        If Ubound1 > 0 Then
            TodoNum.Text = LCL(153) + " " + CStr(Ubound1)

        Else
            SyncLock TOQPrevious
                TodoNum.Text = LCL(153) + " " + CStr(TOQPrevious.Count)
            End SyncLock
        End If

    End Function

    Public Sub UpdateStatusForMailBoxWrapper()
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Sub() UpdateStatusForMailBox()))
            Exit Sub
        End If
        UpdateStatusForMailBox()
    End Sub

    ''' <summary>
    ''' Refreshes the status labels from values already stored in RS. Unlike UpdateStatus1, it
    ''' neither recomputes the counters nor clamps a negative elapsed time.
    ''' </summary>
    Public Sub UpdateStatusForMailBox()
        Dim sSeconds As Long
        ProcessingTime.ElapsedTime = ProcessingTime.StopTime.Subtract(ProcessingTime.StartTime)
        sSeconds = ProcessingTime.ElapsedTime.TotalSeconds

        RS.FormProcessedTime = TimeFromSeconds(sSeconds)

        EmailsNum.Text = RS.FormTotalEmails
        ProcessedNum.Text = RS.FormTotalProcessed
        StatusText.Text = RS.FormStatus1Text
        ProcessingTimeLabel.Text = RS.FormProcessedTime
        TodoNum.Text = RS.FormTotalToDO
    End Sub

    ''' <summary>
    ''' Days are not shown, because only the Hours, Minutes and Seconds components are used. For
    ''' example, 3725 seconds gives "01:02:05", and 90061 seconds, one day and 3661 seconds, gives
    ''' "01:01:01".
    ''' </summary>
    Public Function TimeFromSeconds(sSeconds As Long) As String
        Dim ts = TimeSpan.FromSeconds(sSeconds)
        ' We use the integral numbers of hours, minutes and seconds.
        Dim sHours As String = ts.Hours.ToString("00")
        Dim sMinutes As String = ts.Minutes.ToString("00")
        Dim sSecs As String = ts.Seconds.ToString("00")

        Return sHours + ":" + sMinutes + ":" + sSecs
    End Function

    ''' <summary>
    ''' Records a row change by GUID in two buffers. An empty string or an ImageKeyIndex of -1 means
    ''' "leave this field unchanged", so callers can update single columns. An empty Guid does
    ''' nothing.
    ''' </summary>
    Public Sub UpdateListQueuebyGUIDSub(Guid As String, ImageKeyIndex As Integer, StatusText As String, sURL As String, URLSize As String, URLTime As String, FoundEmails As String, FoundURLs As String)
        Dim QueueItem As sQueueList = Nothing

        If Guid <> "" Then
            SyncLock QueueUpdateBuffer
                Try
                    ' If the row has no pending entry yet, a new one is added holding exactly the
                    ' values passed in, empty fields included.
                    QueueItem = QueueUpdateBuffer.Find(Function(s) s.ItemName = Guid)
                Catch ex As Exception

                End Try

                If QueueItem IsNot Nothing Then
                    If URLSize <> "" Then
                        QueueItem.Subitem2 = URLSize
                    End If
                    If FoundURLs <> "" Then
                        QueueItem.Subitem5 = FoundURLs
                    End If
                    If FoundEmails <> "" Then
                        QueueItem.Subitem4 = FoundEmails
                    End If
                    If URLTime <> "" Then
                        QueueItem.Subitem3 = URLTime
                    End If
                    If StatusText <> "" Then
                        QueueItem.Text = StatusText
                    End If
                    If ImageKeyIndex <> -1 Then
                        QueueItem.ImageKeyIndex = ImageKeyIndex
                    End If
                Else
                    QueueItem = New sQueueList(ImageKeyIndex, Guid, StatusText, "", URLSize, URLTime, FoundEmails, FoundURLs)
                    QueueUpdateBuffer.Add(QueueItem)
                End If
            End SyncLock

            SyncLock QueueBuffer2
                ' QueueBuffer2 is only updated, never added to. A GUID missing from it is left
                ' missing.
                Dim BufferItem As sQueueList = QueueBuffer2.Find(Function(s) s.ItemName = Guid)
                If BufferItem IsNot Nothing AndAlso BufferItem.ItemName = Guid Then
                    If URLSize <> "" Then
                        BufferItem.Subitem2 = URLSize
                    End If
                    If URLTime <> "" Then
                        BufferItem.Subitem3 = URLTime
                    End If
                    If FoundEmails <> "" Then
                        BufferItem.Subitem4 = FoundEmails
                    End If
                    If FoundURLs <> "" Then
                        BufferItem.Subitem5 = FoundURLs
                    End If
                    If StatusText <> "" Then
                        BufferItem.Text = StatusText
                    End If
                    If ImageKeyIndex <> -1 Then
                        BufferItem.ImageKeyIndex = ImageKeyIndex
                    End If
                End If
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' Sets image index 3 for the row with the same two-buffer rule as UpdateListQueuebyGUIDSub. A
    ''' pending entry is created only in QueueUpdateBuffer.
    ''' </summary>
    Public Sub ShowPlayIconSub(Guid As String)
        If Guid <> "" Then
            SyncLock QueueUpdateBuffer
                Dim QueueItem As sQueueList = QueueUpdateBuffer.Find(Function(s) s.ItemName = Guid)
                If QueueItem IsNot Nothing Then
                    QueueItem.ImageKeyIndex = 3
                Else
                    QueueItem = New sQueueList(3, Guid, "", "", "", "", "", "")
                    QueueUpdateBuffer.Add(QueueItem)
                End If
            End SyncLock

            SyncLock QueueBuffer2
                Dim BufferItem As sQueueList = QueueBuffer2.Find(Function(s) s.ItemName = Guid)
                If BufferItem IsNot Nothing Then
                    BufferItem.ImageKeyIndex = 3
                End If
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' Hands a ready-made search URL to the browser form. Any error is ignored.
    ''' </summary>
    Public Sub StartFBKeywordSearch(sURL As String)
        Try
            frmFacebook.GotoURLFB(sURL)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a people-search path on facebook.com from whichever filters are filled in. Each
    ''' filled filter adds a segment, and the language segment always closes the path. For example,
    ''' country "France", city "Lyon" and no other filters give ".../search/" + sSex + "Lyon,
    ''' France/pages-named/residents/present/str//" + sLanguage + "/speakers/intersect/".
    ''' </summary>
    Public Sub StartFB(sSex As String, sCountry As String, sCity As String, sInteres As String, sRole As String, sLanguage As String)
        Dim sURL, sLocationPart As String
        Try
            If sCountry <> "" Then
                If sCity = "" Then
                    sLocationPart = sCountry + "/pages-named/residents/present/str/"
                Else
                    sLocationPart = sCity + ", " + sCountry + "/pages-named/residents/present/str/"
                End If
            End If

            Dim sInterestPart As String
            If sInteres = "" Then
                sInterestPart = ""
            Else
                sInterestPart = sInteres + "/pages-named/likers/str/"
            End If

            Dim sRolePart As String
            If sRole = "" Then
                sRolePart = ""
            Else
                sRolePart = sRole + "/pages-named/employees/"
            End If

            sURL = "https://www.facebook.com/search/" + sSex + sLocationPart + sInterestPart + sRolePart + "/" + sLanguage + "/speakers/intersect/"
            frmFacebook.GotoURLFB(sURL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub StartTW(sCountry As String, sCity As String, sRole As String)
        Try
            Dim sURL, sNearPart, sQueryPart As String

            If sCity = "" Then
                sNearPart = "near:""" + sCountry + """"
            Else
                sNearPart = "near:""" + sCity + ", " + sCountry + """"
            End If

            If sRole = "" Then
                sQueryPart = ""
            Else
                sQueryPart = "q=" + sRole
            End If

            sURL = "https://twitter.com/search?f=user&" + sQueryPart + " " + sNearPart
            frmTwitter.GotoURLTW(sURL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MainMenu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainMenu.ItemClicked

    End Sub

End Class

End Namespace
