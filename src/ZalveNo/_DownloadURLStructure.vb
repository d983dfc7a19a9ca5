Namespace ZalveNo
''' <summary>
''' Pairs HTML text with its URL. Both fields are Strings that default to Nothing.
''' </summary>
Public Structure _DownloadURLStructure
    Public HTMLBody As String
    Public URL As String
End Structure
End Namespace
