Namespace ZalveNo
''' <summary>
''' All eight fields, including FacebookID, are Strings that start as Nothing.
''' </summary>
Public Structure _FacebookContact
    Dim Name As String
    Dim URL As String
    Dim Keyword As String
    Dim WorkNow As String
    Dim Worked As String
    Dim FacebookID As String
    Dim Location As String
    Dim Affiliation As String
End Structure
End Namespace
