Imports ZalveNo
Imports HtmlAgilityPack
Imports CefSharp
Imports CefSharp.WinForms
Imports KellermanSoftware
Imports ChilkatX
Imports Newtonsoft
Imports Newtonsoft.Json
Imports HuntData
Imports System.ComponentModel.DataAnnotations
Imports System.Timers
Namespace ZalveNo
Partial Module Module1

    ''' <summary>
    ''' Adds one buffer entry for each comma-separated piece of the contact's email field, counting
    ''' every added entry in both the shared SER total and the returned result.
    ''' </summary>
    Public Async Function AddListFacebook2Sub(FC As _FacebookContact2) As Task(Of sSearchEmailsResult)

        Dim res As sSearchEmailsResult
        ' An empty email field still yields one empty piece, which goes through the same checks.
        For Each Email As String In FC.email.Split(",").ToList

            ' Holding the lock across the check and the add stops concurrent callers from adding
            ' an entry between them.
            SyncLock EmailsBuffer
                If Not Emails.Contains(FC.id) Then
                    If EmailsBuffer.Find(Function(e) e.Email = Email) Is Nothing Then
                        EmailsBuffer.Add(New sListEmails(Email, FC.name, FC.website, FC.work, "", "", FC.keyword, IIf(Email = "", 7, 0), "", "", "", FC.address, "", FC.phone, "", FC.memberslikes, FC.id, FC.gender, FC.availability, FC.birthday, FC.content, FC.shares, FC.comments, FC.pagename, FC.groupname, FC.type))
                        ' SER keeps the total across calls, while res counts only this call's
                        ' additions.
                        SER.TotalFacebook += 1
                        res.TotalFacebook += 1
                    End If
                End If
            End SyncLock
        Next
        Return res
    End Function

End Module
End Namespace
