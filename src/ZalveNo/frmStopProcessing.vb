Namespace ZalveNo
''' <summary>
''' The wait window (frmWait) with its own caption and text, shown while a stop relabels the
''' queue; the caller closes it.
''' </summary>
Public Class frmStopProcessing
    Inherits frmWait

    Public Sub New()
        Text = "Stopping"
        Label1.Text = "Please wait..."
    End Sub
End Class
End Namespace
