Imports System.ComponentModel
Imports System.Web
Imports Newtonsoft.Json

Namespace ZalveNo
Public Class frmFacebook2

    Public LastFB2Token As String
    Public LastUID As String


    Private Sub btnClose_Click(sender As Object, e As EventArgs)

        Me.Close()


    End Sub

    Private Sub frmFacebook2_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        frmFacebook2Visible = False
        Me.Dispose()

    End Sub

    Private Sub btnStartSearch_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnClose_Click_1(sender As Object, e As EventArgs)

        Me.Close()

    End Sub

    Private Sub frmFacebook2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        frmFacebook2Visible = True

        Me.Text = LCL(444)
        Label6.Text = LCL(445)

        Label8.Text = LCL(447)
        Label7.Text = LCL(448)
        TabTypeSearch.TabPages(2).Text = LCL(453)
        TabTypeSearch.TabPages(1).Text = LCL(454)
        Label9.Text = LCL(457)
        Label10.Text = LCL(458)
        Label11.Text = LCL(460)
        Label12.Text = LCL(461)
        OptionUserInfoGeneral.Text = LCL(462)
        OptionUserInfoFriends.Text = LCL(463)
        OptionUserInfoLiked.Text = LCL(464)
        OptionUserInfoGroups.Text = LCL(465)
        btnStartSearch.Text = LCL(466)
        chkOnlyWithEmail.Text = LCL(467)
        chkOnlyWithPhone.Text = LCL(468)
        b4Clear.Text = LCL(487)
        b5Clear.Text = LCL(487)
        b41.Text = LCL(469)
        b42.Text = LCL(470)
        b43.Text = LCL(471)
        b51.Text = LCL(469)
        b52.Text = LCL(470)
        b53.Text = LCL(471)
        Label5.Text = LCL(472)
        lnkLogout.Text = LCL(473)

        PictureBox2.Image = ImageList2.Images(0)

        CookiesAndUserAgent = New CookiesAndAgent


        txtLogin.Text = EESettings.FB2Login
        txtPassword.Text = EESettings.FB2Password


        LastFB2Token = EESettings.FB2Token

        PanelGeneral.Parent = Me
        PanelGeneral.Location = New Point(0, 74)


        If EESettings.Facebook2OnlyWithEmail = True Then
            chkOnlyWithEmail.Checked = True
        Else
            chkOnlyWithEmail.Checked = False
        End If


        If EESettings.Facebook2OnlyWithPhone = True Then
            chkOnlyWithPhone.Checked = True
        Else
            chkOnlyWithPhone.Checked = False
        End If


        PanelGeneral.Visible = True

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub btnStartSearch_Click(sender As Object, e As EventArgs) Handles btnStartSearch.Click

        If txtLogin.Text = "" OrElse txtPassword.Text = "" Then

            MsgBox("Please enter your Facebook login and password", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        EESettings.FB2Login = txtLogin.Text
        EESettings.FB2Password = txtPassword.Text
        EESettings.FB2Token = LastFB2Token

        If chkOnlyWithEmail.Checked = True Then
            EESettings.Facebook2OnlyWithEmail = True
        Else
            EESettings.Facebook2OnlyWithEmail = False
        End If

        If chkOnlyWithPhone.Checked = True Then
            EESettings.Facebook2OnlyWithPhone = True
        Else
            EESettings.Facebook2OnlyWithPhone = False
        End If

        'Получим токен через запрос к Facebook

        Dim CD As New CookieAwareWebClient
        Dim tUrl As String = "https://api.facebook.com/method/auth.login?format=json&email={USEREMAIL}&password={USERPASSWORD}&generate_session_cookies=1&error_detail_type=button_with_disabled&machine_id=EAnHV3r4sl0wrkMiwK8iyQUm{MILLI}&locale=en_US&client_country_code=US&fb_api_req_friendly_name=authenticate&access_token=YOUR_APP_ID%7CYOUR_APP_TOKEN"

        tUrl = Replace(tUrl, "{USEREMAIL}", Uri.EscapeDataString(txtLogin.Text))
        tUrl = Replace(tUrl, "{USERPASSWORD}", Uri.EscapeDataString(txtPassword.Text))
        tUrl = Replace(tUrl, "{MILLI}", Now.Millisecond)

        CD.UserAgent = ""
        CD.Timeout = 30000

        Dim res As String
        Dim resB() As Byte
        Dim LoginResult As _FBLoginResult

        Try

            resB = CD.DownloadData(tUrl)
            res = System.Text.Encoding.UTF8.GetString(resB)

        Catch ex As Exception

            If CD.GetWebException IsNot Nothing Then

                MsgBox(CD.GetWebException.Message)

            End If

            Exit Sub

        Finally

            CD.Dispose()

        End Try

        LoginResult = JsonConvert.DeserializeObject(Of _FBLoginResult)(res)

        If LoginResult.error_msg <> "" Then

            Dim ErrorText As String = LoginResult.error_msg

            If LoginResult.error_msg.Contains("101") Then
                ErrorText = "Create a new Facebook profile. Indicate in it that you are in the United States and your language is English."
            ElseIf LoginResult.error_msg.Contains("(1)") Then
                ErrorText = "Invalid login/password. Logout and login again in a built-in browser."
            End If

            MsgBox(ErrorText, MsgBoxStyle.Exclamation)

            Exit Sub

        End If

        If LoginResult.access_token <> "" Then
            LastFB2Token = LoginResult.access_token
            LastUID = LoginResult.uid
        Else
            MsgBox(LCL(476))
            Exit Sub
        End If


        'Дальше - читаем все из txtInput - в зависимости от того, на какой вкладке мы находимся

        Dim t As String = ""

        Select Case TabTypeSearch.SelectedTab.Tag
            Case 1
                t = txtInputScanPosts.Text
            Case 2
                t = txtGetUserInfo.Text
            Case 30
                t = txtKeywordSearch.Text
        End Select

        t = Trim(t)
        If t = "" Then Exit Sub

        Dim SplitArray() As String = Split(Replace(Replace(t, vbCrLf, vbLf), vbCr, vbLf), vbLf)

        If SplitArray IsNot Nothing Then

            If SplitArray.Count <= 0 Then Exit Sub

            If chkNewSearch.Checked = True Then
                frmMain.NewProject()
            End If

            Dim Params1 As New _Facebook2SearchParams

            Params1.FBArray = New List(Of String)
            Params1.FBArray.AddRange(SplitArray)
            Params1.FB_Token = LastFB2Token

            If chkOnlyWithEmail.Checked = True Then
                Params1.OnlyWithEmail = True
            Else
                Params1.OnlyWithEmail = False
            End If

            If chkOnlyWithPhone.Checked = True Then
                Params1.OnlyWithPhone = True
            Else
                Params1.OnlyWithPhone = False
            End If

            If chkFollowWebsites.Checked = True Then
                Params1.FollowWebsites = True
            Else
                Params1.FollowWebsites = False
            End If


            Params1.SinceDays = Val(txtLastDays.Text)
            Params1.TypeSearch = TabTypeSearch.SelectedTab.Tag


            If OptionUserInfoGeneral.Checked Then Params1.TypeSearchUser = 0
            If OptionUserInfoFriends.Checked Then Params1.TypeSearchUser = 1
            If OptionUserInfoLiked.Checked Then Params1.TypeSearchUser = 2
            If OptionUserInfoGroups.Checked Then Params1.TypeSearchUser = 3

            If TabTypeSearch.SelectedTab.Tag = 30 Then

                If OptionSearchPlaces.Checked = True Then
                    Params1.TypeSearchUser = 0
                End If

                If OptionSearchPages.Checked = True Then
                    Params1.TypeSearchUser = 1
                End If

            End If

            frmMain.StartFacebook2Search(Params1)

            Me.Owner.Close()
            Me.Close()

        End If

    End Sub

    Private Function TryLoginWithToken() As Boolean

        TryLoginWithToken = False
        Dim CD As New CookieAwareWebClient

        Dim tUrl As String = "https://graph.facebook.com/v3.1/me?fields=id,name,picture&access_token=" & LastFB2Token

        CD.UserAgent = ""
        CD.Timeout = 30000

        Dim res As String
        Dim resB() As Byte

        Dim SearchResult As _FBGetUserInfoResult

        Try

            CD.CookieContainer = CookiesAndUserAgent.GetCookiesFromURL(tUrl)
            CD.UserAgent = CookiesAndUserAgent.GetUserAgent

            CD.Headers.Add("Accept", "text/html,application/xhtml+xml,application/xml;q=0.9,image/webp,image/apng,*/*;q=0.8")
            CD.Headers.Add("Upgrade-Insecure-Requests", "1")

            resB = CD.DownloadData(tUrl)
            CD.Dispose()

            res = System.Text.Encoding.UTF8.GetString(resB)

            SearchResult = JsonConvert.DeserializeObject(Of _FBGetUserInfoResult)(res)


        Catch ex As Exception

            If CD.GetWebException IsNot Nothing Then

                MsgBox(CD.GetWebException.Message)

            End If

            Exit Function

        End Try


        LabelName.Text = SearchResult.name
        LastUID = SearchResult.id

        Dim CDImage As New CookieAwareWebClient

        Try

            CDImage.Timeout = 30000
            Dim bytes As Byte() = CDImage.DownloadData(SearchResult.picture.data.url)
            Dim img As Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(bytes))

            ImageAvatar.Image = img

        Catch ex As Exception

            If CDImage.GetWebException IsNot Nothing Then

                MsgBox(CDImage.GetWebException.Message)

            End If

            Exit Function

        End Try

        CDImage.Dispose()

        TryLoginWithToken = True

    End Function


    Private Sub lnkLogout_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkLogout.LinkClicked
        LastFB2Token = ""
        PanelGeneral.Visible = False

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("https://zalveno.example/facebook-how-to-use.htm")
    End Sub

    Private Sub b41_Click(sender As Object, e As EventArgs) Handles b41.Click

        txtInputScanPosts.Text = Clipboard.GetText()

    End Sub

    Private Sub b51_Click(sender As Object, e As EventArgs) Handles b51.Click

        txtGetUserInfo.Text = Clipboard.GetText()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub b43_Click(sender As Object, e As EventArgs) Handles b43.Click

        LoadGroupsAndPagesForScanPost()

    End Sub

    Private Sub LoadGroupsAndPagesForScanPost()

        Dim tText As String = ""

        SyncLock ListEmailsCacheV2

            For Each itm As ListEmailsCacheV2Structure In ListEmailsCacheV2

                If itm.Subitem23 = "page" Or itm.Subitem23 = "group" Then

                    Dim tItem As String = Trim(itm.Subitem0)

                    If tItem = "" Then Continue For

                    tText &= tItem & vbCrLf

                End If

            Next

        End SyncLock

        txtInputScanPosts.Text = tText

    End Sub

    Private Sub b53_Click(sender As Object, e As EventArgs) Handles b53.Click

        LoadUsersForUsersScan()

    End Sub

    Private Sub LoadUsersForUsersScan()

        Dim tText As String = ""

        SyncLock ListEmailsCacheV2

            For Each itm As ListEmailsCacheV2Structure In ListEmailsCacheV2

                If itm.Subitem23 = "user" Then

                    Dim tItem As String = Trim(itm.Subitem0)

                    If tItem = "" Then Continue For

                    tText &= tItem & vbCrLf

                End If

            Next

        End SyncLock

        txtGetUserInfo.Text = tText

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles b4Clear.Click
        txtInputScanPosts.Text = ""
    End Sub

    Private Sub b5Clear_Click(sender As Object, e As EventArgs) Handles b5Clear.Click
        txtGetUserInfo.Text = ""
    End Sub

    Private Sub PanelGeneral_Paint(sender As Object, e As PaintEventArgs) Handles PanelGeneral.Paint

    End Sub

    Private Sub LinkLabel3_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("https://findmyfbid.in/")
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button2.Click

        'Дальше мы должны загрузить все Id групп, в которых мы состоим, и вствить в поле группы ввода

        Dim CD As New CookieAwareWebClient
        Dim tUrl As String = "https://graph.facebook.com/v2.2/me/groups?fields=id&access_token=" & LastFB2Token

        CD.UserAgent = ""
        CD.Timeout = 30000

        Dim res As String
        Dim resB() As Byte
        Dim Groups As _FBPages

        Try

            resB = CD.DownloadData(tUrl)
            res = System.Text.Encoding.UTF8.GetString(resB)

        Catch ex As Exception

            If CD.GetWebException IsNot Nothing Then

                MsgBox(CD.GetWebException.Message)

            End If

            Exit Sub

        Finally

            CD.Dispose()

        End Try

        Groups = JsonConvert.DeserializeObject(Of _FBPages)(res)

        txtInputScanPosts.Text = ""

        For Each P As _FBPagesData In Groups.data

            If TabTypeSearch.SelectedTab.Tag = 1 Then 'posts
                txtInputScanPosts.Text &= P.id & vbCrLf
            End If

        Next


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        txtGetUserInfo.Text = LastUID

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("https://zalveno.example/extract-emails-from-facebook.htm")
    End Sub
End Class
End Namespace
