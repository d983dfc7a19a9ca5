Imports System.ComponentModel
Imports Newtonsoft.Json
Imports System.IO.Compression


Namespace ZalveNo
Public Class frmFBExtractSettings

    Private Sub frmFBExtractSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Facebook Login"


        cmbFBMode.Items.Add("Slow & Safe Mode (default)")
        cmbFBMode.Items.Add("Fast (account may be banned)")

        Label1.Text = LCL(335)
        cmbDepth.Items.Clear()
        cmbDepth.Items.Add(LCL(336))
        cmbDepth.Items.Add(LCL(337))
        Label6.Text = LCL(338)
        label8.Text = LCL(339)

        txtLogin.Text = EESettings.FB2Login
        txtPassword.Text = EESettings.FB2Password

        cmbDepth.SelectedIndex = EESettings.FBLastCombo
        txtDepth.Text = EESettings.FBMaxDepth
        txtMaximumURLs.Text = EESettings.FBMaxURLs

        chkFollowExternal.Text = LCL(403)
        chkCollectPersonalInfo.Text = LCL(404)
        chkCollectPersonalInfo.Checked = EESettings.FBCollectUiD
        chkFollowExternal.Checked = EESettings.FBExternal
        If EESettings.FBFollowMethod = 0 Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If
        CheckBox2.Checked = EESettings.FBFollowAboutURLs
        CheckBox3.Checked = EESettings.FBFollowPageURLs
        CheckBox4.Checked = EESettings.FBFollowGroupURLs
        RadioButton1.Text = LCL(406)
        RadioButton2.Text = LCL(407)
        CheckBox2.Text = LCL(408)
        CheckBox3.Text = LCL(409)
        CheckBox4.Text = LCL(410)


        chkOnlyWithEmail.Text = LCL(467)
        chkOnlyWithPhone.Text = LCL(468)

        Label2.Text = LCL(447)
        Label3.Text = LCL(448)

        cmbFBMode.SelectedIndex = EESettings.FBExtractMode

        chkFBFollowWork.Checked = EESettings.FBFollowWork
        chkFBFollowPosts.Checked = EESettings.FBFollowPosts

        chkFollowWebsites.Checked = CBool(EESettings.FBFollowWebsites)

    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click

        Me.Close()

    End Sub

    Private Sub frmFBExtractSettings_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing

        Me.Dispose()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub chkFollowExternal_CheckedChanged(sender As Object, e As EventArgs) Handles chkFollowExternal.CheckedChanged
        If chkFollowExternal.Checked Then
            cmbDepth.Enabled = True
            txtDepth.Enabled = (cmbDepth.SelectedIndex <> 0)
            txtMaximumURLs.Enabled = True
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            CheckBox2.Enabled = True
            CheckBox3.Enabled = True
            CheckBox4.Enabled = True
        Else
            cmbDepth.Enabled = False
            txtDepth.Enabled = False
            txtMaximumURLs.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            CheckBox2.Enabled = False
            CheckBox3.Enabled = False
            CheckBox4.Enabled = False
        End If
    End Sub

    Private Sub cmbDepth_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmbDepth.SelectedIndexChanged
        Select Case cmbDepth.SelectedIndex
            Case 0
                txtDepth.Enabled = False
                txtDepth.Text = 0
            Case 1
                txtDepth.Enabled = True
                txtDepth.Text = 3
        End Select
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

    End Sub

    Private Sub TxtDelay_TextChanged(sender As Object, e As EventArgs)

    End Sub


    Private Async Function BtnLogin_ClickAsync(sender As Object, e As EventArgs) As Task Handles btnLogin.Click

        If InStr(txtLogin.Text, "@", vbTextCompare) = 0 = True Then
            MsgBox(LCL(474))
            Exit Function
        End If

        If txtPassword.Text = "" Then
            MsgBox(LCL(475))
            Exit Function
        End If

        EESettings.FB2Login = txtLogin.Text
        EESettings.FB2Password = txtPassword.Text

        EESettings.FBExtractMode = cmbFBMode.SelectedIndex

        EESettings.FBFollowWork = chkFBFollowWork.Checked
        EESettings.FBFollowPosts = chkFBFollowPosts.Checked
        EESettings.FBFollowWebsites = CInt(chkFollowWebsites.Checked)

        EESettings.FBLastCombo = cmbDepth.SelectedIndex
        EESettings.FBMaxDepth = txtDepth.Text
        EESettings.FBMaxURLs = txtMaximumURLs.Text
        EESettings.FBCollectUiD = chkCollectPersonalInfo.Checked
        EESettings.FBExternal = chkFollowExternal.Checked
        EESettings.FBFollowMethod = If(RadioButton1.Checked, 0, 1)
        EESettings.FBFollowAboutURLs = CheckBox2.Checked
        EESettings.FBFollowPageURLs = CheckBox3.Checked
        EESettings.FBFollowGroupURLs = CheckBox4.Checked

        Dim wc As New CookieAwareWebClient

        Dim sLogin As String = "https://api.facebook.com/method/auth.login?format=json&email={USEREMAIL}&password={USERPASSWORD}&generate_session_cookies=1&error_detail_type=button_with_disabled&machine_id=EAnHV3r4sl0wrkMiwK8iyQUm{MILLI}&locale=en_US&client_country_code=US&fb_api_req_friendly_name=authenticate&access_token=YOUR_APP_ID%7CYOUR_APP_SECRET"

        sLogin = Replace(sLogin, "{USEREMAIL}", Uri.EscapeDataString(txtLogin.Text))
        sLogin = Replace(sLogin, "{USERPASSWORD}", Uri.EscapeDataString(txtPassword.Text))
        sLogin = Replace(sLogin, "{MILLI}", Now.Millisecond)

        wc.UserAgent = ""
        wc.Timeout = 30000

        Dim result As String
        Dim bytdownload As Byte()


        Try

            bytdownload = Await Task.Run(Function() wc.DownloadData(sLogin))
            result = System.Text.Encoding.UTF8.GetString(bytdownload)

        Catch ex As Exception

            If Not wc.GetWebException Is Nothing Then
                MsgBox(wc.GetWebException.Message)
            End If

            Exit Function

        Finally

            wc.Dispose()

        End Try


        Dim jRes As _FBLoginResult = JsonConvert.DeserializeObject(Of _FBLoginResult)(result)

        If jRes.error_msg <> "" Then
            Label4.Text = jRes.error_msg
            If jRes.error_msg.Contains("101") Then
                Label4.Text = "Create a new Facebook profile. Indicate in it that you are in the United States and your language is English."
                Exit Function
            ElseIf jRes.error_msg.Contains("(1)") Then
                Label4.Text = "Invalid login/password. Logout and login again in a built-in browser."
                Exit Function
            Else
                Exit Function
            End If
        Else
            If jRes.access_token <> "" Then
                EESettings.FB2Token = jRes.access_token
            Else
                Label4.Text = LCL(476)
                Exit Function
            End If
        End If

        If Await frmFacebook.DoExtraction(chkNewSearch.Checked,
                                          chkOnlyWithEmail.Checked,
                                          chkOnlyWithPhone.Checked) Then
            Me.Close()
        End If

    End Function

End Class
End Namespace
