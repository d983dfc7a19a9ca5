Imports System.Net
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Security.Cryptography.X509Certificates
Imports HtmlAgilityPack
Imports System.Reflection
Imports KellermanSoftware
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public UpdateDomainFlag As Boolean = False

    Public BWBusy As Boolean = False
    Public BWBusy2 As Boolean = False

    ''' <summary>
    ''' Both sort indexes start at -1, which matches no column. Load later sets the domain index to
    ''' 7 so that it agrees with the initial descending sort on that column.
    ''' </summary>
    Private sortColumnListEmails As Integer = -1
    Private sortColumnListDomains As Integer = -1

    Public FirstEmailFound As Boolean = False

    ''' <summary>
    ''' In the code shown, ListQueue and ListEmails keep the instances created here. Load turns both
    ''' into virtual lists.
    ''' </summary>
    Public WithEvents ListQueue As New ListView

    ''' <summary>
    ''' Load replaces this instance and the ListThreads one with new objects. Because both fields
    ''' are WithEvents, any Handles clauses follow each new object when it is assigned.
    ''' </summary>
    Public WithEvents ListDomains As New ListViewDoubleBuffered
    Public WithEvents ListThreads As New ListViewDoubleBuffered
    Public WithEvents ListEmails As New ListView

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Forms load and initialization"

    ''' <summary>
    ''' Runs once when the form loads. It applies license-dependent visibility, fills the language
    ''' menu, sets every caption, builds the results, queue, threads and domain lists with their
    ''' columns and layout, and then starts the two timers. Most steps depend on controls that
    ''' InitializeComponent has already created.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        EmailsBuffer.Clear()

        ListEmails.FullRowSelect = True

        ' Items are cleared before VirtualMode is switched on further down. A ListView in virtual
        ' mode does not allow direct changes to its Items collection.
        ListEmails.Items.Clear()
        ListEmails.MultiSelect = True

        ' Trial and both Lite licenses match the empty branch, so they keep the order and
        ' registration entries. Every other license type hides those buttons, the menu items and
        ' their separators.
        If CurrentLicense = _LicenseType.TypeTrialLicense _
OrElse CurrentLicense = _LicenseType.TypeLiteBusinessLicense _
OrElse CurrentLicense = _LicenseType.TypeLitePersonalLicense Then

        Else
            OrderNowButton.Visible = False
            ToolStripSeparator3.Visible = False
            MenuBuyEE.Visible = False
            ToolStripMenuItem8.Visible = False
            EngerRegistrationKeyToolStripMenuItem.Visible = False

        End If

        ' Each of the seven language items takes its name from the entry with the same index and
        ' stores that index in Tag. EESettings.Langs must have at least seven entries, or indexing
        ' it here throws. Items are only ever set to checked here. If CurrentLang is outside 0 to
        ' 6, no language item ends up checked.
        With MenuID0
            .Text = EESettings.Langs(0).Name
            .Tag = 0
            If EESettings.CurrentLang = 0 Then
                .Checked = True
            End If
        End With

        With MenuID1
            .Text = EESettings.Langs(1).Name
            .Tag = 1
            If EESettings.CurrentLang = 1 Then
                .Checked = True
            End If
        End With

        With MenuID2
            .Text = EESettings.Langs(2).Name
            .Tag = 2
            If EESettings.CurrentLang = 2 Then
                .Checked = True
            End If
        End With

        With MenuID3
            .Text = EESettings.Langs(3).Name
            .Tag = 3
            If EESettings.CurrentLang = 3 Then
                .Checked = True
            End If
        End With

        With MenuID4
            .Text = EESettings.Langs(4).Name
            .Tag = 4
            If EESettings.CurrentLang = 4 Then
                .Checked = True
            End If
        End With

        With MenuID5
            .Text = EESettings.Langs(5).Name
            .Tag = 5
            If EESettings.CurrentLang = 5 Then
                .Checked = True
            End If
        End With

        With MenuID6
            .Text = EESettings.Langs(6).Name
            .Tag = 6
            If EESettings.CurrentLang = 6 Then
                .Checked = True
            End If
        End With

        ' LCL is called with fixed numeric indexes. Changing any index changes which text appears
        ' on the control.
        WhoisSearchToolStripMenuItem.Text = LCL(365)
        CompanySearchToolStripMenuItem.Text = LCL(364)


        ' The few captions set from string literals, such as this one, "Open Email", "Email
        ' Verifier" and "New Project", stay the same whatever language is selected.
        MenuSearch.Text = "Email Extractor"
        MenuFileSearch.Text = LCL(166)
        MenuFolderSearch.Text = LCL(167)
        MenuKeywordSearch.Text = LCL(168)
        SearchbyList.Text = LCL(169)
        MenuMailBoxSearch.Text = LCL(170)
        MenuYelpSearch.Text = LCL(171)
        MenuFacebookSearch.Text = LCL(172)
        MenuTwitterSearch.Text = LCL(173)
        MenuQuit.Text = LCL(174)

        MenuExport.Text = LCL(175)
        MenuSaveAs.Text = LCL(176)
        MenuCopyToClipboard.Text = LCL(177)
        MenuExcelExport.Text = LCL(178)
        ExportToOpenOfficeCalcToolStripMenuItem.Text = LCL(432) & "..."

        MenuSaveDomains.Text = LCL(179)

        MenuResults.Text = LCL(180)
        MenuRemoveDupes.Text = LCL(181)
        MenuRemoveAllFromThisDomain.Text = LCL(182)
        MenuRemoveOtherDomains.Text = LCL(183)

        MenuRemoveAll.Text = LCL(184)
        MenuFind.Text = LCL(185)
        MenuFindNext.Text = LCL(186)

        MenuSettings.Text = LCL(187)
        GeneralSettingsToolStripMenuItem.Text = LCL(188)
        MenuInternetSettings.Text = LCL(189)

        MenuLang.Text = LCL(190)

        MenuHelp.Text = LCL(191)
        MenuOfficialWebsite.Text = LCL(192)
        MenuTechnicalSupport.Text = LCL(193)
        MenuBuyEE.Text = LCL(194)
        MenuAbout.Text = LCL(195)

        CopyURLtoClipboard.Text = LCL(196)
        SaveListtoFile.Text = LCL(197)
        CreateEmail.Text = "Open Email"
        EditContact.Text = LCL(199)
        OpenWebpage.Text = LCL(200)
        OpenDomain.Text = LCL(201)
        RemoveContact.Text = LCL(202)
        RemoveAll.Text = LCL(203)
        RemoveAllWithName.Text = LCL(204)
        ' Uses the same LCL index as MenuRemoveAllFromThisDomain, so the two menu entries always
        ' show identical text.
        RemoveAllFromDomain.Text = LCL(182)
        RemoveAllFromWebpage.Text = LCL(206)

        RemovebyFilter.Text = LCL(207)

        EmailExtractor.Text = "Email Extractor"
        EmailExtractor.ToolTipText = EmailExtractor.Text

        SemiAutomaticModeToolStripMenuItem.Text = LCL(491) & "..."

        StopSearchToolbar.Text = LCL(209)
        StopSearchToolbar.ToolTipText = StopSearchToolbar.Text
        StopSearchToolStripMenuItem.Text = LCL(209)

        ResumeSearchToolStripMenuItem.Text = LCL(433)

        StartResumeSearch.Text = LCL(433)
        StartResumeSearch.ToolTipText = StartResumeSearch.Text
        VerifyEmails.Text = "Email Verifier"
        VerifyEmails.ToolTipText = VerifyEmails.Text

        OrderNowButton.Text = LCL(214)
        OrderNowButton.ToolTipText = OrderNowButton.Text

        ' Five spaces are added on each side of the caption to widen the tab headers. The tab
        ' control must already contain at least three pages.
        tabControl1.TabPages(0).Text = "     " & LCL(215) & "     "
        tabControl1.TabPages(1).Text = "     " & LCL(216) & "     "
        tabControl1.TabPages(2).Text = "     " & LCL(217) & "     "

        ButtonUpdateDomains.Text = LCL(426)
        ButtonSkipDomain.Text = LCL(427)
        ButtonReScanDomain.Text = LCL(428)

        FileToolStripMenuItem.Text = LCL(438)
        ClearAllToolStripMenuItem.Text = "New Project"
        OpenToolStripMenuItem.Text = LCL(440)
        SaveAsToolStripMenuItem.Text = LCL(441)
        SaveToolStripMenuItem.Text = LCL(442)

        RedownloadURLToolStripMenuItem.Text = LCL(494)

        ' ListEmails gets 26 columns, with indexes 0 to 25. SetStartColumnWidths addresses each of
        ' those indexes, so adding or removing a column here means changing that method too.
        With ListEmails

            .Columns.Add(LCL(218))
            .Columns.Add("UID")
            .Columns.Add(LCL(219))
            .Columns.Add("Source")
            .Columns.Add(LCL(221))
            .Columns.Add(LCL(222))
            .Columns.Add(LCL(223))
            .Columns.Add(LCL(224))
            .Columns.Add(LCL(225))
            .Columns.Add(LCL(226))
            .Columns.Add(LCL(230))
            .Columns.Add(LCL(231))
            .Columns.Add(LCL(232))
            .Columns.Add(LCL(235))

            .Columns.Add(LCL(477))
            .Columns.Add(LCL(478))
            .Columns.Add(LCL(479))
            .Columns.Add(LCL(480))
            .Columns.Add(LCL(481))
            .Columns.Add("Category")

            .Columns.Add(LCL(483))
            .Columns.Add(LCL(484))
            .Columns.Add(LCL(485))
            .Columns.Add(LCL(486))

            .Columns.Add("Send Date")
            .Columns.Add("Verify Status")


            .FullRowSelect = True
            .View = View.Details
            .SmallImageList = ImageList1

            ' The widths must be set after every column exists, because indexing a column that
            ' hasn't been added throws.
            SetStartColumnWidths()
            ' Virtual mode is enabled with a count of zero, so the list starts empty. From then
            ' on, the rows shown depend on VirtualListSize rather than on the Items collection.
            .VirtualListSize = 0
            .VirtualMode = True

            ' DoubleBuffered is a protected property of Control, so it is set through reflection
            ' using the NonPublic and Instance binding flags. This cuts repaint flicker on a list
            ' that updates often. The same call is repeated for ListQueue.
            GetType(ListView).GetProperty("DoubleBuffered", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).SetValue(ListEmails, True, Nothing)

        End With

        tabSearch.Controls.Add(ListEmails)

        ' The list is placed 6 pixels from the left and 23 from the top, with a 20-pixel margin on
        ' the right and bottom. For example, a tab 1000 by 600 pixels gives a list 974 wide and
        ' 557 high.
        ListEmails.Left = 6
        ListEmails.Top = 23
        ListEmails.Width = tabSearch.Width - ListEmails.Left - 20
        ListEmails.Height = tabSearch.Height - ListEmails.Top - 20

        ' ResizeWindow runs only after ListEmails has its first bounds, and before the split
        ' containers copy those bounds below.
        ResizeWindow()

        ' The seven queue columns get fixed pixel widths. Each Columns(n) call depends on the
        ' column at that index having just been added.
        With ListQueue

            ListQueue.Columns.Add(LCL(236))
            ListQueue.Columns(0).Width = 250
            ListQueue.Columns.Add(LCL(237))
            ListQueue.Columns(1).Width = 450
            ListQueue.Columns.Add(LCL(238))
            ListQueue.Columns(2).Width = 150
            ListQueue.Columns.Add(LCL(239))
            ListQueue.Columns(3).Width = 150
            ListQueue.Columns.Add(LCL(240))
            ListQueue.Columns(4).Width = 150
            ListQueue.Columns.Add(LCL(241))
            ListQueue.Columns(5).Width = 150
            ListQueue.Columns.Add(LCL(429))
            ListQueue.Columns(6).Width = 150

            ListQueue.FullRowSelect = True
            ListQueue.View = View.Details
            ListQueue.SmallImageList = ImageList2

            ' As with ListEmails, the queue is virtual and starts with zero rows. Because
            ' MultiSelect is off, at most one queue row can be selected at a time.
            .VirtualListSize = 0
            .VirtualMode = True
            .MultiSelect = False

            GetType(ListView).GetProperty("DoubleBuffered", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).SetValue(ListQueue, True, Nothing)

        End With

        ' The threads list shares ImageList2 with the queue, so both lists draw their row icons
        ' from the same set of images.
        ListThreads = New ListViewDoubleBuffered

        With ListThreads
            .Columns.Add(LCL(236))
            .Columns(0).Width = 140
            .Columns.Add(LCL(237))
            .Columns(1).Width = 300
            .FullRowSelect = True
            .View = View.Details
            .SmallImageList = ImageList2
        End With

        ' Docking is turned off so that SplitQueue can take exactly the bounds of ListEmails.
        ' Anchoring it on all four sides then makes it resize with the tab.
        SplitQueue.Dock = DockStyle.None
        SplitQueue.Left = ListEmails.Left
        SplitQueue.Top = 23
        SplitQueue.Width = ListEmails.Width
        SplitQueue.Height = ListEmails.Height

        ' The queue fills the first panel and the threads list fills the second, so moving the
        ' splitter resizes both lists together.
        SplitQueue.Panel1.Controls.Add(ListQueue)
        SplitQueue.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

        SplitQueue.Panel2.Controls.Add(ListThreads)

        ListThreads.Dock = DockStyle.Fill

        ListQueue.Dock = DockStyle.Fill

        ' The empty With block that follows does nothing. The domain list is configured by the
        ' plain statements after it.
        ListDomains = New ListViewDoubleBuffered

        With ListDomains
        End With

        ListDomains.FullRowSelect = True
        ListDomains.View = View.Details
        ListDomains.SmallImageList = ImageListDomains

        ListDomains.Columns.Add(LCL(298))
        ListDomains.Columns(0).Width = 550

        ListDomains.Columns.Add(LCL(299))
        ListDomains.Columns(1).Width = 150

        ListDomains.Columns.Add(LCL(300))
        ListDomains.Columns(2).Width = 150

        ListDomains.Columns.Add(LCL(301))
        ListDomains.Columns(3).Width = 150

        ListDomains.Columns.Add(LCL(302))
        ListDomains.Columns(4).Width = 150

        ListDomains.Columns.Add(LCL(303))
        ListDomains.Columns(5).Width = 150

        ListDomains.Columns.Add(LCL(304))
        ListDomains.Columns(6).Width = 150

        ListDomains.Columns.Add(LCL(307))
        ListDomains.Columns(7).Width = 250

        ' SplitLog gets the same bounds as ListEmails. Unlike the queue, ListDomains is not
        ' docked, which leaves room above it for DomainsToolbar inside the first panel.
        SplitLog.Dock = DockStyle.None


        SplitLog.Left = ListEmails.Left
        SplitLog.Top = 23
        SplitLog.Width = ListEmails.Width
        SplitLog.Height = ListEmails.Height

        SplitLog.Panel1.Controls.Add(ListDomains)

        SplitLog.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

        ListDomains.Dock = DockStyle.None


        ListDomains.Left = ListEmails.Left
        ListDomains.Width = ListEmails.Width

        ' The domain list starts 5 pixels below the toolbar and reaches down to the bottom of the
        ' panel. For example, a toolbar with Top 0 and Height 25 gives Top 30, and a panel 300
        ' high then leaves a height of 270.
        ListDomains.Top = DomainsToolbar.Top + DomainsToolbar.Height + 5
        ListDomains.Height = SplitLog.Panel1.Height - ListDomains.Top

        ListDomains.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top


        PanelChart.Dock = DockStyle.Fill


        ' The domain list is still empty here. These lines only set its ordering, which is
        ' descending on column 7 using ListViewItemComparer. The stored sort index is kept equal
        ' to that column.
        sortColumnListDomains = 7
        ListDomains.Sorting = SortOrder.Descending
        ListDomains.Sort()
        ListDomains.ListViewItemSorter = New ListViewItemComparer(7, ListDomains.Sorting)

        ListEmails.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

        ListEmails.GridLines = True

        ' Only the two Lite licenses get the upgrade menu item here and the upgrade button below.
        ' Trial and full licenses leave both as they were set in the designer.
        If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or
            CurrentLicense = _LicenseType.TypeLitePersonalLicense Then

            UpgradeLicenseToolStripMenuItem.Visible = True

        End If

        ShowMainFormCaption()


        If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
            UpgradeButton.Visible = True
        End If

        ' Each checkbox is placed 30 pixels to the right of the previous one's right edge. For
        ' example, chkEmails at Left 10 and Width 60 puts chkPhones at Left 100.
        chkPhones.Left = chkEmails.Left + chkEmails.Width + 30
        chkSkypes.Left = chkPhones.Left + chkPhones.Width + 30
        chkFacebook.Left = chkSkypes.Left + chkSkypes.Width + 30
        chkTwitter.Left = chkFacebook.Left + chkFacebook.Width + 30

        ' All five kinds of contact start out checked.
        chkEmails.Checked = True
        chkPhones.Checked = True
        chkSkypes.Checked = True
        chkFacebook.Checked = True
        chkTwitter.Checked = True

        ' Windows Forms timers tick on the UI thread. Their handlers therefore can't run until
        ' Load returns, which is after the protocol line below has executed.
        StartupTimer.Enabled = True
        tmrCheckLic.Enabled = True

        ' The assignment replaces the whole set of protocol flags. This enables TLS 1.2 for the
        ' process's ServicePointManager connections, which .NET Framework 4.5 does not turn on by
        ' default, and leaves only TLS 1.2 allowed.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

    End Sub

    ''' <summary>
    ''' Only the first and third columns get a visible width of 250 pixels. Every other column,
    ''' including "UID" and "Source", is hidden with width 0 but still exists, so it can be shown
    ''' later by giving it a width.
    ''' </summary>
    Private Sub SetStartColumnWidths()
        With ListEmails
            .Columns(0).Width = 250
            .Columns(1).Width = 0
            .Columns(2).Width = 250
            .Columns(3).Width = 0
            .Columns(4).Width = 0
            .Columns(5).Width = 0
            .Columns(6).Width = 0
            .Columns(7).Width = 0
            .Columns(8).Width = 0
            .Columns(9).Width = 0
            .Columns(10).Width = 0
            .Columns(11).Width = 0
            .Columns(12).Width = 0
            .Columns(13).Width = 0
            .Columns(14).Width = 0
            .Columns(15).Width = 0
            .Columns(16).Width = 0
            .Columns(17).Width = 0
            .Columns(18).Width = 0
            .Columns(19).Width = 0
            .Columns(20).Width = 0
            .Columns(21).Width = 0
            .Columns(22).Width = 0
            .Columns(23).Width = 0
            .Columns(24).Width = 0
            .Columns(25).Width = 0

        End With

    End Sub

    ''' <summary>
    ''' Sets the window title from CurrentLicense. Because the method is public, it can be called
    ''' again to refresh the title whenever the license changes.
    ''' </summary>
    Public Sub ShowMainFormCaption()

        Select Case CurrentLicense

            ' The Lite license types share a title with the Basic types, so a Lite Business user
            ' sees "Basic Business License".
            Case _LicenseType.TypeLiteBusinessLicense, _LicenseType.BasicBusiness
                Me.Text = "ZalveNo Email Studio - [Basic Business License]"

            Case _LicenseType.TypeLitePersonalLicense, _LicenseType.BasicPersonal
                Me.Text = "ZalveNo Email Studio - [Basic Personal License]"

            Case _LicenseType.ProBusiness
                Me.Text = "ZalveNo Email Studio - [Pro Business License]"

            Case _LicenseType.ProPersonal
                Me.Text = "ZalveNo Email Studio - [Pro Personal License]"

            Case _LicenseType.UltimateBusiness
                Me.Text = "ZalveNo Email Studio - [Ultimate Business License]"

            Case _LicenseType.UltimatePersonal
                Me.Text = "ZalveNo Email Studio - [Ultimate Personal License]"

            ' Trial licenses and any value not matched above fall through to this branch. Its
            ' title text comes from LCL rather than a fixed string.
            Case Else
                Me.Text = "ZalveNo Email Studio - [" & LCL(422) & "]"

        End Select

    End Sub


#End Region


#End Region


End Class
End Namespace
