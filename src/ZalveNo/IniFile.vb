Imports System.IO
Imports System.Text

Namespace ZalveNo
    ''' <summary>
    ''' Reads an INI file of [section] headers and key=value lines. Names compare without regard to
    ''' case; lines starting with ";" or "#" and lines without "=" are skipped. A value keeps
    ''' everything after the first "=", trimmed.
    ''' </summary>
    Public Class IniFile
        Private Sections As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Reads sFileName as UTF-8 (a BOM of another Unicode encoding is honoured). With bAppend
        ''' False the keys loaded before are dropped first.
        ''' </summary>
        Public Sub Load(ByVal sFileName As String, ByVal bAppend As Boolean)
            If Not bAppend Then Sections.Clear()
            Dim current As Dictionary(Of String, String) = Nothing
            For Each rawLine As String In File.ReadAllLines(sFileName, Encoding.UTF8)
                Dim line As String = rawLine.Trim()
                If line = "" OrElse line.StartsWith(";") OrElse line.StartsWith("#") Then Continue For
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    Dim name As String = line.Substring(1, line.Length - 2).Trim()
                    If Not Sections.TryGetValue(name, current) Then
                        current = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        Sections.Add(name, current)
                    End If
                    Continue For
                End If
                Dim eq As Integer = line.IndexOf("="c)
                If eq <= 0 OrElse current Is Nothing Then Continue For
                current(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
            Next
        End Sub

        ''' <summary>
        ''' The value of sKey in sSection, or "" when either is missing.
        ''' </summary>
        Public Function GetKeyValue(ByVal sSection As String, ByVal sKey As String) As String
            Dim sec As Dictionary(Of String, String) = Nothing
            Dim value As String = Nothing
            If Sections.TryGetValue(sSection, sec) AndAlso sec.TryGetValue(sKey, value) Then Return value
            Return ""
        End Function
    End Class

    ''' <summary>
    ''' A StringWriter that reports UTF-8, so an XmlTextWriter over it declares encoding="utf-8".
    ''' </summary>
    Public Class Utf8StringWriter
        Inherits StringWriter

        Public Overrides ReadOnly Property Encoding As System.Text.Encoding
            Get
                Return System.Text.Encoding.UTF8
            End Get
        End Property
    End Class
End Namespace
