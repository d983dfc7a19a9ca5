Namespace ZalveNo
''' <summary>
''' txtPort is a String, while cmbProtocol and cmbSecurity are Integers. Any numeric use of the port
''' needs parsing.
''' </summary>
Public Structure _MailBoxSearchData
    Dim txtServer As String
    Dim txtPort As String
    Dim cmbProtocol As Integer
    Dim cmbSecurity As Integer
    Dim txtLogin As String
    Dim txtPassword As String
    Dim cmbFolder As String
    Dim chkOnlyHeaders As Boolean
    Dim chkOnlyUnread As Boolean
    Dim GmailToken As String
End Structure
End Namespace
