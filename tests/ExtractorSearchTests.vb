Imports System.IO
Imports System.Reflection
Imports ZalveNo

''' <summary>
''' The extractor's search jobs through the main window's own menus and queue: a website crawl
''' (frmWWWSearch), a search-engine search (frmSESearch) answered through the program's proxy
''' setting, a search by a list of URLs (frmSearchByList), stop and resume, and the queue's list of
''' links. Every page comes from a small HTTP server on 127.0.0.1 that is also the proxy.
''' </summary>
<Collection("Extractor")>
Public Class ExtractorSearchTests
    Implements IDisposable

    Private ReadOnly Temp As String = Path.Combine(Path.GetTempPath(), "zs-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Web As New LocalWeb

    Public Sub New()
        Directory.CreateDirectory(Temp)
        Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Web.Dispose()
        StopButtonPressed = False
        Try
            Directory.Delete(Temp, True)
        Catch
        End Try
    End Sub

    Private Shared Function Page(text As String, ParamArray links As String()) As String
        Return "<html><head><title>Shop</title></head><body><p>" & text & "</p>" & String.Join("", links.Select(Function(l) "<a href=""" & l & """>link</a> ")) & "</body></html>"
    End Function

    ''' <summary>No job queued or running: the search has ended.</summary>
    Private Shared Function Idle() As Boolean
        SyncLock TOQ
            If TOQ.Count > 0 Then Return False
        End SyncLock
        Return Threads.Count = 0 AndAlso ThreadsSE.Count = 0
    End Function

    ''' <summary>Waits for the search to end and the list update to move the found contacts to the results.</summary>
    Private Shared Function Results(main As frmMain) As List(Of String)
        Assert.True(WaitFor(AddressOf Idle, 60), "the search did not end")
        ' The list update moves the found contacts to the results (again if more arrive meanwhile).
        Dim drain = main.DoListEmailsUpdate(0)
        WaitFor(Function()
                    If drain.IsCompleted AndAlso EmailsBuffer.Count > 0 Then drain = main.DoListEmailsUpdate(0)
                    Return drain.IsCompleted AndAlso EmailsBuffer.Count = 0 AndAlso ListEmailsCacheV2.Count >= Module1.Emails.Count
                End Function, 10)
        SyncLock ListEmailsCacheV2
            Return ListEmailsCacheV2.Select(Function(r) r.Subitem0).OrderBy(Function(s) s).ToList()
        End SyncLock
    End Function

    ''' <summary>
    ''' The site: home links to a (twice), b, an image, another host and a page there that names
    ''' this site; a links to c and back home.
    ''' </summary>
    Private Sub ServeSite()
        Web.Pages("/") = Page("Welcome. Write to info@garden-shop.com.", "/a.html", "a.html", "/b.html", "/logo.webp", "http://localhost:" & Web.Port & "/other.html", "http://localhost:" & Web.Port & "/check?uri=" & Web.Base)
        Web.Pages("/a.html") = Page("Sales: sales@garden-shop.com, call +1 (212) 555-0147.", "/c.html", "/")
        Web.Pages("/b.html") = Page("Support: support@garden-shop.com or info@garden-shop.com.")
        Web.Pages("/c.html") = Page("Deep page: deep@garden-shop.com.")
        Web.Pages("/other.html") = Page("Other host: other@elsewhere.org.")
    End Sub

    ''' <summary>Opens a dialog through a menu item and fills it when it shows (ShowDialog waits).</summary>
    Private Shared Sub OpenDialog(Of T As Form)(item As ToolStripMenuItem, fill As Action(Of T))
        Dim done = False
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing OrElse done Then Exit Sub
                                done = True
                                tm.Stop()
                                fill(f)
                            End Sub
        tm.Start()
        item.PerformClick()
        tm.Stop()
        Assert.True(done, GetType(T).Name & " did not show")
    End Sub

    <Fact>
    Public Sub WebsiteCrawl_FollowsTheSitesLinks_AndFindsEveryAddress()
        ServeSite()
        Dim boxes As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   OpenDialog(Of frmWWWSearch)(main.MenuFolderSearch, Sub(d)
                                                                          d.txtURL.Text = Web.Base
                                                                          ' No limits: the whole site.
                                                                          d.numDepth.Value = 0
                                                                          d.numMaxLinks.Value = 0
                                                                          d.btnOK.PerformClick()
                                                                      End Sub)
                   Dim found = Results(main)
                   Assert.Equal({"deep@garden-shop.com", "info@garden-shop.com", "sales@garden-shop.com", "support@garden-shop.com"}, found.Where(Function(s) s.Contains("@")))
                   ' Every page of the site once: a page linked twice is read once; the image and the other host are never asked.
                   Assert.Equal({"/", "/a.html", "/b.html", "/c.html"}, Web.Requests.OrderBy(Function(s) s))
                   ' The queue shows each page read.
                   Assert.Equal(4, ListQueueCacheV2.Where(Function(r) r.Subitem1.StartsWith(Web.Base)).Count() + QueueBuffer2.Where(Function(q) q.Subitem1.StartsWith(Web.Base)).Count())
                   ' The end of the run brings the Log tab's charts up to date: totals and pages per minute.
                   Assert.True(WaitFor(Function() main.ChartUrls.Series(0).Points.Any(Function(p) p.Label = "Urls Processed: 4"), 10))
                   Assert.Equal(4, main.ChartEmailsUrlsThreads.Series(1).Points.Sum(Function(p) p.YValue))
               End Sub, UI.Boxes(boxes), 120)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub CrawlRules_DepthOne_ReadsTheStartPageAndItsLinksOnly()
        ServeSite()
        UI.Run(Sub()
                   Dim main = ShownMain()
                   OpenDialog(Of frmWWWSearch)(main.MenuFolderSearch, Sub(d)
                                                                          d.txtURL.Text = Web.Base
                                                                          d.numDepth.Value = 1
                                                                          d.numMaxLinks.Value = 0
                                                                          d.btnOK.PerformClick()
                                                                      End Sub)
                   Dim found = Results(main)
                   Assert.DoesNotContain("deep@garden-shop.com", found)
                   Assert.Contains("sales@garden-shop.com", found)
                   Assert.Equal(0, Web.Count("/c.html"))
                   Assert.Equal(1, Web.Count("/a.html"))
               End Sub, Nothing, 120)
    End Sub

    <Fact>
    Public Sub CrawlRules_BlockedDomain_IsNotFollowed()
        ServeSite()
        UI.Run(Sub()
                   Dim main = ShownMain()
                   ' The user blocks the site on the domains tab while its first page is read.
                   Web.Hold.Reset()
                   main.StartWWWSearch(Web.Base)
                   Assert.True(WaitFor(Function() Web.Count("/") = 1, 20))
                   main.tabControl1.SelectTab(2)
                   main.ButtonUpdateDomains.PerformClick()
                   Assert.True(WaitFor(Function() main.ListDomains.Items.Count > 0, 20))
                   main.ListDomains.Items(0).Selected = True
                   main.ButtonSkipDomain.PerformClick()
                   Assert.True(CheckDomainBlocked(Web.Base))
                   Web.Hold.Set()
                   main.tabControl1.SelectTab(1)
                   Assert.True(WaitFor(AddressOf Idle, 60))
                   Assert.Equal({"/"}, Web.Requests)
                   ' The page read still gives its address (to the list update's buffer or past it).
                   Assert.True(WaitFor(Function() EmailsBuffer.Any(Function(m) m.ColEmail = "info@garden-shop.com") OrElse Module1.Emails.Contains("info@garden-shop.com"), 10))
               End Sub, Nothing, 120)
    End Sub

    ''' <summary>
    ''' The program's proxy setting points at the local server, which answers Google's searches with
    ''' a results page linking to the given local page. It speaks plain HTTP, so the engines'
    ''' own addresses are asked over http rather than https.
    ''' </summary>
    Private Sub UseLocalProxy(result As String)
        Web.Page = Function(u)
                       If Not u.StartsWith("http://www.google.com/search?") Then Return If(Web.Pages.ContainsKey(u), Web.Pages(u), Nothing)
                       Return "<html><body><div class='g'><a href=""" & Web.Base & result & """>Result</a></div></body></html>"
                   End Function
        Dim p As New _Proxies With {.Address = "127.0.0.1", .Port = CStr(Web.Port), .Login = "", .Password = ""}
        EESettings.Proxy = New List(Of _Proxies) From {p}
        EESettings.ProxyUseForWebsites = True
        For Each se In EESettings.SE
            se.URL = Replace(se.URL, "https://", "http://")
        Next
    End Sub

    ''' <summary>The whole addresses asked through the proxy.</summary>
    Private Function Proxied() As List(Of String)
        SyncLock Web.Requests
            Return Web.Requests.Where(Function(r) r.StartsWith("http://")).ToList()
        End SyncLock
    End Function

    <Fact>
    Public Sub SearchEngine_AskedThroughTheProxy_ResultPagesAreRead()
        Web.Pages("/shop.html") = Page("Contact: orders@rose-nursery.com.", "/deeper.html")
        Web.Pages("/deeper.html") = Page("Hidden: hidden@rose-nursery.com.")
        UseLocalProxy("shop.html")
        Dim captchas = 0
        UI.Run(Sub()
                   Dim main = ShownMain()
                   OpenDialog(Of frmSESearch)(main.MenuKeywordSearch, Sub(d)
                                                                          d.txtKey.Text = "rose nursery"
                                                                          d.cmbCountry.SelectedItem = "Worldwide"
                                                                          For Each itm As ListViewItem In d.lvEngines.Items
                                                                              itm.Checked = (itm.ImageKey = "Google" OrElse itm.ImageKey = "Bing")
                                                                          Next
                                                                          d.btnOK.PerformClick()
                                                                      End Sub)
                   Dim found = Results(main)
                   Assert.Equal({"orders@rose-nursery.com"}, found)
                   ' Only the checked engines were asked, for the keywords, through the proxy.
                   Assert.Equal({"http://www.bing.com/search?q=rose+nursery", "http://www.google.com/search?q=rose+nursery"}, Proxied().Select(Function(u) u.Substring(0, u.IndexOf("&"))).Distinct().OrderBy(Function(u) u))
                   Assert.Equal(0, Web.Count("/deeper.html"))
                   ' Google's address for these keywords reads as a captcha page. The second results
                   ' page gives no new link, so its captcha is shown; solved, it still gives none.
                   main.UpdateStatus1()
                   OpenDialog(Of frmSESearch)(main.MenuKeywordSearch, Sub(d)
                                                                          d.txtKey.Text = "ipv6 hosting"
                                                                          For Each itm As ListViewItem In d.lvEngines.Items
                                                                              itm.Checked = (itm.ImageKey = "Google")
                                                                          Next
                                                                          d.btnOK.PerformClick()
                                                                      End Sub)
                   Assert.Equal({"orders@rose-nursery.com"}, Results(main))
                   Assert.Equal(1, captchas)
               End Sub, Sub(f)
                         If TypeOf f Is frmCaptcha AndAlso f.Visible AndAlso f.Tag Is Nothing Then
                             f.Tag = "solved"
                             captchas += 1
                             CType(f, frmCaptcha).btnContinue.PerformClick()
                         End If
                     End Sub, 120)
    End Sub

    <Fact>
    Public Sub SearchByList_ReadsEveryListedPage()
        Web.Pages("/one.html") = Page("Mail one@list-site.com.")
        Web.Pages("/two.html") = Page("Mail two@list-site.com.")
        Web.Pages("/page3.html") = Page("Mail three@list-site.com.")
        Web.Pages("/tools.html") = Page("Mail tools@garden-tools.com.")
        UseLocalProxy("tools.html")
        UI.Run(Sub()
                   Dim main = ShownMain()
                   OpenDialog(Of frmSearchByList)(main.SearchbyList, Sub(d)
                                                                        ' Two addresses and a Google directive.
                                                                        ' The first line ends in LF alone, as in a list from a Unix file.
                                                                        d.txtListURL.Text = Web.Base & "one.html" & vbLf & "{google keyword=""garden tools""}" & vbCrLf & Web.Base & "two.html" & vbCrLf
                                                                        ' Generate links adds page3.html from a pattern.
                                                                        Dim g = New frmGenerateLinks
                                                                        g.Show()
                                                                        g.txtPattern.Text = Web.Base & "page{N}.html"
                                                                        g.numFrom.Value = 3
                                                                        g.numTo.Value = 3
                                                                        g.numStep.Value = 1
                                                                        ' frmGenerateLinks writes to the default instance of the list dialog.
                                                                        Dim inst = DefaultForm(Of frmSearchByList)()
                                                                        g.btnOK.PerformClick()
                                                                        If inst IsNot d Then d.txtListURL.Text = inst.txtListURL.Text
                                                                        d.txtDepth.Text = "0"
                                                                        d.OK.PerformClick()
                                                                    End Sub)
                   Dim found = Results(main)
                   Assert.Equal({"one@list-site.com", "three@list-site.com", "tools@garden-tools.com", "two@list-site.com"}, found)
                   Assert.StartsWith("http://www.google.com/search?q=garden+tools", Proxied().First())
               End Sub, Nothing, 120)
    End Sub

    <Fact>
    Public Sub Stop_ParksTheQueue_AndResume_FinishesIt()
        ServeSite()
        UI.Run(Sub()
                   Dim main = ShownMain()
                   main.StartWWWSearch(Web.Base)
                   ' Stopped as soon as the start page is read and its links are queued.
                   Assert.True(WaitFor(Function() Web.Count("/") = 1 AndAlso TOQ.Count > 0, 30))
                   main.StopSearchToolbar.PerformClick()
                   Assert.True(WaitFor(Function() TOQ.Count = 0 AndAlso TOQPrevious.Count > 0 AndAlso Threads.Count = 0 AndAlso Not main.StopTimer.Enabled, 30))
                   Dim before = Web.Requests.Count
                   WaitFor(Function() False, 2)
                   Assert.Equal(before, Web.Requests.Count)
                   ' Resume from the menu: the parked jobs run.
                   main.UpdateStatus1()
                   Assert.True(main.ResumeSearchToolStripMenuItem.Enabled)
                   main.ResumeSearchToolStripMenuItem.PerformClick()
                   Assert.False(StopButtonPressed)
                   Dim found = Results(main)
                   Assert.Equal(0, TOQPrevious.Count)
                   Assert.Contains("deep@garden-shop.com", found)
                   Assert.Contains("support@garden-shop.com", found)
               End Sub, Nothing, 120)
    End Sub

    <Fact>
    Public Sub QueueMenu_CopiesURL_SavesTheListOfLinks_AndRedownloads()
        Web.Pages("/one.html") = Page("Mail one@list-site.com.")
        Dim file = Path.Combine(Temp, "links.txt")
        Dim clip As String = Nothing
        UI.Run(Sub()
                   Dim main = ShownMain()
                   Assert.Same(main.mContextListQueue, main.ListQueue.ContextMenuStrip)
                   ListQueueCacheV2.Add(New ListQueueCacheV2Structure(0, "g1", "OK", Web.Base & "one.html", "", "", "", "", "127.0.0.1"))
                   ListQueueCacheV2.Add(New ListQueueCacheV2Structure(0, "g2", "OK", Web.Base & "two.html", "", "", "", "", "127.0.0.1"))
                   main.RecalcVirtualListSize()
                   ' The user is on the queue's tab and right-clicks the first row.
                   Dim page As Control = main.ListQueue
                   While Not TypeOf page Is TabPage
                       page = page.Parent
                   End While
                   main.tabControl1.SelectedTab = CType(page, TabPage)
                   Application.DoEvents()
                   main.ListQueue.SelectedIndices.Add(0)
                   main.ListQueue.Items(0).Selected = True
                   main.ListQueue.FocusedItem = main.ListQueue.Items(0)
                   main.CopyURLtoClipboard.PerformClick()
                   clip = Clipboard.GetText()
                   ' Save the list of links: the file dialog is answered with a file name.
                   Dim tm As New Timer With {.Interval = 100}
                   AddHandler tm.Tick, Sub()
                                           For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                               If f.Text <> "Save As" Then Continue For
                                               tm.Stop()
                                               Dim dlg = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                                               Dim fd = GetType(FileDialog)
                                               CType(fd.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), Control).Text = file
                                               CType(fd.GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), Button).PerformClick()
                                           Next
                                       End Sub
                   tm.Start()
                   main.SaveListtoFile.PerformClick()
                   tm.Stop()
                   ' Redownload the focused row: its page is read again.
                   main.RedownloadURLToolStripMenuItem.PerformClick()
                   Assert.True(WaitFor(Function() Web.Count("/one.html") = 1 AndAlso Idle(), 30), "requests " & String.Join(",", Web.Requests) & " TOQ " & TOQ.Count & " threads " & Threads.Count & "/" & ThreadsSE.Count & " prev " & TOQPrevious.Count & " stop " & StopButtonPressed)
               End Sub, Nothing, 90)
        Assert.Equal(Web.Base & "one.html", clip)
        Assert.Equal({Web.Base & "one.html", Web.Base & "two.html"}, IO.File.ReadAllLines(file))
    End Sub
End Class
