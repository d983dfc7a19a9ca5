Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Imports System.Net

Imports HtmlAgilityPack
Imports CefSharp
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Runtime
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs crawl and file-scan work items from the shared TOQ queue and reports each result.
    ''' StartWWWSearch resets counters and state, seeds TOQ with one start item and enables a timer.
    ''' A crawled page is downloaded, with a retry if needed. Its same-site links are filtered by
    ''' depth, link limits, block list and extension, then queued back into TOQ. The page text is
    ''' then scanned for e-mails, phones and Skype IDs. Local files are read in chunks and scanned
    ''' the same way. Each path writes its status to the queue list by the item's GUID, bumps
    ''' ProcessedCounter and calls DomainsCheck. A startup timer reopens the last project once and
    ''' may show a welcome dialog.
    ''' </summary>
    Async Sub ReadAndProcessSEURL(ByVal yelpthread1 As YelpThread)
        Dim sx As New List(Of String)

        Try
            Dim sngStartTime = Now()
            Dim sHTML As String
            Dim ss1 As Date
            Dim TotalSB As Long
            Dim TotalSSC As Long

            Try
                ' The item's URL is replaced by sNewURL from the download result, so relative
                ' links below resolve against the address DownloadURL reports.
                Dim st = DownloadURL(yelpthread1.TempTOQ.URL, False, "", "", False)
                sHTML = st.sText
                yelpthread1.TempTOQ.URL = st.sNewURL
            Catch ex As Exception
                'We must retry
                If EESettings.ConnectionSettings.RetryNum > 0 Then
                    ' A retry only happens when RetryNum is above zero, and it also passes the
                    ' item's Guid.
                    Dim st = RetryDownload(yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Guid, False, "", "")
                    sHTML = st.sText
                    yelpthread1.TempTOQ.URL = st.sNewURL
                Else
                    Throw
                End If
            End Try

            Dim sngEndTime = Now()

            ' ts covers only the download and is reported as the first timing in the status text.
            Dim ts As TimeSpan = sngEndTime.Subtract(sngStartTime)

            ' Only TypeSEExternal items have their links harvested; every item type still reaches
            ' the contact scan below.
            If yelpthread1.TempTOQ.Type = TOQ_Types.TypeSEExternal Then
                ss1 = Now

                'We must parse the html for <a href links and add them to the TOQ
                Dim sx1 As New List(Of String)
                Dim htmlnode2 As HtmlNode


                Dim d2 As New MyHTMLAgilityPackHTMLDocument
                d2.LoadHtml(sHTML)
                If d2.DocumentNode.SelectNodes("//a[@href]") IsNot Nothing Then


                    Dim srclink As String = ""
                    Dim oPageURI As Uri
                    Dim oEMailURI As Uri
                    Dim sDomain As String

                    For Each hnx As HtmlNode In d2.DocumentNode.SelectNodes("//a[@href]")
                        srclink = hnx.GetAttributeValue("href", "")

                        'Allow for ":" html strings only with set protocols
                        If InStr(srclink, "#") = 0 Then
                            ' Hrefs beginning with a listed protocol prefix, compared lower-cased,
                            ' jump to CheckGood0 and are never queued.
                            For i3 As Integer = 0 To UBound(Protocols) - 1
                                If LCase(Strings.Left(srclink, Len(Protocols(i3)))) = Protocols(i3) Then
                                    GoTo CheckGood0
                                End If
                            Next
                            If Strings.Left(srclink, 3) = "///" Then
                                srclink = Replace(srclink, "///", "http://")
                            End If

                            'strictly there seems to be two cases - the full http:... or a relative http:... to the current

                            Try
                                oPageURI = New Uri(yelpthread1.TempTOQ.URL)
                                srclink = New Uri(oPageURI, srclink.ToString).AbsoluteUri
                            Catch
                                oPageURI = Nothing
                                GoTo CheckGood0
                            End Try

                            srclink = Replace(srclink, "www.", "", compare:=vbTextCompare)

                            ' The URL is decoded first, then HTML entities, so "&amp;" turns into
                            ' "&".
                            srclink = System.Net.WebUtility.UrlDecode(srclink)
                            srclink = System.Net.WebUtility.HtmlDecode(srclink)

                            srclink = CommonURLProcessing(srclink)

                            ' TotalSSC counts every link that parsed, before any limit. It is
                            ' shown as the first figure in the "TotalSSC (TotalSB)" links column.
                            TotalSSC += 1

                            'Depth check
                            If yelpthread1.TempTOQ.GlobalRules.MaxDepth = -1 OrElse yelpthread1.TempTOQ.Depth <= yelpthread1.TempTOQ.GlobalRules.MaxDepth Then
                                'Now MaxLinks-check
                                If yelpthread1.TempTOQ.GlobalRules.MaxLinks = -1 OrElse GetTotalSeenByDomain(yelpthread1.TempTOQ.URL) <= yelpthread1.TempTOQ.GlobalRules.MaxLinks Then
                                    ' This is reached only when MaxDepth is -1 (unlimited) or not
                                    ' exceeded, and the page domain's seen count is within
                                    ' MaxLinks. Then the link must not be blocked, must pass the
                                    ' extension filter and must share the page's domain.
                                    If Not CheckDomainBlocked(srclink) Then
                                        If Not CheckExtensions(srclink) Then
                                            If CheckSameDomain(srclink, yelpthread1.TempTOQ.URL) = True Then


                                                sx.Add(New String(srclink))
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
CheckGood0:
                    Next

                End If
                d2.Dispose()
                d2 = Nothing
                System.GC.Collect()
                System.GC.WaitForPendingFinalizers()
                System.GC.Collect()
            End If

            ' Duplicate links are removed before they are checked against the seen list.
            Dim sx11 = sx.Distinct.ToList

            Dim TotalBlocked = 0
            For Each sx22 In sx11
                ' Despite its name, TotalBlocked counts links not yet seen. With MaxLinks 50, the
                ' 51st new link ends the loop.
                If CheckSeen(sx22) = False Then
                    TotalBlocked += 1

                    If yelpthread1.TempTOQ.GlobalRules.MaxLinks <> -1 AndAlso TotalBlocked > yelpthread1.TempTOQ.GlobalRules.MaxLinks Then
                        Exit For
                    End If

                    Dim SEGUID = GetGUID()
                    ' TOQ is shared with other threads, so it is locked. Links matching
                    ' CheckSuperURL go to the front and all others to the end. A child is one
                    ' level deeper and inherits the keywords, rules, main type and Google Maps
                    ' contact.
                    SyncLock TOQ
                        If CheckSuperURL(sx22) Then
                            TOQ.Insert(0, New sToq(sx22, 0, TOQ_Types.TypeSEExternal, SEGUID, yelpthread1.TempTOQ.Depth + 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, yelpthread1.TempTOQ.GoogleMapsContact))
                        Else
                            TOQ.Add(New sToq(sx22, 0, TOQ_Types.TypeSEExternal, SEGUID, yelpthread1.TempTOQ.Depth + 1, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.MainToqType, yelpthread1.TempTOQ.GlobalRules, yelpthread1.TempTOQ.GoogleMapsContact))
                        End If
                        TotalSB += 1
                    End SyncLock

                    ' The queue list row uses the same GUID, so later status updates by GUID find
                    ' it.
                    AddListQueueSub(sx22, 0, TOQ_Types.TypeSEExternal, SEGUID)


                    ' Mode 0 registers a newly queued link; the last argument is true unless
                    ' DisableSkipping is set.
                    If yelpthread1.TempTOQ.GlobalRules.DisableSkipping = False Then
                        DomainsCheck(0, sx22, Nothing, 0, True)
                    Else
                        DomainsCheck(0, sx22, Nothing, 0, False)
                    End If
                End If
            Next

            Dim sr = SearchEmails(sHTML, yelpthread1.TempTOQ.Type, yelpthread1.TempTOQ.URL, yelpthread1.TempTOQ.Keywords, yelpthread1.TempTOQ.Guid, yelpthread1.TempTOQ.GlobalRules, False, yelpthread1.TempTOQ.GoogleMapsContact)

            Dim lng = sr.TotalEmails + sr.TotalPhones + sr.TotalSkypes

            Dim sngProcEndTime = Now()
            Dim tsb As TimeSpan = sngProcEndTime.Subtract(ss1)

            ' Status 1 shows the HTML size, the download and processing times, the number of
            ' contacts found, and the links seen versus queued.
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString, 1, "OK", "", FormatFileSize(Len(sHTML)), LCL(295) & " " & Math.Round(CDbl(ts.TotalMilliseconds.ToString), 1) & " ms, " & LCL(296) & " " & Int(tsb.TotalMilliseconds.ToString) & " ms", lng, TotalSSC & " (" & TotalSB & ")")
            Interlocked.Increment(ProcessedCounter)

            ' Mode 1 reports the finished page together with its scan result and HTML length.
            If yelpthread1.TempTOQ.GlobalRules.DisableSkipping = False Then
                DomainsCheck(1, yelpthread1.TempTOQ.URL, sr, Len(sHTML), True)
            Else
                DomainsCheck(1, yelpthread1.TempTOQ.URL, sr, Len(sHTML), False)
            End If
            sHTML = Nothing

            ' Waits a second before the thread entry is removed.
            Thread.Sleep(1000)
            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)

        Catch ex2 As Exception
            ' On any failure the item is marked status 2 with the error text. It is still counted
            ' and reported, with skipping always on, and its thread entry is removed.
            UpdateListQueuebyGUIDSub(yelpthread1.TempTOQ.Guid.ToString, 2, ex2.Message, "", "", "", "", "")
            DomainsCheck(1, yelpthread1.TempTOQ.URL, Nothing, 0, True)
            Interlocked.Increment(ProcessedCounter)
            ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
        End Try
    End Sub

    Async Sub StartWWWSearch(sURL As String, Optional MaxDepth As Integer = -1, Optional MaxLinks As Integer = -1)

        If LCase(Strings.Left(sURL, 5)) <> "http:" And LCase(Strings.Left(sURL, 6)) <> "https:" Then
            sURL = "http://" & sURL
        End If


        ' -1 for both limits disables the depth and link checks in ReadAndProcessURLbyTOQ.
        Dim GlobalRules As _GlobalRules
        GlobalRules.MaxDepth = MaxDepth
        GlobalRules.MaxLinks = MaxLinks
        StopButtonPressed = False


        ProcessedCounter = 0
        GlobalTotalSkipped = 0
        FormMinuteReport = New MinuteReports
        SER = Nothing

        ProcessingTime.StartTime = Now
        ProcessingTime.StopTime = Nothing

        ClearALL(True)
        ' The start page counts as seen, so links back to it do not read it again.
        CheckSeen(sURL)
        DomainsCheck(0, sURL, Nothing, 0, False)

        Dim SEGUID = GetGUID()
        SyncLock TOQ
            ' The crawl starts from a single depth-0 TypeURLStart item of crawler type, with no
            ' Google Maps contact.
            TOQ.Add(New sToq(sURL, 0, TOQ_Types.TypeURLStart, SEGUID, 0, "", sToqMainType.TypeCrawler, GlobalRules, Nothing))
        End SyncLock

        tmrTrial200.Enabled = True
        AddListQueueSub(sURL, 0, TOQ_Types.TypeURLStart, SEGUID)

    End Sub

    Async Function ReadAndDisplayFilesAsync(ByVal TempTOQ As sToq) As Task
        Try

            ShowPlayIconSub(TempTOQ.Guid)
            Dim ss1 = Now

            Dim lngEmailsTotal As Long
            Dim lng As Long
            Dim lngBytes As Long

            ' For file items, the URL field holds a local file path.
            Using fsread As New IO.StreamReader(TempTOQ.URL)
                Dim sSource As String = Nothing
                ' The file is scanned in chunks of 1024*1024 characters, so a match split across
                ' two chunks is seen only as two separate parts.
                Dim buffer% = 1024 * 1024
                Dim num_read As Integer

                ' The stream length in bytes is what the status reports as the size.
                lngBytes = fsread.BaseStream.Length
                Dim w(buffer - 1) As Char

                num_read = fsread.Read(w, 0, buffer)

                While num_read <> 0
                    Dim sr As sSearchEmailsResult

                    'Search it!
                    sSource = New String(w)
                    Dim sx = SearchEmails(sSource, TempTOQ.Type, TempTOQ.URL, "", TempTOQ.Guid, TempTOQ.GlobalRules, False, Nothing)
                    w = CType(sSource, Char())
                    sr = sx
                    lngEmailsTotal += sr.TotalEmails + sr.TotalPhones + sr.TotalSkypes

                    num_read = fsread.Read(w, 0, num_read)

                End While

                fsread.DiscardBufferedData()

                fsread.Dispose()
            End Using

            Dim sngProcEndTime = Now()
            Dim tsb As TimeSpan = sngProcEndTime.Subtract(ss1)
            ' Status 1 reports the file size, the processing time and the total of e-mails, phones
            ' and Skype IDs found.
            UpdateListQueuebyGUIDSub(TempTOQ.Guid.ToString, 1, "OK", "", FormatFileSize(lngBytes), LCL(296) & " " & Int(tsb.TotalMilliseconds.ToString) & " ms", lngEmailsTotal, lng)
            Interlocked.Increment(ProcessedCounter)
            ' FileNowProcessing is cleared on both the success path and the error path.
            FileNowProcessing = False

        Catch ex As Exception
            UpdateListQueuebyGUIDSub(TempTOQ.Guid.ToString, 2, ex.Message, "", "", "", "", "")
            Interlocked.Increment(ProcessedCounter)
            FileNowProcessing = False

        End Try
    End Function


    Private Async Sub StartupTimer_Tick(sender As Object, e As EventArgs) Handles StartupTimer.Tick
        ' Any failure while loading or showing the dialog is swallowed, so startup carries on.
        Try
            ' The timer is disabled first, so the startup actions run only once.
            StartupTimer.Enabled = False
            If EESettings.ConnectionSettings.AutoLoadLastProject = True Then
                If EESettings.LastProjectFile <> "" Then
                    ' Runs only when AutoLoadLastProject is on and a last project path is stored.
                    ' The load is awaited before the welcome dialog opens.
                    Await AsyncDoLoadProject(EESettings.LastProjectFile)
                End If
            End If

            If EESettings.WelcomeOnStartup Then
                frmNew2.ShowDialog(Me)
            End If
        Catch
        End Try
    End Sub

End Class
End Namespace
