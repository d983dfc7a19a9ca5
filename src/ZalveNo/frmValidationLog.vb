Namespace ZalveNo
''' <summary>
''' Shows the validation log of one e-mail row in txtLog.
''' </summary>
Public Class frmValidationLog

End Class
End Namespace
