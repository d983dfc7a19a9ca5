' Declares the frmLoginForm class, which has no members or behavior of its own.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports common
Imports nCry

Public Class frmLoginForm

End Class
