' Stand-in for the whois client library (outside code no registry serves): asks the whois server
' the caller names (no built-in server list) over TCP, port 43 unless told otherwise, and gives back
' the server's whole answer.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Namespace Whois
    Public Class WhoisResponse
        Public Property Domain As String
        Public Property Server As String
        Public Property Content As String
    End Class

    Public Class WhoisLookup
        Public Property Server As String = ""
        Public Property Port As Integer = 43
        Public Property Timeout As Integer = 15000

        Public Sub New()
        End Sub

        Public Sub New(server As String)
            Me.Server = server
        End Sub

        Public Function Lookup(domain As String) As WhoisResponse
            If String.IsNullOrWhiteSpace(Server) Then Throw New InvalidOperationException("No whois server was given.")
            Using tcp As New TcpClient()
                Dim ar = tcp.BeginConnect(Server, Port, Nothing, Nothing)
                If Not ar.AsyncWaitHandle.WaitOne(Timeout) Then Throw New TimeoutException("Connecting to " & Server & " timed out.")
                tcp.EndConnect(ar)
                Dim stream = tcp.GetStream()
                stream.ReadTimeout = Timeout
                Dim query = Encoding.ASCII.GetBytes(domain & vbCrLf)
                stream.Write(query, 0, query.Length)
                Using reader As New StreamReader(stream, Encoding.UTF8)
                    Return New WhoisResponse With {.Domain = domain, .Server = Server, .Content = reader.ReadToEnd()}
                End Using
            End Using
        End Function
    End Class
End Namespace
