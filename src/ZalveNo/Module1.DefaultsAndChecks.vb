Namespace ZalveNo
Partial Module Module1
#Region "Global Vars"
    ''' <summary>
    ''' Start time for wait, kept at module level, so it is shared by every caller of wait.
    ''' </summary>
    Dim fd As Single

    ''' <summary>
    ''' One generator shared by every call of GetRandom, seeded once from the system clock.
    ''' </summary>
    Private ReadOnly SharedRandom As New System.Random()

#End Region

#Region "Default Settings"
    ''' <summary>
    ''' Each list is loaded in its own Try block, so a missing or broken file shows a message box
    ''' and leaves only that list empty or partly filled, while the later lists still load. The
    ''' .dat files sit beside the program (its base directory, also when a host loads it).
    ''' </summary>
    Public Sub LoadDefaults()
        Dim j As Long
        Dim sCurr() As String
        Dim sCurr2() As String

        ' Yelp domains
        EESettings.Yelp = New List(Of sYelp)
        Try
            Using sr As New IO.StreamReader(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "yelpdomains.dat"))
                ' Lines are split on CrLf only, so a file with bare LF line endings yields one
                ' long line.
                sCurr = Split(sr.ReadToEnd, ControlChars.CrLf)

                For j = 0 To UBound(sCurr)
                    ' Lines without the separator, such as blank lines, are skipped. A line that
                    ' has the separator but fewer than four fields throws on the index and ends
                    ' this whole block.
                    If sCurr(j).Contains(";") Then
                        sCurr2 = Split(sCurr(j), ";")
                        Dim a As New ZalveNo.sYelp
                        a.Domain = sCurr2(0)
                        a.Language = sCurr2(1)
                        a.Name = sCurr2(2)
                        a.Country = sCurr2(3)
                        EESettings.Yelp.Add(a)
                    End If
                Next
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Countries
        ' New From v 1.0.0.1
        ' In this structure:
        '   Prefix - it is short name long country name is in Name
        '   TLD is not more in use (I don't need it)
        EESettings.Countries = New List(Of ZalveNo.sCountry) ' Init
        Try
            Using sr As New IO.StreamReader(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "countries.dat"))
                sCurr = Split(sr.ReadToEnd, ControlChars.CrLf)

                For j = 0 To UBound(sCurr)
                    If sCurr(j).Contains("|") Then
                        sCurr2 = Split(sCurr(j), "|")
                        Dim a As New ZalveNo.sCountry
                        a.Prefix = sCurr2(0)
                        a.Name = sCurr2(1)
                        EESettings.Countries.Add(a)
                    End If
                Next
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' USA States
        EESettings.States = New List(Of ZalveNo.sState) ' Init
        Try
            Using sr As New IO.StreamReader(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "usa-states.dat"))
                sCurr = Split(sr.ReadToEnd, ControlChars.CrLf)

                For j = 0 To UBound(sCurr)
                    If sCurr(j).Contains("|") Then
                        sCurr2 = Split(sCurr(j), "|")
                        Dim a As New ZalveNo.sState
                        a.Prefix = sCurr2(0)
                        a.Name = sCurr2(1)
                        EESettings.States.Add(a)
                    End If
                Next
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Languages
        EESettings.Languages = New List(Of ZalveNo.sLanguage) ' Init
        Try
            Using sr As New IO.StreamReader(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fb-langs.dat"))
                sCurr = Split(sr.ReadToEnd, ControlChars.CrLf)

                For j = 0 To UBound(sCurr)
                    If sCurr(j).Contains("|") Then
                        sCurr2 = Split(sCurr(j), "|")
                        Dim a As New ZalveNo.sLanguage
                        ' Column order differs from the country and state files: the name comes
                        ' first and the code second.
                        a.Code = sCurr2(1)
                        a.Name = sCurr2(0)
                        EESettings.Languages.Add(a)
                    End If
                Next
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)        ' rev 1.0.0.2
        End Try

        ' User Agent's (Release 1.0.0.6)
        EESettings.UserAgents = New List(Of String) ' Init
        Try
            Using sr As New IO.StreamReader(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "user-agents.dat"))
                sCurr = Split(sr.ReadToEnd, ControlChars.CrLf)

                For j = 0 To UBound(sCurr)
                    ' The blank check uses a trimmed copy, but the line itself is stored
                    ' untrimmed.
                    If Trim(sCurr(j)) <> "" Then
                        EESettings.UserAgents.Add(sCurr(j))
                    End If
                Next
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Country Phone Codes
        EESettings.PhoneDB = New List(Of _PhoneStructure) ' release 1.0.0.31
        Try
            ' Open this file using resources
            sCurr = Split(My.Resources.phone_codes, ControlChars.CrLf)

            ' Starts at 1, so the first row of the resource is never loaded.
            For j = 1 To UBound(sCurr)
                If Trim(sCurr(j)) <> "" Then
                    ' Split with -1 keeps every field. A row with fewer than four fields throws on
                    ' the index, and the Catch then ends the loading of the remaining rows.
                    sCurr2 = Split(sCurr(j), ";", -1, CompareMethod.Text)
                    Dim a As New _PhoneStructure
                    If sCurr2(0) IsNot Nothing Then
                        a.ContryID = sCurr2(0)
                    End If

                    If sCurr2(1) IsNot Nothing Then
                        a.AreaCode = sCurr2(1)
                    End If

                    If sCurr2(2) IsNot Nothing Then
                        a.MobilePrefix = sCurr2(2)
                    End If

                    If sCurr2(3) IsNot Nothing Then
                        a.LandscapePrefix = sCurr2(3)
                    End If

                    EESettings.PhoneDB.Add(a)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Search Engine DB
        EESettings.SE = New List(Of _SE) ' release 1.0.0.41
        Try
            ' Open this file using resources
            sCurr = Split(My.Resources.search_country, ControlChars.CrLf)

            ' Unlike the phone table, this table starts at row 0, so every non-blank row is
            ' loaded.
            For j = 0 To UBound(sCurr)
                If Trim(sCurr(j)) <> "" Then
                    Dim a As New _SE
                    sCurr2 = Split(sCurr(j), ";", -1, CompareMethod.Text)

                    If sCurr2(0) IsNot Nothing Then
                        a.ID = sCurr2(0)
                    End If

                    If sCurr2(1) IsNot Nothing Then
                        a.CountryName = sCurr2(1)
                    End If

                    If sCurr2(2) IsNot Nothing Then
                        a.EngineName = sCurr2(2)
                    End If

                    If sCurr2(3) IsNot Nothing Then
                        a.URL = sCurr2(3)
                    End If

                    EESettings.SE.Add(a)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' Release 1.0.0.21
    Public Function FormatFileSize(ByVal TheSize As Long) As String
        ' If the size is really small, show it in bytes.
        Dim suffix As String

        ' Uses decimal units of 1000, not 1024. Each division yields a Double that is stored back
        ' into the Long, so it rounds to a whole number. For example, 1,234,567 becomes 1 "Mb",
        ' and 2,500 becomes 2.5, which rounds to even, giving "2 Kb".
        If TheSize < 1000& Then
            suffix = "B"
        ElseIf TheSize < 1000000000& Then
            ' The size is at least 1000 bytes. Report it in Kb or Mb.
            If TheSize < 1000000& Then
                suffix = "Kb"
                TheSize = TheSize / 1000
            Else
                suffix = "Mb"
                TheSize = TheSize / 1000000
            End If
        Else
            ' The size is at least 1000 MB. Report it in GB.
            suffix = "Gb"
            TheSize = TheSize / 1000000000
        End If

        ' Return the result.
        Return TheSize & " " & suffix
    End Function

    ''' <summary>
    ''' Busy-waits while pumping the message loop with DoEvents, so the form stays responsive. Event
    ''' handlers, including re-entrant calls, can run during the wait.
    ''' </summary>
    Public Sub wait(ByVal seconds As Single)
        ' For more low level 'timer' use:
        ' QueryPerformanceCounter 

        fd = Microsoft.VisualBasic.Timer()
        ' Timer returns seconds since midnight as a Single, so fractional seconds such as 0.5 are
        ' honoured.
        ' Elapsed time is taken modulo one day, so a wait across midnight still ends.
        Do While (Microsoft.VisualBasic.Timer - fd + 86400) Mod 86400 < seconds
            Application.DoEvents()
        Loop
    End Sub

#End Region

    ' All the checks in URL should be placed here (release 1.0.0.11)
    ' Returns true if URL is bad, false if URL is good
    Public Function CheckExtensions(ByVal sURL As String) As Boolean
        ' A True result means the URL is rejected; False means it may be queued.
        Dim i As Long
        Dim ReturnValue As Boolean = True

        ' Release 1.0.0.27
        ' Check if it is time for stop taking queue stuff, we have many now
        If EESettings.OtherSettings.URLQueueMaxCheck Then
            SyncLock TOQ
                ' When the queue limit is on and the queue holds more than URLQueueMaxNum items,
                ' every URL is rejected until the queue drains.
                If TOQ.Count > EESettings.OtherSettings.URLQueueMaxNum Then
                    ' Skip taking this anymore
                    Return ReturnValue
                End If
            End SyncLock
        End If

        ' Check if Max URL Length is ok
        If EESettings.ConnectionSettings.MaximumURLLengthCheck Then
            If Len(sURL) > EESettings.ConnectionSettings.MaximumURLLengthNum Then
                Return True
            End If
        End If

        '  release 1.0.0.15
        ' Wrong URL's starting with "//"
        If Left(sURL, 2) = "//" Then Return True

        ' This check comes after the length and "//" checks, so those run first on blank input.
        If Trim(sURL) = "" Then
            Return True
        End If

        ' Our URL file name should not be included in this list
        Dim sCurr() As String = Split(EESettings.URLFilter.URLCantContainText, ",", -1, CompareMethod.Text)
        For i = 0 To UBound(sCurr)
            If sCurr(i) <> "" Then
                If InStr(sURL, sCurr(i), CompareMethod.Text) <> 0 Then Return True
            End If
        Next

        ReturnValue = False
        Return ReturnValue
    End Function

    Public Function CheckEmailExtensions(ByVal sEmail As String) As Boolean
        ' Same as check extensions but in emails only
        ' Returns true if email contains filtered text
        Dim i As Long
        Dim ReturnValue As Boolean = True

        ' Our Email filter extensions
        Dim sCurr() As String = Split(EESettings.EmailFilter.EMailCantContainText, ",", -1, CompareMethod.Text)
        For i = 0 To UBound(sCurr)
            If sCurr(i) <> "" Then
                ' Release 1.0.0.22
                If InStr(sEmail, sCurr(i), CompareMethod.Text) <> 0 Then
                    Return ReturnValue
                End If
            End If
        Next

        ReturnValue = False
        Return ReturnValue
    End Function

    ' Release 1.0.0.14
    Public Function CheckSameDomain(ByVal URLtoCheck As String, ByVal StartUrl As String) As Boolean
        ' 381. Your idea for contact extractor is correct. 
        ' Make option ZERO variant default (only allowing same domain).
        Dim ReturnValue As Boolean = False

        Try
            URLtoCheck = Replace(URLtoCheck, "www.", "")
            StartUrl = Replace(StartUrl, "www.", "")

            ' StartUrl must be absolute. Otherwise the Uri constructor throws, the empty Catch
            ' swallows it, and the result is False.
            Dim uri2 As New Uri(StartUrl)
            Dim uri1 As New Uri(URLtoCheck)
            If uri1.Host = uri2.Host OrElse uri1.Host.EndsWith("." & uri2.Host) Then
                Return True
            End If

        Catch
        End Try

        Return ReturnValue
    End Function

    ' Release 1.0.0.14
    Public Function GetDomainFromEmail(ByVal sEmail As String) As String
        Dim ReturnValue As String = ""
        Dim i As Long

        ' Release 1.0.0.14
        If Len(sEmail) > 0 Then
            ' Uses the first "@". For "a@b@c", the domain part is "b@c".
            i = InStr(sEmail, "@", CompareMethod.Text)
            If i <> 0 Then
                ReturnValue = Mid(sEmail, i + 1)
            End If
        End If

        Return ReturnValue
    End Function

    ' Release 1.0.0.14
    Public Function GetNameFromEmail(ByVal sEmail As String) As String
        Dim ReturnValue As String = ""
        Dim i As Long

        ' Release 1.0.0.14
        If Len(sEmail) > 0 Then
            i = InStr(sEmail, "@", CompareMethod.Text)
            If i <> 0 Then
                ReturnValue = Mid(sEmail, 1, i - 1)
            End If
        End If

        Return ReturnValue
    End Function

    ' Release 1.0.0.4
    Public Sub LoadLanguage(ByVal sFileName As String)
        Dim ini As New IniFile
        Dim sPath As String
        Dim i As Integer

        ' Make sure we have this file
        ' The Langs folder sits beside the program (as the launcher's language files do).
        sPath = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Langs", sFileName)
        ' A missing file leaves LCL as it was, so any earlier translation stays in use. With none
        ' yet (a start with a language that is not shipped), English stands in.
        If System.IO.File.Exists(sPath) = False Then
            MsgBox("Language file is not found!" & vbCrLf & sPath)
            If LCL Is Nothing AndAlso sFileName <> "english.ini" Then LoadLanguage("english.ini")
            Exit Sub
        End If

        Try
            ini.Load(sPath, False)
            ' ReDim to Total gives Total+1 slots. The loop fills indexes 0 to Total-1 from keys
            ' "0", "1" and so on, and the last slot stays Nothing. A non-numeric Total throws in
            ' CInt, and the error is shown in a message box.
            ReDim LCL(CInt(ini.GetKeyValue("LCL", "Total")))
            For i = 0 To UBound(LCL) - 1
                LCL(i) = ini.GetKeyValue("LCL", CStr(i))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes, in place, items that are Nothing or have an empty Name. The array is passed ByRef
    ''' because ReDim Preserve replaces it.
    ''' </summary>
    Public Sub RemoveEmptyFromArray(ByRef carArray() As ListViewItem)
        Dim j As Integer = 0

        ' j only advances when an item is kept. After a removal, the shifted item at j is checked
        ' again and the length shrinks by one, so the loop ends when j reaches the new length.
        Do Until j = carArray.Length
            If carArray(j) Is Nothing OrElse carArray(j).Name = "" Then
                For i As Integer = j To carArray.Length - 2
                    carArray(i) = carArray(i + 1)
                Next
                ' When the last item is removed, this ReDim to -1 leaves a zero-length array, and
                ' the loop then stops with j = 0.
                ReDim Preserve carArray(carArray.Length - 2)
            Else
                j += 1
            End If
        Loop
    End Sub

    ' Release 1.0.0.22
    Public Function CommonURLProcessing(ByVal sUrl As String) As String
        ' Here we will do pre-url check for any URL
        ' Let's start with Facebook redirect links (facebook.com/l.php?u=...)
        Dim Start As Long
        Dim i1 As Long
        Dim sPrefix As String

        sPrefix = "facebook.com/l.php?u="
        ' Worked example: in "x.facebook.com/l.php?u=AB&amp;h", Start is 3 and the prefix is 21
        ' characters, so the target begins at 24. "&amp" is at 26, giving a length of 26-3-21 = 2,
        ' which yields "AB". The extracted text is not URL-decoded.
        Start = InStr(1, sUrl, sPrefix, CompareMethod.Text)
        If Start <> 0 Then
            ' I must extract here the target URL from above URL
            i1 = InStr(Start + 1, sUrl, "&amp", CompareMethod.Text) 'relaease 1.0.0.44
            ' Without a following "&amp", the URL is left unchanged.
            If i1 <> 0 Then
                sUrl = Mid(sUrl, Start + Len(sPrefix), i1 - Start - Len(sPrefix))
            End If
        End If

        ' Bing And Google redirect links (/url?q=...)
        sPrefix = "/url?q="
        Start = InStr(1, sUrl, sPrefix, CompareMethod.Text)
        If Start <> 0 Then
            ' I must extract here the target URL from above URL
            i1 = InStr(Start + 1, sUrl, "&amp", CompareMethod.Text) 'relaease 1.0.0.44
            If i1 <> 0 Then
                sUrl = Mid(sUrl, Start + Len(sPrefix), i1 - Start - Len(sPrefix))
            End If
        End If

        ' Bing And Google redirect links (/url?...url=...)
        If sUrl <> "" Then
            ' Runs on the result of the earlier steps, so a URL already unwrapped above can be cut
            ' again here if it still contains both markers.
            If sUrl.Contains("/url?") AndAlso sUrl.Contains("url=") Then
                sUrl = GetBetween2(sUrl, "url=", "&usg=")
            End If
        End If

        Return sUrl
    End Function
    ''' <summary>
    ''' Encodes to UTF-8 and decodes back. The preamble flag adds no BOM to GetBytes. Lone
    ''' surrogates come back as the replacement character, and other text is returned unchanged.
    ''' </summary>
    Public Function EncodeUTF8(ByVal str As String) As String
        Dim byt() As Byte
        Dim myUTF8Encoding As New System.Text.UTF8Encoding(True)

        byt = myUTF8Encoding.GetBytes(str)
        Return myUTF8Encoding.GetString(byt)
    End Function
    ''' <summary>
    ''' UTF-16 little-endian, two bytes per character. UnicodeBytesToString is its inverse.
    ''' </summary>
    Public Function UnicodeStringToBytes(ByVal str As String) As Byte()
        Return System.Text.Encoding.Unicode.GetBytes(str)
    End Function

    Public Function UnicodeBytesToString(ByVal bytes As Byte()) As String
        Return System.Text.Encoding.Unicode.GetString(bytes)
    End Function
    ' Time
    ' Sometimes we need to extract part for different times, not fixed
    Public Function GetRandom(Min As Integer, Max As Integer) As Integer
        ' One shared Random, seeded once from the system clock, is used by every call.
        Randomize()
        ' The upper bound is exclusive: GetRandom(1, 5) returns 1 to 4. If Max is less than Min,
        ' Next throws.
        SyncLock SharedRandom
            Return SharedRandom.Next(Min, Max)
        End SyncLock
    End Function

    ' Release 1.0.0.26
    Public Function NewNameFilter(sName As String) As String
        ' Replace
        sName = Replace(sName, "mailto:", "", 1, -1, CompareMethod.Text)

        ' Here is the code for special chars decoding
        sName = System.Net.WebUtility.HtmlDecode(sName)

        ' Release 1.0.0.26
        sName = Replace(sName, ControlChars.CrLf, "", 1, -1, CompareMethod.Text)
        sName = Replace(sName, vbCr, "", 1, -1, CompareMethod.Text)
        sName = Replace(sName, vbLf, "", 1, -1, CompareMethod.Text)
        ' Line breaks and tabs are removed rather than replaced with spaces, so "Ann\tLee" becomes
        ' "AnnLee".
        sName = Replace(sName, vbTab, "", 1, -1, CompareMethod.Text)

        sName = Trim(sName)

        ' Replace all double char spaces with simple space
        If sName <> "" Then
            ' \s also matches non-breaking and other Unicode spaces, so every run of them becomes
            ' one ordinary space.
            sName = System.Text.RegularExpressions.Regex.Replace(sName, "\s+", " ")
        End If

        Return sName
    End Function

    ' rev 1.0.0.32, fixed bugs including No Email found
    Public Function NewEmailFilter(ByVal sEmail As String) As String
        ' Release 1.0.0.26
        sEmail = Replace(sEmail, ControlChars.CrLf, "", 1, -1, CompareMethod.Text)
        sEmail = Replace(sEmail, vbCr, "", 1, -1, CompareMethod.Text)
        sEmail = Replace(sEmail, vbLf, "", 1, -1, CompareMethod.Text)
        sEmail = Replace(sEmail, vbTab, "", 1, -1, CompareMethod.Text)

        ' Strips leading and trailing dots, for example the full stop after an address at the end
        ' of a sentence. This happens before the space trim, so a dot behind a space is kept.
        sEmail = sEmail.Trim("."c) ' remove dots
        sEmail = Trim(sEmail)
        Return sEmail
    End Function
    ' Validated emails
    Public Function IsValidEmail(ByVal s As String) As Boolean
        Dim ReturnValue As Boolean

        Try
            If s <> "" Then
                ' The suffix test is case-sensitive, so "x.SVG" still reaches the attribute check.
                If s.EndsWith(".svg") OrElse s.EndsWith(".js") Then
                    Return False
                End If
            End If
        Catch
        End Try

        Try
            ' Validity is decided by the framework's EmailAddressAttribute pattern. Any exception
            ' it raises counts as invalid.
            ReturnValue = (New System.ComponentModel.DataAnnotations.EmailAddressAttribute()).IsValid(s)
        Catch
            ReturnValue = False
        End Try

        Return ReturnValue
    End Function

    ' release 1.0.0.43
    Public Function CheckMaximumThreadsPerDomain(sURL As String) As Boolean
        Dim Domain As String
        Dim TotalDomainsFound As Long = 0

        Try
            Dim uri As New Uri(sURL)
            Domain = uri.Host
            Domain = LCase(Replace(Domain, "www.", "", 1, -1, CompareMethod.Text)) ' We will make easy for comparing
        Catch
            Domain = "" ' We will make it empty to exit from this function
        End Try

        If Domain <> "" Then
            SyncLock Threads
                For Each cT As MyThread In Threads
                    If Not cT Is Nothing Then
                        ' This is a substring match on each thread's URL and is case-sensitive, so
                        ' a thread on "mysite.com" also counts toward "site.com".
                        If cT.GetURL.Contains(Domain) Then
                            TotalDomainsFound += 1
                        End If
                    End If
                Next
            End SyncLock
        End If

        ' If the task is equal or less - proceed
        If TotalDomainsFound < EESettings.ConnectionSettings.MaxThreadsPerDomain Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same count as CheckMaximumThreadsPerDomain, but the limit is passed in instead of read from
    ''' the settings.
    ''' </summary>
    Public Function CheckMaximumThreadsPerDomain2(sURL As String, MaxThreads As Integer) As Boolean
        Dim Domain As String
        Dim TotalDomainsFound As Long = 0

        Try
            Dim uri As New Uri(sURL)
            Domain = uri.Host
            Domain = LCase(Replace(Domain, "www.", "", 1, -1, CompareMethod.Text)) ' We will make easy for comparing
        Catch
            Domain = "" ' We will make it empty to exit from this function
        End Try

        If Domain <> "" Then
            SyncLock Threads
                For Each cT As MyThread In Threads
                    If Not cT Is Nothing Then
                        If cT.GetURL.Contains(Domain) Then
                            TotalDomainsFound += 1
                        End If
                    End If
                Next
            End SyncLock
        End If

        ' If the task is equal or less - proceed
        If TotalDomainsFound < MaxThreads Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Release 1.0.0.3
    Public Sub ThreadsRemoveByThreadID(sThread As String)
        SyncLock Threads
            ' Find returns the first thread with this ID, so only one entry is removed even if the
            ' ID repeats.
            Dim thr As MyThread = Threads.Find(Function(t As MyThread) t.GetID = sThread)
            If Not thr Is Nothing Then
                Threads.Remove(thr)
            End If
        End SyncLock
    End Sub
    ' Release 1.0.0.3
    Public Sub ThreadsSERemoveByThreadID(sThread As String)
        SyncLock ThreadsSE
            Dim thr As MyThread = ThreadsSE.Find(Function(t As MyThread) t.GetID = sThread)
            If Not thr Is Nothing Then
                ThreadsSE.Remove(thr)
            End If
        End SyncLock
    End Sub

    Public Function CheckSuperURL(sURL As String) As Boolean
        Dim arrPages() As String ' revision 1.0.0.11
        Dim ReturnValue As Boolean = False

        If EESettings.ConnectionSettings.PriorityPagesCheck = True Then
            ' revision 1.0.0.11
            ' get what lets see what is in here
            arrPages = Split(EESettings.ConnectionSettings.PriorityPagesText, ",")

            ' This is the first match
            Dim strTempMatch As String

            ' We will have to extract the string from the URL
            Try
                Dim uri As New Uri(sURL)

                strTempMatch = uri.AbsolutePath
            Catch
                ' A relative or malformed URL makes the Uri constructor throw, so the path is
                ' empty and the result is False.
                strTempMatch = "" ' We will make it empty to exit from this function
            End Try

            If strTempMatch <> "" Then
                ' So we have some page here
                ' Revision 1.0.0.11
                ' Is this URL any contain 
                For Each str As String In arrPages
                    If str <> "" Then
                        ' This match is case-sensitive, unlike the URL filter in CheckExtensions.
                        If strTempMatch.Contains(str) Then
                            Return True
                        End If
                    End If
                Next

            End If
        End If

        Return ReturnValue
    End Function

    ' Appears when user click search link on social PPC report form
    ' Release 1.0.0.26
    Public Sub ShowNotification(sType As Integer, ByRef ParentForm As Form)
        ' The form is shown, owned by ParentForm, before its texts are set. Indexes 324 to 330 of
        ' LCL must already have been loaded by LoadLanguage.
        frmNotification.Show(ParentForm)

        frmNotification.Text = LCL(330)
        ' 0 selects the Facebook steps and 1 the Twitter steps. Any other value only changes the
        ' title.
        Select Case sType
            Case 0
                frmNotification.step1.Text = LCL(324)
                frmNotification.step2.Text = LCL(325)
                frmNotification.step3.Text = LCL(326)

                ' Frist show picture
                frmNotification.pictureFacebook.Visible = True
                frmNotification.pictureTwitter.Visible = False

                ' Define help link
                frmNotification.LinkHelp.Text = "https://help.example/extract-emails-from-facebook.htm"
            Case 1
                frmNotification.step1.Text = LCL(327)
                frmNotification.step2.Text = LCL(328)
                frmNotification.step3.Text = LCL(329)

                ' Frist show picture
                frmNotification.pictureFacebook.Visible = False
                frmNotification.pictureTwitter.Visible = True

                ' Define help link
                frmNotification.LinkHelp.Text = "https://help.example/extract-emails-from-twitter.htm"
        End Select
    End Sub

    ' revision 1.0.0.11
    ' Release 1.0.0.14  tries to add site to keep for later
    ' release 1.0.0.11 saves file to save later on the hard-drive
    Public Sub WriteFile(sText As String, sURL As String)
        Try
            sURL = Replace(sURL, ":", "_")
            sURL = Replace(sURL, "/", "_")
            sURL = Replace(sURL, "\", "_")
            sURL = Replace(sURL, "?", "_")
            sURL = Replace(sURL, ">", "_")
            sURL = Replace(sURL, "<", "_")
            sURL = Replace(sURL, "*", "_")
            sURL = Replace(sURL, "#", "_")
            ' False overwrites any page already cached under the same name.
            My.Computer.FileSystem.WriteAllText(GetAppDataPath() & "\TempCache\" & sURL & ".html", sText, False)
        Catch
            ' ignore exceptions...
        End Try
    End Sub

    ' Release 1.0.0.47
    Public Sub PrepareTwitter()
        ' Resets the shared counters, result structure and collections before a search, so results
        ' from a previous run do not carry over. A fresh CookiesAndAgent is created at the end.
        frmMain.TimerTOQ.Enabled = True
        frmMain.FirstEmailFound = False
        frmTwitter.TwitterStopButton = False

        frmMain.tabControl1.SelectTab(1)
        StopButtonPressed = False

        ' Release 1.0.0.12
        '------------------
        ProcessedCounter = 0
        GlobalTotalSkipped = 0

        FormMinuteReport = New MinuteReports

        ' Start processing
        SER = New sSearchEmailsResult()
        frmMain.ProcessingTime.StartTime = Now()
        frmMain.ProcessingTime.StopTime = Nothing
        ' NowSearching is cleared while the collections are emptied, and set again only after they
        ' are cleared.
        frmTwitter.NowSearching = False

        SeenURLs.Clear()
        Domains.Clear()
        URLAttempts.Clear()
        frmMain.ListDomains.Items.Clear()

        frmTwitter.NowSearching = True
        frmMain.TWNowProcessing = True
        CookiesAndUserAgent = New CookiesAndAgent
    End Sub
End Module
End Namespace
