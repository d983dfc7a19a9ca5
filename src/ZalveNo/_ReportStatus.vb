Namespace ZalveNo
''' <summary>
''' Every field is a String, so totals and times are held as ready text rather than as numbers.
''' </summary>
Public Structure _ReportStatus
    Dim FormTotalProcessed As String
    Dim FormProcessedTime As String
    Dim FormTotalToDO As String
    Dim FormTotalEmails As String
    Dim FormStatus1Text As String
    Dim FormTotalVerified As String
    Dim FormTotalSent As String
End Structure
End Namespace
