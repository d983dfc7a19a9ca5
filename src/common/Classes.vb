Imports System.Net.Mail

Namespace common
    ''' <summary>
    ''' Appends time-stamped lines to one file; a line that can't be written is dropped.
    ''' </summary>
    Public Class MainLog
        Private ReadOnly Path As String
        Public Sub New(path As String)
            Me.Path = path
        End Sub
        Public Sub Write(text As String)
            SyncLock Me
                Try
                    IO.File.AppendAllText(Path, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & text & vbCrLf)
                Catch
                End Try
            End SyncLock
        End Sub
    End Class

    ''' <summary>
    ''' The server's reply to the account actions: Status 0 is success.
    ''' </summary>
    Public Class AccountReplyClass
        Public Property Status As Integer
        Public Property Text As String

        Public Class LicenseClass
            Public Property ID As String
            Public Property Type As Integer
            Public Property ExpireDate As Date
            Public Property ActivationDate As Date
            Public Property ComputerName As String
            Public Property ComputerHWID As String
            ''' <summary>Bound by the grid's reactivation link column; its text is set while formatting.</summary>
            Public Property ResetKey As String
            ''' <summary>Bound by the grid's transfer link column; its text is set while formatting.</summary>
            Public Property MoveLicense As String
        End Class
    End Class

    ''' <summary>
    ''' Checks that an address is well formed and that its domain is known to DNS.
    ''' </summary>
    Public Class EmailChecker
        Public Class EmailCheckResult
            Public Property IsValid As Boolean
            Public Property Details As String = ""
        End Class

        Public Shared Function ValidateEmail(email As String) As EmailCheckResult
            Dim r As New EmailCheckResult
            Dim domain As String
            Try
                domain = New MailAddress(email).Host
            Catch ex As FormatException
                r.Details = ex.Message
                Return r
            End Try
            Try
                r.IsValid = Net.Dns.GetHostAddresses(domain).Length > 0
            Catch ex As Exception
                r.Details = domain & ": " & ex.Message
            End Try
            Return r
        End Function
    End Class
End Namespace
