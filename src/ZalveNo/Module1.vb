Imports System.Threading
Imports System.Net

Namespace ZalveNo
Partial Module Module1
    Public FormMinuteReport As New MinuteReports
    Public RS As _ReportStatus
    Public MyQueue() As sQueue
    Public numEmptyUids As Integer
    Public Threads As New List(Of MyThread)
    Public ThreadsSE As New List(Of MyThread)

    Public TOQ As New List(Of sToq)
    Public Domains As New List(Of sDomains)
    ''' <summary>
    ''' Unlike TOQ, which AddSEURL wraps in SyncLock, these two sets have no lock here, so any
    ''' access from worker threads has to arrange its own locking.
    ''' </summary>
    Public SeenURLs As New HashSet(Of String) ' not thread safe
    Public URLAttempts As New HashSet(Of String) ' not thread safe


    Public CurrentLicense As _LicenseType
    Public EESettings As sSettings
    Public Protocols() As String
    Public FBExtractUIDsTerminate As Boolean
    Public CancelFolderSearch As Boolean
    Public LCL() As String
    Public ProcessedCounter As Long
    Public SentCounter As Integer
    Public VerifiedCounter As Integer
    Public PartialUpdate As Boolean
    Public GlobalTotalSkipped As Long
    Public CaptchaReferer As String
    Public ReplyFromDownloader As _ReplyFromDownloaderType
    Public SER As sSearchEmailsResult
    Public frmCaptchaVisible As Boolean
    Public frmManualParserButtonChooseRuleChecked As Boolean
    Public QueueBuffer2 As New List(Of sQueueList)
    Public QueueUpdateBuffer As New List(Of sQueueList)

    Public Emails As New HashSet(Of String)
    Public frmFacebook2Visible As Boolean = False
    Public DefaultSenderTemplateSubject As String = "We have published the latest version"
    Public DefaultSenderTemplateBody As String = My.Resources.DefaultEmail
    Friend ApplicationFontFamily As FontFamily = FontFamily.GenericSansSerif
    Public EmailsBuffer As New List(Of sListEmails)
    Public TerminateProjectLoading As Boolean = False
    Public CookiesAndUserAgent As CookiesAndAgent
    Public StopButtonPressed As Boolean
    Public DomainBlockQueue As New List(Of String)
    Public URLsRemoveQueue As New List(Of ListViewItem)
    Public TOQPrevious As New List(Of sToq)
    Public ThisMinuteEmailsFound As Integer
    Public ThisMinuteUrlsFound As Integer
    Public EmailsFoundThisSession As Integer

    ''' <summary>
    ''' Refreshes both counters by scanning ListEmailsCacheV2. Each Get function catches its own
    ''' exceptions, so the Try here only guards the assignments.
    ''' </summary>
    Sub RecalcStatus()
        Try
            VerifiedCounter = GetVerifiedEmailsNum()
            SentCounter = GetSentEmailsNum()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counts the cache entries whose ImageIndex is 4. If enumeration throws, for example because
    ''' the list changes during the loop, Exit Function returns the partial count reached so far,
    ''' because the function's return variable keeps its value.
    ''' </summary>
    Public Function GetVerifiedEmailsNum() As Integer
        Try
            GetVerifiedEmailsNum = 0
            For Each lEV As ListEmailsCacheV2Structure In ListEmailsCacheV2
                If lEV.ImageIndex = 4 Then GetVerifiedEmailsNum += 1
            Next
        Catch ex As Exception
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Counts the entries whose Subitem24 is not empty. It uses the same partial-count-on-exception
    ''' behaviour as GetVerifiedEmailsNum.
    ''' </summary>
    Public Function GetSentEmailsNum() As Integer
        Try
            GetSentEmailsNum = 0
            For Each lEV As ListEmailsCacheV2Structure In ListEmailsCacheV2
                If lEV.Subitem24 <> "" Then GetSentEmailsNum += 1
            Next
        Catch ex As Exception
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Builds the path by appending a fixed subfolder to the roaming ApplicationData folder. Main
    ''' creates the folder when it is missing.
    ''' </summary>
    Public Function GetAppDataPath() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ZalveNo"
    End Function

    Sub Main()

        ' Runs the whole application under an impersonation of the current Windows identity. The
        ' Using block reverts it when Main returns.
        Using identity = System.Security.Principal.WindowsIdentity.GetCurrent().Impersonate()
            Try
                ' A failure to create the folder is swallowed, so later code cannot rely on the
                ' folder existing.
                If Not IO.Directory.Exists(GetAppDataPath()) Then IO.Directory.CreateDirectory(GetAppDataPath())
            Catch ex As Exception
            End Try

            ' Settings must load before LoadLanguage, because the language file name is read from
            ' EESettings.Langs at EESettings.CurrentLang.
            LoadSettings()
            LoadDefaults()

            GlobalTotalSkipped = 0

            FormMinuteReport = New MinuteReports

            SER = New sSearchEmailsResult
            ProcessedCounter = 0

            ' ReDim Protocols(3) makes four slots, 0 to 3, but only three are assigned, so
            ' Protocols(3) stays Nothing.
            ReDim Protocols(3)
            Protocols(0) = "mailto:"
            Protocols(1) = "skype:"
            Protocols(2) = "ftp:"

            ' Exception handlers
            AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf UnhandledExceptionHandler
            ' Both handlers are attached before any Application.Run, so the splash and main
            ' message loops are covered.
            AddHandler Application.ThreadException, AddressOf HandleFormException

            LoadLanguage(EESettings.Langs(EESettings.CurrentLang).FileName)

            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)


            ' Each Run blocks until its form closes, so the main form starts only after the splash
            ' form has closed.
            Application.Run(Splash)
            Application.Run(frmMain)
        End Using
       
    End Sub

    Private wsExNr As Integer = 0

    Public ListQueueCacheV2 As New List(Of ListQueueCacheV2Structure)
    Public ListEmailsCacheV2 As New List(Of ListEmailsCacheV2Structure)

    ''' <summary>
    ''' Adds PlusResults to the number after StartKey and rebuilds the URL. Example:
    ''' "q=cat&amp;start=10&amp;hl=en" with key "start=" and 10 gives start=7 and [end]=15, so the
    ''' value is Mid(...,13,2)="10" and the result is "q=cat&amp;start=20&amp;hl=en". A missing key
    ''' or any exception returns Nothing, and Val turns non-numeric text into 0.
    ''' </summary>
    Function GetNextSEUrl(StartURL As String, StartKey As String, PlusResults As Integer) As String
        Try
            Dim start As Integer = InStr(StartURL, StartKey)
            If start = 0 Then Exit Function
            Dim [end] As Integer = InStr(start + 1, StartURL, "&")
            Dim startval As Integer
            ' With no following "&", the value runs to the end of the string. Setting [end] to Len
            ' leaves p2 empty.
            If [end] = 0 Then
                [end] = Len(StartURL)
                startval = Val(Mid(StartURL, start + Len(StartKey)))
            Else
                startval = Val(Mid(StartURL, start + Len(StartKey), [end] - start - Len(StartKey)))
            End If
            startval = startval + PlusResults
            Dim p1 As String = Mid(StartURL, 1, start + Len(StartKey) - 1)
            Dim p2 As String = ""
            If [end] <> Len(StartURL) Then p2 = Mid(StartURL, [end])
            GetNextSEUrl = p1 & startval & p2
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' One GUID ties the TOQ entry to the row added to the main form's queue list. TOQ keeps the
    ''' encoded URL, while the list shows the decoded one, and decoding failures are ignored.
    ''' </summary>
    Sub AddSEURL(URL As String, Key As String, ToqSEType As TOQ_Types, GR As _GlobalRules)
        Dim guid As String = GetGUID()

        SyncLock TOQ
            TOQ.Add(New sToq(URL, 0, ToqSEType, guid, 0, Key, sToqMainType.TypeSearchEngines, GR, Nothing))
        End SyncLock

        Try
            URL = WebUtility.UrlDecode(URL)
        Catch : End Try
        frmMain.AddListQueueSub(URL, 0, ToqSEType, guid)
    End Sub

    ''' <summary>
    ''' arrLen is the element count minus one. For bounds 0..4, arrLen is 4, so outArr(3) holds four
    ''' elements: the first index elements, then the uBound-index elements after the removed one. An
    ''' empty array has arrLen -1 and is left unchanged. The copies assume the array starts at index
    ''' 0.
    ''' </summary>
    Public Sub RemoveAt(Of T)(ByRef arr As T(), ByVal index As Integer)
        Dim uBound As Integer = arr.GetUpperBound(0)
        Dim lBound As Integer = arr.GetLowerBound(0)
        Dim arrLen As Integer = uBound - lBound

        If arrLen <> -1 Then
            If index < lBound OrElse index > uBound Then
                Throw New ArgumentOutOfRangeException(String.Format("Index must be from {0} to {1}.", lBound, uBound))
            Else
                'create an array 1 element less than the input array
                Dim outArr(arrLen - 1) As T
                'copy the first part of the input array
                Array.Copy(arr, 0, outArr, 0, index)
                'then copy the second part of the input array
                Array.Copy(arr, index + 1, outArr, index, uBound - index)

                arr = outArr
                outArr = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns a new GUID in the default hyphenated 36-character form.
    ''' </summary>
    Public Function GetGUID() As String
        Dim myGUID = Guid.NewGuid()
        Dim myGUIDString As String
        myGUIDString = myGUID.ToString()
        Return (myGUIDString)
    End Function

    ''' <summary>
    ''' Children are recursed with the default arguments, so Recursive=False only stops descent
    ''' below the top control. Exceptions stop the walk silently.
    ''' </summary>
    Friend Sub FormControl_ApplyApplicationFont(ControlToApply As Control, Optional Recursive As Boolean = True, Optional ContainerCheck As Boolean = False)
        Try
            ApplyApplicationFont(ControlToApply)
            If Recursive AndAlso ControlToApply.HasChildren Then
                For Each CC In ControlToApply.Controls
                    FormControl_ApplyApplicationFont(CC)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ApplyApplicationFont(ControlToApply As Control)
        Try
            ControlToApply.Font = FormControl_CreateApplicationFontProperty(ControlToApply.Font)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the base font's size, style and unit but swaps its family to ApplicationFontFamily,
    ''' and a Nothing base uses SystemFonts.DefaultFont. For example, a 9pt bold font becomes 9pt
    ''' bold in the application family, or 12pt bold if FontSize=12 is passed.
    ''' </summary>
    Friend Function FormControl_CreateApplicationFontProperty(FontToBaseUpon As Font, Optional FontSize As Single = 0.0R) As Font
        If FontToBaseUpon Is Nothing Then
            FontToBaseUpon = SystemFonts.DefaultFont
        End If

        Dim Result As Font
        With FontToBaseUpon
            If FontSize > 0.0R Then
                Result = New Font(ApplicationFontFamily, FontSize, .Style, .Unit)
            Else
                Result = New Font(ApplicationFontFamily, .Size, .Style, .Unit)
            End If
        End With

        Return Result
    End Function

End Module
End Namespace
