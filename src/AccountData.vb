''' <summary>
''' Groups field-only data holders for an account reply: a profile with status, message, login,
''' email, type and expiry, plus a config toggle with a value and a WebClient subclass carrying a
''' timeout. The profile composes the nested types by holding one FeatureFlags and one ClientInfo,
''' and lists of LicenseEntry and ServerEntry. AccountProfile and TimeoutWebClient are Private, so
''' only code inside this module can reach them.
''' </summary>
Friend Module AccountData

    Friend Class ConfigSection
        Private isEnabled As Boolean
        Private value As String
    End Class

    Private Class AccountProfile
        Private isValid As Boolean
        Private message As String
        Private login As String
        Private email As String
        Private accountType As String
        ''' <summary>
        ''' Expiry is stored as text, so any comparison or arithmetic must convert it to a date
        ''' first.
        ''' </summary>
        Private expirationDate As String
        Private features As FeatureFlags
        Private licenses As List(Of LicenseEntry)
        Private servers As List(Of ServerEntry)
        Private client As ClientInfo

        Public Class ClientInfo
            Private id As Integer
            Private name As String
            Private version As Integer
        End Class

        Public Class LicenseEntry
            Private key As String
            Private count As Integer
        End Class

        Public Class ServerEntry
            Private host As String
            Private address As String
            Private port As Integer
        End Class

        Public Class FeatureFlags
            Private isActive As Boolean
            Private isTrial As Boolean
            Private isBlocked As Boolean
            Private canUpdate As Boolean
            Private canExport As Boolean
            Private canSearch As Boolean
        End Class
    End Class

    Private Class TimeoutWebClient
        Inherits System.Net.WebClient

        Private timeout As Integer
    End Class

End Module
