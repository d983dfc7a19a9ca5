Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacebook2
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacebook2))
        Me.PanelGeneral = New System.Windows.Forms.Panel()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkNewSearch = New System.Windows.Forms.CheckBox()
        Me.TabTypeSearch = New System.Windows.Forms.TabControl()
        Me.TabGetUserInfo = New System.Windows.Forms.TabPage()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.b5Clear = New System.Windows.Forms.Button()
        Me.b51 = New System.Windows.Forms.Button()
        Me.b53 = New System.Windows.Forms.Button()
        Me.b52 = New System.Windows.Forms.Button()
        Me.OptionUserInfoGroups = New System.Windows.Forms.RadioButton()
        Me.OptionUserInfoLiked = New System.Windows.Forms.RadioButton()
        Me.OptionUserInfoFriends = New System.Windows.Forms.RadioButton()
        Me.OptionUserInfoGeneral = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtGetUserInfo = New System.Windows.Forms.TextBox()
        Me.TabScanPosts = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.b4Clear = New System.Windows.Forms.Button()
        Me.b41 = New System.Windows.Forms.Button()
        Me.b43 = New System.Windows.Forms.Button()
        Me.b42 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtLastDays = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtInputScanPosts = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnStartSearch = New System.Windows.Forms.Button()
        Me.lnkLogout = New System.Windows.Forms.LinkLabel()
        Me.chkOnlyWithEmail = New System.Windows.Forms.CheckBox()
        Me.chkOnlyWithPhone = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ImageAvatar = New System.Windows.Forms.PictureBox()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabKeyword = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtKeywordSearch = New System.Windows.Forms.TextBox()
        Me.OptionSearchPages = New System.Windows.Forms.RadioButton()
        Me.OptionSearchPlaces = New System.Windows.Forms.RadioButton()
        Me.chkFollowWebsites = New System.Windows.Forms.CheckBox()
        Me.PanelGeneral.SuspendLayout()
        Me.TabTypeSearch.SuspendLayout()
        Me.TabGetUserInfo.SuspendLayout()
        Me.TabScanPosts.SuspendLayout()
        CType(Me.ImageAvatar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabKeyword.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelGeneral
        '
        Me.PanelGeneral.Controls.Add(Me.txtPassword)
        Me.PanelGeneral.Controls.Add(Me.txtLogin)
        Me.PanelGeneral.Controls.Add(Me.Label7)
        Me.PanelGeneral.Controls.Add(Me.Label8)
        Me.PanelGeneral.Controls.Add(Me.chkNewSearch)
        Me.PanelGeneral.Controls.Add(Me.TabTypeSearch)
        Me.PanelGeneral.Controls.Add(Me.btnStartSearch)
        Me.PanelGeneral.Controls.Add(Me.lnkLogout)
        Me.PanelGeneral.Controls.Add(Me.chkOnlyWithEmail)
        Me.PanelGeneral.Controls.Add(Me.chkOnlyWithPhone)
        Me.PanelGeneral.Controls.Add(Me.Label5)
        Me.PanelGeneral.Controls.Add(Me.ImageAvatar)
        Me.PanelGeneral.Controls.Add(Me.LabelName)
        Me.PanelGeneral.Location = New System.Drawing.Point(0, 77)
        Me.PanelGeneral.Name = "PanelGeneral"
        Me.PanelGeneral.Size = New System.Drawing.Size(787, 451)
        Me.PanelGeneral.TabIndex = 13
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(586, 224)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(183, 20)
        Me.txtPassword.TabIndex = 43
        '
        'txtLogin
        '
        Me.txtLogin.Location = New System.Drawing.Point(586, 169)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(183, 20)
        Me.txtLogin.TabIndex = 42
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(583, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 13)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "Facebook Password"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(585, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Facebook Email:"
        '
        'chkNewSearch
        '
        Me.chkNewSearch.AutoSize = True
        Me.chkNewSearch.Checked = True
        Me.chkNewSearch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNewSearch.Location = New System.Drawing.Point(586, 114)
        Me.chkNewSearch.Name = "chkNewSearch"
        Me.chkNewSearch.Size = New System.Drawing.Size(85, 17)
        Me.chkNewSearch.TabIndex = 39
        Me.chkNewSearch.Text = "New Search"
        Me.chkNewSearch.UseVisualStyleBackColor = True
        '
        'TabTypeSearch
        '
        Me.TabTypeSearch.Controls.Add(Me.TabKeyword)
        Me.TabTypeSearch.Controls.Add(Me.TabGetUserInfo)
        Me.TabTypeSearch.Controls.Add(Me.TabScanPosts)
        Me.TabTypeSearch.ImageList = Me.ImageList1
        Me.TabTypeSearch.Location = New System.Drawing.Point(3, 18)
        Me.TabTypeSearch.Name = "TabTypeSearch"
        Me.TabTypeSearch.SelectedIndex = 0
        Me.TabTypeSearch.Size = New System.Drawing.Size(566, 416)
        Me.TabTypeSearch.TabIndex = 28
        '
        'TabGetUserInfo
        '
        Me.TabGetUserInfo.Controls.Add(Me.Button3)
        Me.TabGetUserInfo.Controls.Add(Me.b5Clear)
        Me.TabGetUserInfo.Controls.Add(Me.b51)
        Me.TabGetUserInfo.Controls.Add(Me.b53)
        Me.TabGetUserInfo.Controls.Add(Me.b52)
        Me.TabGetUserInfo.Controls.Add(Me.OptionUserInfoGroups)
        Me.TabGetUserInfo.Controls.Add(Me.OptionUserInfoLiked)
        Me.TabGetUserInfo.Controls.Add(Me.OptionUserInfoFriends)
        Me.TabGetUserInfo.Controls.Add(Me.OptionUserInfoGeneral)
        Me.TabGetUserInfo.Controls.Add(Me.Label10)
        Me.TabGetUserInfo.Controls.Add(Me.txtGetUserInfo)
        Me.TabGetUserInfo.ImageIndex = 2
        Me.TabGetUserInfo.Location = New System.Drawing.Point(4, 23)
        Me.TabGetUserInfo.Name = "TabGetUserInfo"
        Me.TabGetUserInfo.Size = New System.Drawing.Size(558, 389)
        Me.TabGetUserInfo.TabIndex = 4
        Me.TabGetUserInfo.Tag = "2"
        Me.TabGetUserInfo.Text = "Get User Info"
        Me.TabGetUserInfo.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(339, 350)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(203, 23)
        Me.Button3.TabIndex = 31
        Me.Button3.Text = "Add Your ID"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'b5Clear
        '
        Me.b5Clear.Location = New System.Drawing.Point(19, 350)
        Me.b5Clear.Name = "b5Clear"
        Me.b5Clear.Size = New System.Drawing.Size(70, 23)
        Me.b5Clear.TabIndex = 30
        Me.b5Clear.Text = "Clear"
        Me.b5Clear.UseVisualStyleBackColor = True
        '
        'b51
        '
        Me.b51.Location = New System.Drawing.Point(95, 350)
        Me.b51.Name = "b51"
        Me.b51.Size = New System.Drawing.Size(116, 23)
        Me.b51.TabIndex = 28
        Me.b51.Text = "Paste from Clipboard"
        Me.b51.UseVisualStyleBackColor = True
        '
        'b53
        '
        Me.b53.Location = New System.Drawing.Point(217, 350)
        Me.b53.Name = "b53"
        Me.b53.Size = New System.Drawing.Size(116, 23)
        Me.b53.TabIndex = 27
        Me.b53.Text = "Load from Results"
        Me.b53.UseVisualStyleBackColor = True
        Me.b53.Visible = False
        '
        'b52
        '
        Me.b52.Location = New System.Drawing.Point(413, 370)
        Me.b52.Name = "b52"
        Me.b52.Size = New System.Drawing.Size(116, 23)
        Me.b52.TabIndex = 26
        Me.b52.Text = "Load from File"
        Me.b52.UseVisualStyleBackColor = True
        Me.b52.Visible = False
        '
        'OptionUserInfoGroups
        '
        Me.OptionUserInfoGroups.AutoSize = True
        Me.OptionUserInfoGroups.Location = New System.Drawing.Point(452, 14)
        Me.OptionUserInfoGroups.Name = "OptionUserInfoGroups"
        Me.OptionUserInfoGroups.Size = New System.Drawing.Size(95, 17)
        Me.OptionUserInfoGroups.TabIndex = 23
        Me.OptionUserInfoGroups.Text = "Group's Joined"
        Me.OptionUserInfoGroups.UseVisualStyleBackColor = True
        '
        'OptionUserInfoLiked
        '
        Me.OptionUserInfoLiked.AutoSize = True
        Me.OptionUserInfoLiked.Location = New System.Drawing.Point(360, 14)
        Me.OptionUserInfoLiked.Name = "OptionUserInfoLiked"
        Me.OptionUserInfoLiked.Size = New System.Drawing.Size(86, 17)
        Me.OptionUserInfoLiked.TabIndex = 22
        Me.OptionUserInfoLiked.Text = "Page's Liked"
        Me.OptionUserInfoLiked.UseVisualStyleBackColor = True
        '
        'OptionUserInfoFriends
        '
        Me.OptionUserInfoFriends.AutoSize = True
        Me.OptionUserInfoFriends.Location = New System.Drawing.Point(263, 14)
        Me.OptionUserInfoFriends.Name = "OptionUserInfoFriends"
        Me.OptionUserInfoFriends.Size = New System.Drawing.Size(91, 17)
        Me.OptionUserInfoFriends.TabIndex = 21
        Me.OptionUserInfoFriends.Text = "User's Friends"
        Me.OptionUserInfoFriends.UseVisualStyleBackColor = True
        '
        'OptionUserInfoGeneral
        '
        Me.OptionUserInfoGeneral.AutoSize = True
        Me.OptionUserInfoGeneral.Checked = True
        Me.OptionUserInfoGeneral.Location = New System.Drawing.Point(174, 14)
        Me.OptionUserInfoGeneral.Name = "OptionUserInfoGeneral"
        Me.OptionUserInfoGeneral.Size = New System.Drawing.Size(83, 17)
        Me.OptionUserInfoGeneral.TabIndex = 20
        Me.OptionUserInfoGeneral.TabStop = True
        Me.OptionUserInfoGeneral.Text = "General Info"
        Me.OptionUserInfoGeneral.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Enter User IDs:"
        '
        'txtGetUserInfo
        '
        Me.txtGetUserInfo.Location = New System.Drawing.Point(19, 50)
        Me.txtGetUserInfo.MaxLength = 3276700
        Me.txtGetUserInfo.Multiline = True
        Me.txtGetUserInfo.Name = "txtGetUserInfo"
        Me.txtGetUserInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGetUserInfo.Size = New System.Drawing.Size(523, 294)
        Me.txtGetUserInfo.TabIndex = 18
        '
        'TabScanPosts
        '
        Me.TabScanPosts.Controls.Add(Me.Button2)
        Me.TabScanPosts.Controls.Add(Me.b4Clear)
        Me.TabScanPosts.Controls.Add(Me.b41)
        Me.TabScanPosts.Controls.Add(Me.b43)
        Me.TabScanPosts.Controls.Add(Me.b42)
        Me.TabScanPosts.Controls.Add(Me.Label12)
        Me.TabScanPosts.Controls.Add(Me.txtLastDays)
        Me.TabScanPosts.Controls.Add(Me.Label11)
        Me.TabScanPosts.Controls.Add(Me.Label9)
        Me.TabScanPosts.Controls.Add(Me.txtInputScanPosts)
        Me.TabScanPosts.ImageIndex = 3
        Me.TabScanPosts.Location = New System.Drawing.Point(4, 23)
        Me.TabScanPosts.Name = "TabScanPosts"
        Me.TabScanPosts.Size = New System.Drawing.Size(558, 389)
        Me.TabScanPosts.TabIndex = 3
        Me.TabScanPosts.Tag = "1"
        Me.TabScanPosts.Text = "Scan Posts"
        Me.TabScanPosts.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(339, 350)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(203, 23)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "Add Joined Groups"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'b4Clear
        '
        Me.b4Clear.Location = New System.Drawing.Point(19, 350)
        Me.b4Clear.Name = "b4Clear"
        Me.b4Clear.Size = New System.Drawing.Size(70, 23)
        Me.b4Clear.TabIndex = 29
        Me.b4Clear.Text = "Clear"
        Me.b4Clear.UseVisualStyleBackColor = True
        '
        'b41
        '
        Me.b41.Location = New System.Drawing.Point(95, 350)
        Me.b41.Name = "b41"
        Me.b41.Size = New System.Drawing.Size(116, 23)
        Me.b41.TabIndex = 25
        Me.b41.Text = "Paste from Clipboard"
        Me.b41.UseVisualStyleBackColor = True
        '
        'b43
        '
        Me.b43.Location = New System.Drawing.Point(217, 350)
        Me.b43.Name = "b43"
        Me.b43.Size = New System.Drawing.Size(116, 23)
        Me.b43.TabIndex = 24
        Me.b43.Text = "Load from Results"
        Me.b43.UseVisualStyleBackColor = True
        Me.b43.Visible = False
        '
        'b42
        '
        Me.b42.Location = New System.Drawing.Point(412, 370)
        Me.b42.Name = "b42"
        Me.b42.Size = New System.Drawing.Size(116, 23)
        Me.b42.TabIndex = 23
        Me.b42.Text = "Load from File"
        Me.b42.UseVisualStyleBackColor = True
        Me.b42.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(513, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "days"
        Me.Label12.Visible = False
        '
        'txtLastDays
        '
        Me.txtLastDays.Location = New System.Drawing.Point(473, 7)
        Me.txtLastDays.Name = "txtLastDays"
        Me.txtLastDays.Size = New System.Drawing.Size(34, 20)
        Me.txtLastDays.TabIndex = 21
        Me.txtLastDays.Text = "7"
        Me.txtLastDays.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(377, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Scan posts in last"
        Me.Label11.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(148, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Enter Page/Group ID or URL:"
        '
        'txtInputScanPosts
        '
        Me.txtInputScanPosts.Location = New System.Drawing.Point(19, 29)
        Me.txtInputScanPosts.MaxLength = 3276700
        Me.txtInputScanPosts.Multiline = True
        Me.txtInputScanPosts.Name = "txtInputScanPosts"
        Me.txtInputScanPosts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInputScanPosts.Size = New System.Drawing.Size(523, 316)
        Me.txtInputScanPosts.TabIndex = 18
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "facebook page16.png")
        Me.ImageList1.Images.SetKeyName(1, "facebook group16.png")
        Me.ImageList1.Images.SetKeyName(2, "facebook group members.png")
        Me.ImageList1.Images.SetKeyName(3, "facebook post.png")
        '
        'btnStartSearch
        '
        Me.btnStartSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnStartSearch.Image = CType(resources.GetObject("btnStartSearch.Image"), System.Drawing.Image)
        Me.btnStartSearch.Location = New System.Drawing.Point(586, 18)
        Me.btnStartSearch.Name = "btnStartSearch"
        Me.btnStartSearch.Size = New System.Drawing.Size(181, 33)
        Me.btnStartSearch.TabIndex = 21
        Me.btnStartSearch.Text = "Начать поиск"
        Me.btnStartSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStartSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStartSearch.UseVisualStyleBackColor = True
        '
        'lnkLogout
        '
        Me.lnkLogout.AutoSize = True
        Me.lnkLogout.Location = New System.Drawing.Point(643, 420)
        Me.lnkLogout.Name = "lnkLogout"
        Me.lnkLogout.Size = New System.Drawing.Size(40, 13)
        Me.lnkLogout.TabIndex = 38
        Me.lnkLogout.TabStop = True
        Me.lnkLogout.Text = "Logout"
        Me.lnkLogout.Visible = False
        '
        'chkOnlyWithEmail
        '
        Me.chkOnlyWithEmail.AutoSize = True
        Me.chkOnlyWithEmail.Location = New System.Drawing.Point(586, 69)
        Me.chkOnlyWithEmail.Name = "chkOnlyWithEmail"
        Me.chkOnlyWithEmail.Size = New System.Drawing.Size(100, 17)
        Me.chkOnlyWithEmail.TabIndex = 26
        Me.chkOnlyWithEmail.Text = "Only With Email"
        Me.chkOnlyWithEmail.UseVisualStyleBackColor = True
        '
        'chkOnlyWithPhone
        '
        Me.chkOnlyWithPhone.AutoSize = True
        Me.chkOnlyWithPhone.Location = New System.Drawing.Point(586, 91)
        Me.chkOnlyWithPhone.Name = "chkOnlyWithPhone"
        Me.chkOnlyWithPhone.Size = New System.Drawing.Size(106, 17)
        Me.chkOnlyWithPhone.TabIndex = 27
        Me.chkOnlyWithPhone.Text = "Only With Phone"
        Me.chkOnlyWithPhone.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(642, 384)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Logged as:"
        Me.Label5.Visible = False
        '
        'ImageAvatar
        '
        Me.ImageAvatar.Location = New System.Drawing.Point(586, 384)
        Me.ImageAvatar.Name = "ImageAvatar"
        Me.ImageAvatar.Size = New System.Drawing.Size(50, 50)
        Me.ImageAvatar.TabIndex = 22
        Me.ImageAvatar.TabStop = False
        Me.ImageAvatar.Visible = False
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelName.Location = New System.Drawing.Point(642, 401)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(69, 13)
        Me.LabelName.TabIndex = 23
        Me.LabelName.Text = "User Name"
        Me.LabelName.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Controls.Add(Me.LinkLabel3)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 71)
        Me.Panel1.TabIndex = 37
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(300, 46)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(68, 13)
        Me.LinkLabel2.TabIndex = 17
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Video tutorial"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(71, 47)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(184, 13)
        Me.LinkLabel3.TabIndex = 16
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Convert Group/Page/User URL to ID"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(190, 46)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(0, 13)
        Me.LinkLabel1.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label6.Location = New System.Drawing.Point(69, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 25)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Facebook Tools"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(15, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "facebook48.png")
        '
        'TabKeyword
        '
        Me.TabKeyword.Controls.Add(Me.chkFollowWebsites)
        Me.TabKeyword.Controls.Add(Me.OptionSearchPages)
        Me.TabKeyword.Controls.Add(Me.OptionSearchPlaces)
        Me.TabKeyword.Controls.Add(Me.Label1)
        Me.TabKeyword.Controls.Add(Me.txtKeywordSearch)
        Me.TabKeyword.ImageIndex = 1
        Me.TabKeyword.Location = New System.Drawing.Point(4, 23)
        Me.TabKeyword.Name = "TabKeyword"
        Me.TabKeyword.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKeyword.Size = New System.Drawing.Size(558, 389)
        Me.TabKeyword.TabIndex = 5
        Me.TabKeyword.Tag = "30"
        Me.TabKeyword.Text = "Keyword search"
        Me.TabKeyword.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Enter Keywords (one per line):"
        '
        'txtKeywordSearch
        '
        Me.txtKeywordSearch.Location = New System.Drawing.Point(19, 50)
        Me.txtKeywordSearch.MaxLength = 3276700
        Me.txtKeywordSearch.Multiline = True
        Me.txtKeywordSearch.Name = "txtKeywordSearch"
        Me.txtKeywordSearch.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtKeywordSearch.Size = New System.Drawing.Size(523, 300)
        Me.txtKeywordSearch.TabIndex = 20
        Me.txtKeywordSearch.Text = "dogs"
        '
        'OptionSearchPages
        '
        Me.OptionSearchPages.AutoSize = True
        Me.OptionSearchPages.Location = New System.Drawing.Point(447, 16)
        Me.OptionSearchPages.Name = "OptionSearchPages"
        Me.OptionSearchPages.Size = New System.Drawing.Size(92, 17)
        Me.OptionSearchPages.TabIndex = 23
        Me.OptionSearchPages.Text = "Search Pages"
        Me.OptionSearchPages.UseVisualStyleBackColor = True
        Me.OptionSearchPages.Visible = False
        '
        'OptionSearchPlaces
        '
        Me.OptionSearchPlaces.AutoSize = True
        Me.OptionSearchPlaces.Checked = True
        Me.OptionSearchPlaces.Location = New System.Drawing.Point(445, 16)
        Me.OptionSearchPlaces.Name = "OptionSearchPlaces"
        Me.OptionSearchPlaces.Size = New System.Drawing.Size(94, 17)
        Me.OptionSearchPlaces.TabIndex = 22
        Me.OptionSearchPlaces.TabStop = True
        Me.OptionSearchPlaces.Text = "Search Places"
        Me.OptionSearchPlaces.UseVisualStyleBackColor = True
        '
        'chkFollowWebsites
        '
        Me.chkFollowWebsites.AutoSize = True
        Me.chkFollowWebsites.Checked = True
        Me.chkFollowWebsites.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFollowWebsites.Location = New System.Drawing.Point(19, 360)
        Me.chkFollowWebsites.Name = "chkFollowWebsites"
        Me.chkFollowWebsites.Size = New System.Drawing.Size(103, 17)
        Me.chkFollowWebsites.TabIndex = 27
        Me.chkFollowWebsites.Text = "Follow Websites"
        Me.chkFollowWebsites.UseVisualStyleBackColor = True
        '
        'frmFacebook2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 522)
        Me.Controls.Add(Me.PanelGeneral)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFacebook2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facebook Tools"
        Me.PanelGeneral.ResumeLayout(False)
        Me.PanelGeneral.PerformLayout()
        Me.TabTypeSearch.ResumeLayout(False)
        Me.TabGetUserInfo.ResumeLayout(False)
        Me.TabGetUserInfo.PerformLayout()
        Me.TabScanPosts.ResumeLayout(False)
        Me.TabScanPosts.PerformLayout()
        CType(Me.ImageAvatar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabKeyword.ResumeLayout(False)
        Me.TabKeyword.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnStartSearch As Button
    Friend WithEvents ImageAvatar As PictureBox
    Friend WithEvents LabelName As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents chkOnlyWithEmail As CheckBox
    Friend WithEvents chkOnlyWithPhone As CheckBox
    Friend WithEvents TabTypeSearch As TabControl
    Friend WithEvents TabScanPosts As TabPage
    Friend WithEvents TabGetUserInfo As TabPage
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents Label9 As Label
    Friend WithEvents txtInputScanPosts As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtGetUserInfo As TextBox
    Friend WithEvents b41 As Button
    Friend WithEvents b43 As Button
    Friend WithEvents b42 As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents txtLastDays As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents b51 As Button
    Friend WithEvents b53 As Button
    Friend WithEvents b52 As Button
    Friend WithEvents OptionUserInfoGroups As RadioButton
    Friend WithEvents OptionUserInfoLiked As RadioButton
    Friend WithEvents OptionUserInfoFriends As RadioButton
    Friend WithEvents OptionUserInfoGeneral As RadioButton
    Friend WithEvents lnkLogout As LinkLabel
    Friend WithEvents PanelGeneral As Panel
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents chkNewSearch As CheckBox
    Friend WithEvents b4Clear As Button
    Friend WithEvents b5Clear As Button
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents txtLogin As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents TabKeyword As TabPage
    Friend WithEvents OptionSearchPages As RadioButton
    Friend WithEvents OptionSearchPlaces As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents txtKeywordSearch As TextBox
    Friend WithEvents chkFollowWebsites As CheckBox
End Class
End Namespace
