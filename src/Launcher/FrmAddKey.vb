Imports common

Namespace Launcher
''' <summary>
''' Collects pasted licence keys, cleans them into a de-duplicated list and activates each one for
''' the signed-in account through a server request, logging one line per key. Load scales the dialog
''' and replaces the designer captions with translated text, and the log box starts out holding a
''' tip. The click handler is the only path to the server: it rejects empty input, cleans the lines,
''' then sends the keys one by one and finally reports how many succeeded.
''' </summary>
Public Class FrmAddKey
    Private Sub FrmAddKey_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        ApplyTheme(Me)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If txtKeys.Text = "" Then
            MsgBox(Translations.GetText("NoLicenseKeys", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Splits only on CR+LF pairs; any lone CR or LF left inside a piece is stripped below,
        ' along with tabs.
        Dim lKey() As String = Split(txtKeys.Text, vbCrLf)
        If IsNothing(lKey) OrElse lKey.Count = 0 Then
            MsgBox(Translations.GetText("NoLicenseKeys", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim lKeys As New List(Of String)
        For Each k In lKey
            k = Trim(k)
            k = Replace(k, vbTab, "")
            k = Replace(k, vbCr, "")
            k = Replace(k, vbLf, "")
            k = Trim(k)
            If k <> "" Then
                ' Duplicates are matched case-insensitively and the first spelling wins, so
                ' "AB-1", " ab-1 " and a blank line yield just one entry, "AB-1".
                If lKeys.Find(Function(m) m.ToLower = k.ToLower) Is Nothing Then
                    lKeys.Add(k)
                End If
            End If
        Next

        If lKeys.Count = 0 Then
            MsgBox(Translations.GetText("NoLicenseKeys", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim lCount As Integer = 0
        ' Removes the tip that Load placed here before results are appended.
        txtLog.Text = ""
        For Each s In lKeys
            Dim lParams As New Dictionary(Of String, String)
            lParams.Add("UserName", System.Web.HttpUtility.UrlEncode(Settings1.Login))
            lParams.Add("Key", System.Web.HttpUtility.UrlEncode(s))
            Dim lR As String = UniversalServerRequest(Log, "Account/ActivateOldKey", lParams, "String", Nothing)
            ' Only "err100" counts as activated; any reply other than the four known codes is
            ' logged as a data error.
            Select Case lR
                Case "err0"
                    txtLog.Text &= String.Format(Translations.GetText("KeyAlreadyActivated", -1), s) & vbCrLf
                Case "err1"
                    txtLog.Text &= String.Format(Translations.GetText("KeyIsInvalid", -1), s) & vbCrLf
                Case "err2"
                    txtLog.Text &= Settings1.Login & " - " & Translations.GetText("InvalidLogin", -1) & vbCrLf
                Case "err100" 'Todo bien.
                    txtLog.Text &= String.Format(Translations.GetText("KeyIsOK", -1), s) & vbCrLf
                    lCount += 1
                Case Else
                    txtLog.Text &= String.Format(Translations.GetText("KeyDataError", -1), s) & vbCrLf
            End Select
        Next
        MsgBox(Translations.GetText("ActivatedKeys", -1) & " " & lCount, MsgBoxStyle.Information)
        ' The input is cleared only after at least one success, and then all of it goes, including
        ' keys that failed; the dialog then closes with OK, so the licences window reloads its list.
        If lCount > 0 Then
            txtKeys.Text = ""
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub FrmAddKey_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Width = Me.Width * GetScalingFactor(Me)
        Me.Height = Me.Height * GetScalingFactor(Me)

        Me.Text = Translations.GetText("frmAddKeyTitle", -1)
        RadLabel1.Text = Translations.GetText("frmAddKeyIntro", -1)
        btnOK.Text = Translations.GetText("frmAddKeyButton", -1)
        txtLog.Text = Translations.GetText("frmAddKeyTip", -1)
    End Sub
End Class
End Namespace
