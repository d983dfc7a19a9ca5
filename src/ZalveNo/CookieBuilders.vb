Namespace ZalveNo
    ''' <summary>
    ''' Turns browser cookies into System.Net cookies for the downloaders.
    ''' </summary>
    Public Module CookieBuilders

        ''' <summary>
        ''' A System.Net cookie made from a browser cookie whose domain is sDomain or one of its
        ''' subdomains; Nothing for cookies of other domains or ones Net.Cookie refuses.
        ''' </summary>
        Public Function BuildCodeCookie(ByVal c As CefSharp.Cookie, ByVal sDomain As String) As Net.Cookie
            If c Is Nothing OrElse c.Name = "" Then Return Nothing
            Dim d As String = If(c.Domain, "").TrimStart("."c).ToLower()
            sDomain = sDomain.TrimStart("."c).ToLower()
            If d <> sDomain AndAlso Not d.EndsWith("." & sDomain) Then Return Nothing
            Try
                Dim nc As New Net.Cookie(c.Name, c.Value, If(c.Path = "", "/", c.Path), c.Domain)
                nc.Secure = c.Secure
                nc.HttpOnly = c.HttpOnly
                If c.Expires.HasValue Then nc.Expires = c.Expires.Value
                Return nc
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

    End Module
End Namespace
