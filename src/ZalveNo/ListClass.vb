Imports System.Runtime.Serialization

Namespace ZalveNo
    ''' <summary>
    ''' Only Name is marked as a data member, so a data contract serializer writes just Name for
    ''' this cached row; Text and everything inherited from ListViewItem are left out.
    ''' </summary>
    <DataContract()>
    Public Class KTListEmailsCache
        Inherits ListViewItem
        <DataMember()>
        Public Shadows Property Name As String
        ''' <summary>
        ''' Shadows hides ListViewItem.Text only when the item is accessed through this class. Code
        ''' that holds the item as a ListViewItem reads the base Text, not this value.
        ''' </summary>
        Public Shadows Property Text As String
    End Class

    ''' <summary>
    ''' A queued search row that keeps an image index, a name, a text and five subitem strings, plus
    ''' a count of how often the entry was not found.
    ''' </summary>
    Public Class sQueueList
        Public ImageKeyIndex As Integer
        Public ItemName As String
        Public Text As String
        Public Subitem1 As String
        Public Subitem2 As String
        Public Subitem3 As String
        Public Subitem4 As String
        Public Subitem5 As String
        ''' <summary>
        ''' Starts at zero because the constructor never sets it. Only PlusOneNotFoundCounter raises
        ''' it here, but the field is public, so callers can also overwrite it directly.
        ''' </summary>
        Public CounterNotFound As Integer

        Sub New(ByVal sImageKeyIndex As Integer, ByVal sItemName As String, ByVal sText As String, ByVal sSubitem1 As String, ByVal sSubitem2 As String, ByVal sSubitem3 As String, ByVal sSubitem4 As String, ByVal sSubitem5 As String)
            ImageKeyIndex = sImageKeyIndex
            ItemName = sItemName
            Text = sText
            Subitem1 = sSubitem1
            Subitem2 = sSubitem2
            Subitem3 = sSubitem3
            Subitem4 = sSubitem4
            Subitem5 = sSubitem5
        End Sub

        ''' <summary>
        ''' Adds one per call with no upper limit and no reset, so the count only grows during the
        ''' object's life.
        ''' </summary>
        Public Sub PlusOneNotFoundCounter()
            CounterNotFound += 1
        End Sub

        ''' <summary>
        ''' Returns the same value as the CounterNotFound field.
        ''' </summary>
        Public ReadOnly Property GetNotFound As Integer
            Get
                Return CounterNotFound
            End Get
        End Property

        ''' <summary>
        ''' The queue GUID of the row, which is kept in ItemName.
        ''' </summary>
        Public ReadOnly Property Guid As String
            Get
                Return ItemName
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Has no equality override, so two instances with the same URL count as different objects in
    ''' any reference-based lookup.
    ''' </summary>
    Public Class sSeenType
        Public URL As String
        Sub New(ByVal sURL As String)
            Me.URL = sURL
        End Sub
    End Class

    ''' <summary>
    ''' Serializable means every private field below is written to a formatter stream. The two
    ''' OptionalField members let streams that lack them still deserialize, leaving Index at 0 and
    ''' the contact at Nothing.
    ''' </summary>
    <Serializable(), System.Reflection.Obfuscation(ApplyToMembers:=True)>
    Public Class sToq
        Private _URL As String
        Private _Status As Integer
        Private _Type As TOQ_Types
        Private _GUID As String
        Private _Depth As Integer
        Private _Keywords As String
        Private _MainToqType As sToqMainType
        Private _GlobalRules As _GlobalRules
        ''' <summary>
        ''' No constructor sets this, so it stays 0 until a caller assigns it.
        ''' </summary>
        <OptionalField()> Public Index As Integer
        <OptionalField()> Private oGoogleMapsContact As _GoogleMapsContact
        Public Property GoogleMapsContact As _GoogleMapsContact
            Get
                Return oGoogleMapsContact
            End Get
            Set(value As _GoogleMapsContact)
                oGoogleMapsContact = value
            End Set
        End Property

        ''' <summary>
        ''' Only URL, status, type and GUID are required. When left out, depth becomes 0, keywords
        ''' "", the main type TypeUnknown, and rules and contact Nothing.
        ''' </summary>
        Public Sub New(ByVal sURL As String, ByVal sStatus As Integer, ByVal sType As TOQ_Types, ByVal sGUID As String,
                       Optional ByVal sDepth As Integer = 0, Optional ByVal sKeywords As String = "", Optional ByVal sMainToq As sToqMainType = sToqMainType.TypeUnknown,
                       Optional ByVal sGlobalRules As _GlobalRules = Nothing, Optional ByVal sGoogleMapsContact As _GoogleMapsContact = Nothing)
            _URL = sURL
            _Status = sStatus
            _Type = sType
            _GUID = sGUID
            _Depth = sDepth
            _Keywords = sKeywords
            _MainToqType = sMainToq
            _GlobalRules = sGlobalRules
            ' Goes through the property setter, which simply stores the value in
            ' oGoogleMapsContact.
            GoogleMapsContact = sGoogleMapsContact
        End Sub

        Private Sub New()
        End Sub

        Public Property GlobalRules As _GlobalRules
            Get
                Return _GlobalRules
            End Get
            Set(value As _GlobalRules)
                _GlobalRules = value
            End Set
        End Property
        Public Property MainToqType As sToqMainType
            Get
                Return _MainToqType
            End Get
            Set(value As sToqMainType)
                _MainToqType = value
            End Set
        End Property

        Public Property URL As String
            Get
                Return _URL
            End Get
            Set(value As String)
                _URL = value
            End Set
        End Property

        Public Property Status As Integer
            Get
                Return _Status
            End Get
            Set(value As Integer)
                _Status = value
            End Set
        End Property

        Public Property Type As TOQ_Types
            Get
                Return _Type
            End Get
            Set(value As TOQ_Types)
                _Type = value
            End Set
        End Property

        ''' <summary>
        ''' The identifier is kept as a plain string, and its format is not checked on set.
        ''' </summary>
        Public Property Guid As String
            Get
                Return _GUID
            End Get
            Set(value As String)
                _GUID = value
            End Set
        End Property

        Public Property Depth As Integer
            Get
                Return _Depth
            End Get
            Set(value As Integer)
                _Depth = value
            End Set
        End Property

        Public Property Keywords As String
            Get
                Return _Keywords
            End Get
            Set(value As String)
                _Keywords = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One found contact record. The constructor fills every text column except ColDomain and
    ''' ColTags, which stay Nothing unless a caller assigns them later.
    ''' </summary>
    Public Class sListEmails
        Public ColEmail As String
        Public ColURL As String
        Public ColKey As String
        Public ColTitle As String
        Public ColKeywords As String
        Public ColDescription As String
        Public ColDomain As String
        Public ColCountry As String
        Public ColName As String
        Public ColPhone As String
        Public ColTags As String
        Public ColCity As String
        Public ColIndex As String
        Public ColStreet As String
        Public ColType As Integer
        Public ColCachePhone As String
        Public ColMembersLikes As String
        Public ColEmail2 As String
        Public ColGender As String
        Public ColAvailability As String
        Public ColBirthday As String
        Public ColContent As String
        Public ColCategory As String
        Public ColComments As String
        Public ColPageName As String
        Public ColGroupName As String
        Public ColTypeSearch As String

        ''' <summary>
        ''' The parameter names do not match the columns one to one: sSource goes to ColURL, sKeys
        ''' to ColKey, and sMetaKeywords to ColKeywords. sState has no column of its own and is
        ''' folded into ColCountry.
        ''' </summary>
        Sub New(ByVal sEmail As String, ByVal sName As String, ByVal sSource As String, ByVal sTitle As String, ByVal sMetaDescription As String, ByVal sMetaKeywords As String, ByVal sKeys As String, ByVal sType As Integer,
                Optional ByVal sCountry As String = "", Optional ByVal sState As String = "", Optional ByVal sCity As String = "", Optional ByVal sStreet As String = "", Optional ByVal sIndex As String = "",
                Optional ByVal sColCachePhone As String = "", Optional ByVal sPhone As String = "", Optional ByVal MembersLikes As String = "", Optional ByVal sEmail2 As String = "", Optional ByVal Gender As String = "",
                Optional ByVal Availability As String = "", Optional ByVal Birthday As String = "", Optional ByVal Content As String = "", Optional ByVal Category As String = "", Optional ByVal Comments As String = "",
                Optional ByVal Pagename As String = "", Optional ByVal GroupName As String = "", Optional ByVal TypeSearch As _TypeFacebookContact2 = CType(-1, _TypeFacebookContact2))
            ColEmail = sEmail
            ColName = sName
            ColURL = sSource
            ColTitle = sTitle
            ColKeywords = sMetaKeywords
            ColKey = sKeys
            ColDescription = sMetaDescription
            ColType = sType
            ' Or evaluates both tests, which is harmless with plain strings. Worked cases: country
            ' "A" with state "B" gives "A, B"; an empty country with state "B" gives ", B";
            ' country "A" alone gives "A"; both empty leaves ColCountry as Nothing rather than "".
            If sCountry <> "" Or sState <> "" Then
                If sState <> "" Then
                    ColCountry = sCountry & ", " & sState
                Else
                    ColCountry = sCountry
                End If
            End If
            ColCity = sCity
            ColStreet = sStreet
            ColIndex = sIndex
            ColCachePhone = sColCachePhone
            ColPhone = sPhone
            ColMembersLikes = MembersLikes
            ColEmail2 = sEmail2
            ColGender = Gender
            ColAvailability = Availability
            ColBirthday = Birthday
            ColContent = Content
            ColCategory = Category
            ColComments = Comments
            ColPageName = Pagename
            ColGroupName = GroupName
            ' The default of CType(-1, ...) matches none of the cases, and neither does any other
            ' undefined value, so ColTypeSearch then stays Nothing. Only the four listed kinds
            ' produce a lowercase label.
            Select Case TypeSearch
                Case _TypeFacebookContact2.TypeGroup
                    ColTypeSearch = "group"
                Case _TypeFacebookContact2.TypePage
                    ColTypeSearch = "page"
                Case _TypeFacebookContact2.TypePost
                    ColTypeSearch = "post"
                Case _TypeFacebookContact2.TypeUser
                    ColTypeSearch = "user"
            End Select
        End Sub

        ''' <summary>
        ''' The found value (ColEmail), the digits key of a phone (ColCachePhone) and the source
        ''' URL (ColURL), under the names the duplicate checks use.
        ''' </summary>
        Public ReadOnly Property Email As String
            Get
                Return ColEmail
            End Get
        End Property
        Public ReadOnly Property Email_Phone As String
            Get
                Return ColCachePhone
            End Get
        End Property
        Public ReadOnly Property URL As String
            Get
                Return ColURL
            End Get
        End Property

    End Class

End Namespace
