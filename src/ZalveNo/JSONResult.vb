Namespace ZalveNo
''' <summary>
''' TOQ_Types values are set explicitly, so stored integers map back to fixed members. typeElse is
''' 999 and is declared before 32 and 33, so declaration order differs from numeric order. The
''' numbers 34 to 49 are unused.
''' </summary>
Public Enum TOQ_Types
    TypeFile = 1
    TypeFolder = 2
    TypeURLStart = 3
    TypeURLNext = 4
    TypeGoogleStart = 5
    TypeGoogleResult = 6
    TypeGoogleNext = 7
    TypeYelpStart = 8
    TypeYelpNext = 9
    TypeYelpPage = 10
    TypeYelpExternal = 11
    TypeFBStart = 12
    TypeFBNext = 13
    TypeFBPage = 14
    TypeFBExternal = 15
    TypeTWStart = 16
    TypeTWNext = 17
    TypeTWPage = 18
    TypeTWExternal = 19
    TypeSEAOL = 20
    TypeSEASK = 21
    TypeSEBing = 22
    TypeSEGoogle = 23
    TypeSEYahoo = 24
    TypeSEExternal = 25
    TypeListStart = 26
    TypeWhois = 27
    TypeSEYandex = 28
    TypeSEBaidu = 29
    TypeSEMailRu = 30
    TypeSERambler = 31
    typeElse = 999
    TypeFB2Page = 32
    TypeSEYandexXML = 33
    TypeSender = 50
    TypeVerifier = 51
    TypeGoogleMaps = 52
End Enum

''' <summary>
''' Pairs a phone string with a country string. Both fields start as Nothing in a new instance.
''' </summary>
Public Structure _PhoneValidationResult
    Public Phone As String
    Public Country As String
End Structure
End Namespace
