Namespace common
    ''' <summary>
    ''' The launcher's texts, read from Langs\launcher-&lt;language&gt;.txt beside the program: one
    ''' "Key=Text" line each, "\n" standing for a line break. English is the only language shipped.
    ''' </summary>
    Public Module Translations
        Public ReadOnly Languages As String() = {"english"}
        Public LoadedLanguageIdx As Integer = -1
        Private ReadOnly Texts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' -1 loads the first language; a file that can't be read leaves the texts empty.
        ''' </summary>
        Public Sub LoadLanguage(idx As Integer)
            If idx < 0 OrElse idx >= Languages.Length Then idx = 0
            Texts.Clear()
            LoadedLanguageIdx = idx
            Dim f = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Langs", "launcher-" & Languages(idx) & ".txt")
            If Not IO.File.Exists(f) Then Exit Sub
            For Each l In IO.File.ReadAllLines(f)
                Dim p = l.IndexOf("="c)
                If p > 0 Then Texts(l.Substring(0, p).Trim) = l.Substring(p + 1).Replace("\n", vbCrLf)
            Next
        End Sub

        ''' <summary>
        ''' The text of key in the loaded language (lang -1); a missing key gives the key itself.
        ''' </summary>
        Public Function GetText(key As String, lang As Integer) As String
            Dim t As String = Nothing
            If Texts.TryGetValue(key, t) Then Return t
            Return key
        End Function
    End Module
End Namespace
