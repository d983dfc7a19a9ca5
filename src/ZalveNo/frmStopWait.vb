Namespace ZalveNo
''' <summary>
''' The wait window (frmWait) with its own caption and text, shown while a stop waits for the running workers; the caller
''' closes it.
''' </summary>
Public Class frmStopWait
    Inherits frmWait

    Public Sub New()
        Text = "Stopping"
        Label1.Text = "Stopping the search, please wait..."
    End Sub
End Class
End Namespace
