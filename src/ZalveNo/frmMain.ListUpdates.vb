Imports System.Net
Imports CefSharp
Imports Newtonsoft.Json
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports Telerik.WinControls.Enumerations

Namespace ZalveNo
Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Drains Module1.QueueBuffer2 until it is empty and hands each batch to
    ''' DoQueueUpdate2Virtual. Each queued entry becomes a ListViewItem with the text, image index
    ''' and name copied across, five subitems, and a sixth subitem holding the domain of the first.
    ''' An empty drain or any exception ends the loop; the function then waits one more second and
    ''' completes.
    ''' </summary>
    Public Async Function DoQueueUpdate() As Task

        Try

            ' The first drain happens one second after the call, so entries queued during that
            ' time arrive together in the first batch.
            Await Task.Delay(1000)

            Do

                Dim lastqueuecount As Int64 = 0

                Dim mylistLI As List(Of ListViewItem)
                ' A new list is made on each pass, so the batch handed to DoQueueUpdate2Virtual is
                ' never touched by a later drain.
                mylistLI = New List(Of ListViewItem)

                ' Producers that lock the same buffer object are kept out while it is read and
                ' cleared, so no entry can be added between the copy and the Clear and then be
                ' lost.
                SyncLock Module1.QueueBuffer2

                    For Each q As sQueueList In Module1.QueueBuffer2
                        If q Is Nothing Then Continue For

                        Dim itmx As New ListViewItem ' Setup new item
                        itmx.Text = q.Text
                        itmx.ImageIndex = q.ImageKeyIndex
                        itmx.Name = q.ItemName

                        ' A map-search link is recognised only when both "/search?tbm=map&" and
                        ' "&q=" occur in it. A link such as ".../search?q=x" keeps its original
                        ' form.
                        If InStr(q.Subitem1, "/search?tbm=map&") <> 0 AndAlso InStr(q.Subitem1, "&q=") <> 0 Then
                            Try
                                ' The rewrite is stored back into q itself, so the domain column
                                ' below is taken from the rewritten link. If GetBetween2 throws,
                                ' the assignment never happens and the original link stays.
                                q.Subitem1 = "https://google.com/maps?q=" & GetBetween2(q.Subitem1, "&q=", "&")
                            Catch : End Try
                        End If

                        ' Subitem 0 already holds the item text, so these values land at subitem
                        ' indexes 1 to 5 and the domain lands at 6.
                        itmx.SubItems.Add(q.Subitem1)
                        itmx.SubItems.Add(q.Subitem2)
                        itmx.SubItems.Add(q.Subitem3)
                        itmx.SubItems.Add(q.Subitem4)
                        itmx.SubItems.Add(q.Subitem5)
                        itmx.SubItems.Add(GetDomainOnlyFromURL(q.Subitem1))

                        lastqueuecount += 1

                        mylistLI.Add(itmx)

                    Next

                    ' Clearing inside the same lock means each buffered entry is shown once; null
                    ' entries skipped above are dropped with the rest.
                    Module1.QueueBuffer2.Clear()
                    System.GC.Collect()
                    System.GC.WaitForPendingFinalizers()
                    System.GC.Collect()

                End SyncLock


                If mylistLI IsNot Nothing Then
                    If mylistLI.Count > 0 Then

                        ' Awaiting the thread-pool task means the next drain starts only after
                        ' DoQueueUpdate2Virtual has finished with this batch. An empty drain skips
                        ' the call and ends the loop.
                        Await Task.Factory.StartNew(Sub() DoQueueUpdate2Virtual(mylistLI))

                    Else
                        Exit Do ' Buffer drained: the callers (timer tick, project load) await this.
                    End If
                End If
                mylistLI = Nothing

            Loop

        Catch ez As Exception
        End Try

        Await Task.Delay(1000)

    End Function


    ''' <summary>
    ''' Drains Module1.EmailsBuffer into rows for ListEmails and records each entry's value in
    ''' Module1.Emails. Each batch is passed, with per-column "has data" flags, to
    ''' DoListEmailsUpdate2Wrapper. The delay applies before the first drain and again after an
    ''' empty drain or an exception has ended the loop.
    ''' </summary>
    Public Async Function DoListEmailsUpdate(Optional delay As Integer = 1000) As Task

        Try

            Await Task.Delay(delay)

            Do

                Dim lastemailsqueuecount As Int64 = 0
                Dim itm As ListViewItem
                Dim strCleanString As String

                Dim mylistLI As List(Of ListViewItem)
                mylistLI = New List(Of ListViewItem)

                Dim rt2 As Boolean()
                ' ReDim takes an upper bound, so rt2 gets Columns.Count + 1 elements, all False at
                ' first. Element i turns True once any row in this batch puts non-blank text in
                ' column i. The fixed indexes below reach 23, so ListEmails needs at least 23
                ' columns, or the resulting exception ends the loop.
                ReDim rt2(ListEmails.Columns.Count)

                SyncLock ListEmails.Columns
                    For f6 As Integer = 0 To ListEmails.Columns.Count - 1
                        rt2(f6) = False
                    Next
                End SyncLock


                ' As with the queue, entries are copied and the buffer is cleared while the lock
                ' is held, so nothing added meanwhile is lost.
                SyncLock Module1.EmailsBuffer

                    For Each ee28 As sListEmails In Module1.EmailsBuffer


                        If ee28 IsNot Nothing Then
                            ' VB compares Nothing as equal to "", so entries with no address are
                            ' skipped unless ColType is 7.
                            If ee28.ColEmail <> "" OrElse ee28.ColType = 7 Then

                                ' For type 2, the stored value has separators stripped: "+1 (555)
                                ' 123-4567" becomes "15551234567". Only Module1.Emails gets the
                                ' cleaned form; the row still shows the trimmed original.
                                If ee28.ColType = 2 Then
                                    strCleanString = ee28.ColEmail
                                    strCleanString = Replace(strCleanString, "-", "")
                                    strCleanString = Replace(strCleanString, ".", "")
                                    strCleanString = Replace(strCleanString, "(", "")
                                    strCleanString = Replace(strCleanString, ")", "")
                                    strCleanString = Replace(strCleanString, " ", "")
                                    strCleanString = Replace(strCleanString, "+", "")
                                    SyncLock Module1.Emails
                                        Module1.Emails.Add(strCleanString)
                                    End SyncLock
                                Else
                                    SyncLock Module1.Emails
                                        Module1.Emails.Add(ee28.ColEmail)
                                    End SyncLock
                                End If

                                itm = New ListViewItem ' Setup new item

                                ' Types 5, 6 and 7 map to images 4, 5 and 6. Type 4 and any other
                                ' value set no image, leaving the ListViewItem default of -1.
                                Select Case ee28.ColType
                                    Case 0
                                        itm.ImageIndex = 0
                                    Case 1
                                        itm.ImageIndex = 1
                                    Case 2
                                        itm.ImageIndex = 2
                                    Case 3
                                        itm.ImageIndex = 3
                                    Case 5
                                        itm.ImageIndex = 4
                                    Case 6
                                        itm.ImageIndex = 5
                                    Case 7
                                        itm.ImageIndex = 6
                                End Select

                                ' One blank subitem per column is added after the built-in subitem
                                ' 0, so indexes 0 to Columns.Count exist and can be assigned
                                ' directly below.
                                SyncLock ListEmails.Columns
                                    For f6 As Integer = 0 To ListEmails.Columns.Count - 1
                                        itm.SubItems.Add("")
                                    Next
                                End SyncLock

                                'MAIL
                                Dim strTemp As String = Trim(ee28.ColEmail)

                                ' Subitem 0 is the item's own text, so the address, after
                                ' ProcessDemoString, becomes the row's main text. Flag 0 depends
                                ' on the trimmed value, not on what ProcessDemoString returns.
                                itm.SubItems(0).Text = ProcessDemoString(strTemp)

                                If strTemp <> "" Then rt2(0) = True

                                'NAME IN PROFILE
                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColEmail2))
                                itm.SubItems(1).Text = strTemp
                                If strTemp <> "" Then rt2(1) = True

                                'NICKNAME
                                If ee28.ColName <> ee28.ColEmail Then
                                    ' This is reached only when ColName differs from ColEmail;
                                    ' otherwise column 2 stays blank and rt2(2) keeps its value.
                                    ' Nickname, URL and key are URL-decoded, so "%20" becomes a
                                    ' space, while the other text fields are HTML-decoded.
                                    strTemp = Trim(WebUtility.UrlDecode(ee28.ColName))
                                    itm.SubItems(2).Text = strTemp
                                    If strTemp <> "" Then rt2(2) = True
                                End If

                                'URL
                                strTemp = Trim(WebUtility.UrlDecode(ee28.ColURL))
                                itm.SubItems(3).Text = strTemp
                                If strTemp <> "" Then rt2(3) = True

                                'KEY
                                strTemp = Trim(WebUtility.UrlDecode(ee28.ColKey))
                                itm.SubItems(4).Text = strTemp
                                If strTemp <> "" Then rt2(4) = True

                                ' VB's Trim returns "" for Nothing, so a missing field leaves its
                                ' column blank and does not set its flag.
                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColTitle))
                                itm.SubItems(5).Text = strTemp
                                If strTemp <> "" Then rt2(5) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColKeywords))
                                itm.SubItems(6).Text = strTemp
                                If strTemp <> "" Then rt2(6) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColDescription))
                                itm.SubItems(7).Text = strTemp
                                If strTemp <> "" Then rt2(7) = True


                                Try
                                    ' The domain is taken only from an absolute URL. New Uri
                                    ' throws on a relative or malformed value such as
                                    ' "contact.html", which leaves column 8 blank, and the outer
                                    ' Try swallows anything else this block throws.
                                    If Not ee28.ColURL Is Nothing Then
                                        If ee28.ColURL <> "" Then
                                            Dim myDomain As String
                                            Try
                                                Dim myURI = New System.Uri(ee28.ColURL)
                                                myDomain = Trim(RemoveWWW(myURI.Host))
                                            Catch ex As Exception
                                                myDomain = ""
                                            End Try
                                            itm.SubItems(8).Text = myDomain
                                            If myDomain <> "" Then rt2(8) = True
                                        End If
                                    End If
                                Catch : End Try


                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColCountry))
                                itm.SubItems(9).Text = strTemp
                                If strTemp <> "" Then rt2(9) = True


                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColCity))
                                itm.SubItems(10).Text = strTemp
                                If strTemp <> "" Then rt2(10) = True


                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColIndex))
                                itm.SubItems(11).Text = strTemp
                                If strTemp <> "" Then rt2(11) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColStreet))
                                itm.SubItems(12).Text = strTemp
                                If strTemp <> "" Then rt2(12) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColPhone))
                                ' Column 13 falls back to ColCachePhone only when ColPhone decodes
                                ' and trims to blank.
                                If strTemp = "" Then strTemp = Trim(WebUtility.HtmlDecode(ee28.ColCachePhone))
                                itm.SubItems(13).Text = strTemp
                                If strTemp <> "" Then rt2(13) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColMembersLikes))
                                itm.SubItems(14).Text = strTemp
                                If strTemp <> "" Then rt2(14) = True


                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColGender))
                                itm.SubItems(15).Text = strTemp
                                If strTemp <> "" Then rt2(15) = True


                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColAvailability))
                                itm.SubItems(16).Text = strTemp
                                If strTemp <> "" Then rt2(16) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColBirthday))
                                itm.SubItems(17).Text = strTemp
                                If strTemp <> "" Then rt2(17) = True


                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColContent))
                                itm.SubItems(18).Text = strTemp
                                If strTemp <> "" Then rt2(18) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColCategory))
                                itm.SubItems(19).Text = strTemp
                                If strTemp <> "" Then rt2(19) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColComments))
                                itm.SubItems(20).Text = strTemp
                                If strTemp <> "" Then rt2(20) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColPageName))
                                itm.SubItems(21).Text = strTemp
                                If strTemp <> "" Then rt2(21) = True


                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColGroupName))
                                itm.SubItems(22).Text = strTemp
                                If strTemp <> "" Then rt2(22) = True

                                strTemp = Trim(WebUtility.HtmlDecode(ee28.ColTypeSearch))
                                itm.SubItems(23).Text = strTemp
                                If strTemp <> "" Then rt2(23) = True

                                mylistLI.Add(itm)


                            End If
                        End If

                    Next

                    ' Entries skipped above, whether null or with a blank address and a type other
                    ' than 7, are discarded with the rest.
                    EmailsBuffer.Clear()
                    System.GC.Collect()
                    System.GC.WaitForPendingFinalizers()
                    System.GC.Collect()

                End SyncLock

                If mylistLI IsNot Nothing Then
                    If mylistLI.Count > 0 Then

                        ' rt2 is created anew on each pass, so the flags describe only this batch.
                        ' Awaiting keeps batches applied in order, one at a time.
                        Await Task.Factory.StartNew(Sub() DoListEmailsUpdate2Wrapper(mylistLI, rt2))

                    Else
                        Exit Do ' Buffer drained: the callers (timer tick, project load) await this.
                    End If
                End If
                mylistLI = Nothing

            Loop


        Catch ez As Exception
        End Try

        ' This is reached after an empty drain or an exception has left the loop.
        Await Task.Delay(delay)

    End Function


    ' Repeated member: frmMain.Domains.vb holds the DoUpdateDomains in use; this copy is kept as a comment.
'    ''' <summary>
'    ''' Drains Module1.addlinetoqueue2 the same way DoQueueUpdate drains its buffer, but without the
'    ''' map-link rewrite or the domain column, and hands each batch to DoUpdateDomains2. It starts
'    ''' draining at once, and an exception ends the loop and the function with no further delay.
'    ''' </summary>
'    Public Async Function DoUpdateDomains() As Task
'
'        Try
'
'            Do
'
'                Dim lastqueuecount As Int64 = 0
'
'                Dim mylistLI As List(Of ListViewItem)
'                mylistLI = New List(Of ListViewItem)
'
'                SyncLock Module1.addlinetoqueue2
'
'                    For Each q As sQueueList In Module1.addlinetoqueue2
'
'                        If q Is Nothing Then Continue For
'
'                        Dim itmx As New ListViewItem
'                        itmx.Text = q.Text
'                        itmx.ImageIndex = q.ImageKeyIndex
'                        itmx.Name = q.ItemName
'                        ' Only five subitems are added, at indexes 1 to 5, one fewer than in
'                        ' DoQueueUpdate's rows.
'                        itmx.SubItems.Add(q.Subitem1)
'                        itmx.SubItems.Add(q.Subitem2)
'                        itmx.SubItems.Add(q.Subitem3)
'                        itmx.SubItems.Add(q.Subitem4)
'                        itmx.SubItems.Add(q.Subitem5)
'
'                        lastqueuecount += 1
'
'                        mylistLI.Add(itmx)
'
'                    Next
'
'                    addlinetoqueue2.Clear()
'                    System.GC.Collect()
'                    System.GC.WaitForPendingFinalizers()
'                    System.GC.Collect()
'
'                End SyncLock
'
'                If mylistLI IsNot Nothing Then
'                    If mylistLI.Count > 0 Then
'                        Await Task.Factory.StartNew(Sub()
'                                                        DoUpdateDomains2(mylistLI)
'                                                        mylistLI = Nothing
'                                                        ' The 100 ms sleep runs on the pool thread before
'                                                        ' the awaited task completes, so the next drain
'                                                        ' waits at least that long after each non-empty
'                                                        ' batch. After an empty drain there is no pause.
'                                                        Threading.Thread.Sleep(100)
'                                                    End Sub)
'                    End If
'                End If
'
'            Loop
'
'        Catch : End Try
'
'    End Function

End Class
End Namespace
