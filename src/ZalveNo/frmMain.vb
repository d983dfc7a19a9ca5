Imports Extract
Imports System.Data.OleDb
Imports ZalveNo.EmailClass
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary
Imports HtmlAgilityPack
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.Collections.Generic
Imports CefSharp
Imports CefSharp.WinForms
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports System.Web

Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the state of the main window's class: two worker thread references, Public Boolean
    ''' flags and Integer counters that the class's code reads and sets while a search runs, a queue
    ''' of pending URLs beside a Chilkat string array, and the designer-made references to every
    ''' menu, toolbar, list, chart, timer and button. None of these declarations runs any logic of
    ''' its own; the class's methods give the fields their meaning. Every field starts at its type's
    ''' default: flags are False, counters 0, and object references Nothing until something assigns
    ''' them.
    ''' </summary>
    Private ThreadFB As Thread

    ''' <summary>
    ''' Public Integer, so any code holding the form can read or change it; it starts at 0.
    ''' </summary>
    Public tmrAutoSaveCounter As Integer

    Public ProcessingTime As _ProcessingTime

    ''' <summary>
    ''' Zero-based item indexes for the emails and queue lists. Both are 0 until set, which points
    ''' at the first item when a list has any items.
    ''' </summary>
    Public ListEmailsfirstItem As Integer
    Public ListQueuefirstItem As Integer

    ''' <summary>
    ''' Separate flags let the two kinds of work be marked busy independently. Both start False.
    ''' </summary>
    Public FBNowProcessing As Boolean
    Public TWNowProcessing As Boolean

    Public FileNowProcessing As Boolean

    Public FolderNowProcessing As Boolean

    ''' <summary>
    ''' Starts False, so no stop is requested until code sets it to True.
    ''' </summary>
    Public ExecuteStop As Boolean

    ''' <summary>
    ''' String fields start as Nothing rather than an empty string. VB's = operator treats Nothing
    ''' and "" as equal, but calling a method such as .Length on Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Public StringToSearch As String
    Public SEKeyword As String

    ''' <summary>
    ''' A non-generic Queue hands items back first in, first out, typed as Object, so each one needs
    ''' a cast when dequeued. The field stays Nothing until a Queue is created, and a plain Queue
    ''' has no synchronisation of its own.
    ''' </summary>
    Private UrlsToScan As Queue

    ''' <summary>
    ''' A Chilkat string array, held apart from the Object queue above. It is Nothing until created.
    ''' </summary>
    Private UrlsProcessed As Chilkat.StringArray

    ''' <summary>
    ''' Long instead of Integer: stepped once a second, an Integer would overflow after
    ''' 2,147,483,647 steps, about 68 years. A Long holds up to 9,223,372,036,854,775,807.
    ''' </summary>
    Public SecCounter As Long

    ''' <summary>
    ''' A Thread object can be started only once; calling Start again throws ThreadStateException.
    ''' Each run therefore needs a new Thread assigned to this field and to ThreadFB.
    ''' </summary>
    Private ThreadMail As Thread

    ''' <summary>
    ''' ReadOnly allows assignment only in its declaration or in a constructor of this class. With
    ''' no initializer here, it remains Nothing unless a constructor sets it.
    ''' </summary>
    Private ReadOnly request As Object

    ''' <summary>
    ''' Four independent counters, each starting at 0. VB identifiers ignore case, so
    ''' COunterUpdateEmails can be written as CounterUpdateEmails anywhere and still refer to the
    ''' same field.
    ''' </summary>
    Public CounterDomainUpdate As Integer
    Public CounterStatusUpdate As Integer
    Public CounterUpdateQueue As Integer
    Public COunterUpdateEmails As Integer

    ''' <summary>
    ''' The container for designer-added components. Disposing an IContainer disposes every
    ''' component added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents WhoisSearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CompanySearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpgradeButton As ToolStripButton
    Friend WithEvents DomainsToolbar As ToolStrip
    Friend WithEvents ButtonUpdateDomains As ToolStripButton
    Friend WithEvents ButtonSkipDomain As ToolStripButton
    Friend WithEvents ButtonReScanDomain As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    ''' <summary>
    ''' Each view has its own Forms timer, so each list and the status bar can refresh at its own
    ''' interval. All of these timers tick on the single UI thread, so their handlers never run at
    ''' the same moment.
    ''' </summary>
    Friend WithEvents tmrUpdateEmails As System.Windows.Forms.Timer
    Friend WithEvents tmrUpdateQueue As System.Windows.Forms.Timer
    Friend WithEvents tmrUpdateQueueModified As System.Windows.Forms.Timer
    Friend WithEvents tmrUpdateThreads As System.Windows.Forms.Timer
    Friend WithEvents tmrUpdateDomains As System.Windows.Forms.Timer
    Friend WithEvents tmrUpdateStatus As System.Windows.Forms.Timer
    Friend WithEvents tmrRemoveBlockedDomains As System.Windows.Forms.Timer
    Friend WithEvents ExportToOpenOfficeCalcToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StartResumeSearch As ToolStripButton
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents MenuQuit As ToolStripMenuItem
    Friend WithEvents ClearAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As ToolStripSeparator
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuID3 As ToolStripMenuItem
    Friend WithEvents tmrAutoSave As System.Windows.Forms.Timer
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As ToolStripSeparator
    Friend WithEvents Button2 As Button
    ''' <summary>
    ''' CheckBox controls, unlike radio buttons, are independent, so any combination of the six
    ''' below can be checked at once.
    ''' </summary>
    Friend WithEvents pFilter As Panel
    Friend WithEvents chkTwitter As CheckBox
    Friend WithEvents chkFacebook As CheckBox
    Friend WithEvents chkSkypes As CheckBox
    Friend WithEvents chkEmails As CheckBox
    Friend WithEvents chkPhones As CheckBox
    Friend WithEvents MenuID4 As ToolStripMenuItem
    Friend WithEvents chkOthers As CheckBox
    Friend WithEvents FBSupport As ToolStripButton
    Friend WithEvents MenuID5 As ToolStripMenuItem
    Friend WithEvents MenuID6 As ToolStripMenuItem
    Friend WithEvents SemiAutomaticModeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VideoTutorialsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VideoTutorials As ToolStripButton
    Friend WithEvents tmrCheckLic As System.Windows.Forms.Timer
    Friend WithEvents tmrCheckReply As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem17 As ToolStripSeparator
    Friend WithEvents RedownloadURLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SendEmails As ToolStripButton
    Friend WithEvents ContextShowEmailValidationLog As ToolStripMenuItem
    Friend WithEvents StatusVerified As ToolStripStatusLabel
    Friend WithEvents StatusSent As ToolStripStatusLabel
    Friend WithEvents MainMenuImport As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents MenuAddEmails As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripDropDownButton opens its item list when clicked. The four menu items declared
    ''' after it are separate controls from the main menu's similarly named export items.
    ''' </summary>
    Friend WithEvents btnMainToolbarExport As ToolStripDropDownButton
    Friend WithEvents btnSaveToFile As ToolStripMenuItem
    Friend WithEvents btnSaveToExcel As ToolStripMenuItem
    Friend WithEvents btnSaveToCalc As ToolStripMenuItem
    Friend WithEvents btnCopyToClipboard As ToolStripMenuItem
    Friend WithEvents ResumeSearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StopSearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents mmEmailVerifier As ToolStripMenuItem
    Friend WithEvents mmEmailSender As ToolStripMenuItem
    Friend WithEvents StartEmailSenderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StartEmailVerifierToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem22 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem23 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem24 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As ToolStripMenuItem
    Friend WithEvents mtSaveProject As ToolStripButton
    ''' <summary>
    ''' Like the other Forms timers, this one does nothing until it is enabled, and its Interval is
    ''' counted in milliseconds.
    ''' </summary>
    Friend WithEvents tmrTrial200 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Button1, Button2 and Button3 are default designer names with no meaning of their own. What
    ''' each does comes only from the handlers bound to it.
    ''' </summary>
    Friend WithEvents Button3 As Button
End Class
End Namespace
