Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace ZalveNo
''' <summary>
''' Licence kinds met only in checks. LICENSE_TRIAL is the trial licence: the free licence that
''' every user without a key has (its search stops at 200 e-mails, its exports ask for a key).
''' </summary>
Public Enum LICENSE_TYPES
    LICENSE_TRIAL = _LicenseType.TypeTrialLicense
End Enum

''' <summary>
''' The free version as the verifier compares it with CurrentLicense.
''' </summary>
Public Enum _Licence
    FreeVersion = _LicenseType.TypeFreeLicense
End Enum

''' <summary>
''' The feature a user tries that may need a better licence (ShowUpgradeNag's first argument).
''' </summary>
Public Enum EU_TypeUpgradeAttempt
    TypeSendEmails = 100
End Enum

''' <summary>
''' What ShowUpgradeNag asks for: nothing (the feature opens), an upgrade or a registration.
''' </summary>
Public Enum _UpgradeNag
    NoUpgrade = 0
    UpgradeRecommended = 1
    RegistrationReccommended = 2
End Enum

Partial Module Module1

    ''' <summary>
    ''' Base address of the licence status server (key Check and Reset); App.config's
    ''' "StatusServerURL" setting gives it.
    ''' </summary>
    Public StatusServerURL As String = If(Global.System.Configuration.ConfigurationManager.AppSettings("StatusServerURL"), "http://127.0.0.1:5080/")
    ''' <summary>
    ''' The whois server asked first (port 43); App.config's "WhoisServer" setting gives it.
    ''' </summary>
    Public WhoisServer As String = If(Global.System.Configuration.ConfigurationManager.AppSettings("WhoisServer"), "127.0.0.1")

    ''' <summary>
    ''' Downloads sURL with an HttpWebRequest and returns the text, the address the request ended
    ''' at (after redirects), the raw bytes and the proxy used. The proxy comes from GetProxy when
    ''' EESettings.ProxyUseForWebsites is on; cookies from CookiesAndUserAgent. SetUserAgent and
    ''' SetReferer win over the connection settings. GetAsBrowser adds the headers a browser sends.
    ''' With KeepBytesOnly the text is left empty and only sData is filled. Any failure (network,
    ''' HTTP error status, timeout) is thrown to the caller.
    ''' </summary>
    Public Function DownloadURL(ByVal sURL As String, ByVal GetAsBrowser As Boolean, ByVal SetReferer As String, ByVal SetUserAgent As String, ByVal KeepBytesOnly As Boolean) As _DownloadURL
        Dim result As _DownloadURL = Nothing
        Dim request As HttpWebRequest = CType(WebRequest.Create(sURL), HttpWebRequest)
        Dim cs = If(EESettings IsNot Nothing, EESettings.ConnectionSettings, Nothing)

        If EESettings IsNot Nothing AndAlso EESettings.ProxyUseForWebsites Then
            result.Proxy = GetProxy()
            If result.Proxy IsNot Nothing Then request.Proxy = result.Proxy
        End If

        Dim timeoutMs As Integer = 30000
        If cs IsNot Nothing AndAlso cs.TimeOutNum > 0 Then timeoutMs = CInt(cs.TimeOutNum * 1000)
        request.Timeout = timeoutMs
        request.ReadWriteTimeout = timeoutMs
        request.AllowAutoRedirect = (cs Is Nothing OrElse cs.HTTPRedirectCheck)
        request.AutomaticDecompression = DecompressionMethods.GZip Or DecompressionMethods.Deflate

        Dim agent As String = SetUserAgent
        If agent = "" AndAlso cs IsNot Nothing AndAlso cs.UseCustomUserAgent AndAlso cs.UserAgentText <> "" Then agent = cs.UserAgentText
        If agent = "" AndAlso CookiesAndUserAgent IsNot Nothing Then agent = CookiesAndUserAgent.GetUserAgent
        If agent <> "" Then request.UserAgent = agent

        Dim referer As String = SetReferer
        If referer = "" AndAlso cs IsNot Nothing Then referer = cs.RefererText
        If referer <> "" Then request.Referer = referer

        If CookiesAndUserAgent IsNot Nothing Then request.CookieContainer = CookiesAndUserAgent.GetCookiesFromURL(sURL)

        If GetAsBrowser Then
            request.Accept = "text/html,application/xhtml+xml,application/xml;q=0.9,*/*;q=0.8"
            request.Headers.Add("Accept-Language", "en-US,en;q=0.9")
            request.Headers.Add("Upgrade-Insecure-Requests", "1")
        End If

        Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            result.sNewURL = response.ResponseUri.ToString()
            Using ms As New MemoryStream
                Using rs As Stream = response.GetResponseStream()
                    rs.CopyTo(ms)
                End Using
                result.sData = ms.ToArray()
            End Using
            Threading.Interlocked.Increment(ThisMinuteUrlsFound)
            If KeepBytesOnly Then
                result.sText = ""
            Else
                result.sText = DecodePage(result.sData, response.CharacterSet)
            End If
        End Using

        Return result
    End Function

    ''' <summary>
    ''' Decodes a page with the charset of its Content-Type header or, failing that, of a meta
    ''' tag in its first 4 KB; UTF-8 when neither names a known encoding.
    ''' </summary>
    Private Function DecodePage(ByVal data As Byte(), ByVal headerCharset As String) As String
        Dim enc As Encoding = Nothing
        Try
            If headerCharset <> "" Then enc = Encoding.GetEncoding(headerCharset.Trim(""""c))
        Catch ex As Exception
            enc = Nothing
        End Try
        If enc Is Nothing Then
            Dim head As String = Encoding.ASCII.GetString(data, 0, Math.Min(data.Length, 4096))
            Dim m As Match = Regex.Match(head, "<meta[^>]+charset\s*=\s*[""']?([\w\-]+)", RegexOptions.IgnoreCase)
            If m.Success Then
                Try
                    enc = Encoding.GetEncoding(m.Groups(1).Value)
                Catch ex As Exception
                    enc = Nothing
                End Try
            End If
        End If
        If enc Is Nothing Then enc = Encoding.UTF8
        Return enc.GetString(data)
    End Function

    ''' <summary>
    ''' Builds a lookup from text with one entry per line. A line "value|Binary" (or "value|0")
    ''' compares case-sensitively; a bare value, or "value|Text", ignores case. Empty lines and
    ''' repeated values are skipped.
    ''' </summary>
    Public Function GetDict(ByVal sText As String) As Dictionary(Of String, CompareMethod)
        Dim d As New Dictionary(Of String, CompareMethod)
        If sText Is Nothing Then Return d
        For Each rawLine As String In sText.Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
            Dim line As String = rawLine.Trim()
            If line = "" Then Continue For
            Dim mode As CompareMethod = CompareMethod.Text
            Dim bar As Integer = line.LastIndexOf("|"c)
            If bar > 0 Then
                Dim m As String = line.Substring(bar + 1).Trim()
                If m.Equals("Binary", StringComparison.OrdinalIgnoreCase) OrElse m = "0" Then
                    mode = CompareMethod.Binary
                    line = line.Substring(0, bar).Trim()
                ElseIf m.Equals("Text", StringComparison.OrdinalIgnoreCase) OrElse m = "1" Then
                    line = line.Substring(0, bar).Trim()
                End If
            End If
            If line <> "" AndAlso Not d.ContainsKey(line) Then d.Add(line, mode)
        Next
        Return d
    End Function

    ''' <summary>
    ''' The visible text of an HTML page: scripts, styles and comments are dropped, entities are
    ''' decoded and block elements end a line.
    ''' </summary>
    Public Function ConvertToPlainText(ByVal sHTML As String) As String
        If String.IsNullOrEmpty(sHTML) Then Return ""
        Try
            Dim doc As New HtmlAgilityPack.HtmlDocument
            doc.LoadHtml(sHTML)
            Dim drop = doc.DocumentNode.SelectNodes("//script|//style|//comment()")
            If drop IsNot Nothing Then
                For Each n In drop.ToList()
                    n.Remove()
                Next
            End If
            Dim breaks = doc.DocumentNode.SelectNodes("//br|//p|//div|//li|//tr|//h1|//h2|//h3|//h4|//h5|//h6")
            If breaks IsNot Nothing Then
                For Each n In breaks
                    n.AppendChild(doc.CreateTextNode(vbCrLf))
                Next
            End If
            Return WebUtility.HtmlDecode(doc.DocumentNode.InnerText)
        Catch ex As Exception
            Return sHTML
        End Try
    End Function

    ''' <summary>
    ''' Decides what a user with licence Lic gets when opening the feature Attempt: blocked,
    ''' foreign-machine and unregistered keys, and the free licence for sending, are asked to
    ''' register; Lite licences are offered an upgrade; all others open the feature. The free
    ''' licence opens the verifier, which caps it at 100 addresses itself.
    ''' </summary>
    Public Function ShowUpgradeNag(ByVal Attempt As Integer, ByVal Lic As _LicenseType) As _UpgradeNag
        Select Case Lic
            Case _LicenseType.TypeFreeLicense
                If Attempt = EU_TypeUpgradeAttempt.TypeSendEmails Then Return _UpgradeNag.RegistrationReccommended
                Return _UpgradeNag.NoUpgrade
            Case _LicenseType.TypeBlockedKey, _LicenseType.TypeActivatedOnDifferentMachine, _LicenseType.TypeUnregistered
                Return _UpgradeNag.RegistrationReccommended
            Case _LicenseType.TypeLitePersonalLicense, _LicenseType.TypeLiteBusinessLicense
                Return _UpgradeNag.UpgradeRecommended
        End Select
        Return _UpgradeNag.NoUpgrade
    End Function

    ''' <summary>
    ''' Allows one reload of a URL that gave nothing: True (and the URL is remembered in
    ''' URLAttempts) the first time, False after that.
    ''' </summary>
    Public Function CheckReloadAttempts(ByVal sURL As String) As Boolean
        SyncLock URLAttempts
            Return URLAttempts.Add(sURL)
        End SyncLock
    End Function

    ''' <summary>
    ''' How many URLs of the URL's domain have been queued so far (0 for an unknown domain).
    ''' </summary>
    Public Function GetTotalSeenByDomain(ByVal sURL As String) As Long
        Dim key As String = LCase(GetDomainOnlyFromURL(sURL))
        SyncLock Domains
            Dim d As sDomains = Domains.Find(Function(m) m.GetDomain = key)
            If d IsNot Nothing Then Return d.GetTotalSeen
        End SyncLock
        Return 0
    End Function

    ''' <summary>
    ''' True when the user has blocked the URL's domain.
    ''' </summary>
    Public Function CheckDomainBlocked(ByVal sURL As String) As Boolean
        Dim key As String = LCase(GetDomainOnlyFromURL(sURL))
        SyncLock Domains
            Dim d As sDomains = Domains.Find(Function(m) m.GetDomain = key)
            Return d IsNot Nothing AndAlso d.GetIsBlocked
        End SyncLock
    End Function

End Module
End Namespace
