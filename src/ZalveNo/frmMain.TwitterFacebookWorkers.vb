Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading

Imports HtmlAgilityPack

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each worker thread runs one of these routines on a single queued profile page. It downloads
    ''' the page, strips "mobile." from the final address, and for follow-up profile entries parses
    ''' the HTML to collect linked websites and profile details into a contact record. Links that
    ''' pass CheckExtensions and CheckSeen are appended to the shared TOQ list under a lock and
    ''' shown in the queue view for later crawling. Every page then goes to SearchEmails, and its
    ''' queue row gets timings, page size and counts. Both the success and failure paths bump
    ''' ProcessedCounter, call DomainsCheck in mode 1 and remove the worker from the thread list.
    ''' </summary>
    Sub ReadAndProcessTwitter(yelpthread1 As YelpThread)
        ShowPlayIconSub(yelpthread1.TempTOQ.Guid)

        Try
            Dim Email As String
            Dim sHTML As String
            Dim cTg As Long
            Dim cRm As Long
            Dim Total As Long

            ' sStartTime marks the start of the download. eDuration later spans from here to the
            ' end of the download, while sDuration spans parsing plus searching.
            Dim sStartTime As DateTime = Now()
            Dim sEndTime As DateTime
            Dim sDuration As TimeSpan

            Dim eStartTime As DateTime
            Dim eEndTime As DateTime
            Dim eDuration As TimeSpan

            Dim TCcontact As _TwitterContact = Nothing

            Dim UserAgent As String = "Mozilla/5.0 (compatible; Bingbot/2.0; +http://www.bing.com/bingbot.htm)"

            Try
                ' The returned sNewURL replaces the queued URL, so the cleanup, the contact record
                ' and DomainsCheck all use the address the download actually ended at.
                Dim sDW = DownloadURL(yelpthread1.TempTOQ.URL, False, "https://mobile.twitter.com/", UserAgent, False)
                sHTML = sDW.sText
                yelpthread1.TempTOQ.URL = sDW.sNewURL
            Catch ex As Exception
                ' A failed first download is retried only when retries are configured; the retry
                ' result also replaces the queued URL.
                If EESettings.ConnectionSettings.RetryNum > 0 Then
                    Dim sDW = RetryDownload(yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Guid, False, "https://mobile.twitter.com/", UserAgent)
                    sHTML = sDW.sText
                    yelpthread1.TempTOQ.URL = sDW.sNewURL
                Else
                    Throw
                End If
            End Try

            yelpthread1.TempTOQ.URL = Replace(yelpthread1.TempTOQ.URL, "mobile.", "", , , CompareMethod.Text)

            eEndTime = Now()
            eDuration = eEndTime.Subtract(sStartTime)

            eStartTime = Now()

            ' Only follow-up profile entries are parsed for links and location; other entry types
            ' skip straight to SearchEmails.
            If yelpthread1.TempTOQ.Type = TOQ_Types.TypeTWNext Then

                Dim MHD1 As New MyHTMLAgilityPackHTMLDocument
                MHD1.LoadHtml(sHTML)

                Dim node As HtmlNode

                ' SelectNodes returns Nothing when the XPath matches nothing, so this check keeps
                ' the For Each from running over a null collection.
                If Not MHD1.DocumentNode.SelectNodes("//a[@data-testid='UserUrl']/span[1]") Is Nothing Then
                    For Each node In MHD1.DocumentNode.SelectNodes("//a[@data-testid='UserUrl']/span[1]")
                        Email = ""

                        ' The visible text of the link is read, not its href, so it may lack a
                        ' scheme.
                        Email = node.InnerText.ToString

                        If Not Email = "" Then

                            If Not Email.ToLower.StartsWith("http") Then
                                Email = "http://" & Email
                            End If

                            Email = WebUtility.UrlDecode(Email)
                            Email = WebUtility.HtmlDecode(Email)

                            Dim gg = GetGUID()

                            ' A link is queued only when CheckExtensions and CheckSeen both return
                            ' False, so a link that CheckSeen already reports is not added again.
                            If Not CheckExtensions(Email) Then
                                If Not CheckSeen(Email) Then
                                    ' TOQ is shared by all worker threads, so the append is
                                    ' serialized. cRm counts this page's newly queued links for
                                    ' the queue row.
                                    SyncLock TOQ
                                        TOQ.Add(New sToq(Email, 0, TOQ_Types.TypeSEExternal, gg, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                        cRm += 1
                                    End SyncLock
                                    ' The queue view row and the DomainsCheck mode-0 call use the
                                    ' same GUID and URL as the TOQ entry just added.
                                    AddListQueueSub(Email, 0, TOQ_Types.TypeSEExternal, gg)
                                    DomainsCheck(0, Email, Nothing, 0, False)
                                End If
                            End If
                        End If
                    Next
                End If

                ' The class value includes a trailing space and must match exactly for the
                ' location node to be found.
                If Not MHD1.DocumentNode.SelectSingleNode("//div[@class='ProfileHeaderCard-location ']/span[2]") Is Nothing Then
                    Dim node3 As HtmlNode = MHD1.DocumentNode.SelectSingleNode("//div[@class='ProfileHeaderCard-location ']/span[2]")

                    If Not node3 Is Nothing Then
                        Email = WebUtility.UrlDecode(node3.InnerText.ToString)
                        Email = WebUtility.HtmlDecode(Email)
                        ' Line breaks inside the location text are removed before trimming, so the
                        ' stored location is a single line.
                        Email = Email.Replace(vbCr, "").Replace(vbLf, "")
                        TCcontact.Location = Trim(Email)
                    End If
                End If

                TCcontact.Keyword = yelpthread1.TempTOQ.Keywords
                TCcontact.URL = yelpthread1.TempTOQ.URL

                AddListTwitterSub(TCcontact)

                MHD1.Dispose()
                MHD1 = Nothing

                ' Collecting, waiting for finalizers, then collecting again also reclaims objects
                ' whose finalizers ran in between, freeing the parsed document before the search.
                GC.Collect()
                GC.WaitForPendingFinalizers()
                GC.Collect()
            End If

            'PERFORM THE SEARCH
            Dim Ret As sSearchEmailsResult = SearchEmails(sHTML, yelpthread1.TempTOQ.Type, yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.Guid, yelpthread1.TempTOQ.GlobalRules, False, Nothing)
            ' Total sums e-mails, phones and Skype names found on the page and fills the count
            ' column of the queue row.
            Total = Ret.TotalEmails + Ret.TotalPhones + Ret.TotalSkypes

            sEndTime = Now()
            sDuration = sEndTime.Subtract(eStartTime)

            ' Download time is rounded to one decimal place of milliseconds, while processing time
            ' is truncated with Int; the labels come from LCL entries 295 and 296.
            Dim sResults As String = LCL(295) & " " & CStr(System.Math.Round(CDbl((eDuration.TotalMilliseconds.ToString)), 1)) & " ms, " & LCL(296) & " " & Int(sDuration.TotalMilliseconds.ToString()) & " ms"

            ' Status 1 marks success. The last column shows cTg followed by cRm, the number of
            ' links queued from this page, in brackets.
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString(), 1, "OK", "", FormatFileSize(Len(sHTML)), sResults, Total, cTg & " (" & cRm & ")")

            Interlocked.Increment(ProcessedCounter)

            DomainsCheck(1, yelpthread1.TempTOQ.URL, Ret, Len(sHTML), False)

            sHTML = Nothing
            ' The worker keeps its entry in the thread list for one more second before
            ' ThreadsRemoveByThreadID releases it.
            Thread.Sleep(1000)
            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)

        Catch ex As Exception
            ' Any exception, including one from a failed retry, marks the row with status 2 and
            ' the message. Counting, the DomainsCheck call and worker removal still run so the
            ' page is closed out.
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString(), 2, ex.Message, "", "", "", "", "")
            Interlocked.Increment(ProcessedCounter)
            DomainsCheck(1, yelpthread1.TempTOQ.URL, Nothing, 0, False)
            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same download, search and reporting flow as the routine above. For follow-up
    ''' entries it takes links from the work section, name, location and affiliation from the
    ''' embedded JSON-LD script, and the profile ID from the meta refresh tag into a
    ''' _FacebookContact.
    ''' </summary>
    Sub ReadAndProcessFacebook(yelpthread1 As YelpThread)
        ShowPlayIconSub(yelpthread1.TempTOQ.Guid)

        Try
            Dim Email As String
            Dim sHTML As String
            Dim cTg As Long
            Dim cRm As Long
            Dim Total As Long

            Dim sStartTime As DateTime = Now()
            Dim sEndTime As DateTime
            Dim sDuration As TimeSpan

            Dim eStartTime As DateTime
            Dim eEndTime As DateTime
            Dim eDuration As TimeSpan

            Dim FC As New _FacebookContact

            Try
                ' This download passes True and empty strings where the routine above passes
                ' False, its site root and a custom user agent.
                Dim sDW = DownloadURL(yelpthread1.TempTOQ.URL, True, "", "", False)
                sHTML = sDW.sText
                yelpthread1.TempTOQ.URL = sDW.sNewURL
            Catch ex As Exception
                If EESettings.ConnectionSettings.RetryNum > 0 Then
                    Dim sDW = RetryDownload(yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Guid, True, "", "")
                    sHTML = sDW.sText
                    yelpthread1.TempTOQ.URL = sDW.sNewURL
                Else
                    Throw
                End If
            End Try

            yelpthread1.TempTOQ.URL = Replace(yelpthread1.TempTOQ.URL, "mobile.", "", , , CompareMethod.Text)

            eEndTime = Now()
            eDuration = eEndTime.Subtract(sStartTime)

            eStartTime = Now()

            If yelpthread1.TempTOQ.Type = TOQ_Types.TypeFBNext Then
                Dim MHD1 As New MyHTMLAgilityPackHTMLDocument
                MHD1.LoadHtml(sHTML)

                Dim node As HtmlNode

                ' Work-section link hrefs are decoded and queued as they stand; unlike the routine
                ' above, no scheme is added.
                If Not MHD1.DocumentNode.SelectNodes("//*[@data-pnref='work']/ul/li/div/div/a") Is Nothing Then
                    For Each node In MHD1.DocumentNode.SelectNodes("//*[@data-pnref='work']/ul/li/div/div/a")

                        If Not node Is Nothing Then
                            Email = WebUtility.UrlDecode(node.GetAttributeValue("href", "").ToString())
                            Email = WebUtility.HtmlDecode(Email)

                            If Not CheckExtensions(Email) Then
                                If Not CheckSeen(Email) Then
                                    Dim gg = GetGUID()
                                    SyncLock TOQ
                                        TOQ.Add(New sToq(Email, 0, TOQ_Types.TypeSEExternal, gg, 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, Nothing))
                                        cRm += 1
                                    End SyncLock
                                    AddListQueueSub(Email, 0, TOQ_Types.TypeSEExternal, gg)
                                    DomainsCheck(0, Email, Nothing, 0, False)
                                End If
                            End If
                        End If

                        node = Nothing
                    Next
                End If

                Dim sc1 = ""
                Dim st1 = "<script type=""application/ld+json"">"
                ' Only the first JSON-LD script is read; its body runs from just after the opening
                ' tag to the next closing script tag.
                Dim p1 = InStr(sHTML, st1)

                If Not p1 = 0 Then
                    Dim p2 = InStr(p1 + Len(st1), sHTML, "</script>")
                    If Not p2 = 0 Then
                        ' Mid is 1-based, so the body starts at p1 + Len(st1), and the length p2
                        ' minus that start stops just before "</script>".
                        sc1 = Mid(sHTML, p1 + Len(st1), p2 - (p1 + Len(st1)))

                        If Not InStr(sc1, "\u") = 0 Then
                            sc1 = Regex.Unescape(sc1)
                        End If

                        If Not sc1 = "" Then
                            ' Each marker is the key text just before a value, so GetBetween2
                            ' returns the text up to the next quote, for example the person's name
                            ' after "Person","name":".
                            Dim Name = "Person"",""name"":"""
                            Dim Location = "addressLocality"":"""
                            Dim org = "Organization"",""name"":"""

                            FC.Name = Trim(GetBetween2(sc1, Name, """"))
                            FC.Location = Trim(GetBetween2(sc1, Location, """"))
                            FC.Affiliation = Trim(GetBetween2(sc1, org, """"))
                        End If
                    End If
                End If

                Dim metaNodes As HtmlNodeCollection = MHD1.DocumentNode.SelectNodes("//meta")
                If Not metaNodes Is Nothing Then
                    For Each node In metaNodes

                        ' Only meta tags with both http-equiv and content, and with http-equiv
                        ' exactly "refresh", are used to derive the profile ID.
                        If Not node.Attributes("http-equiv") Is Nothing Then
                            If Not node.Attributes("content") Is Nothing Then
                                If node.Attributes("http-equiv").Value = "refresh" Then
                                    Dim v = node.Attributes("content").Value

                                    If Not v.Contains("profile.php") Then
                                        If Not v.Contains("/people/") Then
                                            FC.FacebookID = GetBetween(v, "URL=", "?")
                                            If Not FC.FacebookID = "" Then
                                                ' The last character of the extracted text is always
                                                ' dropped.
                                                FC.FacebookID = Strings.Left(FC.FacebookID, Len(FC.FacebookID) - 1)
                                            End If
                                        Else
                                            ' For a content such as "0;
                                            ' URL=/people/some-name/12345?_fb_noscript=1", pw
                                            ' points at "?_fb", InStrRev finds the slash before
                                            ' "12345", and Mid takes the characters between them,
                                            ' giving "12345".
                                            Dim pw = InStr(v, "?_fb")
                                            If Not pw = 0 Then
                                                Dim pw2 = InStrRev(v, "/", pw)
                                                If Not pw2 = 0 Then
                                                    FC.FacebookID = Mid(v, pw2 + 1, (pw - pw2) - 1)
                                                End If
                                            End If
                                        End If
                                    Else
                                        FC.FacebookID = GetBetween(v, "URL=/profile.php?id", "&amp;")
                                        If Not FC.FacebookID = "" Then
                                            FC.FacebookID = Strings.Left(FC.FacebookID, Len(FC.FacebookID) - 1)
                                        End If
                                    End If

                                    ' A trailing slash left on the ID by any branch is removed.
                                    If Strings.Right(FC.FacebookID, 1) = "/" Then
                                        FC.FacebookID = Mid(FC.FacebookID, 1, Len(FC.FacebookID) - 1)
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

                FC.Keyword = yelpthread1.TempTOQ.Keywords
                FC.URL = yelpthread1.TempTOQ.URL

                ' InStr returns a position, and any nonzero value counts as True. "…/page?fref=ts"
                ' is cut to "…/page", dropping the query from the stored contact URL.
                If InStr(FC.URL, "?fref") Then
                    FC.URL = Mid(FC.URL, 1, InStr(FC.URL, "?fref") - 1)
                End If

                MHD1.Dispose()
                MHD1 = Nothing

                GC.Collect()
                GC.WaitForPendingFinalizers()
                GC.Collect()
            End If

            'PERFORM THE SEARCH
            Dim Ret As sSearchEmailsResult = SearchEmails(sHTML, yelpthread1.TempTOQ.Type, yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.Guid, yelpthread1.TempTOQ.GlobalRules, False, Nothing)
            Total = Ret.TotalEmails + Ret.TotalPhones + Ret.TotalSkypes

            sEndTime = Now()
            sDuration = sEndTime.Subtract(eStartTime)

            Dim sResults As String = LCL(295) & " " & CStr(System.Math.Round(CDbl((eDuration.TotalMilliseconds.ToString)), 1)) & " ms, " & LCL(296) & " " & Int(sDuration.TotalMilliseconds.ToString()) & " ms"

            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString(), 1, "OK", "", FormatFileSize(Len(sHTML)), sResults, Total, cTg & " (" & cRm & ")")

            Interlocked.Increment(ProcessedCounter)

            ' DomainsCheck receives the cleaned URL, search results and page length for this
            ' domain. The error path passes Nothing and zero instead.
            DomainsCheck(1, yelpthread1.TempTOQ.URL, Ret, Len(sHTML), False)

            sHTML = Nothing
            Thread.Sleep(1000)
            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)

        Catch ex As Exception
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString(), 2, ex.Message, "", "", "", "", "")
            Interlocked.Increment(ProcessedCounter)
            DomainsCheck(1, yelpthread1.TempTOQ.URL, Nothing, 0, False)
            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
        End Try
    End Sub

End Class
End Namespace
