<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateLic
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
