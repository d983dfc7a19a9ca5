Imports ZalveNo

''' <summary>
''' The text functions the extractor's jobs rest on: finding addresses and phones in a page,
''' filtering them, and putting what is new into the e-mails buffer the main window drains.
''' Each test starts from settings holding only the fields these functions read.
''' </summary>
<Collection("Extractor")>
Public Class ExtractorTextTests

    Public Sub New()
        EESettings = New sSettings
        With EESettings.OtherSettings
            ' Both lists are split on spaces by the code.
            .DotReplacements = "[dot] (dot)"
            .ATReplacements = "[at] (at)"
            .ExtractPhonesMinLength = 10
            .ExtractPhonesMaxLength = 14
            .ExtractPhonesRegExp = ";[0-9][0-9\-. ]*[0-9];\([0-9]{3}\) [0-9]{3}-[0-9]{4}"
            .ExtractPhonesMask = "+###########,###?###?####,###?####,(###)?###?####,+## *,"
        End With
        EESettings.EmailFilter.EMailCantContainText = ".png,,noreply"
        StopButtonPressed = False
        SyncLock EmailsBuffer
            EmailsBuffer.Clear()
        End SyncLock
        Module1.Emails.Clear()
    End Sub

    Private Shared Function Total(r As sSearchEmailsResult) As Long
        Return r.TotalEmails + r.TotalPhones + r.TotalSkypes + r.TotalCustoms
    End Function

    <Fact>
    Public Sub GetEmails_FindsEachAddressOnce_LowerCased_SkipsFilteredAndInvalid()
        Const Tail = " - we answer within one working day."
        Assert.Equal("sales@shop.com,info@shop.com", GetEmails("Contact: Sales@Shop.com, sales@shop.com and info@shop.com" & Tail))
        Assert.Equal("office@shop.de", GetEmails("Icons logo@2x.png, script app@3.1.js, mail office@shop.de" & Tail))
        Assert.Equal("", GetEmails("no address here"))
        ' A candidate without a dot in its domain is passed over, not the end of the scan.
        Assert.Equal("office@shop.de", GetEmails("Admin root@localhost, mail office@shop.de" & Tail))
        ' An address followed by more than 20 characters near the end of the text.
        Assert.Equal("ab@example.org", GetEmails("Mail ab@example.org, thanks a lot!"))
    End Sub

    <Fact>
    Public Sub SearchEmails_CollectsPlainMailtoObfuscatedAndEncoded_IntoTheBuffer()
        Dim page = "<html><head><title>Garden Shop</title><meta name=""description"" content=""Tools &amp; seeds""></head><body>" &
                   "<p>Write to Sales@Shop.com or <a href=""mailto:sales@shop.com"">Sales  Team</a></p>" &
                   "<p>Orders: orders[at]shop[dot]com</p><img src=""/img/logo@2x.png"">" &
                   "<a href=""/form?to=info%40shop.com"">form</a><p>Partner: bob@other.org</p>" &
                   "<p>Open daily from nine to five, closed on public holidays.</p></body></html>"
        Dim gr As New _GlobalRules With {.MustBeFromDomain = True, .MustBeFromDomainText = "shop.com"}
        ' Held so that a main window left by another test can't drain the buffer meanwhile.
        SyncLock EmailsBuffer
            Dim r = SearchEmails(page, TOQ_Types.TypeFile, "http://shop.com/contact", "garden", "", gr)
            Assert.Equal(3L, r.TotalEmails)
            Assert.Equal({"sales@shop.com", "orders@shop.com", "info@shop.com"}, EmailsBuffer.Select(Function(x) x.ColEmail))
            Dim sales = EmailsBuffer(0)
            Assert.Equal({"Sales Team", "http://shop.com/contact", "garden", "Garden Shop", "Tools & seeds"},
                         {sales.ColName, sales.ColURL, sales.ColKey, sales.ColTitle, sales.ColDescription})
            Assert.Equal(0, sales.ColType)
        End SyncLock
    End Sub

    <Fact>
    Public Sub AddListEmailsSub_BuffersNewValuesOnce_PhonesByTheirDigits()
        Threading.Monitor.Enter(EmailsBuffer)
        Dim r = AddListEmailsSub("sales@shop.com", "Sales", "http://shop.com/", "Shop", "", "", "garden", 0)
        Assert.Equal(1L, r.TotalEmails)
        Assert.Equal(0L, Total(AddListEmailsSub("sales@shop.com", "Sales", "http://shop.com/", "Shop", "", "", "garden", 0)))
        ' Already drained into the shown list.
        Module1.Emails.Add("old@shop.com")
        Assert.Equal(0L, Total(AddListEmailsSub("old@shop.com", "", "", "", "", "", "", 0)))
        Assert.Equal(0L, Total(AddListEmailsSub("logo@2x.png", "", "", "", "", "", "", 0)))

        Assert.Equal(1L, AddListEmailsSub("+1 (555) 123-4567", "", "", "", "", "", "", 2).TotalPhones)
        Assert.Equal("15551234567", EmailsBuffer.Last().Email_Phone)
        Assert.Equal(0L, Total(AddListEmailsSub("1-555-123-4567", "", "", "", "", "", "", 2)))
        Module1.Emails.Add("5559876543")
        Assert.Equal(0L, Total(AddListEmailsSub("555.987.6543", "", "", "", "", "", "", 2)))

        Assert.Equal(1L, AddListEmailsSub("john.doe", "", "", "", "", "", "", 1).TotalSkypes)
        Assert.Equal(1L, AddListEmailsSub("ID-77", "", "", "", "", "", "", 3).TotalCustoms)
        Assert.Equal({"sales@shop.com", "+1 (555) 123-4567", "john.doe", "ID-77"}, EmailsBuffer.Select(Function(x) x.ColEmail))
        Assert.Equal({0, 2, 1, 3}, EmailsBuffer.Select(Function(x) x.ColType))
        Threading.Monitor.Exit(EmailsBuffer)
    End Sub

    <Fact>
    Public Sub GetPhone_TriesPatternsInOrder_SkipsMatchesThatDoNotFormat()
        Assert.Equal("555-123-4567", GetPhone("Fax (555) 987-6543, phone 555-123-4567"))
        Assert.Equal("(555) 987-6543", GetPhone("Fax (555) 987-6543"))
        Assert.Null(GetPhone("Open 9 to 5"))
    End Sub

    <Fact>
    Public Sub FormatPhone2_ChecksDigitCount_TurnsLeading00IntoPlus_NeedsAMask()
        Assert.Equal("+12025550123", FormatPhone2("0012025550123"))
        Assert.Equal("555.123.4567", FormatPhone2("555.123.4567?ext=2"))
        Assert.Equal("", FormatPhone2("555-1234"))
        Assert.Equal("", FormatPhone2("+44 20 7946 0958 123"))
        Assert.Equal("", FormatPhone2("2025550123"))
    End Sub

    <Fact>
    Public Sub PreProcessPhone_CutsTheQuery_DecodesAndTrims()
        Assert.Equal("+1 555 0100", PreProcessPhone("+1 555 0100?x=1"))
        Assert.Equal("+1 555 0100", PreProcessPhone(" &#43;1 555 0100 "))
    End Sub

    <Fact>
    Public Sub IsValidEmail_RejectsScriptAndImageNamesAndBadShapes()
        Assert.True(IsValidEmail("john.doe@shop.com"))
        Assert.False(IsValidEmail("logo@shop.svg"))
        Assert.False(IsValidEmail("app@cdn.js"))
        Assert.False(IsValidEmail("john.doe@"))
    End Sub

    <Fact>
    Public Sub NewEmailFilter_RemovesBreaksTabsAndOuterDots()
        Assert.Equal("john.doe@shop.com", NewEmailFilter("jo" & vbCrLf & "hn.doe@shop.com" & vbTab))
        Assert.Equal("john.doe@shop.com", NewEmailFilter(".john.doe@shop.com."))
    End Sub

    <Fact>
    Public Sub CheckEmailExtensions_MatchesAnyFilterEntry_IgnoringCaseAndEmptyEntries()
        Assert.True(CheckEmailExtensions("x@2x.png"))
        Assert.True(CheckEmailExtensions("NoReply@shop.com"))
        Assert.False(CheckEmailExtensions("john@shop.com"))
    End Sub

    <Fact>
    Public Sub CheckSameDomain_ComparesWithTheStartHost_WithoutWww()
        Assert.True(CheckSameDomain("http://shop.com/contact", "http://www.shop.com/"))
        Assert.False(CheckSameDomain("http://other.org/shop", "http://shop.com/"))
        Assert.False(CheckSameDomain("http://shop.com/contact", "shop.com"))
    End Sub

    <Fact>
    Public Sub GetDomainAndNameFromEmail_SplitAtTheAt()
        Assert.Equal({"shop.com", "john.doe"}, {GetDomainFromEmail("john.doe@shop.com"), GetNameFromEmail("john.doe@shop.com")})
        Assert.Equal({"", ""}, {GetDomainFromEmail("john.doe"), GetNameFromEmail("john.doe")})
    End Sub

    <Fact>
    Public Sub GetNextSEUrl_AddsTheStepToThePageParameter()
        ' The first page as StartGoogleSearch builds it from the search engine table.
        Dim pattern = Split(My.Resources.search_country, vbCrLf).First(Function(l) l.StartsWith("1;Worldwide;Google;")).Split(";"c)(3)
        Dim first = Replace(Replace(pattern, "{KEY}", "garden+tools"), "{START}", "0")
        Assert.Equal("https://www.google.com/search?q=garden+tools&num=100&start=100", GetNextSEUrl(first, "start=", 100))
        Assert.Equal("https://www.bing.com/search?first=11&q=garden", GetNextSEUrl("https://www.bing.com/search?first=1&q=garden", "first=", 10))
        Assert.Null(GetNextSEUrl("https://www.bing.com/search?q=garden", "&first=", 10))
    End Sub
End Class
