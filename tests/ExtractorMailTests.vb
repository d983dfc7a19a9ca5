Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports ZalveNo

''' <summary>
''' The extractor's mail jobs through the main window's own code, against small mail servers the
''' tests start on 127.0.0.1: the mailbox search (POP3 and IMAP, frmMailBox), the e-mail verifier
''' (frmVerify, a DNS responder answering MX and A queries and an SMTP responder answering RCPT TO)
''' and the e-mail sender (frmSend, the same SMTP responder receiving the messages).
''' </summary>
<Collection("Extractor")>
Public Class ExtractorMailTests
    Implements IDisposable

    Private ReadOnly Servers As New List(Of IDisposable)

    Public Sub New()
        Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CurrentLicense = _LicenseType.TypeFreeLicense
        For Each s In Servers
            s.Dispose()
        Next
    End Sub

    Private Function Start(Of T As IDisposable)(server As T) As T
        Servers.Add(server)
        Return server
    End Function

    Private Shared Sub Click(target As Object, method As String)
        Invoke(target, method, target, EventArgs.Empty)
    End Sub

    ''' <summary>A dialog shown beside the main window.</summary>
    Private Shared Function OpenDialog(Of T As {Form, New})() As T
        Dim dlg As New T
        dlg.Show()
        Return dlg
    End Function

    ''' <summary>A results row: image (0 e-mail, 4 verified, 7 invalid), address and name.</summary>
    Private Shared Function Row(image As Integer, email As String, name As String) As ListEmailsCacheV2Structure
        Return New ListEmailsCacheV2Structure(image, email, email, "", name, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
    End Function

    Private Shared Function Results() As String()
        Return ListEmailsCacheV2.Select(Function(r) r.Subitem0).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>True when a queue row was marked failed (image 2), wherever the row is buffered.</summary>
    Private Shared Function QueueFailed() As Boolean
        SyncLock QueueUpdateBuffer
            If QueueUpdateBuffer.Any(Function(q) q.ImageKeyIndex = 2) Then Return True
        End SyncLock
        SyncLock QueueBuffer2
            If QueueBuffer2.Any(Function(q) q.ImageKeyIndex = 2) Then Return True
        End SyncLock
        Return ListQueueCacheV2.Any(Function(q) q.ImageIndex = 2)
    End Function

    Private Shared Function RowOf(email As String) As ListEmailsCacheV2Structure
        Return ListEmailsCacheV2.Find(Function(r) r.Subitem0 = email)
    End Function

    ''' <summary>Opens forms of the given types are noted and closed; message boxes are answered No.</summary>
    Private Shared Function Handle(texts As List(Of String), opened As List(Of String), ParamArray closeTypes As Type()) As Action(Of Form)
        Return Sub(f)
                   UI.Boxes(texts, DialogResult.No)(f)
                   If Not closeTypes.Contains(f.GetType()) OrElse Not f.Visible OrElse f.Tag IsNot Nothing Then Exit Sub
                   f.Tag = "seen"
                   opened.Add(f.GetType().Name)
                   f.BeginInvoke(Sub() f.Close())
               End Sub
    End Function

    '--- the stand-in servers

    ''' <summary>A TCP server on 127.0.0.1 serving each connection on its own thread, line by line.</summary>
    Private MustInherit Class LineServer
        Implements IDisposable
        Private ReadOnly Listener As New TcpListener(IPAddress.Loopback, 0)
        ''' <summary>Every line the clients sent.</summary>
        Public ReadOnly Log As New List(Of String)
        Public ReadOnly Port As Integer

        Public Sub New()
            Listener.Start()
            Port = CType(Listener.LocalEndpoint, IPEndPoint).Port
            Dim t As New Threading.Thread(AddressOf AcceptLoop) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub AcceptLoop()
            Try
                Do
                    Dim c = Listener.AcceptTcpClient()
                    Dim t As New Threading.Thread(Sub() Serve(c)) With {.IsBackground = True}
                    t.Start()
                Loop
            Catch
            End Try
        End Sub

        Private Sub Serve(c As TcpClient)
            Try
                c.ReceiveTimeout = 20000
                Dim s = c.GetStream()
                Dim r As New StreamReader(s, Encoding.ASCII)
                Dim w As New StreamWriter(s, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                Session(r, w)
            Catch
            Finally
                c.Close()
            End Try
        End Sub

        ''' <summary>The next line from the client (logged), Nothing at the end.</summary>
        Protected Function ReadLine(r As StreamReader) As String
            Dim line = r.ReadLine()
            If line IsNot Nothing Then
                SyncLock Log
                    Log.Add(line)
                End SyncLock
            End If
            Return line
        End Function

        Public Function Saw(text As String) As Boolean
            SyncLock Log
                Return Log.Any(Function(l) l.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0)
            End SyncLock
        End Function

        Protected MustOverride Sub Session(r As StreamReader, w As StreamWriter)

        Public Sub Dispose() Implements IDisposable.Dispose
            Listener.Stop()
        End Sub
    End Class

    Private Shared Function Crlf(message As String) As String
        Return message.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
    End Function

    ''' <summary>POP3: USER/PASS, CAPA, STAT, LIST, UIDL, RETR, QUIT.</summary>
    Private Class Pop3Server
        Inherits LineServer
        Public ReadOnly User As String
        Public ReadOnly Pass As String
        Public ReadOnly Messages As New List(Of String)

        Public Sub New(user As String, pass As String, ParamArray messages As String())
            Me.User = user
            Me.Pass = pass
            Me.Messages.AddRange(messages.Select(Function(m) Crlf(m)))
        End Sub

        Protected Overrides Sub Session(r As StreamReader, w As StreamWriter)
            w.WriteLine("+OK POP3 ready")
            Dim name = ""
            Dim authed = False
            Do
                Dim line = ReadLine(r)
                If line Is Nothing Then Exit Do
                Dim cmd = line.Split(" "c)(0).ToUpperInvariant()
                Dim arg = If(line.Length > cmd.Length, line.Substring(cmd.Length + 1), "")
                If Not authed AndAlso {"STAT", "LIST", "UIDL", "RETR", "TOP"}.Contains(cmd) Then
                    w.WriteLine("-ERR log in first")
                    Continue Do
                End If
                Select Case cmd
                    Case "CAPA"
                        w.Write("+OK" & vbCrLf & "USER" & vbCrLf & "UIDL" & vbCrLf & "." & vbCrLf)
                    Case "USER"
                        name = arg
                        w.WriteLine("+OK")
                    Case "PASS"
                        authed = (name = User AndAlso arg = Pass)
                        w.WriteLine(If(authed, "+OK logged in", "-ERR [AUTH] invalid user name or password"))
                    Case "STAT"
                        w.WriteLine("+OK " & Messages.Count & " " & Messages.Sum(Function(m) m.Length))
                    Case "LIST", "UIDL"
                        If arg <> "" Then
                            Dim n = CInt(arg)
                            w.WriteLine("+OK " & n & " " & If(cmd = "LIST", CStr(Messages(n - 1).Length), "uid-" & n))
                        Else
                            w.WriteLine("+OK")
                            For n = 1 To Messages.Count
                                w.WriteLine(n & " " & If(cmd = "LIST", CStr(Messages(n - 1).Length), "uid-" & n))
                            Next
                            w.WriteLine(".")
                        End If
                    Case "RETR"
                        Dim m = Messages(CInt(arg) - 1)
                        w.WriteLine("+OK " & m.Length & " octets")
                        For Each l In m.Split({vbCrLf}, StringSplitOptions.None)
                            w.WriteLine(If(l.StartsWith("."), "." & l, l))
                        Next
                        w.WriteLine(".")
                    Case "NOOP"
                        w.WriteLine("+OK")
                    Case "QUIT"
                        w.WriteLine("+OK bye")
                        Exit Do
                    Case Else
                        w.WriteLine("-ERR unknown command")
                End Select
            Loop
        End Sub
    End Class

    ''' <summary>IMAP4rev1 with LOGIN, LIST, SELECT, UID SEARCH, UID FETCH and UID STORE over folders of messages (UID = position).</summary>
    Private Class ImapServer
        Inherits LineServer
        Public ReadOnly User As String
        Public ReadOnly Pass As String
        Public ReadOnly Folders As New Dictionary(Of String, List(Of String))
        ''' <summary>"folder/uid" of the messages marked \Seen.</summary>
        Public ReadOnly Seen As New HashSet(Of String)

        Public Sub New(user As String, pass As String)
            Me.User = user
            Me.Pass = pass
        End Sub

        Public Sub Add(folder As String, ParamArray messages As String())
            Folders(folder) = messages.Select(Function(m) Crlf(m)).ToList()
        End Sub

        ''' <summary>Atoms, quoted strings (unquoted) and parenthesised lists (kept whole).</summary>
        Private Shared Function Tokens(line As String) As List(Of String)
            Dim result As New List(Of String)
            Dim i = 0
            While i < line.Length
                Dim c = line(i)
                If c = " "c Then
                    i += 1
                ElseIf c = """"c Then
                    Dim sb As New StringBuilder
                    i += 1
                    While i < line.Length AndAlso line(i) <> """"c
                        If line(i) = "\"c Then i += 1
                        sb.Append(line(i))
                        i += 1
                    End While
                    i += 1
                    result.Add(sb.ToString())
                ElseIf c = "("c Then
                    Dim depth = 0
                    Dim j = i
                    Do
                        If line(j) = "("c Then depth += 1
                        If line(j) = ")"c Then depth -= 1
                        j += 1
                    Loop While depth > 0 AndAlso j < line.Length
                    result.Add(line.Substring(i, j - i))
                    i = j
                Else
                    Dim j = line.IndexOf(" "c, i)
                    If j < 0 Then j = line.Length
                    result.Add(line.Substring(i, j - i))
                    i = j
                End If
            End While
            Return result
        End Function

        Private Function FolderName(name As String) As String
            Return Folders.Keys.FirstOrDefault(Function(k) k = name OrElse (k.ToUpperInvariant() = "INBOX" AndAlso name.ToUpperInvariant() = "INBOX"))
        End Function

        Protected Overrides Sub Session(r As StreamReader, w As StreamWriter)
            w.WriteLine("* OK [CAPABILITY IMAP4rev1] IMAP ready")
            Dim current As String = Nothing
            Do
                Dim line = ReadLine(r)
                If line Is Nothing Then Exit Do
                Dim t = Tokens(line)
                If t.Count < 2 Then Continue Do
                Dim tag = t(0)
                Dim cmd = t(1).ToUpperInvariant()
                If cmd = "UID" AndAlso t.Count > 2 Then
                    cmd = "UID " & t(2).ToUpperInvariant()
                    t.RemoveAt(2)
                End If
                Dim msgs = If(current Is Nothing, New List(Of String), Folders(current))
                Select Case cmd
                    Case "CAPABILITY"
                        w.WriteLine("* CAPABILITY IMAP4rev1")
                    Case "LOGIN"
                        If t.Count < 4 OrElse t(2) <> User OrElse t(3) <> Pass Then
                            w.WriteLine(tag & " NO [AUTHENTICATIONFAILED] Invalid credentials")
                            Continue Do
                        End If
                    Case "LIST", "LSUB"
                        Dim pattern = t(2) & t(3)
                        If pattern = "" Then
                            w.WriteLine("* LIST (\Noselect) ""/"" """"")
                        Else
                            Dim rx As New RegularExpressions.Regex("^" & RegularExpressions.Regex.Escape(pattern).Replace("\*", ".*").Replace("%", "[^/]*") & "$", RegularExpressions.RegexOptions.IgnoreCase)
                            For Each f In Folders.Keys
                                If rx.IsMatch(f) Then w.WriteLine("* " & t(1).ToUpperInvariant() & " (\HasNoChildren) ""/"" """ & f & """")
                            Next
                        End If
                    Case "SELECT", "EXAMINE"
                        current = FolderName(t(2))
                        If current Is Nothing Then
                            w.WriteLine(tag & " NO no such folder")
                            Continue Do
                        End If
                        msgs = Folders(current)
                        w.WriteLine("* FLAGS (\Seen)")
                        w.WriteLine("* OK [PERMANENTFLAGS (\Seen)] flags")
                        w.WriteLine("* " & msgs.Count & " EXISTS")
                        w.WriteLine("* 0 RECENT")
                        w.WriteLine("* OK [UIDVALIDITY 7] UIDs valid")
                        w.WriteLine("* OK [UIDNEXT " & msgs.Count + 1 & "] next")
                        w.WriteLine(tag & " OK [" & If(cmd = "SELECT", "READ-WRITE", "READ-ONLY") & "] done")
                        Continue Do
                    Case "UID SEARCH", "SEARCH"
                        Dim unseenOnly = String.Join(" ", t.Skip(2)).ToUpperInvariant().Contains("NOT SEEN")
                        Dim ids = Enumerable.Range(1, msgs.Count).Where(Function(n) Not (unseenOnly AndAlso Seen.Contains(current & "/" & n)))
                        w.WriteLine("* SEARCH" & String.Concat(ids.Select(Function(n) " " & n)))
                    Case "UID FETCH"
                        For Each part In t(2).Split(","c)
                            Dim n = CInt(part)
                            If n < 1 OrElse n > msgs.Count Then Continue For
                            If String.Join(" ", t.Skip(3)).ToUpperInvariant().Contains("BODY") Then
                                w.Write("* " & n & " FETCH (UID " & n & " BODY[] {" & msgs(n - 1).Length & "}" & vbCrLf & msgs(n - 1) & ")" & vbCrLf)
                            Else
                                w.WriteLine("* " & n & " FETCH (UID " & n & " FLAGS (" & If(Seen.Contains(current & "/" & n), "\Seen", "") & "))")
                            End If
                        Next
                    Case "UID STORE"
                        If line.Contains("\Seen") Then Seen.Add(current & "/" & t(2))
                    Case "LOGOUT"
                        w.WriteLine("* BYE")
                        w.WriteLine(tag & " OK bye")
                        Exit Do
                End Select
                w.WriteLine(tag & " OK done")
            Loop
        End Sub
    End Class

    ''' <summary>
    ''' SMTP: accepts the recipients Accept allows (550 for others), offers AUTH PLAIN/LOGIN when
    ''' a user is set and keeps every message it receives.
    ''' </summary>
    Private Class SmtpServer
        Inherits LineServer
        Public Accept As Func(Of String, Boolean) = Function(a) True
        Public User As String
        Public Pass As String
        Public ReadOnly Received As New List(Of String)

        Private Function Check(plain As String) As Boolean
            Return plain = vbNullChar & User & vbNullChar & Pass OrElse plain = User & vbNullChar & User & vbNullChar & Pass
        End Function

        Private Shared Function Decode(b64 As String) As String
            Return Encoding.UTF8.GetString(Convert.FromBase64String(b64.Trim()))
        End Function

        Protected Overrides Sub Session(r As StreamReader, w As StreamWriter)
            w.WriteLine("220 mx.shop.test ESMTP ready")
            Dim rcpts As New List(Of String)
            Do
                Dim line = ReadLine(r)
                If line Is Nothing Then Exit Do
                Dim cmd = line.ToUpperInvariant()
                If cmd.StartsWith("EHLO") Then
                    w.WriteLine("250-mx.shop.test")
                    If User IsNot Nothing Then w.WriteLine("250-AUTH PLAIN LOGIN")
                    w.WriteLine("250 8BITMIME")
                ElseIf cmd.StartsWith("HELO") Then
                    w.WriteLine("250 mx.shop.test")
                ElseIf cmd.StartsWith("AUTH PLAIN") Then
                    Dim b64 = line.Substring(10).Trim()
                    If b64 = "" Then
                        w.WriteLine("334 ")
                        b64 = ReadLine(r)
                    End If
                    w.WriteLine(If(Check(Decode(b64)), "235 2.7.0 accepted", "535 5.7.8 authentication failed"))
                ElseIf cmd.StartsWith("AUTH LOGIN") Then
                    Dim u = line.Substring(10).Trim()
                    If u = "" Then
                        w.WriteLine("334 VXNlcm5hbWU6")
                        u = ReadLine(r)
                    End If
                    w.WriteLine("334 UGFzc3dvcmQ6")
                    Dim p = ReadLine(r)
                    w.WriteLine(If(Decode(u) = User AndAlso Decode(p) = Pass, "235 2.7.0 accepted", "535 5.7.8 authentication failed"))
                ElseIf cmd.StartsWith("MAIL FROM") Then
                    rcpts.Clear()
                    w.WriteLine("250 OK")
                ElseIf cmd.StartsWith("RCPT TO") Then
                    Dim a = line.Substring(line.IndexOf("<"c) + 1).TrimEnd(">"c, " "c)
                    If Accept(a) Then
                        rcpts.Add(a)
                        w.WriteLine("250 OK")
                    Else
                        w.WriteLine("550 5.1.1 no such user")
                    End If
                ElseIf cmd = "DATA" Then
                    w.WriteLine("354 go ahead")
                    Dim sb As New StringBuilder
                    Do
                        Dim l = r.ReadLine()
                        If l Is Nothing OrElse l = "." Then Exit Do
                        sb.AppendLine(If(l.StartsWith(".."), l.Substring(1), l))
                    Loop
                    SyncLock Received
                        Received.Add("To: " & String.Join(",", rcpts) & vbCrLf & sb.ToString())
                    End SyncLock
                    w.WriteLine("250 queued")
                ElseIf cmd = "RSET" OrElse cmd = "NOOP" Then
                    w.WriteLine("250 OK")
                ElseIf cmd = "QUIT" Then
                    w.WriteLine("221 bye")
                    Exit Do
                Else
                    w.WriteLine("502 not implemented")
                End If
            Loop
        End Sub
    End Class

    ''' <summary>DNS over UDP: MX and A records of the names it knows, NXDOMAIN for the others.</summary>
    Private Class DnsServer
        Implements IDisposable
        Private ReadOnly Udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
        Public ReadOnly Mx As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly A As New Dictionary(Of String, IPAddress)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Queries As New List(Of String)
        Public ReadOnly Port As Integer

        Public Sub New()
            Port = CType(Udp.Client.LocalEndPoint, IPEndPoint).Port
            Dim t As New Threading.Thread(AddressOf Loop1) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Loop1()
            Try
                Do
                    Dim from As New IPEndPoint(IPAddress.Any, 0)
                    Dim q = Udp.Receive(from)
                    Dim reply = Answer(q)
                    Udp.Send(reply, reply.Length, from)
                Loop
            Catch
            End Try
        End Sub

        Private Shared Function EncodeName(name As String) As Byte()
            Dim b As New List(Of Byte)
            For Each label In name.TrimEnd("."c).Split("."c)
                b.Add(CByte(label.Length))
                b.AddRange(Encoding.ASCII.GetBytes(label))
            Next
            b.Add(0)
            Return b.ToArray()
        End Function

        Private Shared Function Record(type As Integer, data As Byte()) As Byte()
            Dim b As New List(Of Byte) From {&HC0, 12, 0, CByte(type), 0, 1, 0, 0, 0, 60, CByte(data.Length \ 256), CByte(data.Length Mod 256)}
            b.AddRange(data)
            Return b.ToArray()
        End Function

        Private Function Answer(q As Byte()) As Byte()
            Dim pos = 12
            Dim labels As New List(Of String)
            While q(pos) <> 0
                labels.Add(Encoding.ASCII.GetString(q, pos + 1, q(pos)))
                pos += q(pos) + 1
            End While
            pos += 1
            Dim qtype = q(pos) * 256 + q(pos + 1)
            Dim qend = pos + 4
            Dim name = String.Join(".", labels)
            SyncLock Queries
                Queries.Add(qtype & " " & name)
            End SyncLock
            Dim answers As New List(Of Byte())
            If qtype = 15 AndAlso Mx.ContainsKey(name) Then answers.Add(Record(15, New Byte() {0, 10}.Concat(EncodeName(Mx(name))).ToArray()))
            If qtype = 1 AndAlso A.ContainsKey(name) Then answers.Add(Record(1, A(name).GetAddressBytes()))
            Dim known = Mx.ContainsKey(name) OrElse A.ContainsKey(name)
            Dim b As New List(Of Byte) From {q(0), q(1), CByte(&H84 Or (q(2) And 1)), CByte(If(known, &H80, &H83)), 0, 1, 0, CByte(answers.Count), 0, 0, 0, 0}
            b.AddRange(q.Skip(12).Take(qend - 12))
            For Each rr In answers
                b.AddRange(rr)
            Next
            Return b.ToArray()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Udp.Close()
        End Sub
    End Class

    '--- mailbox search

    Private Const Msg1 As String = "From: Alice Smith <alice@shop.test>" & vbLf & "To: Bob Jones <bob@corp.test>, carol@corp.test" & vbLf &
        "Subject: Order 17" & vbLf & "Message-ID: <1@shop.test>" & vbLf & vbLf &
        "Please also copy dave@partner.test on the next order, thank you very much for your help." & vbLf
    Private Const Msg2 As String = "From: erin@archive.test" & vbLf & "To: Frank <frank@archive.test>" & vbLf &
        "Subject: Old news" & vbLf & "Message-ID: <2@shop.test>" & vbLf & vbLf &
        "Nothing else to see here, only gina@body.test who wrote to us about the old times." & vbLf

    ''' <summary>Fills frmMailBox's fields as a user would (protocol 0 IMAP, 1 POP).</summary>
    Private Shared Function OpenMailBox(protocol As Integer, port As Integer, login As String, password As String, Optional server As String = "127.0.0.1") As frmMailBox
        Dim dlg As New frmMailBox
        dlg.Show()
        dlg.cmbProtocol.SelectedIndex = protocol
        dlg.cmbSecurity.SelectedIndex = 0
        dlg.txtServer.Text = server
        dlg.txtPort.Text = CStr(port)
        dlg.txtLogin.Text = login
        dlg.txtPassword.Text = password
        Return dlg
    End Function

    ''' <summary>Waits for the mailbox search to end and drains what it found into the results.</summary>
    Private Shared Sub WaitForSearch(main As frmMain, expected As Integer)
        Assert.True(WaitFor(Function() Not PartialUpdate, 40))
        Dim drain = main.DoListEmailsUpdate(0)
        Assert.True(WaitFor(Function() ListEmailsCacheV2.Count >= expected, 20))
    End Sub

    <Fact>
    Public Sub MailboxSearch_Pop3_AddsSendersRecipientsAndBodyAddresses()
        Dim pop = Start(New Pop3Server("box@mine.test", "secret", Msg1, Msg2))
        Dim texts As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   Dim dlg = OpenMailBox(1, pop.Port, "box@mine.test", "secret")
                   Assert.False(dlg.cmbFolder.Enabled)
                   Assert.Equal({"Search in mailbox", "Server", "Start search"}, {dlg.Text, dlg.LV1.Columns(0).Text, dlg.btnStartSearch.Text})
                   Click(dlg, "btnStartSearch_Click")
                   WaitForSearch(main, 7)
                   Assert.Equal({"alice@shop.test", "bob@corp.test", "carol@corp.test", "dave@partner.test", "erin@archive.test", "frank@archive.test", "gina@body.test"}, Results())
                   Assert.Equal("Alice Smith", RowOf("alice@shop.test").Subitem2)
                   Assert.Equal("box@mine.test", RowOf("bob@corp.test").Subitem3)
               End Sub, Handle(texts, New List(Of String)), 90)
        Assert.True(pop.Saw("RETR 2"))
        Assert.True(pop.Saw("QUIT"))
        ' Only the closing question (save the account?), answered No.
        Assert.Equal({LCL(69)}, texts)
    End Sub

    <Fact>
    Public Sub MailboxSearch_Imap_CheckListsTheFolders_SearchReadsOnlyTheChosenOne()
        Dim imap = Start(New ImapServer("box@mine.test", "secret"))
        imap.Add("INBOX", Msg1)
        imap.Add("Archive", Msg2)
        Dim texts As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   Dim dlg = OpenMailBox(0, imap.Port, "box@mine.test", "secret")
                   dlg.CheckConnection()
                   Assert.Equal({"Archive", "INBOX"}, dlg.cmbFolder.Items.Cast(Of String)().OrderBy(Function(s) s))
                   dlg.cmbFolder.DroppedDown = False
                   dlg.cmbFolder.Text = "Archive"
                   dlg.chkOnlyHeaders.Checked = True
                   ' The account is saved and comes back into the fields.
                   Click(dlg, "btnSave_Click")
                   Assert.Equal(1, dlg.LV1.Items.Count)
                   Assert.Equal("127.0.0.1:" & imap.Port, dlg.LV1.Items(0).Text)
                   Assert.Equal("Archive", EESettings.EmailServer(0).Folder)
                   Click(dlg, "btnStartSearch_Click")
                   WaitForSearch(main, 2)
                   Assert.Equal({"erin@archive.test", "frank@archive.test"}, Results())
               End Sub, Handle(texts, New List(Of String)), 90)
        Assert.Equal({LCL(67)}, texts)
        Assert.Contains("Archive/1", imap.Seen)
        Assert.True(imap.Saw("SELECT Archive"))
    End Sub

    <Fact>
    Public Sub CheckConnection_RefusedLogins_AndAFailedGmailCheckOpensTheGmailHelp()
        Dim pop = Start(New Pop3Server("box@mine.test", "secret", Msg1))
        Dim imap = Start(New ImapServer("box@mine.test", "secret"))
        imap.Add("INBOX", Msg1)
        Dim texts As New List(Of String)
        Dim opened As New List(Of String)
        UI.Run(Sub()
                   ShownMain()
                   ' POP and IMAP both log in.
                   OpenMailBox(1, pop.Port, "box@mine.test", "secret").CheckConnection()
                   OpenMailBox(1, pop.Port, "box@mine.test", "wrong").CheckConnection()
                   OpenMailBox(0, imap.Port, "box@mine.test", "wrong").CheckConnection()
                   OpenMailBox(1, 1, "box@mine.test", "secret").CheckConnection()
                   OpenMailBox(0, 1, "me@gmail.invalid", "secret", "imap.gmail.invalid").CheckConnection()
               End Sub, Handle(texts, opened, GetType(frmGmail)), 90)
        Assert.Equal({LCL(67), LCL(68), LCL(68), LCL(68), LCL(68)}, texts)
        Assert.Equal({"frmGmail"}, opened)
        Assert.True(pop.Saw("PASS wrong"))
        Assert.True(imap.Saw("LOGIN box@mine.test wrong"))
    End Sub

    <Fact>
    Public Sub MailboxSearch_RefusedImapLogin_SaysWhyAndEnds()
        Dim imap = Start(New ImapServer("box@mine.test", "secret"))
        imap.Add("INBOX", Msg1)
        Dim texts As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   main.StartMailBoxSearch2("127.0.0.1", CStr(imap.Port), 0, 0, "box@mine.test", "wrong", "", False, False)
                   Assert.True(WaitFor(Function() Not PartialUpdate, 40))
                   Assert.Empty(ListEmailsCacheV2)
                   Assert.Empty(EmailsBuffer)
               End Sub, Handle(texts, New List(Of String)), 90)
        Assert.Single(texts)
        Assert.Contains("Invalid credentials", texts(0))
        Assert.False(imap.Saw("SELECT"))
    End Sub

    '--- verify

    ''' <summary>A DNS responder knowing shop.test (MX mx.shop.test = 127.0.0.1) and an SMTP responder accepting good@shop.test.</summary>
    Private Function StartMailDomain(ByRef smtp As SmtpServer) As DnsServer
        smtp = Start(New SmtpServer With {.Accept = Function(a) a = "good@shop.test"})
        Dim dns = Start(New DnsServer())
        dns.Mx("shop.test") = "mx.shop.test"
        dns.A("mx.shop.test") = IPAddress.Loopback
        EESettings.VerifierDNSServer = "127.0.0.1:" & dns.Port
        EESettings.VerifierSMTPPort = smtp.Port
        EESettings.VerifierHELO = "mine.test"
        EESettings.VerifierMailFrom = "check@mine.test"
        EESettings.VerifierSyntaxCheck = True
        EESettings.VerifierMXSMTPCheck = True
        EESettings.VerifierMailboxCheck = True
        EESettings.VerifierCatchAllCheck = False
        EESettings.VerifierSkipVerified = True
        Return dns
    End Function

    <Fact>
    Public Sub Verifier_MarksEachRow_ValidOrInvalid_WithItsLog_ThenTheMenuRemovesAndResets()
        Dim smtp As SmtpServer = Nothing
        Dim dns = StartMailDomain(smtp)
        Dim texts As New List(Of String)
        Dim opened As New List(Of String)
        Dim log As String = Nothing
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row(0, "good@shop.test", "Good"), Row(0, "nobody@shop.test", ""), Row(0, "someone@unknown.test", ""),
                               Row(0, "abuse@shop.test", ""), Row(0, "john..doe@shop.test", ""), Row(4, "done@shop.test", ""))
                   Dim dlg = OpenDialog(Of frmVerify)()
                   ' frmVerify's own probe of the SMTP port finds no internet here: it says so and unticks the mailbox check.
                   Assert.True(WaitFor(Function() dlg.labelPort25Blocked.Visible, 20))
                   Assert.False(dlg.chkMailBox.Checked)
                   dlg.chkMailBox.Checked = True
                   Click(dlg, "Button8_Click")
                   Assert.True(dlg.IsDisposed OrElse Not dlg.Visible)
                   Assert.Equal(5, ListQueueCacheV2.Count + QueueBuffer2.Count)
                   Assert.True(WaitFor(Function() ListEmailsCacheV2.All(Function(r) r.ImageIndex <> 0) AndAlso Threads.Count = 0, 60))
                   Assert.Equal({4, 7, 7, 7, 7, 4}, ListEmailsCacheV2.Select(Function(r) r.ImageIndex))
                   Assert.Equal("The mailbox exists.", RowOf("good@shop.test").Subitem25)
                   Assert.Equal("The server rejected the mailbox.", RowOf("nobody@shop.test").Subitem25)
                   Assert.Equal("The domain has no mail server.", RowOf("someone@unknown.test").Subitem25)
                   Assert.Equal("In the black list (abuse@).", RowOf("abuse@shop.test").Subitem25)
                   Assert.Equal("The address is not well formed.", RowOf("john..doe@shop.test").Subitem25)
                   Assert.Equal("", RowOf("done@shop.test").Subitem25)
                   Assert.Equal(2, GetVerifiedEmailsNum())

                   ' The row's log, as the context menu shows it.
                   main.ListEmails.FocusedItem = main.ListEmails.Items(1)
                   Click(main, "ContextShowEmailValidationLog_Click")

                   ' Verifier menu: remove invalid, reset, remove unverified.
                   Click(main, "ToolStripMenuItem22_Click_1")
                   Assert.Equal({"done@shop.test", "good@shop.test"}, Results())
                   Click(main, "ToolStripMenuItem11_Click")
                   Assert.Equal(0, GetVerifiedEmailsNum())
                   Assert.Null(RowOf("good@shop.test").Subitem25)
                   Click(main, "ToolStripMenuItem25_Click")
                   Assert.Empty(ListEmailsCacheV2)
               End Sub,
               Sub(f)
                   Dim v = TryCast(f, frmValidationLog)
                   If v IsNot Nothing AndAlso v.Visible AndAlso log Is Nothing Then
                       log = v.txtLog.Text
                       v.BeginInvoke(Sub() v.Close())
                   End If
                   Handle(texts, opened)(f)
               End Sub, 120)
        Assert.Equal({"In the Free version, you can only verify 100 email addresses." & vbNewLine & "Want to purchase ZalveNo now?", "4 item(s) removed.", "2 item(s) removed."}, texts)
        Assert.Contains("RCPT TO:<nobody@shop.test>", log)
        Assert.Contains("550 5.1.1 no such user", log)
        Assert.True(smtp.Saw("EHLO mine.test"))
        Assert.True(smtp.Saw("MAIL FROM:<check@mine.test>"))
        Assert.Contains("15 unknown.test", dns.Queries)
    End Sub

    <Fact>
    Public Sub Verifier_FreeLicenceVerifiesAtMost100_AndNeedsAHostName()
        Dim smtp As SmtpServer = Nothing
        StartMailDomain(smtp)
        EESettings.VerifierMXSMTPCheck = False
        EESettings.VerifierMailboxCheck = False
        Dim texts As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Enumerable.Range(1, 105).Select(Function(i) Row(0, "user" & i & "@shop.test", "")).ToArray())
                   ' With no host name stored, frmVerify looks its own up; with no internet the box stays empty.
                   EESettings.VerifierHELO = ""
                   Dim dlg = OpenDialog(Of frmVerify)()
                   Assert.True(WaitFor(Function() Not dlg.BWIPCheck.IsBusy AndAlso Not dlg.BWCheck25Port.IsBusy, 30))
                   Assert.Equal("", dlg.txtHostAddress.Text)
                   Click(dlg, "Button8_Click")
                   Assert.Empty(TOQ)
                   dlg.txtHostAddress.Text = "mine.test"
                   Click(dlg, "Button8_Click")
                   Assert.Equal(100, ListQueueCacheV2.Count + QueueBuffer2.Count)
                   Assert.True(WaitFor(Function() ListEmailsCacheV2.Where(Function(r) r.ImageIndex = 4).Count() = 100 AndAlso Threads.Count = 0, 60))
                   Assert.Equal(0, ListEmailsCacheV2(100).ImageIndex)
                   Assert.Equal("Syntax is valid.", ListEmailsCacheV2(0).Subitem25)
               End Sub, Handle(texts, New List(Of String)), 120)
        Assert.Equal("Please fill 'Hostname/IP' field", texts(0))
        Assert.Equal(2, texts.Count)
        Assert.False(smtp.Saw("RCPT"))
    End Sub

    '--- send

    ''' <summary>The sender account and template of the settings, sending to the SMTP responder.</summary>
    Private Shared Sub UseAccount(smtp As SmtpServer, password As String)
        EESettings.SenderAccounts.Clear()
        EESettings.SenderAccounts.Add(New _SenderAccount With {.AccountName = "Test", .FromName = "John Doe", .FromEmail = "john@mine.test", .ReplyTo = "sales@mine.test",
                                      .SMTPHost = "127.0.0.1", .SMTPPort = CStr(smtp.Port), .SMTPLogin = "john", .SMTPPassword = password})
        EESettings.SenderAcccountsCurrentID = 0
        EESettings.SenderTemplates(0).Subject = "New version"
        EESettings.SenderTemplates(0).HTMLBody = "<p>Hello, the new version is out.</p>"
        EESettings.SenderTemplatesCurrentID = 0
    End Sub

    <Fact>
    Public Sub Sender_SendsTheTemplateToEachRow_SkipsSent_MarksThem_ThenTheMenuRemovesAndResets()
        Dim smtp = Start(New SmtpServer With {.User = "john", .Pass = "secret"})
        UseAccount(smtp, "wrong")
        Dim att = Path.GetTempFileName()
        File.WriteAllText(att, "price list")
        Dim texts As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   Dim sent = Row(0, "old@corp.test", "")
                   sent.Subitem24 = "2026-01-01 10:00:00"
                   FillResults(main, Row(4, "ann@corp.test", "Ann Lee"), Row(0, "ben@corp.test", ""), sent, Row(7, "bad@corp.test", ""))
                   Dim dlg = OpenDialog(Of frmSend)()
                   Assert.Equal("Test", dlg.txtAccountName.Text)
                   Assert.Equal("New version", dlg.txtSubject.Text)
                   dlg.txtSMTPPassword.Text = "secret"
                   dlg.AddAttachment(att)
                   dlg.chkSkipProcessed.Checked = True
                   dlg.cmbMode.SelectedIndex = 0
                   Click(dlg, "btnStart_Click")
                   Assert.Equal("secret", EESettings.SenderAccounts(0).SMTPPassword)
                   Assert.Single(EESettings.SenderTemplates(0).Attachments)
                   Assert.Equal(2, ListQueueCacheV2.Count + QueueBuffer2.Count)
                   Assert.True(WaitFor(Function() RowOf("ben@corp.test").Subitem24 <> "" AndAlso RowOf("ann@corp.test").Subitem24 <> "" AndAlso Threads.Count = 0, 60))
                   Assert.Equal("", RowOf("bad@corp.test").Subitem24)
                   Assert.Equal(3, GetSentEmailsNum())

                   ' Sender menu: reset the status of one, remove the processed.
                   Click(main, "ToolStripMenuItem23_Click_1")
                   Assert.Equal({"bad@corp.test"}, Results())
                   RowOf("bad@corp.test").Subitem24 = "x"
                   Click(main, "ToolStripMenuItem24_Click_1")
                   Assert.Equal(0, GetSentEmailsNum())
               End Sub, Handle(texts, New List(Of String)), 120)
        File.Delete(att)
        Assert.Equal({"3 item(s) removed."}, texts)
        Assert.Equal(2, smtp.Received.Count)
        Dim toAnn = smtp.Received.Single(Function(m) m.StartsWith("To: ann@corp.test"))
        Assert.Contains("Subject: New version", toAnn)
        Assert.Contains("Ann Lee", toAnn)
        Assert.Contains("john@mine.test", toAnn)
        Assert.Contains("Reply-To:", toAnn)
        Assert.Contains("sales@mine.test", toAnn)
        Assert.Contains("text/html", toAnn)
        Assert.Contains(Path.GetFileName(att), toAnn)
        Assert.True(smtp.Saw("AUTH"))
    End Sub

    <Fact>
    Public Sub Sender_RefusedLogin_FailsTheRow_AndTheTestMailSaysWhy()
        Dim smtp = Start(New SmtpServer With {.User = "john", .Pass = "secret"})
        UseAccount(smtp, "wrong")
        Dim texts As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row(0, "ann@corp.test", ""))
                   Dim dlg = OpenDialog(Of frmSend)()
                   dlg.txtTestEmail.Text = "me@mine.test"
                   Click(dlg, "btnSendTest_Click")
                   Assert.True(WaitFor(Function() dlg.btnSendTest.Enabled AndAlso texts.Count > 0, 40))
                   Assert.Equal("The test e-mail was not sent.", dlg.lblText.Text)
                   Click(dlg, "btnStart_Click")
                   Assert.True(WaitFor(Function() Threads.Count = 0 AndAlso TOQ.Count = 0 AndAlso QueueFailed(), 40))
                   Assert.Equal("", RowOf("ann@corp.test").Subitem24)
               End Sub, Handle(texts, New List(Of String)), 120)
        Assert.Single(texts)
        Assert.Empty(smtp.Received)
        Assert.True(smtp.Saw("AUTH"))
        Assert.Equal("me@mine.test", EESettings.LastSMTPTestEmail)
    End Sub

    <Fact>
    Public Sub SendTestMail_ReachesTheServer()
        Dim smtp = Start(New SmtpServer With {.User = "john", .Pass = "secret"})
        UseAccount(smtp, "secret")
        Dim texts As New List(Of String)
        UI.Run(Sub()
                   ShownMain()
                   Dim dlg = OpenDialog(Of frmSend)()
                   dlg.txtTestEmail.Text = "me@mine.test"
                   Click(dlg, "btnSendTest_Click")
                   Assert.True(WaitFor(Function() dlg.btnSendTest.Enabled AndAlso texts.Count > 0, 40))
               End Sub, Handle(texts, New List(Of String)), 60)
        Assert.Equal({"The test e-mail was sent to me@mine.test."}, texts)
        Assert.StartsWith("To: me@mine.test", smtp.Received.Single())
    End Sub
End Class
