Imports Telerik.WinControls.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseListForm
    Inherits Telerik.WinControls.UI.RadForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LWLicensesOK As Telerik.WinControls.UI.RadGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnRefresh As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LWLicensesExpired As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents btnLicenseKey As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblHWID As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents btnHelp As RadButton
    Friend WithEvents btnPurchase As RadButton
End Class
