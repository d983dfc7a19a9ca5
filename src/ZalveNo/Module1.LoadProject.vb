Imports System.IO
Imports System.IO.Compression
Imports System.Xml

Namespace ZalveNo
Partial Module Module1

    ''' <summary>
    ''' Load entire project asynchronous
    ''' </summary>
    ''' <param name="sPath">The project file</param>
    ''' <returns></returns>
    Public Async Function DoLoadProject(sPath As String) As Task
        ' Clears the current project state before anything is read, so loaded lists are never
        ' mixed with the previous project's data. The Catch block calls it again so that a failed
        ' load leaves an empty project behind.
        frmMain.NewProject()
        Try
            ' fTOQ records whether a queue entry held at least one item. OtherSettings.xml reads
            ' it to decide StopButtonPressed, so it only matters if a TOQ entry comes before
            ' OtherSettings.xml in the archive.
            Dim fTOQ As Boolean
            fTOQ = False
            ' These three arrays stay Nothing unless their entries are found. After the loop they
            ' are handed to the minute report only if all three were read.
            Dim MinuteReportEmails() As Integer
            Dim MinuteReportIDs() As Integer
            Dim MinuteReportUrls() As Integer

            ' The cancel flag is reset here and checked before each archive entry. It is checked
            ' again after the Try, where a set flag throws away whatever was loaded by starting a
            ' new project.
            TerminateProjectLoading = False
            frmLoadProject.Visible = False
            frmLoadProject.Show(frmMain)
            frmLoadProject.Label1.Text = LCL(435)
            ' DoEvents lets the progress window paint, and lets pending user input be handled,
            ' before the first long read blocks the UI thread.
            Application.DoEvents()

            ' Entries are matched by exact, case-sensitive FullName, so they must sit at the
            ' archive root. Unknown entries are ignored. Entries are handled in the order the
            ' archive stores them, not in the order of the If blocks below.
            Using archive As ZipArchive = New ZipArchive(File.OpenRead(sPath), ZipArchiveMode.Read)
                For Each entry In archive.Entries

                    ' Cancelling takes effect only between entries, so the entry in progress is
                    ' always read to the end first.
                    If TerminateProjectLoading Then Exit For

                    If entry.FullName = "TOQPrevious.xml" Then
                        Using ms As Stream = entry.Open()
                            Dim reader As System.Xml.XmlDictionaryReader = System.Xml.XmlDictionaryReader.CreateTextReader(ms, New System.Xml.XmlDictionaryReaderQuotas())
                            Dim ser As New System.Runtime.Serialization.DataContractSerializer(GetType(List(Of sToq)))
                            Dim nToq As New List(Of sToq)
                            ' With verifyObjectName set to True, ReadObject throws if the root
                            ' element does not match a list of sToq. The exception goes to the
                            ' Catch block and aborts the whole load.
                            nToq = DirectCast(ser.ReadObject(reader, True), List(Of sToq))
                            reader.Close()
                            ' An empty list leaves TOQPrevious unchanged and fTOQ False.
                            If nToq.Count > 0 Then
                                SyncLock TOQPrevious
                                    ' Items are appended, not replaced, so this entry and TOQ.xml
                                    ' both add to the same TOQPrevious list under its lock.
                                    TOQPrevious.AddRange(nToq.ToArray)
                                    fTOQ = True
                                End SyncLock
                            End If
                            reader.Dispose()
                            reader = Nothing
                        End Using
                    End If

                    ' The same deserialization as above. Its items also go into TOQPrevious and
                    ' also set fTOQ.
                    If entry.FullName = "TOQ.xml" Then
                        Using ms As Stream = entry.Open()
                            Dim reader As System.Xml.XmlDictionaryReader = System.Xml.XmlDictionaryReader.CreateTextReader(ms, New System.Xml.XmlDictionaryReaderQuotas())
                            Dim ser As New System.Runtime.Serialization.DataContractSerializer(GetType(List(Of sToq)))
                            Dim nToq As New List(Of sToq)
                            nToq = DirectCast(ser.ReadObject(reader, True), List(Of sToq))
                            reader.Close()
                            If nToq.Count > 0 Then
                                SyncLock TOQPrevious
                                    TOQPrevious.AddRange(nToq.ToArray)
                                    fTOQ = True
                                End SyncLock
                            End If
                            reader.Dispose()
                            reader = Nothing
                        End Using
                    End If

                    If entry.FullName = "Domains.xml" Then
                        Using ms As Stream = entry.Open()
                            Dim reader As System.Xml.XmlDictionaryReader = System.Xml.XmlDictionaryReader.CreateTextReader(ms, New System.Xml.XmlDictionaryReaderQuotas())
                            Dim ser As New System.Runtime.Serialization.DataContractSerializer(GetType(List(Of sDomains)))
                            Dim nDomains = DirectCast(ser.ReadObject(reader, True), List(Of sDomains))
                            SyncLock Domains
                                ' Domains has its contents replaced by the deserialized items, unlike
                                ' the queue entries, which append to an existing list.
                                Domains.Clear()
                                Domains.AddRange(nDomains)
                            End SyncLock
                            reader.Close()
                            reader.Dispose()
                            ser = Nothing
                            reader = Nothing
                        End Using
                        ' The domain display is refreshed after the Using block has closed the
                        ' entry stream.
                        frmMain.DoUpdateDomains()
                    End If

                    If entry.FullName = "Emails.xml" Then
                        Using ms As Stream = entry.Open()
                            Dim reader As System.Xml.XmlDictionaryReader = System.Xml.XmlDictionaryReader.CreateTextReader(ms, New System.Xml.XmlDictionaryReaderQuotas())
                            ' The e-mails are read as a HashSet of strings, so any duplicate
                            ' addresses in the XML collapse into one entry.
                            Dim ser As New System.Runtime.Serialization.DataContractSerializer(GetType(HashSet(Of String)))
                            SyncLock Emails
                                Emails = DirectCast(ser.ReadObject(reader, True), HashSet(Of String))
                            End SyncLock
                            reader.Close()
                            reader.Dispose()
                            ser = Nothing
                            reader = Nothing
                        End Using
                    End If

                    If entry.FullName = "SeenURLs.xml" Then
                        Using ms As Stream = entry.Open()
                            Dim reader As System.Xml.XmlDictionaryReader = System.Xml.XmlDictionaryReader.CreateTextReader(ms, New System.Xml.XmlDictionaryReaderQuotas())
                            Dim ser As New System.Runtime.Serialization.DataContractSerializer(GetType(HashSet(Of String)))
                            SyncLock SeenURLs
                                ' The set of visited URLs is replaced as a whole, not merged with
                                ' the current one.
                                SeenURLs = DirectCast(ser.ReadObject(reader, True), HashSet(Of String))
                            End SyncLock
                            reader.Close()
                            reader.Dispose()
                            ser = Nothing
                            reader = Nothing
                        End Using
                    End If

                    'New cache to make it faster
                    If entry.FullName = "EmailsListview.xml" Then
                        Using ms As Stream = entry.Open()
                            SyncLock ListEmailsCacheV2
                                ListEmailsCacheV2.Clear()
                                Dim readso = New XmlDictionaryReaderQuotas()
                                ' The quotas are raised to one billion because this cache can hold
                                ' very long arrays and strings. The default quotas are far smaller
                                ' and would make ReadObject throw on a large project.
                                readso.MaxArrayLength = 1000000000
                                readso.MaxStringContentLength = 1000000000
                                Dim reader = XmlDictionaryReader.CreateTextReader(ms, readso)
                                Dim ser As New System.Runtime.Serialization.DataContractSerializer(GetType(List(Of ListEmailsCacheV2Structure)))

                                ListEmailsCacheV2 = DirectCast(ser.ReadObject(reader, True), List(Of ListEmailsCacheV2Structure))
                                reader.Close()
                                reader.Dispose()
                                ser = Nothing
                                reader = Nothing
                                ' The virtual list size is recalculated only when the cache has
                                ' rows. An empty cache leaves the current size untouched.
                                If ListEmailsCacheV2.Count > 0 Then
                                    frmMain.RecalcVirtualListSize()
                                End If
                            End SyncLock
                        End Using
                        ' The refresh is awaited only after the lock is released and the stream
                        ' closed, so the list view is not updated while the cache is still locked.
                        Await frmMain.DoListEmailsUpdate(1000)
                    End If

                    'New cache for Queue
                    If entry.FullName = "QueueListview.xml" Then
                        Using ms As Stream = entry.Open()
                            SyncLock ListQueueCacheV2
                                ListQueueCacheV2.Clear()
                                ' This reader uses the default quotas, unlike the e-mail list
                                ' cache above.
                                Dim reader As System.Xml.XmlDictionaryReader = System.Xml.XmlDictionaryReader.CreateTextReader(ms, New System.Xml.XmlDictionaryReaderQuotas())
                                Dim ser As New System.Runtime.Serialization.DataContractSerializer(GetType(List(Of ListQueueCacheV2Structure)))

                                ListQueueCacheV2 = DirectCast(ser.ReadObject(reader, True), List(Of ListQueueCacheV2Structure))
                                reader.Close()
                                reader.Dispose()
                                ser = Nothing
                                reader = Nothing
                                If ListQueueCacheV2.Count > 0 Then
                                    ' The virtual size is taken straight from the row count. For
                                    ' example, 250 cached queue rows give a list of 250 virtual
                                    ' items.
                                    frmMain.ListQueue.VirtualListSize = ListQueueCacheV2.Count
                                End If
                            End SyncLock
                        End Using
                        Await frmMain.DoQueueUpdate()
                    End If

                    'MinuteReport
                    If entry.FullName = "MinuteReportEmails.xml" Then
                        Using ms As Stream = entry.Open()
                            Dim readso = New XmlDictionaryReaderQuotas()
                            ' The quota allows up to 1,000,000 integers in one minute-report
                            ' array.
                            readso.MaxArrayLength = 1000000
                            Dim reader = XmlDictionaryReader.CreateTextReader(ms, readso)
                            Dim serr As New System.Runtime.Serialization.DataContractSerializer(GetType(Integer()))
                            Dim aa = DirectCast(serr.ReadObject(reader, True), Integer())
                            reader.Close()
                            reader.Dispose()
                            serr = Nothing
                            reader = Nothing
                            ' An empty array gives ReDim with an upper bound of -1, which is a
                            ' valid zero-length array. The next line then points the variable at
                            ' the deserialized array itself.
                            ReDim MinuteReportEmails(aa.Count - 1)
                            MinuteReportEmails = aa
                            aa = Nothing
                        End Using
                    End If

                    If entry.FullName = "MinuteReportIDs.xml" Then
                        Using ms As Stream = entry.Open()
                            Dim readso = New XmlDictionaryReaderQuotas()
                            readso.MaxArrayLength = 1000000
                            Dim reader = XmlDictionaryReader.CreateTextReader(ms, readso)
                            Dim serr As New System.Runtime.Serialization.DataContractSerializer(GetType(Integer()))
                            Dim aa = DirectCast(serr.ReadObject(reader, True), Integer())
                            reader.Close()
                            reader.Dispose()
                            serr = Nothing
                            reader = Nothing
                            ReDim MinuteReportIDs(aa.Count - 1)
                            MinuteReportIDs = aa
                            aa = Nothing
                        End Using
                    End If

                    If entry.FullName = "MinuteReportUrls.xml" Then
                        Using ms As Stream = entry.Open()
                            Dim readso = New XmlDictionaryReaderQuotas()
                            readso.MaxArrayLength = 1000000
                            Dim reader = XmlDictionaryReader.CreateTextReader(ms, readso)
                            Dim serr As New System.Runtime.Serialization.DataContractSerializer(GetType(Integer()))
                            Dim aa = DirectCast(serr.ReadObject(reader, True), Integer())
                            reader.Close()
                            reader.Dispose()
                            serr = Nothing
                            reader = Nothing
                            ReDim MinuteReportUrls(aa.Count - 1)
                            MinuteReportUrls = aa
                            aa = Nothing
                        End Using
                    End If

                    If entry.FullName = "OtherSettings.xml" Then
                        Using ms As Stream = entry.Open()
                            Dim readso = New XmlDictionaryReaderQuotas()
                            readso.MaxArrayLength = 1000000
                            Dim reader = XmlDictionaryReader.CreateTextReader(ms, readso)
                            Dim serr As New System.Runtime.Serialization.DataContractSerializer(GetType(Integer()))
                            Dim aa = DirectCast(serr.ReadObject(reader, True), Integer())
                            reader.Close()
                            reader.Dispose()
                            ' A fresh result object is created before the totals are filled in, so
                            ' earlier totals are discarded.
                            SER = New sSearchEmailsResult()
                            reader = Nothing
                            serr = Nothing
                            ' The settings form a fixed-position array. Index 0 is processed, 1 is
                            ' skipped, 2 to 5 are the e-mail, phone, Skype and custom totals, 6 is
                            ' the stop flag, and the optional 7 and 8 are the sent and verified
                            ' counters. An array with fewer than seven items throws, and the Catch
                            ' block takes over.
                            ProcessedCounter = aa(0)
                            GlobalTotalSkipped = aa(1)
                            SER.TotalEmails = aa(2)
                            SER.TotalPhones = aa(3)
                            SER.TotalSkypes = aa(4)
                            SER.TotalCustoms = aa(5)
                            ' Three cases follow. If aa(6) is 0 and a non-empty queue was read
                            ' earlier, StopButtonPressed becomes True. If aa(6) is 0 and no queue
                            ' was read, it becomes False. Any nonzero aa(6) makes it True.
                            If aa(6) = 0 Then
                                If fTOQ Then
                                    StopButtonPressed = True
                                Else
                                    StopButtonPressed = False
                                End If
                            Else
                                StopButtonPressed = True
                            End If
                            ' A seven-item array from a shorter file leaves SentCounter and
                            ' VerifiedCounter at their current values. An eight-item array sets
                            ' only SentCounter.
                            If aa.Count > 7 Then
                                SentCounter = aa(7)
                            End If
                            If aa.Count > 8 Then
                                VerifiedCounter = aa(8)
                            End If
                            aa = Nothing
                        End Using
                    End If

                    If entry.FullName = "ColumnWidth.xml" Then
                        Using ms As Stream = entry.Open()

                            ' This array is sized to the column count, but the next assignment
                            ' replaces it. Its length is therefore the saved length, which may
                            ' differ from the column count.
                            Dim aa(frmMain.ListEmails.Columns.Count - 1) As Boolean

                            Dim reader As System.Xml.XmlDictionaryReader = System.Xml.XmlDictionaryReader.CreateTextReader(ms, New System.Xml.XmlDictionaryReaderQuotas())
                            Dim ser As New System.Runtime.Serialization.DataContractSerializer(GetType(Boolean()))
                            aa = DirectCast(ser.ReadObject(reader, True), Boolean())
                            reader.Close()
                            reader.Dispose()
                            reader = Nothing
                            ser = Nothing

                            ' Suppose there are 10 columns and 8 saved flags, with aa(2) False.
                            ' Column 2 gets width 0 and is hidden. Columns 8 and 9 have no saved
                            ' flag and are auto-sized to their headers. A visible column whose
                            ' header needs 350 pixels is capped at 300.
                            For i = 0 To frmMain.ListEmails.Columns.Count - 1
                                If aa.Length > i Then
                                    If aa(i) Then
                                        frmMain.ListEmails.Columns(i).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                                        If frmMain.ListEmails.Columns(i).Width > 300 Then
                                            frmMain.ListEmails.Columns(i).Width = 300
                                        End If
                                    Else
                                        frmMain.ListEmails.Columns(i).Width = 0
                                    End If
                                Else
                                    frmMain.ListEmails.Columns(i).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                                End If
                            Next
                        End Using
                    End If

                    ' The UI keeps responding between entries, and a cancel request can be
                    ' processed before the next TerminateProjectLoading check.
                    Application.DoEvents()
                Next

                ' Chart data is published only when all three arrays were present. Otherwise
                ' FormMinuteReport keeps whatever GetData it already had.
                If MinuteReportEmails IsNot Nothing AndAlso MinuteReportIDs IsNot Nothing AndAlso MinuteReportUrls IsNot Nothing Then
                    Dim aa As _MinuteReport
                    aa.ReportEmails = MinuteReportEmails
                    aa.ReportIDs = MinuteReportIDs
                    aa.ReportUrls = MinuteReportUrls
                    SyncLock FormMinuteReport
                        FormMinuteReport.GetData = aa
                    End SyncLock
                End If

                ' The charts are redrawn once, after the loop. This also happens when the loop
                ' ended early because of a cancel.
                frmMain.ShowCharts()
            End Using

            ' Two full collections, around the wait for finalizers, release the memory held by the
            ' large deserialized object graphs and readers.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()

            ' The progress form is closed and the path remembered only on this success path. The
            ' Catch block hides the form and clears the path instead.
            frmLoadProject.Close()
            frmMain.UpdateStatus1()
            EESettings.LastProjectFile = sPath
        Catch ex As Exception
            ' Every exception goes here: a missing file, a bad archive, an XML type mismatch, or a
            ' short settings array. The project is reset, the path is shown with the error text,
            ' and the path is not remembered.
            frmMain.NewProject()
            frmLoadProject.Visible = False
            EESettings.LastProjectFile = ""
            MsgBox("Failed to load project:" & vbNewLine & vbNewLine & sPath & vbNewLine & vbNewLine & ex.Message)
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
        End Try
        ' This runs whether or not an exception occurred. After a cancel, everything partly loaded
        ' is discarded by starting a new project, and the flag is cleared for the next load.
        If TerminateProjectLoading Then
            TerminateProjectLoading = False
            frmMain.NewProject()
        End If
    End Function

    ''' <summary>
    ''' Search for emails
    ''' </summary>
    ''' <param name="sText">URL</param>
    ''' <param name="pType">Type</param>
    ''' <param name="sURL">Target URL</param>
    ''' <param name="sKeys">Search keywords</param>
    ''' <returns></returns>
    Public Async Function SearchEmailsAsync(ByVal sText As String, Optional pType As TOQ_Types = TOQ_Types.TypeFile, Optional sURL As String = "", Optional sKeys As String = "", Optional sGuid As String = "", Optional GR As _GlobalRules = Nothing) As Task(Of sSearchEmailsResult)
        ' The function calls SearchEmails directly with two extra arguments, False and Nothing,
        ' and never awaits anything. The search therefore runs on the caller's thread, and the
        ' returned task is already complete with its result.
        Dim se = SearchEmails(sText, pType, sURL, sKeys, sGuid, GR, False, Nothing)
        Return se
    End Function


End Module
End Namespace
