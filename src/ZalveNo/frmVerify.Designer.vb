Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerify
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVerify))
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrVerifer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkIgnoreVerified = New System.Windows.Forms.CheckBox()
        Me.btnSMTPCheck = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtHostAddress = New Telerik.WinControls.UI.RadTextBox()
        Me.txtMailFrom = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labelPort25Blocked = New System.Windows.Forms.Label()
        Me.BWCheck25Port = New System.ComponentModel.BackgroundWorker()
        Me.BWIPCheck = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkCatchAllCheck = New System.Windows.Forms.CheckBox()
        Me.chkFakeCheck = New System.Windows.Forms.CheckBox()
        Me.chkCurseWords = New System.Windows.Forms.CheckBox()
        Me.chkDisposable = New System.Windows.Forms.CheckBox()
        Me.btnWhiteList = New System.Windows.Forms.Button()
        Me.chkWhiteList = New System.Windows.Forms.CheckBox()
        Me.btnBlackList = New System.Windows.Forms.Button()
        Me.chkMailBox = New System.Windows.Forms.CheckBox()
        Me.chkMXSMTP = New System.Windows.Forms.CheckBox()
        Me.chkBlackList = New System.Windows.Forms.CheckBox()
        Me.chkFreeEmail = New System.Windows.Forms.CheckBox()
        Me.chkSyntax = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtHostAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMailFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "good16.png")
        Me.ImageList2.Images.SetKeyName(1, "poor16.png")
        Me.ImageList2.Images.SetKeyName(2, "email16.png")
        Me.ImageList2.Images.SetKeyName(3, "play16.png")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "exam48.png")
        '
        'tmrVerifer
        '
        Me.tmrVerifer.Interval = 250
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 2000
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIgnoreVerified)
        Me.GroupBox1.Controls.Add(Me.btnSMTPCheck)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txtHostAddress)
        Me.GroupBox1.Controls.Add(Me.txtMailFrom)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(263, 98)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 139)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "General Settings"
        '
        'chkIgnoreVerified
        '
        Me.chkIgnoreVerified.AutoSize = True
        Me.chkIgnoreVerified.Location = New System.Drawing.Point(10, 91)
        Me.chkIgnoreVerified.Name = "chkIgnoreVerified"
        Me.chkIgnoreVerified.Size = New System.Drawing.Size(180, 17)
        Me.chkIgnoreVerified.TabIndex = 25
        Me.chkIgnoreVerified.Text = "Skip Successfully Verified Emails"
        Me.chkIgnoreVerified.UseVisualStyleBackColor = True
        '
        'btnSMTPCheck
        '
        Me.btnSMTPCheck.Location = New System.Drawing.Point(317, 218)
        Me.btnSMTPCheck.Name = "btnSMTPCheck"
        Me.btnSMTPCheck.Size = New System.Drawing.Size(75, 23)
        Me.btnSMTPCheck.TabIndex = 4
        Me.btnSMTPCheck.Text = "Detect"
        Me.btnSMTPCheck.UseVisualStyleBackColor = True
        Me.btnSMTPCheck.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 218)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "SMTP Port:"
        Me.Label5.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(317, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Detect"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtHostAddress
        '
        Me.txtHostAddress.Location = New System.Drawing.Point(161, 30)
        Me.txtHostAddress.Name = "txtHostAddress"
        Me.txtHostAddress.NullText = "If empty, enter manually"
        Me.txtHostAddress.Size = New System.Drawing.Size(150, 24)
        Me.txtHostAddress.TabIndex = 0
        Me.txtHostAddress.ThemeName = "Fluent"
        '
        'txtMailFrom
        '
        Me.txtMailFrom.Location = New System.Drawing.Point(161, 60)
        Me.txtMailFrom.Name = "txtMailFrom"
        Me.txtMailFrom.NullText = "Enter your real email"
        Me.txtMailFrom.Size = New System.Drawing.Size(150, 24)
        Me.txtMailFrom.TabIndex = 2
        Me.txtMailFrom.ThemeName = "Fluent"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Mail From:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Your Hostname/IP:"
        '
        'labelPort25Blocked
        '
        Me.labelPort25Blocked.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelPort25Blocked.AutoSize = True
        Me.labelPort25Blocked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelPort25Blocked.ForeColor = System.Drawing.Color.Red
        Me.labelPort25Blocked.Location = New System.Drawing.Point(268, 355)
        Me.labelPort25Blocked.Name = "labelPort25Blocked"
        Me.labelPort25Blocked.Size = New System.Drawing.Size(110, 13)
        Me.labelPort25Blocked.TabIndex = 7
        Me.labelPort25Blocked.Text = "Port 25 is blocked"
        Me.labelPort25Blocked.Visible = False
        '
        'BWCheck25Port
        '
        '
        'BWIPCheck
        '
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCatchAllCheck)
        Me.GroupBox2.Controls.Add(Me.chkFakeCheck)
        Me.GroupBox2.Controls.Add(Me.chkCurseWords)
        Me.GroupBox2.Controls.Add(Me.chkDisposable)
        Me.GroupBox2.Controls.Add(Me.btnWhiteList)
        Me.GroupBox2.Controls.Add(Me.chkWhiteList)
        Me.GroupBox2.Controls.Add(Me.btnBlackList)
        Me.GroupBox2.Controls.Add(Me.chkMailBox)
        Me.GroupBox2.Controls.Add(Me.chkMXSMTP)
        Me.GroupBox2.Controls.Add(Me.chkBlackList)
        Me.GroupBox2.Controls.Add(Me.chkFreeEmail)
        Me.GroupBox2.Controls.Add(Me.chkSyntax)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 98)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(231, 276)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Verification options"
        '
        'chkCatchAllCheck
        '
        Me.chkCatchAllCheck.AutoSize = True
        Me.chkCatchAllCheck.Location = New System.Drawing.Point(19, 237)
        Me.chkCatchAllCheck.Name = "chkCatchAllCheck"
        Me.chkCatchAllCheck.Size = New System.Drawing.Size(107, 17)
        Me.chkCatchAllCheck.TabIndex = 16
        Me.chkCatchAllCheck.Text = "Catch-All Domain"
        Me.chkCatchAllCheck.UseVisualStyleBackColor = True
        '
        'chkFakeCheck
        '
        Me.chkFakeCheck.AutoSize = True
        Me.chkFakeCheck.Location = New System.Drawing.Point(19, 54)
        Me.chkFakeCheck.Name = "chkFakeCheck"
        Me.chkFakeCheck.Size = New System.Drawing.Size(78, 17)
        Me.chkFakeCheck.TabIndex = 6
        Me.chkFakeCheck.Text = "Fake Email"
        Me.chkFakeCheck.UseVisualStyleBackColor = True
        '
        'chkCurseWords
        '
        Me.chkCurseWords.AutoSize = True
        Me.chkCurseWords.Location = New System.Drawing.Point(19, 122)
        Me.chkCurseWords.Name = "chkCurseWords"
        Me.chkCurseWords.Size = New System.Drawing.Size(87, 17)
        Me.chkCurseWords.TabIndex = 9
        Me.chkCurseWords.Text = "Curse Words"
        Me.chkCurseWords.UseVisualStyleBackColor = True
        '
        'chkDisposable
        '
        Me.chkDisposable.AutoSize = True
        Me.chkDisposable.Location = New System.Drawing.Point(19, 100)
        Me.chkDisposable.Name = "chkDisposable"
        Me.chkDisposable.Size = New System.Drawing.Size(111, 17)
        Me.chkDisposable.TabIndex = 8
        Me.chkDisposable.Text = "Disposable Emails"
        Me.chkDisposable.UseVisualStyleBackColor = True
        '
        'btnWhiteList
        '
        Me.btnWhiteList.Location = New System.Drawing.Point(130, 166)
        Me.btnWhiteList.Name = "btnWhiteList"
        Me.btnWhiteList.Size = New System.Drawing.Size(29, 19)
        Me.btnWhiteList.TabIndex = 13
        Me.btnWhiteList.Text = "..."
        Me.btnWhiteList.UseVisualStyleBackColor = True
        '
        'chkWhiteList
        '
        Me.chkWhiteList.AutoSize = True
        Me.chkWhiteList.Location = New System.Drawing.Point(19, 168)
        Me.chkWhiteList.Name = "chkWhiteList"
        Me.chkWhiteList.Size = New System.Drawing.Size(73, 17)
        Me.chkWhiteList.TabIndex = 12
        Me.chkWhiteList.Text = "White List"
        Me.chkWhiteList.UseVisualStyleBackColor = True
        '
        'btnBlackList
        '
        Me.btnBlackList.Location = New System.Drawing.Point(130, 143)
        Me.btnBlackList.Name = "btnBlackList"
        Me.btnBlackList.Size = New System.Drawing.Size(29, 19)
        Me.btnBlackList.TabIndex = 11
        Me.btnBlackList.Text = "..."
        Me.btnBlackList.UseVisualStyleBackColor = True
        '
        'chkMailBox
        '
        Me.chkMailBox.AutoSize = True
        Me.chkMailBox.Location = New System.Drawing.Point(19, 214)
        Me.chkMailBox.Name = "chkMailBox"
        Me.chkMailBox.Size = New System.Drawing.Size(92, 17)
        Me.chkMailBox.TabIndex = 15
        Me.chkMailBox.Text = "Mailbox Exists"
        Me.chkMailBox.UseVisualStyleBackColor = True
        '
        'chkMXSMTP
        '
        Me.chkMXSMTP.AutoSize = True
        Me.chkMXSMTP.Location = New System.Drawing.Point(19, 191)
        Me.chkMXSMTP.Name = "chkMXSMTP"
        Me.chkMXSMTP.Size = New System.Drawing.Size(109, 17)
        Me.chkMXSMTP.TabIndex = 14
        Me.chkMXSMTP.Text = "Mail Server Exists"
        Me.chkMXSMTP.UseVisualStyleBackColor = True
        '
        'chkBlackList
        '
        Me.chkBlackList.AutoSize = True
        Me.chkBlackList.Location = New System.Drawing.Point(19, 145)
        Me.chkBlackList.Name = "chkBlackList"
        Me.chkBlackList.Size = New System.Drawing.Size(72, 17)
        Me.chkBlackList.TabIndex = 10
        Me.chkBlackList.Text = "Black List"
        Me.chkBlackList.UseVisualStyleBackColor = True
        '
        'chkFreeEmail
        '
        Me.chkFreeEmail.AutoSize = True
        Me.chkFreeEmail.Location = New System.Drawing.Point(19, 77)
        Me.chkFreeEmail.Name = "chkFreeEmail"
        Me.chkFreeEmail.Size = New System.Drawing.Size(75, 17)
        Me.chkFreeEmail.TabIndex = 7
        Me.chkFreeEmail.Text = "Free Email"
        Me.chkFreeEmail.UseVisualStyleBackColor = True
        '
        'chkSyntax
        '
        Me.chkSyntax.AutoSize = True
        Me.chkSyntax.Location = New System.Drawing.Point(19, 31)
        Me.chkSyntax.Name = "chkSyntax"
        Me.chkSyntax.Size = New System.Drawing.Size(86, 17)
        Me.chkSyntax.TabIndex = 5
        Me.chkSyntax.Text = "Email Syntax"
        Me.chkSyntax.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button7.Location = New System.Drawing.Point(595, 349)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 25)
        Me.Button7.TabIndex = 17
        Me.Button7.Text = "Close"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(458, 349)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(131, 25)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "Start Verifier"
        Me.Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(683, 71)
        Me.Panel1.TabIndex = 22
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(621, 47)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(49, 13)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get Help"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label4.Location = New System.Drawing.Point(69, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(279, 25)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "ZalveNo Email Verifier"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(15, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'frmVerify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 386)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.labelPort25Blocked)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVerify"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email Verifier"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtHostAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMailFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents tmrVerifer As System.Windows.Forms.Timer
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHostAddress As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtMailFrom As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BWCheck25Port As System.ComponentModel.BackgroundWorker
    Friend WithEvents labelPort25Blocked As System.Windows.Forms.Label
    Friend WithEvents BWIPCheck As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnWhiteList As System.Windows.Forms.Button
    Friend WithEvents chkWhiteList As System.Windows.Forms.CheckBox
    Friend WithEvents btnBlackList As System.Windows.Forms.Button
    Friend WithEvents chkMailBox As System.Windows.Forms.CheckBox
    Friend WithEvents chkMXSMTP As System.Windows.Forms.CheckBox
    Friend WithEvents chkBlackList As System.Windows.Forms.CheckBox
    Friend WithEvents chkFreeEmail As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyntax As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkCurseWords As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisposable As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSMTPCheck As System.Windows.Forms.Button
    Friend WithEvents chkFakeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkIgnoreVerified As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkCatchAllCheck As System.Windows.Forms.CheckBox
End Class
End Namespace
