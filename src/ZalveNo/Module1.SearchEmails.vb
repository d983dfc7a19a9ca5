Imports System.ComponentModel.DataAnnotations
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Web
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports CefSharp
Imports HtmlAgilityPack
Imports KellermanSoftware.NetEmailValidation
Imports Newtonsoft.Json
Imports Telerik.WinControls.UI
Imports Whois

Namespace ZalveNo
Partial Module Module1

    ''' <summary>
    ''' Collects candidates into one list, drops duplicates, validates and filters them, then hands
    ''' each survivor to AddListEmailsSub and sums what it returns. Because sText is ByRef, the dot
    ''' and at replacements below also change the caller's string. Each check of StopButtonPressed
    ''' uses Exit Try, which ends the scan and returns whatever totals have built up so far. The
    ''' pType value changes behaviour only for TypeWhois.
    ''' </summary>
    Public Function SearchEmails(ByRef sText As String, Optional pType As TOQ_Types = TOQ_Types.TypeFile, Optional sURL As String = "", Optional sKeys As String = "", Optional sGuid As String = "", Optional GR As _GlobalRules = Nothing, Optional ManualSearch As Boolean = False, Optional GoogleMapsContact As _GoogleMapsContact = Nothing) As sSearchEmailsResult

        Dim sTitle As String
        Dim sMetaDescription As String
        Dim sMetaKeywords As String
        Dim sCountry As String
        Dim sState As String
        Dim sCity As String
        Dim sStreet As String
        Dim sIndex As String
        Dim EmailCount As Long
        Dim EmailNumForPercent As Long
        Dim ManualEmailsFound As String

        ' Created before the Try block, so the Skype and phone branches and the disposal at the
        ' end always have an object, even when no HTML was loaded into it.
        Dim HTML As New MyHTMLAgilityPackHTMLDocument

        Try
            Dim pEmailNames As New List(Of EmailAndName)

            Dim sFound As String

            Dim ShowPercentReports As Boolean

            pEmailNames.Clear()

            ' Cleared on every call, so it holds the skip count for this text only.
            GlobalTotalSkipped = 0

            ' Each space-separated token is replaced with "." without regard to case. With a token
            ' "[dot]", "john[dot]doe" becomes "john.doe", so obscured addresses can match later.
            For Each sReplace In Split(EESettings.OtherSettings.DotReplacements, " ")
                If sReplace <> "" Then
                    sText = Replace(sText, sReplace, ".", , , CompareMethod.Text)
                End If
                If StopButtonPressed Then
                    Exit Try
                End If
            Next

            ' Same pass as above, but tokens become "@". It runs after the dot pass, so both kinds
            ' of token are already replaced before any scan.
            For Each sReplace In Split(EESettings.OtherSettings.ATReplacements, " ")
                If sReplace <> "" Then
                    sText = Replace(sText, sReplace, "@", , , CompareMethod.Text)
                End If
                If StopButtonPressed Then
                    Exit Try
                End If
            Next

            ' If the replacements leave nothing, the call exits at once and returns all-zero
            ' totals.
            If sText = "" Then
                Exit Try
            End If

            ' Adds plain-text matches to pEmailNames. Its Boolean result decides whether stage
            ' progress texts are posted for the rest of this call.
            ShowPercentReports = GetEmailsPlain(pEmailNames, sText, sGuid)

            If ShowPercentReports Then
                ReportEmailSearchPercent(sGuid, LCL(311))
            End If

            ' The text is parsed only when it contains one of these markers. Otherwise the title
            ' and meta values stay unset and the mailto name lookup is skipped.
            If InStr(sText, "<html>", CompareMethod.Text) <> 0 OrElse InStr(sText, "<body>", CompareMethod.Text) <> 0 OrElse InStr(sText, "</a>", CompareMethod.Text) <> 0 Then

                HTML.LoadHtml(sText)

                If HTML.DocumentNode.SelectSingleNode("//head/title") IsNot Nothing Then
                    sTitle = HTML.DocumentNode.SelectSingleNode("//head/title").InnerText
                End If

                sMetaKeywords = ""
                sMetaDescription = ""

                Dim collection = HTML.DocumentNode.SelectNodes("//meta")
                If collection IsNot Nothing Then
                    For Each node In collection
                        If StopButtonPressed Then
                            Exit Try
                        End If
                        ' When several meta tags share a name, the last one wins, because later
                        ' matches overwrite the value.
                        If node.Attributes("name") IsNot Nothing AndAlso node.Attributes("content") IsNot Nothing AndAlso node.Attributes("name").Value = "description" Then
                            sMetaDescription = node.Attributes("content").Value
                        End If
                        If node.Attributes("name") IsNot Nothing AndAlso node.Attributes("content") IsNot Nothing AndAlso node.Attributes("name").Value = "keywords" Then
                            sMetaKeywords = node.Attributes("content").Value
                        End If
                    Next
                End If

                ' Find this email name
                Dim EmailFoundCount As Long
                ' Percent counts every entry, while EmailFoundCount restarts at 100, so a report
                ' is posted once per 100 entries.
                Dim Percent As Long

                For Each em In pEmailNames

                    If StopButtonPressed Then
                        Exit Try
                    End If

                    EmailFoundCount += 1
                    Percent += 1

                    ' The cheap Contains test runs first, so the XPath query only runs for
                    ' addresses that appear in a mailto link. The name comes from the matching
                    ' link's inner text.
                    If sText.Contains("mailto:" & em.Email) Then
                        Dim href = HTML.DocumentNode.SelectSingleNode("//*[@href='mailto:" & em.Email & "']")

                        If href IsNot Nothing Then
                            em.Name = href.InnerText
                        End If
                    End If

                    If EmailFoundCount >= 100 Then
                        ' Example: with 250 entries, reports are posted at entry 100 (40%) and
                        ' entry 200 (80%).
                        Dim nPercent As Double = Math.Round((Percent * 100) / pEmailNames.Count, 2)
                        ReportEmailSearchPercent(sGuid, LCL(312) & " " & nPercent & "% " & LCL(309))
                        EmailFoundCount = 0
                    End If
                Next

            End If

            Dim ChangedText As String = ""

            ' Skype, phone and custom patterns run against this plain-text form and not the raw
            ' markup.
            ChangedText = ConvertToPlainText(sText)

            If ShowPercentReports Then
                ReportEmailSearchPercent(sGuid, LCL(313))
            End If

            If HTML IsNot Nothing AndAlso EESettings.OtherSettings.ExtractSkype Then

                Dim NodeCol = HTML.DocumentNode.SelectNodes("//a[contains(@href,'skype:')]  ")

                If NodeCol IsNot Nothing Then
                    For Each node In NodeCol
                        System.Threading.Thread.Sleep(1)
                        If StopButtonPressed Then
                            Exit Try
                        End If

                        ' Example: "skype:john.doe?call" becomes "john.doe?call", and the "?" cut
                        ' below leaves "john.doe".
                        sFound = Replace(node.Attributes("href").Value, "skype:", "", , , CompareMethod.Text)

                        Dim pos As Long = InStr(sFound, "?")
                        If pos Then
                            sFound = Mid(sFound, 1, pos - 1)
                        End If

                        sFound = CommonHTMLProcessing(sFound)

                        ' Spaces are ignored in this duplicate test, so "john doe" and "johndoe"
                        ' count as the same entry.
                        If pEmailNames.Find(Function(x) Replace(x.Email, " ", "") = Replace(sFound, " ", "")) Is Nothing Then
                            ' Type 1 marks a Skype entry. AddListEmailsSub counts types 0, 1, 2
                            ' and 3 as email, Skype, phone and custom.
                            pEmailNames.Add(New EmailAndName(sFound, "", 1))
                        End If
                    Next
                End If

                If ShowPercentReports Then
                    ReportEmailSearchPercent(sGuid, LCL(314))
                End If

                sFound = ""

                ' ExtractSkypeRegExp holds several patterns separated by ";". Empty pieces, such
                ' as one left by a trailing ";", are skipped.
                For Each sRegExpEmail As String In Split(EESettings.OtherSettings.ExtractSkypeRegExp, ";")
                    If sRegExpEmail <> "" Then
                        Dim sLookFor As String = sRegExpEmail

                        Dim sRegEx As Regex = New Regex(
                            sLookFor, RegexOptions.IgnoreCase)

                        Dim cc As MatchCollection = sRegEx.Matches(ChangedText)

                        For n As Integer = 0 To cc.Count - 1

                            If StopButtonPressed Then
                                Exit Try
                            End If

                            sFound = Trim(cc(n).Value)
                            sFound = Replace(sFound, "skype:", "", , , CompareMethod.Text)
                            sFound = CommonHTMLProcessing(sFound)
                            If sFound <> "" Then
                                If pEmailNames.Find(Function(x) Replace(x.Email, " ", "") = Replace(sFound, " ", "")) Is Nothing Then
                                    pEmailNames.Add(New EmailAndName(sFound, "", 1))
                                End If
                            End If
                        Next
                    End If
                Next

            End If
            If HTML IsNot Nothing AndAlso EESettings.OtherSettings.ExtractPhones Then

                If ShowPercentReports Then
                    ReportEmailSearchPercent(sGuid, LCL(315))
                End If

                sFound = ""

                Dim NodeCol = HTML.DocumentNode.SelectNodes("//a[contains(@href,'tel:')]  ")

                If NodeCol IsNot Nothing Then
                    For Each node In NodeCol
                        System.Threading.Thread.Sleep(1)
                        If StopButtonPressed Then
                            Exit Try
                        End If

                        ' PreProcessPhone may return an empty string, and such links are dropped.
                        sFound = Replace(node.Attributes("href").Value, "tel:", "", , , CompareMethod.Text)
                        sFound = PreProcessPhone(sFound)

                        If sFound <> "" Then
                            ' Phones are compared exactly, unlike Skype IDs, so two formats of the
                            ' same number both stay in the list here. AddListEmailsSub later
                            ' collapses them by their digits.
                            If pEmailNames.Find(Function(x) x.Email = sFound) Is Nothing Then
                                pEmailNames.Add(New EmailAndName(sFound, "", 2))
                            End If
                        End If
                    Next
                End If

                sFound = ""

                If ShowPercentReports Then
                    ReportEmailSearchPercent(sGuid, LCL(316))
                End If

                For Each sRegExpEmail As String In Split(EESettings.OtherSettings.ExtractPhonesRegExp, ";")
                    If sRegExpEmail <> "" Then
                        Dim sLookFor As String = sRegExpEmail

                        Dim sRegEx As Regex = New Regex(
                            sLookFor, RegexOptions.IgnoreCase)

                        Dim cc As MatchCollection = sRegEx.Matches(ChangedText)

                        For n As Integer = 0 To cc.Count - 1

                            If StopButtonPressed Then
                                Exit Try
                            End If

                            sFound = Trim(cc(n).Value)

                            If sFound <> "" Then

                                ' Only results that are non-empty after FormatPhone2 are kept, so
                                ' matches it rejects never reach the list.
                                sFound = FormatPhone2(sFound)

                                If sFound <> "" Then
                                    If pEmailNames.Find(Function(x) x.Email = sFound) Is Nothing Then
                                        pEmailNames.Add(New EmailAndName(sFound, "", 2))
                                    End If
                                End If

                            End If
                        Next
                    End If
                Next

            End If

            If EESettings.OtherSettings.ExtractCustom Then

                If ShowPercentReports Then
                    ReportEmailSearchPercent(sGuid, LCL(317))
                End If

                sFound = ""

                ' Unlike the Skype and phone settings, this is one pattern and is not split on
                ' ";".
                Dim sRegEx As Regex = New Regex(
                        EESettings.OtherSettings.ExtractCustomRegExp, RegexOptions.IgnoreCase)
                Dim cc As MatchCollection = sRegEx.Matches(ChangedText)

                For n As Integer = 0 To cc.Count - 1

                    If StopButtonPressed Then
                        Exit Try
                    End If

                    sFound = Trim(cc(n).Value)
                    If sFound <> "" Then
                        If pEmailNames.Find(Function(x) x.Email = sFound) Is Nothing Then
                            pEmailNames.Add(New EmailAndName(sFound, "", 3))
                        End If
                    End If

                Next

            End If

            If pType = TOQ_Types.TypeWhois Then
                ' Lines are split on CRLF first. If that gives only one piece, the text is split
                ' again on LF, so both kinds of line ending work.
                Dim sLines() = Split(sText, vbCrLf)
                If sLines Is Nothing OrElse sLines.Count <= 1 Then
                    sLines = Split(sText, vbLf)
                End If
                If sLines IsNot Nothing Then
                    For n As Integer = 0 To UBound(sLines)
                        If sLines(n) <> "" Then

                            ' Each address field keeps the first non-empty value found, so a later
                            ' line with the same label cannot overwrite it.
                            If sCountry = "" Then sCountry = GetBetweenCompareText(sLines(n), "Registrant Country:", "")
                            If sState = "" Then sState = GetBetweenCompareText(sLines(n), "Registrant State/Province:", "")
                            If sCity = "" Then sCity = GetBetweenCompareText(sLines(n), "Registrant City:", "")
                            If sStreet = "" Then sStreet = GetBetweenCompareText(sLines(n), "Registrant Street:", "")
                            If sIndex = "" Then sIndex = GetBetweenCompareText(sLines(n), "Registrant Postal Code:", "")

                            If sLines(n).ToLower.Contains("admin-contact:") Then
                                Dim sEm As String = GetBetweenCompareText(sLines(n), "admin-contact:", "")
                                ' Entries from "admin-contact:" lines are added as type 0, so they
                                ' go through the email filter and validation below.
                                pEmailNames.Add(New EmailAndName(sEm, "", 0))
                            End If
                        End If
                    Next
                End If
            End If

            Try
                If HTML IsNot Nothing Then

                    ' "%40" is the URL-encoded "@". The decoded copy is scanned again into the
                    ' same list. The inner Try means a failure here does not stop the rest of the
                    ' pass.
                    If sText.Contains("%40") Then
                        Dim sDoc As String = System.Web.HttpUtility.UrlDecode(sText)
                        GetEmailsPlain(pEmailNames, sDoc, sGuid)
                    End If

                End If

            Catch ex As Exception

            End Try

            Dim CurrentTotal As Long = 0
            ManualEmailsFound = ""

            ' Facebook extraction "only with e-mail" / "only with phone": a page without the value
            ' asked for (type 0 e-mail, type 2 phone) adds nothing.
            If (GR.FBOnlyWithEmail OrElse GR.FBOnlyWithPhone) AndAlso Not ((GR.FBOnlyWithEmail AndAlso pEmailNames.Exists(Function(m) m.Type = 0)) OrElse (GR.FBOnlyWithPhone AndAlso pEmailNames.Exists(Function(m) m.Type = 2))) Then pEmailNames.Clear()

            For Each em As EmailAndName In pEmailNames

                ' The domain rule is a plain substring test on the value. With MustBeFromDomain
                ' off, every entry passes.
                If Not GR.MustBeFromDomain OrElse em.Email.Contains(GR.MustBeFromDomainText) Then

                    If StopButtonPressed Then
                        Exit Try
                    End If

                    EmailCount += 1

                    ' Only type 0 entries go through NewEmailFilter and IsValidEmail. Skype, phone
                    ' and custom values are passed on without validation.
                    If em.Type = 0 Then
                        em.Email = NewEmailFilter(em.Email)
                    End If
                    em.Name = NewNameFilter(em.Name)

                    If em.Type <> 0 OrElse IsValidEmail(em.Email) Then

                        sTitle = NewNameFilter(sTitle)
                        sMetaDescription = NewNameFilter(sMetaDescription)
                        sMetaKeywords = NewNameFilter(sMetaKeywords)

                        Dim sCategory As String = ""
                        Dim sPhone As String = ""

                        ' A supplied map contact replaces the address fields, the name and the
                        ' phone for every entry, and also gives the category.
                        If GoogleMapsContact IsNot Nothing Then
                            sStreet = GoogleMapsContact.Address
                            sCategory = GoogleMapsContact.Category
                            sCity = GoogleMapsContact.City
                            sCountry = GoogleMapsContact.Country
                            em.Name = GoogleMapsContact.Name
                            sPhone = GoogleMapsContact.Phone
                        End If

                        ' Returns all-zero totals when the value is skipped as a duplicate or by
                        ' CheckEmailExtensions. Otherwise exactly one total is 1.
                        Dim SERX = AddListEmailsSub(em.Email, em.Name, sURL, sTitle, sMetaDescription, sMetaKeywords, sKeys, em.Type, sCountry, sState, sCity, sStreet, sIndex, sPhone, sCategory)
                        EmailsFoundThisSession += SERX.TotalCustoms + SERX.TotalEmails + SERX.TotalPhones + SERX.TotalSkypes

                        If ManualSearch Then
                            ManualEmailsFound &= em.Email & vbNewLine
                        End If

                        ' Counts entries that pass validation, even those AddListEmailsSub
                        ' skipped, and the per-URL cap below is checked against this count.
                        CurrentTotal += 1
                        SearchEmails.TotalCustoms += SERX.TotalCustoms
                        SearchEmails.TotalEmails += SERX.TotalEmails
                        SearchEmails.TotalPhones += SERX.TotalPhones
                        SearchEmails.TotalSkypes += SERX.TotalSkypes
                        EmailNumForPercent += 1

                        ' Example: after 1000 added entries out of 4000, with EmailCount at 1000,
                        ' the report shows 25%.
                        If EmailNumForPercent >= 1000 Then
                            EmailNumForPercent = 0
                            ReportEmailSearchPercent(sGuid, LCL(318) & " " & Int((EmailCount * 100) / pEmailNames.Count) & "% " & LCL(309))
                        End If

                    End If

                End If

                ' Checked after every entry, including ones that failed the domain rule, so the
                ' loop stops once CurrentTotal reaches MaximumEMailsPerURLNum.
                If EESettings.ConnectionSettings.MaximumEmailsPerURLCheck AndAlso CurrentTotal >= EESettings.ConnectionSettings.MaximumEMailsPerURLNum Then
                    Exit For
                End If

            Next

            HTML.Dispose()
            HTML = Nothing
            ' Collecting, waiting for finalizers and collecting again releases the parsed
            ' document's memory before the next queue item.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
        Catch ex As Exception

            HTML.Dispose()
            HTML = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            ' The same cleanup runs before the exception is passed on to the caller.
            Throw ex
        End Try

        ' Set after the Try block, so a stop request still returns the addresses gathered so far,
        ' one per line.
        If ManualSearch Then
            SearchEmails.ManualSearchListOfEmailsFound = ManualEmailsFound
        End If

    End Function

    ''' <summary>
    ''' Does nothing when no Guid is given, so plain-text searches with no queue item post no
    ''' progress.
    ''' </summary>
    Public Function ReportEmailSearchPercent(sGuid As String, TextReport As String)
        If sGuid = "" Then
            Exit Function
        End If

        SyncLock QueueUpdateBuffer
            Dim ListItem = QueueUpdateBuffer.Find(Function(x) x.Guid = sGuid)
            If ListItem IsNot Nothing Then
                ListItem.Text = TextReport
            Else
                ' A new sQueueList is created only when no buffered item has this Guid, so
                ' repeated reports update one entry.
                ListItem = New sQueueList(11, sGuid, TextReport, "", "", "", "", "")
                QueueUpdateBuffer.Add(ListItem)
            End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Cuts at the first "&lt;", then at the first "?", and then removes all quote marks. Example:
    ''' "john_doe\"&lt;/a&gt;" becomes "john_doe\"" and then "john_doe".
    ''' </summary>
    Public Function CommonHTMLProcessing(sText As String) As String
        Dim pos As Integer = InStr(1, sText, "<")
        If pos Then
            sText = Mid(sText, 1, pos - 1)
        End If
        pos = InStr(1, sText, "?")
        If pos Then
            sText = Mid(sText, 1, pos - 1)
        End If
        sText = Replace(sText, """", "", , , CompareMethod.Text)
        sText = Replace(sText, "'", "", , , CompareMethod.Text)
        Return sText
    End Function

    ''' <summary>
    ''' Holding the EmailsBuffer lock makes the duplicate checks and the add happen as one step, so
    ''' two threads cannot both add the same value.
    ''' </summary>
    Public Function AddListEmailsSub(sEmail As String, sName As String, sSource As String, sTitle As String, sMetaDescription As String, sMetaKeywords As String, sKeys As String, sType As Integer, Optional sCountry As String = "", Optional sState As String = "", Optional sCity As String = "", Optional sStreet As String = "", Optional sIndex As String = "", Optional sPhone As String = "", Optional sCategory As String = "") As sSearchEmailsResult
        Dim sEmail_Phone As String

        SyncLock EmailsBuffer
            If sType = 2 Then
                ' phone testing
                sEmail_Phone = sEmail
                ' Removes separators so that different formats share one key. Example: "+1 (555)
                ' 123-4567" becomes "15551234567".
                sEmail_Phone = Replace(sEmail_Phone, "-", "")
                sEmail_Phone = Replace(sEmail_Phone, ".", "")
                sEmail_Phone = Replace(sEmail_Phone, "(", "")
                sEmail_Phone = Replace(sEmail_Phone, ")", "")
                sEmail_Phone = Replace(sEmail_Phone, " ", "")
                sEmail_Phone = Replace(sEmail_Phone, "+", "")

                SyncLock Emails
                    ' A phone is skipped if its digits key is already in Emails or in a buffered
                    ' entry, whatever format was used earlier.
                    If Emails.Contains(sEmail_Phone) Then Exit Function
                End SyncLock

                If EmailsBuffer.Find(Function(x) x.Email_Phone = sEmail_Phone) IsNot Nothing Then
                    ' Skip
                    Exit Function
                End If

                ' phone testing
            End If

            ' A True result skips the value before any duplicate check.
            If CheckEmailExtensions(sEmail) Then
                Exit Function
            End If

            ' This exact-text check applies to every type, including phones that passed the digits
            ' test.
            If Emails.Contains(sEmail) Then
                Exit Function
            End If

            If EmailsBuffer.Find(Function(x) x.Email = sEmail) IsNot Nothing Then
                Exit Function
            End If
            Dim NewEmail As sListEmails
            If sType = 2 Then
                ' For phones the digits key goes in the slot that the buffer lookup reads as
                ' Email_Phone. For other types that slot is empty, and the separate sPhone and
                ' sCategory values are stored instead.
                NewEmail = New sListEmails(sEmail, sName, sSource, sTitle, sMetaDescription, sMetaKeywords, sKeys, sType,
                                       sCountry, sState, sCity, sStreet, sIndex, sEmail_Phone, "", "", "", "", "", "", "", "", "", "", "", _TypeFacebookContact2.None)
                EmailsBuffer.Add(NewEmail)
            Else
                NewEmail = New sListEmails(sEmail, sName, sSource, sTitle, sMetaDescription, sMetaKeywords, sKeys, sType,
                                       sCountry, sState, sCity, sStreet, sIndex, "", sPhone, "", "", "", "", "", "", sCategory, "", "", "", _TypeFacebookContact2.None)
                EmailsBuffer.Add(NewEmail)
            End If

            ' Only the counter for this type is set to 1, so a caller can add up the four totals
            ' to get 0 or 1 per call.
            Select Case sType
                Case 0
                    SER.TotalEmails += 1
                    AddListEmailsSub.TotalEmails = 1
                Case 1
                    SER.TotalSkypes += 1
                    AddListEmailsSub.TotalSkypes = 1
                Case 2
                    SER.TotalPhones += 1
                    AddListEmailsSub.TotalPhones = 1
                Case 3
                    SER.TotalCustoms += 1
                    AddListEmailsSub.TotalCustoms = 1
            End Select

            ' Incremented once per buffered contact, and nothing in this module resets it.
            ThisMinuteEmailsFound += 1

        End SyncLock
    End Function
    ''' <summary>
    ''' Adds "&amp;sk=about" to a "profile.php?" link. Otherwise it inserts "/about" before the
    ''' query and collapses the "//" left before "about" into "/". Example: "a/b/?c" becomes
    ''' "a/b//about?c" and then "a/b/about?c". A link with no "?" is returned unchanged.
    ''' </summary>
    Public Function MakeAboutSection(s As String) As String
        If InStr(s, "profile.php?") Then
            s &= "&sk=about"
        Else
            Dim pos As Integer = InStr(s, "?")
            If pos Then
                Dim LeftSide As String = Mid(s, 1, pos - 1)
                Dim RightSide As String = Mid(s, pos + 1, Len(s) - pos)
                s = LeftSide & "/about?"
                s = Replace(s, "//about?", "/about?") & RightSide
            End If
        End If
        Return s
    End Function

End Module
End Namespace
