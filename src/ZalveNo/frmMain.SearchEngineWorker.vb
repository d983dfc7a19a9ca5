Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary
Imports CefSharp
Imports Newtonsoft.Json

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Universal Search Engine"
    ''' <summary>
    ''' Handles one search-engine results item taken from the shared queue. It downloads the page,
    ''' picks the parser by the item's Type, and queues every new result link as a TypeSEExternal
    ''' item. It queues the next results page only when this page gave at least one new link. If
    ''' nothing new was found and IsCaptcha says so, it shows the captcha and parses the returned
    ''' text again. It then runs SearchEmails on the final text, updates the item's list row and
    ''' releases the thread through ThreadsSERemoveByThreadID on both the success and the error
    ''' path.
    ''' </summary>
    Public Sub ReadAndProcessUniversalSE(ByVal yelpthread1 As YelpThread)
        ' Despite its name, this counts result links queued by this call, not emails. It keeps
        ' growing across captcha passes and appears in parentheses in the row's last column.
        Dim Emails As Long
        ' Counts every link pulled from the page before any extension, seen or engine-specific
        ' filtering, except where a branch skips a link before the increment (Yahoo ads, Google
        ' relative links). For example, 10 links read and 4 queued shows as "10 (4)".
        Dim TotalURL As Long

        ' StartTime is reset when an engine branch starts parsing. If no branch runs, the
        ' processing time measures from here instead.
        Dim StartTime As DateTime = Now
        ' The item's row is keyed by the queue item's Guid. The same Guid is used for the final
        ' status update on both the success and the error path.
        ShowPlayIconSub(yelpthread1.TempTOQ.Guid)

        Try
            Dim DownloadResult As _DownloadURL
            ' NewLinks is the only thing that decides whether the loop below ends or goes into the
            ' captcha check. A page whose links were all already seen leaves it False, just as an
            ' empty page does.
            Dim NewLinks = False
            ' The captcha is shown at most once per item: the URL it is checked on does not change.
            Dim CaptchaShown = False
            ' The download time runs from here to the start of each loop pass. On a pass after a
            ' captcha, it also includes the time the user spent solving it.
            Dim DownloadStartDate = Now

            Try
                ' The item's URL is replaced by the URL the download reports (sNewURL).
                ' Pagination, the captcha check and DomainsCheck all use that final URL rather
                ' than the queued one.
                DownloadResult = DownloadURL(yelpthread1.TempTOQ.URL, True, "", "", False)
                yelpthread1.TempTOQ.URL = DownloadResult.sNewURL
            Catch ex As Exception
                ' Only when RetryNum is above zero is a retry made. Otherwise DownloadResult stays
                ' unassigned and its first use below fails into the outer Catch, which marks the
                ' row as an error.
                If EESettings.ConnectionSettings.RetryNum > 0 Then
                    DownloadResult = RetryDownload(yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Guid, True, "", "")
                    yelpthread1.TempTOQ.URL = DownloadResult.sNewURL
                End If
            End Try

            Dim DownloadEndDate As DateTime
            Dim DownloadDifference As TimeSpan

            ' Each pass parses DownloadResult.sText. The loop repeats, once at most, when no new
            ' link was queued and IsCaptcha reports a captcha, in which case the text is replaced
            ' by the page returned from ShowCaptcha.
            Do
                DownloadEndDate = Now
                DownloadDifference = DownloadEndDate.Subtract(DownloadStartDate)

                ' A MaxDepth of -1 turns off link extraction entirely. The page still goes through
                ' the captcha check and the contact scan, and no next results page is queued.
                If yelpthread1.TempTOQ.GlobalRules.MaxDepth <> -1 Then
                    ' Google results are read with four selectors, each over the whole page, so
                    ' one anchor can be read by more than one of them. CheckSeen returning False
                    ' is the only thing that lets a link be queued.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEGoogle Then
                        Dim SENewURL = 0
                        StartTime = Now
                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        hDoc.LoadHtml(DownloadResult.sText)
                        ' HtmlAgilityPack's SelectNodes returns Nothing, not an empty list, when
                        ' nothing matches. Every selector is therefore tested before its For Each.
                        If hDoc.DocumentNode.SelectNodes("//h3[@class='r']/a") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//h3[@class='r']/a")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                ' The href is URL-decoded and then HTML-decoded, so both percent
                                ' escapes and entities such as &amp; are resolved before
                                ' CommonURLProcessing normalises the link.
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                ' A link goes on only when CheckExtensions returns False and
                                ' CheckSeen returns False. Any other combination drops it
                                ' silently, after it has been counted in TotalURL.
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        ' The new GUID is shared by the queued item and its list
                                        ' row, which lets later status updates find that row.
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        ' TOQ is the queue that other threads also read and add
                                        ' to, so the Add is made under its lock. The list row and
                                        ' the domain record are added after the lock is released.
                                        SyncLock TOQ
                                            ' The child item is typed TypeSEExternal and copies
                                            ' the parent's Keywords, MainToqType and GlobalRules,
                                            ' so the rules of the original search carry over to
                                            ' the result site.
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SENewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        ' DomainsCheck is called with mode 0 and an empty result
                                        ' when a link is discovered. This method calls it again
                                        ' with mode 1 and the real result once the page itself is
                                        ' processed.
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)

                                    End If
                                End If
                            Next
                        End If
                        If hDoc.DocumentNode.SelectNodes("//div[@class='r']/a") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//div[@class='r']/a")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SENewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        ' Unlike the two selectors above, this one takes only the first anchor
                        ' inside each matching div, since SelectSingleNode returns a single node.
                        If hDoc.DocumentNode.SelectNodes("//div[@class='g']") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//div[@class='g']")
                                If Link.SelectSingleNode(".//a") IsNot Nothing Then
                                    Dim Value As String = Link.SelectSingleNode(".//a").GetAttributeValue("href", "")
                                    Value = System.Net.WebUtility.UrlDecode(Value)
                                    Value = System.Net.WebUtility.HtmlDecode(Value)
                                    Value = CommonURLProcessing(Value)
                                    TotalURL += 1
                                    If CheckExtensions(Value) = False Then
                                        If CheckSeen(Value) = False Then
                                            Dim ThreadGuid = GetGUID()
                                            NewLinks = True
                                            SyncLock TOQ
                                                TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                                Emails += 1
                                                SENewURL += 1
                                            End SyncLock
                                            AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                            DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        ' contains(@class, 'g') matches any div whose class text contains the
                        ' letter g anywhere, so this also catches many non-result blocks. That is
                        ' why links beginning with "/" or "#" are skipped before they are counted.
                        If hDoc.DocumentNode.SelectNodes("//div[contains(@class, 'g')]") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//div[contains(@class, 'g')]")
                                If Link.SelectSingleNode(".//a") IsNot Nothing Then
                                    Dim Value As String = Link.SelectSingleNode(".//a").GetAttributeValue("href", "")
                                    Value = System.Net.WebUtility.UrlDecode(Value)
                                    Value = System.Net.WebUtility.HtmlDecode(Value)
                                    If Value.StartsWith("/") Then Continue For
                                    If Value.StartsWith("#") Then Continue For
                                    Value = CommonURLProcessing(Value)
                                    TotalURL += 1
                                    If CheckExtensions(Value) = False Then
                                        If CheckSeen(Value) = False Then
                                            Dim ThreadGuid = GetGUID()
                                            NewLinks = True
                                            SyncLock TOQ
                                                TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                                Emails += 1
                                                SENewURL += 1
                                            End SyncLock
                                            AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                            DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        ' The parsed DOM is released, and then a full collection is forced.
                        ' WaitForPendingFinalizers plus a second Collect also reclaims objects
                        ' that were only freed by finalizers. Every engine branch repeats this
                        ' sequence.
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()
                        ' The next results page is queued only when this page gave at least one
                        ' new link, so paging for a keyword ends at the first page that yields
                        ' nothing new.
                        If SENewURL > 0 Then
                            ' The current URL, the "start=" parameter and the number 100 are
                            ' passed to GetNextSEUrl. An empty return means nothing is queued.
                            Dim NextURL = GetNextSEUrl(yelpthread1.TempTOQ.URL, "start=", 100)
                            If NextURL <> "" Then
                                AddSEURL(NextURL, yelpthread1.TempTOQ.Keywords, TOQ_Types.TypeSEGoogle, yelpthread1.TempTOQ.GlobalRules)
                            End If
                        End If
                    End If

                    ' The Yahoo branch declares SEnewURL without an initialiser. Like any Integer
                    ' in Visual Basic it starts at zero on each entry.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEYahoo Then
                        StartTime = Now
                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        hDoc.LoadHtml(DownloadResult.sText)
                        Dim SEnewURL As Integer
                        If hDoc.DocumentNode.SelectNodes("//h3[@class='title ov-h']/a") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//h3[@class='title ov-h']/a")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                ' Ad links containing "/aclick?" are dropped before counting, so
                                ' they never appear in TotalURL.
                                If Value.Contains("/aclick?") Then Continue For
                                ' The 14 added to the 1-based InStr position is the length of
                                ' ".search.yahoo.". The search for "http" then starts right after
                                ' the marker.
                                Dim ypos As Long = InStr(Value, ".search.yahoo.")
                                If ypos <> 0 Then
                                    ypos += 14
                                    Dim ypos2 As Long = InStr(CInt(ypos), Value, "http")
                                    If ypos2 <> 0 Then
                                        Dim ypos3 As Long = InStr(CInt(ypos2), Value, "/RK=")
                                        If ypos3 <> 0 Then
                                            Value = Mid(Value, ypos2, ypos3 - ypos2)
                                        End If
                                    End If
                                End If
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SEnewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()
                        If SEnewURL > 0 Then
                            ' Yahoo pages are addressed with the "&b=" parameter, and 100 is
                            ' passed as the step.
                            Dim NextURL = GetNextSEUrl(yelpthread1.TempTOQ.URL, "&b=", 100)
                            If NextURL <> "" Then
                                AddSEURL(NextURL, yelpthread1.TempTOQ.Keywords, TOQ_Types.TypeSEYahoo, yelpthread1.TempTOQ.GlobalRules)
                            End If
                        End If
                    End If

                    ' Bing anchors come from three selector paths under the b_algo block: directly
                    ' in a div, in an h2, and in an h2 inside a div. CheckSeen decides whether a
                    ' link found by more than one path is queued once.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEBing Then
                        StartTime = Now
                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        hDoc.LoadHtml(DownloadResult.sText)
                        Dim SeNewURL = 0
                        If hDoc.DocumentNode.SelectNodes("//*[@class='b_algo']/div/a") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//*[@class='b_algo']/div/a")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                ' The same unwrapping as in the Yahoo branch is applied when the
                                ' href contains ".search.bing.". It keeps the span from the first
                                ' "http" after the marker up to "/RK=".
                                Dim ypos As Long = InStr(Value, ".search.bing.")
                                If ypos <> 0 Then
                                    ypos += 14
                                    Dim ypos2 As Long = InStr(CInt(ypos), Value, "http")
                                    If ypos2 <> 0 Then
                                        Dim ypos3 As Long = InStr(CInt(ypos2), Value, "/RK=")
                                        If ypos3 <> 0 Then
                                            Value = Mid(Value, ypos2, ypos3 - ypos2)
                                        End If
                                    End If
                                End If
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SeNewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        If hDoc.DocumentNode.SelectNodes("//*[@class='b_algo']/h2/a") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//*[@class='b_algo']/h2/a")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                Dim ypos As Long = InStr(Value, ".search.bing.")
                                If ypos <> 0 Then
                                    ypos += 14
                                    Dim ypos2 As Long = InStr(CInt(ypos), Value, "http")
                                    If ypos2 <> 0 Then
                                        Dim ypos3 As Long = InStr(CInt(ypos2), Value, "/RK=")
                                        If ypos3 <> 0 Then
                                            Value = Mid(Value, ypos2, ypos3 - ypos2)
                                        End If
                                    End If
                                End If
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SeNewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        If hDoc.DocumentNode.SelectNodes("//*[@class='b_algo']/div/h2/a") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//*[@class='b_algo']/div/h2/a")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                Dim ypos As Long = InStr(Value, ".search.bing.")
                                If ypos <> 0 Then
                                    ypos += 14
                                    Dim ypos2 As Long = InStr(CInt(ypos), Value, "http")
                                    If ypos2 <> 0 Then
                                        Dim ypos3 As Long = InStr(CInt(ypos2), Value, "/RK=")
                                        If ypos3 <> 0 Then
                                            Value = Mid(Value, ypos2, ypos3 - ypos2)
                                        End If
                                    End If
                                End If
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SeNewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()
                        If SeNewURL > 0 Then
                            ' Bing paging uses "&first=" with 10 passed as the step.
                            Dim NextPage = GetNextSEUrl(yelpthread1.TempTOQ.URL, "&first=", 10)
                            If NextPage <> "" Then
                                AddSEURL(NextPage, yelpthread1.TempTOQ.Keywords, TOQ_Types.TypeSEBing, yelpthread1.TempTOQ.GlobalRules)
                            End If
                        End If
                    End If

                    ' Ask result anchors are matched by their exact two-class attribute string. An
                    ' anchor with extra classes or a different class order is not matched.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEASK Then
                        StartTime = Now
                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        hDoc.LoadHtml(DownloadResult.sText)
                        Dim SeNewURL = 0
                        If hDoc.DocumentNode.SelectNodes("//*[@class='PartialSearchResults-item-title-link result-link']") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//*[@class='PartialSearchResults-item-title-link result-link']")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                ' Values that still begin with "//" after CommonURLProcessing are
                                ' skipped here. They have already been counted in TotalURL.
                                If Strings.Left(Value, 2) = "//" Then Continue For
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SeNewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()
                        If SeNewURL > 0 Then
                            ' Ask paging passes "&page=" and 1, so the value is a page index
                            ' rather than a result offset.
                            Dim NextPage = GetNextSEUrl(yelpthread1.TempTOQ.URL, "&page=", 1)
                            If NextPage <> "" Then
                                AddSEURL(NextPage, yelpthread1.TempTOQ.Keywords, TOQ_Types.TypeSEASK, yelpthread1.TempTOQ.GlobalRules)
                            End If
                        End If
                    End If

                    ' AOL reads every h3 anchor on the page, which is broader than the other
                    ' engines. This is why the filters after CommonURLProcessing remove internal,
                    ' image and tracking links.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEAOL Then
                        StartTime = Now
                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        hDoc.LoadHtml(DownloadResult.sText)
                        Dim SeNewURL = 0
                        If hDoc.DocumentNode.SelectNodes("//h3/a") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//h3/a")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                ' The marker "search.aol.com" is exactly 14 characters long, so
                                ' ypos lands just past it before looking for the embedded "http"
                                ' and the "/RK=" end.
                                Dim ypos As Long = InStr(Value, "search.aol.com")
                                If ypos <> 0 Then
                                    ypos += 14
                                    Dim ypos2 As Long = InStr(CInt(ypos), Value, "http")
                                    If ypos2 <> 0 Then
                                        Dim ypos3 As Long = InStr(CInt(ypos2), Value, "/RK=")
                                        If ypos3 <> 0 Then
                                            Value = Mid(Value, ypos2, ypos3 - ypos2)
                                        End If
                                    End If
                                End If
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                ' These three filters run after TotalURL is incremented. Rejected
                                ' links are still included in the displayed total but never reach
                                ' CheckExtensions or CheckSeen.
                                If Value.Contains("r.search.aol.com") Then Continue For
                                If Value.Contains("/aol/image") Then Continue For
                                If Value.Contains("bat.bing.") Then Continue For
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SeNewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()
                        If SeNewURL > 0 Then
                            ' AOL uses "&b=" like Yahoo, but passes 10 as the step instead of 100.
                            Dim NextMultiPageNumber = GetNextSEUrl(yelpthread1.TempTOQ.URL, "&b=", 10)
                            If NextMultiPageNumber <> "" Then
                                AddSEURL(NextMultiPageNumber, yelpthread1.TempTOQ.Keywords, TOQ_Types.TypeSEAOL, yelpthread1.TempTOQ.GlobalRules)
                            End If
                        End If
                    End If

                    ' Yandex result anchors are matched by any class containing "organic__url". A
                    ' link wrapped in the "/safety/?url=" form is cut down before normalisation.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEYandex Then
                        StartTime = Now
                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        hDoc.LoadHtml(DownloadResult.sText)
                        Dim SeNewURL = 0
                        If hDoc.DocumentNode.SelectNodes("//*[contains(@class,'organic__url')]") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//*[contains(@class,'organic__url')]")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                ' The 13 added is the length of "/safety/?url=". The embedded link
                                ' is searched for from there.
                                Dim ypos As Long = InStr(Value, "/safety/?url=")
                                If ypos <> 0 Then
                                    ypos += 13
                                    Dim ypos2 As Long = InStr(CInt(ypos), Value, "http")
                                    If ypos2 <> 0 Then
                                        ' The end of the cut is the first "/" found from five
                                        ' characters past the start of the embedded "http". Mid
                                        ' keeps only the text before it, and if no such slash
                                        ' exists the decoded href is kept whole.
                                        Dim ypos3 As Long = InStr(CInt(ypos2 + 5), Value, "/")
                                        If ypos3 <> 0 Then
                                            Value = Mid(Value, ypos2, ypos3 - ypos2)
                                        End If
                                    End If
                                End If
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SeNewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()
                        If SeNewURL > 0 Then
                            ' Yandex paging passes "&p=" and 1.
                            Dim NextMultiPageNumber = GetNextSEUrl(yelpthread1.TempTOQ.URL, "&p=", 1)
                            If NextMultiPageNumber <> "" Then
                                AddSEURL(NextMultiPageNumber, yelpthread1.TempTOQ.Keywords, TOQ_Types.TypeSEYandex, yelpthread1.TempTOQ.GlobalRules)
                            End If
                        End If
                    End If

                    ' Mail.ru links come from two sources: result__title anchors in the HTML and
                    ' every "url" value found by a plain text scan. Both feed the same filters and
                    ' counters.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEMailRu Then
                        StartTime = Now
                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        Dim SENewURL = 0
                        hDoc.LoadHtml(DownloadResult.sText)
                        If hDoc.DocumentNode.SelectNodes("//*[@class='result__title']/a") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//*[@class='result__title']/a")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SENewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        ' i3 is the 1-based position where the next search starts. aValues always
                        ' keeps one spare empty slot at its end, which is filled by the next match
                        ' before the array grows.
                        Dim i1 As Long = 0
                        Dim i2 As Long = 0
                        Dim i3 As Long = 1
                        Dim aValues(0 To 0) As String
                        Do
                            ' The marker is the seven characters "url":" including the quotes. A
                            ' match at i1 means the value starts at i1+7.
                            i1 = InStr(CInt(i3), DownloadResult.sText, """url"":""")
                            If i1 = 0 Then Exit Do
                            i2 = InStr(CInt(i1 + 7), DownloadResult.sText, """")
                            If i2 <> 0 Then
                                aValues(UBound(aValues)) = Mid(DownloadResult.sText, i1 + 7, i2 - i1 - 7)
                                ReDim Preserve aValues(0 To UBound(aValues) + 1)
                                i3 = i2 + 1
                            Else
                                ' With no closing quote after the value start there is no quote
                                ' anywhere later in the text. Any further marker would itself
                                ' contain a quote, so the next InStr returns 0 and the loop ends.
                                i3 = i1 + 7
                            End If
                        Loop
                        ' The loop stops one short of UBound so the spare empty slot is never
                        ' processed. With no matches UBound is 0 and the loop body does not run.
                        For k = 0 To UBound(aValues) - 1
                            aValues(k) = System.Net.WebUtility.UrlDecode(aValues(k))
                            aValues(k) = System.Net.WebUtility.HtmlDecode(aValues(k))
                            aValues(k) = CommonURLProcessing(aValues(k))
                            TotalURL += 1
                            If CheckExtensions(aValues(k)) = False Then
                                If CheckSeen(aValues(k)) = False Then
                                    Dim ThreadGuid = GetGUID()
                                    NewLinks = True
                                    SyncLock TOQ
                                        TOQ.Add(New sToq(aValues(k), 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                        Emails += 1
                                        SENewURL += 1
                                    End SyncLock
                                    AddListQueueSub(aValues(k), 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                    DomainsCheck(0, aValues(k), New sSearchEmailsResult, 0, False)
                                End If
                            End If
                        Next
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()

                        If SENewURL > 0 Then
                            ' Mail.ru paging passes "&sf=" with 10 as the step.
                            Dim NextPage = GetNextSEUrl(yelpthread1.TempTOQ.URL, "&sf=", 10)
                            If NextPage <> "" Then
                                AddSEURL(NextPage, yelpthread1.TempTOQ.Keywords, TOQ_Types.TypeSEMailRu, yelpthread1.TempTOQ.GlobalRules)
                            End If
                        End If
                    End If

                    ' Rambler anchors are matched by any class containing "b-serp-item__link".
                    ' Their hrefs get no unwrapping beyond decoding and CommonURLProcessing.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSERambler Then
                        StartTime = Now
                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        hDoc.LoadHtml(DownloadResult.sText)
                        Dim SENewURL = 0
                        If hDoc.DocumentNode.SelectNodes("//*[contains(@class,'b-serp-item__link')]") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//*[contains(@class,'b-serp-item__link')]")
                                Dim Value As String = Link.GetAttributeValue("href", "")

                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            Emails += 1
                                            SENewURL += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()

                        If SENewURL > 0 Then
                            ' Rambler paging passes "&page=" and 1, the same arguments as Ask.
                            Dim NextPage = GetNextSEUrl(yelpthread1.TempTOQ.URL, "&page=", 1)
                            If NextPage <> "" Then
                                AddSEURL(NextPage, yelpthread1.TempTOQ.Keywords, TOQ_Types.TypeSERambler, yelpthread1.TempTOQ.GlobalRules)
                            End If
                        End If
                    End If

                    ' In the Baidu branch a link is queued on the CheckSeen test alone.
                    ' CheckExtensions is not called here.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEBaidu Then
                        StartTime = Now

                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        hDoc.LoadHtml(DownloadResult.sText)
                        Dim SeNewURL = 0
                        If hDoc.DocumentNode.SelectNodes("//*[@class='t']/a") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//*[@class='t']/a")
                                Dim Value As String = Link.GetAttributeValue("href", "")
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckSeen(Value) = False Then
                                    Dim ThreadGuid = GetGUID()
                                    NewLinks = True
                                    SyncLock TOQ
                                        TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                        Emails += 1
                                        SeNewURL += 1
                                    End SyncLock
                                    AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                    DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                End If
                            Next
                        End If
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()

                        If SeNewURL > 0 Then
                            ' Baidu paging passes "&pn=" with 10 as the step.
                            Dim NextPage = GetNextSEUrl(yelpthread1.TempTOQ.URL, "&pn=", 10)
                            If NextPage <> "" Then
                                AddSEURL(NextPage, yelpthread1.TempTOQ.Keywords, TOQ_Types.TypeSEBaidu, yelpthread1.TempTOQ.GlobalRules)
                            End If
                        End If
                    End If
                    ' The XML response is parsed by the same HTML parser. Each <url> element's
                    ' inner content is taken as the link, and "/safety/?url=" wrappers are cut as
                    ' in the Yandex branch.
                    If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEYandexXML Then
                        StartTime = Now
                        Dim hDoc As New MyHTMLAgilityPackHTMLDocument
                        hDoc.LoadHtml(DownloadResult.sText)
                        If hDoc.DocumentNode.SelectNodes("//url") IsNot Nothing Then
                            For Each Link In hDoc.DocumentNode.SelectNodes("//url")
                                Dim Value As String = Link.InnerHtml
                                Value = System.Net.WebUtility.UrlDecode(Value)
                                Value = System.Net.WebUtility.HtmlDecode(Value)
                                Dim ypos As Long = InStr(Value, "/safety/?url=")
                                If ypos <> 0 Then
                                    ypos += 13
                                    Dim ypos2 As Long = InStr(CInt(ypos), Value, "http")
                                    If ypos2 <> 0 Then
                                        Dim ypos3 As Long = InStr(CInt(ypos2 + 5), Value, "/")
                                        If ypos3 <> 0 Then
                                            Value = Mid(Value, ypos2, ypos3 - ypos2)
                                        End If
                                    End If
                                End If
                                Value = CommonURLProcessing(Value)
                                TotalURL += 1
                                If CheckExtensions(Value) = False Then
                                    If CheckSeen(Value) = False Then
                                        Dim ThreadGuid = GetGUID()
                                        NewLinks = True
                                        SyncLock TOQ
                                            TOQ.Add(New sToq(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                            ' This branch raises Emails and NewLinks but keeps no
                                            ' per-page counter. It therefore never queues a
                                            ' follow-up page.
                                            Emails += 1
                                        End SyncLock
                                        AddListQueueSub(Value, 0, TOQ_Types.TypeSEExternal, ThreadGuid)
                                        DomainsCheck(0, Value, New sSearchEmailsResult, 0, False)
                                    End If
                                End If
                            Next
                        End If
                        hDoc.Dispose()
                        hDoc = Nothing
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        GC.Collect()
                    End If
                End If

                ' The loop ends as soon as any new link was queued. With none, it ends when
                ' IsCaptcha on the current URL returns False or the captcha was already shown.
                ' Otherwise the captcha page text replaces sText and the whole parse runs once more.
                If NewLinks = False Then
                    If Not CaptchaShown AndAlso IsCaptcha(yelpthread1.TempTOQ.URL) Then
                        CaptchaShown = True
                        ' ShowCaptcha is given the item's URL, a fixed browser user-agent string
                        ' and the proxy used for the download. Its return value is taken as the
                        ' new page text.
                        Dim DownloadResult1 = ShowCaptcha(yelpthread1.TempTOQ.URL, True, "Mozilla/5.0 (Windows NT 10.0; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/63.0.3239.132 Safari/537.36", "", DownloadResult.Proxy)
                        DownloadResult.sText = DownloadResult1
                    Else
                        Exit Do
                    End If
                Else
                    Exit Do
                End If
            Loop

            ' The contact scan runs on the last text in DownloadResult, which is the
            ' captcha-returned page if one was shown. It uses the item's own type, URL, keywords,
            ' Guid and rules.
            Dim SearchEmailsResult = SearchEmails(DownloadResult.sText, yelpthread1.TempTOQ.Type, yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.Guid, yelpthread1.TempTOQ.GlobalRules, False, Nothing)
            Dim NewFound As Long
            ' The Found column shows the sum of emails, phones and Skype names. For example, 3
            ' emails, 1 phone and 0 Skype names show as 4.
            NewFound = SearchEmailsResult.TotalEmails + SearchEmailsResult.TotalPhones + SearchEmailsResult.TotalSkypes

            Dim EndTime As DateTime = Now
            Dim difference = EndTime.Subtract(StartTime)
            ' The download time is rounded to one decimal and the processing time is truncated by
            ' Int. For example, 1234.56 ms and 87.9 ms show as 1234.6 ms and 87 ms after the two
            ' localised labels.
            Dim sTime As String = LCL(295) & " " & Math.Round(CDbl(DownloadDifference.TotalMilliseconds.ToString), 1) & " ms, " & LCL(296) & " " & (Int(difference.TotalMilliseconds.ToString)) & " ms"
            ' Status 1 with "OK" marks success. The size is taken from the final page text, so
            ' after a captcha it is the size of the returned page.
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString, 1, "OK", "", FormatFileSize(Len(DownloadResult.sText)), sTime, NewFound, TotalURL & " (" & Emails & ")")
            Interlocked.Increment(ProcessedCounter)
            ' The second DomainsCheck call uses mode 1 with the real scan result and the page
            ' length, after the row has been updated.
            DomainsCheck(1, yelpthread1.TempTOQ.URL, SearchEmailsResult, Len(DownloadResult.sText), False)
            ' The page text is cleared only after its last use for size and scanning.
            DownloadResult.sText = Nothing
            ' The thread's entry stays registered for one more second before it is removed. The
            ' error path below removes it with no pause.
            Threading.Thread.Sleep(1000)
            ThreadsSERemoveByThreadID(yelpthread1.ThreadGUID)
        Catch ex As Exception
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString, 2, ex.Message, "", "", "", "", "")
            Interlocked.Increment(ProcessedCounter)
            ' Even a failed item is counted as processed and recorded through DomainsCheck with an
            ' empty result and size 0, so every item reaches mode 1 exactly once.
            DomainsCheck(1, yelpthread1.TempTOQ.URL, New sSearchEmailsResult, 0, False)
            ' The thread is released on this path as well, so a failing item never holds its
            ' thread entry.
            ThreadsSERemoveByThreadID(yelpthread1.ThreadGUID)
        End Try

    End Sub
#End Region

End Class
End Namespace
