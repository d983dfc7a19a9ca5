' Stand-in for KellermanSoftware.NetEmailValidation (outside code no registry serves): checks an
' address's syntax, looks up its domain's mail exchangers with DnsClient (through the DNS server the
' caller sets, else the system's resolver) and, when asked, holds an SMTP dialogue with the best
' exchanger (EHLO, MAIL FROM, RCPT TO, and a made-up recipient for the catch-all test) without
' sending a message. Every step is written to Result.Log.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports DnsClient

Namespace KellermanSoftware.NetEmailValidation
    ''' <summary>How far ValidateEmail goes; each level includes the ones before it.</summary>
    Public Enum ValidationLevel
        Syntax = 1
        MXRecord = 2
        SmtpConnection = 3
        Mailbox = 4
    End Enum

    Public Enum ResultStatus
        Valid
        InvalidSyntax
        NoMXRecords
        SmtpConnectionFailed
        MailboxRejected
        MailboxUnverified
    End Enum

    Public Class Result
        Public Property Email As String
        Public Property IsValid As Boolean
        Public Property Status As ResultStatus
        ''' <summary>A one-line explanation of the outcome.</summary>
        Public Property UserMessage As String = ""
        Public Property MXRecords As New List(Of String)
        ''' <summary>True when the server also accepted a recipient that cannot exist.</summary>
        Public Property IsCatchAll As Boolean
        ''' <summary>The last SMTP reply code of the RCPT TO step (0 if not reached).</summary>
        Public Property SmtpResponseCode As Integer
        Public Property Log As String = ""
    End Class

    Public Class EmailValidation
        ''' <summary>DNS server as "address" or "address:port"; empty uses the system's resolver.</summary>
        Public Property DnsServer As String = ""
        Public Property SmtpPort As Integer = 25
        ''' <summary>Sender for MAIL FROM; empty sends the null sender &lt;&gt;.</summary>
        Public Property FromAddress As String = ""
        ''' <summary>Name given in EHLO/HELO; empty gives this machine's name.</summary>
        Public Property HeloDomain As String = ""
        Public Property CatchAllCheck As Boolean
        ''' <summary>Milliseconds for DNS, connect and each SMTP reply.</summary>
        Public Property Timeout As Integer = 15000

        Private Shared ReadOnly SyntaxRx As New Regex("^[A-Za-z0-9!#$%&'*+/=?^_`{|}~-]+(\.[A-Za-z0-9!#$%&'*+/=?^_`{|}~-]+)*@([A-Za-z0-9]([A-Za-z0-9-]{0,61}[A-Za-z0-9])?\.)+[A-Za-z]{2,63}$")

        Public Function ValidEmailSyntax(email As String) As Boolean
            If String.IsNullOrEmpty(email) OrElse email.Length > 254 Then Return False
            If Not SyntaxRx.IsMatch(email) Then Return False
            Return email.IndexOf("@"c) <= 64
        End Function

        ''' <summary>The domain's mail exchangers, best preference first; a domain without MX records
        ''' but with an address record is its own exchanger.</summary>
        Public Function GetMXRecords(domain As String) As List(Of String)
            Dim client = MakeLookupClient()
            Dim response = client.Query(domain, QueryType.MX)
            If response.HasError AndAlso response.Header.ResponseCode <> DnsHeaderResponseCode.NotExistentDomain Then Throw New Exception("DNS: " & response.ErrorMessage)
            Dim hosts = response.Answers.MxRecords().OrderBy(Function(m) m.Preference).Select(Function(m) m.Exchange.Value.TrimEnd("."c)).Where(Function(h) h <> "").ToList()
            If hosts.Count = 0 AndAlso Not response.HasError Then
                If client.Query(domain, QueryType.A).Answers.ARecords().Any() Then hosts.Add(domain)
            End If
            Return hosts
        End Function

        Private Function MakeLookupClient() As LookupClient
            Dim options As LookupClientOptions
            If String.IsNullOrWhiteSpace(DnsServer) Then
                options = New LookupClientOptions()
            Else
                Dim text = DnsServer.Trim()
                Dim port = 53
                Dim colon = text.LastIndexOf(":"c)
                If colon > 0 AndAlso text.IndexOf(":"c) = colon Then
                    port = CInt(text.Substring(colon + 1))
                    text = text.Substring(0, colon)
                End If
                options = New LookupClientOptions(New IPEndPoint(IPAddress.Parse(text), port))
            End If
            options.Timeout = TimeSpan.FromMilliseconds(Timeout)
            options.UseCache = True
            options.Retries = 1
            Return New LookupClient(options)
        End Function

        ''' <summary>The exchanger's address through the same DNS server; Nothing leaves it to the system.</summary>
        Private Function ResolveHost(host As String) As IPAddress
            Dim ip As IPAddress = Nothing
            If IPAddress.TryParse(host, ip) Then Return ip
            Try
                Return MakeLookupClient().Query(host, QueryType.A).Answers.ARecords().Select(Function(a) a.Address).FirstOrDefault()
            Catch
                Return Nothing
            End Try
        End Function

        Public Function ValidateEmail(email As String, level As ValidationLevel) As Result
            Dim r As New Result With {.Email = email}
            Dim log As New StringBuilder
            Try
                log.AppendLine("Checking " & email)
                If Not ValidEmailSyntax(email) Then
                    Return Finish(r, log, ResultStatus.InvalidSyntax, "The address is not well formed.")
                End If
                log.AppendLine("Syntax: OK")
                If level < ValidationLevel.MXRecord Then Return Finish(r, log, ResultStatus.Valid, "Syntax is valid.")

                Dim domain = email.Substring(email.IndexOf("@"c) + 1)
                Try
                    r.MXRecords = GetMXRecords(domain)
                Catch ex As Exception
                    log.AppendLine("DNS lookup failed: " & ex.Message)
                    Return Finish(r, log, ResultStatus.NoMXRecords, "The domain's mail servers could not be looked up.")
                End Try
                If r.MXRecords.Count = 0 Then Return Finish(r, log, ResultStatus.NoMXRecords, "The domain has no mail server.")
                log.AppendLine("MX: " & String.Join(", ", r.MXRecords))
                If level < ValidationLevel.SmtpConnection Then Return Finish(r, log, ResultStatus.Valid, "The domain accepts mail.")

                Return SmtpCheck(r, log, domain, level)
            Catch ex As Exception
                log.AppendLine("Error: " & ex.Message)
                Return Finish(r, log, ResultStatus.MailboxUnverified, ex.Message)
            End Try
        End Function

        Private Shared Function Finish(r As Result, log As StringBuilder, status As ResultStatus, message As String) As Result
            r.Status = status
            r.IsValid = (status = ResultStatus.Valid)
            r.UserMessage = message
            log.AppendLine("Result: " & status.ToString() & " - " & message)
            r.Log = log.ToString()
            Return r
        End Function

        ''' <summary>Tries the exchangers in order until one answers; RCPT TO decides the mailbox.</summary>
        Private Function SmtpCheck(r As Result, log As StringBuilder, domain As String, level As ValidationLevel) As Result
            For Each mx In r.MXRecords
                Using tcp As New TcpClient()
                    log.AppendLine("Connecting to " & mx & ":" & SmtpPort)
                    Try
                        Dim address = ResolveHost(mx)
                        Dim ar = If(address Is Nothing, tcp.BeginConnect(mx, SmtpPort, Nothing, Nothing), tcp.BeginConnect(address, SmtpPort, Nothing, Nothing))
                        If Not ar.AsyncWaitHandle.WaitOne(Timeout) Then Throw New TimeoutException("connection timed out")
                        tcp.EndConnect(ar)
                    Catch ex As Exception
                        log.AppendLine("Connect failed: " & ex.Message)
                        Continue For
                    End Try
                    Dim stream = tcp.GetStream()
                    stream.ReadTimeout = Timeout
                    stream.WriteTimeout = Timeout
                    Dim reader As New StreamReader(stream, Encoding.ASCII)
                    Dim writer As New StreamWriter(stream, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                    Try
                        If ReadReply(reader, log) <> 220 Then
                            log.AppendLine("The server did not greet.")
                            Continue For
                        End If
                        If level < ValidationLevel.Mailbox Then
                            Send(writer, reader, log, "QUIT")
                            Return Finish(r, log, ResultStatus.Valid, "The mail server answers.")
                        End If
                        Dim helo = If(String.IsNullOrEmpty(HeloDomain), Dns.GetHostName(), HeloDomain)
                        If Send(writer, reader, log, "EHLO " & helo) <> 250 Then
                            If Send(writer, reader, log, "HELO " & helo) <> 250 Then
                                Return Finish(r, log, ResultStatus.MailboxUnverified, "The server refused HELO.")
                            End If
                        End If
                        If Send(writer, reader, log, "MAIL FROM:<" & FromAddress & ">") <> 250 Then
                            Return Finish(r, log, ResultStatus.MailboxUnverified, "The server refused the sender.")
                        End If
                        Dim code = Send(writer, reader, log, "RCPT TO:<" & r.Email & ">")
                        r.SmtpResponseCode = code
                        If code = 250 OrElse code = 251 Then
                            If CatchAllCheck Then
                                Dim probe = "x" & Guid.NewGuid().ToString("N").Substring(0, 16) & "@" & domain
                                Dim code2 = Send(writer, reader, log, "RCPT TO:<" & probe & ">")
                                r.IsCatchAll = (code2 = 250 OrElse code2 = 251)
                            End If
                            Send(writer, reader, log, "RSET")
                            Send(writer, reader, log, "QUIT")
                            Return Finish(r, log, ResultStatus.Valid, If(r.IsCatchAll, "The server accepts every recipient (catch-all).", "The mailbox exists."))
                        End If
                        Send(writer, reader, log, "QUIT")
                        If code >= 500 Then Return Finish(r, log, ResultStatus.MailboxRejected, "The server rejected the mailbox.")
                        Return Finish(r, log, ResultStatus.MailboxUnverified, "The server gave no definite answer (" & code & ").")
                    Catch ex As Exception
                        log.AppendLine("SMTP error: " & ex.Message)
                        Return Finish(r, log, ResultStatus.MailboxUnverified, "The SMTP dialogue broke off.")
                    End Try
                End Using
            Next
            Return Finish(r, log, ResultStatus.SmtpConnectionFailed, "No mail server of the domain could be reached.")
        End Function

        Private Shared Function Send(writer As StreamWriter, reader As StreamReader, log As StringBuilder, line As String) As Integer
            log.AppendLine("C: " & line)
            writer.WriteLine(line)
            Return ReadReply(reader, log)
        End Function

        ''' <summary>Reads one (possibly multi-line) reply and gives its code, 0 if unreadable.</summary>
        Private Shared Function ReadReply(reader As StreamReader, log As StringBuilder) As Integer
            Dim code = 0
            Do
                Dim line = reader.ReadLine()
                If line Is Nothing Then Return code
                log.AppendLine("S: " & line)
                If line.Length < 3 OrElse Not Integer.TryParse(line.Substring(0, 3), code) Then Return 0
                If line.Length = 3 OrElse line(3) <> "-"c Then Return code
            Loop
        End Function
    End Class
End Namespace
