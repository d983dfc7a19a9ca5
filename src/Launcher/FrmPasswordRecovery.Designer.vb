Namespace Launcher
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPasswordRecovery
    Inherits Telerik.WinControls.UI.RadForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabRecovery = New Telerik.WinControls.UI.RadPageView()
        Me.TabEmailLink = New Telerik.WinControls.UI.RadPageViewPage()
        Me.DoubleBufferedTableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DoubleBufferedTableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.txtLogin = New Telerik.WinControls.UI.RadTextBox()
        Me.btnConfirmation = New Telerik.WinControls.UI.RadButton()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.TabCode = New Telerik.WinControls.UI.RadPageViewPage()
        Me.DoubleBufferedTableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.lblCode = New Telerik.WinControls.UI.RadLabel()
        Me.DoubleBufferedTableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.txtCode = New Telerik.WinControls.UI.RadTextBox()
        Me.btnNext = New Telerik.WinControls.UI.RadButton()
        Me.TabPassword = New Telerik.WinControls.UI.RadPageViewPage()
        Me.DoubleBufferedTableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DoubleBufferedTableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.RadLabel3 = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel4 = New Telerik.WinControls.UI.RadLabel()
        Me.txtPassword2 = New Telerik.WinControls.UI.RadTextBox()
        Me.txtPassword1 = New Telerik.WinControls.UI.RadTextBox()
        Me.btnOK = New Telerik.WinControls.UI.RadButton()
        CType(Me.TabRecovery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRecovery.SuspendLayout()
        Me.TabEmailLink.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel1.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel2.SuspendLayout()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnConfirmation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCode.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel3.SuspendLayout()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DoubleBufferedTableLayoutPanel4.SuspendLayout()
        CType(Me.txtCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPassword.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel6.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel5.SuspendLayout()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabRecovery
        '
        Me.TabRecovery.Controls.Add(Me.TabEmailLink)
        Me.TabRecovery.Controls.Add(Me.TabCode)
        Me.TabRecovery.Controls.Add(Me.TabPassword)
        Me.TabRecovery.DefaultPage = Me.TabEmailLink
        Me.TabRecovery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabRecovery.Location = New System.Drawing.Point(0, 0)
        Me.TabRecovery.Name = "TabRecovery"
        Me.TabRecovery.SelectedPage = Me.TabEmailLink
        Me.TabRecovery.Size = New System.Drawing.Size(561, 237)
        Me.TabRecovery.TabIndex = 1
        CType(Me.TabRecovery.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = CType(-1, Telerik.WinControls.UI.StripViewButtons)
        '
        'TabEmailLink
        '
        Me.TabEmailLink.Controls.Add(Me.DoubleBufferedTableLayoutPanel1)
        Me.TabEmailLink.ItemSize = New System.Drawing.SizeF(81.0!, 28.0!)
        Me.TabEmailLink.Location = New System.Drawing.Point(10, 37)
        Me.TabEmailLink.Name = "TabEmailLink"
        Me.TabEmailLink.Size = New System.Drawing.Size(540, 189)
        Me.TabEmailLink.Text = "TabEmailLink"
        '
        'DoubleBufferedTableLayoutPanel1
        '
        Me.DoubleBufferedTableLayoutPanel1.ColumnCount = 1
        Me.DoubleBufferedTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.DoubleBufferedTableLayoutPanel2, 0, 1)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.btnConfirmation, 0, 2)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.RadLabel1, 0, 0)
        Me.DoubleBufferedTableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferedTableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.DoubleBufferedTableLayoutPanel1.Name = "DoubleBufferedTableLayoutPanel1"
        Me.DoubleBufferedTableLayoutPanel1.RowCount = 3
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel1.Size = New System.Drawing.Size(540, 189)
        Me.DoubleBufferedTableLayoutPanel1.TabIndex = 7
        '
        'DoubleBufferedTableLayoutPanel2
        '
        Me.DoubleBufferedTableLayoutPanel2.AutoSize = True
        Me.DoubleBufferedTableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DoubleBufferedTableLayoutPanel2.ColumnCount = 2
        Me.DoubleBufferedTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.DoubleBufferedTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.RadLabel2, 0, 0)
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.txtLogin, 1, 0)
        Me.DoubleBufferedTableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferedTableLayoutPanel2.Location = New System.Drawing.Point(3, 27)
        Me.DoubleBufferedTableLayoutPanel2.Name = "DoubleBufferedTableLayoutPanel2"
        Me.DoubleBufferedTableLayoutPanel2.RowCount = 1
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel2.Size = New System.Drawing.Size(534, 125)
        Me.DoubleBufferedTableLayoutPanel2.TabIndex = 8
        '
        'RadLabel2
        '
        Me.RadLabel2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RadLabel2.Location = New System.Drawing.Point(3, 53)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(35, 18)
        Me.RadLabel2.TabIndex = 5
        Me.RadLabel2.Text = "Email:"
        '
        'txtLogin
        '
        Me.txtLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLogin.Location = New System.Drawing.Point(44, 52)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(487, 20)
        Me.txtLogin.TabIndex = 0
        '
        'btnConfirmation
        '
        Me.btnConfirmation.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnConfirmation.AutoSize = True
        Me.btnConfirmation.Location = New System.Drawing.Point(181, 158)
        Me.btnConfirmation.Name = "btnConfirmation"
        Me.btnConfirmation.Padding = New System.Windows.Forms.Padding(5)
        Me.btnConfirmation.Size = New System.Drawing.Size(178, 28)
        Me.btnConfirmation.TabIndex = 1
        Me.btnConfirmation.Text = "Send Confirmation Code"
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(3, 3)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(450, 18)
        Me.RadLabel1.TabIndex = 9
        Me.RadLabel1.Text = "Enter your account email address and click on the ""Send Confirmation Code"" butto" &
    "n."
        '
        'TabCode
        '
        Me.TabCode.Controls.Add(Me.DoubleBufferedTableLayoutPanel3)
        Me.TabCode.ItemSize = New System.Drawing.SizeF(61.0!, 28.0!)
        Me.TabCode.Location = New System.Drawing.Point(10, 37)
        Me.TabCode.Name = "TabCode"
        Me.TabCode.Size = New System.Drawing.Size(540, 189)
        Me.TabCode.Text = "TabCode"
        '
        'DoubleBufferedTableLayoutPanel3
        '
        Me.DoubleBufferedTableLayoutPanel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DoubleBufferedTableLayoutPanel3.ColumnCount = 1
        Me.DoubleBufferedTableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.lblCode, 0, 0)
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.DoubleBufferedTableLayoutPanel4, 0, 1)
        Me.DoubleBufferedTableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.DoubleBufferedTableLayoutPanel3.Name = "DoubleBufferedTableLayoutPanel3"
        Me.DoubleBufferedTableLayoutPanel3.RowCount = 2
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel3.Size = New System.Drawing.Size(540, 189)
        Me.DoubleBufferedTableLayoutPanel3.TabIndex = 3
        '
        'lblCode
        '
        Me.lblCode.AutoSize = False
        Me.lblCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCode.Location = New System.Drawing.Point(3, 3)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(534, 143)
        Me.lblCode.TabIndex = 0
        Me.lblCode.Text = "Enter the confirmation code that you received in the mail. If you don't see the em" &
    "ail, check your Spam folder."
        '
        'DoubleBufferedTableLayoutPanel4
        '
        Me.DoubleBufferedTableLayoutPanel4.AutoSize = True
        Me.DoubleBufferedTableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DoubleBufferedTableLayoutPanel4.ColumnCount = 2
        Me.DoubleBufferedTableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.DoubleBufferedTableLayoutPanel4.Controls.Add(Me.txtCode, 0, 0)
        Me.DoubleBufferedTableLayoutPanel4.Controls.Add(Me.btnNext, 1, 0)
        Me.DoubleBufferedTableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferedTableLayoutPanel4.Location = New System.Drawing.Point(3, 152)
        Me.DoubleBufferedTableLayoutPanel4.Name = "DoubleBufferedTableLayoutPanel4"
        Me.DoubleBufferedTableLayoutPanel4.RowCount = 1
        Me.DoubleBufferedTableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel4.Size = New System.Drawing.Size(534, 34)
        Me.DoubleBufferedTableLayoutPanel4.TabIndex = 1
        '
        'txtCode
        '
        Me.txtCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCode.Location = New System.Drawing.Point(3, 7)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(482, 20)
        Me.txtCode.TabIndex = 2
        '
        'btnNext
        '
        Me.btnNext.AutoSize = True
        Me.btnNext.Location = New System.Drawing.Point(491, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Padding = New System.Windows.Forms.Padding(5)
        Me.btnNext.Size = New System.Drawing.Size(40, 28)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "Next"
        '
        'TabPassword
        '
        Me.TabPassword.Controls.Add(Me.DoubleBufferedTableLayoutPanel6)
        Me.TabPassword.ItemSize = New System.Drawing.SizeF(82.0!, 28.0!)
        Me.TabPassword.Location = New System.Drawing.Point(10, 37)
        Me.TabPassword.Name = "TabPassword"
        Me.TabPassword.Size = New System.Drawing.Size(540, 189)
        Me.TabPassword.Text = "TabPassword"
        '
        'DoubleBufferedTableLayoutPanel6
        '
        Me.DoubleBufferedTableLayoutPanel6.ColumnCount = 1
        Me.DoubleBufferedTableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel6.Controls.Add(Me.DoubleBufferedTableLayoutPanel5, 0, 0)
        Me.DoubleBufferedTableLayoutPanel6.Controls.Add(Me.btnOK, 0, 1)
        Me.DoubleBufferedTableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferedTableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.DoubleBufferedTableLayoutPanel6.Name = "DoubleBufferedTableLayoutPanel6"
        Me.DoubleBufferedTableLayoutPanel6.RowCount = 2
        Me.DoubleBufferedTableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel6.Size = New System.Drawing.Size(540, 189)
        Me.DoubleBufferedTableLayoutPanel6.TabIndex = 13
        '
        'DoubleBufferedTableLayoutPanel5
        '
        Me.DoubleBufferedTableLayoutPanel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DoubleBufferedTableLayoutPanel5.ColumnCount = 2
        Me.DoubleBufferedTableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.DoubleBufferedTableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel5.Controls.Add(Me.RadLabel3, 0, 0)
        Me.DoubleBufferedTableLayoutPanel5.Controls.Add(Me.RadLabel4, 0, 1)
        Me.DoubleBufferedTableLayoutPanel5.Controls.Add(Me.txtPassword2, 1, 1)
        Me.DoubleBufferedTableLayoutPanel5.Controls.Add(Me.txtPassword1, 1, 0)
        Me.DoubleBufferedTableLayoutPanel5.Location = New System.Drawing.Point(3, 42)
        Me.DoubleBufferedTableLayoutPanel5.Name = "DoubleBufferedTableLayoutPanel5"
        Me.DoubleBufferedTableLayoutPanel5.RowCount = 2
        Me.DoubleBufferedTableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel5.Size = New System.Drawing.Size(534, 71)
        Me.DoubleBufferedTableLayoutPanel5.TabIndex = 12
        '
        'RadLabel3
        '
        Me.RadLabel3.Location = New System.Drawing.Point(3, 3)
        Me.RadLabel3.Name = "RadLabel3"
        Me.RadLabel3.Size = New System.Drawing.Size(106, 18)
        Me.RadLabel3.TabIndex = 7
        Me.RadLabel3.Text = "Your new password:"
        '
        'RadLabel4
        '
        Me.RadLabel4.Location = New System.Drawing.Point(3, 27)
        Me.RadLabel4.Name = "RadLabel4"
        Me.RadLabel4.Size = New System.Drawing.Size(148, 18)
        Me.RadLabel4.TabIndex = 8
        Me.RadLabel4.Text = "Your new password (repeat):"
        '
        'txtPassword2
        '
        Me.txtPassword2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword2.Location = New System.Drawing.Point(157, 27)
        Me.txtPassword2.Name = "txtPassword2"
        Me.txtPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword2.Size = New System.Drawing.Size(374, 0)
        Me.txtPassword2.TabIndex = 5
        '
        'txtPassword1
        '
        Me.txtPassword1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword1.Location = New System.Drawing.Point(157, 3)
        Me.txtPassword1.Name = "txtPassword1"
        Me.txtPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword1.Size = New System.Drawing.Size(374, 0)
        Me.txtPassword1.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnOK.AutoSize = True
        Me.btnOK.Image = My.Resources.Resources.OK_16
        Me.btnOK.Location = New System.Drawing.Point(209, 158)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Padding = New System.Windows.Forms.Padding(5)
        Me.btnOK.Size = New System.Drawing.Size(121, 28)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "Change password"
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'FrmPasswordRecovery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 237)
        Me.Controls.Add(Me.TabRecovery)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPasswordRecovery"
        Me.RootElement.ApplyShapeToControl = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Password Recovery"
        CType(Me.TabRecovery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRecovery.ResumeLayout(False)
        Me.TabEmailLink.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel1.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel1.PerformLayout()
        Me.DoubleBufferedTableLayoutPanel2.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel2.PerformLayout()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnConfirmation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCode.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel3.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel3.PerformLayout()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DoubleBufferedTableLayoutPanel4.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel4.PerformLayout()
        CType(Me.txtCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnNext, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPassword.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel6.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel6.PerformLayout()
        Me.DoubleBufferedTableLayoutPanel5.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel5.PerformLayout()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabRecovery As Telerik.WinControls.UI.RadPageView
    Friend WithEvents TabEmailLink As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents DoubleBufferedTableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DoubleBufferedTableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents txtLogin As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents btnConfirmation As Telerik.WinControls.UI.RadButton
    Friend WithEvents TabCode As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents DoubleBufferedTableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents lblCode As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DoubleBufferedTableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents txtCode As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents btnNext As Telerik.WinControls.UI.RadButton
    Friend WithEvents TabPassword As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents DoubleBufferedTableLayoutPanel6 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DoubleBufferedTableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents RadLabel3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel4 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents txtPassword2 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtPassword1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents btnOK As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
