Imports System.Reflection
Imports System.Runtime.Serialization

Namespace ZalveNo
    <Obfuscation(ApplyToMembers:=True)> _
    <DataContract(Namespace:="Z")> _
    Public Class sSearchEngine
        <DataMember()> Public Property AOL As Boolean
        <DataMember()> Public Property ASK As Boolean
        <DataMember()> Public Property Google As Boolean
        <DataMember()> Public Property Yahoo As Boolean
        <DataMember()> Public Property Bing As Boolean

        <DataMember()> Public Property AOL2 As Boolean
        <DataMember()> Public Property ASK2 As Boolean
        <DataMember()> Public Property Google2 As Boolean
        <DataMember()> Public Property Yahoo2 As Boolean
        <DataMember()> Public Property Bing2 As Boolean
    End Class
End Namespace
