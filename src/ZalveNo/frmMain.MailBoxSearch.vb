Imports Chilkat

Namespace ZalveNo
Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Builds one _FacebookContact2 record per result and passes each to AddListFacebook2Sub, which
    ''' returns the counts that are summed here. There are two paths. A user search with
    ''' TypeSearchUser 0 maps the single profile held in FBResult itself. Every other combination
    ''' maps each item of FBResult.data. The function returns the total of TotalTwitter from every
    ''' add call.
    ''' </summary>
    Private Async Function ParseFBResult(ByVal FBResult As _FBPages, TypeSearch As _TypeFacebookContact2) As Task(Of Integer)

        ' Holds what the AddListFacebook2Sub call for the current record returned; in the loop it
        ' is emptied for each item, so an item that is not added counts nothing.
        Dim Result1 As sSearchEmailsResult

        ' The non-short-circuit And evaluates both operands. Neither operand has side effects, so
        ' the outcome is the same as with AndAlso.
        If TypeSearch = _TypeFacebookContact2.TypeUser And FBResult.TypeSearchUser = 0 Then
            Dim fbobject As New _FacebookContact2

            fbobject.id = FBResult.id
            fbobject.name = FBResult.name
            fbobject.gender = FBResult.gender
            fbobject.birthday = FBResult.birthday
            fbobject.email = FBResult.email
            If FBResult.location IsNot Nothing Then
                fbobject.address = FBResult.location.name
            End If
            fbobject.phone = FBResult.mobile_phone
            fbobject.website = FBResult.website
            fbobject.username = FBResult.username


            ' Only the first work entry is used. With employer E, position P and location L the
            ' field becomes "E, P,L". Position uses a comma and space but location uses a bare
            ' comma. If there is no employer but there is a position, the text starts with ", ".
            If FBResult.work IsNot Nothing AndAlso FBResult.work.Count > 0 Then
                fbobject.work = ""
                If FBResult.work.First.employer IsNot Nothing AndAlso FBResult.work.First.employer.name <> "" Then
                    fbobject.work += FBResult.work.First.employer.name
                End If
                If FBResult.work.First.position IsNot Nothing Then
                    ' Unlike the employer and location checks, the position name is appended
                    ' without testing it for an empty string.
                    fbobject.work += ", " & FBResult.work.First.position.name
                End If
                If FBResult.work.First.location IsNot Nothing AndAlso FBResult.work.First.location.name <> "" Then
                    fbobject.work += "," & FBResult.work.First.location.name
                End If
            End If

            ' When the profile has no website, a profile URL is built instead. The username is
            ' preferred, and the id is used only when the username is empty.
            If fbobject.website = "" Then
                If fbobject.username = "" Then
                    fbobject.website = "https://www.facebook.com/" & fbobject.id
                Else
                    fbobject.website = "https://www.facebook.com/" & fbobject.username
                End If
            End If

            ' With neither filter set, every record is added. Otherwise a record is added, once,
            ' only if it has a field that a filter requires.
            If FBResult.OnlyWithEmail = False And FBResult.OnlyWithPhone = False Then
                Result1 = Await AddListFacebook2Sub(fbobject)
            Else
                If FBResult.OnlyWithEmail Then
                    If fbobject.email <> "" Then
                        Result1 = Await AddListFacebook2Sub(fbobject)
                    End If
                End If
                If FBResult.OnlyWithPhone AndAlso Not (FBResult.OnlyWithEmail AndAlso fbobject.email <> "") Then
                    If fbobject.phone <> "" Then
                        Result1 = Await AddListFacebook2Sub(fbobject)
                    End If
                End If
            End If
            ' This path returns only TotalTwitter. It does not add into the SER totals the way the
            ' loop path below does.
            Return Result1.TotalTwitter
        Else
            Dim Total1 As Integer
            ' Each item gets a fresh record, so no fields carry over from the previous item.
            For Each FBData In FBResult.data
                Dim FacebookContact As New _FacebookContact2
                Result1 = New sSearchEmailsResult
                ' The search type is stored on every record, including on paths where no other
                ' field is filled in.
                FacebookContact.type = TypeSearch

                Select Case TypeSearch

                    'NEW PAGE TAG
                    Case _TypeFacebookContact2.TypePage

                        FacebookContact.id = FBData.id
                        FacebookContact.name = FBData.name
                        FacebookContact.gender = FBData.gender
                        FacebookContact.birthday = FBData.birthday
                        ' A missing email is stored as an empty string, which is the value the
                        ' OnlyWithEmail check below compares against.
                        If FBData.email IsNot Nothing Then
                            FacebookContact.email = FBData.email
                        Else
                            FacebookContact.email = ""
                        End If
                        If FBData.location IsNot Nothing Then
                            FacebookContact.address = FBData.location.name
                        End If
                        FacebookContact.phone = FBData.mobile_phone

                    'NEW GROUP TAG
                    Case _TypeFacebookContact2.TypeGroup

                        FacebookContact.id = FBData.id
                        FacebookContact.content = FBData.message
                        FacebookContact.name = FBData.name
                        ' The shares, comments and likes counts are copied only when their
                        ' sub-objects exist. Otherwise those fields keep their default values.
                        If FBData.shares IsNot Nothing Then
                            FacebookContact.shares = FBData.shares.count
                        End If
                        If FBData.comments IsNot Nothing Then
                            FacebookContact.comments = FBData.comments.count
                        End If
                        If FBData.likes IsNot Nothing Then
                            FacebookContact.memberslikes = FBData.likes.count
                        End If


                        If FBData.email IsNot Nothing Then
                            FacebookContact.email = FBData.email
                        Else
                            FacebookContact.email = ""
                        End If

                    'NEW USER TAG
                    Case _TypeFacebookContact2.TypeUser
                        ' TypeSearchUser picks the field mapping for user searches. Values other
                        ' than 1, 2 and 3 fill in nothing beyond the type.
                        Select Case FBResult.TypeSearchUser
                            Case 1
                                FacebookContact.id = FBData.id
                                FacebookContact.name = FBData.name
                                FacebookContact.gender = FBData.gender
                                FacebookContact.birthday = FBData.birthday
                                If FBData.email IsNot Nothing Then
                                    FacebookContact.email = FBData.email
                                Else
                                    FacebookContact.email = ""
                                End If
                                If FBData.location IsNot Nothing Then
                                    FacebookContact.address = FBData.location.name
                                End If
                                FacebookContact.phone = FBData.mobile_phone
                            Case 2
                                FacebookContact.id = FBData.id
                                FacebookContact.name = FBData.name
                                If FBData.email IsNot Nothing Then
                                    FacebookContact.email = FBData.email
                                Else
                                    FacebookContact.email = ""
                                End If
                                ' For this mode the fan count is stored in the same memberslikes
                                ' field that other modes use for likes or member totals.
                                FacebookContact.memberslikes = FBData.fan_count

                            Case 3
                                FacebookContact.name = FBData.name
                                FacebookContact.id = FBData.id

                                If FBData.email IsNot Nothing Then
                                    FacebookContact.email = FBData.email
                                Else
                                    FacebookContact.email = ""
                                End If

                                ' Both members and its summary are checked, because total_count is
                                ' read from the nested summary.
                                If FBData.members IsNot Nothing AndAlso FBData.members.summary IsNot Nothing Then
                                    FacebookContact.memberslikes = FBData.members.summary.total_count
                                End If

                                ' The privacy value is stored as the availability field.
                                FacebookContact.availability = FBData.privacy


                        End Select

                    'NEW PLACE TAG
                    Case 30
                        ' Only TypeSearchUser 0 fills in fields here. Any other value leaves the
                        ' record holding just its type.
                        Select Case FBResult.TypeSearchUser

                            Case 0

                                FacebookContact.id = FBData.id
                                FacebookContact.name = FBData.name
                                If FBData.email IsNot Nothing Then
                                    FacebookContact.email = FBData.email
                                Else
                                    FacebookContact.email = ""
                                End If
                                ' This branch reads the single-line address, website and phone
                                ' fields instead of location and mobile_phone.
                                FacebookContact.address = FBData.single_line_address
                                FacebookContact.website = FBData.website
                                FacebookContact.phone = FBData.phone

                        End Select

                    ' No fields are mapped for posts, so the record reaches the filter below with
                    ' only its type set.
                    Case _TypeFacebookContact2.TypePost

                End Select

                ' This applies the same email and phone filter as the single-profile path, record
                ' by record.
                If FBResult.OnlyWithEmail = False And FBResult.OnlyWithPhone = False Then
                    Result1 = Await AddListFacebook2Sub(FacebookContact)
                Else
                    If FBResult.OnlyWithEmail Then
                        If FacebookContact.email <> "" Then
                            Result1 = Await AddListFacebook2Sub(FacebookContact)
                        End If
                    End If
                    If FBResult.OnlyWithPhone AndAlso Not (FBResult.OnlyWithEmail AndAlso FacebookContact.email <> "") Then
                        If FacebookContact.phone <> "" Then
                            Result1 = Await AddListFacebook2Sub(FacebookContact)
                        End If
                    End If
                End If


                ' The per-call counts are added into the shared SER totals. StartMailBoxSearch
                ' also sums those totals for its progress display.
                SER.TotalCustoms += Result1.TotalCustoms
                SER.TotalEmails += Result1.TotalEmails
                SER.TotalPhones += Result1.TotalPhones
                SER.TotalSkypes += Result1.TotalSkypes
                ' The TotalTwitter counts are kept in a local running total and returned once all
                ' items are processed.
                Total1 += Result1.TotalTwitter

            Next

            Return Total1
        End If
    End Function

    ''' <summary>
    ''' Reads a mailbox over POP3 (cmbProtocol 1) or IMAP (cmbProtocol 0), fetching one message at a
    ''' time. It adds the sender and each To recipient through ListviewAddItemMailBoxSub and, unless
    ''' only headers are wanted, passes the body to SearchEmails. The RS progress fields are
    ''' refreshed after each message. Any other protocol value skips straight to the closing steps
    ''' after the Try block. Those steps re-enable the controls and reset the status on every path,
    ''' including early exits and exceptions.
    ''' </summary>
    Public Async Sub StartMailBoxSearch(MailBoxSearchData As _MailBoxSearchData)

        'DEFINED HERE AND NOT USING GLOBAL VARIABLE
        Dim CurrentIndex, TotalRows As Long
        ' This loop index is also used to report progress as index1 + 1.
        Dim index1 As Integer

        'DEFINE HERE AND NOT USING GLOBAL VARIABLE
        Dim GlobalRules As New _GlobalRules

        Try

            ' The same rules object is passed to every SearchEmails call below, so both limits are
            ' set once before any message is read.
            GlobalRules.MaxDepth = -1
            GlobalRules.MaxLinks = -1


            Select Case MailBoxSearchData.cmbProtocol

                Case 1 'POP3
                    Dim mailman1 As MailMan
                    Dim popUidls As StringArray

                    mailman1 = New MailMan
                    mailman1.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")

                    ' cmbSecurity maps as follows: 0 means no TLS, 1 means PopSsl only, and 2 means
                    ' StartTLS only. Any other value leaves the MailMan defaults unchanged.
                    Select Case MailBoxSearchData.cmbSecurity
                        Case 0
                            mailman1.PopSsl = False
                            mailman1.StartTLS = False
                        Case 1
                            mailman1.PopSsl = True
                            mailman1.StartTLS = False
                        Case 2
                            mailman1.PopSsl = False
                            mailman1.StartTLS = True
                    End Select

                    ' Val reads only the leading digits, so "995x" gives 995, and text with no
                    ' leading digits gives port 0.
                    mailman1.MailPort = Val(MailBoxSearchData.txtPort)
                    mailman1.MailHost = MailBoxSearchData.txtServer
                    mailman1.PopUsername = MailBoxSearchData.txtLogin
                    mailman1.PopPassword = MailBoxSearchData.txtPassword

                    popUidls = New StringArray
                    ' GetUidls is the first call that contacts the server. A Nothing result is
                    ' treated as a failed connection or login and reported with message LCL(68).
                    popUidls = mailman1.GetUidls()

                    If popUidls IsNot Nothing Then

                        RS.FormStatus1Text = LCL(149)
                        RS.FormTotalEmails = LCL(151) & " 0"
                        RS.FormTotalProcessed = LCL(152) & " 0"
                        ' The to-do count is the number of UIDLs on the server, and it is shown
                        ' before any message is fetched.
                        RS.FormTotalToDO = LCL(153) & " " & popUidls.Count

                        ' Messages are fetched by UIDL in server order. With 3 UIDLs, the
                        ' processed counter reads 1, 2 and then 3.
                        For index1 = 0 To popUidls.Count - 1

                            Dim currentEmail As Email
                            currentEmail = mailman1.FetchEmail(popUidls.GetString(index1))

                            If Not currentEmail Is Nothing Then
                                ' The awaited delay lets the UI thread repaint the progress
                                ' labels. It also adds 50 ms per fetched message, so 200 messages
                                ' take at least 10 seconds.
                                Await Task.Delay(50)
                                ' Because + binds tighter than &, the four totals are added as
                                ' numbers first and the sum is then appended to the label text.
                                RS.FormTotalEmails = LCL(151) & " " & SER.TotalEmails + SER.TotalCustoms + SER.TotalPhones + SER.TotalSkypes
                                RS.FormTotalProcessed = LCL(152) & " " & index1 + 1
                                RS.FormTotalToDO = LCL(153) & " " & popUidls.Count
                                ProcessingTime.StopTime = Now()
                                ProcessingTime.ElapsedTime = ProcessingTime.StopTime.Subtract(ProcessingTime.StartTime)
                                RS.FormProcessedTime = TimeFromSeconds(ProcessingTime.ElapsedTime.TotalSeconds)

                                ' The stop check comes after the counters are updated. A stop
                                ' therefore counts the last fetched message as processed, even
                                ' though its addresses are never added.
                                If StopButtonPressed = True Then Exit For

                                If currentEmail.From <> "" Then
                                    ' The sender is recorded together with the mailbox login and
                                    ' the message subject.
                                    ListviewAddItemMailBoxSub(currentEmail.FromAddress, currentEmail.FromName, MailBoxSearchData.txtLogin, currentEmail.Subject)
                                End If

                                Dim IndexTo As Integer
                                ' Only the To list is read, so Cc recipients are not collected.
                                For IndexTo = 0 To currentEmail.NumTo - 1
                                    ListviewAddItemMailBoxSub(currentEmail.GetToAddr(IndexTo), currentEmail.GetToName(IndexTo), MailBoxSearchData.txtLogin, currentEmail.Subject)
                                Next
                                If MailBoxSearchData.chkOnlyHeaders = False Then
                                    Dim emailhtml, emailtext As String
                                    emailhtml = ""
                                    emailtext = ""
                                    ' An HTML body is preferred. When one exists, the plain-text
                                    ' body is never read, and a message with neither body is not
                                    ' searched at all.
                                    If currentEmail.HasHtmlBody Then

                                        emailhtml = currentEmail.GetHtmlBody
                                    Else
                                        emailtext = currentEmail.Body
                                    End If
                                    If emailtext = "" Then
                                        If emailhtml <> "" Then
                                            ' The body is scanned as if it were file content,
                                            ' using the rules prepared at the start.
                                            SearchEmails(emailhtml, TOQ_Types.TypeFile, "", "", "", GlobalRules, False, Nothing)
                                        End If
                                    ElseIf emailtext <> "" Then
                                        SearchEmails(emailtext, TOQ_Types.TypeFile, "", "", "", GlobalRules, False, Nothing)
                                    End If
                                End If

                            End If
                            ' The status refresh runs for every UIDL, including those where the
                            ' fetch returned Nothing.
                            UpdateStatusForMailBoxWrapper()

                        Next
                    Else
                        MailBoxMessage(LCL(68), MsgBoxStyle.Critical)
                    End If
                    ' The session is closed both after a normal finish and after a stop. It is not
                    ' reached when an exception is thrown.
                    mailman1.Pop3EndSession()


                Case 0 'IMAP4

                    Dim mailboxResults As MessageSet
                    Dim isUid As Boolean
                    Dim hasUids As Boolean
                    Dim imap1 As Imap

                    imap1 = New Imap
                    imap1.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")

                    ' The security selection uses the same 0/1/2 mapping as the POP3 branch,
                    ' applied to the Imap object's Ssl and StartTls properties.
                    Select Case MailBoxSearchData.cmbSecurity
                        Case 0
                            imap1.Ssl = False
                            imap1.StartTls = False
                        Case 1
                            imap1.Ssl = True
                            imap1.StartTls = False
                        Case 2
                            imap1.Ssl = False
                            imap1.StartTls = True
                    End Select
                    imap1.Port = Val(MailBoxSearchData.txtPort)
                    imap1.Connect(MailBoxSearchData.txtServer)
                    ' Next we will assume the connection was successful.
                    If imap1.Login(MailBoxSearchData.txtLogin, MailBoxSearchData.txtPassword) <> True Then
                        ' The server's error text is shown, the connection is closed, and Exit Try
                        ' jumps past the Catch block to the closing steps.
                        MailBoxMessage(imap1.LastErrorText, MsgBoxStyle.Critical)
                        imap1.Disconnect()
                        Exit Try
                    End If
                    ' The chosen folder is read, the inbox when none was chosen.
                    imap1.SelectMailbox(If(MailBoxSearchData.cmbFolder <> "", MailBoxSearchData.cmbFolder, "INBOX"))

                    ' This asks Search to return UIDs rather than sequence numbers.
                    isUid = True

                    If MailBoxSearchData.chkOnlyUnread = True Then
                        ' The NOT SEEN search key restricts the results to unread messages, and
                        ' IMAP search keys are case-insensitive.
                        mailboxResults = imap1.Search("Not SEEN", isUid)
                    Else
                        mailboxResults = imap1.Search("ALL", isUid)

                    End If

                    ' A failed search closes the connection and goes straight to the closing steps.
                    If mailboxResults Is Nothing Then imap1.Disconnect() : Exit Try

                    ' With zero matches the loop body never runs, and the display reads 0 to do.
                    TotalRows = mailboxResults.Count
                    RS.FormStatus1Text = LCL(149)
                    RS.FormTotalEmails = LCL(151) & " 0"
                    RS.FormTotalProcessed = LCL(152) & " 0"
                    RS.FormTotalToDO = LCL(153) & " " & TotalRows
                    ' Whether the set holds UIDs is passed to FetchSingle so that each id is
                    ' interpreted the way Search produced it.
                    hasUids = mailboxResults.HasUids

                    For CurrentIndex = 0 To TotalRows - 1

                        ' Unlike the POP3 branch, the delay, progress update and stop check run
                        ' before the fetch, so no message is downloaded after a stop.
                        Await Task.Delay(50)
                        RS.FormTotalEmails = LCL(151) & " " & SER.TotalSkypes + SER.TotalPhones + SER.TotalEmails + SER.TotalCustoms
                        RS.FormTotalProcessed = LCL(152) & " " & CurrentIndex + 1
                        RS.FormTotalToDO = LCL(153) & " " & TotalRows
                        ProcessingTime.StopTime = Now()
                        ProcessingTime.ElapsedTime = ProcessingTime.StopTime.Subtract(ProcessingTime.StartTime)
                        RS.FormProcessedTime = TimeFromSeconds(ProcessingTime.ElapsedTime.TotalSeconds)

                        If StopButtonPressed = True Then Exit For

                        Dim currentEmail As Email
                        ' Messages are fetched one at a time by their position in the result set.
                        currentEmail = imap1.FetchSingle(mailboxResults.GetId(CurrentIndex), hasUids)

                        If Not currentEmail Is Nothing Then

                            If currentEmail.From <> "" Then
                                ListviewAddItemMailBoxSub(currentEmail.FromAddress, currentEmail.FromName, MailBoxSearchData.txtLogin, currentEmail.Subject)

                            End If

                            Dim IndexTo As Integer
                            For IndexTo = 0 To currentEmail.NumTo - 1
                                ListviewAddItemMailBoxSub(currentEmail.GetToAddr(IndexTo), currentEmail.GetToName(IndexTo), MailBoxSearchData.txtLogin, currentEmail.Subject)

                            Next

                            ' Body handling is the same as in POP3: HTML is preferred, plain text
                            ' is the fallback, and an empty body is skipped.
                            If MailBoxSearchData.chkOnlyHeaders = False Then
                                Dim emailhtml, emailtext As String
                                emailhtml = ""
                                emailtext = ""
                                If currentEmail.HasHtmlBody Then
                                    emailhtml = currentEmail.GetHtmlBody
                                Else
                                    emailtext = currentEmail.Body
                                End If
                                If emailtext = "" Then
                                    If emailhtml <> "" Then
                                        SearchEmails(emailhtml, TOQ_Types.TypeFile, "", "", "", GlobalRules, False, Nothing)
                                    End If
                                ElseIf emailtext <> "" Then
                                    SearchEmails(emailtext, TOQ_Types.TypeFile, "", "", "", GlobalRules, False, Nothing)
                                End If

                            End If
                        End If

                        ' The status refresh runs even when the fetch returned Nothing.
                        UpdateStatusForMailBoxWrapper()

                    Next

                    ' Reached after the loop ends normally or after a stop.
                    imap1.Disconnect()

            End Select

        Catch ex As Exception

            ' Any exception from either protocol is shown to the user here. The open session is
            ' not closed on this path.
            MailBoxMessage(ex.Message, MsgBoxStyle.Critical)

        End Try

        ' This runs on every path out of the Try block, so the controls are always re-enabled.
        EnableDisable(True)

        RS.FormStatus1Text = LCL(154)
        ' The final status text stays visible for one second before PartialUpdate is cleared.
        Await Task.Delay(1000)
        PartialUpdate = False

    End Sub

End Class
End Namespace
