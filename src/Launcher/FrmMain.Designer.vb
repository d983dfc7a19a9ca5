Namespace Launcher
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.lblYourAccount = New Telerik.WinControls.UI.RadLabel()
        Me.btnChangeAccount = New Telerik.WinControls.UI.RadButton()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.btnEE = New Telerik.WinControls.UI.RadButton()
        Me.btnEV = New Telerik.WinControls.UI.RadButton()
        Me.btnES = New Telerik.WinControls.UI.RadButton()
        Me.lbl_EE_Lic = New Telerik.WinControls.UI.RadLabel()
        Me.lbl_EV_Lic = New Telerik.WinControls.UI.RadLabel()
        Me.lbl_ES_Lic = New Telerik.WinControls.UI.RadLabel()
        Me.btnLicenses = New Telerik.WinControls.UI.RadButton()
        Me.btnHelp = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2: the account row
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Controls.Add(Me.RadLabel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblYourAccount, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnChangeAccount, 2, 0)
        Me.RadLabel2.Text = "Your account:"
        Me.RadLabel2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblYourAccount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnChangeAccount.AutoSize = True
        Me.btnChangeAccount.Text = "Change account"
        '
        'TableLayoutPanel3: one row per tool, its button and this PC's licence
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Controls.Add(Me.btnEE, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_EE_Lic, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnEV, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_EV_Lic, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btnES, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_ES_Lic, 1, 2)
        For Each b In {Me.btnEE, Me.btnEV, Me.btnES}
            b.Size = New System.Drawing.Size(200, 72)
            b.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Next
        Me.btnEE.Text = "Email Extractor"
        Me.btnEE.Image = My.Resources.Resources.email_extractor_64
        Me.btnEV.Text = "Email Verifier"
        Me.btnEV.Image = My.Resources.Resources.email_verifier_64
        Me.btnES.Text = "Email Sender"
        Me.btnES.Image = My.Resources.Resources.email_sender_64
        For Each l In {Me.lbl_EE_Lic, Me.lbl_EV_Lic, Me.lbl_ES_Lic}
            l.Anchor = System.Windows.Forms.AnchorStyles.Left
        Next
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(8)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RadLabel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnLicenses, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnHelp, 0, 4)
        Me.RadLabel1.Text = "Licenses on this PC:"
        Me.btnLicenses.AutoSize = True
        Me.btnLicenses.Image = My.Resources.Resources.icons8_key_16
        Me.btnLicenses.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLicenses.Text = "Licenses"
        Me.btnHelp.AutoSize = True
        Me.btnHelp.Image = My.Resources.Resources.Help_desk_16
        Me.btnHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHelp.Text = "Help"
        '
        'FrmMain
        '
        Me.ClientSize = New System.Drawing.Size(520, 400)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FrmMain"
        Me.Text = "ZalveNo"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub


    Friend WithEvents lblYourAccount As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents btnChangeAccount As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lbl_EE_Lic As Telerik.WinControls.UI.RadLabel
    Friend WithEvents btnEV As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnEE As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnES As Telerik.WinControls.UI.RadButton
    Friend WithEvents lbl_EV_Lic As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lbl_ES_Lic As Telerik.WinControls.UI.RadLabel
    Friend WithEvents btnLicenses As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents btnUpdate As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnHelp As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnChangeLanguage As Telerik.WinControls.UI.RadDropDownButton
    Friend WithEvents RadMenuItem1 As Telerik.WinControls.UI.RadMenuItem
End Class
End Namespace
