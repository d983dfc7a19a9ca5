Namespace ZalveNo
''' <summary>
''' The values 0 to 3 are explicit. TypePage is 0, so the type field of a new _FacebookContact2
''' holds TypePage.
''' </summary>
Public Enum _TypeFacebookContact2
    TypePage = 0
    TypeGroup = 1
    TypeUser = 2
    TypePost = 3
    None = -1
End Enum

''' <summary>
''' TypeSearch and TypeSearchUser are plain Integers rather than _TypeFacebookContact2. FBArray is a
''' List reference that is Nothing until created.
''' </summary>
Public Structure _Facebook2SearchParams
    Public TypeSearch As Integer
    Public FBArray As List(Of String)
    Public FB_Token As String
    Public OnlyWithEmail As Boolean
    Public OnlyWithPhone As Boolean
    Public OnlyOpenedGroups As Boolean
    Public SinceDays As Integer
    Public TypeSearchUser As Integer
    Public DelaySec As Integer
    Public FollowWebsites As Boolean
End Structure

''' <summary>
''' Every field except type is a String, including memberslikes, shares and comments, so each value
''' is held as text.
''' </summary>
Public Structure _FacebookContact2
    Dim id As String
    Dim name As String
    Dim phone As String
    Dim website As String
    Dim memberslikes As String
    Dim about As String
    Dim email As String
    Dim address As String
    Dim type As _TypeFacebookContact2
    Dim availability As String
    Dim gender As String
    Dim birthday As String
    Dim content As String
    Dim shares As String
    Dim comments As String
    Dim pagename As String
    Dim groupname As String
    Dim keyword As String
    Dim username As String
    Dim work As String
End Structure
End Namespace
