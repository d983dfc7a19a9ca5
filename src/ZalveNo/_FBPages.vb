Namespace ZalveNo
    ''' <summary>
    ''' The shapes of the Graph API replies read with JsonConvert: a profile or a page of results
    ''' (data plus paging). Fields missing from a reply stay Nothing. keyword and the Only* and
    ''' TypeSearchUser fields are not in the reply: the search sets them before parsing.
    ''' </summary>
    Public Class _FBPages
        Public id As String
        Public name As String
        Public gender As String
        Public birthday As String
        Public email As String
        Public mobile_phone As String
        Public website As String
        Public username As String
        Public location As _FBNamed
        Public work As List(Of _FBWork)
        Public data As List(Of _FBPagesData)
        Public paging As _FBPaging
        Public comments As _FBList

        Public keyword As String
        Public OnlyWithEmail As Boolean
        Public OnlyWithPhone As Boolean
        Public OnlyOpenedGroups As Boolean
        Public TypeSearchUser As Integer
    End Class

    ''' <summary>
    ''' One item of a data list: a member, friend, liked page, group, post, place or comment.
    ''' email and phone of a post are filled from its message by the search.
    ''' </summary>
    Public Class _FBPagesData
        Public id As String
        Public name As String
        Public message As String
        Public email As String
        Public phone As String
        Public mobile_phone As String
        Public website As String
        Public birthday As String
        Public gender As String
        Public fan_count As String
        Public privacy As String
        Public single_line_address As String
        Public location As _FBNamed
        Public from As _FBNamed
        Public comments As _FBList
        Public likes As _FBList
        Public members As _FBList
        Public shares As _FBList
    End Class

    Public Class _FBNamed
        Public id As String
        Public name As String
    End Class

    Public Class _FBWork
        Public employer As _FBNamed
        Public position As _FBNamed
        Public location As _FBNamed
    End Class

    Public Class _FBPaging
        Public [next] As String
        Public previous As String
    End Class

    ''' <summary>
    ''' A counted list (comments, likes, members, shares): its items, a count and a summary.
    ''' </summary>
    Public Class _FBList
        Public data As List(Of _FBPagesData)
        Public count As Long
        Public summary As _FBSummary
    End Class

    Public Class _FBSummary
        Public total_count As Long
    End Class

    ''' <summary>
    ''' The reply of the login call: an error text, or a token and the user id.
    ''' </summary>
    Public Class _FBLoginResult
        Public error_msg As String
        Public access_token As String
        Public uid As String
    End Class

    ''' <summary>
    ''' The reply of a user lookup: id, name and picture.data.url.
    ''' </summary>
    Public Class _FBGetUserInfoResult
        Public id As String
        Public name As String
        Public picture As _FBPicture
    End Class

    Public Class _FBPicture
        Public data As _FBPictureData
    End Class

    Public Class _FBPictureData
        Public url As String
    End Class
End Namespace
