Namespace ZalveNo
''' <summary>
''' Six String fields that default to Nothing, so code writing them out must handle unset values.
''' </summary>
Public Structure sExampleFileSave
    Dim Email As String
    Dim Name As String
    Dim SourceURL As String
    Dim SourceTitle As String
    Dim Keywords As String
    Dim Country As String
End Structure
End Namespace
