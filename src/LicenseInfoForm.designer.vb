Imports Telerik.WinControls.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseInfoForm
    Inherits Telerik.WinControls.UI.RadForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblYourAccount As RadLabel
    Friend WithEvents RadLabel2 As RadLabel
    Friend WithEvents btnChangeAccount As RadButton
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lbl_EE_Lic As RadLabel
    Friend WithEvents btnEV As RadButton
    Friend WithEvents btnEE As RadButton
    Friend WithEvents btnES As RadButton
    Friend WithEvents lbl_EV_Lic As RadLabel
    Friend WithEvents lbl_ES_Lic As RadLabel
    Friend WithEvents btnLicenses As RadButton
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents RadLabel1 As RadLabel
    Friend WithEvents btnUpdate As RadButton
    Friend WithEvents btnHelp As RadButton
    Friend WithEvents btnChangeLanguage As RadDropDownButton
    Friend WithEvents RadMenuItem1 As RadMenuItem
End Class
