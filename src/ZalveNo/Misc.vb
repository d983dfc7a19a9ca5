Imports System.Runtime.Serialization


Namespace ZalveNo

''' <summary>
''' Proxy entry stored as public fields. Port is kept as text, so any numeric parsing or range check
''' has to happen wherever the proxy is used.
''' </summary>
<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContract(Namespace:="Z")>
Public Class _Proxies
    <DataMember()>
    Public Address As String
    <DataMember()>
    Public Port As String
    <DataMember()>
    Public Login As String
    <DataMember()>
    Public Password As String
    ''' <summary>
    ''' Speed is an Integer, so a saved entry that lacks it deserializes as 0 rather than Nothing.
    ''' </summary>
    <DataMember()>
    Public Speed As Integer
    <DataMember()>
    Public ImageKey As String
End Class

''' <summary>
''' Phone format record in which every part, including the prefixes, is a string, so leading zeros
''' and plus signs survive serialization unchanged.
''' </summary>
<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContract(Namespace:="Z")>
Public Class _PhoneStructure
    <DataMember()>
    Public Property ContryID As String
    <DataMember()>
    Public Property AreaCode As String

    ''' <summary>
    ''' For example Italy +39-3xx xxx xx xx
    ''' </summary>
    <DataMember()>
    Public Property MobilePrefix As String

    ''' <summary>
    ''' For example Italy +39-XX xxxx xxxx
    ''' </summary>
    <DataMember()>
    Public Property LandscapePrefix As String
End Class

''' <summary>
''' Remembered inputs for many forms, kept together in one contract. DataContractSerializer does not
''' run constructors or initializers, so a member missing from an older saved file loads as Nothing
''' for strings and 0 for integers.
''' </summary>
<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContract(Namespace:="Z")>
Class _LastTexts
    <DataMember()>
    Public FacebookSex As String
    <DataMember()>
    Public FacebookCountry As String
    <DataMember()>
    Public FacebookState As String
    <DataMember()>
    Public FacebookCity As String
    <DataMember()>
    Public FacebookInterest As String
    <DataMember()>
    Public FacebookJob As String
    <DataMember()>
    Public FacebookLanguage As String

    <DataMember()>
    Public FindFormSearchString As String

    <DataMember()>
    Public GeneratorTemplate As String
    <DataMember()>
    Public GeneratorStartFrom As String
    <DataMember()>
    Public GeneratorNumberLinks As String
    <DataMember()>
    Public GeneratorStep As String
    <DataMember()>
    Public GeneratorNumberKolvo As String
    <DataMember()>
    Public GeneratorOrder As String

    <DataMember()>
    Public FilterFormRemoveFilter As String

    <DataMember()>
    Public SEFormKeywords As String
    <DataMember()>
    Public SEFormKeywordsMultiline As String

    <DataMember()>
    Public TwitterCountry As String
    <DataMember()>
    Public TwitterState As String
    <DataMember()>
    Public TwitterCity As String
    <DataMember()>
    Public TwitterJob As String

    <DataMember()>
    Public WWWFormStartURL As String

    <DataMember()>
    Public YelpKeywords As String
    <DataMember()>
    Public YelpRegion As String
    <DataMember()>
    Public YelpCity As String

    <DataMember()>
    Public SearchbyListDepthCombo As Integer
    <DataMember()>
    Public SearchbyListDepthText As Integer
    <DataMember()>
    Public SearchbyListMaxUrls As Integer

    <DataMember()>
    Public SEFormDepthCombo As Integer
    <DataMember()>
    Public SEFormDepthText As Integer
    <DataMember()>
    Public SEFormMaxUrls As Integer
    <DataMember()>
    Public SEFormWebs2Text As String
    <DataMember()>
    Public SEFormKeys2Text As String

    <DataMember()>
    Public CountryName As String
End Class

''' <summary>
''' Unlike the other records, this class carries no DataContract or DataMember attributes, so it is
''' not part of the "Z" contract that the rest of these records share.
''' </summary>
Class _SE
    Public Property ID As String
    Public Property CountryName As String
    Public Property EngineName As String
    Public Property URL As String
End Class

''' <summary>
''' SMTP sender account whose port is stored as text. SkipSMTPAuth, IsSSL and IsTLS are independent
''' booleans, so nothing here prevents SSL and TLS from both being set.
''' </summary>
<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContract(Namespace:="Z")>
Public Class _SenderAccount
    <DataMember()>
    Public Property AccountName As String
    <DataMember()>
    Public Property FromName As String
    <DataMember()>
    Public Property FromEmail As String
    <DataMember()>
    Public Property ReplyTo As String
    <DataMember()>
    Public Property SMTPHost As String
    <DataMember()>
    Public Property SMTPPort As String
    <DataMember()>
    Public Property SMTPLogin As String
    <DataMember()>
    Public Property SMTPPassword As String
    <DataMember()>
    Public Property SkipSMTPAuth As Boolean
    <DataMember()>
    Public Property IsSSL As Boolean
    <DataMember()>
    Public Property IsTLS As Boolean
End Class

''' <summary>
''' Body holds the attachment's bytes, which DataContractSerializer writes as base64, so the file
''' contents are saved with the template separately from Path.
''' </summary>
<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContract(Namespace:="Z")>
Public Class _SenderTemplateAttachment
    <DataMember()>
    Public Property FileName As String
    <DataMember()>
    Public Property Path As String
    <DataMember()>
    Public Property Size As String
    <DataMember()>
    Public Property Body As Byte()
End Class

<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContract(Namespace:="Z")>
Public Class _SenderTemplate
    <DataMember()>
    Public Property Subject As String
    <DataMember()>
    Public Property HTMLBody As String
    <DataMember()>
    Public Property PlainText As Boolean
    ''' <summary>
    ''' The New List initializer runs only on normal construction. DataContractSerializer skips it,
    ''' so a deserialized template whose data lacks Attachments has this property set to Nothing.
    ''' </summary>
    <DataMember()>
    Public Property Attachments As New List(Of _SenderTemplateAttachment)
End Class
End Namespace
