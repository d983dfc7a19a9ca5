Namespace ZalveNo
''' <summary>
''' The wait window (frmWait) with its own caption and text, shown while an export writes its rows; the caller
''' closes it.
''' </summary>
Public Class frmExcelWait
    Inherits frmWait

    Public Sub New()
        Text = "Export"
        Label1.Text = "Please wait..."
    End Sub
End Class
End Namespace
