Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports ZalveNo

''' <summary>
''' What the extractor's window tests share: the program's state as a first start has it, its
''' main window shown on the tests' UI thread (the thread whose default instance the module code
''' calls frmMain), waiting while that thread pumps, and a small web site on 127.0.0.1.
''' </summary>
Public Module Extractor

    ''' <summary>
    ''' No saved settings, the English texts, the free licence, what Main sets before the window
    ''' opens, and nothing found, queued or running. Workers a former test started end first.
    ''' </summary>
    Public Sub Reset()
        Dim limit = Now.AddSeconds(20)
        While (Threads.Count > 0 OrElse ThreadsSE.Count > 0) AndAlso Now < limit
            Threading.Thread.Sleep(50)
        End While
        Directory.CreateDirectory(GetAppDataPath())
        File.Delete(GetAppDataPath() & "\settings.xml")
        EESettings = Nothing
        LoadSettings()
        LoadDefaults()
        LCL = Nothing
        LoadLanguage(EESettings.Langs(0).FileName)
        EESettings.WelcomeOnStartup = False
        EESettings.ConnectionSettings.AutoLoadLastProject = False
        EESettings.LastProjectFile = ""
        ' A page without contacts is not fetched a second time, and a failure is not retried.
        EESettings.ConnectionSettings.ReloadURLIfNothingFound = False
        EESettings.ConnectionSettings.RetryNum = 0
        EESettings.ConnectionSettings.TimeOutNum = 10
        EESettings.ProxyUseForWebsites = False
        Protocols = {"mailto:", "skype:", "ftp:", Nothing}
        SER = New sSearchEmailsResult
        FormMinuteReport = New MinuteReports
        CurrentLicense = _LicenseType.TypeFreeLicense
        StopButtonPressed = False
        EmailsFoundThisSession = 0
        ThisMinuteUrlsFound = 0
        For Each l As Collections.IList In New Collections.IList() {EmailsBuffer, TOQ, DomainBlockQueue, QueueBuffer2, QueueUpdateBuffer}
            SyncLock l
                l.Clear()
            End SyncLock
        Next
        TOQPrevious.Clear()
        Domains.Clear()
        SeenURLs.Clear()
        URLAttempts.Clear()
        Module1.Emails.Clear()
        ListEmailsCacheV2.Clear()
        ListQueueCacheV2.Clear()
        Threads.Clear()
        ThreadsSE.Clear()
    End Sub

    ''' <summary>The calling thread's default instance of a form (what the program's code calls frmMain).</summary>
    Public Function DefaultForm(Of T As Form)() As T
        Dim forms = GetType(frmMain).Assembly.GetType("My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    ''' <summary>The main window, loaded (Load builds its lists), with the trial's countdown off.</summary>
    Public Function ShownMain() As frmMain
        Dim main = DefaultForm(Of frmMain)()
        main.Show()
        main.tmrTrial200.Enabled = False
        Return main
    End Function

    ''' <summary>Puts rows into the results as a list update would, and shows them.</summary>
    Public Sub FillResults(main As frmMain, ParamArray rows As ListEmailsCacheV2Structure())
        SyncLock ListEmailsCacheV2
            ListEmailsCacheV2.AddRange(rows)
        End SyncLock
        For Each r In rows
            Module1.Emails.Add(r.Subitem0)
        Next
        main.RecalcVirtualListSize()
    End Sub

    ''' <summary>Calls a form's own (private) handler or method by name.</summary>
    Public Sub Invoke(target As Object, method As String, ParamArray args As Object())
        Dim m = target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        m.Invoke(target, args)
    End Sub

    ''' <summary>Pumps the UI thread's messages until the condition holds or the time runs out.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim limit = Now.AddSeconds(seconds)
        While Now < limit
            Application.DoEvents()
            If cond() Then Return True
            Threading.Thread.Sleep(20)
        End While
        Return cond()
    End Function

    ''' <summary>
    ''' A web site on 127.0.0.1 that is also a proxy: each request's target (a path of the site, or a
    ''' whole URL asked through it) is noted in Requests and answered by Page (Nothing gives 404);
    ''' CONNECT is refused.
    ''' </summary>
    Public Class LocalWeb
        Implements IDisposable
        Public ReadOnly Pages As New Dictionary(Of String, String)
        Public Page As Func(Of String, String)
        Public ReadOnly Requests As New List(Of String)
        ''' <summary>While reset, requests are answered only when it is set (at most 20 s later).</summary>
        Public ReadOnly Hold As New Threading.ManualResetEventSlim(True)
        Private ReadOnly L As New TcpListener(IPAddress.Loopback, 0)

        Public Sub New()
            Page = Function(t) If(Pages.ContainsKey(t), Pages(t), Nothing)
            L.Start()
            L.BeginAcceptTcpClient(AddressOf Accept, Nothing)
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return CType(L.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        Public ReadOnly Property Host As String
            Get
                Return "127.0.0.1:" & Port
            End Get
        End Property

        Public ReadOnly Property Base As String
            Get
                Return "http://" & Host & "/"
            End Get
        End Property

        Public Function Count(target As String) As Integer
            SyncLock Requests
                Return Requests.Where(Function(r) r = target).Count()
            End SyncLock
        End Function

        Private Sub Accept(ar As IAsyncResult)
            Dim c As TcpClient
            Try
                c = L.EndAcceptTcpClient(ar)
                L.BeginAcceptTcpClient(AddressOf Accept, Nothing)
            Catch
                Exit Sub
            End Try
            Try
                Using c
                    Dim s = c.GetStream()
                    Dim r As New StreamReader(s, Encoding.ASCII)
                    Dim parts = r.ReadLine().Split(" "c)
                    While r.ReadLine() <> ""
                    End While
                    Dim target = parts(1)
                    If target.StartsWith(Base) Then target = target.Substring(Base.Length - 1)
                    SyncLock Requests
                        Requests.Add(target)
                    End SyncLock
                    Hold.Wait(20000)
                    Dim body = If(parts(0) = "CONNECT", Nothing, Page(target))
                    Dim data = Encoding.UTF8.GetBytes(If(body, "not found"))
                    Dim head = Encoding.ASCII.GetBytes(If(body Is Nothing, "HTTP/1.1 404 Not Found", "HTTP/1.1 200 OK") & vbCrLf &
                        "Content-Type: text/html; charset=utf-8" & vbCrLf & "Content-Length: " & data.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    s.Write(head, 0, head.Length)
                    s.Write(data, 0, data.Length)
                End Using
            Catch
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Hold.Set()
            L.Stop()
        End Sub
    End Class
End Module
