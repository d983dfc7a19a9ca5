Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports Telerik.WinControls
Imports common

Namespace Launcher
''' <summary>
''' The launcher's main window: the signed-in account, this PC's licence of each tool, the buttons
''' that start the tools, the licences window and help. Changing the account clears the saved login
''' and closes the window, so Main asks for a login again.
''' </summary>
Public Class FrmMain

    ''' <summary>
    ''' Defaults to False; Friend access lets other code in this assembly read it.
    ''' </summary>
    Friend Updated As Boolean
    ''' <summary>
    ''' True until the window has been shown; the splash closes itself once it turns False.
    ''' </summary>
    Friend LoadingForm As Boolean = True

    Private Sub FrmMain_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        ApplyTheme(Me)
    End Sub

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frmMainInstance = Me
        Me.Text = "ZalveNo " & Application.ProductVersion
        RadLabel2.Text = Translations.GetText("YourAccount", -1)
        btnChangeAccount.Text = Translations.GetText("ChangeAccount", -1)
        btnLicenses.Text = Translations.GetText("Licenses", -1)
        btnHelp.Text = Translations.GetText("Help", -1)
        lblYourAccount.Text = "<html><strong>" & Settings1.Login & "</strong></html>"
        ShowLicensesThisPC()
    End Sub

    Private Sub FrmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadingForm = False
    End Sub

    Private Sub FrmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmMainInstance = Nothing
    End Sub

    ''' <summary>
    ''' Each tool's label shows the latest unexpired licence of that type on this PC.
    ''' </summary>
    Friend Sub ShowLicensesThisPC()
        Dim labels = {lbl_EE_Lic, lbl_EV_Lic, lbl_ES_Lic}
        For i = 0 To 2
            Dim t As Integer = i + 1
            Dim lic = (From m In If(Settings1.LicensesThisPC, New List(Of AccountReplyClass.LicenseClass))
                       Where m.Type = t AndAlso m.ExpireDate > Now Order By m.ExpireDate Descending).FirstOrDefault
            If lic Is Nothing Then
                labels(i).Text = Translations.GetText("NoLicense", -1)
            Else
                labels(i).Text = _Lic_.GetLicenseName(lic.Type) & ", " & Translations.GetText("ValidUntil", -1) & " " & lic.ExpireDate.ToShortDateString
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts the tool's program from the launcher's folder, unless it runs already.
    ''' </summary>
    Private Sub StartTool(m As AppRunModeEnum, exeName As String)
        If IsAppRunned(m) Then
            MsgBox(Translations.GetText("ToolAlreadyRunning", -1), MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim path As String = IO.Path.Combine(Application.StartupPath, exeName)
        If Not IO.File.Exists(path) Then
            MsgBox(Translations.GetText("ToolNotFound", -1) & vbCrLf & path, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Log.Write("Start " & path)
        Process.Start(path)
    End Sub

    Private Sub btnEE_Click(sender As Object, e As EventArgs) Handles btnEE.Click
        StartTool(AppRunModeEnum.EmailExtractor, "ZalveNo Email Extractor.exe")
    End Sub

    Private Sub btnEV_Click(sender As Object, e As EventArgs) Handles btnEV.Click
        StartTool(AppRunModeEnum.EmailVerifier, "ZalveNo Email Verifier.exe")
    End Sub

    Private Sub btnES_Click(sender As Object, e As EventArgs) Handles btnES.Click
        StartTool(AppRunModeEnum.EmailSender, "ZalveNo Email Sender.exe")
    End Sub

    Private Sub btnLicenses_Click(sender As Object, e As EventArgs) Handles btnLicenses.Click
        Using f As New FrmLicenses
            f.ShowDialog(Me)
        End Using
        LoadLicensesThisPC()
        ShowLicensesThisPC()
    End Sub

    Private Sub btnChangeAccount_Click(sender As Object, e As EventArgs) Handles btnChangeAccount.Click
        Settings1.Login = ""
        Settings1.Password = ""
        SaveSettings()
        Close()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        GoManual(ManualPageEnum.Licenses)
    End Sub
End Class
End Namespace
