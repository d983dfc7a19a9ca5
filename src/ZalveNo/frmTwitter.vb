Imports CefSharp
Imports CefSharp.WinForms

Namespace ZalveNo
Public Class frmTwitter
    Public TimeOutNum As Long

    Public NowSearching As Boolean
    Private WithEvents WB1 As ChromiumWebBrowser
    Public WBDocument1 As String

    Private PrevLen As Long
    Private Delegate Sub DoExtractionDelegate(GR As _GlobalRules)
    Private Delegate Sub DoTimerTickDelegate()
    Private Delegate Sub GotoURLDelegate(sURL As String)
    Private Delegate Sub WB1_LoadingStateChangedDelegate(sender As Object, e As LoadingStateChangedEventArgs)
    Private Delegate Sub WB1_AddressChanged_Delegate(sender As Object, e As AddressChangedEventArgs)

    Public NoDouble As Boolean
    Public TwitterStopButton As Boolean

    Private _Proxy As Net.WebProxy = Nothing

#Region "Browser initializtion"
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles Search_Twitter.Click
        TwitterStopButton = False
        frmTWSearch.Visible = False
        frmTWSearch.ShowDialog(Me)
    End Sub

    Private Sub frmTwitter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim settings As CefSettings
        If CookiesAndUserAgent Is Nothing OrElse CookiesAndUserAgent.GetCefSharpSettings Is Nothing Then
            settings = New CefSharp.CefSettings()
            settings.CachePath = GetAppDataPath() & "\CEF"
            settings.PersistSessionCookies = True
            settings.PersistUserPreferences = False
            settings.UserAgent = "Mozilla/5.0 (Windows NT 10.0; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/63.0.3239.132 Safari/537.36"
        Else
            settings = CookiesAndUserAgent.GetCefSharpSettings
        End If
        If Cef.IsInitialized = False Then Cef.Initialize(settings)

        WB1 = New ChromiumWebBrowser("http://twitter.com")

        If EESettings.ProxyUseForBrowser Then
            _Proxy = GetProxy()
        End If

        If _Proxy IsNot Nothing Then
            WB1.RequestHandler = New _requestHandler(TryCast(_Proxy?.Credentials, Net.NetworkCredential))
        End If

        Me.Controls.Add(WB1)
        WB1.Dock = DockStyle.None
        WB1.Visible = True
        Call ResizeWB()
        Timer2.Enabled = True

        Me.Text = LCL(120)
        Go_Back.Text = LCL(13)
        Go_Forward.Text = LCL(14)
        Refresh1.Text = LCL(15)
        Stop1.Text = LCL(16)
        Go_Home.Text = LCL(17)
        Search_Twitter.Text = LCL(119)
        StartExtraction.Text = LCL(323)
        ToolStripButton2.Text = LCL(340)

        frmNew2.Close()
    End Sub

    Private Sub frmTwitter_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Call StopSearch()
        WB1.Dispose()
        Me.Dispose()
    End Sub

    Public Sub GotoURLTW(sURL As String)
        'Sub to navigate to a specific url
        TimeOutNum = 0
        WB1.Load(sURL)
        Timer2.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        DoTimerTick()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Try
            If TimeOutNum >= EESettings.ConnectionSettings.TimeOutNum Then
                WB1.GetBrowser.StopLoad()
            Else
                If WB1.GetBrowser().IsLoading Then
                    Exit Sub
                End If
            End If
            Timer2.Enabled = False
            Call ExecuteEndProcess()
        Catch : End Try
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Go_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Go_Back.Click
        TwitterStopButton = False
        WB1.GetBrowser().GoBack()
    End Sub

    Private Sub Go_Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Go_Forward.Click
        TwitterStopButton = False
        WB1.GetBrowser().GoForward()
    End Sub

    Private Sub Refresh1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Refresh1.Click
        TwitterStopButton = False
        WB1.GetBrowser().Reload()
    End Sub

    Private Sub Stop1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stop1.Click
        WB1.GetBrowser().StopLoad()
        TwitterStopButton = True
    End Sub

    Sub StopSearch()
    End Sub

    Private Sub Go_Home_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Go_Home.Click
        TwitterStopButton = False
        WB1.Load("http://twitter.com")
    End Sub

    Private Sub frmTwitter_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            Call ResizeWB()
        Catch ex As Exception
        End Try
    End Sub

    Sub ResizeWB()
        If WB1 Is Nothing Then Exit Sub
        Try
            WB1.Top = ToolStrip1.Top + ToolStrip1.Height
            WB1.Left = ToolStrip1.Left
            WB1.Width = Me.Width - WB1.Left - 20
            WB1.Height = Me.Height - ToolStrip1.Top - ToolStrip1.Height - 50
        Catch : End Try
    End Sub

    Private Sub StartExtraction_Click(sender As Object, e As EventArgs) Handles StartExtraction.Click
        TwitterStopButton = False
        frmTWExtractSettings.ShowDialog(Me)
    End Sub

    Private Sub Get_Help_Click(sender As Object, e As EventArgs) Handles Get_Help.Click
        ShowNotification(1, Me)
    End Sub

    Private Sub tmrInterface_Tick(sender As Object, e As EventArgs) Handles tmrInterface.Tick
        If NowSearching = False Then
            Go_Back.Enabled = True
            Go_Forward.Enabled = True
            Refresh1.Enabled = True
            Stop1.Enabled = False
            Go_Home.Enabled = True
            Search_Twitter.Enabled = True
            StartExtraction.Enabled = True
            WBAddress.Enabled = True
            ToolStripButton2.Enabled = True
        Else
            Go_Back.Enabled = False
            Go_Forward.Enabled = False
            Refresh1.Enabled = False
            Stop1.Enabled = True
            Go_Home.Enabled = False
            Search_Twitter.Enabled = False
            StartExtraction.Enabled = False
            WBAddress.Enabled = False
            ToolStripButton2.Enabled = False
        End If
    End Sub

    Private Sub WBAddress_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WBAddress.KeyPress
        If e.KeyChar = vbCr Then
            TwitterStopButton = False
            WB1.Load(WBAddress.Text)
        End If
    End Sub

    Private Sub WB1_AddressChanged(sender As Object, e As AddressChangedEventArgs) Handles WB1.AddressChanged
        If Me.InvokeRequired = False Then
            WBAddress.Text = e.Address
            Exit Sub
        End If
        Try
            Me.Invoke(New WB1_AddressChanged_Delegate(AddressOf WB1_AddressChanged), sender, e)
        Catch : End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        PrevLen = 0
        TwitterStopButton = False
        Timer1.Enabled = True
    End Sub

    Private Class _requestHandler
        Inherits Handler.DefaultRequestHandler

        Private _credential As Net.NetworkCredential

        Public Sub New(Optional ByVal credential As Net.NetworkCredential = Nothing)
            _credential = credential
        End Sub

        Public Overrides Function GetAuthCredentials(browserControl As IWebBrowser, browser As IBrowser, frame As IFrame, isProxy As Boolean, host As String, port As Integer, realm As String, scheme As String, callback As IAuthCallback) As Boolean
            If isProxy Then
                If _credential Is Nothing Then
                    MsgBox("Proxy Credentials is null", MsgBoxStyle.Exclamation)
                    Return False
                Else
                    callback.Continue(_credential.UserName, _credential.Password)
                    Return True
                End If
            End If

            Return False
        End Function
    End Class

    Private Sub WB1_IsBrowserInitializedChanged(sender As Object, e As IsBrowserInitializedChangedEventArgs) Handles WB1.IsBrowserInitializedChanged
        If e.IsBrowserInitialized AndAlso _Proxy IsNot Nothing Then SetBrowserProxy(WB1, _Proxy)
    End Sub
#End Region

#Region "Extract from Twitter"
    Async Function DoExtraction(ByVal GR As _GlobalRules) As Task(Of Boolean)
        Dim TotalLinks As Long = 0
        Dim ProcessedLinks As Long = 0

        Try
            Dim str As String = Await WB1.GetSourceAsync
            Dim LinksList As New List(Of String)

            Dim doc As New MyHTMLAgilityPackHTMLDocument()
            doc.LoadHtml(str)

            If doc.DocumentNode.SelectNodes("//div[@data-testid='UserCell'] | //div[@role='button']") Is Nothing Then GoTo Done

            For Each link As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes("//div[@data-testid='UserCell'] | //div[@role='button']")

                Dim sres As String = link.InnerHtml.ToString
                Dim x1 As Integer
                Dim x2 As Integer
                Dim sURL As String
                x1 = InStr(sres, "href=")
                If x1 = 0 Then GoTo NextOne
                x2 = InStr(x1 + 6, sres, Chr(34), CompareMethod.Text)
                If x2 = 0 Then GoTo NextOne
                sURL = Mid(sres, x1 + 6, x2 - x1 - 6)
                If sURL.StartsWith("/") = False Then GoTo NextOne
                sURL = System.Net.WebUtility.UrlDecode(sURL)
                sURL = "https://mobile.twitter.com" & sURL
                If frmMain.CheckSeen(sURL) Then GoTo NextOne

                Dim myCookies As New Net.CookieContainer
                Try
                    myCookies = Await GetChromeTwitterCookies()
                Catch ex As Net.CookieException
                End Try

                Dim sGUID As String = GetGUID()
                SyncLock TOQ
                    TOQ.Add(New sToq(sURL, 0, TOQ_Types.TypeTWNext, sGUID, 0, WBAddress.Text, sToqMainType.TypeTwitter, GR, Nothing))
                    TotalLinks = TotalLinks + 1
                    ProcessedLinks = ProcessedLinks + 1
                End SyncLock
                frmMain.AddListQueueSub(sURL, 0, TOQ_Types.TypeTWNext, sGUID)
                frmMain.DomainsCheck(0, sURL, Nothing, 0, False)
NextOne:
            Next
Done:
            NowSearching = False
            ProcessedCounter = ProcessedCounter + 1
            doc.Dispose()
            doc = Nothing
            frmMain.TWNowProcessing = False
        Catch ex As Exception
            ProcessedCounter = ProcessedCounter + 1
            frmMain.DomainsCheck(1, WBAddress.Text, Nothing, 0, False)
        End Try

        If TotalLinks = 0 Then
            MsgBox(LCL(402), MsgBoxStyle.Information)
            Return False
        End If

        Me.Close()

        Return True
    End Function
    Private Async Sub DoTimerTick()
        Try
            If WB1.GetBrowser().IsLoading Then Exit Sub
            Dim str As String = Await WB1.GetSourceAsync()
            Dim NewLen As Long
            NewLen = Len(str)
            If TwitterStopButton OrElse PrevLen = NewLen Then
                NowSearching = False
                Timer1.Enabled = False
                MsgBox(LCL(333), MsgBoxStyle.Information)
            Else
                NowSearching = True
                PrevLen = Len(str)
                WB1.ExecuteScriptAsync("{window.scrollBy(0,100000);}")
            End If
        Catch
        End Try
    End Sub

    Private Async Sub ExecuteEndProcess()
        Dim Source1 As String
        Source1 = Await WB1.GetSourceAsync()
        Dim x1 As Long
        x1 = InStr(Source1, "StaticLoggedOutHomePage-login")
        If x1 Then
            ShowNotification(1, Me)
        End If
    End Sub

    Async Function GetChromeTwitterCookies() As Task(Of Net.CookieContainer)
        'Return cookies
        Dim Cookies = Await WB1.GetBrowser().GetHost().RequestContext.GetAllCookiesAsync()

        Dim myContainer As New Net.CookieContainer

        For Each cook In Cookies
            If CookieBuilders.BuildCodeCookie(cook, "twitter.com") IsNot Nothing Then
                myContainer.Add(CookieBuilders.BuildCodeCookie(cook, "twitter.com"))
            End If
        Next

        Return myContainer
    End Function

    Private Async Sub Button1_Click(sender As Object, e As EventArgs)
        Dim Source As String = Await WB1.GetSourceAsync
        MsgBox(SearchEmails(Source, TOQ_Types.TypeFile, "", "", "", Nothing, False, Nothing).TotalEmails)
    End Sub
#End Region
End Class
End Namespace
