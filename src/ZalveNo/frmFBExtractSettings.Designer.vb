Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFBExtractSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.chkWork = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.chkFollowExternal = New System.Windows.Forms.CheckBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.txtMaximumURLs = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.cmbDepth = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkCollectPersonalInfo = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkNewSearch = New System.Windows.Forms.CheckBox()
        Me.chkOnlyWithEmail = New System.Windows.Forms.CheckBox()
        Me.chkOnlyWithPhone = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbFBMode = New System.Windows.Forms.ComboBox()
        Me.chkFBFollowWork = New System.Windows.Forms.CheckBox()
        Me.chkFBFollowPosts = New System.Windows.Forms.CheckBox()
        Me.chkFollowWebsites = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel
        '
        Me.Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel.Location = New System.Drawing.Point(370, 383)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cancel.TabIndex = 60
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        Me.Cancel.Visible = False
        '
        'OK
        '
        Me.OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK.Location = New System.Drawing.Point(289, 383)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 52
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        Me.OK.Visible = False
        '
        'chkWork
        '
        Me.chkWork.AutoSize = True
        Me.chkWork.Location = New System.Drawing.Point(883, 24)
        Me.chkWork.Name = "chkWork"
        Me.chkWork.Size = New System.Drawing.Size(275, 17)
        Me.chkWork.TabIndex = 62
        Me.chkWork.Text = "Исследовать ссылки из раздела ""Образование"""
        Me.chkWork.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(883, 47)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(243, 17)
        Me.CheckBox1.TabIndex = 63
        Me.CheckBox1.Text = "Исследовать ссылки из раздела ""Работа"""
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.CheckBox4)
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.chkFollowExternal)
        Me.GroupBox1.Controls.Add(Me.label8)
        Me.GroupBox1.Controls.Add(Me.txtMaximumURLs)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDepth)
        Me.GroupBox1.Controls.Add(Me.cmbDepth)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(668, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(307, 280)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Location = New System.Drawing.Point(55, 132)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(120, 17)
        Me.CheckBox4.TabIndex = 76
        Me.CheckBox4.Text = "Group Links section"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(55, 108)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(119, 17)
        Me.CheckBox3.TabIndex = 75
        Me.CheckBox3.Text = "Page About section"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(55, 85)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(125, 17)
        Me.CheckBox2.TabIndex = 74
        Me.CheckBox2.Text = "People Work section"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Enabled = False
        Me.RadioButton2.Location = New System.Drawing.Point(35, 62)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(133, 17)
        Me.RadioButton2.TabIndex = 73
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Follow only URLs from:"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Enabled = False
        Me.RadioButton1.Location = New System.Drawing.Point(35, 39)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(145, 17)
        Me.RadioButton1.TabIndex = 72
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Follow any external URLs"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'chkFollowExternal
        '
        Me.chkFollowExternal.AutoSize = True
        Me.chkFollowExternal.Location = New System.Drawing.Point(15, 0)
        Me.chkFollowExternal.Name = "chkFollowExternal"
        Me.chkFollowExternal.Size = New System.Drawing.Size(165, 17)
        Me.chkFollowExternal.TabIndex = 71
        Me.chkFollowExternal.Text = "Follow URLs to External Sites"
        Me.chkFollowExternal.UseVisualStyleBackColor = True
        '
        'label8
        '
        Me.label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(105, 68)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(163, 13)
        Me.label8.TabIndex = 70
        Me.label8.Text = "URLs, whichever is reached first."
        '
        'txtMaximumURLs
        '
        Me.txtMaximumURLs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaximumURLs.Enabled = False
        Me.txtMaximumURLs.Location = New System.Drawing.Point(37, 65)
        Me.txtMaximumURLs.Name = "txtMaximumURLs"
        Me.txtMaximumURLs.Size = New System.Drawing.Size(62, 20)
        Me.txtMaximumURLs.TabIndex = 69
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(-65, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "Or Maximum of"
        '
        'txtDepth
        '
        Me.txtDepth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDepth.Enabled = False
        Me.txtDepth.Location = New System.Drawing.Point(232, 39)
        Me.txtDepth.Name = "txtDepth"
        Me.txtDepth.Size = New System.Drawing.Size(62, 20)
        Me.txtDepth.TabIndex = 67
        '
        'cmbDepth
        '
        Me.cmbDepth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDepth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepth.Enabled = False
        Me.cmbDepth.FormattingEnabled = True
        Me.cmbDepth.Location = New System.Drawing.Point(37, 38)
        Me.cmbDepth.Name = "cmbDepth"
        Me.cmbDepth.Size = New System.Drawing.Size(189, 21)
        Me.cmbDepth.TabIndex = 66
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-65, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Crawl depth:"
        '
        'chkCollectPersonalInfo
        '
        Me.chkCollectPersonalInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCollectPersonalInfo.AutoSize = True
        Me.chkCollectPersonalInfo.Location = New System.Drawing.Point(668, 314)
        Me.chkCollectPersonalInfo.Name = "chkCollectPersonalInfo"
        Me.chkCollectPersonalInfo.Size = New System.Drawing.Size(283, 17)
        Me.chkCollectPersonalInfo.TabIndex = 66
        Me.chkCollectPersonalInfo.Text = "Collect Facebook User/Page/Place IDs and other info"
        Me.chkCollectPersonalInfo.UseVisualStyleBackColor = True
        Me.chkCollectPersonalInfo.Visible = False
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(307, 63)
        Me.Label4.TabIndex = 72
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(244, 76)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(75, 23)
        Me.btnLogin.TabIndex = 71
        Me.btnLogin.Text = "OK"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(136, 50)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(183, 20)
        Me.txtPassword.TabIndex = 70
        '
        'txtLogin
        '
        Me.txtLogin.Location = New System.Drawing.Point(136, 24)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(183, 20)
        Me.txtLogin.TabIndex = 69
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(9, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "Facebook Password:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(9, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Facebook Email:"
        '
        'chkNewSearch
        '
        Me.chkNewSearch.AutoSize = True
        Me.chkNewSearch.Checked = True
        Me.chkNewSearch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNewSearch.Location = New System.Drawing.Point(62, 326)
        Me.chkNewSearch.Name = "chkNewSearch"
        Me.chkNewSearch.Size = New System.Drawing.Size(85, 17)
        Me.chkNewSearch.TabIndex = 76
        Me.chkNewSearch.Text = "New Search"
        Me.chkNewSearch.UseVisualStyleBackColor = True
        '
        'chkOnlyWithEmail
        '
        Me.chkOnlyWithEmail.AutoSize = True
        Me.chkOnlyWithEmail.Location = New System.Drawing.Point(62, 281)
        Me.chkOnlyWithEmail.Name = "chkOnlyWithEmail"
        Me.chkOnlyWithEmail.Size = New System.Drawing.Size(100, 17)
        Me.chkOnlyWithEmail.TabIndex = 74
        Me.chkOnlyWithEmail.Text = "Only With Email"
        Me.chkOnlyWithEmail.UseVisualStyleBackColor = True
        '
        'chkOnlyWithPhone
        '
        Me.chkOnlyWithPhone.AutoSize = True
        Me.chkOnlyWithPhone.Location = New System.Drawing.Point(62, 303)
        Me.chkOnlyWithPhone.Name = "chkOnlyWithPhone"
        Me.chkOnlyWithPhone.Size = New System.Drawing.Size(106, 17)
        Me.chkOnlyWithPhone.TabIndex = 75
        Me.chkOnlyWithPhone.Text = "Only With Phone"
        Me.chkOnlyWithPhone.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 177)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Mode:"
        '
        'cmbFBMode
        '
        Me.cmbFBMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFBMode.FormattingEnabled = True
        Me.cmbFBMode.Location = New System.Drawing.Point(62, 174)
        Me.cmbFBMode.Name = "cmbFBMode"
        Me.cmbFBMode.Size = New System.Drawing.Size(257, 21)
        Me.cmbFBMode.TabIndex = 78
        '
        'chkFBFollowWork
        '
        Me.chkFBFollowWork.AutoSize = True
        Me.chkFBFollowWork.Location = New System.Drawing.Point(62, 258)
        Me.chkFBFollowWork.Name = "chkFBFollowWork"
        Me.chkFBFollowWork.Size = New System.Drawing.Size(176, 17)
        Me.chkFBFollowWork.TabIndex = 79
        Me.chkFBFollowWork.Text = "Follow Member's 'Work' Section"
        Me.chkFBFollowWork.UseVisualStyleBackColor = True
        '
        'chkFBFollowPosts
        '
        Me.chkFBFollowPosts.AutoSize = True
        Me.chkFBFollowPosts.Location = New System.Drawing.Point(62, 235)
        Me.chkFBFollowPosts.Name = "chkFBFollowPosts"
        Me.chkFBFollowPosts.Size = New System.Drawing.Size(133, 17)
        Me.chkFBFollowPosts.TabIndex = 80
        Me.chkFBFollowPosts.Text = "Follow Member's Posts"
        Me.chkFBFollowPosts.UseVisualStyleBackColor = True
        '
        'chkFollowWebsites
        '
        Me.chkFollowWebsites.AutoSize = True
        Me.chkFollowWebsites.Location = New System.Drawing.Point(62, 212)
        Me.chkFollowWebsites.Name = "chkFollowWebsites"
        Me.chkFollowWebsites.Size = New System.Drawing.Size(103, 17)
        Me.chkFollowWebsites.TabIndex = 81
        Me.chkFollowWebsites.Text = "Follow Websites"
        Me.chkFollowWebsites.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(12, 370)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(308, 39)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Tip: If you are extracting members of a group, you MUST be a member of that group " &
    ""
        '
        'frmFBExtractSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 418)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkFollowWebsites)
        Me.Controls.Add(Me.chkFBFollowPosts)
        Me.Controls.Add(Me.chkFBFollowWork)
        Me.Controls.Add(Me.cmbFBMode)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkNewSearch)
        Me.Controls.Add(Me.chkOnlyWithEmail)
        Me.Controls.Add(Me.chkOnlyWithPhone)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtLogin)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkCollectPersonalInfo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.chkWork)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFBExtractSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmFBExtractSettings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Cancel As Button
    Friend WithEvents OK As Button
    Friend WithEvents chkWork As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkFollowExternal As CheckBox
    Friend WithEvents label8 As Label
    Friend WithEvents txtMaximumURLs As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtDepth As TextBox
    Friend WithEvents cmbDepth As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents chkCollectPersonalInfo As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents btnLogin As Button
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents txtLogin As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents chkNewSearch As CheckBox
    Friend WithEvents chkOnlyWithEmail As CheckBox
    Friend WithEvents chkOnlyWithPhone As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbFBMode As ComboBox
    Friend WithEvents chkFBFollowWork As CheckBox
    Friend WithEvents chkFBFollowPosts As CheckBox
    Friend WithEvents chkFollowWebsites As CheckBox
    Friend WithEvents Label7 As Label
End Class
End Namespace
