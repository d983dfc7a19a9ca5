Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports ZalveNo

''' <summary>
''' The extractor's directory and social jobs on this machine only: whois (a listener on
''' 127.0.0.1:43 the test starts), Yelp (a Yelp domain of yelpdomains.dat pointed at a local web
''' site), the semi-automatic mode, the company search and the Facebook / Twitter windows working
''' on local pages.
''' </summary>
<Collection("Extractor")>
Public Class ExtractorSocialTests
    Implements IDisposable

    Public Sub New()
        Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CurrentLicense = _LicenseType.TypeFreeLicense
    End Sub

    ''' <summary>Every value found so far, whether still buffered or already in the results list.</summary>
    Private Shared Function Found() As List(Of String)
        Dim l As New List(Of String)
        SyncLock EmailsBuffer
            l.AddRange(EmailsBuffer.Select(Function(x) x.ColEmail))
        End SyncLock
        SyncLock ListEmailsCacheV2
            l.AddRange(ListEmailsCacheV2.Select(Function(x) x.Subitem0))
        End SyncLock
        ' A list update of any main window moves the buffer into the results (and Emails).
        SyncLock Module1.Emails
            l.AddRange(Module1.Emails.Where(Function(x) x.Contains("@")))
        End SyncLock
        Return l.Distinct().ToList()
    End Function

    ''' <summary>
    ''' A whois server on 127.0.0.1:43 for the given number of queries: each one gets the next reply.
    ''' </summary>
    Private Shared Function WhoisListener(queries As List(Of String), ParamArray replies As String()) As TcpListener
        Dim l As New TcpListener(IPAddress.Loopback, 43)
        l.Start()
        Dim th As New Threading.Thread(
            Sub()
                Try
                    For Each reply In replies
                        Using c = l.AcceptTcpClient()
                            Dim s = c.GetStream()
                            Dim r As New StreamReader(s, Encoding.ASCII)
                            SyncLock queries
                                queries.Add(r.ReadLine())
                            End SyncLock
                            Dim b = Encoding.ASCII.GetBytes(reply)
                            s.Write(b, 0, b.Length)
                        End Using
                    Next
                Catch
                End Try
            End Sub)
        th.IsBackground = True
        th.Start()
        Return l
    End Function

    <Fact>
    Public Sub Whois_MenuOpensTheDomainChecker_QueriesTheServerItRefersTo_AndFindsTheRegistrant()
        Dim queries As New List(Of String)
        Dim listener = WhoisListener(queries,
            "% whois stand-in" & vbCrLf & "refer:        127.0.0.1" & vbCrLf & "domain:       COM" & vbCrLf & vbCrLf,
            "Domain Name: GARDENSHOP.COM" & vbCrLf & vbCrLf & "Registrant Name: Ann Gardener" & vbCrLf &
            "Registrant Street: 1 Elm Road" & vbCrLf & "Registrant City: Springfield" & vbCrLf &
            "Registrant Country: US" & vbCrLf & "Registrant Email: owner@gardenshop.com" & vbCrLf &
            "Admin-Contact: admin@gardenshop.com" & vbCrLf & "Last update of whois database: 2026-12-01T00:00:00Z" & vbCrLf & vbCrLf)
        Dim boxes As New List(Of String)
        Dim modes As String() = Nothing
        Try
            UI.Run(Sub()
                       Dim main = ShownMain()
                       ' Search > Whois search opens the domain checker as a dialog; the UI timer fills
                       ' and runs it.
                       main.WhoisSearchToolStripMenuItem.PerformClick()
                       Assert.Equal({"Accurate Mode", "Fast Mode"}, modes)
                       Assert.Equal(1, main.tabControl1.SelectedIndex)
                       Assert.True(WaitFor(Function() Found().Count >= 2, 30))
                       Assert.Equal({"admin@gardenshop.com", "owner@gardenshop.com"}, Found().OrderBy(Function(s) s))
                       SyncLock EmailsBuffer
                           Dim owner = EmailsBuffer.FirstOrDefault(Function(x) x.ColEmail = "owner@gardenshop.com")
                           If owner IsNot Nothing Then
                               Assert.Equal({"whois://gardenshop.com", "Springfield", "1 Elm Road", "US"}, {owner.ColURL, owner.ColCity, owner.ColStreet, owner.ColCountry})
                           End If
                       End SyncLock
                   End Sub, Sub(f)
                             UI.Boxes(boxes)(f)
                             Dim dlg = TryCast(f, frmDomainChecker)
                             If dlg Is Nothing OrElse Not dlg.Visible OrElse dlg.Tag IsNot Nothing Then Exit Sub
                             dlg.Tag = "done"
                             modes = dlg.cmbCheckMode.Items.Cast(Of String).ToArray()
                             dlg.TextBox1.Text = "www.gardenshop.com" & vbCrLf & vbCrLf
                             dlg.Verify.PerformClick()
                         End Sub, 60)
        Finally
            listener.Stop()
        End Try
        Assert.Equal({"gardenshop.com", "gardenshop.com"}, queries)
    End Sub
    Private Const Filler As String = "<p>Open every day from nine in the morning to late evening.</p>"

    <Fact>
    Public Sub Yelp_SearchesTheLocalDomain_FollowsBusinessesToTheirSites_AndStopsAtNoResults()
        Using site As New LocalWeb
            site.Page = Function(p)
                            If p.StartsWith("/search?") AndAlso p.Contains("start=") Then Return "<html><body><div class=""no-results"">No results</div></body></html>"
                            If p.StartsWith("/search?find_desc=pizza") Then
                                Return "<html><body><div><h3><span><a href=""/biz/luigis"">Luigi's</a></span></h3></div>" &
                                       "<div><h3><span><a href=""/biz/marios"">Mario's</a></span></h3></div><a href=""/about"">About</a></body></html>"
                            End If
                            Select Case p
                                Case "/biz/luigis"
                                    Return "<html><body><h1>Luigi's</h1><a target=""_blank"" role=""link"" href=""/biz_redir?x"">" & site.Host & "/luigis-site</a>" & Filler & "</body></html>"
                                Case "/biz/marios"
                                    Return "<html><body><h1>Mario's</h1><a href=""/biz_redir?url=http%3A%2F%2F" & site.Host & "%2Fmarios-site&amp;s=1"">Website</a>" & Filler & "</body></html>"
                                Case "/luigis-site"
                                    Return "<html><body>Order: <a href=""mailto:orders@luigis-pizza.com"">Luigi</a>" & Filler & "</body></html>"
                                Case "/marios-site"
                                    Return "<html><body>Write to hello@marios-pizza.com today." & Filler & "</body></html>"
                            End Select
                            Return Nothing
                        End Function
            EESettings.Yelp.Add(New sYelp With {.Domain = site.Host, .Language = "en", .Name = "Local Yelp", .Country = "US"})
            Dim boxes As New List(Of String)
            UI.Run(Sub()
                       Dim main = ShownMain()
                       main.MenuYelpSearch.PerformClick()
                       Assert.Equal(1, main.tabControl1.SelectedIndex)
                                              Assert.True(WaitFor(Function() Found().Count >= 2, 40))
                       Assert.Equal({"hello@marios-pizza.com", "orders@luigis-pizza.com"}, Found().OrderBy(Function(x) x))
                   End Sub, Sub(f)
                             UI.Boxes(boxes)(f)
                             Dim dlg = TryCast(f, frmYelp)
                             If dlg Is Nothing OrElse Not dlg.Visible OrElse dlg.Tag IsNot Nothing Then Exit Sub
                             dlg.Tag = "done"
                             dlg.cmbKeys.Text = "pizza"
                             dlg.cmbRegion.SelectedIndex = dlg.cmbRegion.Items.IndexOf("Local Yelp")
                             dlg.cmbCity.Text = "Springfield"
                             dlg.cmbDepth.SelectedIndex = 0
                             dlg.txtMaximumURLs.Text = "100"
                             dlg.OK.PerformClick()
                         End Sub, 60)
            Assert.Empty(boxes)
            SyncLock site.Requests
                Assert.Equal("/search?find_desc=pizza&find_loc=Springfield,%20US", site.Requests(0))
                Assert.Contains("/search?find_desc=pizza&find_loc=Springfield, US&start=10", site.Requests.Select(Function(r) Uri.UnescapeDataString(r)))
                Assert.DoesNotContain("/about", site.Requests)
            End SyncLock
        End Using
    End Sub
    <Fact>
    Public Sub SemiAutomaticMode_OpensALocalPage_AndListsWhatItFound_FromTheMenuAndTheWelcomeWindow()
        Using site As New LocalWeb
            site.Page = Function(p) If(p = "/team", "<html><head><title>Team</title></head><body><p>Ann: <a href=""mailto:ann@bakery.com"">Ann Baker</a>, Bob: bob@bakery.com</p>" & Filler & "</body></html>", Nothing)
            Dim boxes As New List(Of String)
            Dim shown As New List(Of String)
            Dim foundText As String = Nothing, result As String = Nothing
            UI.Run(Sub()
                       Dim main = ShownMain()
                       main.SemiAutomaticModeToolStripMenuItem.PerformClick()
                       Assert.Equal(0, main.tabControl1.SelectedIndex)
                       Assert.Equal({"ann@bakery.com", "bob@bakery.com"}, Found().OrderBy(Function(x) x))
                       ' The welcome window's button opens the same dialog.
                       Dim welcome As New frmNew2
                       Invoke(welcome, "Button12_Click", welcome, EventArgs.Empty)
                   End Sub, Sub(f)
                             UI.Boxes(boxes)(f)
                             Dim dlg = TryCast(f, frmManualParser)
                             If dlg Is Nothing OrElse Not dlg.Visible OrElse dlg.Tag IsNot Nothing Then Exit Sub
                             dlg.Tag = "done"
                             shown.Add(dlg.Text)
                             If shown.Count = 1 Then
                                 dlg.txtURL.Text = site.Host & "/team"
                                 dlg.btnOpen.PerformClick()
                                 foundText = dlg.txtFound.Text
                                 result = dlg.lblResult.Text
                             End If
                             dlg.btnClose.PerformClick()
                         End Sub, 60)
            Assert.Empty(boxes)
            Assert.Equal({"Semi-Automatic Mode", "Semi-Automatic Mode"}, shown)
            Assert.Equal({"ann@bakery.com", "bob@bakery.com"}, Split(foundText.Trim(), vbNewLine).OrderBy(Function(x) x))
            Assert.StartsWith("E-mails: 2,", result)
        End Using
    End Sub

    <Fact>
    Public Sub Captcha_ShowsTheAddress_ContinueLoadsThePageAgain_SkipGivesNothing()
        Using site As New LocalWeb
            site.Page = Function(p) If(p = "/check", "<html><body>Solved: sales@bakery.com</body></html>", Nothing)
            Dim addresses As New List(Of String)
            Dim pressSkip = False
            Dim first As String = Nothing, second As String = "x"
            UI.Run(Sub()
                       ShownMain()
                       first = ShowCaptcha("http://" & site.Host & "/check")
                       Assert.False(frmCaptchaVisible)
                       pressSkip = True
                       second = ShowCaptcha("http://" & site.Host & "/check")
                       EESettings.OtherSettings.SkipAllCaptchaRequests = True
                       Assert.Null(ShowCaptcha("http://" & site.Host & "/check"))
                   End Sub, Sub(f)
                             Dim dlg = TryCast(f, frmCaptcha)
                             If dlg Is Nothing OrElse Not dlg.Visible OrElse dlg.Tag IsNot Nothing Then Exit Sub
                             dlg.Tag = "done"
                             addresses.Add(dlg.txtURL.Text)
                             If pressSkip Then dlg.btnSkip.PerformClick() Else dlg.btnContinue.PerformClick()
                         End Sub, 60)
            Assert.Equal({"http://" & site.Host & "/check", "http://" & site.Host & "/check"}, addresses)
            Assert.Equal("<html><body>Solved: sales@bakery.com</body></html>", first)
            Assert.Equal("", second)
            SyncLock site.Requests
                Assert.Equal(1, site.Requests.Count)
            End SyncLock
        End Using
    End Sub
    <Fact>
    Public Sub CompanySearch_ReadsTheCompaniesOfTheMapsPage_AndCrawlsTheirSitesWithTheCompanyDetails()
        Using site As New LocalWeb
            site.Page = Function(p)
                            If p = "/maps/search/bakery%20Springfield" Then
                                Return "<html><body><div itemscope itemtype=""http://schema.org/Bakery""><h3 itemprop=""name"">Sunrise Bakery</h3>" &
                                       "<a itemprop=""url"" href=""http://" & site.Host & "/sunrise"">Website</a><span itemprop=""telephone"">+1 202 555 0143</span>" &
                                       "<div itemprop=""address"" itemscope itemtype=""http://schema.org/PostalAddress""><span itemprop=""streetAddress"">5 Main St</span>" &
                                       "<span itemprop=""addressLocality"">Springfield</span><span itemprop=""addressCountry"">US</span></div></div>" &
                                       "<div itemscope itemtype=""http://schema.org/Bakery""><h3 itemprop=""name"">Corner Bread</h3><span itemprop=""telephone"">+1 202 555 0178</span></div></body></html>"
                            End If
                            If p = "/sunrise" Then Return "<html><body>Orders: orders@sunrise-bakery.com" & Filler & "</body></html>"
                            Return Nothing
                        End Function
            Dim boxes As New List(Of String)
            Dim title As String = Nothing
            UI.Run(Sub()
                       Dim main = ShownMain()
                       main.MapsSearchURL = "http://" & site.Host & "/maps/search/{KEY}"
                       main.CompanySearchToolStripMenuItem.PerformClick()
                       Assert.Equal(1, main.tabControl1.SelectedIndex)
                       Assert.True(WaitFor(Function() Found().Contains("orders@sunrise-bakery.com"), 40))
                       ' The company without a website is listed by its phone (kept by its digits).
                       Assert.True(WaitFor(Function() Module1.Emails.Contains("12025550178") OrElse EmailsBuffer.ToList().Any(Function(x) x.ColType = 2), 10))
                       ' The details, while the rows are still in the buffer.
                       SyncLock EmailsBuffer
                           Dim o = EmailsBuffer.FirstOrDefault(Function(x) x.ColEmail = "orders@sunrise-bakery.com")
                           If o IsNot Nothing Then
                               Assert.Equal({"Sunrise Bakery", "5 Main St", "Springfield", "US", "Bakery", "+1 202 555 0143", "http://" & site.Host & "/sunrise"},
                                            {o.ColName, o.ColStreet, o.ColCity, o.ColCountry, o.ColCategory, o.ColPhone, o.ColURL})
                           End If
                           Dim c = EmailsBuffer.FirstOrDefault(Function(x) x.ColType = 2)
                           If c IsNot Nothing Then Assert.Equal({"+1 202 555 0178", "Corner Bread"}, {c.ColEmail, c.ColName})
                       End SyncLock
                   End Sub, Sub(f)
                             UI.Boxes(boxes)(f)
                             Dim dlg = TryCast(f, frmMapsExtractor)
                             If dlg Is Nothing OrElse Not dlg.Visible OrElse dlg.Tag IsNot Nothing Then Exit Sub
                             dlg.Tag = "done"
                             title = dlg.Text
                             dlg.txtKeywords.Text = "bakery"
                             dlg.txtLocation.Text = "Springfield"
                             dlg.OK.PerformClick()
                         End Sub, 60)
            Assert.Empty(boxes)
            Assert.Equal("Company search", title)
        End Using
    End Sub

    <Fact>
    Public Sub ParseGoogleMapsPage_TakesEachCompanyWithAName_ContentAttributesFirst()
        Dim m As New frmMain
        Dim l = m.ParseGoogleMapsPage("<div itemscope itemtype=""https://schema.org/Dentist""><meta itemprop=""name"" content=""Dr. Smile &amp; Co""><a itemprop=""url"" href=""smile.example"">x</a></div>" &
                                      "<div itemscope itemtype=""https://schema.org/Store""><span itemprop=""telephone"">555</span></div><p>no company</p>")
        Assert.Single(l)
        Assert.Equal({"Dr. Smile & Co", "smile.example", "Dentist", "", ""}, {l(0).Name, l(0).Website, l(0).Category, l(0).Phone, l(0).City})
        Assert.Empty(m.ParseGoogleMapsPage("<html><body>Nothing here</body></html>"))
        m.Dispose()
    End Sub
    ''' <summary>Points the program's proxy (for websites and the built-in browser) at the local site.</summary>
    Private Shared Sub UseProxy(site As LocalWeb)
        EESettings.Proxy = New List(Of _Proxies) From {New _Proxies With {.Address = "127.0.0.1", .Port = site.Host.Split(":"c)(1), .Login = "", .Password = ""}}
        EESettings.ProxyUseForWebsites = True
        EESettings.ProxyUseForBrowser = True
    End Sub

    ''' <summary>The page the built-in browser (CefSharp stand-in) of a window holds, "" while it loads.</summary>
    Private Shared Function BrowserPage(f As Form) As String
        Dim wb = CType(f.GetType().GetProperty("WB1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), CefSharp.WinForms.ChromiumWebBrowser)
        If wb Is Nothing OrElse wb.GetBrowser().IsLoading Then Return ""
        Return wb.GetSourceAsync().Result
    End Function

    <Fact>
    Public Sub Twitter_TheBrowserGoesThroughTheProxy_ExtractionQueuesTheUsersOfThePage_ProfilesLeadToSites()
        Using site As New LocalWeb
            site.Page = Function(p)
                            Select Case p
                                Case "http://twitter.com/"
                                    Return "<html><body>Home of the stand-in</body></html>"
                                Case "http://twitter.com/search?q=bakers&f=user"
                                    Return "<html><body><div data-testid=""UserCell""><a href=""/annbakes"">Ann</a></div><div data-testid=""UserCell""><a href=""https://other.example/"">x</a></div></body></html>"
                                Case "/annbakes"
                                    Return "<html><body><a data-testid=""UserUrl"" href=""/r""><span>" & site.Host & "/ann-site</span></a>" &
                                           "<div class=""ProfileHeaderCard-location ""><span>pin</span><span>Springfield</span></div>" & Filler & "</body></html>"
                                Case "/ann-site"
                                    Return "<html><body>Cakes to order: ann@annbakes.com" & Filler & "</body></html>"
                            End Select
                            Return Nothing
                        End Function
            UseProxy(site)
            Dim boxes As New List(Of String)
            Dim stage = 0
            UI.Run(Sub()
                       Dim main = ShownMain()
                       main.MenuTwitterSearch.PerformClick()
                       Assert.Equal(4, stage)
                       ' The user's profile is asked at the https address, which the local proxy
                       ' refuses; the same profile served here shows the profile branch.
                       Assert.True(WaitFor(Function() ListQueueCacheV2.Any(Function(r) r.Subitem1 = "https://mobile.twitter.com/annbakes" AndAlso r.ImageIndex = 2), 30))
                       Dim g = GetGUID()
                       SyncLock TOQ
                           TOQ.Add(New sToq("http://" & site.Host & "/annbakes", 0, TOQ_Types.TypeTWNext, g, 0, "bakers", sToqMainType.TypeTwitter, New _GlobalRules With {.MaxDepth = 0, .MaxLinks = -1}, Nothing))
                       End SyncLock
                       main.AddListQueueSub("http://" & site.Host & "/annbakes", 0, TOQ_Types.TypeTWNext, g)
                       Assert.True(WaitFor(Function() Found().Contains("ann@annbakes.com"), 30))
                   End Sub, Sub(f)
                             UI.Boxes(boxes)(f)
                             If TypeOf f Is frmTwitter AndAlso f.Visible Then
                                 Dim tw = CType(f, frmTwitter)
                                 Dim page = BrowserPage(tw)
                                 If stage = 0 AndAlso page.Contains("Home of the stand-in") Then
                                     stage = 1
                                     tw.WBAddress.Text = "http://twitter.com/search?q=bakers&f=user"
                                     Invoke(tw, "WBAddress_KeyPress", tw.WBAddress, New KeyPressEventArgs(ChrW(13)))
                                 ElseIf stage = 1 AndAlso page.Contains("UserCell") Then
                                     stage = 2
                                     tw.BeginInvoke(Sub() tw.StartExtraction.PerformClick())
                                 ElseIf stage = 3 AndAlso tw.Enabled Then
                                     ' The extraction closes the window; Mono ignores a close of a
                                     ' window disabled under a dialog, so the user closes it.
                                     stage = 4
                                     tw.Close()
                                 End If
                             End If
                             Dim dlg = TryCast(f, frmTWExtractSettings)
                             If dlg IsNot Nothing AndAlso dlg.Visible AndAlso stage = 2 Then
                                 stage = 3
                                 dlg.OK.PerformClick()
                             End If
                         End Sub, 90)
            Assert.Empty(boxes)
            SyncLock site.Requests
                Assert.Contains("http://twitter.com/", site.Requests)
                Assert.Contains("http://twitter.com/search?q=bakers&f=user", site.Requests)
                Assert.Contains("mobile.twitter.com:443", site.Requests)
            End SyncLock
        End Using
    End Sub
    <Fact>
    Public Sub Facebook_TheBrowserGoesThroughTheProxy_ExtractionQueuesTheProfilesOfThePage_WorkLinksLeadToSites()
        Using site As New LocalWeb
            site.Page = Function(p)
                            Select Case p
                                Case "http://www.facebook.com/search/people/?q=baker"
                                    Return "<html><body><div role=""article""><a href=""/jane.baker"">Jane</a></div>" &
                                           "<div role=""article""><a href=""http://www.facebook.com/profile.php?id=1001&amp;ref=br"">Joe</a></div>" &
                                           "<a href=""/groups/bakers/"">Group</a><a href=""/help.php"">Help</a><a href=""http://other.example/x"">x</a></body></html>"
                                Case "http://www.facebook.com/jane.baker"
                                    Return "<html><head><script type=""application/ld+json"">{""@type"":""Person"",""name"":""Jane Baker"",""address"":{""addressLocality"":""Springfield""}}</script></head>" &
                                           "<body><div data-pnref=""work""><ul><li><div><div><a href=""http://" & site.Host & "/jane-site"">Jane's Bakery</a></div></div></li></ul></div>" & Filler & "</body></html>"
                                Case "http://www.facebook.com/profile.php?id=1001"
                                    Return "<html><body>Joe <a href=""tel:+15551234567"">Call</a>" & Filler & "</body></html>"
                                Case "/jane-site"
                                    Return "<html><body>Bread orders: jane@janes-bakery.com" & Filler & "</body></html>"
                            End Select
                            Return Nothing
                        End Function
            UseProxy(site)
            EESettings.FBExternal = True
            EESettings.FBMaxDepth = 0
            EESettings.FBMaxURLs = -1
            EESettings.OtherSettings.ExtractPhones = True
            Dim boxes As New List(Of String)
            Dim stage = 0
            Dim extracted As Task(Of Boolean) = Nothing
            UI.Run(Sub()
                       Dim main = ShownMain()
                       main.MenuFacebookSearch.PerformClick()
                       Assert.Equal(2, stage)
                       Assert.True(extracted.Result)
                       Dim profiles = {"http://www.facebook.com/jane.baker", "http://www.facebook.com/profile.php?id=1001"}
                       Assert.True(WaitFor(Function() ListQueueCacheV2.Where(Function(r) r.Subitem1.Contains("facebook")).Count() = 2, 20))
                       Assert.Equal(profiles, ListQueueCacheV2.Select(Function(r) r.Subitem1).Where(Function(u) u.Contains("facebook")))
                       Assert.True(WaitFor(Function() Found().Contains("jane@janes-bakery.com"), 40))
                       ' Only with e-mail: Joe's profile gives a phone and no e-mail, so nothing.
                       Assert.True(WaitFor(Function() Threads.Count = 0 AndAlso TOQ.Count = 0, 20))
                       Assert.Equal({"jane@janes-bakery.com"}, Found())
                   End Sub, Sub(f)
                             UI.Boxes(boxes)(f)
                             Dim fb = TryCast(f, frmFacebook)
                             If fb Is Nothing OrElse Not fb.Visible Then Exit Sub
                             Dim page = BrowserPage(fb)
                             If stage = 0 Then
                                 stage = 1
                                 fb.txtAddress.Text = "http://www.facebook.com/search/people/?q=baker"
                                 Invoke(fb, "txtAddress_KeyPress", fb.txtAddress, New KeyPressEventArgs(ChrW(13)))
                             ElseIf stage = 1 AndAlso page.Contains("jane.baker") Then
                                 stage = 2
                                 extracted = fb.DoExtraction(True, True, False)
                                 fb.Close()
                             End If
                         End Sub, 90)
            Assert.Empty(boxes)
            SyncLock site.Requests
                ' The window opens no start page; the browser asked the search through the proxy.
                Assert.Equal("http://www.facebook.com/search/people/?q=baker", site.Requests(0))
            End SyncLock
        End Using
    End Sub
    <Fact>
    Public Sub FacebookAndTwitterWindows_OpenTheirDialogs_AndTheNotification()
        Using site As New LocalWeb
            site.Page = Function(p) If(p = "http://twitter.com/", "<html><body>Home</body></html>", Nothing)
            UseProxy(site)
            Dim opened As New List(Of String)
            Dim boxes As New List(Of String)
            Dim clicked = 0
            UI.Run(Sub()
                       Dim main = ShownMain()
                       main.MenuFacebookSearch.PerformClick()
                       main.MenuTwitterSearch.PerformClick()
                   End Sub, Sub(f)
                             UI.Boxes(boxes)(f)
                             If Not f.Visible OrElse f.Tag IsNot Nothing Then Exit Sub
                             Select Case True
                                 Case TypeOf f Is frmFBSearch, TypeOf f Is frmFBExtractSettings, TypeOf f Is frmFacebook2, TypeOf f Is frmTWSearch, TypeOf f Is frmNotification
                                     f.Tag = "seen"
                                     opened.Add(f.Name)
                                     f.Close()
                                 Case TypeOf f Is frmFacebook
                                     Dim fb = CType(f, frmFacebook)
                                     If Not fb.Enabled Then Exit Sub
                                     If clicked < 3 Then
                                         Dim i = clicked
                                         clicked += 1
                                         fb.BeginInvoke(Sub() fb.ToolStrip1.Items(i).PerformClick())
                                     Else
                                         f.Tag = "seen"
                                         f.Close()
                                     End If
                                 Case TypeOf f Is frmTwitter
                                     Dim tw = CType(f, frmTwitter)
                                     If Not tw.Enabled Then Exit Sub
                                     If clicked = 3 Then
                                         clicked += 1
                                         tw.BeginInvoke(Sub() tw.Search_Twitter.PerformClick())
                                     ElseIf clicked = 4 AndAlso opened.Contains("frmTWSearch") Then
                                         clicked += 1
                                         tw.BeginInvoke(Sub() tw.Get_Help.PerformClick())
                                     ElseIf clicked = 5 AndAlso opened.Contains("frmNotification") Then
                                         f.Tag = "seen"
                                         f.Close()
                                     End If
                             End Select
                         End Sub, 60)
            Assert.Empty(boxes)
            Assert.Equal({"frmFBSearch", "frmFBExtractSettings", "frmFacebook2", "frmTWSearch", "frmNotification"}, opened)
        End Using
    End Sub
    <Fact>
    Public Sub LiteLicence_YelpFacebookTwitterAndCompanySearch_OnlyOfferTheUpgrade()
        Dim boxes As New List(Of String)
        Dim opened As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   CurrentLicense = _LicenseType.TypeLitePersonalLicense
                   main.MenuSearchYelp1()
                   main.MenuSearchFacebook()
                   main.MenuSearchTwitter()
                   main.MenuCompanySearchClick()
               End Sub, Sub(f)
                         UI.Boxes(boxes, DialogResult.No)(f)
                         If UI.BoxText(f) Is Nothing AndAlso Not TypeOf f Is frmMain AndAlso f.Visible Then
                             opened.Add(f.Name)
                             f.Close()
                         End If
                     End Sub, 60)
        Assert.Equal(Enumerable.Repeat(LCL(425), 4), boxes)
        Assert.Empty(opened)
    End Sub
End Class
