Namespace ZalveNo
    ''' <summary>
    ''' Statistics of one domain met during a search. Serializable, so a project file stores the
    ''' private fields (Domains.xml). DomainsCheck creates and updates the entries.
    ''' </summary>
    <Serializable()>
    Public Class sDomains
        Private _Domain As String
        Private _TotalFoundContacts As Long
        Private _TotalSeen As Long
        Private _TotalProcessed As Long
        Private _TotalSkipped As Long
        Private _TotalTraffic As Long
        Private _IsBlocked As Boolean
        Private _LastDateTime As Date?
        Private _ImageKey As String
        Private _PagesSinceNewContact As Long
        Private _Failures As Long

        Public Sub New(ByVal sDomain As String, Optional ByVal sImageKey As String = "")
            _Domain = sDomain
            _ImageKey = sImageKey
        End Sub

        Public ReadOnly Property GetDomain As String
            Get
                Return _Domain
            End Get
        End Property
        Public ReadOnly Property GetTotalFoundContacts As Long
            Get
                Return _TotalFoundContacts
            End Get
        End Property
        Public ReadOnly Property GetTotalSeen As Long
            Get
                Return _TotalSeen
            End Get
        End Property
        Public ReadOnly Property GetTotalProcessed As Long
            Get
                Return _TotalProcessed
            End Get
        End Property
        Public ReadOnly Property GetTotalSkipped As Long
            Get
                Return _TotalSkipped
            End Get
        End Property
        Public ReadOnly Property GetTotalTraffic As Long
            Get
                Return _TotalTraffic
            End Get
        End Property
        Public ReadOnly Property GetIsBlocked As Boolean
            Get
                Return _IsBlocked
            End Get
        End Property
        Public ReadOnly Property GetLastDateTime As Date?
            Get
                Return _LastDateTime
            End Get
        End Property
        Public ReadOnly Property GetImageKey As String
            Get
                Return If(_ImageKey, "")
            End Get
        End Property

        Public Sub SetSkipped(ByVal n As Long)
            _TotalSkipped = n
        End Sub

        Public Sub DoBlockDomain()
            _IsBlocked = True
        End Sub

        ''' <summary>
        ''' A URL of this domain was added to the queue (seen).
        ''' </summary>
        Public Sub AddSeen()
            _TotalSeen += 1
            _LastDateTime = Now
        End Sub

        ''' <summary>
        ''' A page of this domain was processed: counts it, its contacts and its size in bytes. A
        ''' failed page (Failed) adds to the run of failures, a good one ends it.
        ''' </summary>
        Public Sub AddProcessed(ByVal Contacts As Long, ByVal Size As Long, ByVal Failed As Boolean)
            _TotalProcessed += 1
            _TotalFoundContacts += Contacts
            _TotalTraffic += Size
            If Contacts > 0 Then _PagesSinceNewContact = 0 Else _PagesSinceNewContact += 1
            If Failed Then _Failures += 1 Else _Failures = 0
            _LastDateTime = Now
        End Sub

        ''' <summary>
        ''' Processed pages since the last one that gave a contact.
        ''' </summary>
        Public ReadOnly Property GetPagesSinceNewContact As Long
            Get
                Return _PagesSinceNewContact
            End Get
        End Property

        ''' <summary>
        ''' Forgets the failures counted so far (ClearDomainsTimeouts).
        ''' </summary>
        Public Sub ClearFailures()
            _Failures = 0
        End Sub

        ''' <summary>
        ''' Failed pages (timeouts and other errors) in a row.
        ''' </summary>
        Public ReadOnly Property GetFailures As Long
            Get
                Return _Failures
            End Get
        End Property
    End Class
End Namespace
