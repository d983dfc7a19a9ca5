Imports System.Security.Permissions
Imports System.Security
Imports Telerik.WinControls.UI
Imports common

Namespace Launcher
Module Module1
    ''' <summary>
    ''' Read by the splash form's timer: once this is set and its LoadingForm flag is False, the
    ''' splash disposes itself and brings this window to the front.
    ''' </summary>
    Friend frmMainInstance As FrmMain

    ''' <summary>
    ''' Created in Main before the exception handlers are attached, because both handlers write to
    ''' it and would have nothing to write to if they fired earlier.
    ''' </summary>
    Public Log As MainLog
    ''' <summary>
    ''' Holds the login, password, HWID and computer name; LoadSettings and PrepareHardwareID fill
    ''' it before the login loop reads it.
    ''' </summary>
    Public Settings1 As New LauncherSettingsClass
    ''' <summary>
    ''' Alternating row colour that GridViewPrepare gives every grid.
    ''' </summary>
    Friend ZebraColor1 As Color = ColorTranslator.FromHtml("#fcfafa")
    Friend DebugMode As Boolean = False
    ''' <summary>
    ''' Shared across threads: Main writes Status and the attempt counters while the splash form's
    ''' timer, which runs on another thread, reads them every tick to build its status text.
    ''' </summary>
    Private _LoadingStatus As New LoadingStatusClass
    ''' <summary>
    ''' Values start at 1, so 0 stands for no tool and IsAppRunned answers False for it.
    ''' </summary>
    Enum AppRunModeEnum
        EmailExtractor = 1
        EmailVerifier = 2
        EmailSender = 3
    End Enum
    ''' <summary>
    ''' Counts processes in the caller's own Windows session whose lowercased name equals the fixed
    ''' name for the chosen tool, so a copy running in another user's session is not counted; for
    ''' example m = EmailVerifier with one matching process gives mms = 1 and returns True.
    ''' </summary>
    Friend Function IsAppRunned(m As AppRunModeEnum) As Boolean
        ' Val gives the enum's number; a value of 0 returns at once without listing any processes.
        If Val(m) = 0 Then Return False
        Dim Processes() As Process = Process.GetProcesses()
        Dim mySessionID As Integer = Process.GetCurrentProcess().SessionId
        Dim ps As IEnumerable(Of Process) = Processes.Where(Function(p) (p.SessionId = mySessionID))
        Dim mms As Integer = 0
        For Each r As Process In ps
            If r.ProcessName Is Nothing Then
                Continue For
            End If
            ' A value outside the three cases matches no Case, so mms stays 0 and the result is
            ' False.
            Select Case m
                Case AppRunModeEnum.EmailExtractor
                    ' The literal is already lowercase, so the executable name matches whatever
                    ' its casing.
                    If r.ProcessName.ToLower <> "zalveno email extractor" Then Continue For
                    mms += 1
                Case AppRunModeEnum.EmailVerifier
                    If r.ProcessName.ToLower <> "zalveno email verifier" Then Continue For
                    mms += 1
                Case AppRunModeEnum.EmailSender
                    If r.ProcessName.ToLower = "zalveno email sender" Then
                        mms += 1
                    Else
                        Continue For
                    End If
            End Select
        Next
        If mms > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The splash reads this property on every tick, so assigning a new object here takes effect on
    ''' the splash from its next tick.
    ''' </summary>
    Public Property LoadingStatus() As LoadingStatusClass
        Get
            Return _LoadingStatus
        End Get
        Set(ByVal value As LoadingStatusClass)
            _LoadingStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Windows Forms dialogs and Application.Run need the main thread to be in a single-threaded
    ''' apartment.
    ''' </summary>
    <STAThread>
    Public Sub Main()
        ' The Using block undoes the impersonation when Main returns, including the early Exit Sub
        ' when the login dialog is cancelled.
        Using (Security.Principal.WindowsIdentity.GetCurrent().Impersonate())
            Dim frmSplashInstance As frmSplash
            ' A failure to create the folder is swallowed; the log is still opened at that path.
            Try
                If Not System.IO.Directory.Exists(GetAppDataPath()) Then
                    System.IO.Directory.CreateDirectory(GetAppDataPath)
                End If
            Catch
            End Try
            Log = New MainLog(GetAppDataPath() & "\Log-Launcher.txt")

            ' Handlers are attached before any form is shown; with CatchException, UI-thread
            ' exceptions go to the ThreadException handler, others to UnhandledException, and both
            ' only log.
            Log.Write("Exception Handlers Init")
            AddHandler Application.ThreadException, New System.Threading.ThreadExceptionEventHandler(AddressOf _Exceptions.MyThreadExceptionHandler)
            Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
            AddHandler AppDomain.CurrentDomain.UnhandledException, New UnhandledExceptionEventHandler(AddressOf _Exceptions.MyUnhandledExceptionHandler)
            Log.Write("Main Start")

            Dim activateresult As ActivationResultEnum

            Try
                ' With this off, web POSTs send their body at once instead of waiting for a
                ' 100-Continue reply; a failure here is only logged.
                System.Net.ServicePointManager.Expect100Continue = False
            Catch ex As Exception
                Log.Write("Expect100Continue: " & ex.Message)
            End Try

            Try 'lets ignore on winxp)
                ' Telerik's own DPI scaling is off, so forms scale their size themselves through
                ' GetScalingFactor.
                Telerik.WinControls.RadControl.EnableDpiScaling = False
                Application.EnableVisualStyles()
            Catch

            End Try


            ' Applies to every later web request; the callback accepts a certificate only when
            ' there are no SSL policy errors.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            System.Net.ServicePointManager.ServerCertificateValidationCallback = Function(ByVal se As Object, ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslerror As System.Net.Security.SslPolicyErrors) sslerror = System.Net.Security.SslPolicyErrors.None

            ' ApplyTheme refers to this theme by name, so the package must be loaded before any
            ' form applies it.
            Telerik.WinControls.ThemeResolutionService.LoadPackageFile(Application.StartupPath & "\FluentMy.tssp")


            ' Order matters: the language is needed for dialog text, settings before the hardware
            ' ID, and both before the log line and activation.
            Translations.LoadLanguage(-1)
            LoadSettings()
            PrepareHardwareID()
            Log.Write("Started at " & Settings1.HWID & " " & Settings1.ComputerName)

            ' Each pass asks for a login if none is saved, shows the splash, activates and loads
            ' licences; the loop ends when the main window closes (unless Change account cleared
            ' the login, which starts another pass), after a non-credential error, or when the
            ' login dialog is cancelled, and invalid credentials clear Login so the next pass asks
            ' again.
            Do
                If Settings1.Login = "" Then
                    Dim f As New FrmLogin
                    If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Settings1.Login = f.txtLogin.Text
                        Settings1.Password = f.txtPassword.Text
                        SaveSettings()
                    Else
                        Exit Sub
                    End If
                End If

                ' The splash gets its own message loop on a thread-pool thread so it keeps
                ' animating while this thread blocks on activation; frmSplashInstance is assigned
                ' inside that task.
                Task.Run(Sub()
                             frmSplashInstance = New frmSplash
                             Application.Run(frmSplashInstance)
                         End Sub)
                ' Reset on every pass so the splash numbers attempts from 1 again after a retry.
                LoadingStatus.LoadLicensesAttempt = 0
                LoadingStatus.ActivationAttempt = 0
                ' Gives the splash task time to start and assign frmSplashInstance before the
                ' failure branch checks it.
                System.Threading.Thread.Sleep(500)

                LoadingStatus.Status = LoadingStatusEnum.Activation
                activateresult = ActivateZalveNo(LoadingStatus, Settings1.Login, Settings1.Password, Settings1.HWID, Settings1.ComputerName, Application.ProductVersion, Log)

                LoadingStatus.Status = LoadingStatusEnum.LoadLicenses
                ' Licences are loaded whatever the activation result.
                LoadLicensesThisPC()
                LoadingStatus.Status = LoadingStatusEnum.LoadingForm
                If activateresult = ActivationResultEnum.OK Then
                    ' Application.Run blocks until the main window closes; the splash closes
                    ' itself once that window reports it has finished loading.
                    Application.Run(New FrmMain)
                    ' Change account clears the login, so the loop asks for one again.
                    If Settings1.Login <> "" Then Exit Do
                Else
                    If frmSplashInstance IsNot Nothing AndAlso frmSplashInstance.InvokeRequired Then
                        ' The splash belongs to the task's thread, so it is disposed through
                        ' BeginInvoke on that thread.
                        frmSplashInstance.BeginInvoke(Sub() frmSplashInstance.Dispose())
                    End If
                    Log.Write("Err: " & Val(activateresult))
                    Select Case activateresult
                        Case ActivationResultEnum.InvalidUserNamePassword
                            Settings1.Login = ""
                            ' The message box runs on a task so the loop goes straight back to the
                            ' login dialog; the cleared Login is not saved here.
                            Task.Run(Sub() MsgBox(Translations.GetText("InvalidUserName", -1), vbCritical))
                        Case Else
                            ' Any other error shows a blocking message and then ends the program
                            ' by leaving the loop.
                            MsgBox(Translations.GetText("StartupInternetError", -1), vbCritical)
                            Exit Do
                    End Select
                End If
            Loop
            Log.Write("Closing")
        End Using
    End Sub
    ''' <summary>
    ''' The launcher's folder under the user's application data.
    ''' </summary>
    Public Function GetAppDataPath() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ZalveNo Launcher"
    End Function

    ''' <summary>
    ''' Reads Settings1 from settings.xml; a missing or broken file leaves the defaults.
    ''' </summary>
    Public Sub LoadSettings()
        Try
            Using fs As New IO.FileStream(GetAppDataPath() & "\settings.xml", IO.FileMode.Open)
                Settings1 = New Runtime.Serialization.DataContractSerializer(GetType(LauncherSettingsClass)).ReadObject(fs)
            End Using
        Catch ex As Exception
            If Log IsNot Nothing Then Log.Write("LoadSettings: " & ex.Message)
        End Try
    End Sub

    Public Sub SaveSettings()
        Try
            Using fs As New IO.FileStream(GetAppDataPath() & "\settings.xml", IO.FileMode.Create)
                Dim s As New Runtime.Serialization.DataContractSerializer(GetType(LauncherSettingsClass))
                s.WriteObject(fs, Settings1)
            End Using
        Catch ex As Exception
            If Log IsNot Nothing Then Log.Write("SaveSettings: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This PC's name, and its hardware ID: a hash of the machine's name, processor count and
    ''' operating system.
    ''' </summary>
    Public Sub PrepareHardwareID()
        Settings1.ComputerName = Environment.MachineName
        Using sha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
            Dim b = sha.ComputeHash(Text.Encoding.UTF8.GetBytes(Environment.MachineName & "|" & Environment.ProcessorCount & "|" & Environment.OSVersion.VersionString))
            Settings1.HWID = BitConverter.ToString(b, 0, 8).Replace("-", "")
        End Using
    End Sub

    ''' <summary>
    ''' Keeps the account's licences that are activated on this PC (by hardware ID).
    ''' </summary>
    Public Sub LoadLicensesThisPC()
        LoadingStatus.LoadLicensesAttempt += 1
        Settings1.LicensesThisPC = LoadLicenseInfo().Where(Function(m) m.ComputerHWID = Settings1.HWID).ToList()
    End Sub

    Public Sub ApplyTheme(frm As Telerik.WinControls.UI.RadForm)
        Telerik.WinControls.ThemeResolutionService.ApplyThemeToControlTree(frm, "FluentMy")
    End Sub
    ''' <summary>
    ''' Makes a grid read-only with single full-row selection, fill-width columns and no grouping,
    ''' filtering, reordering or resizing of rows, and zebra rows in ZebraColor1; row auto-sizing
    ''' stays on unless False is passed.
    ''' </summary>
    Public Sub GridViewPrepare(ByRef RGV As RadGridView, Optional ByVal AutoSizeRows As Boolean = True)
        RGV.AllowColumnReorder = False
        RGV.EnableHotTracking = False
        RGV.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill
        RGV.SelectionMode = GridViewSelectionMode.FullRowSelect
        RGV.AllowDeleteRow = False

        RGV.AllowDragToGroup = False
        RGV.AllowEditRow = False
        RGV.AllowRowHeaderContextMenu = False
        RGV.EnableAnalytics = False
        RGV.EnableCustomDrawing = True
        RGV.EnableGrouping = False
        RGV.Focusable = True
        RGV.ReadOnly = True
        RGV.ShowCellErrors = False
        RGV.ShowFilteringRow = False
        RGV.ShowGroupPanel = False
        RGV.ShowNoDataText = True
        RGV.ShowRowErrors = False
        RGV.ShowRowHeaderColumn = False
        RGV.EnableFiltering = False
        RGV.EnableCustomFiltering = False
        RGV.MultiSelect = False
        RGV.ClipboardCopyMode = GridViewClipboardCopyMode.Enabled
        RGV.ShowColumnHeaders = True
        RGV.EnableAlternatingRowColor = True
        RGV.TableElement.AlternatingRowColor = Module1.ZebraColor1
        RGV.AllowRowResize = False

        RGV.AutoSizeRows = AutoSizeRows
    End Sub

    ''' <summary>
    ''' Sends the URL-encoded saved credentials to the licence endpoint, naming the expected reply
    ''' type; a null reply becomes an empty list so callers can iterate without a check.
    ''' </summary>
    Public Function LoadLicenseInfo() As List(Of AccountReplyClass.LicenseClass)
        Dim h As New Dictionary(Of String, String)
        h.Add("UserName", Web.HttpUtility.UrlEncode(Settings1.Login))
        h.Add("Password", Web.HttpUtility.UrlEncode(Settings1.Password))
        Dim l As List(Of AccountReplyClass.LicenseClass) = common.UniversalServerRequest(Log, "Account/GetLicenseInfo", h, "List (Of LicenseClass)", Nothing)
        If l Is Nothing Then Return New List(Of AccountReplyClass.LicenseClass)
        Return l
    End Function

    ''' <summary>
    ''' Divides DpiX by 96, so 96 DPI gives 1.0 and 144 DPI gives 1.5; if graphics cannot be
    ''' created or DpiX is 0 the factor is 1.0.
    ''' </summary>
    Public Function GetScalingFactor(frm As RadForm) As Double
        Dim DX As Double = 0
        Try
            Using gr As Graphics = frm.CreateGraphics
                DX = gr.DpiX / 96.0F
            End Using
        Catch
        End Try

        If DX = 0 Then DX = 1.0
        Return DX
    End Function
    ''' <summary>
    ''' Same computation for a plain Form; the splash form uses this one.
    ''' </summary>
    Public Function GetScalingFactor(frm As Form) As Double
        Dim DX As Double = 0
        Try
            Using gr As Graphics = frm.CreateGraphics
                DX = gr.DpiX / 96.0F
            End Using
        Catch
        End Try

        If DX = 0 Then DX = 1.0
        Return DX
    End Function

    ''' <summary>
    ''' Sends URL-encoded login, password, HWID, computer name and version to the activation
    ''' endpoint and maps the string reply: "err0" gives InvalidUserNamePassword, "err100" gives OK,
    ''' anything else gives OtherError.
    ''' </summary>
    Friend Function ActivateZalveNo(ByRef LS As LoadingStatusClass, Login As String, Password As String, HWID As String, ComputerName As String, ProductVersion As String, Log As MainLog) As ActivationResultEnum
        Dim sb As String
        Dim h As New Dictionary(Of String, String)
        h.Add("UserName", Web.HttpUtility.UrlEncode(Login))
        h.Add("Password", Web.HttpUtility.UrlEncode(Password))
        h.Add("HWID", Web.HttpUtility.UrlEncode(HWID))
        h.Add("ComputerName", Web.HttpUtility.UrlEncode(ComputerName))
        h.Add("Ver", Web.HttpUtility.UrlEncode(ProductVersion))

        ' Retries only while the reply is empty and fewer than 10 attempts were made, counting
        ' each attempt in LS for the splash; with LS Nothing there is one try, and for example
        ' three empty replies then "err100" end at attempt 4 with OK.
        Do
            If LS IsNot Nothing Then LS.ActivationAttempt += 1
            sb = common.UniversalServerRequest(Log, "Account/ActivatePC", h, "String", Nothing)
        Loop While LS IsNot Nothing AndAlso (sb = "" AndAlso LS.ActivationAttempt < 10)

        Select Case sb
            Case "err0"
                Return ActivationResultEnum.InvalidUserNamePassword
            Case "err100"
                Return ActivationResultEnum.OK
            Case Else
                ' An empty reply after the tenth attempt also lands here.
                Return ActivationResultEnum.OtherError
        End Select
    End Function

End Module
Module _Exceptions
    ''' <summary>
    ''' Logs message, source, failing method and stack trace of exceptions raised on the UI thread.
    ''' </summary>
    Public Sub MyThreadExceptionHandler(sender As Object, e As System.Threading.ThreadExceptionEventArgs)
        Log.Write("MyThreadExceptionHandler: " & e.Exception.Message & " - " & e.Exception.Source & " - " & e.Exception.TargetSite.Name & " - " & e.Exception.StackTrace)
    End Sub

    ''' <summary>
    ''' Logs the inner exception instead of the outer one when there is one; an exception object
    ''' that is not an Exception is not logged, and any failure while building the message logs the
    ''' event arguments' type instead.
    ''' </summary>
    Public Sub MyUnhandledExceptionHandler(sender As Object, e As UnhandledExceptionEventArgs)
        Dim ex As Exception
        Try
            ex = TryCast(e.ExceptionObject, Exception)
            If ex Is Nothing = False Then
                If ex.InnerException Is Nothing Then
                    Dim message = "MyUnhandledExceptionHandler: " & ex.Message & " - " & ex.Source & " - " & ex.TargetSite.Name & " - " & ex.StackTrace
                    Log.Write(message)
                Else
                    Dim message = "MyUnhandledExceptionHandlerInnerException: " & ex.InnerException.Message & " - " & ex.InnerException.Source & " - " & ex.InnerException.TargetSite.Name & " - " & ex.InnerException.StackTrace
                    Log.Write(message)
                End If

            End If
        Catch exc As Exception
            Log.Write("MyUnhandledExceptionHandler: Fail.")
            Log.Write("MyUnhandledExceptionHandler: Failed To cast, " & e.GetType().ToString())
        End Try
    End Sub
End Module
End Namespace
