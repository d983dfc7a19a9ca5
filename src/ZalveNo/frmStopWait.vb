Namespace ZalveNo
''' <summary>
''' A small window without buttons that shows progress text in Label1 while a long step runs;
''' the caller closes it.
''' </summary>
Public Class frmStopWait

End Class
End Namespace
