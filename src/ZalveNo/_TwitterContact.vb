Namespace ZalveNo
''' <summary>
''' Like _FacebookContact, but it adds Phone and TwitterID and drops Worked and Affiliation. All
''' fields are Strings.
''' </summary>
Public Structure _TwitterContact
    Dim Name As String
    Dim URL As String
    Dim Keyword As String
    Dim Phone As String
    Dim WorkNow As String
    Dim TwitterID As String
    Dim Location As String
End Structure
End Namespace
