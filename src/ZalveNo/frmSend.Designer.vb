Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSend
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
        Me.grpAccount = New System.Windows.Forms.GroupBox()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.cmbAccounts = New System.Windows.Forms.ComboBox()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.txtAccountName = New System.Windows.Forms.TextBox()
        Me.lblFromName = New System.Windows.Forms.Label()
        Me.txtFromName = New System.Windows.Forms.TextBox()
        Me.lblFromEmail = New System.Windows.Forms.Label()
        Me.txtFromEmail = New System.Windows.Forms.TextBox()
        Me.lblReplyTo = New System.Windows.Forms.Label()
        Me.txtReplyTo = New System.Windows.Forms.TextBox()
        Me.lblSMTPHost = New System.Windows.Forms.Label()
        Me.txtSMTPHost = New System.Windows.Forms.TextBox()
        Me.lblSMTPPort = New System.Windows.Forms.Label()
        Me.txtSMTPPort = New System.Windows.Forms.TextBox()
        Me.lblSMTPLogin = New System.Windows.Forms.Label()
        Me.txtSMTPLogin = New System.Windows.Forms.TextBox()
        Me.lblSMTPPassword = New System.Windows.Forms.Label()
        Me.txtSMTPPassword = New System.Windows.Forms.TextBox()
        Me.chkSkipAuth = New System.Windows.Forms.CheckBox()
        Me.chkSSL = New System.Windows.Forms.CheckBox()
        Me.chkTLS = New System.Windows.Forms.CheckBox()
        Me.btnNewAccount = New System.Windows.Forms.Button()
        Me.btnRemoveAccount = New System.Windows.Forms.Button()
        Me.grpTemplate = New System.Windows.Forms.GroupBox()
        Me.lblTemplate = New System.Windows.Forms.Label()
        Me.cmbTemplates = New System.Windows.Forms.ComboBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.txtBody = New System.Windows.Forms.TextBox()
        Me.chkPlainText = New System.Windows.Forms.CheckBox()
        Me.lstAttachments = New System.Windows.Forms.ListBox()
        Me.btnAddAttachment = New System.Windows.Forms.Button()
        Me.btnRemoveAttachment = New System.Windows.Forms.Button()
        Me.btnNewTemplate = New System.Windows.Forms.Button()
        Me.btnRemoveTemplate = New System.Windows.Forms.Button()
        Me.grpSending = New System.Windows.Forms.GroupBox()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.cmbMode = New System.Windows.Forms.ComboBox()
        Me.numModeNum = New System.Windows.Forms.NumericUpDown()
        Me.chkSkipProcessed = New System.Windows.Forms.CheckBox()
        Me.lblTestEmail = New System.Windows.Forms.Label()
        Me.txtTestEmail = New System.Windows.Forms.TextBox()
        Me.btnSendTest = New System.Windows.Forms.Button()
        Me.lblText = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grpAccount.SuspendLayout()
        Me.grpTemplate.SuspendLayout()
        Me.grpSending.SuspendLayout()
        CType(Me.numModeNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpAccount
        '
        Me.grpAccount.Controls.Add(Me.lblAccount)
        Me.grpAccount.Controls.Add(Me.cmbAccounts)
        Me.grpAccount.Controls.Add(Me.lblAccountName)
        Me.grpAccount.Controls.Add(Me.txtAccountName)
        Me.grpAccount.Controls.Add(Me.lblFromName)
        Me.grpAccount.Controls.Add(Me.txtFromName)
        Me.grpAccount.Controls.Add(Me.lblFromEmail)
        Me.grpAccount.Controls.Add(Me.txtFromEmail)
        Me.grpAccount.Controls.Add(Me.lblReplyTo)
        Me.grpAccount.Controls.Add(Me.txtReplyTo)
        Me.grpAccount.Controls.Add(Me.lblSMTPHost)
        Me.grpAccount.Controls.Add(Me.txtSMTPHost)
        Me.grpAccount.Controls.Add(Me.lblSMTPPort)
        Me.grpAccount.Controls.Add(Me.txtSMTPPort)
        Me.grpAccount.Controls.Add(Me.lblSMTPLogin)
        Me.grpAccount.Controls.Add(Me.txtSMTPLogin)
        Me.grpAccount.Controls.Add(Me.lblSMTPPassword)
        Me.grpAccount.Controls.Add(Me.txtSMTPPassword)
        Me.grpAccount.Controls.Add(Me.chkSkipAuth)
        Me.grpAccount.Controls.Add(Me.chkSSL)
        Me.grpAccount.Controls.Add(Me.chkTLS)
        Me.grpAccount.Controls.Add(Me.btnNewAccount)
        Me.grpAccount.Controls.Add(Me.btnRemoveAccount)
        Me.grpAccount.Location = New System.Drawing.Point(12, 12)
        Me.grpAccount.Size = New System.Drawing.Size(360, 318)
        Me.grpAccount.Text = "Sender account"
        Me.grpAccount.Name = "grpAccount"
        '
        'lblAccount
        '
        Me.lblAccount.Location = New System.Drawing.Point(10, 25)
        Me.lblAccount.Size = New System.Drawing.Size(96, 17)
        Me.lblAccount.Text = "Account:"
        Me.lblAccount.AutoSize = False
        Me.lblAccount.Name = "lblAccount"
        '
        'cmbAccounts
        '
        Me.cmbAccounts.Location = New System.Drawing.Point(110, 22)
        Me.cmbAccounts.Size = New System.Drawing.Size(235, 20)
        Me.cmbAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccounts.Name = "cmbAccounts"
        '
        'lblAccountName
        '
        Me.lblAccountName.Location = New System.Drawing.Point(10, 52)
        Me.lblAccountName.Size = New System.Drawing.Size(96, 17)
        Me.lblAccountName.Text = "Account name:"
        Me.lblAccountName.AutoSize = False
        Me.lblAccountName.Name = "lblAccountName"
        '
        'txtAccountName
        '
        Me.txtAccountName.Location = New System.Drawing.Point(110, 49)
        Me.txtAccountName.Size = New System.Drawing.Size(235, 20)
        Me.txtAccountName.Name = "txtAccountName"
        '
        'lblFromName
        '
        Me.lblFromName.Location = New System.Drawing.Point(10, 79)
        Me.lblFromName.Size = New System.Drawing.Size(96, 17)
        Me.lblFromName.Text = "From name:"
        Me.lblFromName.AutoSize = False
        Me.lblFromName.Name = "lblFromName"
        '
        'txtFromName
        '
        Me.txtFromName.Location = New System.Drawing.Point(110, 76)
        Me.txtFromName.Size = New System.Drawing.Size(235, 20)
        Me.txtFromName.Name = "txtFromName"
        '
        'lblFromEmail
        '
        Me.lblFromEmail.Location = New System.Drawing.Point(10, 106)
        Me.lblFromEmail.Size = New System.Drawing.Size(96, 17)
        Me.lblFromEmail.Text = "From e-mail:"
        Me.lblFromEmail.AutoSize = False
        Me.lblFromEmail.Name = "lblFromEmail"
        '
        'txtFromEmail
        '
        Me.txtFromEmail.Location = New System.Drawing.Point(110, 103)
        Me.txtFromEmail.Size = New System.Drawing.Size(235, 20)
        Me.txtFromEmail.Name = "txtFromEmail"
        '
        'lblReplyTo
        '
        Me.lblReplyTo.Location = New System.Drawing.Point(10, 133)
        Me.lblReplyTo.Size = New System.Drawing.Size(96, 17)
        Me.lblReplyTo.Text = "Reply to:"
        Me.lblReplyTo.AutoSize = False
        Me.lblReplyTo.Name = "lblReplyTo"
        '
        'txtReplyTo
        '
        Me.txtReplyTo.Location = New System.Drawing.Point(110, 130)
        Me.txtReplyTo.Size = New System.Drawing.Size(235, 20)
        Me.txtReplyTo.Name = "txtReplyTo"
        '
        'lblSMTPHost
        '
        Me.lblSMTPHost.Location = New System.Drawing.Point(10, 160)
        Me.lblSMTPHost.Size = New System.Drawing.Size(96, 17)
        Me.lblSMTPHost.Text = "SMTP server:"
        Me.lblSMTPHost.AutoSize = False
        Me.lblSMTPHost.Name = "lblSMTPHost"
        '
        'txtSMTPHost
        '
        Me.txtSMTPHost.Location = New System.Drawing.Point(110, 157)
        Me.txtSMTPHost.Size = New System.Drawing.Size(235, 20)
        Me.txtSMTPHost.Name = "txtSMTPHost"
        '
        'lblSMTPPort
        '
        Me.lblSMTPPort.Location = New System.Drawing.Point(10, 187)
        Me.lblSMTPPort.Size = New System.Drawing.Size(96, 17)
        Me.lblSMTPPort.Text = "Port:"
        Me.lblSMTPPort.AutoSize = False
        Me.lblSMTPPort.Name = "lblSMTPPort"
        '
        'txtSMTPPort
        '
        Me.txtSMTPPort.Location = New System.Drawing.Point(110, 184)
        Me.txtSMTPPort.Size = New System.Drawing.Size(235, 20)
        Me.txtSMTPPort.Name = "txtSMTPPort"
        '
        'lblSMTPLogin
        '
        Me.lblSMTPLogin.Location = New System.Drawing.Point(10, 214)
        Me.lblSMTPLogin.Size = New System.Drawing.Size(96, 17)
        Me.lblSMTPLogin.Text = "Login:"
        Me.lblSMTPLogin.AutoSize = False
        Me.lblSMTPLogin.Name = "lblSMTPLogin"
        '
        'txtSMTPLogin
        '
        Me.txtSMTPLogin.Location = New System.Drawing.Point(110, 211)
        Me.txtSMTPLogin.Size = New System.Drawing.Size(235, 20)
        Me.txtSMTPLogin.Name = "txtSMTPLogin"
        '
        'lblSMTPPassword
        '
        Me.lblSMTPPassword.Location = New System.Drawing.Point(10, 241)
        Me.lblSMTPPassword.Size = New System.Drawing.Size(96, 17)
        Me.lblSMTPPassword.Text = "Password:"
        Me.lblSMTPPassword.AutoSize = False
        Me.lblSMTPPassword.Name = "lblSMTPPassword"
        '
        'txtSMTPPassword
        '
        Me.txtSMTPPassword.Location = New System.Drawing.Point(110, 238)
        Me.txtSMTPPassword.Size = New System.Drawing.Size(235, 20)
        Me.txtSMTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSMTPPassword.Name = "txtSMTPPassword"
        '
        'chkSkipAuth
        '
        Me.chkSkipAuth.Location = New System.Drawing.Point(110, 265)
        Me.chkSkipAuth.Size = New System.Drawing.Size(235, 20)
        Me.chkSkipAuth.Text = "No SMTP authentication"
        Me.chkSkipAuth.Name = "chkSkipAuth"
        '
        'chkSSL
        '
        Me.chkSSL.Location = New System.Drawing.Point(110, 289)
        Me.chkSSL.Size = New System.Drawing.Size(60, 20)
        Me.chkSSL.Text = "SSL"
        Me.chkSSL.Name = "chkSSL"
        '
        'chkTLS
        '
        Me.chkTLS.Location = New System.Drawing.Point(180, 289)
        Me.chkTLS.Size = New System.Drawing.Size(60, 20)
        Me.chkTLS.Text = "TLS"
        Me.chkTLS.Name = "chkTLS"
        '
        'btnNewAccount
        '
        Me.btnNewAccount.Location = New System.Drawing.Point(110, 319)
        Me.btnNewAccount.Size = New System.Drawing.Size(75, 23)
        Me.btnNewAccount.Text = "New"
        Me.btnNewAccount.UseVisualStyleBackColor = True
        Me.btnNewAccount.Name = "btnNewAccount"
        '
        'btnRemoveAccount
        '
        Me.btnRemoveAccount.Location = New System.Drawing.Point(191, 319)
        Me.btnRemoveAccount.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveAccount.Text = "Remove"
        Me.btnRemoveAccount.UseVisualStyleBackColor = True
        Me.btnRemoveAccount.Name = "btnRemoveAccount"
        '
        'grpTemplate
        '
        Me.grpTemplate.Controls.Add(Me.lblTemplate)
        Me.grpTemplate.Controls.Add(Me.cmbTemplates)
        Me.grpTemplate.Controls.Add(Me.lblSubject)
        Me.grpTemplate.Controls.Add(Me.txtSubject)
        Me.grpTemplate.Controls.Add(Me.txtBody)
        Me.grpTemplate.Controls.Add(Me.chkPlainText)
        Me.grpTemplate.Controls.Add(Me.lstAttachments)
        Me.grpTemplate.Controls.Add(Me.btnAddAttachment)
        Me.grpTemplate.Controls.Add(Me.btnRemoveAttachment)
        Me.grpTemplate.Controls.Add(Me.btnNewTemplate)
        Me.grpTemplate.Controls.Add(Me.btnRemoveTemplate)
        Me.grpTemplate.Location = New System.Drawing.Point(384, 12)
        Me.grpTemplate.Size = New System.Drawing.Size(400, 318)
        Me.grpTemplate.Text = "Template"
        Me.grpTemplate.Name = "grpTemplate"
        '
        'lblTemplate
        '
        Me.lblTemplate.Location = New System.Drawing.Point(10, 25)
        Me.lblTemplate.Size = New System.Drawing.Size(66, 17)
        Me.lblTemplate.Text = "Template:"
        Me.lblTemplate.AutoSize = False
        Me.lblTemplate.Name = "lblTemplate"
        '
        'cmbTemplates
        '
        Me.cmbTemplates.Location = New System.Drawing.Point(80, 22)
        Me.cmbTemplates.Size = New System.Drawing.Size(305, 20)
        Me.cmbTemplates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplates.Name = "cmbTemplates"
        '
        'lblSubject
        '
        Me.lblSubject.Location = New System.Drawing.Point(10, 52)
        Me.lblSubject.Size = New System.Drawing.Size(66, 17)
        Me.lblSubject.Text = "Subject:"
        Me.lblSubject.AutoSize = False
        Me.lblSubject.Name = "lblSubject"
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(80, 49)
        Me.txtSubject.Size = New System.Drawing.Size(305, 20)
        Me.txtSubject.Name = "txtSubject"
        '
        'txtBody
        '
        Me.txtBody.Location = New System.Drawing.Point(10, 76)
        Me.txtBody.Size = New System.Drawing.Size(375, 140)
        Me.txtBody.Multiline = True
        Me.txtBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBody.WordWrap = False
        Me.txtBody.Name = "txtBody"
        '
        'chkPlainText
        '
        Me.chkPlainText.Location = New System.Drawing.Point(10, 220)
        Me.chkPlainText.Size = New System.Drawing.Size(200, 20)
        Me.chkPlainText.Text = "Plain text (not HTML)"
        Me.chkPlainText.Name = "chkPlainText"
        '
        'lstAttachments
        '
        Me.lstAttachments.Location = New System.Drawing.Point(10, 244)
        Me.lstAttachments.Size = New System.Drawing.Size(210, 43)
        Me.lstAttachments.Name = "lstAttachments"
        '
        'btnAddAttachment
        '
        Me.btnAddAttachment.Location = New System.Drawing.Point(226, 244)
        Me.btnAddAttachment.Size = New System.Drawing.Size(75, 23)
        Me.btnAddAttachment.Text = "Attach..."
        Me.btnAddAttachment.UseVisualStyleBackColor = True
        Me.btnAddAttachment.Name = "btnAddAttachment"
        '
        'btnRemoveAttachment
        '
        Me.btnRemoveAttachment.Location = New System.Drawing.Point(307, 244)
        Me.btnRemoveAttachment.Size = New System.Drawing.Size(78, 23)
        Me.btnRemoveAttachment.Text = "Detach"
        Me.btnRemoveAttachment.UseVisualStyleBackColor = True
        Me.btnRemoveAttachment.Name = "btnRemoveAttachment"
        '
        'btnNewTemplate
        '
        Me.btnNewTemplate.Location = New System.Drawing.Point(226, 285)
        Me.btnNewTemplate.Size = New System.Drawing.Size(75, 23)
        Me.btnNewTemplate.Text = "New"
        Me.btnNewTemplate.UseVisualStyleBackColor = True
        Me.btnNewTemplate.Name = "btnNewTemplate"
        '
        'btnRemoveTemplate
        '
        Me.btnRemoveTemplate.Location = New System.Drawing.Point(307, 285)
        Me.btnRemoveTemplate.Size = New System.Drawing.Size(78, 23)
        Me.btnRemoveTemplate.Text = "Remove"
        Me.btnRemoveTemplate.UseVisualStyleBackColor = True
        Me.btnRemoveTemplate.Name = "btnRemoveTemplate"
        '
        'grpSending
        '
        Me.grpSending.Controls.Add(Me.lblMode)
        Me.grpSending.Controls.Add(Me.cmbMode)
        Me.grpSending.Controls.Add(Me.numModeNum)
        Me.grpSending.Controls.Add(Me.chkSkipProcessed)
        Me.grpSending.Controls.Add(Me.lblTestEmail)
        Me.grpSending.Controls.Add(Me.txtTestEmail)
        Me.grpSending.Controls.Add(Me.btnSendTest)
        Me.grpSending.Location = New System.Drawing.Point(12, 336)
        Me.grpSending.Size = New System.Drawing.Size(772, 80)
        Me.grpSending.Text = "Sending"
        Me.grpSending.Name = "grpSending"
        '
        'lblMode
        '
        Me.lblMode.Location = New System.Drawing.Point(10, 25)
        Me.lblMode.Size = New System.Drawing.Size(60, 17)
        Me.lblMode.Text = "Send to:"
        Me.lblMode.AutoSize = False
        Me.lblMode.Name = "lblMode"
        '
        'cmbMode
        '
        Me.cmbMode.Location = New System.Drawing.Point(75, 22)
        Me.cmbMode.Size = New System.Drawing.Size(170, 21)
        Me.cmbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMode.Name = "cmbMode"
        '
        'numModeNum
        '
        Me.numModeNum.Location = New System.Drawing.Point(251, 22)
        Me.numModeNum.Size = New System.Drawing.Size(80, 20)
        Me.numModeNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numModeNum.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.numModeNum.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numModeNum.Name = "numModeNum"
        '
        'chkSkipProcessed
        '
        Me.chkSkipProcessed.Location = New System.Drawing.Point(75, 50)
        Me.chkSkipProcessed.Size = New System.Drawing.Size(256, 20)
        Me.chkSkipProcessed.Text = "Skip e-mails already sent"
        Me.chkSkipProcessed.Name = "chkSkipProcessed"
        '
        'lblTestEmail
        '
        Me.lblTestEmail.Location = New System.Drawing.Point(370, 25)
        Me.lblTestEmail.Size = New System.Drawing.Size(70, 17)
        Me.lblTestEmail.Text = "Test e-mail:"
        Me.lblTestEmail.AutoSize = False
        Me.lblTestEmail.Name = "lblTestEmail"
        '
        'txtTestEmail
        '
        Me.txtTestEmail.Location = New System.Drawing.Point(445, 22)
        Me.txtTestEmail.Size = New System.Drawing.Size(220, 20)
        Me.txtTestEmail.Name = "txtTestEmail"
        '
        'btnSendTest
        '
        Me.btnSendTest.Location = New System.Drawing.Point(671, 21)
        Me.btnSendTest.Size = New System.Drawing.Size(90, 23)
        Me.btnSendTest.Text = "Send test"
        Me.btnSendTest.UseVisualStyleBackColor = True
        Me.btnSendTest.Name = "btnSendTest"
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 426)
        Me.lblText.Size = New System.Drawing.Size(520, 34)
        Me.lblText.Text = ""
        Me.lblText.AutoSize = False
        Me.lblText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblText.Name = "lblText"
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(603, 430)
        Me.btnStart.Size = New System.Drawing.Size(100, 25)
        Me.btnStart.Text = "Start sending"
        Me.btnStart.UseVisualStyleBackColor = True
        Me.btnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStart.Name = "btnStart"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(709, 430)
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Name = "btnClose"
        '
        'frmSend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 467)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.grpSending)
        Me.Controls.Add(Me.grpTemplate)
        Me.Controls.Add(Me.grpAccount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.CancelButton = Me.btnClose
        Me.Name = "frmSend"
        Me.Text = "Email Sender"
        CType(Me.numModeNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAccount.ResumeLayout(False)
        Me.grpAccount.PerformLayout()
        Me.grpTemplate.ResumeLayout(False)
        Me.grpTemplate.PerformLayout()
        Me.grpSending.ResumeLayout(False)
        Me.grpSending.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpAccount As System.Windows.Forms.GroupBox
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents txtAccountName As System.Windows.Forms.TextBox
    Friend WithEvents lblFromName As System.Windows.Forms.Label
    Friend WithEvents txtFromName As System.Windows.Forms.TextBox
    Friend WithEvents lblFromEmail As System.Windows.Forms.Label
    Friend WithEvents txtFromEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblReplyTo As System.Windows.Forms.Label
    Friend WithEvents txtReplyTo As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPHost As System.Windows.Forms.Label
    Friend WithEvents txtSMTPHost As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPPort As System.Windows.Forms.Label
    Friend WithEvents txtSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPLogin As System.Windows.Forms.Label
    Friend WithEvents txtSMTPLogin As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPPassword As System.Windows.Forms.Label
    Friend WithEvents txtSMTPPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkSkipAuth As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents chkTLS As System.Windows.Forms.CheckBox
    Friend WithEvents btnNewAccount As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAccount As System.Windows.Forms.Button
    Friend WithEvents grpTemplate As System.Windows.Forms.GroupBox
    Friend WithEvents lblTemplate As System.Windows.Forms.Label
    Friend WithEvents cmbTemplates As System.Windows.Forms.ComboBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents chkPlainText As System.Windows.Forms.CheckBox
    Friend WithEvents lstAttachments As System.Windows.Forms.ListBox
    Friend WithEvents btnAddAttachment As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAttachment As System.Windows.Forms.Button
    Friend WithEvents btnNewTemplate As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTemplate As System.Windows.Forms.Button
    Friend WithEvents grpSending As System.Windows.Forms.GroupBox
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents cmbMode As System.Windows.Forms.ComboBox
    Friend WithEvents numModeNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSkipProcessed As System.Windows.Forms.CheckBox
    Friend WithEvents lblTestEmail As System.Windows.Forms.Label
    Friend WithEvents txtTestEmail As System.Windows.Forms.TextBox
    Friend WithEvents btnSendTest As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
End Namespace
