' Stand-in for the CefSharp browser engine (outside code no registry serves): ChromiumWebBrowser is a
' plain WinForms control that fetches a page over HTTP (HttpWebRequest, following redirects, with
' the user agent of Cef.Initialize, its own cookies and the proxy set through SetPreference), shows
' its HTML source as text and hands it back from GetSourceAsync. There is no JavaScript engine:
' ExecuteScriptAsync does nothing.
Imports System.IO
Imports System.Net
Imports System.Threading.Tasks

Namespace CefSharp
    Public Class CefSettings
        Public Property CachePath As String
        Public Property PersistSessionCookies As Boolean
        Public Property PersistUserPreferences As Boolean
        Public Property UserAgent As String
    End Class

    Public Class Cef
        Private Shared _Settings As CefSettings
        Public Shared ReadOnly Property IsInitialized As Boolean
            Get
                Return _Settings IsNot Nothing
            End Get
        End Property
        Public Shared Function Initialize(settings As CefSettings) As Boolean
            _Settings = If(settings, New CefSettings())
            Return True
        End Function
        Friend Shared ReadOnly Property UserAgent As String
            Get
                Return If(_Settings?.UserAgent, "")
            End Get
        End Property
    End Class

    Public Class Cookie
        Public Property Name As String
        Public Property Value As String
        Public Property Domain As String
        Public Property Path As String
        Public Property Secure As Boolean
        Public Property HttpOnly As Boolean
        Public Property Expires As Date?
    End Class

    Public Class AddressChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Address As String
        Public Sub New(address As String)
            Me.Address = address
        End Sub
    End Class

    Public Class IsBrowserInitializedChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property IsBrowserInitialized As Boolean
        Public Sub New(isBrowserInitialized As Boolean)
            Me.IsBrowserInitialized = isBrowserInitialized
        End Sub
    End Class

    Public Class LoadingStateChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property IsLoading As Boolean
        Public ReadOnly Property CanGoBack As Boolean
        Public ReadOnly Property CanGoForward As Boolean
        Public Sub New(canGoBack As Boolean, canGoForward As Boolean, isLoading As Boolean)
            Me.CanGoBack = canGoBack
            Me.CanGoForward = canGoForward
            Me.IsLoading = isLoading
        End Sub
    End Class

    Public Interface IWebBrowser
    End Interface

    Public Interface IFrame
    End Interface

    Public Interface IAuthCallback
        Sub [Continue](username As String, password As String)
    End Interface

    Public Interface IRequestHandler
        Function GetAuthCredentials(browserControl As IWebBrowser, browser As IBrowser, frame As IFrame, isProxy As Boolean, host As String, port As Integer, realm As String, scheme As String, callback As IAuthCallback) As Boolean
    End Interface

    Public Interface IRequestContext
        Function SetPreference(name As String, value As Object, ByRef errorMessage As String) As Boolean
        Function GetAllCookiesAsync() As Task(Of List(Of Cookie))
    End Interface

    Public Interface IBrowserHost
        ReadOnly Property RequestContext As IRequestContext
    End Interface

    Public Interface IBrowser
        ReadOnly Property IsLoading As Boolean
        Sub StopLoad()
        Sub GoBack()
        Sub GoForward()
        Sub Reload()
        Function GetHost() As IBrowserHost
    End Interface
End Namespace

Namespace CefSharp.Handler
    Public Class DefaultRequestHandler
        Implements IRequestHandler
        Public Overridable Function GetAuthCredentials(browserControl As IWebBrowser, browser As IBrowser, frame As IFrame, isProxy As Boolean, host As String, port As Integer, realm As String, scheme As String, callback As IAuthCallback) As Boolean Implements IRequestHandler.GetAuthCredentials
            Return False
        End Function
    End Class
End Namespace

Namespace CefSharp.WinForms
    Public Class ChromiumWebBrowser
        Inherits Control
        Implements IWebBrowser

        Public Event AddressChanged As EventHandler(Of AddressChangedEventArgs)
        Public Event IsBrowserInitializedChanged As EventHandler(Of IsBrowserInitializedChangedEventArgs)
        Public Event LoadingStateChanged As EventHandler(Of LoadingStateChangedEventArgs)

        Public Property RequestHandler As IRequestHandler
        Public ReadOnly Property Address As String
            Get
                Return _Address
            End Get
        End Property
        Public ReadOnly Property IsBrowserInitialized As Boolean

        Private _Address As String
        Private _Source As String = ""
        Private ReadOnly View As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill}
        Private ReadOnly Browser As BrowserState
        Private ReadOnly History As New List(Of String)
        Private HistoryIndex As Integer = -1

        Private ReadOnly StartAddress As String

        Public Sub New(address As String)
            StartAddress = address
            Browser = New BrowserState(Me)
            Controls.Add(View)
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If IsBrowserInitialized Then Exit Sub
            _IsBrowserInitialized = True
            RaiseEvent IsBrowserInitializedChanged(Me, New IsBrowserInitializedChangedEventArgs(True))
            If Not String.IsNullOrEmpty(StartAddress) Then Load(StartAddress)
        End Sub

        Public Sub Load(url As String)
            If HistoryIndex < History.Count - 1 Then History.RemoveRange(HistoryIndex + 1, History.Count - HistoryIndex - 1)
            History.Add(url)
            HistoryIndex = History.Count - 1
            Navigate(url)
        End Sub

        Public Function GetBrowser() As IBrowser
            Return Browser
        End Function

        Public Function GetSourceAsync() As Task(Of String)
            Return Task.FromResult(_Source)
        End Function

        ''' <summary>No script engine: the script is not run.</summary>
        Public Sub ExecuteScriptAsync(script As String)
        End Sub

        Private Sub Navigate(url As String)
            Browser.StopLoad()
            Browser.Loading = True
            RaiseLoadingState()
            If Not url.Contains("://") Then url = "http://" & url
            SetAddress(url)
            Dim request As HttpWebRequest
            Try
                request = CType(WebRequest.Create(url), HttpWebRequest)
            Catch ex As Exception
                Finish(url, "<html><body>" & Net.WebUtility.HtmlEncode(ex.Message) & "</body></html>")
                Exit Sub
            End Try
            Browser.Current = request
            Task.Run(Sub() Fetch(request, True))
        End Sub

        Private Sub Fetch(request As HttpWebRequest, mayAuthenticate As Boolean)
            Dim html As String
            Dim finalUrl As String = request.RequestUri.ToString()
            Try
                request.UserAgent = Cef.UserAgent
                request.CookieContainer = Browser.Cookies
                request.AllowAutoRedirect = True
                request.AutomaticDecompression = DecompressionMethods.GZip Or DecompressionMethods.Deflate
                If Browser.Proxy IsNot Nothing Then request.Proxy = Browser.Proxy
                Using response = CType(request.GetResponse(), HttpWebResponse)
                    finalUrl = response.ResponseUri.ToString()
                    html = ReadBody(response)
                End Using
            Catch ex As WebException When ex.Response IsNot Nothing
                Dim response = CType(ex.Response, HttpWebResponse)
                If response.StatusCode = HttpStatusCode.ProxyAuthenticationRequired AndAlso mayAuthenticate AndAlso RequestHandler IsNot Nothing AndAlso Browser.Proxy IsNot Nothing Then
                    Dim callback As New AuthCallback
                    Dim proxyUri = Browser.Proxy.Address
                    If RequestHandler.GetAuthCredentials(Me, Browser, Nothing, True, proxyUri.Host, proxyUri.Port, "", "basic", callback) AndAlso callback.Credential IsNot Nothing Then
                        Browser.Proxy.Credentials = callback.Credential
                        response.Close()
                        Dim again = CType(WebRequest.Create(request.RequestUri), HttpWebRequest)
                        Browser.Current = again
                        Fetch(again, False)
                        Exit Sub
                    End If
                End If
                finalUrl = response.ResponseUri.ToString()
                html = ReadBody(response)
                response.Close()
            Catch ex As Exception
                If Not ReferenceEquals(Browser.Current, request) Then Exit Sub
                html = "<html><body>" & Net.WebUtility.HtmlEncode(ex.Message) & "</body></html>"
            End Try
            If Not ReferenceEquals(Browser.Current, request) Then Exit Sub
            Finish(finalUrl, html)
        End Sub

        Private Shared Function ReadBody(response As HttpWebResponse) As String
            Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
            Try
                If Not String.IsNullOrEmpty(response.CharacterSet) then enc = System.Text.Encoding.GetEncoding(response.CharacterSet)
            Catch
            End Try
            Using reader As New StreamReader(response.GetResponseStream(), enc)
                Return reader.ReadToEnd()
            End Using
        End Function

        Private Sub Finish(url As String, html As String)
            _Source = html
            Browser.Current = Nothing
            Browser.Loading = False
            SetAddress(url)
            ShowSource(html)
            RaiseLoadingState()
        End Sub

        Private Sub SetAddress(url As String)
            If url = _Address Then Exit Sub
            _Address = url
            If HistoryIndex >= 0 Then History(HistoryIndex) = url
            RaiseEvent AddressChanged(Me, New AddressChangedEventArgs(url))
        End Sub

        Private Sub ShowSource(html As String)
            If Not IsHandleCreated OrElse IsDisposed Then Exit Sub
            Try
                If InvokeRequired Then
                    BeginInvoke(New Action(Of String)(AddressOf ShowSource), html)
                Else
                    View.Text = html
                End If
            Catch ex As ObjectDisposedException
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Private Sub RaiseLoadingState()
            RaiseEvent LoadingStateChanged(Me, New LoadingStateChangedEventArgs(HistoryIndex > 0, HistoryIndex < History.Count - 1, Browser.Loading))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Browser.StopLoad()
            MyBase.Dispose(disposing)
        End Sub

        Private Class AuthCallback
            Implements IAuthCallback
            Public Credential As NetworkCredential
            Public Sub [Continue](username As String, password As String) Implements IAuthCallback.Continue
                Credential = New NetworkCredential(username, password)
            End Sub
        End Class

        ''' <summary>The browser behind the control: loading state, history moves, cookies and proxy.</summary>
        Private Class BrowserState
            Implements IBrowser, IBrowserHost, IRequestContext
            Private ReadOnly Owner As ChromiumWebBrowser
            Public Loading As Boolean
            Public Current As HttpWebRequest
            Public ReadOnly Cookies As New CookieContainer
            Public Proxy As WebProxy

            Public Sub New(owner As ChromiumWebBrowser)
                Me.Owner = owner
            End Sub

            Public ReadOnly Property IsLoading As Boolean Implements IBrowser.IsLoading
                Get
                    Return Loading
                End Get
            End Property

            Public Sub StopLoad() Implements IBrowser.StopLoad
                Dim r = Current
                Current = Nothing
                If r IsNot Nothing Then
                    r.Abort()
                    Loading = False
                End If
            End Sub

            Public Sub GoBack() Implements IBrowser.GoBack
                If Owner.HistoryIndex <= 0 Then Exit Sub
                Owner.HistoryIndex -= 1
                Owner.Navigate(Owner.History(Owner.HistoryIndex))
            End Sub

            Public Sub GoForward() Implements IBrowser.GoForward
                If Owner.HistoryIndex >= Owner.History.Count - 1 Then Exit Sub
                Owner.HistoryIndex += 1
                Owner.Navigate(Owner.History(Owner.HistoryIndex))
            End Sub

            Public Sub Reload() Implements IBrowser.Reload
                If Owner.HistoryIndex >= 0 Then Owner.Navigate(Owner.History(Owner.HistoryIndex))
            End Sub

            Public Function GetHost() As IBrowserHost Implements IBrowser.GetHost
                Return Me
            End Function

            Public ReadOnly Property RequestContext As IRequestContext Implements IBrowserHost.RequestContext
                Get
                    Return Me
                End Get
            End Property

            ''' <summary>Only "proxy" is understood: {"mode": "fixed_servers", "server": "scheme://host:port"}.</summary>
            Public Function SetPreference(name As String, value As Object, ByRef errorMessage As String) As Boolean Implements IRequestContext.SetPreference
                If name <> "proxy" Then
                    errorMessage = "Unknown preference " & name
                    Return False
                End If
                Dim d = TryCast(value, IDictionary(Of String, Object))
                If d Is Nothing OrElse Not d.ContainsKey("server") Then
                    Proxy = Nothing
                    Return True
                End If
                Try
                    Proxy = New WebProxy(New Uri(CStr(d("server"))))
                    Return True
                Catch ex As Exception
                    errorMessage = ex.Message
                    Return False
                End Try
            End Function

            Public Function GetAllCookiesAsync() As Task(Of List(Of Cookie)) Implements IRequestContext.GetAllCookiesAsync
                Dim list As New List(Of Cookie)
                For Each visited As String In Owner.History.Distinct()
                    Dim u As Uri = Nothing
                    If Not Uri.TryCreate(visited, UriKind.Absolute, u) Then Continue For
                    For Each c As Net.Cookie In Cookies.GetCookies(u)
                        If list.Any(Function(x) x.Name = c.Name AndAlso x.Domain = c.Domain AndAlso x.Path = c.Path) Then Continue For
                        list.Add(New Cookie With {.Name = c.Name, .Value = c.Value, .Domain = c.Domain, .Path = c.Path, .Secure = c.Secure, .HttpOnly = c.HttpOnly,
                                 .Expires = If(c.Expires = Date.MinValue, CType(Nothing, Date?), c.Expires)})
                    Next
                Next
                Return Task.FromResult(list)
            End Function
        End Class
    End Class
End Namespace
