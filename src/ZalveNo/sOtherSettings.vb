Imports System.Reflection
Imports System.Runtime.Serialization

Namespace ZalveNo
    <Obfuscation(ApplyToMembers:=True)> _
    <DataContract(Namespace:="Z")> _
    Friend Class sOtherSettings
        <DataMember()> Public Property PlaySoundCheck As Boolean
        <DataMember()> Public Property PlaySoundPathText As String
        <DataMember()> Public Property ChangeSearchEngineCheck As Boolean
        <DataMember()> Public Property HistoryAutoScrollCheck As Boolean
        <DataMember()> Public Property HistoryRefreshTimeNum As Long
        <DataMember()> Public Property HistoryMaxNum As Long
        <DataMember()> Public Property PageMaxSizeNum As Long
        <DataMember()> Public Property URLQueueMaxNum As Long
        <DataMember()> Public Property ResultsAutoSaveNum As Long
        <DataMember()> Public Property DotReplacements As String
        <DataMember()> Public Property ATReplacements As String
        <DataMember()> Public Property HistoryMaxNumCheck As Boolean
        <DataMember()> Public Property PageMaxSizeCheck As Boolean
        <DataMember()> Public Property URLQueueMaxCheck As Boolean
        <DataMember()> Public Property ResultsAutoSaveCheck As Boolean
        <DataMember()> Public Property ExtractSkype As Boolean
        <DataMember()> Public Property ExtractPhones As Boolean
        <DataMember()> Public Property ExtractPhonesMinLength As Integer
        <DataMember()> Public Property ExtractPhonesMaxLength As Integer
        <DataMember()> Public Property ExtractCustom As Boolean
        <DataMember()> Public Property ExtractSkypeRegExp As String
        <DataMember()> Public Property ExtractPhonesRegExp As String
        <DataMember()> Public Property ExtractCustomRegExp As String
        <DataMember()> Public Property ExtractPhonesMask As String
        <DataMember()> Public Property SkipAllCaptchaRequests As Boolean
    End Class
End Namespace
