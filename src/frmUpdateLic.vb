Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports Telerik.WinControls
Imports common

Public Class frmUpdateLic

    ''' <summary>
    ''' Defaults to False; Friend access lets other code in this assembly read it.
    ''' </summary>
    Friend Updated As Boolean

End Class
