Imports System.Runtime.Serialization

Namespace ZalveNo
''' <summary>
''' Saved through a data contract in namespace "Z", so each property is matched by that namespace
''' and its name. Renaming a property, the class or the namespace leaves older saved data unmatched,
''' and unmatched members load as Nothing, False or 0. DataContractSerializer does not run
''' constructors or property initializers when loading, so defaults cannot be set that way.
''' </summary>
<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContractAttribute([Namespace]:="Z")>
Class sSettingsConnection
    ''' <summary>
    ''' Each Check flag is stored apart from its Num or Text value, and nothing here links them, so
    ''' a value stays saved even while its flag is False.
    ''' </summary>
    <DataMember> Public Property MaximumEmailsCheck As Boolean
    <DataMember> Public Property MaximumEmailsNum As Long
    <DataMember> Public Property MaximumPagesCheck As Boolean
    <DataMember> Public Property MaximumPagesNum As Long
    <DataMember> Public Property MaximumURLLengthCheck As Boolean
    <DataMember> Public Property MaximumURLLengthNum As Long
    <DataMember> Public Property PriorityPagesCheck As Boolean
    <DataMember> Public Property PriorityPagesText As String
    <DataMember> Public Property EmailSameDomainCheck As Boolean
    <DataMember> Public Property SkipIfEmailsNotExistsCheck As Boolean
    <DataMember> Public Property SkipIfEmailsNotExistsNum As Long
    <DataMember> Public Property SkipIfNewEMailsNotExistsCheck As Boolean
    <DataMember> Public Property SkipIfNewEMailsNotExistsNum As Long
    <DataMember> Public Property SkipIfTimeoutCheck As Boolean
    <DataMember> Public Property SkipIfTimeoutNum As Long
    <DataMember> Public Property UseTimeoutCheck As Boolean
    ''' <summary>
    ''' Nothing here keeps TimeoutFrom at or below TimeoutTo, and either can load as 0.
    ''' </summary>
    <DataMember> Public Property TimeoutFrom As Long
    <DataMember> Public Property TimeoutTo As Long
    <DataMember> Public Property HTTPRedirectCheck As Boolean
    <DataMember> Public Property UseRobotsTxt As Boolean
    <DataMember> Public Property UseCustomUserAgent As Boolean
    <DataMember> Public Property UserAgentText As String
    <DataMember> Public Property RefererText As String
    <DataMember> Public Property TimeOutNum As Long
    <DataMember> Public Property RetryNum As Long
    <DataMember> Public Property ThreadsNum As Long
    <DataMember> Public Property MaxThreadsPerDomain As Long
    <DataMember> Public Property CountryName As String
    <DataMember> Public Property MaximumEmailsPerURLCheck As Boolean
    <DataMember> Public Property MaximumEMailsPerURLNum As Long
    <DataMember> Public Property AutoLoadLastProject As Boolean
    <DataMember> Public Property ReloadURLIfNothingFound As Boolean
End Class

''' <summary>
''' Uses the same "Z" contract namespace, so the same renaming rules apply.
''' </summary>
<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContractAttribute([Namespace]:="Z")>
Class sURLFilter
    ''' <summary>
    ''' Filter texts are plain strings with no format checked here, and they load as Nothing when
    ''' absent from saved data.
    ''' </summary>
    <DataMember> Public Property URLMustContainText As String
    <DataMember> Public Property URLCantContainText As String
    ''' <summary>
    ''' Kept as one String, not a list, so splitting it into countries happens wherever the value is
    ''' read.
    ''' </summary>
    <DataMember> Public Property CountriesCheckedList As String
End Class

<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContractAttribute([Namespace]:="Z")>
Class sEmailFiter
    <DataMember> Public Property EMailMustContainText As String
    <DataMember> Public Property EMailCantContainText As String
    ''' <summary>
    ''' This has the same name as the member in sURLFilter, but it is a separate property, so the
    ''' two country lists are saved and loaded independently.
    ''' </summary>
    <DataMember> Public Property CountriesCheckedList As String
End Class


End Namespace
