Imports CefSharp
Imports CefSharp.WinForms

Namespace ZalveNo
''' <summary>
''' The Facebook window: a built-in browser (WB1) under an address bar, and the toolbar that opens
''' the search, extraction and graph-search dialogs. The searches open their pages in the browser
''' (GotoURLFB); DoExtraction reads the page the browser holds and queues each profile it links to
''' as a TypeFBNext job (ReadAndProcessFacebook). The browser goes through the proxy of the
''' settings when ProxyUseForBrowser is set. Timer2 watches a page load (stopping it after the
''' time-out of the settings); Timer1 was the scrolling of the page, which needs a script engine
''' the browser has not, so it switches itself off.
''' </summary>
Public Class frmFacebook

    Public FaceBookStopButton As Boolean
    Public NowSearching As Boolean

    Private WithEvents WB1 As ChromiumWebBrowser
    Private _Proxy As Net.WebProxy = Nothing
    Private TimeOutNum As Long

    Private Sub frmFacebook_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Facebook"
        If ToolStrip1.Items.Count = 0 Then
            ToolStrip1.Items.Add("Search", Nothing, Sub() ShowOwned(frmFBSearch))
            ToolStrip1.Items.Add("Extract", Nothing, Sub() ShowOwned(frmFBExtractSettings))
            ToolStrip1.Items.Add("Graph search", Nothing, Sub() ShowOwned(frmFacebook2))
            ToolStrip1.Items.Add("Stop", Nothing, Sub() FaceBookStopButton = True)
        End If

        If Cef.IsInitialized = False Then
            Dim settings As New CefSettings
            settings.CachePath = GetAppDataPath() & "\CEF"
            settings.PersistSessionCookies = True
            settings.UserAgent = "Mozilla/5.0 (Windows NT 10.0; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/63.0.3239.132 Safari/537.36"
            Cef.Initialize(settings)
        End If
        If EESettings.ProxyUseForBrowser Then _Proxy = GetProxy()

        ' The log keeps the bottom of the window, the browser the rest.
        txtLog.Height = 80
        txtLog.Top = ClientSize.Height - txtLog.Height
        txtLog.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' No start page: the browser opens what a search or the address bar asks for.
        WB1 = New ChromiumWebBrowser("")
        WB1.SetBounds(0, txtAddress.Bottom + 4, ClientSize.Width, txtLog.Top - txtAddress.Bottom - 8)
        WB1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Controls.Add(WB1)

        frmNew2.Close()
    End Sub

    Private Sub frmFacebook_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Timer1.Enabled = False
        Timer2.Enabled = False
        If WB1 IsNot Nothing Then WB1.Dispose()
    End Sub

    Private Sub WB1_IsBrowserInitializedChanged(sender As Object, e As IsBrowserInitializedChangedEventArgs) Handles WB1.IsBrowserInitializedChanged
        If e.IsBrowserInitialized AndAlso _Proxy IsNot Nothing Then SetBrowserProxy(WB1, _Proxy)
    End Sub

    Private Sub WB1_AddressChanged(sender As Object, e As AddressChangedEventArgs) Handles WB1.AddressChanged
        If InvokeRequired Then
            Try
                BeginInvoke(New Action(Sub() txtAddress.Text = e.Address))
            Catch
            End Try
            Exit Sub
        End If
        txtAddress.Text = e.Address
    End Sub

    Private Sub txtAddress_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAddress.KeyPress
        If e.KeyChar = vbCr Then
            FaceBookStopButton = False
            GotoURLFB(txtAddress.Text)
            e.Handled = True
        End If
    End Sub

    Private Sub ShowOwned(ByVal f As Form)
        f.Visible = False
        f.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Opens sURL in the browser and notes it in the log.
    ''' </summary>
    Public Sub GotoURLFB(ByVal sURL As String)
        If InvokeRequired Then
            Invoke(New Action(Of String)(AddressOf GotoURLFB), sURL)
            Exit Sub
        End If
        txtAddress.Text = sURL
        txtLog.AppendText(sURL & vbCrLf)
        TimeOutNum = 0
        WB1.Load(sURL)
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Extraction of the open page: every link to a profile of the page's site (profile.php?id=
    ''' or a one-part path such as /jane.doe) is queued once as a TypeFBNext job; NewSearch clears
    ''' the results first. Profiles are read one at a time (ReadAndProcessFacebook), which follows
    ''' their work links to websites when the extraction settings follow external links; with
    ''' OnlyWithEmail or OnlyWithPhone a page adds its contacts only if it has that value. With no
    ''' profile on the page, it says so and returns False, so the caller keeps its dialog open.
    ''' </summary>
    Public Async Function DoExtraction(ByVal NewSearch As Boolean, ByVal OnlyWithEmail As Boolean, ByVal OnlyWithPhone As Boolean) As Task(Of Boolean)
        Dim TotalLinks As Long = 0
        Dim sSource As String = Await WB1.GetSourceAsync()
        Dim pageUri As Uri = Nothing
        Uri.TryCreate(WB1.Address, UriKind.Absolute, pageUri)
        If sSource <> "" AndAlso pageUri IsNot Nothing Then
            If NewSearch Then ClearALL(False)
            Dim GR As New _GlobalRules With {.FBOnlyWithEmail = OnlyWithEmail, .FBOnlyWithPhone = OnlyWithPhone}
            If EESettings.FBExternal Then
                GR.MaxDepth = EESettings.FBMaxDepth
                GR.MaxLinks = EESettings.FBMaxURLs
            Else
                GR.DisableExternal = True
            End If
            Dim doc As New MyHTMLAgilityPackHTMLDocument
            doc.LoadHtml(sSource)
            Dim links = doc.DocumentNode.SelectNodes("//a[@href]")
            If links IsNot Nothing Then
                For Each a As HtmlAgilityPack.HtmlNode In links
                    Dim u As Uri = Nothing
                    If Not Uri.TryCreate(pageUri, Net.WebUtility.HtmlDecode(a.GetAttributeValue("href", "")), u) Then Continue For
                    If u.Host <> pageUri.Host OrElse u.AbsolutePath = pageUri.AbsolutePath Then Continue For
                    Dim sURL As String
                    If u.AbsolutePath = "/profile.php" AndAlso InStr(u.Query, "id=") <> 0 Then
                        sURL = u.GetLeftPart(UriPartial.Path) & "?id=" & GetBetween2(u.Query & "&", "id=", "&")
                    ElseIf u.Segments.Length = 2 AndAlso Not u.AbsolutePath.Contains(".php") Then
                        sURL = u.GetLeftPart(UriPartial.Path)
                    Else
                        Continue For
                    End If
                    If frmMain.CheckSeen(sURL) Then Continue For
                    Dim sGUID As String = GetGUID()
                    SyncLock TOQ
                        TOQ.Add(New sToq(sURL, 0, TOQ_Types.TypeFBNext, sGUID, 0, txtAddress.Text, sToqMainType.TypeFacebook, GR, Nothing))
                    End SyncLock
                    frmMain.AddListQueueSub(sURL, 0, TOQ_Types.TypeFBNext, sGUID)
                    frmMain.DomainsCheck(0, sURL, Nothing, 0, False)
                    TotalLinks += 1
                Next
            End If
            doc.Dispose()
        End If
        txtLog.AppendText(TotalLinks & " profile(s) queued from " & WB1.Address & vbCrLf)
        If TotalLinks = 0 Then
            MsgBox(LCL(402), MsgBoxStyle.Information)
            Return False
        End If
        StopButtonPressed = False
        frmMain.TimerTOQ.Enabled = True
        frmMain.tabControl1.SelectTab(1)
        Return True
    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        TimeOutNum += 1
        If WB1.GetBrowser().IsLoading AndAlso TimeOutNum < EESettings.ConnectionSettings.TimeOutNum Then Exit Sub
        If WB1.GetBrowser().IsLoading Then WB1.GetBrowser().StopLoad()
        Timer2.Enabled = False
    End Sub

End Class
End Namespace
