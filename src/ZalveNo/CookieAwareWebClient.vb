Imports System.Net

Namespace ZalveNo
    ''' <summary>
    ''' A WebClient that sends and keeps cookies in CookieContainer, sets its own user agent and
    ''' timeout, and keeps the last WebException so callers can show its message.
    ''' </summary>
    Public Class CookieAwareWebClient
        Inherits WebClient

        Public Property CookieContainer As CookieContainer = New CookieContainer
        Public Property UserAgent As String = ""
        ''' <summary>Milliseconds.</summary>
        Public Property Timeout As Integer = 100000

        Private _LastException As WebException

        Public ReadOnly Property GetWebException As WebException
            Get
                Return _LastException
            End Get
        End Property

        Protected Overrides Function GetWebRequest(address As Uri) As WebRequest
            _LastException = Nothing
            Dim request As WebRequest = MyBase.GetWebRequest(address)
            Dim hr As HttpWebRequest = TryCast(request, HttpWebRequest)
            If hr IsNot Nothing Then
                hr.CookieContainer = CookieContainer
                If UserAgent <> "" Then hr.UserAgent = UserAgent
                hr.Timeout = Timeout
                hr.ReadWriteTimeout = Timeout
                hr.AutomaticDecompression = DecompressionMethods.GZip Or DecompressionMethods.Deflate
            End If
            Return request
        End Function

        Protected Overrides Function GetWebResponse(request As WebRequest) As WebResponse
            Try
                Return MyBase.GetWebResponse(request)
            Catch ex As WebException
                _LastException = ex
                Throw
            End Try
        End Function
    End Class

    ''' <summary>
    ''' The cookies and the user agent shared by the downloaders of one session. The user agent is
    ''' picked at random from EESettings.UserAgents (user-agents.dat) when the object is made.
    ''' GetCefSharpSettings is Nothing until a browser session stores its settings here.
    ''' </summary>
    Public Class CookiesAndAgent
        Private _Cookies As New CookieContainer
        Private _UserAgent As String = "Mozilla/5.0 (Windows NT 10.0; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/63.0.3239.132 Safari/537.36"
        Private _CefSettings As CefSharp.CefSettings = Nothing

        Public Sub New()
            Try
                If EESettings IsNot Nothing AndAlso EESettings.UserAgents IsNot Nothing AndAlso EESettings.UserAgents.Count > 0 Then
                    Dim ua As String = EESettings.UserAgents(CInt(Int(Rnd() * EESettings.UserAgents.Count)))
                    If Trim(ua) <> "" Then _UserAgent = Trim(ua)
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The one container holds cookies for all hosts; CookieContainer itself sends only those
        ''' that match the URL of a request.
        ''' </summary>
        Public Function GetCookiesFromURL(ByVal sURL As String) As CookieContainer
            Return _Cookies
        End Function

        Public ReadOnly Property GetUserAgent As String
            Get
                Return _UserAgent
            End Get
        End Property

        Public ReadOnly Property GetCefSharpSettings As CefSharp.CefSettings
            Get
                Return _CefSettings
            End Get
        End Property
    End Class
End Namespace
