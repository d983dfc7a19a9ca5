Namespace ZalveNo
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.TimerTOQ = New System.Windows.Forms.Timer(Me.components)
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProcessingTimeLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.EmailsNum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProcessedNum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TodoNum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusVerified = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusSent = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MainToolbar = New System.Windows.Forms.ToolStrip()
        Me.EmailExtractor = New System.Windows.Forms.ToolStripButton()
        Me.VerifyEmails = New System.Windows.Forms.ToolStripButton()
        Me.SendEmails = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartResumeSearch = New System.Windows.Forms.ToolStripButton()
        Me.StopSearchToolbar = New System.Windows.Forms.ToolStripButton()
        Me.mtSaveProject = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnMainToolbarExport = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnSaveToFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSaveToExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSaveToCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCopyToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrderNowButton = New System.Windows.Forms.ToolStripButton()
        Me.UpgradeButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.VideoTutorials = New System.Windows.Forms.ToolStripButton()
        Me.FBSupport = New System.Windows.Forms.ToolStripButton()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenuImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResumeSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFolderSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuKeywordSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhoisSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanySearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchbyList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuMailBoxSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.SemiAutomaticModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuYelpSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFacebookSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTwitterSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmEmailVerifier = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartEmailVerifierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmEmailSender = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartEmailSenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCopyToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuExcelExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToOpenOfficeCalcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSaveDomains = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRemoveDupes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRemoveAllFromThisDomain = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRemoveOtherDomains = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRemoveAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFindNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuInternetSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuChooseCountry = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuLang = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuID0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuID1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuID2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuID3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuID4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuID5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuID6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOfficialWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTechnicalSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoTutorialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuBuyEE = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpgradeLicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EngerRegistrationKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabSearch = New System.Windows.Forms.TabPage()
        Me.pFilter = New System.Windows.Forms.Panel()
        Me.chkOthers = New System.Windows.Forms.CheckBox()
        Me.chkTwitter = New System.Windows.Forms.CheckBox()
        Me.chkFacebook = New System.Windows.Forms.CheckBox()
        Me.chkSkypes = New System.Windows.Forms.CheckBox()
        Me.chkEmails = New System.Windows.Forms.CheckBox()
        Me.chkPhones = New System.Windows.Forms.CheckBox()
        Me.tabQueue = New System.Windows.Forms.TabPage()
        Me.SplitQueue = New System.Windows.Forms.SplitContainer()
        Me.tabLog = New System.Windows.Forms.TabPage()
        Me.SplitLog = New System.Windows.Forms.SplitContainer()
        Me.DomainsToolbar = New System.Windows.Forms.ToolStrip()
        Me.ButtonUpdateDomains = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonSkipDomain = New System.Windows.Forms.ToolStripButton()
        Me.ButtonReScanDomain = New System.Windows.Forms.ToolStripButton()
        Me.PanelChart = New System.Windows.Forms.TableLayoutPanel()
        Me.ChartUrls = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartEmailsUrlsThreads = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartEmails = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.BW1 = New System.ComponentModel.BackgroundWorker()
        Me.mContextListEmails = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuAddEmails = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenWebpage = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDomain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveAllWithName = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAllFromDomain = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAllFromWebpage = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemovebyFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextShowEmailValidationLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mContextListQueue = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyURLtoClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveListtoFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.RedownloadURLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StartupTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ImageListDomains = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrMinute = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tmrUpdateEmails = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateQueue = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateQueueModified = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateThreads = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateDomains = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateStatus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRemoveBlockedDomains = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tmrCheckLic = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCheckReply = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrial200 = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.StatusBar.SuspendLayout()
        Me.MainToolbar.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.tabSearch.SuspendLayout()
        Me.pFilter.SuspendLayout()
        Me.tabQueue.SuspendLayout()
        CType(Me.SplitQueue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitQueue.SuspendLayout()
        Me.tabLog.SuspendLayout()
        CType(Me.SplitLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitLog.Panel1.SuspendLayout()
        Me.SplitLog.Panel2.SuspendLayout()
        Me.SplitLog.SuspendLayout()
        Me.DomainsToolbar.SuspendLayout()
        Me.PanelChart.SuspendLayout()
        CType(Me.ChartUrls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartEmailsUrlsThreads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartEmails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mContextListEmails.SuspendLayout()
        Me.mContextListQueue.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerTOQ
        '
        Me.TimerTOQ.Interval = 500
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusText, Me.ProcessingTimeLabel, Me.EmailsNum, Me.ProcessedNum, Me.TodoNum, Me.StatusVerified, Me.StatusSent})
        Me.StatusBar.Location = New System.Drawing.Point(0, 548)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(1201, 24)
        Me.StatusBar.TabIndex = 8
        Me.StatusBar.Text = "StatusStrip1"
        '
        'StatusText
        '
        Me.StatusText.AutoSize = False
        Me.StatusText.Name = "StatusText"
        Me.StatusText.Size = New System.Drawing.Size(38, 19)
        Me.StatusText.Text = "Done."
        Me.StatusText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProcessingTimeLabel
        '
        Me.ProcessingTimeLabel.Name = "ProcessingTimeLabel"
        Me.ProcessingTimeLabel.Size = New System.Drawing.Size(52, 19)
        Me.ProcessingTimeLabel.Text = " 00:00:00"
        '
        'EmailsNum
        '
        Me.EmailsNum.Name = "EmailsNum"
        Me.EmailsNum.Size = New System.Drawing.Size(88, 19)
        Me.EmailsNum.Text = "Emails found: 0"
        '
        'ProcessedNum
        '
        Me.ProcessedNum.Name = "ProcessedNum"
        Me.ProcessedNum.Size = New System.Drawing.Size(72, 19)
        Me.ProcessedNum.Text = "Processed: 0"
        '
        'TodoNum
        '
        Me.TodoNum.Name = "TodoNum"
        Me.TodoNum.Size = New System.Drawing.Size(63, 19)
        Me.TodoNum.Text = "Todo list: 0"
        '
        'StatusVerified
        '
        Me.StatusVerified.Name = "StatusVerified"
        Me.StatusVerified.Size = New System.Drawing.Size(58, 19)
        Me.StatusVerified.Text = "Verified: 0"
        '
        'StatusSent
        '
        Me.StatusSent.Name = "StatusSent"
        Me.StatusSent.Size = New System.Drawing.Size(78, 19)
        Me.StatusSent.Text = "Emails sent: 0"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'MainToolbar
        '
        Me.MainToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.MainToolbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MainToolbar.CanOverflow = False
        Me.MainToolbar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MainToolbar.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MainToolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MainToolbar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MainToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmailExtractor, Me.VerifyEmails, Me.SendEmails, Me.ToolStripSeparator1, Me.StartResumeSearch, Me.StopSearchToolbar, Me.mtSaveProject, Me.ToolStripSeparator2, Me.btnMainToolbarExport, Me.ToolStripSeparator3, Me.OrderNowButton, Me.UpgradeButton, Me.ToolStripSeparator4, Me.VideoTutorials, Me.FBSupport})
        Me.MainToolbar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MainToolbar.Location = New System.Drawing.Point(0, 24)
        Me.MainToolbar.Name = "MainToolbar"
        Me.MainToolbar.Padding = New System.Windows.Forms.Padding(0)
        Me.MainToolbar.Size = New System.Drawing.Size(1201, 54)
        Me.MainToolbar.TabIndex = 10
        Me.MainToolbar.Text = "ToolStrip1"
        '
        'EmailExtractor
        '
        Me.EmailExtractor.Image = CType(resources.GetObject("EmailExtractor.Image"), System.Drawing.Image)
        Me.EmailExtractor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EmailExtractor.Name = "EmailExtractor"
        Me.EmailExtractor.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.EmailExtractor.Size = New System.Drawing.Size(110, 51)
        Me.EmailExtractor.Text = "Email Extractor"
        Me.EmailExtractor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'VerifyEmails
        '
        Me.VerifyEmails.Image = CType(resources.GetObject("VerifyEmails.Image"), System.Drawing.Image)
        Me.VerifyEmails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.VerifyEmails.Name = "VerifyEmails"
        Me.VerifyEmails.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.VerifyEmails.Size = New System.Drawing.Size(99, 51)
        Me.VerifyEmails.Text = "Email Verifier"
        Me.VerifyEmails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SendEmails
        '
        Me.SendEmails.Image = CType(resources.GetObject("SendEmails.Image"), System.Drawing.Image)
        Me.SendEmails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SendEmails.Name = "SendEmails"
        Me.SendEmails.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.SendEmails.Size = New System.Drawing.Size(99, 51)
        Me.SendEmails.Text = "Email Sender"
        Me.SendEmails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'StartResumeSearch
        '
        Me.StartResumeSearch.Enabled = False
        Me.StartResumeSearch.Image = CType(resources.GetObject("StartResumeSearch.Image"), System.Drawing.Image)
        Me.StartResumeSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StartResumeSearch.Name = "StartResumeSearch"
        Me.StartResumeSearch.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.StartResumeSearch.Size = New System.Drawing.Size(110, 51)
        Me.StartResumeSearch.Text = "Resume search"
        Me.StartResumeSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StopSearchToolbar
        '
        Me.StopSearchToolbar.Enabled = False
        Me.StopSearchToolbar.Image = CType(resources.GetObject("StopSearchToolbar.Image"), System.Drawing.Image)
        Me.StopSearchToolbar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StopSearchToolbar.Name = "StopSearchToolbar"
        Me.StopSearchToolbar.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.StopSearchToolbar.Size = New System.Drawing.Size(92, 51)
        Me.StopSearchToolbar.Text = "Stop search"
        Me.StopSearchToolbar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mtSaveProject
        '
        Me.mtSaveProject.Image = CType(resources.GetObject("mtSaveProject.Image"), System.Drawing.Image)
        Me.mtSaveProject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mtSaveProject.Name = "mtSaveProject"
        Me.mtSaveProject.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.mtSaveProject.Size = New System.Drawing.Size(95, 51)
        Me.mtSaveProject.Text = "Save project"
        Me.mtSaveProject.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        Me.ToolStripSeparator2.Visible = False
        '
        'btnMainToolbarExport
        '
        Me.btnMainToolbarExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSaveToFile, Me.btnSaveToExcel, Me.btnSaveToCalc, Me.btnCopyToClipboard})
        Me.btnMainToolbarExport.Image = CType(resources.GetObject("btnMainToolbarExport.Image"), System.Drawing.Image)
        Me.btnMainToolbarExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMainToolbarExport.Name = "btnMainToolbarExport"
        Me.btnMainToolbarExport.Size = New System.Drawing.Size(94, 51)
        Me.btnMainToolbarExport.Text = "Export Results"
        Me.btnMainToolbarExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnSaveToFile
        '
        Me.btnSaveToFile.Name = "btnSaveToFile"
        Me.btnSaveToFile.Size = New System.Drawing.Size(212, 22)
        Me.btnSaveToFile.Text = "Export to CSV, TXT"
        '
        'btnSaveToExcel
        '
        Me.btnSaveToExcel.Name = "btnSaveToExcel"
        Me.btnSaveToExcel.Size = New System.Drawing.Size(212, 22)
        Me.btnSaveToExcel.Text = "Export to Microsoft Excel"
        '
        'btnSaveToCalc
        '
        Me.btnSaveToCalc.Name = "btnSaveToCalc"
        Me.btnSaveToCalc.Size = New System.Drawing.Size(212, 22)
        Me.btnSaveToCalc.Text = "Export to OpenOffice Calc"
        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        Me.btnCopyToClipboard.Size = New System.Drawing.Size(212, 22)
        Me.btnCopyToClipboard.Text = "Copy to Clipboard"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'OrderNowButton
        '
        Me.OrderNowButton.Image = CType(resources.GetObject("OrderNowButton.Image"), System.Drawing.Image)
        Me.OrderNowButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OrderNowButton.Name = "OrderNowButton"
        Me.OrderNowButton.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.OrderNowButton.Size = New System.Drawing.Size(92, 51)
        Me.OrderNowButton.Text = "Order Now!"
        Me.OrderNowButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'UpgradeButton
        '
        Me.UpgradeButton.Image = CType(resources.GetObject("UpgradeButton.Image"), System.Drawing.Image)
        Me.UpgradeButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UpgradeButton.Name = "UpgradeButton"
        Me.UpgradeButton.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.UpgradeButton.Size = New System.Drawing.Size(111, 51)
        Me.UpgradeButton.Text = "Upgrade to Pro"
        Me.UpgradeButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.UpgradeButton.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 54)
        '
        'VideoTutorials
        '
        Me.VideoTutorials.Image = CType(resources.GetObject("VideoTutorials.Image"), System.Drawing.Image)
        Me.VideoTutorials.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.VideoTutorials.Name = "VideoTutorials"
        Me.VideoTutorials.Size = New System.Drawing.Size(56, 51)
        Me.VideoTutorials.Text = "Tutorials"
        Me.VideoTutorials.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.VideoTutorials.ToolTipText = "Get Help"
        '
        'FBSupport
        '
        Me.FBSupport.Image = CType(resources.GetObject("FBSupport.Image"), System.Drawing.Image)
        Me.FBSupport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FBSupport.Name = "FBSupport"
        Me.FBSupport.Size = New System.Drawing.Size(57, 51)
        Me.FBSupport.Text = "Get Help"
        Me.FBSupport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FBSupport.ToolTipText = "Get Help"
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.MenuSearch, Me.mmEmailVerifier, Me.mmEmailSender, Me.MenuExport, Me.MenuResults, Me.MenuSettings, Me.MenuHelp})
        Me.MainMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(1201, 24)
        Me.MainMenu.TabIndex = 11
        Me.MainMenu.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearAllToolStripMenuItem, Me.ToolStripMenuItem12, Me.OpenToolStripMenuItem, Me.ToolStripMenuItem16, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem2, Me.MainMenuImport, Me.ToolStripSeparator6, Me.ResumeSearchToolStripMenuItem, Me.StopSearchToolStripMenuItem, Me.ToolStripSeparator8, Me.MenuQuit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(192, 6)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.OpenToolStripMenuItem.Text = "Open Project..."
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(192, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save Project as..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(192, 6)
        '
        'MainMenuImport
        '
        Me.MainMenuImport.Name = "MainMenuImport"
        Me.MainMenuImport.Size = New System.Drawing.Size(195, 22)
        Me.MainMenuImport.Text = "Import..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(192, 6)
        '
        'ResumeSearchToolStripMenuItem
        '
        Me.ResumeSearchToolStripMenuItem.Name = "ResumeSearchToolStripMenuItem"
        Me.ResumeSearchToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ResumeSearchToolStripMenuItem.Text = "Resume Search"
        '
        'StopSearchToolStripMenuItem
        '
        Me.StopSearchToolStripMenuItem.Name = "StopSearchToolStripMenuItem"
        Me.StopSearchToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.StopSearchToolStripMenuItem.Text = "Stop Search"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(192, 6)
        '
        'MenuQuit
        '
        Me.MenuQuit.Name = "MenuQuit"
        Me.MenuQuit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.MenuQuit.Size = New System.Drawing.Size(195, 22)
        Me.MenuQuit.Text = "Quit"
        '
        'MenuSearch
        '
        Me.MenuSearch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileSearch, Me.MenuFolderSearch, Me.MenuKeywordSearch, Me.WhoisSearchToolStripMenuItem, Me.CompanySearchToolStripMenuItem, Me.SearchbyList, Me.MenuMailBoxSearch, Me.SemiAutomaticModeToolStripMenuItem, Me.MenuYelpSearch, Me.MenuFacebookSearch, Me.MenuTwitterSearch})
        Me.MenuSearch.Name = "MenuSearch"
        Me.MenuSearch.Size = New System.Drawing.Size(54, 20)
        Me.MenuSearch.Text = "Поиск"
        '
        'MenuFileSearch
        '
        Me.MenuFileSearch.Name = "MenuFileSearch"
        Me.MenuFileSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.MenuFileSearch.Size = New System.Drawing.Size(282, 22)
        Me.MenuFileSearch.Text = "Поиск в файлах и папках..."
        '
        'MenuFolderSearch
        '
        Me.MenuFolderSearch.Name = "MenuFolderSearch"
        Me.MenuFolderSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.MenuFolderSearch.Size = New System.Drawing.Size(282, 22)
        Me.MenuFolderSearch.Text = "Поиск на сайте..."
        '
        'MenuKeywordSearch
        '
        Me.MenuKeywordSearch.Name = "MenuKeywordSearch"
        Me.MenuKeywordSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.MenuKeywordSearch.Size = New System.Drawing.Size(282, 22)
        Me.MenuKeywordSearch.Text = "Поиск по ключевым словам..."
        '
        'WhoisSearchToolStripMenuItem
        '
        Me.WhoisSearchToolStripMenuItem.Name = "WhoisSearchToolStripMenuItem"
        Me.WhoisSearchToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.WhoisSearchToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.WhoisSearchToolStripMenuItem.Text = "Whois search..."
        '
        'CompanySearchToolStripMenuItem
        '
        Me.CompanySearchToolStripMenuItem.Name = "CompanySearchToolStripMenuItem"
        Me.CompanySearchToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.CompanySearchToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.CompanySearchToolStripMenuItem.Text = "Company search..."
        '
        'SearchbyList
        '
        Me.SearchbyList.Name = "SearchbyList"
        Me.SearchbyList.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.SearchbyList.Size = New System.Drawing.Size(282, 22)
        Me.SearchbyList.Text = "Поиск по списку..."
        '
        'MenuMailBoxSearch
        '
        Me.MenuMailBoxSearch.Name = "MenuMailBoxSearch"
        Me.MenuMailBoxSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.MenuMailBoxSearch.Size = New System.Drawing.Size(282, 22)
        Me.MenuMailBoxSearch.Text = "Поиск в почтовом ящике..."
        '
        'SemiAutomaticModeToolStripMenuItem
        '
        Me.SemiAutomaticModeToolStripMenuItem.Name = "SemiAutomaticModeToolStripMenuItem"
        Me.SemiAutomaticModeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SemiAutomaticModeToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.SemiAutomaticModeToolStripMenuItem.Text = "Semi-Automatic mode..."
        '
        'MenuYelpSearch
        '
        Me.MenuYelpSearch.Name = "MenuYelpSearch"
        Me.MenuYelpSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D8), System.Windows.Forms.Keys)
        Me.MenuYelpSearch.Size = New System.Drawing.Size(282, 22)
        Me.MenuYelpSearch.Text = "Поиск в Yelp..."
        '
        'MenuFacebookSearch
        '
        Me.MenuFacebookSearch.Name = "MenuFacebookSearch"
        Me.MenuFacebookSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D9), System.Windows.Forms.Keys)
        Me.MenuFacebookSearch.Size = New System.Drawing.Size(282, 22)
        Me.MenuFacebookSearch.Text = "Поиск в Facebook..."
        '
        'MenuTwitterSearch
        '
        Me.MenuTwitterSearch.Name = "MenuTwitterSearch"
        Me.MenuTwitterSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D0), System.Windows.Forms.Keys)
        Me.MenuTwitterSearch.Size = New System.Drawing.Size(282, 22)
        Me.MenuTwitterSearch.Text = "Поиск в Twitter..."
        '
        'mmEmailVerifier
        '
        Me.mmEmailVerifier.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartEmailVerifierToolStripMenuItem, Me.ToolStripSeparator9, Me.ToolStripMenuItem22, Me.ToolStripMenuItem25, Me.ToolStripMenuItem26, Me.ToolStripSeparator10, Me.ToolStripMenuItem11})
        Me.mmEmailVerifier.Name = "mmEmailVerifier"
        Me.mmEmailVerifier.Size = New System.Drawing.Size(87, 20)
        Me.mmEmailVerifier.Text = "Email Verifier"
        '
        'StartEmailVerifierToolStripMenuItem
        '
        Me.StartEmailVerifierToolStripMenuItem.Name = "StartEmailVerifierToolStripMenuItem"
        Me.StartEmailVerifierToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.StartEmailVerifierToolStripMenuItem.Text = "Start Email Verifier..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(207, 6)
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem22.Text = "Remove invalid emails"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem25.Text = "Remove unverified emails"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem26.Text = "Remove verified emails"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(207, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem11.Text = "Reset verification status"
        '
        'mmEmailSender
        '
        Me.mmEmailSender.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartEmailSenderToolStripMenuItem, Me.ToolStripSeparator11, Me.ToolStripMenuItem23, Me.ToolStripSeparator12, Me.ToolStripMenuItem24})
        Me.mmEmailSender.Name = "mmEmailSender"
        Me.mmEmailSender.Size = New System.Drawing.Size(87, 20)
        Me.mmEmailSender.Text = "Email Sender"
        '
        'StartEmailSenderToolStripMenuItem
        '
        Me.StartEmailSenderToolStripMenuItem.Name = "StartEmailSenderToolStripMenuItem"
        Me.StartEmailSenderToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.StartEmailSenderToolStripMenuItem.Text = "Start Email Sender..."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(207, 6)
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem23.Text = "Remove processed emails"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(207, 6)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem24.Text = "Reset send status"
        '
        'MenuExport
        '
        Me.MenuExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSaveAs, Me.MenuCopyToClipboard, Me.ToolStripMenuItem3, Me.MenuExcelExport, Me.ExportToOpenOfficeCalcToolStripMenuItem, Me.ToolStripMenuItem4, Me.MenuSaveDomains})
        Me.MenuExport.Name = "MenuExport"
        Me.MenuExport.Size = New System.Drawing.Size(64, 20)
        Me.MenuExport.Text = "Экспорт"
        '
        'MenuSaveAs
        '
        Me.MenuSaveAs.Name = "MenuSaveAs"
        Me.MenuSaveAs.Size = New System.Drawing.Size(264, 22)
        Me.MenuSaveAs.Text = "Сохранить в файл..."
        '
        'MenuCopyToClipboard
        '
        Me.MenuCopyToClipboard.Name = "MenuCopyToClipboard"
        Me.MenuCopyToClipboard.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MenuCopyToClipboard.Size = New System.Drawing.Size(264, 22)
        Me.MenuCopyToClipboard.Text = "Копировать в буфер..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(261, 6)
        '
        'MenuExcelExport
        '
        Me.MenuExcelExport.Name = "MenuExcelExport"
        Me.MenuExcelExport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.MenuExcelExport.Size = New System.Drawing.Size(264, 22)
        Me.MenuExcelExport.Text = "Экспорт в Microsoft Excel..."
        '
        'ExportToOpenOfficeCalcToolStripMenuItem
        '
        Me.ExportToOpenOfficeCalcToolStripMenuItem.Name = "ExportToOpenOfficeCalcToolStripMenuItem"
        Me.ExportToOpenOfficeCalcToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.ExportToOpenOfficeCalcToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ExportToOpenOfficeCalcToolStripMenuItem.Text = "Export to OpenOffice Calc..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(261, 6)
        '
        'MenuSaveDomains
        '
        Me.MenuSaveDomains.Name = "MenuSaveDomains"
        Me.MenuSaveDomains.Size = New System.Drawing.Size(264, 22)
        Me.MenuSaveDomains.Text = "Сохранить список ссылок..."
        '
        'MenuResults
        '
        Me.MenuResults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuRemoveDupes, Me.MenuRemoveAllFromThisDomain, Me.MenuRemoveOtherDomains, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripMenuItem19, Me.MenuRemoveAll, Me.ToolStripMenuItem5, Me.MenuFind, Me.MenuFindNext})
        Me.MenuResults.Name = "MenuResults"
        Me.MenuResults.Size = New System.Drawing.Size(81, 20)
        Me.MenuResults.Text = "Результаты"
        '
        'MenuRemoveDupes
        '
        Me.MenuRemoveDupes.Name = "MenuRemoveDupes"
        Me.MenuRemoveDupes.Size = New System.Drawing.Size(254, 22)
        Me.MenuRemoveDupes.Text = "Удалить повторяющиеся"
        '
        'MenuRemoveAllFromThisDomain
        '
        Me.MenuRemoveAllFromThisDomain.Name = "MenuRemoveAllFromThisDomain"
        Me.MenuRemoveAllFromThisDomain.Size = New System.Drawing.Size(254, 22)
        Me.MenuRemoveAllFromThisDomain.Text = "Удалить все с этого домена"
        '
        'MenuRemoveOtherDomains
        '
        Me.MenuRemoveOtherDomains.Name = "MenuRemoveOtherDomains"
        Me.MenuRemoveOtherDomains.Size = New System.Drawing.Size(254, 22)
        Me.MenuRemoveOtherDomains.Text = "Удалить все кроме этого домена"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(254, 22)
        Me.ToolStripMenuItem20.Text = "Remove all with alias@"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(254, 22)
        Me.ToolStripMenuItem21.Text = "Remove all from current source"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(254, 22)
        Me.ToolStripMenuItem19.Text = "Remove all, matching filter..."
        '
        'MenuRemoveAll
        '
        Me.MenuRemoveAll.Name = "MenuRemoveAll"
        Me.MenuRemoveAll.Size = New System.Drawing.Size(254, 22)
        Me.MenuRemoveAll.Text = "Удалить все"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(251, 6)
        '
        'MenuFind
        '
        Me.MenuFind.Name = "MenuFind"
        Me.MenuFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MenuFind.Size = New System.Drawing.Size(254, 22)
        Me.MenuFind.Text = "Найти..."
        '
        'MenuFindNext
        '
        Me.MenuFindNext.Name = "MenuFindNext"
        Me.MenuFindNext.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuFindNext.Size = New System.Drawing.Size(254, 22)
        Me.MenuFindNext.Text = "Найти далее"
        '
        'MenuSettings
        '
        Me.MenuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralSettingsToolStripMenuItem, Me.MenuInternetSettings, Me.ToolStripMenuItem6, Me.MenuChooseCountry, Me.ToolStripMenuItem7, Me.MenuLang})
        Me.MenuSettings.Name = "MenuSettings"
        Me.MenuSettings.Size = New System.Drawing.Size(79, 20)
        Me.MenuSettings.Text = "Настройки"
        '
        'GeneralSettingsToolStripMenuItem
        '
        Me.GeneralSettingsToolStripMenuItem.Name = "GeneralSettingsToolStripMenuItem"
        Me.GeneralSettingsToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.GeneralSettingsToolStripMenuItem.Text = "Общие настройки..."
        '
        'MenuInternetSettings
        '
        Me.MenuInternetSettings.Name = "MenuInternetSettings"
        Me.MenuInternetSettings.Size = New System.Drawing.Size(219, 22)
        Me.MenuInternetSettings.Text = "Настройки интернет..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(216, 6)
        Me.ToolStripMenuItem6.Visible = False
        '
        'MenuChooseCountry
        '
        Me.MenuChooseCountry.Name = "MenuChooseCountry"
        Me.MenuChooseCountry.Size = New System.Drawing.Size(219, 22)
        Me.MenuChooseCountry.Text = "Выбор местоположения..."
        Me.MenuChooseCountry.Visible = False
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(216, 6)
        '
        'MenuLang
        '
        Me.MenuLang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuID0, Me.MenuID1, Me.MenuID2, Me.MenuID3, Me.MenuID4, Me.MenuID5, Me.MenuID6})
        Me.MenuLang.Name = "MenuLang"
        Me.MenuLang.Size = New System.Drawing.Size(219, 22)
        Me.MenuLang.Text = "Язык (Language)"
        '
        'MenuID0
        '
        Me.MenuID0.Name = "MenuID0"
        Me.MenuID0.Size = New System.Drawing.Size(90, 22)
        Me.MenuID0.Text = "id1"
        '
        'MenuID1
        '
        Me.MenuID1.Name = "MenuID1"
        Me.MenuID1.Size = New System.Drawing.Size(90, 22)
        Me.MenuID1.Text = "id2"
        '
        'MenuID2
        '
        Me.MenuID2.Name = "MenuID2"
        Me.MenuID2.Size = New System.Drawing.Size(90, 22)
        Me.MenuID2.Text = "id3"
        '
        'MenuID3
        '
        Me.MenuID3.Name = "MenuID3"
        Me.MenuID3.Size = New System.Drawing.Size(90, 22)
        Me.MenuID3.Text = "id4"
        '
        'MenuID4
        '
        Me.MenuID4.Name = "MenuID4"
        Me.MenuID4.Size = New System.Drawing.Size(90, 22)
        Me.MenuID4.Text = "id5"
        '
        'MenuID5
        '
        Me.MenuID5.Name = "MenuID5"
        Me.MenuID5.Size = New System.Drawing.Size(90, 22)
        Me.MenuID5.Text = "id6"
        '
        'MenuID6
        '
        Me.MenuID6.Name = "MenuID6"
        Me.MenuID6.Size = New System.Drawing.Size(90, 22)
        Me.MenuID6.Text = "id7"
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOfficialWebsite, Me.MenuTechnicalSupport, Me.VideoTutorialsToolStripMenuItem, Me.ToolStripMenuItem8, Me.MenuBuyEE, Me.UpgradeLicenseToolStripMenuItem, Me.EngerRegistrationKeyToolStripMenuItem, Me.ToolStripMenuItem9, Me.MenuAbout})
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Size = New System.Drawing.Size(65, 20)
        Me.MenuHelp.Text = "Справка"
        '
        'MenuOfficialWebsite
        '
        Me.MenuOfficialWebsite.Name = "MenuOfficialWebsite"
        Me.MenuOfficialWebsite.Size = New System.Drawing.Size(236, 22)
        Me.MenuOfficialWebsite.Text = "Официальный сайт..."
        '
        'MenuTechnicalSupport
        '
        Me.MenuTechnicalSupport.Name = "MenuTechnicalSupport"
        Me.MenuTechnicalSupport.Size = New System.Drawing.Size(236, 22)
        Me.MenuTechnicalSupport.Text = "Техническая поддержка..."
        '
        'VideoTutorialsToolStripMenuItem
        '
        Me.VideoTutorialsToolStripMenuItem.Name = "VideoTutorialsToolStripMenuItem"
        Me.VideoTutorialsToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.VideoTutorialsToolStripMenuItem.Text = "Video tutorials"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(233, 6)
        '
        'MenuBuyEE
        '
        Me.MenuBuyEE.Name = "MenuBuyEE"
        Me.MenuBuyEE.Size = New System.Drawing.Size(236, 22)
        Me.MenuBuyEE.Text = "Купить Email Studio..."
        '
        'UpgradeLicenseToolStripMenuItem
        '
        Me.UpgradeLicenseToolStripMenuItem.Name = "UpgradeLicenseToolStripMenuItem"
        Me.UpgradeLicenseToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.UpgradeLicenseToolStripMenuItem.Text = "Upgrade license..."
        Me.UpgradeLicenseToolStripMenuItem.Visible = False
        '
        'EngerRegistrationKeyToolStripMenuItem
        '
        Me.EngerRegistrationKeyToolStripMenuItem.Name = "EngerRegistrationKeyToolStripMenuItem"
        Me.EngerRegistrationKeyToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.EngerRegistrationKeyToolStripMenuItem.Text = "Activate with registration key..."
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(233, 6)
        '
        'MenuAbout
        '
        Me.MenuAbout.Name = "MenuAbout"
        Me.MenuAbout.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuAbout.Size = New System.Drawing.Size(236, 22)
        Me.MenuAbout.Text = "О программе..."
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabSearch)
        Me.tabControl1.Controls.Add(Me.tabQueue)
        Me.tabControl1.Controls.Add(Me.tabLog)
        Me.tabControl1.Location = New System.Drawing.Point(12, 81)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(1177, 466)
        Me.tabControl1.TabIndex = 12
        '
        'tabSearch
        '
        Me.tabSearch.BackColor = System.Drawing.Color.Transparent
        Me.tabSearch.Controls.Add(Me.pFilter)
        Me.tabSearch.Location = New System.Drawing.Point(4, 22)
        Me.tabSearch.Name = "tabSearch"
        Me.tabSearch.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSearch.Size = New System.Drawing.Size(1169, 440)
        Me.tabSearch.TabIndex = 0
        Me.tabSearch.Text = "     Результаты      "
        '
        'pFilter
        '
        Me.pFilter.AutoSize = True
        Me.pFilter.Controls.Add(Me.chkOthers)
        Me.pFilter.Controls.Add(Me.chkTwitter)
        Me.pFilter.Controls.Add(Me.chkFacebook)
        Me.pFilter.Controls.Add(Me.chkSkypes)
        Me.pFilter.Controls.Add(Me.chkEmails)
        Me.pFilter.Controls.Add(Me.chkPhones)
        Me.pFilter.Location = New System.Drawing.Point(6, 0)
        Me.pFilter.Name = "pFilter"
        Me.pFilter.Size = New System.Drawing.Size(787, 41)
        Me.pFilter.TabIndex = 0
        Me.pFilter.Visible = False
        '
        'chkOthers
        '
        Me.chkOthers.AutoSize = True
        Me.chkOthers.Location = New System.Drawing.Point(450, 21)
        Me.chkOthers.Name = "chkOthers"
        Me.chkOthers.Size = New System.Drawing.Size(57, 17)
        Me.chkOthers.TabIndex = 6
        Me.chkOthers.Text = "Others"
        Me.chkOthers.UseVisualStyleBackColor = True
        '
        'chkTwitter
        '
        Me.chkTwitter.AutoSize = True
        Me.chkTwitter.Location = New System.Drawing.Point(359, 21)
        Me.chkTwitter.Name = "chkTwitter"
        Me.chkTwitter.Size = New System.Drawing.Size(85, 17)
        Me.chkTwitter.TabIndex = 5
        Me.chkTwitter.Text = "Twitter UIDs"
        Me.chkTwitter.UseVisualStyleBackColor = True
        '
        'chkFacebook
        '
        Me.chkFacebook.AutoSize = True
        Me.chkFacebook.Location = New System.Drawing.Point(252, 21)
        Me.chkFacebook.Name = "chkFacebook"
        Me.chkFacebook.Size = New System.Drawing.Size(101, 17)
        Me.chkFacebook.TabIndex = 4
        Me.chkFacebook.Text = "Facebook UIDs"
        Me.chkFacebook.UseVisualStyleBackColor = True
        '
        'chkSkypes
        '
        Me.chkSkypes.AutoSize = True
        Me.chkSkypes.Location = New System.Drawing.Point(171, 21)
        Me.chkSkypes.Name = "chkSkypes"
        Me.chkSkypes.Size = New System.Drawing.Size(75, 17)
        Me.chkSkypes.TabIndex = 3
        Me.chkSkypes.Text = "Skype IDs"
        Me.chkSkypes.UseVisualStyleBackColor = True
        '
        'chkEmails
        '
        Me.chkEmails.AutoSize = True
        Me.chkEmails.Location = New System.Drawing.Point(3, 21)
        Me.chkEmails.Name = "chkEmails"
        Me.chkEmails.Size = New System.Drawing.Size(56, 17)
        Me.chkEmails.TabIndex = 2
        Me.chkEmails.Text = "Emails"
        Me.chkEmails.UseVisualStyleBackColor = True
        '
        'chkPhones
        '
        Me.chkPhones.AutoSize = True
        Me.chkPhones.Location = New System.Drawing.Point(65, 21)
        Me.chkPhones.Name = "chkPhones"
        Me.chkPhones.Size = New System.Drawing.Size(100, 17)
        Me.chkPhones.TabIndex = 1
        Me.chkPhones.Text = "Phone numbers"
        Me.chkPhones.UseVisualStyleBackColor = True
        '
        'tabQueue
        '
        Me.tabQueue.BackColor = System.Drawing.SystemColors.Control
        Me.tabQueue.Controls.Add(Me.SplitQueue)
        Me.tabQueue.Location = New System.Drawing.Point(4, 22)
        Me.tabQueue.Name = "tabQueue"
        Me.tabQueue.Padding = New System.Windows.Forms.Padding(3)
        Me.tabQueue.Size = New System.Drawing.Size(1169, 440)
        Me.tabQueue.TabIndex = 1
        Me.tabQueue.Text = "     Очередь     "
        '
        'SplitQueue
        '
        Me.SplitQueue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitQueue.Location = New System.Drawing.Point(3, 3)
        Me.SplitQueue.Name = "SplitQueue"
        Me.SplitQueue.Size = New System.Drawing.Size(1163, 434)
        Me.SplitQueue.SplitterDistance = 773
        Me.SplitQueue.TabIndex = 0
        '
        'tabLog
        '
        Me.tabLog.BackColor = System.Drawing.SystemColors.Control
        Me.tabLog.Controls.Add(Me.SplitLog)
        Me.tabLog.Controls.Add(Me.Label2)
        Me.tabLog.Location = New System.Drawing.Point(4, 22)
        Me.tabLog.Name = "tabLog"
        Me.tabLog.Size = New System.Drawing.Size(1169, 440)
        Me.tabLog.TabIndex = 2
        Me.tabLog.Text = "     Журнал     "
        '
        'SplitLog
        '
        Me.SplitLog.Location = New System.Drawing.Point(3, 3)
        Me.SplitLog.Name = "SplitLog"
        Me.SplitLog.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitLog.Panel1
        '
        Me.SplitLog.Panel1.Controls.Add(Me.DomainsToolbar)
        '
        'SplitLog.Panel2
        '
        Me.SplitLog.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitLog.Panel2.Controls.Add(Me.PanelChart)
        Me.SplitLog.Size = New System.Drawing.Size(1093, 419)
        Me.SplitLog.SplitterDistance = 209
        Me.SplitLog.TabIndex = 10
        '
        'DomainsToolbar
        '
        Me.DomainsToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.DomainsToolbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DomainsToolbar.CanOverflow = False
        Me.DomainsToolbar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DomainsToolbar.GripMargin = New System.Windows.Forms.Padding(0)
        Me.DomainsToolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.DomainsToolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.DomainsToolbar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DomainsToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonUpdateDomains, Me.ToolStripSeparator5, Me.ButtonSkipDomain, Me.ButtonReScanDomain})
        Me.DomainsToolbar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.DomainsToolbar.Location = New System.Drawing.Point(0, 0)
        Me.DomainsToolbar.Name = "DomainsToolbar"
        Me.DomainsToolbar.Padding = New System.Windows.Forms.Padding(0)
        Me.DomainsToolbar.Size = New System.Drawing.Size(1093, 31)
        Me.DomainsToolbar.TabIndex = 11
        Me.DomainsToolbar.Text = "ToolStrip1"
        '
        'ButtonUpdateDomains
        '
        Me.ButtonUpdateDomains.Image = CType(resources.GetObject("ButtonUpdateDomains.Image"), System.Drawing.Image)
        Me.ButtonUpdateDomains.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ButtonUpdateDomains.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonUpdateDomains.Name = "ButtonUpdateDomains"
        Me.ButtonUpdateDomains.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.ButtonUpdateDomains.Size = New System.Drawing.Size(112, 28)
        Me.ButtonUpdateDomains.Text = "Refresh list"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'ButtonSkipDomain
        '
        Me.ButtonSkipDomain.Image = CType(resources.GetObject("ButtonSkipDomain.Image"), System.Drawing.Image)
        Me.ButtonSkipDomain.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ButtonSkipDomain.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonSkipDomain.Name = "ButtonSkipDomain"
        Me.ButtonSkipDomain.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.ButtonSkipDomain.Size = New System.Drawing.Size(121, 28)
        Me.ButtonSkipDomain.Text = "Skip domain"
        '
        'ButtonReScanDomain
        '
        Me.ButtonReScanDomain.Image = CType(resources.GetObject("ButtonReScanDomain.Image"), System.Drawing.Image)
        Me.ButtonReScanDomain.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ButtonReScanDomain.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonReScanDomain.Name = "ButtonReScanDomain"
        Me.ButtonReScanDomain.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.ButtonReScanDomain.Size = New System.Drawing.Size(141, 28)
        Me.ButtonReScanDomain.Text = "Re-scan domain"
        Me.ButtonReScanDomain.Visible = False
        '
        'PanelChart
        '
        Me.PanelChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelChart.ColumnCount = 5
        Me.PanelChart.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.PanelChart.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.PanelChart.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.PanelChart.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.PanelChart.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.PanelChart.Controls.Add(Me.ChartUrls, 0, 0)
        Me.PanelChart.Controls.Add(Me.ChartEmailsUrlsThreads, 4, 0)
        Me.PanelChart.Controls.Add(Me.ChartEmails, 2, 0)
        Me.PanelChart.Location = New System.Drawing.Point(-213, 33)
        Me.PanelChart.Name = "PanelChart"
        Me.PanelChart.RowCount = 1
        Me.PanelChart.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanelChart.Size = New System.Drawing.Size(1518, 140)
        Me.PanelChart.TabIndex = 13
        '
        'ChartUrls
        '
        Me.ChartUrls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartUrls.BackColor = System.Drawing.Color.Transparent
        Me.ChartUrls.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        ChartArea1.Area3DStyle.Enable3D = True
        ChartArea1.Name = "ChartArea1"
        Me.ChartUrls.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.ChartUrls.Legends.Add(Legend1)
        Me.ChartUrls.Location = New System.Drawing.Point(3, 3)
        Me.ChartUrls.Name = "ChartUrls"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series1.IsValueShownAsLabel = True
        Series1.LabelFormat = " "
        Series1.LabelToolTip = " "
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.No
        Me.ChartUrls.Series.Add(Series1)
        Me.ChartUrls.Size = New System.Drawing.Size(449, 134)
        Me.ChartUrls.SuppressExceptions = True
        Me.ChartUrls.TabIndex = 3
        Me.ChartUrls.Visible = False
        '
        'ChartEmailsUrlsThreads
        '
        Me.ChartEmailsUrlsThreads.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartEmailsUrlsThreads.BackColor = System.Drawing.Color.Transparent
        Me.ChartEmailsUrlsThreads.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        ChartArea2.AxisX.MajorGrid.Enabled = False
        ChartArea2.AxisY.MajorGrid.Enabled = False
        ChartArea2.Name = "ChartArea1"
        Me.ChartEmailsUrlsThreads.ChartAreas.Add(ChartArea2)
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend2.Name = "Legend1"
        Me.ChartEmailsUrlsThreads.Legends.Add(Legend2)
        Me.ChartEmailsUrlsThreads.Location = New System.Drawing.Point(1063, 3)
        Me.ChartEmailsUrlsThreads.Name = "ChartEmailsUrlsThreads"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Legend = "Legend1"
        Series2.Name = "Emails found"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series3.Legend = "Legend1"
        Series3.Name = "URLs downloaded"
        Me.ChartEmailsUrlsThreads.Series.Add(Series2)
        Me.ChartEmailsUrlsThreads.Series.Add(Series3)
        Me.ChartEmailsUrlsThreads.Size = New System.Drawing.Size(452, 134)
        Me.ChartEmailsUrlsThreads.SuppressExceptions = True
        Me.ChartEmailsUrlsThreads.TabIndex = 6
        Me.ChartEmailsUrlsThreads.Visible = False
        '
        'ChartEmails
        '
        Me.ChartEmails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartEmails.BackColor = System.Drawing.Color.Transparent
        Me.ChartEmails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        ChartArea3.Area3DStyle.Enable3D = True
        ChartArea3.Name = "ChartArea1"
        Me.ChartEmails.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.ChartEmails.Legends.Add(Legend3)
        Me.ChartEmails.Location = New System.Drawing.Point(533, 3)
        Me.ChartEmails.Name = "ChartEmails"
        Me.ChartEmails.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Pastel
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series4.IsValueShownAsLabel = True
        Series4.LabelFormat = " "
        Series4.LabelToolTip = " "
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Series4.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.No
        Me.ChartEmails.Series.Add(Series4)
        Me.ChartEmails.Size = New System.Drawing.Size(449, 134)
        Me.ChartEmails.SuppressExceptions = True
        Me.ChartEmails.TabIndex = 7
        Me.ChartEmails.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 9
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Standart")
        Me.ImageList1.Images.SetKeyName(1, "Skype")
        Me.ImageList1.Images.SetKeyName(2, "Phone")
        Me.ImageList1.Images.SetKeyName(3, "Custom")
        Me.ImageList1.Images.SetKeyName(4, "Valid")
        Me.ImageList1.Images.SetKeyName(5, "Twitter")
        Me.ImageList1.Images.SetKeyName(6, "Facebook")
        Me.ImageList1.Images.SetKeyName(7, "Invalid")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Yelp")
        Me.ImageList2.Images.SetKeyName(1, "Good")
        Me.ImageList2.Images.SetKeyName(2, "Bad")
        Me.ImageList2.Images.SetKeyName(3, "Play")
        Me.ImageList2.Images.SetKeyName(4, "Ask")
        Me.ImageList2.Images.SetKeyName(5, "Aol")
        Me.ImageList2.Images.SetKeyName(6, "Bing")
        Me.ImageList2.Images.SetKeyName(7, "Google")
        Me.ImageList2.Images.SetKeyName(8, "Yahoo")
        Me.ImageList2.Images.SetKeyName(9, "Stopped")
        Me.ImageList2.Images.SetKeyName(10, "Skipped")
        Me.ImageList2.Images.SetKeyName(11, "OtherURL")
        Me.ImageList2.Images.SetKeyName(12, "Baidu")
        Me.ImageList2.Images.SetKeyName(13, "Rambler")
        Me.ImageList2.Images.SetKeyName(14, "Yandex")
        Me.ImageList2.Images.SetKeyName(15, "Go.Mail")
        Me.ImageList2.Images.SetKeyName(16, "facebook16.png")
        Me.ImageList2.Images.SetKeyName(17, "twitter16.png")
        '
        'BW1
        '
        Me.BW1.WorkerReportsProgress = True
        Me.BW1.WorkerSupportsCancellation = True
        '
        'mContextListEmails
        '
        Me.mContextListEmails.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditContact, Me.ToolStripSeparator7, Me.MenuAddEmails, Me.ToolStripMenuItem13, Me.CreateEmail, Me.OpenWebpage, Me.OpenDomain, Me.ToolStripMenuItem14, Me.RemoveContact, Me.RemoveAll, Me.ToolStripMenuItem15, Me.RemoveAllWithName, Me.RemoveAllFromDomain, Me.RemoveAllFromWebpage, Me.RemovebyFilter, Me.ToolStripMenuItem10, Me.ContextShowEmailValidationLog})
        Me.mContextListEmails.Name = "ContextMenuStrip1"
        Me.mContextListEmails.Size = New System.Drawing.Size(231, 298)
        '
        'EditContact
        '
        Me.EditContact.Name = "EditContact"
        Me.EditContact.Size = New System.Drawing.Size(230, 22)
        Me.EditContact.Text = "Редактировать контакт..."
        Me.EditContact.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(227, 6)
        Me.ToolStripSeparator7.Visible = False
        '
        'MenuAddEmails
        '
        Me.MenuAddEmails.Name = "MenuAddEmails"
        Me.MenuAddEmails.ShortcutKeys = System.Windows.Forms.Keys.Insert
        Me.MenuAddEmails.Size = New System.Drawing.Size(230, 22)
        Me.MenuAddEmails.Text = "Add emails..."
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(227, 6)
        '
        'CreateEmail
        '
        Me.CreateEmail.Name = "CreateEmail"
        Me.CreateEmail.Size = New System.Drawing.Size(230, 22)
        Me.CreateEmail.Text = "Создать письмо"
        '
        'OpenWebpage
        '
        Me.OpenWebpage.Name = "OpenWebpage"
        Me.OpenWebpage.Size = New System.Drawing.Size(230, 22)
        Me.OpenWebpage.Text = "Открыть страницу"
        '
        'OpenDomain
        '
        Me.OpenDomain.Name = "OpenDomain"
        Me.OpenDomain.Size = New System.Drawing.Size(230, 22)
        Me.OpenDomain.Text = "Открыть домен"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(227, 6)
        '
        'RemoveContact
        '
        Me.RemoveContact.Name = "RemoveContact"
        Me.RemoveContact.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.RemoveContact.Size = New System.Drawing.Size(230, 22)
        Me.RemoveContact.Text = "Удалить контакт"
        '
        'RemoveAll
        '
        Me.RemoveAll.Name = "RemoveAll"
        Me.RemoveAll.Size = New System.Drawing.Size(230, 22)
        Me.RemoveAll.Text = "Удалить все"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(227, 6)
        Me.ToolStripMenuItem15.Visible = False
        '
        'RemoveAllWithName
        '
        Me.RemoveAllWithName.Name = "RemoveAllWithName"
        Me.RemoveAllWithName.Size = New System.Drawing.Size(230, 22)
        Me.RemoveAllWithName.Text = "Удалить все с именем''"
        Me.RemoveAllWithName.Visible = False
        '
        'RemoveAllFromDomain
        '
        Me.RemoveAllFromDomain.Name = "RemoveAllFromDomain"
        Me.RemoveAllFromDomain.Size = New System.Drawing.Size(230, 22)
        Me.RemoveAllFromDomain.Text = "Удалить все с домена ''"
        Me.RemoveAllFromDomain.Visible = False
        '
        'RemoveAllFromWebpage
        '
        Me.RemoveAllFromWebpage.Name = "RemoveAllFromWebpage"
        Me.RemoveAllFromWebpage.Size = New System.Drawing.Size(230, 22)
        Me.RemoveAllFromWebpage.Text = "Удалить все со страницы ''"
        Me.RemoveAllFromWebpage.Visible = False
        '
        'RemovebyFilter
        '
        Me.RemovebyFilter.Name = "RemovebyFilter"
        Me.RemovebyFilter.Size = New System.Drawing.Size(230, 22)
        Me.RemovebyFilter.Text = "Удалить все, содержащее..."
        Me.RemovebyFilter.Visible = False
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(227, 6)
        '
        'ContextShowEmailValidationLog
        '
        Me.ContextShowEmailValidationLog.Name = "ContextShowEmailValidationLog"
        Me.ContextShowEmailValidationLog.Size = New System.Drawing.Size(230, 22)
        Me.ContextShowEmailValidationLog.Text = "Current email validation log..."
        '
        'mContextListQueue
        '
        Me.mContextListQueue.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyURLtoClipboard, Me.ToolStripMenuItem1, Me.SaveListtoFile, Me.ToolStripMenuItem17, Me.RedownloadURLToolStripMenuItem})
        Me.mContextListQueue.Name = "mContextListQueue"
        Me.mContextListQueue.Size = New System.Drawing.Size(256, 82)
        '
        'CopyURLtoClipboard
        '
        Me.CopyURLtoClipboard.Name = "CopyURLtoClipboard"
        Me.CopyURLtoClipboard.Size = New System.Drawing.Size(255, 22)
        Me.CopyURLtoClipboard.Text = "Копировать URL в буфер обмена"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(252, 6)
        '
        'SaveListtoFile
        '
        Me.SaveListtoFile.Name = "SaveListtoFile"
        Me.SaveListtoFile.Size = New System.Drawing.Size(255, 22)
        Me.SaveListtoFile.Text = "Сохранить список..."
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(252, 6)
        '
        'RedownloadURLToolStripMenuItem
        '
        Me.RedownloadURLToolStripMenuItem.Name = "RedownloadURLToolStripMenuItem"
        Me.RedownloadURLToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.RedownloadURLToolStripMenuItem.Text = "Re-download URL"
        '
        'StopTimer
        '
        Me.StopTimer.Interval = 500
        '
        'StartupTimer
        '
        Me.StartupTimer.Interval = 50
        '
        'ImageListDomains
        '
        Me.ImageListDomains.ImageStream = CType(resources.GetObject("ImageListDomains.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListDomains.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListDomains.Images.SetKeyName(0, "WWW")
        '
        'tmrMinute
        '
        Me.tmrMinute.Enabled = False
        Me.tmrMinute.Interval = 20000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1033, -2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'tmrUpdateEmails
        '
        Me.tmrUpdateEmails.Enabled = True
        Me.tmrUpdateEmails.Interval = 2000
        '
        'tmrUpdateQueue
        '
        Me.tmrUpdateQueue.Enabled = True
        Me.tmrUpdateQueue.Interval = 500
        '
        'tmrUpdateQueueModified
        '
        Me.tmrUpdateQueueModified.Enabled = True
        Me.tmrUpdateQueueModified.Interval = 500
        '
        'tmrUpdateThreads
        '
        Me.tmrUpdateThreads.Enabled = True
        Me.tmrUpdateThreads.Interval = 1000
        '
        'tmrUpdateDomains
        '
        Me.tmrUpdateDomains.Enabled = True
        Me.tmrUpdateDomains.Interval = 15000
        '
        'tmrUpdateStatus
        '
        Me.tmrUpdateStatus.Enabled = True
        Me.tmrUpdateStatus.Interval = 2500
        '
        'tmrRemoveBlockedDomains
        '
        Me.tmrRemoveBlockedDomains.Enabled = True
        Me.tmrRemoveBlockedDomains.Interval = 2000
        '
        'tmrAutoSave
        '
        Me.tmrAutoSave.Enabled = True
        Me.tmrAutoSave.Interval = 60000
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1105, -2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(66, 23)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'tmrCheckLic
        '
        Me.tmrCheckLic.Interval = 1000
        '
        'tmrCheckReply
        '
        Me.tmrCheckReply.Interval = 500
        '
        'tmrTrial200
        '
        Me.tmrTrial200.Interval = 3000
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(805, -2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 15
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1201, 572)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.MainToolbar)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu
        Me.MinimumSize = New System.Drawing.Size(100, 39)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZalveNo Email Studio"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.MainToolbar.ResumeLayout(False)
        Me.MainToolbar.PerformLayout()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.tabControl1.ResumeLayout(False)
        Me.tabSearch.ResumeLayout(False)
        Me.tabSearch.PerformLayout()
        Me.pFilter.ResumeLayout(False)
        Me.pFilter.PerformLayout()
        Me.tabQueue.ResumeLayout(False)
        CType(Me.SplitQueue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitQueue.ResumeLayout(False)
        Me.tabLog.ResumeLayout(False)
        Me.tabLog.PerformLayout()
        Me.SplitLog.Panel1.ResumeLayout(False)
        Me.SplitLog.Panel1.PerformLayout()
        Me.SplitLog.Panel2.ResumeLayout(False)
        CType(Me.SplitLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitLog.ResumeLayout(False)
        Me.DomainsToolbar.ResumeLayout(False)
        Me.DomainsToolbar.PerformLayout()
        Me.PanelChart.ResumeLayout(False)
        CType(Me.ChartUrls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartEmailsUrlsThreads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartEmails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mContextListEmails.ResumeLayout(False)
        Me.mContextListQueue.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
