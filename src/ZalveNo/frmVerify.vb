Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Telerik.WinControls

Namespace ZalveNo
Public Class frmVerify

    ''' <summary>
    ''' Disposing here, once the form has closed, also disposes the designer's component container,
    ''' which holds the timers and image lists.
    ''' </summary>
    Private Sub frmVerify_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Dispose()
    End Sub

    ''' <summary>
    ''' Settings are copied into the controls before the two background checks start. The port probe
    ''' always runs. The hostname lookup runs only when no HELO value is stored, so a saved or
    ''' hand-typed hostname is never replaced on load.
    ''' </summary>
    Private Sub frmVerify_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PictureBox1.Image = ImageList1.Images(0)
        Me.Text = LCL(128)

        chkSyntax.Checked = EESettings.VerifierSyntaxCheck
        chkFreeEmail.Checked = EESettings.VerifierFreeEmailCheck
        chkBlackList.Checked = EESettings.VerifierBlackListCheck
        chkWhiteList.Checked = EESettings.VerifierWhiteListCheck
        chkMXSMTP.Checked = EESettings.VerifierMXSMTPCheck
        chkMailBox.Checked = EESettings.VerifierMailboxCheck
        txtMailFrom.Text = EESettings.VerifierMailFrom
        txtHostAddress.Text = EESettings.VerifierHELO
        chkDisposable.Checked = EESettings.VerifierDisposableCheck
        chkCurseWords.Checked = EESettings.VerifierCurseWordsCheck
        chkFakeCheck.Checked = EESettings.VerifierFakeCheck
        chkCatchAllCheck.Checked = EESettings.VerifierCatchAllCheck
        chkIgnoreVerified.Checked = EESettings.VerifierSkipVerified

        ' The label is hidden first so that only the result of this probe can show it. The worker
        ' argument is used only to word the label, while CheckPort25 reads the port from the
        ' settings again.
        labelPort25Blocked.Visible = False
        BWCheck25Port.RunWorkerAsync(EESettings.VerifierSMTPPort)

        If EESettings.VerifierHELO = "" Then
            BWIPCheck.RunWorkerAsync()
        End If

    End Sub

    Private Sub EmailList_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub frmVerify_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Stop1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' This runs on every close, including Close and the Close() at the end of Button8_Click.
    ''' Options are therefore saved even when the user cancels. It also keeps the mailbox and
    ''' catch-all boxes that ShowPort25Blocked may have cleared.
    ''' </summary>
    Private Sub frmVerify_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing

        EESettings.VerifierSyntaxCheck = chkSyntax.Checked
        EESettings.VerifierFreeEmailCheck = chkFreeEmail.Checked
        EESettings.VerifierBlackListCheck = chkBlackList.Checked
        EESettings.VerifierWhiteListCheck = chkWhiteList.Checked
        EESettings.VerifierMXSMTPCheck = chkMXSMTP.Checked
        EESettings.VerifierMailboxCheck = chkMailBox.Checked
        EESettings.VerifierMailFrom = txtMailFrom.Text
        EESettings.VerifierHELO = txtHostAddress.Text
        EESettings.VerifierDisposableCheck = chkDisposable.Checked
        EESettings.VerifierCurseWordsCheck = chkCurseWords.Checked
        EESettings.VerifierCatchAllCheck = chkCatchAllCheck.Checked
        EESettings.VerifierFakeCheck = chkFakeCheck.Checked
        EESettings.VerifierSkipVerified = chkIgnoreVerified.Checked

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub cmbMode_SelectedIndexChanged(sender As Object, e As EventArgs)



    End Sub

    Private Sub tmrUpdate_Disposed(sender As Object, e As EventArgs) Handles tmrUpdate.Disposed

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim webAddress As String = "https://youtu.be/T3Y03A7pQBU"
        Process.Start(webAddress)
    End Sub

    ''' <summary>
    ''' Downloads the plain-text hostname of this machine's public address from a public lookup
    ''' service. Any failure is swallowed and the function ends without a Return, so it yields
    ''' Nothing. Because VB compares Nothing as equal to "", the caller treats that like an empty
    ''' answer.
    ''' </summary>
    Private Function GetHostAddress() As String
        Try
            Using client = New WebClient()
                Dim externalIp = client.DownloadString("http://ipinfo.io/hostname")

                Return externalIp
            End Using
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Starts an asynchronous connect to a fixed public SMTP host on the configured port and waits
    ''' at most 3 seconds. A timeout returns False. A refused or failed connection makes EndConnect
    ''' throw, which also returns False. Only a completed connection returns True, and Using
    ''' disposes the client on every path.
    ''' </summary>
    Private Function CheckPort25() As Boolean

        Using tcp As New TcpClient
            Dim result As IAsyncResult = tcp.BeginConnect("smtp.gmail.com", EESettings.VerifierSMTPPort, Nothing, Nothing)
            Dim wh As WaitHandle = result.AsyncWaitHandle
            Try
                If Not result.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(3), False) Then
                    tcp.Close()
                    Return False
                End If
                tcp.EndConnect(result)
                Return True
            Catch ex As Exception
                wh.Close()
                Return False
            End Try
        End Using

    End Function

    ''' <summary>
    ''' This runs on the worker thread. Val then CInt turns an argument such as "587" into 587;
    ''' non-numeric text becomes 0, so the label would read "Port 0 is blocked". Exceptions are
    ''' swallowed, so a failed probe leaves the label hidden.
    ''' </summary>
    Private Sub BWCheck25Port_DoWork(sender As Object, e As DoWorkEventArgs) Handles BWCheck25Port.DoWork
        Try

            If CheckPort25() <> True Then
                ShowPort25Blocked(CInt(Val(e.Argument)))
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Called from the worker thread, so it re-posts itself to the UI thread with BeginInvoke,
    ''' which does not block the worker, and returns. On the UI thread it shows the label and clears
    ''' the mailbox and catch-all checks.
    ''' </summary>
    Private Sub ShowPort25Blocked(ByVal PortNum As Integer)
        If InvokeRequired Then
            Me.BeginInvoke(New ShowPort25BlockedDelegate(AddressOf ShowPort25Blocked), New Object() {(PortNum)})
            Return
        End If
        labelPort25Blocked.Visible = True
        labelPort25Blocked.Text = "Port " & PortNum & " is blocked"
        chkMailBox.Checked = False
        chkCatchAllCheck.Checked = False
    End Sub

    Private Delegate Sub ShowPort25BlockedDelegate(ByVal PortNum As Integer)

    ''' <summary>
    ''' The box is filled only when the lookup returned text. A failed lookup leaves whatever the
    ''' user typed.
    ''' </summary>
    Private Sub BWIPCheck_DoWork(sender As Object, e As DoWorkEventArgs) Handles BWIPCheck.DoWork
        Try

            Dim host = GetHostAddress()
            If host <> "" Then
                ShowHostAddress(host)
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same marshal-then-return pattern as ShowPort25Blocked. When it runs, it overwrites
    ''' any hostname already in the box.
    ''' </summary>
    Private Sub ShowHostAddress(ByVal host As String)
        If InvokeRequired Then
            Me.BeginInvoke(New ShowHostAddressDelegate(AddressOf ShowHostAddress), New [Object]() {(host)})
            Return
        End If
        txtHostAddress.Text = host
    End Sub

    Private Delegate Sub ShowHostAddressDelegate(ByVal host As String)

    ''' <summary>
    ''' Mode1 = 1 opens the list editor for the black list button. The white list button passes 0.
    ''' Both show the editor modally, owned by this form.
    ''' </summary>
    Private Sub BtnBlackList_Click(sender As Object, e As EventArgs) Handles btnBlackList.Click
        Dim OB As New frmEditList
        OB.Mode1 = 1
        OB.ShowDialog(Me)

    End Sub

    Private Sub BtnWhiteList_Click(sender As Object, e As EventArgs) Handles btnWhiteList.Click
        Dim OB As New frmEditList
        OB.Mode1 = 0
        OB.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' RunWorkerAsync throws on a busy worker, so clicks made while a lookup is running are
    ''' ignored.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If Not BWIPCheck.IsBusy Then
                BWIPCheck.RunWorkerAsync()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A row is taken when ImageIndex is 0 or 7, or 4 if the skip-verified box is unchecked; rows
    ''' with an empty Subitem0 are skipped. Index is the row's position found by IndexOf. In the
    ''' free version, kk counts only added rows, so 250 qualifying rows yield the first 100.
    ''' </summary>
    Private Function GetEmails() As List(Of _EmailToSend)
        Dim EList As New List(Of _EmailToSend)
        Dim kk = 0

        For Each BB In ListEmailsCacheV2
            If BB.ImageIndex = 0 OrElse BB.ImageIndex = 7 OrElse (Not chkIgnoreVerified.Checked And BB.ImageIndex = 4) Then
                If BB.Subitem0 <> "" Then
                    EList.Add(New _EmailToSend With {.Email = BB.Subitem0, .Index = ListEmailsCacheV2.IndexOf(BB)})
                    kk += 1
                End If
            End If

            If CurrentLicense = _Licence.FreeVersion Then
                If kk >= 100 Then Exit For
            End If

        Next

        Return EList
    End Function

    ''' <summary>
    ''' Both text fields must be filled before anything is queued. A port that Val reads as 0, for
    ''' example empty or non-numeric, is reset to 25.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If txtHostAddress.Text = "" Then
            MsgBox("Please fill 'Hostname/IP' field", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtMailFrom.Text = "" Then
            MsgBox("Please fill 'Mail From' field", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Val(EESettings.VerifierSMTPPort) = 0 Then
            EESettings.VerifierSMTPPort = 25
        End If

        ' Answering Yes opens the purchase page and aborts. Answering No continues with the list
        ' that GetEmails caps at 100.
        If CurrentLicense = _Licence.FreeVersion Then
            If MsgBox("In the Free version, you can only verify 100 email addresses." & vbNewLine &
                "Want to purchase ZalveNo now?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                VisitZalveNo(_URLType.PurchasePage)
                Exit Sub
            End If
        End If

        ClearALL(True)

        ' A column narrower than 10 px is resized to fit its header, then capped. For example, a
        ' 350 px header fit becomes 300.
        If frmMain.ListEmails.Columns(25).Width < 10 Then
            frmMain.ListEmails.Columns(25).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            If frmMain.ListEmails.Columns(25).Width > 300 Then
                frmMain.ListEmails.Columns(25).Width = 300
            End If
        End If

        frmMain.tabControl1.SelectTab(1)

        Dim EmailList As List(Of _EmailToSend) = GetEmails()

        VerifiedCounter = GetVerifiedEmailsNum()

        If Not (EmailList Is Nothing) Then
            If EmailList.Count > 0 Then
                Dim k = 0
                For Each EM In EmailList
                    ' One GUID links the TOQ item to its row in the main form's queue list.
                    Dim GUID1 As String = GetGUID()
                    k += 1
                    ' The lock is taken for each Add, so adding is serialized with any other code
                    ' that locks TOQ.
                    SyncLock TOQ
                        Dim MM As New sToq(EM.Email, 0, TOQ_Types.TypeVerifier, GUID1, 0, "", sToqMainType.TypeVerifyEmail, Nothing, Nothing)
                        MM.Index = EM.Index
                        TOQ.Add(MM)
                    End SyncLock

                    frmMain.AddListQueueSub("Verify email " & EM.Email, 0, TOQ_Types.TypeVerifier, GUID1)

                Next
                frmMain.UpdateStatus1()

            End If

        End If

        ' Close also runs when nothing was queued, and it triggers Closing, which saves the
        ' options.
        Close()

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub TxtSMTPPort_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtSMTPPort_LostFocus(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the help page in the default browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim webAddress As String = "https://help.example/email-verifier-manual.htm"
        Process.Start(webAddress)
    End Sub
End Class
End Namespace
