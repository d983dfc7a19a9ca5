Imports System.Web
Imports Telerik.WinControls.UI
Imports common

Namespace Launcher
''' <summary>
''' Lets the user manage the account's licenses: the full list is fetched, split by expiry date into
''' two grids, and reloaded after every action that changes it on the server.
''' </summary>
Public Class FrmLicenses
    ''' <summary>
    ''' The full license list last loaded for the account. Both grids show filtered copies of it,
    ''' and every reload replaces it as a whole.
    ''' </summary>
    Private Licenses As List(Of AccountReplyClass.LicenseClass)

    ''' <summary>
    ''' Read by the form's caller after the dialog closes. It is set once the activate-on-this-PC
    ''' link has run, whichever result the activation returned.
    ''' </summary>
    Public Property ActivatedLicenseOnThisPC As Boolean = False

    Private Sub FrmLicenses_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        Module1.ApplyTheme(Me)
    End Sub

    ''' <summary>
    ''' Columns are built before the first load, so the data is bound to the columns defined here.
    ''' </summary>
    Private Sub FrmLicenses_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Scales the designer size by the display factor, e.g. a factor of 1.5 turns a width of
        ' 950 into 1425. Width and height are scaled one after the other with the same factor.
        Me.Width *= Module1.GetScalingFactor(Me)
        Me.Height *= Module1.GetScalingFactor(Me)

        Me.Text = Translations.GetText("YourLicenses", -1)
        btnPurchase.Text = Translations.GetText("Purchase", -1)
        btnRefresh.Text = Translations.GetText("Refresh", -1)
        btnLicenseKey.Text = Translations.GetText("AddLicenseKey", -1)
        btnHelp.Text = Translations.GetText("Help", -1)
        RadLabel1.Text = Translations.GetText("ActiveLicenses", -1)
        RadLabel2.Text = Translations.GetText("ExpiredLicenses", -1)

        Call GridViewPrepare(LWLicensesOK, True)
        Call GridViewPrepare(LWLicensesExpired, True)

        Call PrepareLWLicensesOK()
        Call PrepareLWLicensesExpired()

        ' The first load is done inline here; the Refresh button repeats the same two steps
        ' through doRefresh.
        Licenses = Module1.LoadLicenseInfo()
        ShowLicenses()
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        doRefresh()
    End Sub

    ''' <summary>
    ''' Fetches the list again and rebinds both grids. Any grid state tied to the old list objects
    ''' is lost.
    ''' </summary>
    Private Sub doRefresh()
        Licenses = Module1.LoadLicenseInfo()
        ShowLicenses()
    End Sub

    Private Sub ShowLicenses()
        ' The label shows this PC's name and hardware ID, which replaces the designer's
        ' placeholder text. RadLabel renders the strong tags as bold.
        lblHWID.Text = "<html><strong>" + Translations.GetText("ThisPCName", -1) + "</strong> " + Settings1.ComputerName + ".<strong> Hardware ID</strong>: " + Settings1.HWID + ".</html>"

        ' The DataSource is cleared first so the grid rebinds even when the new list is built from
        ' the same data.
        LWLicensesOK.DataSource = Nothing
        ' Dates are compared with the local clock at the moment of binding. A license whose
        ' ExpireDate equals Now exactly goes to the expired grid, so the two lists never overlap.
        LWLicensesOK.DataSource = (From m In Licenses Where m.ExpireDate > Now).ToList()
        LWLicensesExpired.DataSource = Nothing
        LWLicensesExpired.DataSource = (From m In Licenses Where m.ExpireDate <= Now).ToList()
    End Sub

    ''' <summary>
    ''' Seven columns bound by property name to LicenseClass. Indexes 5 and 6 are the two hyperlink
    ''' columns that the formatting and hyperlink handlers pick out by position, so reordering these
    ''' Add calls changes which action a click runs.
    ''' </summary>
    Private Sub PrepareLWLicensesOK()
        LWLicensesOK.Columns.Clear()

        LWLicensesOK.VirtualMode = False
        LWLicensesOK.MultiSelect = False

        Dim TypeColumn2 As New GridViewTextBoxColumn(Translations.GetText("Type", -1), "Type")
        TypeColumn2.WrapText = True
        LWLicensesOK.Columns.Add(TypeColumn2)
        Dim ExpireColumn2 As New GridViewTextBoxColumn(Translations.GetText("Expires", -1), "ExpireDate")
        ExpireColumn2.WrapText = True
        LWLicensesOK.Columns.Add(ExpireColumn2)
        Dim ActivatedColumn2 As New GridViewTextBoxColumn(Translations.GetText("Activated", -1), "ActivationDate")
        ActivatedColumn2.WrapText = True
        LWLicensesOK.Columns.Add(ActivatedColumn2)
        Dim PCColumn2 As New GridViewTextBoxColumn(Translations.GetText("ComputerName", -1), "ComputerName")
        PCColumn2.WrapText = True
        LWLicensesOK.Columns.Add(PCColumn2)
        ' The header is a fixed string and is not passed through Translations.
        Dim HWIDColumn As New GridViewTextBoxColumn("Hardware ID", "ComputerHWID")
        HWIDColumn.WrapText = True
        LWLicensesOK.Columns.Add(HWIDColumn)
        Dim ResetColumn As New GridViewHyperlinkColumn(Translations.GetText("Reactivation", -1), "ResetKey")
        ResetColumn.WrapText = True
        LWLicensesOK.Columns.Add(ResetColumn)
        Dim MoveColumn As New GridViewHyperlinkColumn(Translations.GetText("TransferLicense", -1), "MoveLicense")
        MoveColumn.WrapText = True
        LWLicensesOK.Columns.Add(MoveColumn)
    End Sub
    ''' <summary>
    ''' Only four columns (indexes 0 to 3), so the hyperlink cases 5 and 6 in the shared handlers
    ''' never match in this grid.
    ''' </summary>
    Private Sub PrepareLWLicensesExpired()
        LWLicensesExpired.Columns.Clear()

        LWLicensesExpired.VirtualMode = False
        LWLicensesExpired.MultiSelect = False

        Dim TypeColumn2 As New GridViewTextBoxColumn(Translations.GetText("Type", -1), "Type")
        LWLicensesExpired.Columns.Add(TypeColumn2)
        Dim ExpireColumn2 As New GridViewTextBoxColumn(Translations.GetText("Expires", -1), "ExpireDate")
        LWLicensesExpired.Columns.Add(ExpireColumn2)
        Dim ActivatedColumn2 As New GridViewTextBoxColumn(Translations.GetText("Activated", -1), "ActivationDate")
        LWLicensesExpired.Columns.Add(ActivatedColumn2)
        Dim PCColumn2 As New GridViewTextBoxColumn(Translations.GetText("ComputerName", -1), "ComputerName")
        LWLicensesExpired.Columns.Add(PCColumn2)
    End Sub
    ''' <summary>
    ''' Both grids share this handler. It replaces the shown text on each formatting pass without
    ''' changing the bound values.
    ''' </summary>
    Private Sub LWLicenses_CellFormatting(sender As Object, e As CellFormattingEventArgs) Handles LWLicensesOK.CellFormatting, LWLicensesExpired.CellFormatting
        ' Cells that aren't on screen are skipped. They are formatted again when they scroll into
        ' view.
        If e.CellElement.IsElementVisible = False Then Exit Sub

        Dim lic_ As AccountReplyClass.LicenseClass = TryCast(e.Row.DataBoundItem, AccountReplyClass.LicenseClass)
        If lic_ Is Nothing Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                ' The numeric Type is shown through its license name instead of the raw value.
                e.CellElement.Text = _Lic_.GetLicenseName(lic_.Type)
            Case 1
                ' A hash of 0 is treated as "no date". A default DateTime has zero ticks and gives
                ' that hash, so an unset expiry shows "-".
                If lic_.ExpireDate.GetHashCode = 0 Then
                    e.CellElement.Text = "-"
                Else
                    e.CellElement.Text = lic_.ExpireDate
                End If
            Case 2
                If lic_.ActivationDate.GetHashCode = 0 Then
                    e.CellElement.Text = ""
                Else
                    e.CellElement.Text = lic_.ActivationDate
                End If
            ' The link text follows the activation state. With no activation date the link offers
            ' activation here; with one, it offers to release the license from its PC.
            Case 5
                If lic_.ActivationDate.GetHashCode = 0 Then
                    e.CellElement.Text = Translations.GetText("ActivateOnThisPC", -1)
                Else
                    e.CellElement.Text = Translations.GetText("RemoveLicenseFromThisPC", -1)
                End If
            Case 6
                e.CellElement.Text = Translations.GetText("TransferLicenseTo", -1)
        End Select
    End Sub

    ''' <summary>
    ''' The dialog is disposed when the block ends. The list is reloaded only when the dialog
    ''' returns OK, so a cancelled dialog leaves the grids as they were.
    ''' </summary>
    Private Sub btnLicenseKey_Click(sender As Object, e As EventArgs) Handles btnLicenseKey.Click
        Using fAddKey As New FrmAddKey
            If fAddKey.ShowDialog(Me) = DialogResult.OK Then
                'reload license info
                Licenses = Module1.LoadLicenseInfo()
                ShowLicenses()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Any exception from the cast, the server calls or the message boxes ends this handler without
    ''' a message, because the Catch is empty.
    ''' </summary>
    Private Sub LWLicensesOK_HyperlinkOpening(sender As Object, e As Telerik.WinControls.UI.HyperlinkOpeningEventArgs) Handles LWLicensesOK.HyperlinkOpening
        Try
            ' Assigned without TryCast, so a row bound to another type throws here and is caught
            ' below.
            Dim lic_ As AccountReplyClass.LicenseClass = e.Row.DataBoundItem
            If lic_ Is Nothing Then Exit Sub

            Dim lwColumnIndex As Integer = e.Column.Index
            Select Case lwColumnIndex
                Case 5 'reactivation license
                    ' Here "no activation date" means the link activates on this PC, using the
                    ' stored login and this PC's hardware ID and name.
                    If lic_.ActivationDate.GetHashCode = 0 Then
                        Dim stat_ As _Lic_.LoadingStatusClass = Nothing
                        Dim res_ As _Lic_.ActivationResultEnum = ActivateZalveNo(stat_, Settings1.Login, Settings1.Password, Settings1.HWID, Settings1.ComputerName, Application.ProductVersion, Log)

                        'refresh datagridview with license keys
                        doRefresh()

                        Select Case res_
                            Case _Lic_.ActivationResultEnum.InvalidUserNamePassword
                                MsgBox(Translations.GetText("InvalidUserName", -1), MsgBoxStyle.Exclamation)
                            Case _Lic_.ActivationResultEnum.OK
                                MsgBox(Translations.GetText("ActivatedOK", -1), MsgBoxStyle.Information)
                            Case _Lic_.ActivationResultEnum.OtherError
                                MsgBox(Translations.GetText("UnknownError", -1), MsgBoxStyle.Exclamation)
                        End Select

                        ActivatedLicenseOnThisPC = True
                    Else
                        Dim RequestEntries As New Dictionary(Of String, String)
                        RequestEntries.Add("UserName", HttpUtility.UrlEncode(Module1.Settings1.Login))
                        RequestEntries.Add("Password", HttpUtility.UrlEncode(Module1.Settings1.Password))
                        RequestEntries.Add("LicenseID", lic_.ID)
                        ' Releases the license from the PC it is on. The server replies with a
                        ' bare code or with "code:detail".
                        Dim Reply As String = common.Module1.UniversalServerRequest(Log, "Account/ResetLicense", RequestEntries, "String", Nothing)

                        Dim message_ As String = ""
                        ' For example, "err1:3725" becomes Reply "err1" and message_ "3725". Only
                        ' the text before the first colon and the text between the first and
                        ' second colons are kept.
                        If Reply <> "" AndAlso Reply.Contains(":") Then
                            Dim sp = Split(Reply, ":")
                            Reply = sp(0)
                            message_ = sp(1)
                        End If

                        Select Case Reply
                            Case "err0"
                                MsgBox(Translations.GetText("InvalidUserName", -1), MsgBoxStyle.Exclamation)
                            Case "err1"
                                ' The detail is a number of seconds. With 3725, delay is 1 h 2 min
                                ' 5 s. With no detail, Val("") gives 0 and the box shows zeros.
                                Dim delay As TimeSpan = TimeSpan.FromSeconds(Val(message_))

                                ' The format arguments are {0} hours, {1} minutes, {2} seconds and
                                ' {3} a blank line.
                                MsgBox(String.Format(Translations.GetText("LicenseResetRequestDelay", -1), delay.Hours, delay.Minutes, delay.Seconds, vbCrLf & vbCrLf), MsgBoxStyle.Exclamation)
                            ' err100 means the license was released. It is the success code for
                            ' both server calls in this handler.
                            Case "err100"
                                MsgBox(String.Format(Translations.GetText("LicenseDeactivated", -1), lic_.ComputerName, vbCrLf), MsgBoxStyle.Information)
                                Licenses = Module1.LoadLicenseInfo()
                                ShowLicenses()
                            Case Else
                                MsgBox("Error" & vbCrLf & Reply, MsgBoxStyle.Exclamation)
                        End Select
                    End If
                Case 6 'transfer license code
                    'show inputbox to enter account email
                    Dim accountEmail As String = InputBox(Translations.GetText("EnterRecipientEmailAccount", -1) & vbCrLf & Translations.GetText("WarningCantBeCancelled", -1), Translations.GetText("TransferLicense", -1))
                    ' InputBox returns an empty string when cancelled, so cancelling and an empty
                    ' entry both end here with no message.
                    If accountEmail = "" Then Exit Sub

                    ' Only a loose check: the text must contain "@" and "." somewhere, in any
                    ' order.
                    If Not accountEmail.Contains("@") OrElse Not accountEmail.Contains(".") Then
                        MsgBox(Translations.GetText("InvalidAccountEmail", -1), MsgBoxStyle.Exclamation)
                        Exit Sub
                    ElseIf Trim(accountEmail.ToLower) = Settings1.Login.ToLower Then
                        MsgBox(Translations.GetText("EnterAccountEmailForTransferTo", -1), MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    Dim RequestEntries As New Dictionary(Of String, String)
                    RequestEntries.Add("UserName", HttpUtility.UrlEncode(Module1.Settings1.Login))
                    RequestEntries.Add("Password", HttpUtility.UrlEncode(Module1.Settings1.Password))
                    RequestEntries.Add("Receiver", HttpUtility.UrlEncode(accountEmail))
                    RequestEntries.Add("LicenseID", lic_.ID)
                    ' On success the license leaves this account, which is why the list is
                    ' reloaded only for err100.
                    Dim Reply As String = common.Module1.UniversalServerRequest(Log, "Account/MoveLicense", RequestEntries, "String", Nothing)
                    Select Case Reply
                        Case "err0"
                            MsgBox(Translations.GetText("InvalidUserName", -1), MsgBoxStyle.Exclamation)
                        Case "err1"
                            MsgBox(Translations.GetText("IncorrectRecipientEmail", -1), MsgBoxStyle.Exclamation)
                        Case "err2"
                            MsgBox(Translations.GetText("LicenseNotFound", -1), MsgBoxStyle.Exclamation)
                        Case "err100"
                            MsgBox("License '" & _Lic_.GetLicenseName(lic_.Type) & "' has been successfully transferred to account '" & accountEmail & "'", MsgBoxStyle.OkOnly)
                            Licenses = Module1.LoadLicenseInfo()
                            ShowLicenses()
                        Case Else
                            MsgBox("Error" & vbCrLf & Reply, MsgBoxStyle.Exclamation)
                    End Select
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Both buttons open a page through GoManual. Only the page value differs: Licenses for Help,
    ''' Buy for Purchase.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        common.Module1.GoManual(common.Module1.ManualPageEnum.Licenses)
    End Sub

    Private Sub btnPurchase_Click(sender As Object, e As EventArgs) Handles btnPurchase.Click
        common.Module1.GoManual(common.Module1.ManualPageEnum.Buy)
    End Sub
End Class
End Namespace
