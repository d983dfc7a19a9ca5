Imports System.ComponentModel

Namespace ZalveNo
Public Class frmMailBox
    ''' <summary>
    ''' Chilkat POP client, replaced by a new instance on every POP check in CheckConnection and
    ''' used only within that check.
    ''' </summary>
    Dim mailman As Chilkat.MailMan
    ''' <summary>
    ''' Chilkat IMAP client, replaced by a new instance on every IMAP check in CheckConnection;
    ''' Button1_Click uses a local instance instead.
    ''' </summary>
    Dim imap As Chilkat.Imap
    ''' <summary>
    ''' Dirty flag: every field edit handler sets it, RefreshAccounts and ShowSelectedItem clear it,
    ''' and the Closing handler offers to save when it is True.
    ''' </summary>
    Public fMod As Boolean
    ''' <summary>
    ''' Passed unchanged to StartMailBoxSearch2; within this form it is only ever set to an empty
    ''' string, when an entry is loaded or an IMAP check starts.
    ''' </summary>
    Public GmailToken As String

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Sends the values currently in the fields, not the saved entry, so unsaved edits are searched
    ''' as typed; protocol and encryption travel as combo indexes. After frmNew2 is closed and the
    ''' search is started, the main form switches to its first tab and this dialog closes, which
    ''' still runs the Closing save prompt if fMod is set.
    ''' </summary>
    Private Sub btnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartSearch.Click
        frmNew2.Close()
        frmMain.StartMailBoxSearch2(txtServer.Text, txtPort.Text, cmbProtocol.SelectedIndex, cmbSecurity.SelectedIndex, txtLogin.Text, txtPassword.Text, _
                                    cmbFolder.Text, chkOnlyHeaders.Checked, chkOnlyUnread.Checked, GmailToken)
        frmMain.tabControl1.SelectTab(0)
        Close()
    End Sub


    Private Sub frmMailBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Each column gets half the list width less 10 pixels: with the designer width 363, 363 /
        ' 2 - 10 = 171.5, which the implicit conversion to Integer rounds to 172.
        LV1.Columns(0).Width = LV1.Width / 2 - 10
        LV1.Columns(1).Width = LV1.Width / 2 - 10
        LV1.FullRowSelect = True

        ' Item positions are the stored values: Protocol 0 is IMAP and 1 is POP, Encryption 0 is
        ' Regular, 1 is SSL and 2 is Start TLS SSL. Reordering these items changes the meaning of
        ' saved accounts and of the indexes passed to the search.
        cmbProtocol.Items.Clear()
        cmbProtocol.Items.Add("IMAP")
        cmbProtocol.Items.Add("POP")
        cmbSecurity.Items.Clear()
        cmbSecurity.Items.Add("Regular")
        cmbSecurity.Items.Add("SSL")
        cmbSecurity.Items.Add("Start TLS SSL")

        cmbFolder.Items.Clear()


        ' Rebuilds the list and resets the fields to defaults; selecting the first row then loads
        ' that saved account into the fields.
        RefreshAccounts()

        If LV1.Items.Count > 0 Then
            LV1.Items(0).Selected = True
            ShowSelectedItem()
        End If

        ' Replaces the designer captions with the strings returned by Lcl.
        Me.Text = Lcl(70)
        LV1.Columns(0).Text = Lcl(71)
        LV1.Columns(1).Text = Lcl(72)
        Label1.Text = Lcl(73)
        Label4.Text = Lcl(74)
        Label3.Text = Lcl(75)
        Label5.Text = Lcl(76)
        Label6.Text = Lcl(77)
        btnCheckConnection.Text = Lcl(78)
        Label7.Text = Lcl(79)
        Button1.Text = Lcl(80)
        chkOnlyHeaders.Text = Lcl(81)
        chkOnlyUnread.Text = Lcl(82)
        btnSave.Text = Lcl(83)
        btnRemove.Text = Lcl(84)
        btnStartSearch.Text = Lcl(85)
        btnClose.Text = Lcl(28)

        ' On failure only the error text is shown; the form stays open and later Chilkat calls
        ' still run.
        Dim glob As New Chilkat.Global
        Dim success As Boolean = glob.UnlockBundle("YOUR-CHILKAT-UNLOCK-CODE")
        If (success <> True) Then
            MsgBox(glob.LastErrorText)
        End If

    End Sub


    ''' <summary>
    ''' Always appends a new entry built from the fields and never updates the selected one; after
    ''' the rebuild, the last row, which is that new entry, is selected and loaded back.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim s As New sEmailServer
        s.ServerName = txtServer.Text
        s.ServerPort = txtPort.Text
        s.Protocol = cmbProtocol.SelectedIndex
        s.Encryption = cmbSecurity.SelectedIndex
        s.Login = txtLogin.Text
        s.Password = txtPassword.Text
        s.Folder = cmbFolder.Text
        s.OnlyHeaders = chkOnlyHeaders.Checked
        s.OnlyUnread = chkOnlyUnread.Checked
        EESettings.EmailServer.Add(s)
        RefreshAccounts()
        LV1.Items(LV1.Items.Count - 1).Selected = True
        ShowSelectedItem()
    End Sub


    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Does nothing without a selection or when the user answers No.
        If LV1.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox(Lcl(66), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' The Tag holds the entry's index in EESettings.EmailServer as set by RefreshAccounts.
        ' Removal shifts later entries down, so the list is rebuilt before any Tag is read again.
        ' With no row selected afterwards, ShowSelectedItem leaves the default fields in place.
        Dim i As Long = Val(LV1.SelectedItems(0).Tag)
        EESettings.EmailServer.RemoveAt(i)
        RefreshAccounts()
        ShowSelectedItem()
    End Sub


    ''' <summary>
    ''' Clears the editor to defaults and rebuilds one row per saved entry, showing "server:port"
    ''' and the login, with the entry's list index as Tag. The SelectedIndex assignments raise the
    ''' combo change handlers only when the index actually changes. Those handlers can overwrite the
    ''' "25" just written to txtPort, for example with "143" on the first load, when IMAP and
    ''' Regular become selected. cmbFolder keeps its text.
    ''' </summary>
    Sub RefreshAccounts()
        LV1.Items.Clear()
        txtServer.Text = ""
        txtPort.Text = "25"
        cmbProtocol.SelectedIndex = 0
        cmbSecurity.SelectedIndex = 0
        txtLogin.Text = ""
        txtPassword.Text = ""
        chkOnlyHeaders.Checked = False
        chkOnlyUnread.Checked = False

        Dim sServer As sEmailServer
        For i As Long = 0 To EESettings.EmailServer.Count - 1
            sServer = EESettings.EmailServer(i)
            Dim item As ListViewItem = LV1.Items.Add(sServer.ServerName & ":" & sServer.ServerPort)
            item.SubItems.Add(sServer.Login)
            item.Tag = i
            sServer = Nothing
        Next
        ' Cleared last so the change events raised above do not count as user edits.
        fMod = False
    End Sub


    Private Sub LV1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Entries load on Click, while SelectedIndexChanged does nothing, so moving the selection with
    ''' the keyboard does not load an entry.
    ''' </summary>
    Private Sub LV1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV1.Click
        ShowSelectedItem()
    End Sub

    ''' <summary>
    ''' Copies the selected saved entry into the fields and does nothing when no row is selected.
    ''' </summary>
    Sub ShowSelectedItem()
        If LV1.SelectedItems.Count = 0 Then Exit Sub
        ' Empties the token so none is carried over from a previously shown account into the
        ' search.
        GmailToken = ""
        Dim i As Long = Val(LV1.SelectedItems(0).Tag)
        Dim sServer As sEmailServer = EESettings.EmailServer(i)
        With sServer
            txtServer.Text = .ServerName
            txtPort.Text = .ServerPort
            cmbProtocol.SelectedIndex = .Protocol
            cmbSecurity.SelectedIndex = .Encryption
            txtLogin.Text = .Login
            txtPassword.Text = .Password
            cmbFolder.Text = .Folder
            chkOnlyHeaders.Checked = .OnlyHeaders
            chkOnlyUnread.Checked = .OnlyUnread
        End With
        sServer = Nothing
        ' Cleared after the assignments because their change handlers set the flag.
        fMod = False

    End Sub

    ''' <summary>
    ''' Fills in the usual port for the protocol and security pair: POP gives 110 plain or 995 SSL,
    ''' and anything else gives 143 or 993. For example, POP with SSL writes "995". Start TLS SSL,
    ''' index 2, leaves the port as it is.
    ''' </summary>
    Private Sub cmbSecurity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSecurity.SelectedIndexChanged
        If cmbProtocol.SelectedIndex = 1 Then
            Select Case cmbSecurity.SelectedIndex
                Case 0
                    txtPort.Text = "110"
                Case 1
                    txtPort.Text = "995"
            End Select
        Else
            Select Case cmbSecurity.SelectedIndex
                Case 0
                    txtPort.Text = "143"
                Case 1
                    txtPort.Text = "993"
            End Select
        End If
        fMod = True

    End Sub

    Private Sub cmbSecurity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSecurity.Click

    End Sub

    Private Sub cmbSecurity_RegionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSecurity.RegionChanged

    End Sub

    Private Sub btnCheckConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckConnection.Click
        CheckConnection()
    End Sub

    ''' <summary>
    ''' Tests the fields without saving them, branching on the protocol index; any other index does
    ''' nothing.
    ''' </summary>
    Sub CheckConnection()
        Select Case cmbProtocol.SelectedIndex
            Case 0
                GmailToken = ""
                imap = New Chilkat.Imap

                ' Security index 0 sets neither flag, 1 sets Ssl only, and 2 sets StartTls
                ' only.
                If cmbSecurity.SelectedIndex = 0 Then imap.Ssl = False : imap.StartTls = False
                If cmbSecurity.SelectedIndex = 1 Then imap.Ssl = True : imap.StartTls = False
                If cmbSecurity.SelectedIndex = 2 Then imap.Ssl = False : imap.StartTls = True

                ' Implicit String to Integer conversion, so a non-numeric port throws
                ' InvalidCastException.
                imap.Port = txtPort.Text
                imap.Connect(txtServer.Text)
                If imap.Login(txtLogin.Text, txtPassword.Text) = True Then
                    MsgBox(Lcl(67), MsgBoxStyle.Information)
                Else
                    MsgBox(Lcl(68), MsgBoxStyle.Critical)
                    ' Contains is case-sensitive, so only a server name holding lowercase "gmail"
                    ' opens frmGmail modally after the failure message.
                    If txtServer.Text.Contains("gmail") Then
                        Dim fGmail As New frmGmail
                        fGmail.ShowDialog(Me)
                    End If
                End If

                ' Folder listing runs whatever the login result: an empty reference with the
                ' pattern "*" asks the IMAP LIST command for every mailbox at every level of the
                ' hierarchy.
                Dim rootRef As String = ""
                Dim mailboxPattern As String = "*"
                Dim mboxes As Chilkat.Mailboxes = imap.ListMailboxes(rootRef, mailboxPattern)
                If (mboxes Is Nothing) Then
                    Console.WriteLine(imap.LastErrorText)
                    imap.Disconnect()
                    Exit Sub
                End If

                ' The old folder list and text are dropped, then the list is opened so a folder
                ' can be picked at once.
                cmbFolder.Items.Clear()
                cmbFolder.Text = ""
                For i As Integer = 0 To mboxes.Count - 1
                    cmbFolder.Items.Add(mboxes.GetName(i))
                Next
                cmbFolder.DroppedDown = True
                imap.Disconnect()

            Case 1
                ' A new client each time, so no settings from an earlier check remain.
                mailman = New Chilkat.MailMan
                mailman.UnlockComponent("YOUR-CHILKAT-UNLOCK-CODE")
                mailman.MailHost = txtServer.Text
                mailman.MailPort = txtPort.Text
                mailman.PopUsername = txtLogin.Text
                mailman.PopPassword = txtPassword.Text
                ' Index 0 only clears PopSsl; index 2 also clears it and sets Pop3Stls and StartTLS.
                If cmbSecurity.SelectedIndex = 0 Then mailman.PopSsl = False
                If cmbSecurity.SelectedIndex = 1 Then mailman.PopSsl = True : mailman.StartTLS = False
                If cmbSecurity.SelectedIndex = 2 Then mailman.PopSsl = False : mailman.Pop3Stls = True : mailman.StartTLS = True

                ' The Boolean from VerifyPopConnection alone picks which message is shown.
                If mailman.VerifyPopConnection() = True Then
                    MsgBox(Lcl(67), MsgBoxStyle.Information)
                Else
                    MsgBox(Lcl(68), MsgBoxStyle.Critical)
                    If txtServer.Text.Contains("gmail") Then
                        Dim fGmail As New frmGmail
                        fGmail.ShowDialog(Me)
                    End If
                End If

                ' Ends the POP session after either outcome.
                mailman.Pop3EndSession()

        End Select
    End Sub

    ''' <summary>
    ''' Each field edit handler like this one marks the form modified for the Closing save prompt.
    ''' </summary>
    Private Sub txtServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServer.TextChanged
        fMod = True
    End Sub

    Private Sub txtPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPort.TextChanged
        fMod = True
    End Sub

    Private Sub txtLogin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogin.TextChanged
        fMod = True
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        fMod = True
    End Sub

    Private Sub cmbFolder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFolder.SelectedIndexChanged
        fMod = True
    End Sub

    ''' <summary>
    ''' Gives the same default ports as the security handler. POP has no folder list, so the folder
    ''' box is cleared and disabled and Button1 is disabled. Switching back to IMAP re-enables them
    ''' without restoring the folder text.
    ''' </summary>
    Private Sub cmbProtocol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProtocol.SelectedIndexChanged
        If cmbProtocol.SelectedIndex = 1 Then
            Select Case cmbSecurity.SelectedIndex
                Case 0
                    txtPort.Text = "110"
                Case 1
                    txtPort.Text = "995"
            End Select
            cmbFolder.Enabled = False
            cmbFolder.SelectedIndex = -1
            cmbFolder.Text = ""
            Button1.Enabled = False
        Else
            Select Case cmbSecurity.SelectedIndex
                Case 0
                    txtPort.Text = "143"
                Case 1
                    txtPort.Text = "993"
            End Select
            cmbFolder.Enabled = True
            Button1.Enabled = True
        End If
        fMod = True
    End Sub

    Private Sub chkOnlyHeaders_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOnlyHeaders.CheckedChanged
        fMod = True
    End Sub

    Private Sub chkOnlyUnread_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOnlyUnread.CheckedChanged
        fMod = True
    End Sub

    Private Sub frmMailBox_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Yes clicks btnSave, which appends the fields as a new entry; with either answer the
        ' close goes ahead, since the event is never cancelled.
        If fMod = True Then If MsgBox(Lcl(69), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then btnSave.PerformClick()
        Dispose()
    End Sub


    ''' <summary>
    ''' Lists IMAP folders with its own local client and no message boxes: unlock, the same security
    ''' mapping, connect and login, then the same "*" listing as CheckConnection. Failures are only
    ''' written to the console before returning. The button is hidden in the designer.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim m As Chilkat.Imap = New Chilkat.Imap()
        Dim success As Boolean = m.UnlockComponent("YOUR-CHILKAT-UNLOCK-CODE")
        If (Not success) Then
            Console.WriteLine(m.LastErrorText)
            Exit Sub
        End If
        If cmbSecurity.SelectedIndex = 0 Then m.Ssl = False : m.StartTls = False
        If cmbSecurity.SelectedIndex = 1 Then m.Ssl = True : m.StartTls = False
        If cmbSecurity.SelectedIndex = 2 Then m.Ssl = False : m.StartTls = True
        m.Port = txtPort.Text
        success = m.Connect(txtServer.Text)
        If (Not success) Then
            Console.WriteLine(m.LastErrorText)
            Exit Sub
        End If
        success = m.Login(txtLogin.Text, txtPassword.Text)
        If (Not success) Then
            Console.WriteLine(m.LastErrorText)
            m.Disconnect()
            Exit Sub
        End If
        Dim rootRef As String = ""
        Dim mailboxPattern As String = "*"
        Dim mboxes As Chilkat.Mailboxes = m.ListMailboxes(rootRef, mailboxPattern)
        If (mboxes Is Nothing) Then
            Console.WriteLine(m.LastErrorText)
            m.Disconnect()
            Exit Sub
        End If

        cmbFolder.Items.Clear()
        cmbFolder.Text = ""
        For i As Integer = 0 To mboxes.Count - 1
            cmbFolder.Items.Add(mboxes.GetName(i))
        Next

        cmbFolder.DroppedDown = True
        success = m.Disconnect()
    End Sub

    ''' <summary>
    ''' Opens the help page in the default browser through the shell.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://help.example/mailbox-search.htm")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("https://help.example/special-postal-settings.htm")
    End Sub
End Class
End Namespace
