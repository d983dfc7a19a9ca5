Imports System.Runtime.Serialization

Namespace ZalveNo
#Region "Classes"
    <DataContract(Namespace:="Z")> _
    Public Class sLanguage
        <DataMember()> Public Property Code As String
        <DataMember()> Public Property Name As String
    End Class

    <DataContract(Namespace:="Z")> _
    Public Class sCountry
        <DataMember()> Public Property Prefix As String
        <DataMember()> Public Property Name As String
    End Class

    <DataContract(Namespace:="Z")> _
    Public Class sState
        <DataMember()> Public Property Prefix As String
        <DataMember()> Public Property Name As String
    End Class

    <DataContract(Namespace:="Z")> _
    Public Class sEmails
        <DataMember()> Public Property Email As String
        <DataMember()> Public Property Name As String
        <DataMember()> Public Property Source As String
    End Class
    <DataContract(Namespace:="Z")> _
    Public Class sAppLanguages
        <DataMember()> Public Property Name As String
        <DataMember()> Public Property FileName As String
    End Class

    <DataContract(Namespace:="Z")> _
    Friend Class sYelp
        <DataMember()> Public Property Domain As String
        <DataMember()> Public Property Language As String
        <DataMember()> Public Property Name As String
        <DataMember()> Public Property Country As String
    End Class
#End Region
End Namespace
