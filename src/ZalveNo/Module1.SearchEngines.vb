Imports ZalveNo.DataAnalysis
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Namespace ZalveNo
Partial Module Module1



#Region "PART ONE"


    ''' <summary>
    ''' Resets counters, timing, the seen and attempted URL sets and the domain list for a new
    ''' session. Unlike ClearALL, it keeps the found emails, the email and queue caches, TOQPrevious
    ''' and EmailsFoundThisSession.
    ''' </summary>
    Public Sub PrepareFacebook()
        With frmMain
            .TimerTOQ.Enabled = True
            .FirstEmailFound = False
            With frmFacebook
                .FaceBookStopButton = False
            End With

            ' SelectTab(1) selects the second tab, because tab indexes start at zero.
            .tabControl1.SelectTab(1)
            StopButtonPressed = False
            ProcessedCounter = 0
            GlobalTotalSkipped = 0
            FormMinuteReport = New MinuteReports
            SER = New sSearchEmailsResult
            With .ProcessingTime
                .StartTime = Now
                .StopTime = Nothing
            End With


            ' NowSearching is False while the collections are emptied and is set to True only
            ' after they are empty.
            frmFacebook.NowSearching = False
            SeenURLs.Clear()
            Domains.Clear()
            URLAttempts.Clear()
            .ListDomains.Items.Clear()

            frmFacebook.NowSearching = True
            .TWNowProcessing = True
            CookiesAndUserAgent = New CookiesAndAgent
        End With
    End Sub

    ''' <summary>
    ''' With SaveEmails True, the found emails, their cache and the list built from them are kept.
    ''' The queue, URL sets, domains, thread list, counters and timing are always reset.
    ''' </summary>
    Public Sub ClearALL(ByVal SaveEmails As Boolean)

        If SaveEmails = False Then
            SyncLock ListEmailsCacheV2
                ListEmailsCacheV2.Clear()
            End SyncLock

            ' RecalcVirtualListSize runs after the cache is emptied, so the virtual email list is
            ' sized from the new, empty contents.
            frmMain.RecalcVirtualListSize()
            frmMain.FirstEmailFound = False
            Emails.Clear()
        End If

        SyncLock ListQueueCacheV2
            ListQueueCacheV2.Clear()
        End SyncLock

        ' Setting the virtual size to zero keeps the queue list in step with the queue cache
        ' emptied just above.
        frmMain.ListQueue.VirtualListSize = 0

        With frmMain
            .TimerTOQ.Enabled = True
            EmailsFoundThisSession = 0
            ' The trial timer is switched off here. StartSESearch2 switches it back on whenever a
            ' search is queued.
            .tmrTrial200.Enabled = False
            SeenURLs.Clear()
            URLAttempts.Clear()
            Domains.Clear()
            ' Blocks of the previous search must not remove the new search's URLs.
            SyncLock DomainBlockQueue
                DomainBlockQueue.Clear()
            End SyncLock

            StopButtonPressed = False
            ProcessedCounter = 0
            GlobalTotalSkipped = 0


            ' A virtual list has no Items to clear (it throws); its size was set to 0 above.
            If Not .ListQueue.VirtualMode Then .ListQueue.Items.Clear()

            .ListDomains.Items.Clear()


            .ListThreads.Items.Clear()
            ' ShowCharts runs after the counters and lists are cleared, so it works from the reset
            ' state.
            .ShowCharts()

            TOQPrevious.Clear()
            FormMinuteReport = New MinuteReports

            SER = New sSearchEmailsResult

            With .ProcessingTime
                .StartTime = Now
                .StopTime = Nothing
            End With

            CookiesAndUserAgent = New CookiesAndAgent
        End With
    End Sub

    ''' <summary>
    ''' Returns the text between the first match of needle and the next later match of needle_two,
    ''' ignoring case (CompareMethod.Text). It returns an empty string when needle is missing, when
    ''' needle_two is not found, or when Substring throws.
    ''' </summary>
    Public Function GetBetweenCompareText(ByVal haystack As String,
                       ByVal needle As String, ByVal needle_two As String) As String

        ' InStr positions start at 1 and are 0 when there is no match. Substring indexes start at
        ' 0.
        Dim n_start As Integer = InStr(haystack, needle, CompareMethod.Text)
        If n_start > 0 Then
            ' The search for the closing marker starts at the opening marker's position, not after
            ' it.
            Dim n_end As Integer = InStr(n_start, haystack, needle_two, CompareMethod.Text)
            ' An empty closing marker makes the end position the haystack length instead of a
            ' search result.
            If needle_two = "" Then n_end = Len(haystack)
            If n_end > 0 Then
                Try
                    Return haystack.Substring(n_start + Len(needle),
                                      n_end - n_start - Len(needle))
                Catch ex As Exception
                    Return ""
                End Try
            End If
        End If

        Return ""

    End Function


    ''' <summary>
    ''' Same steps as GetBetweenCompareText, but both markers must match case exactly
    ''' (CompareMethod.Binary).
    ''' </summary>
    Public Function GetBetween(ByVal haystack As String,
                       ByVal needle As String, ByVal needle_two As String) As String

        Dim n_start As Integer = InStr(haystack, needle, CompareMethod.Binary)
        If n_start > 0 Then
            Dim n_end As Integer = InStr(n_start, haystack, needle_two, CompareMethod.Binary)
            If needle_two = "" Then n_end = Len(haystack)
            If n_end > 0 Then
                Try
                    Return haystack.Substring(n_start + Len(needle),
                                      n_end - n_start - Len(needle))
                Catch ex As Exception
                    Return ""
                End Try
            End If
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Like GetBetween, but the search for the closing marker starts after the whole opening
    ''' marker, and the start index is shifted by one to turn InStr's 1-based position into
    ''' Substring's 0-based index.
    ''' </summary>
    Public Function GetBetween2(ByVal haystack As String,
                       ByVal needle As String, ByVal needle_two As String) As String

        Dim n_start As Integer = InStr(haystack, needle, CompareMethod.Binary)
        If n_start > 0 Then
            ' Worked example: haystack "abcXYdefZ", needle "XY", needle_two "Z" gives n_start 4
            ' and n_end 9.
            Dim n_end As Integer = InStr(n_start + Len(needle), haystack, needle_two, CompareMethod.Binary)
            If needle_two = "" Then n_end = Len(haystack)
            If n_end > 0 Then
                Try
                    ' Continuing the example: Substring(4 + 2 - 1, 9 - 4 - 2) is Substring(5, 3),
                    ' which returns "def". Any out-of-range argument is caught and gives an empty
                    ' string.
                    Return haystack.Substring(n_start + Len(needle) - 1,
                                      n_end - n_start - Len(needle))
                Catch ex As Exception
                    Return ""
                End Try
            End If
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Cuts the text at the first "?", decodes HTML entities and trims spaces. For example, "+1 555
    ''' 0100?x=1" becomes "+1 555 0100".
    ''' </summary>
    Public Function PreProcessPhone(ByVal sText As String) As String
        Dim k As Long = InStr(sText, "?")
        If k <> 0 Then
            sText = Mid(sText, 1, k - 1)
        End If

        ' If HtmlDecode throws, the error is swallowed and the text goes on undecoded.
        Try
            sText = Net.WebUtility.HtmlDecode(sText)
        Catch
        End Try

        sText = Trim(sText)


        Return sText
    End Function


    ''' <summary>
    ''' Returns the cleaned phone text if it passes the configured length limits and matches one of
    ''' the comma-separated masks. Otherwise it returns an empty string.
    ''' </summary>
    Public Function FormatPhone2(ByVal sText As String) As String
        sText = PreProcessPhone(sText)

        ' The length check counts characters after removing hyphens, dots, parentheses, spaces and
        ' plus signs. Letters or other characters are left in and do count.
        Dim r As String = Replace(Replace(Replace(Replace(Replace(Replace(sText, "-", " "), ".", " "), "(", " "), ")", " "), " ", ""), "+", "")
        ' For example, "0044 20 1234 5678" reduces to "00442012345678", which is 14 characters,
        ' and both limits are checked against that. The leading "00" is counted.
        If Len(r) < EESettings.OtherSettings.ExtractPhonesMinLength Then sText = ""
        If Len(r) > EESettings.OtherSettings.ExtractPhonesMaxLength Then sText = ""

        If sText <> "" Then
            ' A leading "00" becomes "+" only after the length check. The example becomes "+44 20
            ' 1234 5678".
            If Left(sText, 2) = "00" Then sText = "+" & Mid(sText, 3)

            ' Each non-empty mask is tried in order with the VB Like operator, where "#" is one
            ' digit, "?" is any one character and "*" is any run. The first match returns the
            ' phone text. Empty entries, such as those from a trailing comma, are skipped.
            Dim sMasks() As String = Split(EESettings.OtherSettings.ExtractPhonesMask, ",")
            For k As Long = 0 To UBound(sMasks)
                If sMasks(k) <> "" Then

                    Dim sMask As String = sMasks(k)
                    If sText Like sMask Then Return sText
                End If
            Next
        End If
        sText = ""
        Return sText
    End Function

    ''' <summary>
    ''' Picks a random configured proxy. It returns Nothing when the list is missing or empty, or
    ''' when 10 random picks in a row all lack an address or a port.
    ''' </summary>
    Public Function GetProxy() As System.Net.WebProxy
        Dim Try_ As Integer = 0
        Dim RandomProxy As Integer
        Dim sProxyAddress As String = ""
        Dim sProxyPort As Integer = 0
        Dim sLogin As String = ""
        Dim p As String = ""

        If EESettings.Proxy Is Nothing Then Return Nothing
        If EESettings.Proxy.Count = 0 Then Return Nothing

        Do
            ' Randomize reseeds the generator from the system timer on every try.
            Randomize()
            ' Rnd returns a value from 0 up to but not including 1, so the index always lies
            ' between 0 and Count - 1.
            RandomProxy = Int(Rnd() * EESettings.Proxy.Count)
            If EESettings.Proxy(RandomProxy).Address <> "" And EESettings.Proxy(RandomProxy).Port <> "" Then
                sProxyAddress = EESettings.Proxy(RandomProxy).Address
                ' Port holds a string that is converted implicitly to Integer here. A non-numeric
                ' port throws an InvalidCastException out of this function.
                sProxyPort = EESettings.Proxy(RandomProxy).Port
                ' Credentials are kept only when both login and password are non-empty. Either way
                ' the loop ends, because this proxy has an address and a port.
                If EESettings.Proxy(RandomProxy).Login <> "" And EESettings.Proxy(RandomProxy).Password <> "" Then
                    sLogin = EESettings.Proxy(RandomProxy).Login
                    p = EESettings.Proxy(RandomProxy).Password
                    Exit Do
                End If
                Exit Do
            End If
            Try_ += 1
            If Try_ >= 10 Then Return Nothing
        Loop

        'create proxy object
        Dim prox As System.Net.WebProxy = New System.Net.WebProxy(sProxyAddress, sProxyPort)
        ' Without a login, the proxy uses the default credentials of the current Windows user.
        If sLogin <> "" Then
            prox.UseDefaultCredentials = False
            prox.Credentials = New System.Net.NetworkCredential(sLogin, p)
        Else
            prox.UseDefaultCredentials = True
        End If
        ' False sends requests to local addresses through the proxy as well.
        prox.BypassProxyOnLocal = False
        Return prox

    End Function

    ''' <summary>
    ''' Sends an initialized built-in browser through the proxy (the Twitter and Facebook windows);
    ''' a refusal is shown.
    ''' </summary>
    Public Sub SetBrowserProxy(ByVal WB1 As CefSharp.WinForms.ChromiumWebBrowser, ByVal _Proxy As System.Net.WebProxy)
        'Create proxy dictionary
        'https://github.com/cefsharp/CefSharp/issues/2287

        Dim proxy As New Dictionary(Of String, Object) From {
            {"mode", "fixed_servers"},
            {"server", String.Format("{0}://{1}:{2}", _Proxy.Address.Scheme, _Proxy.Address.Host, _Proxy.Address.Port)}
        }

        Dim errorMessage As String = Nothing
        If WB1.GetBrowser().GetHost().RequestContext.SetPreference("proxy", proxy, errorMessage) = False Then
            MsgBox(errorMessage, MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Returns the input unchanged.
    ''' </summary>
    Public Function ProcessDemoString(ByVal sText As String) As String
        Return (sText)
    End Function

    ''' <summary>
    ''' Takes the two letters after the hyphen in the installed UI culture name, so "en-US" gives
    ''' "US".
    ''' </summary>
    Function GetCurrentCountry() As String
        Try
            ' Mid does not throw when the name is shorter. A neutral name such as "en" gives an
            ' empty string, not "US". "US" is returned only if an exception is thrown.
            Return Mid(Globalization.CultureInfo.InstalledUICulture.Name, 4, 2)
        Catch ex As Exception
            Return "US"
        End Try
    End Function

    ''' <summary>
    ''' Queues one search engine URL as a TOQ entry under a new GUID, then adds a row for it to the
    ''' queue list with the same GUID, which links the entry to its row.
    ''' </summary>
    Public Sub StartSESearch2(ByVal sURL As String, ByVal ToqSE As TOQ_Types, ByVal sKey As String,
                              ByVal GlobalRules As _GlobalRules)

        frmMain.tmrTrial200.Enabled = True

        Dim GUID As String = GetGUID()
        SyncLock TOQ
            TOQ.Add(
                New sToq(sURL, 0, ToqSE, GUID, 0, sKey, sToqMainType.TypeSearchEngines, GlobalRules, Nothing))
        End SyncLock

        ' Only the copy shown in the queue list is URL-decoded. The TOQ entry keeps the encoded
        ' URL. If decoding fails, the encoded text is shown.
        Try
            sURL = Net.WebUtility.UrlDecode(sURL)
        Catch
        End Try
        frmMain.AddListQueueSub(sURL, 0, ToqSE, GUID)
        frmMain.UpdateStatus1()
    End Sub


    ''' <summary>
    ''' Fills the {KEY} and {START} placeholders in the engine's URL pattern and queues the result.
    ''' This engine starts at 1. The Google, Mail, Yandex and Baidu variants start at 0.
    ''' </summary>
    Public Sub StartAOLSearch(ByVal sPattern As String, ByVal sKey As String, ByVal GlobalRules As _GlobalRules, Optional MaxDepth As Integer = 190)
        ' UrlEncode turns spaces into "+", so the key "john smith" becomes "john+smith" in the
        ' URL. The encoded key is also what gets stored as the TOQ key.
        sKey = System.Net.WebUtility.UrlEncode(sKey)
        Dim sURL As String = Replace(Replace(sPattern, "{KEY}", sKey), "{START}", CStr(1))
        StartSESearch2(sURL, TOQ_Types.TypeSEAOL, sKey, GlobalRules)
    End Sub

    Public Sub StartASKSearch(ByVal sPattern As String, ByVal sKey As String, ByVal GlobalRules As _GlobalRules, Optional MaxDepth As Integer = 20)
        sKey = System.Net.WebUtility.UrlEncode(sKey)
        Dim sURL As String = Replace(Replace(sPattern, "{KEY}", sKey), "{START}", CStr(1))
        StartSESearch2(sURL, TOQ_Types.TypeSEASK, sKey, GlobalRules)

    End Sub
    Public Sub StartBINGSearch(ByVal sPattern As String, ByVal sKey As String, ByVal GlobalRules As _GlobalRules, Optional MaxDepth As Integer = 190)
        sKey = System.Net.WebUtility.UrlEncode(sKey)
        Dim sURL As String = Replace(Replace(sPattern, "{KEY}", sKey), "{START}", CStr(1))
        StartSESearch2(sURL, TOQ_Types.TypeSEBing, sKey, GlobalRules)
    End Sub

    Public Sub StartGoogleSearch(ByVal sPattern As String, ByVal sKey As String, ByVal GlobalRules As _GlobalRules)
        sKey = System.Net.WebUtility.UrlEncode(sKey)
        Dim sURL As String = Replace(Replace(sPattern, "{KEY}", sKey), "{START}", CStr(0))

        StartSESearch2(sURL, TOQ_Types.TypeSEGoogle, sKey, GlobalRules)
    End Sub

    Public Sub StartYahooSearch(ByVal sPattern As String, ByVal sKey As String, ByVal GlobalRules As _GlobalRules)
        sKey = System.Net.WebUtility.UrlEncode(sKey)
        Dim sURL As String = Replace(Replace(sPattern, "{KEY}", sKey), "{START}", CStr(1))
        StartSESearch2(sURL, TOQ_Types.TypeSEYahoo, sKey, GlobalRules)
    End Sub

    Public Sub StartMailRuSearch(ByVal sPattern As String, ByVal sKey As String, ByVal GlobalRules As _GlobalRules, Optional MaxDepth As Integer = 190)
        sKey = System.Net.WebUtility.UrlEncode(sKey)
        Dim sURL As String = Replace(Replace(sPattern, "{KEY}", sKey), "{START}", CStr(0))
        StartSESearch2(sURL, TOQ_Types.TypeSEMailRu, sKey, GlobalRules)
    End Sub

    Public Sub StartRamblerSearch(ByVal sPattern As String, ByVal sKey As String, ByVal GlobalRules As _GlobalRules, Optional MaxDepth As Integer = 19)
        sKey = System.Net.WebUtility.UrlEncode(sKey)

        Dim sURL As String = Replace(Replace(sPattern, "{KEY}", sKey), "{START}", CStr(1))
        StartSESearch2(sURL, TOQ_Types.TypeSERambler, sKey, GlobalRules)
    End Sub

    Public Sub StartYandexSearch(ByVal sPattern As String, ByVal sKey As String, ByVal GlobalRules As _GlobalRules, Optional MaxDepth As Integer = 19)
        sKey = System.Net.WebUtility.UrlEncode(sKey)
        Dim sURL As String = Replace(Replace(sPattern, "{KEY}", sKey), "{START}", CStr(0))

        StartSESearch2(sURL, TOQ_Types.TypeSEYandex, sKey, GlobalRules)

    End Sub

    ''' <summary>
    ''' Queues one URL for every page from 0 to MaxDepth inclusive, so the default of 10 queues 11
    ''' entries. The pattern must already contain the query, because only {PAGE} is replaced.
    ''' </summary>
    Public Sub StartYandexXMLSearch(ByVal sPattern As String, ByVal GlobalRules As _GlobalRules, Optional MaxDepth As Integer = 10)

        For j As Integer = 0 To MaxDepth
            Dim sURL As String = sPattern
            sURL = Replace(sURL, "{PAGE}", CStr(j))
            ' Each page URL is also passed as the key.
            StartSESearch2(sURL, TOQ_Types.TypeSEYandexXML, sURL, GlobalRules)
        Next

    End Sub

    Public Sub StartBaiduSearch(ByVal sPattern As String, ByVal sKey As String, ByVal GlobalRules As _GlobalRules, Optional MaxDepth As Integer = 190)
        sKey = System.Net.WebUtility.UrlEncode(sKey)
        Dim sURL As String = Replace(Replace(sPattern, "{KEY}", sKey), "{START}", CStr(0))
        StartSESearch2(sURL, TOQ_Types.TypeSEBaidu, sKey, GlobalRules)
    End Sub
#End Region


    ''' <summary>
    ''' Converts HTML to plain text by importing it into a Telerik RadDocument with the HTML
    ''' provider, then exporting that document with the text provider.
    ''' </summary>
    Public Function GetPlainTextFromHTML(ByVal HTML As String) As String
        Dim provider As Telerik.WinForms.Documents.FormatProviders.Html.HtmlFormatProvider = New Telerik.WinForms.Documents.FormatProviders.Html.HtmlFormatProvider

        Dim document As Telerik.WinForms.Documents.Model.RadDocument = provider.Import(HTML)

        Dim PdfProvider As Telerik.WinForms.Documents.FormatProviders.Txt.TxtFormatProvider = New Telerik.WinForms.Documents.FormatProviders.Txt.TxtFormatProvider


        Return PdfProvider.Export(document)
    End Function

    ''' <summary>
    ''' Queues the key on every configured engine for the selected country, or on the "Worldwide"
    ''' engines if the country has none. When a ListView is passed, an engine runs only if a checked
    ''' item's ImageKey matches its name.
    ''' </summary>
    Public Sub StartAllSESearchbyCountry(ByVal sKey As String,
                                         ByVal GlobalRules As _GlobalRules, Optional LVSE As ListView = Nothing)
        Dim i As Integer

        ' The array always keeps one empty slot at the end. Each match fills the last slot and
        ' then grows the array by one.
        Dim SESearchArray(0) As _SE

        For i = 0 To EESettings.SE.Count - 1
            If EESettings.SE(i).CountryName = EESettings.ConnectionSettings.CountryName Then
                SESearchArray(UBound(SESearchArray)) = EESettings.SE(i)
                ReDim Preserve SESearchArray(UBound(SESearchArray) + 1)
            End If
        Next

        ' UBound 0 means only the empty slot exists, so no engine matched the country and the
        ' "Worldwide" entries are collected instead.
        If UBound(SESearchArray) = 0 Then
            For i = 0 To EESettings.SE.Count - 1
                If EESettings.SE(i).CountryName = "Worldwide" Then
                    SESearchArray(UBound(SESearchArray)) = EESettings.SE(i)
                    ReDim Preserve SESearchArray(UBound(SESearchArray) + 1)
                End If
            Next
        End If

        ' The loop stops before the trailing empty slot. For example, two matches give UBound 2,
        ' so i runs from 0 to 1.
        For i = 0 To UBound(SESearchArray) - 1
            ' Engine names that no case lists are skipped without queuing anything.
            Select Case SESearchArray(i).EngineName

                Case "Google"
                    If Not LVSE Is Nothing Then
                        For Each LVMember As ListViewItem In LVSE.Items
                            If LVMember.Checked = True Then
                                If LVMember.ImageKey = "Google" Then
                                    StartGoogleSearch(SESearchArray(i).URL, sKey, GlobalRules)
                                    ' Exit For starts an engine entry at most once, even when
                                    ' several checked items share its ImageKey.
                                    Exit For
                                End If
                            End If
                        Next

                    Else
                        StartGoogleSearch(SESearchArray(i).URL, sKey, GlobalRules)
                    End If
                Case "Aol"
                    If Not LVSE Is Nothing Then
                        For Each LVMember As ListViewItem In LVSE.Items
                            If LVMember.Checked = True Then
                                If LVMember.ImageKey = "Aol" Then
                                    StartAOLSearch(SESearchArray(i).URL, sKey, GlobalRules, 190)
                                    Exit For
                                End If
                            End If
                        Next

                    Else
                        StartAOLSearch(SESearchArray(i).URL, sKey, GlobalRules, 190)
                    End If
                Case "Ask"
                    If Not LVSE Is Nothing Then
                        For Each LVMember As ListViewItem In LVSE.Items
                            If LVMember.Checked = True Then
                                If LVMember.ImageKey = "Ask" Then
                                    StartASKSearch(SESearchArray(i).URL, sKey, GlobalRules, 20)
                                    Exit For
                                End If
                            End If
                        Next

                    Else
                        StartASKSearch(SESearchArray(i).URL, sKey, GlobalRules, 20)
                    End If

                Case "Baidu"
                    If Not LVSE Is Nothing Then
                        For Each LVMember As ListViewItem In LVSE.Items
                            If LVMember.Checked = True Then
                                If LVMember.ImageKey = "Baidu" Then
                                    StartBaiduSearch(SESearchArray(i).URL, sKey, GlobalRules, 190)
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        StartBaiduSearch(SESearchArray(i).URL, sKey, GlobalRules, 190)
                    End If
                Case "Go.Mail"
                    If Not LVSE Is Nothing Then
                        For Each LVMember As ListViewItem In LVSE.Items
                            If LVMember.Checked = True Then
                                If LVMember.ImageKey = "Go.Mail" Then
                                    StartMailRuSearch(SESearchArray(i).URL, sKey, GlobalRules, 190)
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        StartMailRuSearch(SESearchArray(i).URL, sKey, GlobalRules, 190)
                    End If
                Case "Rambler"
                    If Not LVSE Is Nothing Then
                        For Each LVMember As ListViewItem In LVSE.Items
                            If LVMember.Checked = True Then
                                If LVMember.ImageKey = "Rambler" Then
                                    StartRamblerSearch(SESearchArray(i).URL, sKey, GlobalRules, 19)
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        StartRamblerSearch(SESearchArray(i).URL, sKey, GlobalRules, 19)
                    End If

                Case "Yandex"
                    If Not LVSE Is Nothing Then
                        For Each LVMember As ListViewItem In LVSE.Items
                            If LVMember.Checked = True Then
                                If LVMember.ImageKey = "Yandex" Then
                                    StartYandexSearch(SESearchArray(i).URL, sKey, GlobalRules, 19)
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        StartYandexSearch(SESearchArray(i).URL, sKey, GlobalRules, 19)
                    End If
                Case "Yahoo"
                    If Not LVSE Is Nothing Then
                        For Each LVMember As ListViewItem In LVSE.Items
                            If LVMember.Checked = True Then
                                If LVMember.ImageKey = "Yahoo" Then
                                    StartYahooSearch(SESearchArray(i).URL, sKey, GlobalRules)
                                    Exit For
                                End If
                            End If
                        Next

                    Else
                        StartYahooSearch(SESearchArray(i).URL, sKey, GlobalRules)
                    End If
                Case "Bing"
                    If Not LVSE Is Nothing Then
                        For Each LVMember As ListViewItem In LVSE.Items
                            If LVMember.Checked = True Then
                                If LVMember.ImageKey = "Bing" Then
                                    StartBINGSearch(SESearchArray(i).URL, sKey, GlobalRules)
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        StartBINGSearch(SESearchArray(i).URL, sKey, GlobalRules)
                    End If

            End Select

        Next
    End Sub

    ''' <summary>
    ''' Limits the search to one site by putting the site: operator in front of the key. For
    ''' example, "example.com" with "contact" searches for "site:example.com contact".
    ''' </summary>
    Public Sub StartAllSESearchbyCountryWebsite(ByVal sWebsite As String, ByVal sKey As String,
                                                ByVal GlobalRules As _GlobalRules, ByVal LVSE As ListView)
        Call StartAllSESearchbyCountry("site:" & sWebsite & " " & sKey, GlobalRules, LVSE)
    End Sub

    ''' <summary>
    ''' Opens the checkout page that matches the current lite license in the default browser. Any
    ''' other license type opens nothing.
    ''' </summary>
    Public Sub GoOpenUpgradeLink()
        Dim UpgradeLiteBusiness As String = "https://store.payproglobal.com/checkout?products[1][id]=45365"
        Dim UpgradeLitePersonal As String = "https://store.payproglobal.com/checkout?products[1][id]=45364"

        Try
            If CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
                System.Diagnostics.Process.Start(UpgradeLitePersonal)

            End If

            If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Then
                System.Diagnostics.Process.Start(UpgradeLiteBusiness)
            End If
        Catch ex As Exception
            ' No browser: the error is shown and nothing else happens.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Decides from the URL alone whether a response is a captcha or block page. The checks are
    ''' case-sensitive.
    ''' </summary>
    Public Function IsCaptcha(ByVal sURL As String) As Boolean
        If sURL.Contains(".oath.") Then Return True
        ' And binds tighter than Or, so this is true for a google URL that has "ipv4" or "ipv6",
        ' or for a google URL that has "sorry/".
        If (sURL.Contains("ipv4") Or sURL.Contains("ipv6")) And sURL.Contains("google") _
        Or (sURL.Contains("sorry/") And sURL.Contains("google")) Then Return True
        ' Yandex URLs count as captcha pages only when they also contain "showcaptcha?".
        If sURL.Contains("yandex") Then
            If sURL.Contains("showcaptcha?") Then Return True
        End If
        Return False
    End Function


End Module
End Namespace
