Imports System.Net
Imports System.Threading

Namespace ZalveNo
''' <summary>
''' ElapsedTime is its own field and is not derived from StartTime and StopTime, so it must be set
''' explicitly to stay consistent with them.
''' </summary>
Public Structure _ProcessingTime
    Public StartTime As DateTime
    Public StopTime As DateTime
    Public ElapsedTime As TimeSpan
End Structure

''' <summary>
''' NoReply is -1, and an unset variable of this enum holds 0, which matches no named member.
''' </summary>
Public Enum _ReplyFromDownloaderType
    NoReply = -1
    SuccessfullyActivated = 1
    BlockedByAdmin = 2
    ActivatedOnDifferentMachine = 3
    ConnectionError = 4
    InvalidKey = 5
End Enum


''' <summary>
''' sData is an array reference that stays Nothing until assigned. Proxy likewise stays Nothing
''' until set.
''' </summary>
Public Structure _DownloadURL
    Dim sText As String
    Dim sNewURL As String
    Dim sData() As Byte
    Dim Proxy As WebProxy
End Structure

''' <summary>
''' Copying this structure copies the Thread reference, so every copy points at the same thread.
''' </summary>
Public Structure YelpThread
    Public ToqN As Long
    Public ThreadID As Thread
    Public TempTOQ As sToq
    Public ThreadGUID As String
    Public SE As TOQ_Types
End Structure

''' <summary>
''' The totals are Long counters. ManualSearchListOfEmailsFound is typed Object, so readers must
''' cast it to its actual type.
''' </summary>
Public Structure sSearchEmailsResult
    Public TotalEmails As Long
    Public TotalPhones As Long
    Public TotalSkypes As Long
    Public TotalCustoms As Long
    Public TotalTwitter As Long
    Public TotalFacebook As Long
    Public ManualSearchListOfEmailsFound As Object
End Structure

Public Structure _EmailVerifier
    Public sName As String
    Public sEmail As String
    Public ThreadID As Thread
    Public ItemIndex As Long
End Structure

Public Structure sUrls
    Dim UrlPath As String
    Dim IsProcessed As Boolean
End Structure

''' <summary>
''' These numbers differ from TOQ_Types: Google is 3 here but TypeSEGoogle is 23, so one enum cannot
''' be cast directly into the other.
''' </summary>
Public Enum eSearchEngine
    AOL = 1
    ASK = 2
    Google = 3
    Yahoo = 4
    Bing = 5
End Enum

Public Structure sQueue
    Dim Domain As String
    Dim URLs() As String
End Structure

''' <summary>
''' The first seven members take implicit values 0 to 6, so TypeUnknown is 0. TypeOutputEmail jumps
''' to 10, leaving 7 to 9 unused.
''' </summary>
Public Enum sToqMainType
    TypeUnknown
    TypeSearchEngines
    TypeCrawler
    TypeTwitter
    TypeFacebook
    TypeYelp
    TypeWhois
    TypeFB2Post
    TypeOutputEmail = 10
    TypeVerifyEmail = 11
    TypeGoogleMaps = 12
End Enum

''' <summary>
''' All three arrays are Nothing until they are sized or assigned.
''' </summary>
Public Structure _MinuteReport
    Dim ReportEmails() As Integer
    Dim ReportUrls() As Integer
    Dim ReportIDs() As Integer
End Structure
End Namespace
