Imports Telerik.WinControls.UI
Imports System.Threading
Imports Telerik.WinControls
Imports System.IO
Imports HtmlAgilityPack
Imports System.Net

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Async Sub StartMailBoxSearch2(txtServer As String, txtPort As String, cmbProtocol As Integer, cmbSecurity As Integer, txtLogin As String, txtPassword As String, cmbFolder As String, chkOnlyHeaders As Boolean, chkOnlyUnread As Boolean, Optional sGmailToken As String = "")
        StopButtonPressed = False
        PartialUpdate = True
        ProcessedCounter = 0
        FormMinuteReport = New MinuteReports
        SER = New sSearchEmailsResult
        ProcessingTime.StartTime = Now
        ProcessingTime.StopTime = Nothing
        SeenURLs.Clear()
        URLAttempts.Clear()
        Domains.Clear()
        ListDomains.Items.Clear()
        FirstEmailFound = False
        GlobalTotalSkipped = 0
        EnableDisable(False)
        Dim MB As New _MailBoxSearchData
        MB.chkOnlyHeaders = chkOnlyHeaders
        MB.chkOnlyUnread = chkOnlyUnread
        MB.cmbFolder = cmbFolder
        MB.cmbProtocol = cmbProtocol
        MB.cmbSecurity = cmbSecurity
        MB.txtLogin = txtLogin
        MB.txtPassword = txtPassword
        MB.txtServer = txtServer
        MB.txtPort = txtPort
        MB.GmailToken = sGmailToken
        ' The worker receives the connection and filter options through Thread.Start as one
        ' _MailBoxSearchData object. IsBackground lets the process exit without waiting for the
        ' mailbox scan to finish, and this method returns to the UI as soon as the thread starts.
        ThreadMail = New System.Threading.Thread(AddressOf ProcessMailBoxSearch)
        ThreadMail.IsBackground = True
        ThreadMail.Start(MB)
    End Sub


    ''' <summary>
    ''' Builds a directory search URL from the settings entry at index YI and queues it as a
    ''' TypeYelpStart item at depth 0. The page is downloaded later, when a worker takes the item
    ''' from TOQ.
    ''' </summary>
    Public Async Sub StartYelp(sKeyword As String, YI As Long, sCity As String, GR As _GlobalRules)

        Try
            Dim sURL As String
            ' With an empty city, the location is only the configured country. Otherwise it is
            ' "city, country": city Boston with country US gives find_loc=Boston, US.
            If sCity = "" Then
                sURL = "http://" & EESettings.Yelp(YI).Domain & "/search?find_desc=" & System.Uri.EscapeDataString(sKeyword) & "&find_loc=" & EESettings.Yelp(YI).Country
            Else
                sURL = "http://" & EESettings.Yelp(YI).Domain & "/search?find_desc=" & System.Uri.EscapeDataString(sKeyword) & "&find_loc=" & sCity & ", " & EESettings.Yelp(YI).Country
            End If
            ' Counters, result totals and the minute report are reset here. The seen-URL, attempt
            ' and domain collections are left as they are.
            StopButtonPressed = False
            ProcessedCounter = 0
            GlobalTotalSkipped = 0
            FormMinuteReport = New MinuteReports
            SER = New sSearchEmailsResult
            ProcessingTime.StartTime = Now
            ProcessingTime.StopTime = Nothing
            ' One GUID is shared by the TOQ entry and its row in the visible queue list, so later
            ' status updates can find that row.
            Dim sGUID As String = GetGUID()
            SyncLock TOQ
                TOQ.Add(New sToq(sURL, 0, TOQ_Types.TypeYelpStart, sGUID, 0, "", sToqMainType.TypeYelp, GR, Nothing))
            End SyncLock

            'Also add the search results page to the queue list
            AddListQueueSub(sURL, 0, TOQ_Types.TypeYelpStart, sGUID)
            UpdateStatus1()
        Catch
        End Try


    End Sub



    ''' <summary>
    ''' Processes one queued item. It downloads the page and, for plain URL items, puts new
    ''' same-site links from anchors and iframes into TOQ. It then searches the HTML for contacts,
    ''' writes timings and counts to the queue row, updates the domain stats and removes this
    ''' worker's entry from the thread list.
    ''' </summary>
    Public Async Sub ReadAndProcessURLbyTOQ(yelpthread1 As YelpThread)
        Dim LStringLinks As New List(Of String)
        Dim sLink As String
        Try
            Dim LStringLinksDistinct As List(Of String)
            Dim dtStart As Date = Now
            Dim sHTMLCode As String
            Dim Time1 As Date
            Dim tsMilliSeconds As TimeSpan
            Dim LinksFound As Long
            Dim LinksAdded As Long
            Try
                ' If the download followed a redirect, the final URL replaces the item's URL only
                ' when it is on the same domain. A redirect to another domain skips link
                ' harvesting and goes straight to the contact search.
                Dim DownloadURLData = DownloadURL(yelpthread1.TempTOQ.URL, False, "", "", False)
                sHTMLCode = DownloadURLData.sText
                If CheckSameDomain(DownloadURLData.sNewURL, yelpthread1.TempTOQ.URL) Then
                    yelpthread1.TempTOQ.URL = DownloadURLData.sNewURL
                    GoTo SearchEmailsNow
                Else
                    GoTo SkipSearchEmails
                End If
            Catch
                If EESettings.ConnectionSettings.RetryNum <= 0 Then Throw
            End Try

            ' This block runs only when the first download threw and retries are set, because both
            ' results of a successful download jump past it. The retry follows the same
            ' same-domain rule for redirects.
            If EESettings.ConnectionSettings.RetryNum > 0 Then
                Dim DownloadURLData = RetryDownload(yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Guid, False, "", "")
                sHTMLCode = DownloadURLData.sText
                If CheckSameDomain(DownloadURLData.sNewURL, yelpthread1.TempTOQ.URL) Then
                    yelpthread1.TempTOQ.URL = DownloadURLData.sNewURL
                Else
                    GoTo SkipSearchEmails
                End If
            End If
SearchEmailsNow:
            ' tsMilliSeconds holds the time spent downloading, including any retry.
            Dim dtEnd As Date = Now
            tsMilliSeconds = dtEnd.Subtract(dtStart)

            'Search all urls in HTML Code, and resend them to queue
            If yelpthread1.TempTOQ.Type = TOQ_Types.TypeURLStart Or yelpthread1.TempTOQ.Type = TOQ_Types.TypeURLNext Then
                Time1 = Now
                Dim Doc = New MyHTMLAgilityPackHTMLDocument
                Doc.LoadHtml(sHTMLCode)
                LinksFound = 0
                If Not Doc.DocumentNode.SelectNodes("//a[@href]") Is Nothing Then
                    For Each link As HtmlAgilityPack.HtmlNode In Doc.DocumentNode.SelectNodes("//a[@href]")
                        sLink = link.GetAttributeValue("href", "")
                        ' A link containing # is dropped completely; only its fragment is not cut
                        ' off.
                        If InStr(sLink, "#") = 0 Then
                            Dim urlBase As Uri
                            Dim ud As Uri
                            'Check if link contains http, https, ftp, if not then add it from current link (remove page name and attach the link)
                            For d = 0 To UBound(Protocols) - 1
                                If LCase(Microsoft.VisualBasic.Left(sLink, Len(Protocols(d)))) = Protocols(d) Then GoTo ContinueNode
                            Next
                            If Microsoft.VisualBasic.Left(sLink, 3) = "///" Then sLink = Replace(sLink, "///", "http://")

                            'Convert link to absolute URI according to base:
                            Try
                                urlBase = New Uri(yelpthread1.TempTOQ.URL)
                                ud = New Uri(urlBase, sLink)
                                sLink = ud.AbsoluteUri
                            Catch
                                urlBase = Nothing
                                Continue For
                            End Try

                            sLink = Replace(sLink, "www.", "", ,, CompareMethod.Text)
                            sLink = WebUtility.UrlDecode(sLink)
                            sLink = WebUtility.HtmlDecode(sLink)
                            'Remove parts like scrollTo and so on (if found):
                            sLink = CommonURLProcessing(sLink)
                            ' LinksFound counts every resolved link, including outside links and
                            ' links that CheckExtensions later rejects.
                            LinksFound += 1

                            ' Check if url are in the same domain as parent. If yes - parse them, else - save using external links file name!
                            If CheckSameDomain(sLink, yelpthread1.TempTOQ.URL) Then
                                ' Same-site links are collected unless CheckExtensions returns
                                ' True for them. Links to other domains are only appended to
                                ' out-domains.txt in the app data folder, and write errors are
                                ' ignored.
                                If Not CheckExtensions(sLink) Then LStringLinks.Add(sLink)
                            Else
                                Try
                                    System.IO.File.AppendAllText(GetAppDataPath() & "\out-domains.txt", sLink & vbNewLine)
                                Catch
                                End Try
                            End If
                        End If
ContinueNode:
                    Next
                End If
                ' Iframe sources get the same normalisation as anchors. Iframes that point to
                ' another domain are dropped rather than written to the file.
                If Not Doc.DocumentNode.SelectNodes("//iframe[@src]") Is Nothing Then
                    For Each frame As HtmlAgilityPack.HtmlNode In Doc.DocumentNode.SelectNodes("//iframe[@src]")
                        sLink = frame.GetAttributeValue("src", "")
                        If InStr(sLink, "#") = 0 Then
                            Dim urlBase As Uri
                            Dim ud As Uri
                            'Check if link contains http, https, ftp, if not then add it from current link (remove page name and attach the link)
                            For d = 0 To UBound(Protocols) - 1
                                If LCase(Microsoft.VisualBasic.Left(sLink, Len(Protocols(d)))) = Protocols(d) Then GoTo ContinueFrame
                            Next
                            If Microsoft.VisualBasic.Left(sLink, 3) = "///" Then sLink = Replace(sLink, "///", "http://")

                            'Convert link to absolute URI according to base:
                            Try
                                urlBase = New Uri(yelpthread1.TempTOQ.URL)
                                ud = New Uri(urlBase, sLink)
                                sLink = ud.AbsoluteUri
                            Catch
                                urlBase = Nothing
                                Continue For
                            End Try

                            sLink = Replace(sLink, "www.", "", ,, CompareMethod.Text)
                            sLink = WebUtility.UrlDecode(sLink)
                            sLink = WebUtility.HtmlDecode(sLink)
                            'Remove parts like scrollTo and so on (if found):
                            sLink = CommonURLProcessing(sLink)
                            LinksFound += 1

                            If CheckSameDomain(sLink, yelpthread1.TempTOQ.URL) AndAlso Not CheckExtensions(sLink) Then
                                LStringLinks.Add(sLink)
                            End If
                        End If
ContinueFrame:
                    Next
                End If
                Doc.Dispose()
                Doc = Nothing
            End If


            ' Duplicates within this page are removed first. CheckSeen then filters out URLs
            ' already met elsewhere in the run.
            LStringLinksDistinct = LStringLinks.Distinct.ToList
            For Each sLink2 In LStringLinksDistinct
                ' The crawl rules: no links below MaxDepth, none past MaxLinks queued URLs of the
                ' domain, none of a blocked domain (-1 lifts a limit).
                If yelpthread1.TempTOQ.GlobalRules.MaxDepth <> -1 AndAlso yelpthread1.TempTOQ.Depth >= yelpthread1.TempTOQ.GlobalRules.MaxDepth Then Exit For
                If yelpthread1.TempTOQ.GlobalRules.MaxLinks <> -1 AndAlso GetTotalSeenByDomain(sLink2) >= yelpthread1.TempTOQ.GlobalRules.MaxLinks Then Exit For
                If CheckDomainBlocked(sLink2) Then Continue For
                If CheckSeen(sLink2) = False Then
                    Dim sGUID As String = GetGUID()
                    SyncLock TOQ
                        ' Links that pass CheckSuperURL are inserted at the front of TOQ so they
                        ' are taken next, and the rest go to the end. Each child is one level
                        ' deeper than its parent and inherits its keywords, main type and rules.
                        ' The SyncLock serialises these writes with other workers.
                        If CheckSuperURL(sLink2) Then
                            TOQ.Insert(0, New sToq(sLink2, 0, TOQ_Types.TypeURLNext, sGUID, yelpthread1.TempTOQ.Depth + 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                        Else
                            TOQ.Add(New sToq(sLink2, 0, TOQ_Types.TypeURLNext, sGUID, yelpthread1.TempTOQ.Depth + 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                        End If
                        LinksAdded += 1
                    End SyncLock
                    ' The same GUID is used for the queue row and the TOQ entry. DomainsCheck is
                    ' called with mode 0 here and with mode 1 after a page has been processed.
                    AddListQueueSub(sLink2, 0, TOQ_Types.TypeURLNext, sGUID)
                    DomainsCheck(0, sLink2, Nothing, 0, False)
                End If
            Next

            'Continue Searching Emails
SkipSearchEmails:
            ' The contact search runs for every item, including items that skipped link
            ' harvesting. ResultNum is the sum of emails, phones and Skype IDs found.
            Dim OP As sSearchEmailsResult = SearchEmails(sHTMLCode, yelpthread1.TempTOQ.Type, yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.Guid, yelpthread1.TempTOQ.GlobalRules, False, Nothing)
            Dim ResultNum As Long = OP.TotalEmails + OP.TotalPhones + OP.TotalSkypes

            Dim Time2 As Date = Now
            Dim ts As TimeSpan = Time2.Subtract(Time1)
            ' The queue row gets two timings: the download time rounded to 0.1 ms, and the time
            ' since Time1 cut to whole ms. The links column shows found, then added, for example
            ' "12 (5)".
            Dim Complete As String = LCL(295) & " " & Math.Round(CDbl(tsMilliSeconds.TotalMilliseconds.ToString), 1) & " ms, " & LCL(296) & " " & Int(ts.TotalMilliseconds.ToString) & " ms"
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString, 1, "OK", "", FormatFileSize(Len(sHTMLCode)), Complete, ResultNum, LinksFound & " (" & LinksAdded & ")")
            Interlocked.Increment(ProcessedCounter)
            DomainsCheck(1, yelpthread1.TempTOQ.URL, OP, Len(sHTMLCode), False)
            sHTMLCode = Nothing

            ' Each worker pauses one second per page before any requeue and cleanup.
            Thread.Sleep(1000)
            ' A page with no results is queued again at the same depth and with the same GUID.
            ' This happens only when the reload setting is on and CheckReloadAttempts allows
            ' another attempt.
            If ResultNum = 0 Then
                If EESettings.ConnectionSettings.ReloadURLIfNothingFound = True Then
                    If CheckReloadAttempts(yelpthread1.TempTOQ.URL) Then
                        TOQ.Add(New sToq(yelpthread1.TempTOQ.URL, 0, TOQ_Types.TypeURLNext, yelpthread1.TempTOQ.Guid, yelpthread1.TempTOQ.Depth, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                    End If
                End If
            End If

            ' A full collection runs twice, with finalizers waited on in between, to free the
            ' page's memory before the worker ends.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()

            ' Removing the thread entry is the last step, which frees this worker's slot.
            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)

        Catch ex As Exception
            ' On any unexpected error, the queue row gets status 2 and the exception message. The
            ' page still counts as processed, and the worker releases its slot the same way as on
            ' success.
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString, 2, ex.Message, "", "", "", "", "")
            Interlocked.Increment(ProcessedCounter)
            DomainsCheck(1, yelpthread1.TempTOQ.URL, Nothing, 0, False)
            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
        End Try
    End Sub

End Class
End Namespace
