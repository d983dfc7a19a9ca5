' Stand-in for the Chilkat mail classes (outside code no registry serves) that the mailbox search
' calls: Imap and MailMan (POP3) hand the work on to MailKit's ImapClient and Pop3Client; Email,
' Mailboxes, MessageSet and StringArray carry the results. Unlock calls belong to the library
' itself and just succeed. Like the original, server certificates are not verified.
Imports MailKit
Imports MailKit.Net.Imap
Imports MailKit.Net.Pop3
Imports MailKit.Security
Imports MimeKit
Imports System.Text.RegularExpressions

Namespace Chilkat
    Public Class [Global]
        Public Property LastErrorText As String = ""
        Public Function UnlockBundle(code As String) As Boolean
            Return True
        End Function
    End Class

    Public Class StringArray
        Private ReadOnly Items As New List(Of String)
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Function GetString(index As Integer) As String
            If index < 0 OrElse index >= Items.Count Then Return Nothing
            Return Items(index)
        End Function
        Friend Function Append(str As String) As Boolean
            Items.Add(str)
            Return True
        End Function
    End Class

    Public Class Mailboxes
        Friend ReadOnly Names As New List(Of String)
        Public ReadOnly Property Count As Integer
            Get
                Return Names.Count
            End Get
        End Property
        Public Function GetName(index As Integer) As String
            If index < 0 OrElse index >= Names.Count Then Return Nothing
            Return Names(index)
        End Function
    End Class

    ''' <summary>The ids a search found: UIDs when HasUids, else 1-based sequence numbers.</summary>
    Public Class MessageSet
        Friend ReadOnly Ids As New List(Of Integer)
        Public Property HasUids As Boolean
        Public ReadOnly Property Count As Integer
            Get
                Return Ids.Count
            End Get
        End Property
        Public Function GetId(index As Integer) As Integer
            If index < 0 OrElse index >= Ids.Count Then Return -1
            Return Ids(index)
        End Function
    End Class

    ''' <summary>A fetched message: sender, To recipients, subject and bodies.</summary>
    Public Class Email
        Private ReadOnly Msg As MimeMessage
        Private ReadOnly ToList As List(Of MailboxAddress)
        Friend Sub New(message As MimeMessage)
            Msg = message
            ToList = message.To.Mailboxes.ToList()
        End Sub
        Private ReadOnly Property FromBox As MailboxAddress
            Get
                Return Msg.From.Mailboxes.FirstOrDefault()
            End Get
        End Property
        Public ReadOnly Property From As String
            Get
                Return If(FromBox Is Nothing, "", FromBox.ToString())
            End Get
        End Property
        Public ReadOnly Property FromAddress As String
            Get
                Return If(FromBox Is Nothing, "", FromBox.Address)
            End Get
        End Property
        Public ReadOnly Property FromName As String
            Get
                Return If(FromBox Is Nothing, "", If(FromBox.Name, ""))
            End Get
        End Property
        Public ReadOnly Property Subject As String
            Get
                Return If(Msg.Subject, "")
            End Get
        End Property
        Public ReadOnly Property NumTo As Integer
            Get
                Return ToList.Count
            End Get
        End Property
        Public Function GetToAddr(index As Integer) As String
            If index < 0 OrElse index >= ToList.Count Then Return ""
            Return ToList(index).Address
        End Function
        Public Function GetToName(index As Integer) As String
            If index < 0 OrElse index >= ToList.Count Then Return ""
            Return If(ToList(index).Name, "")
        End Function
        Public Function HasHtmlBody() As Boolean
            Return Msg.HtmlBody IsNot Nothing
        End Function
        Public Function GetHtmlBody() As String
            Return If(Msg.HtmlBody, "")
        End Function
        ''' <summary>The plain-text body, or the HTML body when there is no plain one.</summary>
        Public ReadOnly Property Body As String
            Get
                Return If(Msg.TextBody, If(Msg.HtmlBody, ""))
            End Get
        End Property
    End Class

    Friend Module MailKitSetup
        Friend Const TimeoutMs As Integer = 30000
        Friend Sub Prepare(service As MailService)
            service.Timeout = TimeoutMs
            service.CheckCertificateRevocation = False
            service.ServerCertificateValidationCallback = Function(s, c, ch, e) True
        End Sub
        Friend Function Describe(ex As Exception) As String
            Return ex.GetType().Name & ": " & ex.Message
        End Function
        ''' <summary>Ends a session (LOGOUT or QUIT) and frees the client: "" when it ended cleanly, else why not.</summary>
        Friend Function EndSession(service As MailService) As String
            Try
                If service.IsConnected Then service.Disconnect(True)
                Return ""
            Catch ex As Exception
                Return Describe(ex)
            Finally
                service.Dispose()
            End Try
        End Function
    End Module

    ''' <summary>IMAP client: Ssl is TLS from the start, StartTls upgrades a plain connection. A fetch
    ''' marks the message as read, as the original does.</summary>
    Public Class Imap
        Private Client As ImapClient
        Private Folder As IMailFolder
        Public Property Ssl As Boolean
        Public Property StartTls As Boolean
        Public Property Port As Integer = 143
        Public Property LastErrorText As String = ""

        Public Function UnlockComponent(code As String) As Boolean
            Return True
        End Function

        Public Function Connect(host As String) As Boolean
            LastErrorText = ""
            Try
                If Client IsNot Nothing Then Client.Dispose()
                Client = New ImapClient()
                Prepare(Client)
                Dim options = If(StartTls, SecureSocketOptions.StartTls, If(Ssl, SecureSocketOptions.SslOnConnect, SecureSocketOptions.None))
                Dim p = Port
                If p <= 0 Then p = If(Ssl AndAlso Not StartTls, 993, 143)
                Client.Connect(host, p, options)
                Return True
            Catch ex As Exception
                LastErrorText = "Connect to " & host & ":" & Port & " failed. " & Describe(ex)
                Return False
            End Try
        End Function

        Public Function Login(user As String, password As String) As Boolean
            LastErrorText = ""
            If Client Is Nothing OrElse Not Client.IsConnected Then
                LastErrorText = "Not connected to an IMAP server."
                Return False
            End If
            Try
                Client.Authenticate(user, password)
                Return True
            Catch ex As Exception
                LastErrorText = "Login failed. " & Describe(ex)
                Return False
            End Try
        End Function

        ''' <summary>The full names of the folders matching reference + pattern (* any, % one level).</summary>
        Public Function ListMailboxes(reference As String, pattern As String) As Mailboxes
            LastErrorText = ""
            If Client Is Nothing OrElse Not Client.IsAuthenticated Then
                LastErrorText = "Not logged in."
                Return Nothing
            End If
            Try
                Dim ns As FolderNamespace
                If Client.PersonalNamespaces.Count > 0 Then
                    ns = Client.PersonalNamespaces(0)
                Else
                    ns = New FolderNamespace("/"c, "")
                End If
                Dim wanted = If(reference, "") & If(pattern, "*")
                Dim sep = Regex.Escape(ns.DirectorySeparator.ToString())
                Dim rx As New Regex("^" & Regex.Escape(wanted).Replace("\*", ".*").Replace("%", "[^" & sep & "]*") & "$", RegexOptions.IgnoreCase)
                Dim result As New Mailboxes
                For Each f In Client.GetFolders(ns, StatusItems.None, False)
                    If rx.IsMatch(f.FullName) AndAlso Not result.Names.Contains(f.FullName) Then result.Names.Add(f.FullName)
                Next
                Return result
            Catch ex As Exception
                LastErrorText = "LIST failed. " & Describe(ex)
                Return Nothing
            End Try
        End Function

        Public Function SelectMailbox(name As String) As Boolean
            LastErrorText = ""
            Try
                Dim f = Client.GetFolder(name)
                f.Open(FolderAccess.ReadWrite)
                Folder = f
                Return True
            Catch ex As Exception
                Folder = Nothing
                LastErrorText = "SELECT " & name & " failed. " & Describe(ex)
                Return False
            End Try
        End Function

        ''' <summary>Runs an IMAP SEARCH with the criteria as given (e.g. "ALL", "NOT SEEN").</summary>
        Public Function Search(criteria As String, bUid As Boolean) As MessageSet
            LastErrorText = ""
            If Folder Is Nothing Then
                LastErrorText = "No mailbox is selected."
                Return Nothing
            End If
            Try
                Dim uids = CType(Folder, ImapFolder).Search(criteria).UniqueIds
                Dim result As New MessageSet With {.HasUids = bUid}
                If bUid Then
                    For Each u In uids
                        result.Ids.Add(CInt(u.Id))
                    Next
                Else
                    Dim seq As New Dictionary(Of UInteger, Integer)
                    For Each s In Folder.Fetch(0, -1, MessageSummaryItems.UniqueId)
                        seq(s.UniqueId.Id) = s.Index + 1
                    Next
                    For Each u In uids
                        If seq.ContainsKey(u.Id) Then result.Ids.Add(seq(u.Id))
                    Next
                End If
                Return result
            Catch ex As Exception
                LastErrorText = "SEARCH failed. " & Describe(ex)
                Return Nothing
            End Try
        End Function

        Public Function FetchSingle(id As Integer, bUid As Boolean) As Email
            LastErrorText = ""
            If Folder Is Nothing Then
                LastErrorText = "No mailbox is selected."
                Return Nothing
            End If
            Try
                Dim message As MimeMessage
                If bUid Then
                    message = Folder.GetMessage(New UniqueId(CUInt(id)))
                    If Folder.Access = FolderAccess.ReadWrite Then Folder.AddFlags(New UniqueId(CUInt(id)), MessageFlags.Seen, True)
                Else
                    message = Folder.GetMessage(id - 1)
                    If Folder.Access = FolderAccess.ReadWrite Then Folder.AddFlags(id - 1, MessageFlags.Seen, True)
                End If
                Return New Email(message)
            Catch ex As Exception
                LastErrorText = "FETCH " & id & " failed. " & Describe(ex)
                Return Nothing
            End Try
        End Function

        Public Function Disconnect() As Boolean
            Folder = Nothing
            If Client Is Nothing Then Return True
            Dim err = EndSession(Client)
            Client = Nothing
            If err <> "" Then LastErrorText = err
            Return err = ""
        End Function
    End Class

    ''' <summary>
    ''' POP3 side of the mail manager. PopSsl is TLS from the start; Pop3Stls (or StartTLS, which the
    ''' callers set together with it) upgrades a plain connection with STLS.
    ''' </summary>
    Public Class MailMan
        Private Client As Pop3Client
        Private Uids As IList(Of String)
        Public Property MailHost As String = ""
        Public Property MailPort As Integer = 110
        Public Property PopUsername As String = ""
        Public Property PopPassword As String = ""
        Public Property PopSsl As Boolean
        Public Property StartTLS As Boolean
        Public Property Pop3Stls As Boolean
        Public Property LastErrorText As String = ""

        Public Function UnlockComponent(code As String) As Boolean
            Return True
        End Function

        Private Function Open() As Boolean
            If Client IsNot Nothing AndAlso Client.IsConnected AndAlso Client.IsAuthenticated Then Return True
            Try
                If Client Is Nothing OrElse Not Client.IsConnected Then
                    If Client IsNot Nothing Then Client.Dispose()
                    Client = New Pop3Client()
                    Prepare(Client)
                    Dim options = If(Pop3Stls OrElse StartTLS, SecureSocketOptions.StartTls, If(PopSsl, SecureSocketOptions.SslOnConnect, SecureSocketOptions.None))
                    Dim p = MailPort
                    If p <= 0 Then p = If(PopSsl AndAlso Not (Pop3Stls OrElse StartTLS), 995, 110)
                    Client.Connect(MailHost, p, options)
                End If
                If Not Client.IsAuthenticated Then
                    Client.Authenticate(PopUsername, PopPassword)
                    Uids = Nothing
                End If
                Return True
            Catch ex As Exception
                LastErrorText = "POP3 session with " & MailHost & ":" & MailPort & " failed. " & Describe(ex)
                Return False
            End Try
        End Function

        ''' <summary>Checks that the POP3 server can be reached and takes the login, then closes the connection.</summary>
        Public Function VerifyPopConnection() As Boolean
            LastErrorText = ""
            If Not Open() Then Return False
            Return Pop3EndSession()
        End Function

        Public Function GetUidls() As StringArray
            LastErrorText = ""
            If Not Open() Then Return Nothing
            Try
                Uids = Client.GetMessageUids()
                Dim result As New StringArray
                For Each u In Uids
                    result.Append(u)
                Next
                Return result
            Catch ex As Exception
                LastErrorText = "UIDL failed. " & Describe(ex)
                Return Nothing
            End Try
        End Function

        Public Function FetchEmail(uidl As String) As Email
            LastErrorText = ""
            If Not Open() Then Return Nothing
            Try
                If Uids Is Nothing Then Uids = Client.GetMessageUids()
                Dim index = Uids.IndexOf(uidl)
                If index < 0 Then
                    LastErrorText = "No message with UIDL " & uidl
                    Return Nothing
                End If
                Return New Email(Client.GetMessage(index))
            Catch ex As Exception
                LastErrorText = "RETR failed. " & Describe(ex)
                Return Nothing
            End Try
        End Function

        Public Function Pop3EndSession() As Boolean
            Uids = Nothing
            If Client Is Nothing Then Return True
            Dim err = EndSession(Client)
            Client = Nothing
            If err <> "" Then LastErrorText = err
            Return err = ""
        End Function
    End Class
End Namespace
