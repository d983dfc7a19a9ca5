' Stand-in of the account and licence server (a server no registry serves): an HttpListener on
' 127.0.0.1 answering the Account/... actions the launcher posts and the extractor's key status
' requests (Check, Reset). Sign-in actions work on the accounts it keeps in memory. The licence
' part always refuses: no action ever answers "err100", GetLicenseInfo lists no licence, Check
' answers every key as the free licence and Reset fails. GetCode prints the code on the console
' in place of a mail.
' Start: mono AccountServer.exe [port]   (default 5080)
Imports System.Net
Imports System.Web

Namespace AccountServer
    Public Class Server
        Private Class Account
            Public Password As String
            Public Name As String
            Public Code As String
        End Class

        Private ReadOnly Accounts As New Dictionary(Of String, Account)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly Listener As New HttpListener
        Private ReadOnly Rnd As New Random

        Public Sub New(port As Integer)
            Listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        End Sub

        Public Sub Start()
            Listener.Start()
            Threading.Tasks.Task.Run(AddressOf Serve)
        End Sub

        Public Sub [Stop]()
            Listener.Close()
        End Sub

        Private Sub Serve()
            Do While Listener.IsListening
                Dim ctx As HttpListenerContext
                Try
                    ctx = Listener.GetContext()
                Catch
                    Exit Do
                End Try
                Dim body As String
                Using r As New IO.StreamReader(ctx.Request.InputStream)
                    body = r.ReadToEnd()
                End Using
                Dim fields = HttpUtility.ParseQueryString(ctx.Request.Url.Query)
                fields.Add(HttpUtility.ParseQueryString(body))
                Dim reply As String = Answer(ctx.Request.Url.AbsolutePath.Trim("/"c), fields)
                Dim b = Text.Encoding.UTF8.GetBytes(reply)
                ctx.Response.ContentType = If(reply.StartsWith("{") OrElse reply.StartsWith("["), "application/json", "text/plain")
                ctx.Response.OutputStream.Write(b, 0, b.Length)
                ctx.Response.Close()
            Loop
        End Sub

        Private Shared Function Reply(status As Integer, Optional text As String = "") As String
            Return "{""Status"":" & status & ",""Text"":""" & HttpUtility.JavaScriptStringEncode(text) & """}"
        End Function

        ''' <summary>The reply to one action with its form fields.</summary>
        Public Function Answer(action As String, f As Specialized.NameValueCollection) As String
            SyncLock Accounts
                Dim user As String = If(f("UserName"), "")
                Dim acc As Account = Nothing
                Accounts.TryGetValue(user, acc)
                Dim signedIn As Boolean = acc IsNot Nothing AndAlso acc.Password = f("Password")
                Select Case action
                    Case "Account/Create"
                        If user = "" OrElse If(f("Password"), "") = "" Then Return Reply(1)
                        If acc IsNot Nothing Then Return Reply(2)
                        Accounts(user) = New Account With {.Password = f("Password"), .Name = f("Name")}
                        Return Reply(0)
                    Case "Account/Login"
                        Return Reply(If(signedIn, 0, 1))
                    Case "Account/GetCode"
                        If acc Is Nothing Then Return Reply(1)
                        acc.Code = Rnd.Next(100000, 1000000).ToString()
                        Console.WriteLine("Code for " & user & ": " & acc.Code)
                        Return Reply(0)
                    Case "Account/CheckCode"
                        Return Reply(If(acc IsNot Nothing AndAlso acc.Code IsNot Nothing AndAlso acc.Code = f("Code"), 0, 1))
                    Case "Account/ChangePassword"
                        If acc Is Nothing OrElse acc.Code Is Nothing OrElse acc.Code <> f("Code") OrElse If(f("Password"), "") = "" Then Return Reply(1)
                        acc.Password = f("Password")
                        acc.Code = Nothing
                        Return Reply(0)
                    Case "Account/ActivatePC"
                        ' No licence is ever granted: a known account gets "err1".
                        Return If(signedIn, "err1", "err0")
                    Case "Account/GetLicenseInfo"
                        Return "[]"
                    Case "Account/ActivateOldKey"
                        Return If(acc Is Nothing, "err2", "err1")
                    Case "Account/ResetLicense", "Account/MoveLicense"
                        Return If(signedIn, "err2", "err0")
                    Case "Check"
                        ' The extractor's key check: every key is answered as the free licence.
                        Return "<REPLY_CODE_FREE>"
                    Case "Reset"
                        Return "Failed"
                    Case Else
                        Return "err404"
                End Select
            End SyncLock
        End Function
    End Class

    Module Program
        Sub Main(args As String())
            Dim port As Integer = If(args.Length > 0, CInt(args(0)), 5080)
            Dim s As New Server(port)
            s.Start()
            Console.WriteLine("Account server stand-in on http://127.0.0.1:" & port & "/")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub
    End Module
End Namespace
