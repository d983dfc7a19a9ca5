Imports System.Configuration
Imports System.Net
Imports Newtonsoft.Json

Namespace common
    ''' <summary>
    ''' The launcher's calls to the account and licence server.
    ''' </summary>
    Public Module Module1
        ''' <summary>
        ''' Base address of the account server that every action is posted to; App.config's
        ''' "ServerURL" setting gives it.
        ''' </summary>
        Public ServerURL As String = If(ConfigurationManager.AppSettings("ServerURL"), "http://127.0.0.1:5080/")
        ''' <summary>
        ''' Base address of the manual's pages; App.config's "ManualURL" setting gives it.
        ''' </summary>
        Public ManualURL As String = If(ConfigurationManager.AppSettings("ManualURL"), ServerURL & "Manual/")

        Public Enum ManualPageEnum
            Login
            Licenses
            Buy
        End Enum

        ''' <summary>
        ''' Posts the (already URL-encoded) params as a form to ServerURL &amp; action and turns the reply
        ''' into the type named by replyType: "String" gives the reply text, "AccountReplyClass" and
        ''' "List (Of LicenseClass)" are read from JSON. Any failure is logged and gives Nothing.
        ''' The last argument is not used; callers pass Nothing.
        ''' </summary>
        Public Function UniversalServerRequest(log As MainLog, action As String, params As Dictionary(Of String, String), replyType As String, x As Object) As Object
            Try
                Dim body As String = String.Join("&", params.Select(Function(p) p.Key & "=" & p.Value))
                Dim reply As String
                Using wc As New WebClient
                    wc.Encoding = Text.Encoding.UTF8
                    wc.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                    reply = wc.UploadString(ServerURL.TrimEnd("/"c) & "/" & action, "POST", body)
                End Using
                Select Case replyType
                    Case "String"
                        Return reply
                    Case "AccountReplyClass"
                        Return JsonConvert.DeserializeObject(Of AccountReplyClass)(reply)
                    Case "List (Of LicenseClass)"
                        Return JsonConvert.DeserializeObject(Of List(Of AccountReplyClass.LicenseClass))(reply)
                    Case Else
                        Throw New ArgumentException("Unknown reply type " & replyType)
                End Select
            Catch ex As Exception
                If log IsNot Nothing Then log.Write("UniversalServerRequest " & action & ": " & ex.Message)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Opens the manual's page in the browser; without a browser nothing happens.
        ''' </summary>
        Public Sub GoManual(page As ManualPageEnum)
            Try
                Process.Start(ManualURL & page.ToString())
            Catch
            End Try
        End Sub
    End Module

    Public Module _Lic_
        ''' <summary>
        ''' Licence types are numbered as the launcher's tools: 1 Email Extractor, 2 Email Verifier,
        ''' 3 Email Sender.
        ''' </summary>
        Public Function GetLicenseName(type As Integer) As String
            Select Case type
                Case 1
                    Return "Email Extractor"
                Case 2
                    Return "Email Verifier"
                Case 3
                    Return "Email Sender"
                Case Else
                    Return "Unknown (" & type & ")"
            End Select
        End Function

        Public Enum LoadingStatusEnum
            Starting
            Activation
            LoadLicenses
            LoadingForm
        End Enum

        Public Enum ActivationResultEnum
            InvalidUserNamePassword
            OK
            OtherError
        End Enum

        Public Class LoadingStatusClass
            Public Property Status As LoadingStatusEnum = LoadingStatusEnum.Starting
            Public Property ActivationAttempt As Integer
            Public Property LoadLicensesAttempt As Integer
        End Class
    End Module
End Namespace
