Imports System.Reflection
Imports System.Runtime.Serialization

Namespace ZalveNo
    <Obfuscation(ApplyToMembers:=True)> _
    <DataContract(Namespace:="Z")> _
    Friend Class sEmailServer
        <DataMember()> Public Property ServerName As String
        <DataMember()> Public Property ServerPort As String
        <DataMember()> Public Property Protocol As Integer
        <DataMember()> Public Property Encryption As Integer
        <DataMember()> Public Property Login As String
        <DataMember()> Public Property Password As String
        <DataMember()> Public Property Folder As String
        <DataMember()> Public Property OnlyHeaders As Boolean
        <DataMember()> Public Property OnlyUnread As Boolean
    End Class
End Namespace
