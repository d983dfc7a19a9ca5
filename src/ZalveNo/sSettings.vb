Imports HtmlAgilityPack
Imports CefSharp
Imports CefSharp.WinForms
Imports System.Windows.Forms
Imports System.Runtime.Serialization
Imports KellermanSoftware.NetEmailValidation
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Resources
Imports System.ComponentModel.DataAnnotations
Imports System.Security.Permissions
Imports System.Web
Imports System.Net.NetworkInformation

Namespace ZalveNo
''' <summary>
''' Holds every user setting as one object that a data contract serializer writes and reads. Only
''' properties marked DataMember are stored, and they are matched by property name inside the
''' contract namespace "Z", so renaming a property (odd spellings included) or changing the
''' namespace leaves previously saved values unread. With no Order given, the serializer stores
''' members alphabetically, so declaration order here has no effect on the stored form. On reading,
''' the serializer runs neither the constructor nor the New initializers, so any member absent from
''' the stored data comes back as Nothing, zero or False.
''' </summary>
<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContract(Namespace:="Z")>
Friend Class sSettings

    <DataMember()>
    Public Property FBFollowWebsites As Integer
    <DataMember()>
    Public Property FBExtractMode As Integer
    <DataMember()>
    Public Property FBFollowWork As Boolean
    <DataMember()>
    Public Property FBFollowPosts As Boolean
    <DataMember()>
    Public Property CaptchaMode As Integer
    <DataMember()>
    Public Property ACApiKey As String
    <DataMember()>
    Public Property SEQuickMode As Integer
    <DataMember()>
    Public Property SEQuickLocations As String
    <DataMember()>
    Public Property SEQuickLocationMode As Integer
    <DataMember()>
    Public Property SEQuickKeys As String
    <DataMember()>
    Public Property SEQuickCountry As String
    <DataMember()>
    Public Property ExtractCompany As Boolean
    <DataMember()>
    Public Property MapsExtractorMode As String
    <DataMember()>
    Public Property MapsLastKeys As String
    <DataMember()>
    Public Property MapsLastLocations As String
    <DataMember()>
    Public Property WhoisCheckerMode As Integer
    <DataMember()>
    Public Property CheckSettingsBroken As String
    <DataMember()>
    Public Property VerifierSkipVerified As Boolean
    <DataMember()>
    Public Property VerifierFakeCheck As Boolean
    ''' <summary>
    ''' A plain Integer with no range check. An absent value reads back as 0, which is not a port a
    ''' connection can use, so callers need their own fallback.
    ''' </summary>
    <DataMember()>
    Public Property VerifierSMTPPort As Integer
    <DataMember()>
    Public Property VerifierDisposableCheck As Boolean
    <DataMember()>
    Public Property VerifierCurseWordsCheck As Boolean
    <DataMember()>
    Public Property VerifierSyntaxCheck As Boolean
    <DataMember()>
    Public Property VerifierFreeEmailCheck As Boolean
    <DataMember()>
    Public Property VerifierBlackListCheck As Boolean
    ''' <summary>
    ''' Each key is a listed string paired with a CompareMethod. Keys are unique, so calling Add
    ''' with an existing string throws, while assigning through the indexer replaces the entry.
    ''' Nothing here creates the dictionary, so it stays Nothing until it is assigned or read from
    ''' saved data.
    ''' </summary>
    <DataMember()>
    Public Property VerifierBlackList As Dictionary(Of String, Microsoft.VisualBasic.CompareMethod)
    <DataMember()>
    Public Property VerifierWhiteListCheck As Boolean
    ''' <summary>
    ''' Stored separately from VerifierWhiteListCheck, so a True flag can come back alongside a
    ''' Nothing dictionary, and readers must check both.
    ''' </summary>
    <DataMember()>
    Public Property VerifierWhiteList As Dictionary(Of String, Microsoft.VisualBasic.CompareMethod)
    <DataMember()>
    Public Property VerifierMXSMTPCheck As Boolean
    <DataMember()>
    Public Property VerifierCatchAllCheck As Boolean
    <DataMember()>
    Public Property VerifierMailboxCheck As Boolean
    <DataMember()>
    Public Property VerifierMailFrom As String
    <DataMember()>
    Public Property VerifierHELO As String
    ''' <summary>
    ''' DNS server the verifier asks for mail exchangers ("address" or "address:port"); empty uses
    ''' the system's resolver.
    ''' </summary>
    <DataMember()>
    Public Property VerifierDNSServer As String
    <DataMember()>
    Public Property SenderSkipProcessedEmails As Boolean
    <DataMember()>
    Public Property SenderMode As Integer
    <DataMember()>
    Public Property SenderModeNum As Integer
    <DataMember()>
    Public Property LastSMTPTestEmail As String
    ''' <summary>
    ''' The whole list is stored, so _SenderAccount and _SenderTemplate must themselves be
    ''' serializable as data contracts, or writing the settings fails.
    ''' </summary>
    <DataMember()>
    Public Property SenderAccounts As List(Of _SenderAccount)
    ''' <summary>
    ''' The selected ID is stored apart from the list, and nothing here ties it to an existing
    ''' entry. Readers must therefore handle an ID that matches no account, for example after
    ''' accounts were removed.
    ''' </summary>
    <DataMember()>
    Public Property SenderAcccountsCurrentID As Integer
    <DataMember()>
    Public Property SenderTemplates As List(Of _SenderTemplate)
    <DataMember()>
    Public Property SenderTemplatesCurrentID As Integer
    <DataMember()>
    Public Property Facebook2OnlyWithEmail As Boolean
    <DataMember()>
    Public Property Facebook2OnlyWithPhone As Boolean
    ''' <summary>
    ''' An absent value reads back as Date.MinValue rather than a real install date.
    ''' </summary>
    <DataMember()>
    Public Property InstallDate As Date
    <DataMember()>
    Public Property WelcomeOnStartup As Boolean
    <DataMember()>
    Public Property EmailServer As List(Of sEmailServer)
    ''' <summary>
    ''' The New initializer only fills a freshly constructed instance. After loading, the value is
    ''' whatever was stored, or Nothing if the member was absent, so the same holds for the three
    ''' nested settings objects below.
    ''' </summary>
    <DataMember()>
    Public Property ConnectionSettings As New sSettingsConnection
    <DataMember()>
    Public Property URLFilter As New sURLFilter
    <DataMember()>
    Public Property EmailFilter As New sEmailFiter
    <DataMember()>
    Public Property OtherSettings As New sOtherSettings
    ''' <summary>
    ''' Without DataMember this list is never written. After loading, it is Nothing until code fills
    ''' it again for the session.
    ''' </summary>
    Public Property Yelp As List(Of sYelp)
    <DataMember()>
    Public Property YelpLastKeyword As List(Of String)
    <DataMember()>
    Public Property YelpLastCity As List(Of String)
    ''' <summary>
    ''' Like Yelp, these four lookup lists are kept out of the stored form and must be rebuilt after
    ''' every load.
    ''' </summary>
    Public Property Countries As List(Of sCountry)
    Public Property States As List(Of sState)
    Public Property Languages As List(Of sLanguage)
    Public Property UserAgents As List(Of String)
    <DataMember()>
    Public Property TWLastRole As List(Of String)
    <DataMember()>
    Public Property TWLastCity As List(Of String)
    <DataMember()>
    Public Property FBLastRole As List(Of String)
    <DataMember()>
    Public Property FBLastInteres As List(Of String)
    <DataMember()>
    Public Property FBLastCity As List(Of String)
    ''' <summary>
    ''' Nothing here caps the length of these recent-input lists or removes duplicates, so the code
    ''' that adds entries decides both.
    ''' </summary>
    <DataMember()>
    Public Property WWWLastURL As List(Of String)
    <DataMember()>
    Public Property SELastKeys As List(Of String)
    <DataMember()>
    Public Property RemoveLast As List(Of String)
    <DataMember()>
    Public Property SearchLast As List(Of String)
    <DataMember()>
    Public Property SearchEngines As New sSearchEngine
    ''' <summary>
    ''' Not stored, so only CurrentLang survives a save and load, and the list has to be rebuilt
    ''' before it is used.
    ''' </summary>
    Public Property Langs As List(Of sAppLanguages)
    <DataMember()>
    Public Property CurrentLang As Long
    <DataMember()>
    Public Property LastTexts As New _LastTexts
    <DataMember()>
    Public Property TWMaxDepth As Integer
    <DataMember()>
    Public Property TWMaxURLs As Integer
    <DataMember()>
    Public Property TWLastCombo As Integer
    <DataMember()>
    Public Property FBMaxDepth As Integer
    <DataMember()>
    Public Property FBMaxURLs As Integer
    <DataMember()>
    Public Property FBLastCombo As Integer
    <DataMember()>
    Public Property FBKeywordText As String
    <DataMember()>
    Public Property FBLastSearchType As Integer
    <DataMember()>
    Public Property FBLastGroup As Integer
    <DataMember()>
    Public Property sKey As String
    ''' <summary>
    ''' Runtime-only like the other unmarked lists, so it is Nothing after loading.
    ''' </summary>
    Public Property PhoneDB As List(Of _PhoneStructure)
    <DataMember()>
    Public Property CompanyLast As List(Of String)
    <DataMember()>
    Public Property CompanyLastText As String
    <DataMember()>
    Public Property CompanySameDomain As Boolean
    <DataMember()>
    Public Property SELastWebs2 As List(Of String)
    <DataMember()>
    Public Property SELastKeys2 As List(Of String)
    ''' <summary>
    ''' The proxy list and the two use flags below are stored independently, so either flag can be
    ''' True while the list is Nothing or empty.
    ''' </summary>
    <DataMember()>
    Public Property Proxy As List(Of _Proxies)
    <DataMember()>
    Public Property ProxyUseForWebsites As Boolean
    <DataMember()>
    Public Property ProxyUseForBrowser As Boolean
    <DataMember()>
    Public Property YPMaxURLs As Integer
    <DataMember()>
    Public Property YPMAXDepth As Integer
    <DataMember()>
    Public Property YPLastCombo As Integer
    <DataMember()>
    Public Property FBLastMode As Integer
    <DataMember()>
    Public Property TWExternal As Boolean
    <DataMember()>
    Public Property TWCollectUiD As Boolean
    <DataMember()>
    Public Property FBExternal As Boolean
    <DataMember()>
    Public Property FBCollectUiD As Boolean
    <DataMember()>
    Public Property FBFollowMethod As Integer
    <DataMember()>
    Public Property FBFollowGroupURLs As Boolean
    <DataMember()>
    Public Property FBFollowAboutURLs As Boolean
    <DataMember()>
    Public Property FBFollowPageURLs As Boolean
    <DataMember()>
    Public Property TWFollowMethod As Integer
    ''' <summary>
    ''' Not stored, so it is Nothing after loading until code fills it.
    ''' </summary>
    Public Property SE As List(Of _SE)
    <DataMember()>
    Public Property LastProjectFile As String
    <DataMember()>
    Public Property FB2Login As String
    <DataMember()>
    Public Property FB2Password As String
    <DataMember()>
    Public Property FB2Token As String
    <DataMember()>
    Public Property FB2LastTypeSelected As Integer
    <DataMember()>
    Public Property FB2LastTextBoxValue1 As String
    <DataMember()>
    Public Property FB2LastTextBoxValue2 As String
    <DataMember()>
    Public Property FB2LastTextBoxValue3 As String
    ''' <summary>
    ''' The four FB2LastTextBoxValue members are separate strings rather than one list, so each
    ''' keeps its own stored name, and any that is absent reads back as Nothing.
    ''' </summary>
    <DataMember()>
    Public Property FB2LastTextBoxValue4 As String
End Class

End Namespace
