Imports System.Net

Namespace ZalveNo
''' <summary>
''' Copies of this structure share the same CookieContainer instance, because it is a reference
''' type.
''' </summary>
Public Structure _ChromeResults
    Public CC As CookieContainer
    Public UserAgent As String
End Structure
End Namespace
