Namespace ZalveNo
''' <summary>
''' Dim fields in a Structure are Public, so both fields are accessible from outside. subFolders
''' defaults to False.
''' </summary>
Public Structure frmMainBW1Params
    Dim subFolders As Boolean
    Dim FolderName As String
End Structure

''' <summary>
''' A new instance holds False, 0 or Nothing in every field, so MaxDepth and MaxLinks are 0 until
''' set. WhoisMode is a plain Integer with no enum limiting its values.
''' </summary>
Public Structure _GlobalRules
    Public MustBeFromDomain As Boolean
    Public MustBeFromDomainText As String
    Public MaxDepth As Integer
    Public MaxLinks As Integer
    Public DisableSkipping As Boolean
    Public TWFollowAboutURLs As Boolean
    Public FBFollowAboutPageURLs As Boolean
    Public FBFollowLinkGroupURLs As Boolean
    Public FBFollowWorkURLs As Boolean
    Public FBFollowEduURLs As Boolean
    Public FBCollectUIDs As Boolean
    Public TWCollectUIDs As Boolean
    Public DisableExternal As Boolean
    Public WhoisMode As Integer
    Public GMCompaniesOnly As Boolean
    Public FBOnlyWithEmail As Boolean
    Public FBOnlyWithPhone As Boolean
End Structure
End Namespace
