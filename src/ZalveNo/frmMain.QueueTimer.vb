Option Compare Text
Imports System.Data.OleDb
Imports System.Threading
Imports Telerik.WinControls.UI
Imports HtmlAgilityPack
Imports EASendMail
Imports ADODB
Imports KellermanSoftware.NetEmailValidation
Imports CefSharp
Imports CefSharp.WinForms
Imports System.Xml.Serialization
Imports System.Drawing.Imaging
Imports DDW
Imports ALS.Extension
Imports System.Data.SQLite
Imports System.Web.Script.Serialization
Imports System.Net.Mail
Imports ChilkatP7ZipDotNet4
Imports ALS
Imports ADODB.Error
Imports System.Threading.Tasks

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one dispatch pass under the TOQ lock. Each started worker is registered in Threads, or
    ''' in ThreadsSE for search-engine jobs, and its job is removed from TOQ. After every removal
    ''' the loops restart through GoTo, because a List enumerator cannot continue once the list has
    ''' changed. Jobs whose limits are not met stay queued for a later tick.
    ''' </summary>
    Private Sub TimerTOQ_Tick(sender As Object, e As EventArgs) Handles TimerTOQ.Tick
        ' The timer is stopped first so ticks cannot overlap while a pass runs. Every path ends at
        ' exit2, which turns it back on, including one where an exception was caught and
        ' swallowed.
        TimerTOQ.Enabled = False
        Try
again7:
            SyncLock TOQ
                ' A stop request with work still queued parks the whole queue in TOQPrevious and
                ' empties TOQ. If StopTimer is running at that moment, nothing is moved on this
                ' tick.
                If TOQ.Count > 0 AndAlso StopButtonPressed = True Then
                    ExecuteStop = False
                    If StopTimer.Enabled = False Then
                        SyncLock TOQPrevious
                            TOQPrevious.AddRange(TOQ)
                        End SyncLock
                        ' TOQ is cleared only after its jobs were copied to TOQPrevious, so each
                        ' job is always held in one list or the other.
                        TOQ.Clear()
                        ExecuteStop = True
                    End If
                Else
                    'Checked 04-25-2019
                    If Not TOQ.Find(Function(m) m.Type = TOQ_Types.TypeSEExternal) Is Nothing Then
                        ' While any external search-engine result job is queued, only those jobs
                        ' are handled by this loop. Each one needs a free pool slot and must pass
                        ' CheckMaximumThreadsPerDomain for its URL.
                        For Each tt As sToq In TOQ
                            If Threads.Count < EESettings.ConnectionSettings.ThreadsNum AndAlso tt IsNot Nothing _
                                    AndAlso tt.Type = TOQ_Types.TypeSEExternal Then
                                If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then
                                    If CheckMaximumThreadsPerDomain(tt.URL) = True Then
                                        ' The job reaches the worker as the thread's start
                                        ' argument inside tThread. The MyThread entry added to
                                        ' Threads records the thread, URL and GUID, and that entry
                                        ' is what counts against ThreadsNum. It is added before the thread
                                        ' starts, so a worker that ends at once still finds it to remove.
                                        Dim t As New Thread(AddressOf ReadAndProcessSEURL)
                                        Dim tThread As YelpThread
                                        tThread.ThreadID = t
                                        tThread.TempTOQ = tt
                                        tThread.ThreadGUID = tt.Guid
                                        t.IsBackground = True
                                        Threads.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                        t.Start(tThread)
                                        TOQ.Remove(tt)
                                        ' Example: with ThreadsNum 4 and three threads running,
                                        ' starting this job makes four, so the pass ends. With
                                        ' fewer, the queue is rescanned from the top for the next
                                        ' external job.
                                        If Threads.Count >= EESettings.ConnectionSettings.ThreadsNum Then
                                            GoTo exit2
                                        Else
                                            GoTo again7
                                        End If
                                    ElseIf Threads.Count >= EESettings.ConnectionSettings.ThreadsNum Then
                                        GoTo exit2
                                    End If
                                Else
                                    GoTo exit2
                                End If
                            End If
                        Next
                        ' If any worker of any kind is running, the pass ends here. Only when the
                        ' pool is empty do the remaining job types get a turn in the same tick.
                        If Threads.Count > 0 Then GoTo exit2
                    End If
again6:
                    ' A stop request skips general dispatch entirely, so no new worker starts
                    ' after the stop button is pressed.
                    If StopButtonPressed = True Then GoTo exit2
                    For Each tt As sToq In TOQ
                        ' A job passes this entry check when the pool has room or when no
                        ' search-engine thread is running; each case then applies its own limit.
                        ' Most cases end with Exit For, so the first job that reaches a case
                        ' decides the rest of the pass. A job that cannot start holds back the
                        ' jobs queued behind it until a later tick.
                        If (Threads.Count < EESettings.ConnectionSettings.ThreadsNum Or ThreadsSE.Count < 1) AndAlso tt IsNot Nothing Then
                            Select Case tt.Type
                                ' These types have no handler in this pass. They stay in TOQ and
                                ' the loop moves on to the next job.
                                Case TOQ_Types.TypeGoogleStart, TOQ_Types.TypeGoogleResult, TOQ_Types.TypeGoogleNext, TOQ_Types.TypeFBStart,
                                 TOQ_Types.TypeFBPage, TOQ_Types.TypeFBExternal, TOQ_Types.TypeTWStart, TOQ_Types.TypeTWPage, TOQ_Types.TypeTWExternal,
                                    TOQ_Types.TypeSEExternal, TOQ_Types.TypeListStart, TOQ_Types.TypeFB2Page

                                Case TOQ_Types.TypeGoogleMaps
                                    ' Google Maps jobs start only when
                                    ' CheckMaximumThreadsPerDomain2 allows the URL with 1 as its
                                    ' second argument. At most one of them is examined per pass.
                                    If CheckMaximumThreadsPerDomain2(tt.URL, 1) = True Then
                                        Dim t As New Thread(AddressOf ReadAndProcessGoogleMaps)
                                        Dim tThread As YelpThread
                                        tThread.ThreadID = t
                                        tThread.TempTOQ = tt
                                        tThread.ThreadGUID = tt.Guid
                                        t.IsBackground = True
                                        Threads.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                        t.Start(tThread)
                                        TOQ.Remove(tt)
                                    End If
                                    Exit For

                                Case TOQ_Types.TypeVerifier
                                    ' Verifier jobs need only a free slot. Example: ThreadsNum 3
                                    ' with one thread running starts this job, and the rescan at
                                    ' again6 can start another one, which fills the pool.
                                    If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then
                                        Dim t As New Thread(AddressOf VerifyEmailSub)
                                        Dim tThread As YelpThread
                                        tThread.ThreadID = t
                                        tThread.TempTOQ = tt
                                        tThread.ThreadGUID = tt.Guid
                                        t.IsBackground = True
                                        Threads.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                        t.Start(tThread)
                                        TOQ.Remove(tt)
                                        If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then GoTo again6
                                    End If
                                    Exit For

                                Case TOQ_Types.TypeSender
                                    ' Sender jobs follow the same rule as verifier jobs: a free
                                    ' slot, then a rescan while room remains.
                                    If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then
                                        Dim t As New Thread(AddressOf SendEmailSub)
                                        Dim tThread As YelpThread
                                        tThread.ThreadID = t
                                        tThread.TempTOQ = tt
                                        tThread.ThreadGUID = tt.Guid
                                        t.IsBackground = True
                                        Threads.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                        t.Start(tThread)
                                        TOQ.Remove(tt)
                                        If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then GoTo again6
                                    End If
                                    Exit For

                                Case TOQ_Types.TypeFolder, TOQ_Types.TypeFile
                                    ' Only one file or folder read runs at a time. It runs through
                                    ' Task.Run and is not added to Threads, so it does not count
                                    ' against ThreadsNum.
                                    If FileNowProcessing = False Then
                                        FileNowProcessing = True
                                        Dim fileTOQ As sToq = tt
                                        Task.Run(Function() ReadEmailsFromFiles(fileTOQ))
                                        TOQ.Remove(tt)
                                    End If
                                    Exit For

                                Case TOQ_Types.TypeYelpStart, TOQ_Types.TypeYelpNext, TOQ_Types.TypeYelpPage, TOQ_Types.TypeYelpExternal
                                    If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then
                                        ' Yelp jobs need both a free slot and the per-domain
                                        ' check. If the domain is full but the pool is not, the
                                        ' loop goes on to the next queued job instead of ending
                                        ' the pass.
                                        If CheckMaximumThreadsPerDomain(tt.URL) = True Then
                                            Dim t As New Thread(AddressOf ReadAndProcessURLbyTOQforYELPSub)
                                            Dim tThread As YelpThread
                                            tThread.ThreadID = t
                                            tThread.TempTOQ = tt
                                            tThread.ThreadGUID = tt.Guid
                                            t.IsBackground = True
                                            Threads.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                            t.Start(tThread)
                                            TOQ.Remove(tt)
                                            If Threads.Count >= EESettings.ConnectionSettings.ThreadsNum Then
                                                Exit For
                                            Else
                                                GoTo again6
                                            End If
                                        ElseIf Threads.Count >= EESettings.ConnectionSettings.ThreadsNum Then
                                            Exit For
                                        End If
                                    Else
                                        Exit For
                                    End If

                                ' In WhoisMode 0 a whois job starts only when no other thread is
                                ' running, so such jobs run one at a time. After one starts, the
                                ' rescan sees Threads.Count at 1 and ends the pass. In other modes
                                ' whois jobs share the pool like verifier jobs.
                                Case TOQ_Types.TypeWhois
                                    'Checked 06-13-2019
                                    If tt.GlobalRules.WhoisMode = 0 AndAlso Threads.Count > 0 Then
                                        Exit For
                                    End If
                                    If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then
                                        Dim t As New Thread(AddressOf ReadAndProcessWhois)
                                        Dim tThread As YelpThread
                                        tThread.ThreadID = t
                                        tThread.TempTOQ = tt
                                        tThread.ThreadGUID = tt.Guid
                                        t.IsBackground = True
                                        Threads.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                        t.Start(tThread)
                                        TOQ.Remove(tt)
                                        If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then GoTo again6
                                    End If
                                    Exit For

                                Case TOQ_Types.TypeTWNext
                                    If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then
                                        ' Twitter paging jobs follow the Yelp rules: a free slot
                                        ' and a passing per-domain check, otherwise the loop moves
                                        ' on or ends the pass.
                                        If CheckMaximumThreadsPerDomain(tt.URL) = True Then
                                            Dim t As New Thread(AddressOf ReadAndProcessTwitter)
                                            Dim tThread As YelpThread
                                            tThread.ThreadID = t
                                            tThread.TempTOQ = tt
                                            tThread.ThreadGUID = tt.Guid
                                            t.IsBackground = True
                                            Threads.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                            t.Start(tThread)
                                            TOQ.Remove(tt)
                                            If Threads.Count >= EESettings.ConnectionSettings.ThreadsNum Then
                                                Exit For
                                            Else
                                                GoTo again6
                                            End If
                                        ElseIf Threads.Count >= EESettings.ConnectionSettings.ThreadsNum Then
                                            Exit For
                                        End If
                                    Else
                                        Exit For
                                    End If

                                Case TOQ_Types.TypeFBNext
                                    ' Facebook paging jobs start only when the pool is completely
                                    ' empty, whatever ThreadsNum is. So at most one runs, and
                                    ' nothing else is running when it starts.
                                    If Threads.Count < 1 Then
                                        If CheckMaximumThreadsPerDomain(tt.URL) = True Then
                                            Dim t As New Thread(AddressOf ReadAndProcessFacebook)
                                            Dim tThread As YelpThread
                                            tThread.ThreadID = t
                                            tThread.TempTOQ = tt
                                            tThread.ThreadGUID = tt.Guid
                                            t.IsBackground = True
                                            Threads.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                            t.Start(tThread)
                                            TOQ.Remove(tt)
                                            If Threads.Count >= 1 Then
                                                Exit For
                                            Else
                                                GoTo again6
                                            End If
                                        ElseIf Threads.Count >= 1 Then
                                            Exit For
                                        End If
                                    Else
                                        Exit For
                                    End If
                                Case TOQ_Types.TypeSEAOL, TOQ_Types.TypeSEASK, TOQ_Types.TypeSEBing, TOQ_Types.TypeSEGoogle, TOQ_Types.TypeSEYahoo,
                                TOQ_Types.TypeSEYandex, TOQ_Types.TypeSEBaidu, TOQ_Types.TypeSEMailRu, TOQ_Types.TypeSERambler, TOQ_Types.TypeSEYandexXML
                                    ' Search-engine jobs use the separate ThreadsSE list, which
                                    ' holds at most one thread regardless of ThreadsNum. The job
                                    ' type is copied into SE so the worker receives it along with
                                    ' the job.
                                    If ThreadsSE.Count < 1 Then
                                        Dim t As New Thread(AddressOf ReadAndProcessUniversalSE)
                                        Dim tThread As YelpThread
                                        tThread.ThreadID = t
                                        tThread.TempTOQ = tt
                                        tThread.ThreadGUID = tt.Guid
                                        tThread.SE = tt.Type
                                        t.IsBackground = True
                                        ThreadsSE.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                        t.Start(tThread)
                                        TOQ.Remove(tt)
                                    End If
                                    Exit For

                                Case TOQ_Types.TypeURLStart, TOQ_Types.TypeURLNext
                                    ' URL start and follow-up jobs need only a free slot. After
                                    ' each start the loop rescans while the pool still has room.
                                    If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then
                                        Dim t As New Thread(AddressOf ReadAndProcessURLbyTOQ)
                                        Dim tThread As YelpThread
                                        tThread.ThreadID = t
                                        tThread.TempTOQ = tt
                                        tThread.ThreadGUID = tt.Guid
                                        t.IsBackground = True
                                        Threads.Add(New MyThread(t, tThread.TempTOQ.URL, tThread.ThreadGUID))
                                        t.Start(tThread)
                                        TOQ.Remove(tt)
                                        If Threads.Count < EESettings.ConnectionSettings.ThreadsNum Then GoTo again6
                                    End If
                                    Exit For
                            End Select
                        End If
                    Next
                End If
            End SyncLock
        Catch ex As Exception
        End Try
' All exits, including the GoTo jumps out of the lock and the Try block, meet here. The lock is
' released before the timer is re-enabled.
exit2:
        TimerTOQ.Enabled = True
    End Sub
    Private Sub ListURLs_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ListURLs_DoubleClick(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Adds one Twitter contact to EmailsBuffer unless it is already known. The check and the add
    ''' happen under the EmailsBuffer lock, so two threads cannot both add the same ID.
    ''' SER.TotalTwitter keeps the running total. The returned value's TotalTwitter is raised only
    ''' when this call adds the contact.
    ''' </summary>
    Public Function AddListTwitterSub(TC As _TwitterContact) As sSearchEmailsResult
        SyncLock EmailsBuffer
            ' A contact is skipped if its ID is already in Emails, or if a buffered entry's URL
            ' equals the ID.
            If Emails.Contains(TC.TwitterID) = False Then
                ' Under Option Compare Text this equality ignores case, so IDs that differ only in
                ' letter case count as duplicates in the buffer.
                If EmailsBuffer.Find(Function(m) m.URL = TC.TwitterID) Is Nothing Then
                    EmailsBuffer.Add(New sListEmails(TC.TwitterID, TC.Name, TC.URL, "", "", "", TC.Keyword, 6, TC.Location, "", "", "", "", "", TC.Phone))

                    SER.TotalTwitter += 1
                    AddListTwitterSub.TotalTwitter += 1
                End If
            End If
        End SyncLock
    End Function
    Public Function RemoveWWW(sText As String) As String
        Dim MyStr As String
        MyStr = sText
        MyStr = Replace(MyStr, "www.", "")
        RemoveWWW = MyStr
    End Function
    Private Sub Button6_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button6_Click_1(sender As Object, e As EventArgs)

    End Sub
    Private Sub SQM_Tick(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' End terminates the process right after the form is disposed. That also stops any background
    ''' worker threads that are still running.
    ''' </summary>
    Private Sub frmMain_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Dispose()
        End
    End Sub
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MainToolbar.ItemClicked
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MenuSearch.Click

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)

    End Sub
End Class
End Namespace
