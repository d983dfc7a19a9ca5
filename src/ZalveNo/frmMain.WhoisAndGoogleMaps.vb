Namespace ZalveNo
Partial Public Class frmMain

    ''' <summary>
    ''' Search > Whois search: the domain checker, which queues each typed domain as a whois job.
    ''' </summary>
    Private Sub WhoisSearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WhoisSearchToolStripMenuItem.Click
        frmDomainChecker.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Search > Semi-automatic mode: the manual parser beside the main window.
    ''' </summary>
    Private Sub SemiAutomaticModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SemiAutomaticModeToolStripMenuItem.Click
        MenuManualMode()
    End Sub

    ''' <summary>
    ''' The maps search the company search asks; {KEY} is the kind of company and the place.
    ''' </summary>
    Public MapsSearchURL As String = "https://www.google.com/maps/search/{KEY}"

    ''' <summary>
    ''' Company search: queues the maps search for the kind of company in the place as a
    ''' TypeGoogleMaps job. The websites of the companies found are crawled one level deep.
    ''' </summary>
    Public Sub StartGoogleMaps(sKeyword As String, sLocation As String)
        Dim sURL As String = Replace(MapsSearchURL, "{KEY}", Uri.EscapeDataString(Trim(sKeyword & " " & sLocation)))
        StopButtonPressed = False
        ProcessedCounter = 0
        GlobalTotalSkipped = 0
        FormMinuteReport = New MinuteReports
        SER = New sSearchEmailsResult
        ProcessingTime.StartTime = Now
        ProcessingTime.StopTime = Nothing
        FirstEmailFound = False
        Dim GR As New _GlobalRules
        GR.MaxDepth = 1
        GR.MaxLinks = -1
        Dim sGUID As String = GetGUID()
        SyncLock TOQ
            TOQ.Add(New sToq(sURL, 0, TOQ_Types.TypeGoogleMaps, sGUID, 0, sKeyword, sToqMainType.TypeCrawler, GR, Nothing))
        End SyncLock
        AddListQueueSub(sURL, 0, TOQ_Types.TypeGoogleMaps, sGUID)
        TimerTOQ.Enabled = True
        UpdateStatus1()
    End Sub

    ''' <summary>
    ''' The companies of a maps result page. Each company is an element with a schema.org itemtype
    ''' (itemtype ".../Bakery" gives the category "Bakery") holding itemprop name, telephone, url
    ''' (href or text), streetAddress, addressLocality and addressCountry.
    ''' </summary>
    Public Function ParseGoogleMapsPage(sHTML As String) As List(Of _GoogleMapsContact)
        Dim result As New List(Of _GoogleMapsContact)
        Dim hdoc As New HtmlAgilityPack.HtmlDocument
        hdoc.LoadHtml(sHTML)
        Dim places = hdoc.DocumentNode.SelectNodes("//*[@itemscope and contains(@itemtype,'schema.org/') and not(@itemprop)]")
        If places Is Nothing Then Return result
        For Each place As HtmlAgilityPack.HtmlNode In places
            Dim prop = Function(sName As String) As String
                           Dim n = place.SelectSingleNode(".//*[@itemprop='" & sName & "']")
                           If n Is Nothing Then Return ""
                           Dim v As String = n.GetAttributeValue("content", n.GetAttributeValue("href", ""))
                           If v = "" Then v = n.InnerText
                           Return Trim(System.Net.WebUtility.HtmlDecode(v))
                       End Function
            Dim c As New _GoogleMapsContact
            c.Name = prop("name")
            c.Phone = prop("telephone")
            c.Website = prop("url")
            c.Address = prop("streetAddress")
            c.City = prop("addressLocality")
            c.Country = prop("addressCountry")
            c.Category = Mid(place.GetAttributeValue("itemtype", ""), InStrRev(place.GetAttributeValue("itemtype", ""), "/") + 1)
            If c.Name <> "" Then result.Add(c)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Maps worker: reads the result page and queues each company's website as a TypeSEExternal
    ''' job carrying the company (SearchEmails then gives every e-mail of the site the company's
    ''' name, address, phone and category). A company without a website is listed by its phone.
    ''' </summary>
    Public Sub ReadAndProcessGoogleMaps(ByVal yelpthread1 As YelpThread)
        Dim TempTOQ As sToq = yelpthread1.TempTOQ
        Try
            ShowPlayIconSub(TempTOQ.Guid)
            Dim ss1 As Date = Now
            Dim d As _DownloadURL = DownloadURL(TempTOQ.URL, True, "", "", False)
            Dim tsDownload As TimeSpan = Now.Subtract(ss1)
            Dim ss2 As Date = Now
            Dim places = ParseGoogleMapsPage(d.sText)
            Dim iQueued As Integer = 0
            Dim iFound As Long = 0
            For Each c In places
                If c.Website <> "" Then
                    Dim sSite As String = c.Website
                    If InStr(sSite, "://") = 0 Then sSite = "http://" & sSite
                    If Not CheckSeen(sSite) Then
                        Dim sGUID As String = GetGUID()
                        SyncLock TOQ
                            TOQ.Add(New sToq(sSite, 0, TOQ_Types.TypeSEExternal, sGUID, 1, TempTOQ.Keywords, TempTOQ.MainToqType, TempTOQ.GlobalRules, c))
                        End SyncLock
                        AddListQueueSub(sSite, 0, TOQ_Types.TypeSEExternal, sGUID)
                        DomainsCheck(0, sSite, Nothing, 0, False)
                        iQueued += 1
                    End If
                ElseIf c.Phone <> "" Then
                    Dim r = AddListEmailsSub(c.Phone, c.Name, TempTOQ.URL, "", "", "", TempTOQ.Keywords, 2, c.Country, "", c.City, c.Address, "", c.Phone, c.Category)
                    iFound += r.TotalPhones
                End If
            Next
            UpdateListQueuebyGUIDSub(TempTOQ.Guid, 1, "OK", "", FormatFileSize(Len(d.sText)), LCL(295) & " " & Math.Round(tsDownload.TotalMilliseconds, 1) & " ms, " & LCL(296) & " " & Int(Now.Subtract(ss2).TotalMilliseconds) & " ms", CStr(iFound), places.Count & " (" & iQueued & ")")
        Catch ex As Exception
            UpdateListQueuebyGUIDSub(TempTOQ.Guid, 2, ex.Message, "", "", "", "", "")
        End Try
        Threading.Interlocked.Increment(ProcessedCounter)
        ThreadsRemoveByThreadID(yelpthread1.ThreadGUID)
    End Sub

End Class
End Namespace
