Namespace ZalveNo
''' <summary>
''' Stands in for the captcha browser: shows the page address so the user can solve the captcha
''' in a browser. Continue downloads the page again (through _Proxy when set) into _PageSource;
''' Skip leaves it empty. frmCaptchaVisible is True from GoURL until the window closes, which is
''' what ShowCaptcha waits on.
''' </summary>
Public Class frmCaptcha

    Public _Proxy As Net.WebProxy
    Public _PageSource As String = ""
    Private _URL As String = ""
    Private _UserAgent As String = ""

    Public Sub GoURL(ByVal sURL As String, ByVal sUserAgent As String, ByVal sDomain As String)
        _URL = sURL
        _UserAgent = sUserAgent
        txtURL.Text = sURL
        frmCaptchaVisible = True
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Try
            Process.Start(_URL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnContinue_Click(sender As Object, e As EventArgs) Handles btnContinue.Click
        Try
            Using wc As New CookieAwareWebClient
                wc.UserAgent = _UserAgent
                wc.Timeout = 30000
                If _Proxy IsNot Nothing Then wc.Proxy = _Proxy
                If CookiesAndUserAgent IsNot Nothing Then wc.CookieContainer = CookiesAndUserAgent.GetCookiesFromURL(_URL)
                _PageSource = wc.DownloadString(_URL)
            End Using
        Catch ex As Exception
            _PageSource = ""
        End Try
        Close()
    End Sub

    Private Sub btnSkip_Click(sender As Object, e As EventArgs) Handles btnSkip.Click
        _PageSource = ""
        Close()
    End Sub

    Private Sub frmCaptcha_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        frmCaptchaVisible = False
    End Sub

End Class
End Namespace
