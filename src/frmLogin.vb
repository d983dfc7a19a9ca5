' Declares the frmLogin class, which has no members or behavior of its own.
Imports Telerik.WinControls
Imports nCry

Public Class frmLogin

End Class
