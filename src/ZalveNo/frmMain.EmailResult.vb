Imports KellermanSoftware.NetEmailValidation
Imports HtmlAgilityPack
Imports CsvHelper
Imports Chilkat
Imports CefSharp
Imports System.Runtime.Serialization.Formatters.Binary
Imports Telerik.WinControls
Imports Telerik.WinControls.Export
Imports NValidators.Validator
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Net.Mail
Imports System.Diagnostics.Eventing.Reader
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Export
Imports System.Threading
Imports WhoisClient
Imports System.Net.Http
Imports Newtonsoft.Json
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports System.IO.Compression


Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Statuses Update"


    ''' <summary>
    ''' Pairs a success flag with its error text; a fresh instance reads as failed with no message,
    ''' since Result starts False and ErrorText starts Nothing, so success has to be set explicitly.
    ''' </summary>
    Private Class _EmailResult
        Public Property Result As Boolean
        Public Property ErrorText As String
    End Class

    ''' <summary>
    ''' Passes s unchanged to Module1.DoLoadProject and awaits it, so the returned Task completes
    ''' only after the load finishes, and any exception from the load is rethrown to whoever awaits
    ''' this method.
    ''' </summary>
    Private Async Function AsyncDoLoadProject(s As String) As Task
        Await Module1.DoLoadProject(s)
    End Function

#End Region

End Class
End Namespace
