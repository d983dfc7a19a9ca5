Imports ChilkatSoap
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Net.Mail
Imports System.IO
Imports System.Text
Imports ZalveNo.Calvaza
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Threading.Thread
Imports WhoisClient
Imports CefSharp
Imports System.Timers
Imports System.IO.Compression
Imports KellermanSoftware.NetEmailValidation
Imports System.Xml
Imports System.Runtime.Serialization
Imports System.Security.Cryptography

Namespace ZalveNo
Partial Module Module1

    ''' <summary>
    ''' Restores the shared settings from settings.xml in the app-data folder, or rebuilds them from
    ''' built-in defaults, and always finishes at LasyLang, which fills the language list. A file is
    ''' kept only when it parses, carries the marker string and has a non-zero ThreadsNum. In every
    ''' other case the whole object is replaced by defaults, so no field from a rejected file
    ''' survives.
    ''' </summary>
    Public Sub LoadSettings()
        Dim Settings As New IniFile

        ' KO Structure
        If File.Exists(GetAppDataPath() & "\settings.xml") Then
            ' A read or parse error is shown in a message box and not rethrown. EESettings then
            ' keeps whatever it held before this call, which on a first call is Nothing, so the
            ' check below sends control to the defaults.
            Try
                ' The whole file is read as text and encoded back to UTF-8 bytes in memory, so the
                ' reader below works on a buffer and not on the open file.
                Using Stream As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(File.ReadAllText(GetAppDataPath() & "\settings.xml")))
                    ' The limits are raised so that long string fields, such as the
                    ' comma-separated filter lists, and large arrays are not rejected by the
                    ' reader's default quotas.
                    Dim Quotas As New XmlDictionaryReaderQuotas
                    Quotas.MaxArrayLength = 1000000000
                    Quotas.MaxStringContentLength = 1000000000

                    Dim DictionaryReader = XmlDictionaryReader.CreateTextReader(Stream, Quotas)

                    ' With verifyObjectName set to True, ReadObject throws when the root element
                    ' does not match the sSettings data contract. That exception lands in the
                    ' Catch above.
                    EESettings = CType(New DataContractSerializer(GetType(sSettings)).ReadObject(DictionaryReader, True), sSettings)

                    DictionaryReader.Close()
                    DictionaryReader.Dispose() : DictionaryReader = Nothing
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' Only a file that was itself produced from these defaults, and so carries the marker,
            ' is accepted, and a zero thread count also counts as broken. The GoTo skips the whole
            ' defaults block.
            If EESettings IsNot Nothing AndAlso EESettings.CheckSettingsBroken = "ThanksGodImFine" AndAlso EESettings.ConnectionSettings.ThreadsNum <> 0 Then
                GoTo LasyLang
            End If
        End If

        ' From here on, defaults are built on a fresh object. Every list is created empty, so
        ' later code can call Add on it without checking for Nothing.
        EESettings = New sSettings
        EESettings.EmailServer = New List(Of sEmailServer)
        ' The marker is stored in the defaults, so saving them and loading them back passes the
        ' validity check above.
        EESettings.CheckSettingsBroken = "ThanksGodImFine"

        EESettings.CaptchaMode = 0
        EESettings.FBExtractMode = 0
        EESettings.FBFollowWork = True
        EESettings.FBFollowPosts = True
        EESettings.FBFollowWebsites = -1

        EESettings.WhoisCheckerMode = 0


        ' Most limits come in pairs. A Check flag turns a feature on and the matching Num holds
        ' its value; for example, MaximumURLLengthCheck True goes with MaximumURLLengthNum 256.
        With EESettings.ConnectionSettings
            .MaximumEmailsCheck = False
            .MaximumEmailsNum = 10000
            .MaximumPagesCheck = False
            .MaximumPagesNum = 10000
            .MaximumURLLengthCheck = True
            .MaximumURLLengthNum = 256
            .PriorityPagesCheck = True
            .PriorityPagesText = "contact,feedback,support,about,company,staff,member,client"
            .EmailSameDomainCheck = False
            .SkipIfEmailsNotExistsCheck = True
            .SkipIfEmailsNotExistsNum = 20
            .SkipIfNewEMailsNotExistsCheck = True
            .SkipIfNewEMailsNotExistsNum = 50
            .SkipIfTimeoutCheck = True
            .SkipIfTimeoutNum = 3
            .UseTimeoutCheck = True
            ' TimeoutFrom and TimeoutTo form a range from 1 to 3, used together with
            ' UseTimeoutCheck.
            .TimeoutFrom = 1
            .TimeoutTo = 3
            .HTTPRedirectCheck = True
            .UseRobotsTxt = True
            ' The default user agent ends with the assembly's product version, so it changes with
            ' each build.
            .UserAgentText = "ZalveNo " & Application.ProductVersion
            .RefererText = ""
            .TimeOutNum = 15
            .RetryNum = 2
            ' This default is non-zero, so freshly saved defaults meet the ThreadsNum condition of
            ' the load check.
            .ThreadsNum = 10
            .UseCustomUserAgent = False
            .MaxThreadsPerDomain = 5
            .CountryName = "Worldwide"
            .MaximumEmailsPerURLCheck = False
            .MaximumEMailsPerURLNum = 1000
            .AutoLoadLastProject = True
            .ReloadURLIfNothingFound = False
        End With

        With EESettings.URLFilter
            ' The exclusion list is a single comma-separated string. The next line appends more
            ' entries to it with &= rather than starting a new value.
            .URLCantContainText = ".3g2,.3gp,.3gp2,.3gpp,.3gpp2,.ace,.ani,.arc,.arj,.asf,.asx,.avi,.bh,.bin,.bing.,.bmp,.cab,.cla,.class,.css,.dat,.drv,.exe,.f4v,.flv,.gif,.google.,.gtp,.gz,.h264,.ico,.jar,.jpeg,.jpg,.js,.lha,.m4v,.mid,.mkv,.mod,.moov,.mov,.mp2,.mp3,.mp4,.mpeg,.mpg,.mts,.pdf,.png,.rar,.riff,.rm,.rmi,.spl,.srt,.stl,.swf,.tar,.tif,.tiff,.vcd,.vid,.vob,.wav,.wm,.wmv,.xbm,.yahoo.,.yuv,.z,.zip,addreply.php,altavista.com,answers.com,ask.com,baidu.com,dictionary.reference.com,doubleclick,editpost.php,formmail.php,fraud,go.mail.ru,googleadservices.com,javascript,msn.com,nova.rambler.ru,pms.php,print.php,profil.php,report.php,scam,spam,usercp.php,www.w3.org,yandex.,.dmg,.webp"
            .URLCantContainText &= ",r.search.aol.com,.aol.com/aol/video,.aol.com/search,.microsoft.com,adblock.,/aol/settings,/aol/image/,/aol/image,oidc.search.aol.com,/aol/video,/login?,/share.php?,/sharer.php?,/dk?st,/update.bml?,/share?url,twitter.com/share?,ri.search.aol.com,identity/login.bml?,.doc,backurl="
        End With

        With EESettings.EmailFilter
            ' The e-mail exclusion list is held the same way, as one comma-separated string
            ' extended by the following line.
            .EMailCantContainText = "-join,...@,.apps.messenger.live.com,.gif,.google.com,.googlegroups.com,.htm,.html,.jpeg,.jpg,.php,.png,@cc.com,@company.com,@example.com,@fraudtest.com,@yourdomain,@youremail.com,@yourname.com,abuse,abuse.net,antispam,anydomain,anyone@,bugraq,cc.com,company.com,daemon,email.com,example.com,ezine,fidonet,fraud,fraudtest.com,illegel.com,junk,listme,listserv,mailer-daemon,majordomo,mediaone.net,noreply,nospam,notice,ours.com,postmaster,privacy,remove,removeme,ripoff,scam,spam,spamcop,spamcop.net,subscribe,unsubscribe,username,your@email.com,yourdomain,youremail.com,yourname,yourname.com,.webp,rating@mail.ru"
            .EMailCantContainText &= ",lodash@,zepto@,react-dom@,sa-min@,0.0.0-68@,hls@,root@,@0.0,0.0@,@1.,@0.,eurnzd@,gbpjpy@,eurcad@,gbpcad@,gbpaud@,gbpusd@,0.0.0,@4.,@1.,@2.,@3.,@5.,@6.,@7.,@8.,@9.,@0.,.content@,@filterempty.,dev@sample.example,react@,@sentry"
        End With

        With EESettings.OtherSettings
            .PlaySoundCheck = True
            .PlaySoundPathText = ""
            .ChangeSearchEngineCheck = True
            .HistoryMaxNumCheck = True
            .HistoryMaxNumCheck = True
            .PageMaxSizeCheck = True
            .PageMaxSizeNum = 2048

            .URLQueueMaxCheck = True
            .URLQueueMaxNum = 150000

            .ResultsAutoSaveCheck = True
            .ResultsAutoSaveNum = 5

            ' Each comma-separated entry here is a text variant that stands for a dot.
            ' ATReplacements below holds variants that stand for the at sign in the same way.
            .DotReplacements = "(dot),[dot],DOT,Точка,(.),(bod),(dot),(piste),(pont),(ponto),(punct),(punkt),(punkts),(punktur),(punt),(punto),(taškas),(tocka),-.-,.</span>,.<span class=b0>,.<span class=b1>,.<span class=b2>,.<span class=b3>,.<span class=b4>,.<span class=b5>,.<span class=b6>,[.],[bod],[DOT],[piste],[pont],[ponto],[punct],[punkt],[punkts],[punktur],[punt],[punto],[taškas],[tocka],_._,_bod_,_DOT_,_piste_,_pont_,_ponto_,_punct_,_punkt_,_punkts_,_punktur_,_punt_,_punto_,_taškas_,_tocka_,{.},{bod},{dot},{piste},{pont},{ponto},{punct},{punkt},{punkts},{punktur},{punt},{punto},{taškas},{tocka},<.>,</em>.,<bod>,<dot>,<piste>,<pont>,<ponto>,<punct>,<punkt>,<punkts>,<punktur>,<punt>,<punto>,<taškas>,<tocka>,bod,-bod-,dot,-dot-,piste,-piste-,pont,-pont-,ponto,-ponto-,punct,-punct-,punkt,-punkt-,punkts,-punkts-,punktur,-punktur-,punt,-punt-,punto,-punto-,taškas,-taškas-,tocka,-tocka-"
            .ATReplacements = "(at),[at],[dog],aet,apenstaartje,apestaartje,arroba,AT,ät,ätt,eta,hja,hjá,krøllalfa,kukac,la,malpa,malpka,na,nospam,nospam @,pri,snabel,snabel-a,taškas,zav,zavinac,znak,Собачка,(),(@),(a),(à),(aet),(apenstaartje),(apestaartje),(arroba),(at),(ät),(ätt),(eta),(hja),(hjá),(krøllalfa),(kukac),(malpa),(malpka),(nospam)@,(pri),(Shift+2),(snabel),(snabel-a),(taškas),(wpisz znak @),(zav),(zavinac),(znak @),(znak),(собака),)nospam,.@.,.a.,.à.,.aet.,.apenstaartje.,.apestaartje.,.arroba.,.at.,.ät.,.ätt.,.eta.,.hja.,.hjá.,.krøllalfa.,.kukac.,.malpa.,.malpka.,.nospam.,.pri.,.snabel.,.snabel-a.,.taškas.,.zav.,.zavinac.,.znak.,-@-,@ nospam,@(nospam),@[nospam],@<em>,@<span class=b0>,@<span class=b1>,@<span class=b2>,@<span class=b3>,@<span class=b4>,@<span class=b5>,@<span class=b6>,@nospam,@-nospam-,@nospam.,[@],[],[a],[à],[aet],[apenstaartje],[apestaartje],[arroba],[AT],[ät],[ätt],[dog],[eta],[hja],[hjá],[krøllalfa],[kukac],[malpa],[malpka],[nospam]@,[pri],[snabel],[snabel-a],[sobaka],[taškas],[zav],[zavinac],[znak],]nospam,_@_,_a_,_à_,_aet_,_apenstaartje_,_apestaartje_,_arroba_,_AT_,_ät_,_ätt_,_eta_,_hja_,_hjá_,_krøllalfa_,_kukac_,_malpa_,_malpka_,_pri_,_snabel_,_snabel-a_,_taškas_,_zav_,_zavinac_,_znak_,{@},{a},{à},{aet},{apenstaartje},{apestaartje},{arroba},{at},{ät},{ätt},{eta},{hja},{hjá},{krøllalfa},{kukac},{malpa},{malpka},{pri},{snabel},{snabel-a},{taškas},{zav},{zavinac},{znak},~@~,~a~,~à~,~aet~,~apenstaartje~,~apestaartje~,~arroba~,~at~,~ät~,~ätt~,~eta~,~hja~,~hjá~,~krøllalfa~,~kukac~,~malpa~,~malpka~,~pri~,~snabel~,~snabel-a~,~taškas~,~zav~,~zavinac~,~znak~,<@>,<-@->,<a>,<-a->,<à>,<-à->,<aet>,<-aet->,<apenstaartje>,<-apenstaartje->,<apestaartje>,<-apestaartje->,<arroba>,<-arroba->,<at>,<-at->,<ät>,<-ät->,<ätt>,<-ätt->,<eta>,<-eta->,<hja>,<-hja->,<hjá>,<-hjá->,<krøllalfa>,<-krøllalfa->,<kukac>,<-kukac->,<malpa>,<-malpa->,<malpka>,<-malpka->,<pri>,<-pri->,<snabel>,<-snabel->,<snabel-a>,<-snabel-a->,<taškas>,<-taškas->,<zav>,<-zav->,<zavinac>,<-zavinac->,<znak>,<-znak->,-a-,-à-,-aet-,-apenstaartje-,-apestaartje-,-arroba-,-at-,-ät-,-ätt-,-eta-,-hja-,-hjá-,-krøllalfa-,-kukac-,-malpa-,-malpka-,nospam@,-nospam-@,-pri-,-snabel-,-snabel-a-,-taškas-,-zav-,-zavinac-,-znak-,Собачка"


            ' The value packs three phone patterns into one string, separated by semicolons. The
            ' minimum length of 10 and maximum of 14 below bound what counts as a number.
            .ExtractPhonesRegExp = "(\+[1-9][0-9]*(\([0-9]*\)|-[0-9]*-))?[0]?[1-9][0-9\-. ]*;(\+[0-9]( |-|\+)?)?(\(?[0-9]{3}\)?|[0-9]{3})( |-)?([0-9]{3}( |-)?[0-9]{4}|[a-zA-Z0-9]{7});(\+[1-9]\.[0-9]*([0-9]*|-[0-9]*-))?[0]?[1-9][0-9\-. ]*"
            .ExtractPhonesMinLength = 10
            .ExtractPhonesMaxLength = 14
            .ExtractPhones = False
            .ExtractSkype = True
            ' The lookbehind requires the text "skype:" before the name but leaves that prefix out
            ' of the match itself.
            .ExtractSkypeRegExp = "(?<=skype:)[a-zA-Z][a-zA-Z|0-9|,|\-|_|\.]+"

            ' This line overrides the empty sound path set earlier in the same block; the later
            ' assignment wins, so the default points to a wav file in the executable's folder.
            .PlaySoundPathText = Application.StartupPath & "\Sound 01.wav"


            .SkipAllCaptchaRequests = False

            ' The masks form one comma-separated string, stored the same way as the other list
            ' settings.
            .ExtractPhonesMask = "+###########,#?###?###?####,#?###?#######,#?###?###?##?##,#?###??###?####,+#?##########,+##?##?########,+??###?###?####,+??###?###?##?##,#?###?###?####,?###??###?####,?###??###?##?##,#??###??###?##?##,#??###??###?####,+#?###?###?####,+#?###?##?##?###,+#?###?###?##?##,####?##?##?###,####?###?####,###?###?####,1?800?###?####,1?888?###?####,###?####,##?##?##,#?###?###?##?##,+##?##?#######,#??###?###?####,+#??###?###?####,(###)###?####,(###)??###?####"
        End With

        EESettings.VerifierSkipVerified = True
        EESettings.VerifierFakeCheck = False

        EESettings.SenderMode = 0
        EESettings.SenderModeNum = 200
        EESettings.SenderSkipProcessedEmails = True
        ' Port 25 is the standard SMTP port.
        EESettings.VerifierSMTPPort = 25

        ' The history lists for recent inputs start empty on the defaults path. A loaded file
        ' brings its own lists.
        EESettings.FBLastInteres = New List(Of String)
        EESettings.FBLastRole = New List(Of String)
        EESettings.FBLastCity = New List(Of String)
        EESettings.TWLastRole = New List(Of String)
        EESettings.TWLastCity = New List(Of String)
        EESettings.YelpLastCity = New List(Of String)
        EESettings.YelpLastKeyword = New List(Of String)
        EESettings.WWWLastURL = New List(Of String)

        EESettings.SELastKeys = New List(Of String)


        EESettings.SenderAccounts = New List(Of _SenderAccount)

        EESettings.LastTexts = New _LastTexts
        EESettings.RemoveLast = New List(Of String)
        EESettings.SearchLast = New List(Of String)
        EESettings.CompanyLast = New List(Of String)
        EESettings.CompanySameDomain = True
        EESettings.CompanyLastText = ""

        EESettings.SearchEngines.AOL = True
        EESettings.SearchEngines.ASK = True
        EESettings.SearchEngines.Bing = True
        EESettings.SearchEngines.Google = True
        EESettings.SearchEngines.Yahoo = True
        EESettings.SearchEngines.AOL2 = True
        EESettings.SearchEngines.ASK2 = True
        EESettings.SearchEngines.Bing2 = True
        EESettings.SearchEngines.Google2 = True
        EESettings.SearchEngines.Yahoo2 = True

        ' CurrentLang is an index into Langs as filled at LasyLang: 0 English, 1 Russian, 2
        ' Polish, 3 Chinese, 4 Ukrainian, 5 Italian, 6 Spanish. For example, an "it" UI culture
        ' gives 5, which is Langs(5), Italian. Any culture not tested here stays 0, and 4 is never
        ' picked automatically. This runs only when defaults are built, so a loaded CurrentLang is
        ' kept.
        EESettings.CurrentLang = 0
        Try
            If Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "ru" Then
                EESettings.CurrentLang = 1
            End If
            If Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "pl" Then
                EESettings.CurrentLang = 2
            End If
            If Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "zh" Then
                EESettings.CurrentLang = 3
            End If
            If Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "it" Then
                EESettings.CurrentLang = 5
            End If
            If Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "es" Then
                EESettings.CurrentLang = 6
            End If
        Catch ex As Exception
        End Try

        ' InstallDate is set only on the defaults path. A settings file that fails the load check
        ' therefore gets today's date.
        EESettings.InstallDate = Today.Date
        EESettings.WelcomeOnStartup = True

        EESettings.TWLastCombo = 0
        EESettings.TWMaxDepth = 0
        EESettings.TWMaxURLs = 500
        EESettings.FBLastCombo = 0
        EESettings.FBMaxDepth = 0
        EESettings.FBMaxURLs = 500
        EESettings.FBKeywordText = ""
        EESettings.FBLastGroup = 0
        EESettings.FBLastSearchType = 1

        ' The generator fields are stored as strings, and the template carries the {NUMBER} and
        ' {ORDER} placeholders.
        EESettings.LastTexts.GeneratorTemplate = "http://www.site.com/members/forum/index.php?userid={NUMBER}&section={ORDER}"
        EESettings.LastTexts.GeneratorOrder = "1542251"
        EESettings.LastTexts.GeneratorStartFrom = "100000"
        EESettings.LastTexts.GeneratorNumberKolvo = "100"
        EESettings.LastTexts.GeneratorStep = "10"
        EESettings.LastTexts.GeneratorNumberLinks = "7"

        EESettings.sKey = ""

        EESettings.LastTexts.SearchbyListDepthCombo = 0
        EESettings.LastTexts.SearchbyListDepthText = 0
        EESettings.LastTexts.SearchbyListMaxUrls = 1000
        EESettings.LastTexts.SEFormDepthCombo = 1
        EESettings.LastTexts.SEFormDepthText = 0
        EESettings.LastTexts.SEFormMaxUrls = 1000
        EESettings.LastTexts.SEFormKeys2Text = ""
        EESettings.LastTexts.SEFormWebs2Text = ""
        EESettings.LastTexts.YelpRegion = "English (United States)"
        EESettings.LastTexts.FacebookLanguage = "English"
        EESettings.LastTexts.FacebookCountry = "United States"
        EESettings.LastTexts.TwitterCountry = "United States"

        EESettings.Proxy = New List(Of _Proxies)
        EESettings.SELastWebs2 = New List(Of String)
        EESettings.SELastKeys2 = New List(Of String)
        EESettings.ProxyUseForBrowser = False
        EESettings.ProxyUseForWebsites = False

        EESettings.YPLastCombo = 1
        EESettings.YPMAXDepth = 1
        EESettings.YPMaxURLs = 500

        EESettings.FBLastMode = 0
        EESettings.TWCollectUiD = True
        EESettings.TWExternal = True
        EESettings.FBExternal = True
        EESettings.FBCollectUiD = True
        EESettings.TWCollectUiD = True
        EESettings.TWFollowMethod = 1
        EESettings.FBFollowAboutURLs = True
        EESettings.FBFollowGroupURLs = True
        EESettings.FBFollowPageURLs = True
        EESettings.FBFollowMethod = 1

        EESettings.FB2Login = ""
        EESettings.FB2Password = ""
        EESettings.FB2Token = ""

        ' One sample sender account is added so that the account list is never empty on first run.
        Dim SenderAccount As New _SenderAccount
        With SenderAccount
            .AccountName = "Example profile"
            .FromEmail = "john.doe@mydomain.com"
            .FromName = "John Doe"
            .ReplyTo = "john.doe@mydomain.com"
            .SMTPHost = "mail.mydomain.com"
            .SMTPPort = "465"
            .IsSSL = True
            .SkipSMTPAuth = False
            .SMTPLogin = "john.doe@mydomain.com"
            .SMTPPassword = "passw0rd!"
        End With
        EESettings.SenderAccounts.Add(SenderAccount)


        ' The single default template copies DefaultSenderTemplateSubject and
        ' DefaultSenderTemplateBody as they stand when this line runs.
        EESettings.SenderTemplates = New List(Of _SenderTemplate)
        Dim SenderTemplate As New _SenderTemplate
        With SenderTemplate
            .Subject = DefaultSenderTemplateSubject
            .HTMLBody = DefaultSenderTemplateBody
            .PlainText = False
            .Attachments = New List(Of _SenderTemplateAttachment)
        End With
        EESettings.SenderTemplates.Add(SenderTemplate)


        ' The blacklist and whitelist dictionaries are built by GetDict from embedded resources;
        ' the blacklist check starts on and the whitelist check off.
        EESettings.VerifierBlackList = GetDict(My.Resources.VeriferBlackList)
        EESettings.VerifierBlackListCheck = True
        EESettings.VerifierFreeEmailCheck = False
        EESettings.VerifierDisposableCheck = True
        EESettings.VerifierCurseWordsCheck = True
        EESettings.VerifierHELO = ""
        EESettings.VerifierMailboxCheck = True
        EESettings.VerifierCatchAllCheck = True
        EESettings.VerifierMailFrom = ""
        EESettings.VerifierMXSMTPCheck = True
        EESettings.VerifierSyntaxCheck = True
        EESettings.VerifierWhiteList = GetDict(My.Resources.VerifierWhiteList)
        EESettings.VerifierWhiteListCheck = False

        EESettings.ExtractCompany = False
        EESettings.SEQuickMode = 0
        EESettings.SEQuickLocations = ""
        EESettings.SEQuickLocationMode = 0
        EESettings.SEQuickKeys = ""
        EESettings.SEQuickCountry = "United States"

' Both paths arrive here. Langs is rebuilt on every load, so its contents never come from the
' file, and its order defines the CurrentLang indices set above.
LasyLang:


        EESettings.Langs = New List(Of sAppLanguages)
        EESettings.Langs.Add(New sAppLanguages With {.Name = "English", .FileName = "english.ini"})
        EESettings.Langs.Add(New sAppLanguages With {.Name = "Русский (Russian)", .FileName = "russian.ini"})
        EESettings.Langs.Add(New sAppLanguages With {.Name = "Polszczyzna (Polish)", .FileName = "polish.ini"})
        EESettings.Langs.Add(New sAppLanguages With {.Name = "Chinese (Simplified)", .FileName = "chinese-zh.ini"})
        EESettings.Langs.Add(New sAppLanguages With {.Name = "Ukrainian", .FileName = "ukrainian.ini"})
        EESettings.Langs.Add(New sAppLanguages With {.Name = "Italian", .FileName = "italian.ini"})
        EESettings.Langs.Add(New sAppLanguages With {.Name = "Spanish", .FileName = "spanish.ini"})

    End Sub

    ''' <summary>
    ''' The input is lower-cased with LCase, so only "true", "t" and "1" give True. Every other
    ''' value, including empty, Nothing and padded text such as " true ", falls into Case Else and
    ''' gives False.
    ''' </summary>
    Public Function ToBool(ByVal StringValue As String) As Boolean
        Select Case LCase(StringValue)
            Case "true"
                Return True
            Case "t"
                Return True
            Case "1"
                Return True
            Case "0"
                Return False
            Case "false"
                Return False
            Case "f"
                Return False
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Serializes EESettings fully into an in-memory string and only then replaces settings.xml. A
    ''' serialization error therefore stops before the existing file is touched and is reported in a
    ''' message box.
    ''' </summary>
    Public Sub SaveSettings()
        Try
            Dim xmlSW As TextWriter = New Utf8StringWriter()
            Dim xmlTW As XmlTextWriter = Nothing
            Try
                xmlTW = New XmlTextWriter(xmlSW)
                ' The serializer uses the object's runtime type. When that is sSettings, this
                ' matches the type LoadSettings reads back.
                Dim serializer As New DataContractSerializer(EESettings.GetType())
                serializer.WriteObject(xmlTW, EESettings)
            Finally
                If xmlTW IsNot Nothing Then
                    xmlTW.Flush()
                    xmlTW.Close()
                End If
            End Try
            xmlTW.Dispose()
            xmlTW = Nothing


            ' The old file is deleted and then rewritten whole with the new text.
            ' File.WriteAllText uses UTF-8, which matches the encoding LoadSettings reads with.
            If File.Exists(GetAppDataPath() & "\settings.xml") Then File.Delete(GetAppDataPath() & "\settings.xml")
            File.WriteAllText(GetAppDataPath() & "\settings.xml", xmlSW.ToString)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
End Namespace
