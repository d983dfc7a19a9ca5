Imports System.IO.Compression
Imports System.Threading
Imports System.Data
Imports System.Data.SqlClient
Imports HtmlAgilityPack
Imports CefSharp
Imports Newtonsoft.Json
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Web.HttpUtility
Imports System.Net
Imports System.Runtime.Serialization.Formatters.Binary
Imports Telerik.WinControls.UI
Imports System.ComponentModel.DataAnnotations

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Async Sub StartFacebook2Search2(ByVal FBParams As _Facebook2SearchParams)
        FileNowProcessing = True
        For Each ffid In FBParams.FBArray

            If EESettings.FBExtractMode = 0 Then
                Thread.Sleep(GetRandom(1000, 2000))

            End If


            Dim nextPageURL As String = ""
            Dim mainURL As String
            Dim GUID As String = ""
            Dim TotalRec As Integer = 0
            Dim pageNumber As Integer = 0
            Dim wcResp As Byte()

            If Trim(ffid) = "" Then
                UpdateListQueuebyGUIDSub(GUID, 1, "OK", "", "", "", TotalRec, "")
                Continue For
            End If
            GUID = GetGUID()

            Using wc = New CookieAwareWebClient

                Select Case FBParams.TypeSearch
                    Case 0
                        AddListQueueSub("Facebook Group Members: """ & ffid & """", 0, TOQ_Types.TypeFBStart, GUID)
                        mainURL = "https://graph.facebook.com/v2.6/" & ffid & "/members?fields=name,gender,birthday,email,location,mobile_phone&limit=500&access_token=" & FBParams.FB_Token

                    Case 1
                        AddListQueueSub("Facebook Scan Posts: """ & ffid & """", 0, TOQ_Types.TypeFBStart, GUID)
                        mainURL = "https://graph.facebook.com/v2.6/" & ffid & "/posts?fields=message,shares,comments.summary(true).limit(0)&limit=100&access_token=" & FBParams.FB_Token

                    Case 2
                        Select Case FBParams.TypeSearchUser
                            Case 0
                                AddListQueueSub("Facebook Get User General Info: """ & ffid & """", 0, TOQ_Types.TypeFBStart, GUID)
                                mainURL = "https://graph.facebook.com/v2.2/" & ffid & "?fields=name,gender,birthday,email,location,mobile_phone,website,username,work&access_token=" & FBParams.FB_Token

                            Case 1
                                AddListQueueSub("Facebook Get User Friends: """ & ffid & """", 0, TOQ_Types.TypeFBStart, GUID)
                                mainURL = "https://graph.facebook.com/v2.6/" & ffid & "/friends?limit=500&fields=id,name,gender,birthday,email,location,mobile_phone,website,username,work&access_token=" & FBParams.FB_Token


                            Case 2
                                AddListQueueSub("Facebook Get User Page Liked: """ & ffid & """", 0, TOQ_Types.TypeFBStart, GUID)
                                mainURL = "https://graph.facebook.com/v2.6/" & ffid & "/likes?limit=500&fields=id,name,fan_count&access_token=" & FBParams.FB_Token

                            Case 3
                                AddListQueueSub("Facebook Get User Group Joined: """ & ffid & """", 0, TOQ_Types.TypeFBStart, GUID)
                                mainURL = "https://graph.facebook.com/v2.2/" & ffid & "/groups?limit=500&fields=id,name,privacy,members.limit(0).summary(true)&access_token=" & FBParams.FB_Token

                        End Select

                    Case 3
                        AddListQueueSub("Facebook Page Shares: """ & ffid & """", 0, TOQ_Types.TypeFBStart, GUID)
                        mainURL = "https://graph.facebook.com/v2.2/" & ffid & "/posts?fields=id&access_token=" & FBParams.FB_Token

                    Case 30
                        Select Case FBParams.TypeSearchUser
                            Case 0
                                AddListQueueSub("Facebook Search Places: """ & ffid & """", 0, TOQ_Types.TypeFBStart, GUID)
                                mainURL = "https://graph.facebook.com/v2.2/search?type=place&q=" & System.Uri.EscapeDataString(ffid) & "&limit=500&fields=name,email,phone,website,single_line_address&access_token=" & FBParams.FB_Token

                            Case 1

                        End Select

                    Case Else

                End Select

                Dim LastNamesList As String = ""

                Do
                    If StopButtonPressed Then
                        Exit For
                    End If

                    If nextPageURL <> "" Then
                        mainURL = nextPageURL
                    End If


                    wc.CookieContainer = CookiesAndUserAgent.GetCookiesFromURL(mainURL)
                    wc.UserAgent = CookiesAndUserAgent.GetUserAgent

                    wc.Headers.Add("Accept", "text/html,application/xhtml+xml,application/xml;q=0.9,image/webp,image/apng,*/*;q=0.8")
                    wc.Headers.Add("Upgrade-Insecure-Requests", "1")
                    wc.Timeout = 30000

                    Dim JSONResponse As String

                    Do
                        pageNumber += 1
                        Try

                            wcResp = wc.DownloadData(mainURL)
                            JSONResponse = System.Text.Encoding.UTF8.GetString(wcResp)

                            Exit Do
                        Catch ex As Exception
                            If pageNumber = 1 AndAlso FBParams.TypeSearch = 1 Then
                                mainURL = Replace(mainURL, "/posts", "/feed")
                                Continue Do
                            End If
                            If wc.GetWebException IsNot Nothing Then
                                AddListQueueSub(wc.GetWebException.Message & " FB ID: " & ffid, 0, TOQ_Types.TypeFBStart, GetGUID)
                                UpdateListQueuebyGUIDSub(GUID, 1, "OK", "", "", "", TotalRec, "")
                                Continue For
                            Else
                                Exit Do
                            End If

                        End Try
                    Loop

                    If JSONResponse Is Nothing Then
                        Exit For

                    End If

                    Dim curRes2016 As _FBPages = JsonConvert.DeserializeObject(Of _FBPages)(JSONResponse)
                    If curRes2016.email Is Nothing Then
                        curRes2016.email = ""
                    End If

                    If FBParams.TypeSearch = 1 Then
                        For Each element In curRes2016.data
                            Dim tempComments As String = ""
                            element.email = GetEmails(element.message)
                            element.phone = GetPhone(element.message)
                            Dim phones As String = ""
                            If element.email = "" AndAlso element.comments IsNot Nothing AndAlso element.comments.data IsNot Nothing Then
                                For Each comm In element.comments.data
                                    tempComments &= " " & comm.message

                                Next

                                element.email = GetEmails(tempComments)

                            End If

                            If element.phone = "" AndAlso element.comments IsNot Nothing AndAlso element.comments.data IsNot Nothing Then
                                For Each comm In element.comments.data
                                    phones &= " " & comm.message

                                Next

                                element.phone = GetPhone(phones)

                            End If

                        Next

                    End If

                    If FBParams.TypeSearch = 3 AndAlso curRes2016 IsNot Nothing Then

                        For Each p As _FBPagesData In curRes2016.data
                            If StopButtonPressed Then
                                GoTo EndProcessing

                            End If

                            Dim commentsURL As String = "https://graph.facebook.com/v3.2/" & p.id & "?fields=comments&access_token=" & FBParams.FB_Token

                            Try


                                Dim wcRespComments As Byte() = wc.DownloadData(commentsURL)
                                Dim JSONResponseComments As String = System.Text.Encoding.UTF8.GetString(wcRespComments)
                                If JSONResponseComments = "" Then
                                    Continue For
                                End If
                                Dim curRes2016Comments As _FBPages = JsonConvert.DeserializeObject(Of _FBPages)(JSONResponseComments)
                                If curRes2016Comments Is Nothing OrElse curRes2016Comments.comments Is Nothing Then
                                    Continue For
                                End If

                                For Each pageComments In curRes2016Comments.comments.data
                                    If StopButtonPressed Then
                                        GoTo EndProcessing

                                    End If

                                    Dim postURLComments As String = "https://graph.facebook.com/v2.2/" & pageComments.from.id & "?fields=name,gender,birthday,email,location,mobile_phone,website,username,work&access_token=" & FBParams.FB_Token

                                    Try
                                        Dim wcRespCommentsPrs As Byte() = wc.DownloadData(postURLComments)
                                        Dim JSONResponseCommentsPrs As String = System.Text.Encoding.UTF8.GetString(wcRespCommentsPrs)
                                        If JSONResponseCommentsPrs = "" Then
                                            Continue For
                                        End If
                                        Dim curResCommentsPrs As _FBPages = JsonConvert.DeserializeObject(Of _FBPages)(JSONResponseCommentsPrs)
                                        If curResCommentsPrs Is Nothing Then
                                            Continue For
                                        End If

                                        Dim FCC As New _FacebookContact2

                                        FCC.id = curResCommentsPrs.id
                                        FCC.name = curResCommentsPrs.name
                                        FCC.gender = curResCommentsPrs.gender
                                        FCC.birthday = curResCommentsPrs.birthday
                                        FCC.email = curResCommentsPrs.email
                                        If curResCommentsPrs.location IsNot Nothing Then
                                            FCC.address = curResCommentsPrs.location.name
                                        End If
                                        FCC.phone = curResCommentsPrs.mobile_phone
                                        FCC.comments = pageComments.message
                                        FCC.website = curResCommentsPrs.website
                                        FCC.username = curResCommentsPrs.username
                                        If curResCommentsPrs.work IsNot Nothing AndAlso curResCommentsPrs.work.Count > 0 Then
                                            FCC.work = ""
                                            If curResCommentsPrs.work.First.employer IsNot Nothing AndAlso curResCommentsPrs.work.First.employer.name <> "" Then
                                                FCC.work &= curResCommentsPrs.work.First.employer.name

                                            End If

                                            If curResCommentsPrs.work.First.position IsNot Nothing Then
                                                FCC.work &= ", " & curResCommentsPrs.work.First.position.name

                                            End If

                                            If curResCommentsPrs.work.First.location IsNot Nothing AndAlso curResCommentsPrs.work.First.location.name <> "" Then
                                                FCC.work &= "," & curResCommentsPrs.work.First.location.name

                                            End If

                                        End If

                                        Dim newRes As sSearchEmailsResult = Nothing

                                        If FBParams.OnlyWithEmail = False And FBParams.OnlyWithPhone = False Then
                                            newRes = Await AddListFacebook2Sub(FCC)

                                        Else
                                            If FBParams.OnlyWithEmail AndAlso FCC.email <> "" Then
                                                newRes = Await AddListFacebook2Sub(FCC)

                                            End If

                                            If FBParams.OnlyWithPhone AndAlso FCC.phone <> "" Then
                                                newRes = Await AddListFacebook2Sub(FCC)

                                            End If

                                        End If

                                        TotalRec += newRes.TotalTwitter

                                        Await DoListEmailsUpdate(0)

                                    Catch ex As Exception
                                        If wc.GetWebException IsNot Nothing Then
                                            AddListQueueSub(wc.GetWebException.Message & " FB ID: " & pageComments.from.id, 0, TOQ_Types.TypeFBStart, GetGUID)
                                        End If

                                    End Try

                                Next

                            Catch ex As Exception
                                If wc.GetWebException IsNot Nothing Then
                                    AddListQueueSub(wc.GetWebException.Message & " FB ID: " & p.id, 0, TOQ_Types.TypeFBStart, GetGUID)
                                End If
                            End Try

                        Next

                    End If

                    curRes2016.keyword = ffid

                    curRes2016.OnlyWithEmail = FBParams.OnlyWithEmail
                    curRes2016.OnlyWithPhone = FBParams.OnlyWithPhone
                    curRes2016.OnlyOpenedGroups = FBParams.OnlyOpenedGroups

                    curRes2016.TypeSearchUser = FBParams.TypeSearchUser

                    If curRes2016 IsNot Nothing AndAlso FBParams.TypeSearch = 2 AndAlso curRes2016.TypeSearchUser = 0 AndAlso curRes2016.email = "" Then
                        If EESettings.FBFollowPosts = True Then
                            Dim GetpageURL As String
                            Dim respPosts As String

                            GetpageURL = "https://graph.facebook.com/v2.2/" & curRes2016.keyword & "/posts?limit=500&access_token=" & FBParams.FB_Token

                            Try
                                Dim wcRespGetPosts As Byte() = wc.DownloadData(GetpageURL)
                                respPosts = System.Text.Encoding.UTF8.GetString(wcRespGetPosts)
                                respPosts = RegEx.Unescape(respPosts)

                                If respPosts <> "" Then
                                    If respPosts.Contains("@") Then

                                        curRes2016.email = GetEmails(respPosts)

                                        If curRes2016.mobile_phone = "" Then
                                            curRes2016.mobile_phone = GetPhone(respPosts)

                                        End If

                                    End If

                                End If

                            Catch
                            End Try

                        End If

                        If EESettings.FBFollowWebsites <> 0 Then
                            Dim respWebsites As String
                            Try
                                If curRes2016.email = "" AndAlso curRes2016.website <> "" Then
                                    Dim websiteUrl As String = curRes2016.website
                                    If Not websiteUrl.ToLower.StartsWith("http") Then
                                        websiteUrl = "http://" & websiteUrl
                                    End If
                                    Dim wcRespWebsite As Byte() = wc.DownloadData(websiteUrl)

                                    respWebsites = System.Text.Encoding.UTF8.GetString(wcRespWebsite)

                                    If respWebsites <> "" Then
                                        curRes2016.email = GetEmails(respWebsites)

                                        If curRes2016.mobile_phone = "" Then
                                            curRes2016.mobile_phone = GetPhone(respWebsites)

                                        End If

                                    End If
                                End If

                            Catch
                            End Try

                        End If

                    End If


                    If curRes2016 IsNot Nothing AndAlso FBParams.TypeSearch = 30 AndAlso curRes2016.TypeSearchUser = 0 AndAlso curRes2016.email = "" Then
                        'search places emails
                        If FBParams.FollowWebsites = True Then
                            Try
                                If curRes2016.data IsNot Nothing AndAlso curRes2016.data.Count > 0 Then
                                    For Each itemPage In curRes2016.data
                                        Try
                                            If itemPage.email = "" AndAlso itemPage.website <> "" Then
                                                Dim website1 As String = itemPage.website
                                                If Not website1.ToLower.StartsWith("http") Then
                                                    website1 = "http://" & website1

                                                End If
                                                If Not CheckSeen(website1) Then
                                                    Dim optMain As _GlobalRules

                                                    optMain.MaxDepth = 0
                                                    optMain.MaxLinks = -1

                                                    Dim GUID1 As String = GetGUID()
                                                    SyncLock TOQ
                                                        TOQ.Add(New sToq(website1, 0, TOQ_Types.TypeSEExternal, GUID1, 1, ffid, sToqMainType.TypeFacebook, optMain, Nothing))
                                                    End SyncLock

                                                    AddListQueueSub(website1, 0, TOQ_Types.TypeSEExternal, GUID1)

                                                    DomainsCheck(0, website1, Nothing, 0, False)

                                                End If

                                            End If
                                        Catch
                                        End Try
                                    Next
                                End If
                            Catch
                            End Try

                        End If
                    End If

                    If EESettings.FBFollowWork AndAlso curRes2016.email = "" AndAlso curRes2016.work IsNot Nothing AndAlso curRes2016.work.Count > 0 AndAlso curRes2016.work.First.employer IsNot Nothing AndAlso curRes2016.work.First.employer.id <> "" Then
                        Dim GetpageURL As String
                        Dim respPosts As String

                        GetpageURL = "https://graph.facebook.com/v2.2/" & curRes2016.work.First.employer.id & "?fields=about,emails,phone,website&access_token=" & FBParams.FB_Token

                        Try
                            Dim wcRespGetPosts As Byte() = wc.DownloadData(GetpageURL)
                            respPosts = System.Text.Encoding.UTF8.GetString(wcRespGetPosts)
                            respPosts = RegEx.Unescape(respPosts)

                            If respPosts <> "" Then
                                If respPosts.Contains("@") Then

                                    curRes2016.email = GetEmails(respPosts)

                                    If curRes2016.mobile_phone = "" Then
                                        curRes2016.mobile_phone = GetPhone(respPosts)

                                    End If

                                End If

                            End If

                        Catch
                        End Try
                    End If

                    Dim KeywordTotalUsersFounded As Integer = 0

                    Try
                        KeywordTotalUsersFounded = Await ParseFBResult(curRes2016, FBParams.TypeSearch)

                    Catch ex As Exception
                        AddListQueueSub(ex.Message & " FB ID: " & ffid, 0, TOQ_Types.TypeFBStart, GetGUID)

                    End Try

                    TotalRec += KeywordTotalUsersFounded

                    Await DoListEmailsUpdate(100)

                    If curRes2016.data IsNot Nothing AndAlso curRes2016.data.Count > 0 Then

                        Dim listNames As String = GetListOfNamesFromResData(curRes2016.data)

                        If listNames <> "" Then
                            If listNames = LastNamesList Then
                                Continue For
                            Else
                                LastNamesList = listNames

                            End If

                        End If

                    End If

                    If curRes2016.paging IsNot Nothing Then
                        If curRes2016.paging.next <> "" Then
                            nextPageURL = curRes2016.paging.next
                            Continue Do
                        Else
                            nextPageURL = ""

                        End If

                    End If

                    UpdateListQueuebyGUIDSub(GUID, -1, "", "", "", "", TotalRec, "")

                    Exit Do
                Loop
            End Using
            UpdateListQueuebyGUIDSub(GUID, 1, "OK", "", "", "", TotalRec, "")


        Next

EndProcessing:
        FileNowProcessing = False
        EnableDisable(True)
        RS.FormStatus1Text = LCL(154)
        PartialUpdate = False


    End Sub


End Class
End Namespace
