' Holds the launcher's login, password, this machine's licenses, hardware ID and computer name as
' a data contract in namespace "Z", so only the DataMember-marked properties are serialized.
Imports Newtonsoft.Json
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Web
Imports common.AccountReplyClass
Imports common.Module1

Namespace Launcher


    <Runtime.Serialization.DataContractAttribute([Namespace]:="Z")>
    Public Class LauncherSettingsClass
        <Runtime.Serialization.DataMember> Public Property Login As String
        <Runtime.Serialization.DataMember> Public Property Password As String
        ''' <summary>
        ''' Reuses the license type from AccountReplyClass, so changing that type changes this
        ''' contract's shape.
        ''' </summary>
        <Runtime.Serialization.DataMember> Public Property LicensesThisPC As List(Of common.AccountReplyClass.LicenseClass)
        <Runtime.Serialization.DataMember> Public Property HWID As String
        <Runtime.Serialization.DataMember> Public Property ComputerName As String
    End Class


End Namespace
