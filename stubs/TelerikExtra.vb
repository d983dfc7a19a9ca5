' Stand-in for the Telerik rich-text document classes the extractor calls (outside code no registry
' serves): the HTML provider reads a page into a document of text paragraphs (block tags end a
' paragraph, scripts and styles are dropped, entities decoded) and the text provider writes those
' paragraphs out, one a line.
Imports System.Text.RegularExpressions

Namespace Telerik.WinForms.Documents.Model
    Public Class RadDocument
        Friend ReadOnly Paragraphs As New List(Of String)
    End Class
End Namespace

Namespace Telerik.WinForms.Documents.FormatProviders.Html
    Public Class HtmlFormatProvider
        Public Function Import(html As String) As Model.RadDocument
            Dim doc As New Model.RadDocument
            Dim s = If(html, "")
            s = Regex.Replace(s, "<(script|style|head)\b.*?</\1\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            s = Regex.Replace(s, "<!--.*?-->", "", RegexOptions.Singleline)
            s = Regex.Replace(s, "\s+", " ")
            s = Regex.Replace(s, "<(br|/?(p|div|li|tr|h[1-6]|table|ul|ol|blockquote|pre|section|article|header|footer))\b[^>]*>", vbLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<[^>]*>", "")
            For Each line In s.Split(ControlChars.Lf)
                Dim text = Net.WebUtility.HtmlDecode(line).Replace(ChrW(160), " "c).Trim()
                If text <> "" Then doc.Paragraphs.Add(text)
            Next
            Return doc
        End Function
    End Class
End Namespace

Namespace Telerik.WinForms.Documents.FormatProviders.Txt
    Public Class TxtFormatProvider
        Public Function Export(document As Model.RadDocument) As String
            Return String.Join(vbCrLf, document.Paragraphs)
        End Function
    End Class
End Namespace
