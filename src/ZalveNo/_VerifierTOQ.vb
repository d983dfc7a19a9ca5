Namespace ZalveNo
''' <summary>
''' Holds the same sName, sEmail and ItemIndex fields as _EmailVerifier, but without its Thread
''' reference.
''' </summary>
Public Structure _VerifierTOQ
    Dim sName As String
    Dim sEmail As String
    Dim ItemIndex As Long
End Structure
End Namespace
