Namespace Launcher
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLicenses
    Inherits Telerik.WinControls.UI.RadForm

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
        Dim TableViewDefinition3 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim TableViewDefinition4 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.LWLicensesOK = New Telerik.WinControls.UI.RadGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LWLicensesExpired = New Telerik.WinControls.UI.RadGridView()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.lblHWID = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPurchase = New Telerik.WinControls.UI.RadButton()
        Me.btnLicenseKey = New Telerik.WinControls.UI.RadButton()
        Me.btnRefresh = New Telerik.WinControls.UI.RadButton()
        Me.btnHelp = New Telerik.WinControls.UI.RadButton()
        CType(Me.LWLicensesOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LWLicensesOK.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.LWLicensesExpired, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LWLicensesExpired.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHWID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.btnPurchase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLicenseKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LWLicensesOK
        '
        Me.LWLicensesOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LWLicensesOK.Location = New System.Drawing.Point(3, 106)
        Me.LWLicensesOK.MasterTemplate.ViewDefinition = TableViewDefinition3
        Me.LWLicensesOK.Name = "LWLicensesOK"
        Me.LWLicensesOK.Size = New System.Drawing.Size(923, 232)
        Me.LWLicensesOK.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(935, 629)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.LWLicensesOK, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.LWLicensesExpired, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.RadLabel1, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.RadLabel2, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.lblHWID, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(929, 623)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'LWLicensesExpired
        '
        Me.LWLicensesExpired.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LWLicensesExpired.Location = New System.Drawing.Point(3, 388)
        Me.LWLicensesExpired.MasterTemplate.ViewDefinition = TableViewDefinition4
        Me.LWLicensesExpired.Name = "LWLicensesExpired"
        Me.LWLicensesExpired.Size = New System.Drawing.Size(923, 232)
        Me.LWLicensesExpired.TabIndex = 1
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(3, 82)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(112, 18)
        Me.RadLabel1.TabIndex = 2
        Me.RadLabel1.Text = "Active licenses:"
        '
        'RadLabel2
        '
        Me.RadLabel2.Location = New System.Drawing.Point(3, 364)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(113, 18)
        Me.RadLabel2.TabIndex = 3
        Me.RadLabel2.Text = "Expired licenses:"
        '
        'lblHWID
        '
        Me.lblHWID.Location = New System.Drawing.Point(3, 3)
        Me.lblHWID.Name = "lblHWID"
        Me.lblHWID.Size = New System.Drawing.Size(196, 17)
        Me.lblHWID.TabIndex = 4
        Me.lblHWID.Text = "<html><strong>PC</strong>: X.<strong> Hardware ID</strong>: X.</html>"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 5
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnPurchase, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnLicenseKey, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnRefresh, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnHelp, 3, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 26)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(923, 30)
        Me.TableLayoutPanel4.TabIndex = 5
        '
        'btnPurchase
        '
        Me.btnPurchase.AutoSize = True
        Me.btnPurchase.Image = My.Resources.Resources.card_16
        Me.btnPurchase.Location = New System.Drawing.Point(3, 3)
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Padding = New System.Windows.Forms.Padding(3)
        Me.btnPurchase.Size = New System.Drawing.Size(73, 24)
        Me.btnPurchase.TabIndex = 1
        Me.btnPurchase.Text = "Purchase"
        Me.btnPurchase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnLicenseKey
        '
        Me.btnLicenseKey.AutoSize = True
        Me.btnLicenseKey.Image = My.Resources.Resources.icons8_key_16
        Me.btnLicenseKey.Location = New System.Drawing.Point(137, 3)
        Me.btnLicenseKey.Name = "btnLicenseKey"
        Me.btnLicenseKey.Padding = New System.Windows.Forms.Padding(3)
        Me.btnLicenseKey.Size = New System.Drawing.Size(106, 24)
        Me.btnLicenseKey.TabIndex = 1
        Me.btnLicenseKey.Text = "Add license key"
        Me.btnLicenseKey.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnRefresh
        '
        Me.btnRefresh.AutoSize = True
        Me.btnRefresh.Location = New System.Drawing.Point(82, 3)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Padding = New System.Windows.Forms.Padding(3)
        Me.btnRefresh.Size = New System.Drawing.Size(49, 24)
        Me.btnRefresh.TabIndex = 0
        Me.btnRefresh.Text = "Refresh"
        '
        'btnHelp
        '
        Me.btnHelp.AutoSize = True
        Me.btnHelp.Image = My.Resources.Resources.Help_desk_16
        Me.btnHelp.Location = New System.Drawing.Point(249, 3)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Padding = New System.Windows.Forms.Padding(3)
        Me.btnHelp.Size = New System.Drawing.Size(52, 24)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Text = "Help"
        Me.btnHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'FrmLicenses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(935, 629)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimizeBox = False
        Me.Name = "FrmLicenses"
        Me.RootElement.ApplyShapeToControl = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Your Licenses"
        CType(Me.LWLicensesOK.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LWLicensesOK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.LWLicensesExpired.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LWLicensesExpired, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHWID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.btnPurchase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLicenseKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LWLicensesOK As Telerik.WinControls.UI.RadGridView
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnRefresh As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents LWLicensesExpired As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents btnLicenseKey As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblHWID As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents btnHelp As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnPurchase As Telerik.WinControls.UI.RadButton
End Class
End Namespace
