Namespace ZalveNo
    ''' <summary>
    ''' An HtmlAgilityPack document that can stand in a Using block: Dispose drops the parsed
    ''' node tree so a large page is freed early.
    ''' </summary>
    Public Class MyHTMLAgilityPackHTMLDocument
        Inherits HtmlAgilityPack.HtmlDocument
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
            Try
                If DocumentNode IsNot Nothing Then DocumentNode.RemoveAll()
            Catch ex As Exception
            End Try
            GC.SuppressFinalize(Me)
        End Sub
    End Class
End Namespace
