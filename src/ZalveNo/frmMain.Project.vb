Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.Serialization
Imports System.Xml

Namespace ZalveNo
Partial Public Class frmMain

#Region "Folder search (BW1)"

    ''' <summary>
    ''' Work of BW1 for a folder search: the files of the folder, folder by folder, each folder's
    ''' files in name order, and the files of its subfolders when subFolders is set. Folders that
    ''' can't be read are skipped. Returns Nothing when the search was cancelled (CancelFolderSearch
    ''' or BW1.CancelAsync).
    ''' </summary>
    Public Function ListFolderFiles(ByVal v As frmMainBW1Params) As String()
        Dim sFolder As String = v.FolderName
        ' frmFileSearch ends the path with "\"; where that is no separator the folder is the path
        ' without it.
        If Path.DirectorySeparatorChar <> "\"c Then sFolder = sFolder.TrimEnd("\"c)
        Dim files As New List(Of String)
        Dim folders As New Queue(Of String)
        folders.Enqueue(sFolder)
        While folders.Count > 0
            If CancelFolderSearch OrElse BW1.CancellationPending Then Return Nothing
            Dim f As String = folders.Dequeue()
            Try
                Dim names As String() = Directory.GetFiles(f)
                Array.Sort(names, StringComparer.OrdinalIgnoreCase)
                files.AddRange(names)
                If v.subFolders Then
                    Dim subs As String() = Directory.GetDirectories(f)
                    Array.Sort(subs, StringComparer.OrdinalIgnoreCase)
                    For Each d In subs
                        folders.Enqueue(d)
                    Next
                End If
            Catch ex As Exception
            End Try
        End While
        Return files.ToArray()
    End Function

    ''' <summary>
    ''' End of the folder walk, on the UI thread: closes the wait window and queues every file
    ''' found, with no depth or link limit, as MainMenuImport_Click does.
    ''' </summary>
    Private Sub FolderSearchCompleted(ByVal e As RunWorkerCompletedEventArgs)
        Try
            frmWait.Close()
        Catch ex As Exception
        End Try
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If e.Cancelled OrElse e.Result Is Nothing Then Exit Sub

        Dim GlobalRulesFile As New _GlobalRules
        GlobalRulesFile.MaxDepth = -1
        GlobalRulesFile.MaxLinks = -1
        AddFileSearchTOQ(CType(e.Result, String()), GlobalRulesFile)
        TimerTOQ.Enabled = True
    End Sub

#End Region

#Region "Projects"

    ''' <summary>
    ''' Writes the current project as the zip DoLoadProject reads: one XML entry per list, each
    ''' written by the data contract serializer of the type DoLoadProject reads it as. The file is
    ''' written beside the target first and then moved over it, so a failed save leaves the old
    ''' project. On success the path becomes EESettings.LastProjectFile.
    ''' </summary>
    Public Function SaveProject(ByVal sPath As String, Optional ByVal ShowError As Boolean = True) As Boolean
        Dim sTemp As String = sPath & ".tmp"
        Try
            Dim dir As String = Path.GetDirectoryName(Path.GetFullPath(sPath))
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)

            Dim nToq, nToqPrevious As List(Of sToq)
            SyncLock TOQ
                nToq = TOQ.ToList()
            End SyncLock
            SyncLock TOQPrevious
                nToqPrevious = TOQPrevious.ToList()
            End SyncLock
            Dim nDomains As List(Of sDomains)
            SyncLock Domains
                nDomains = Domains.ToList()
            End SyncLock
            Dim nEmails, nSeen As HashSet(Of String)
            SyncLock Emails
                nEmails = New HashSet(Of String)(Emails)
            End SyncLock
            SyncLock SeenURLs
                nSeen = New HashSet(Of String)(SeenURLs)
            End SyncLock
            Dim nListEmails As List(Of ListEmailsCacheV2Structure)
            SyncLock ListEmailsCacheV2
                nListEmails = ListEmailsCacheV2.ToList()
            End SyncLock
            Dim nListQueue As List(Of ListQueueCacheV2Structure)
            SyncLock ListQueueCacheV2
                nListQueue = ListQueueCacheV2.ToList()
            End SyncLock
            Dim report As _MinuteReport
            SyncLock FormMinuteReport
                report = FormMinuteReport.GetData
            End SyncLock
            ' The positions DoLoadProject reads: processed, skipped, the four totals, the stop
            ' flag, sent and verified.
            Dim other As Integer() = {CInt(ProcessedCounter), CInt(GlobalTotalSkipped), CInt(SER.TotalEmails), CInt(SER.TotalPhones),
                CInt(SER.TotalSkypes), CInt(SER.TotalCustoms), If(StopButtonPressed, 1, 0), SentCounter, VerifiedCounter}
            Dim columns As Boolean() = ListEmails.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Width > 0).ToArray()

            Using fs As FileStream = File.Create(sTemp)
                Using archive As New ZipArchive(fs, ZipArchiveMode.Create)
                    WriteProjectEntry(archive, "TOQ.xml", nToq)
                    WriteProjectEntry(archive, "TOQPrevious.xml", nToqPrevious)
                    WriteProjectEntry(archive, "Domains.xml", nDomains)
                    WriteProjectEntry(archive, "Emails.xml", nEmails)
                    WriteProjectEntry(archive, "SeenURLs.xml", nSeen)
                    WriteProjectEntry(archive, "EmailsListview.xml", nListEmails)
                    WriteProjectEntry(archive, "QueueListview.xml", nListQueue)
                    WriteProjectEntry(archive, "MinuteReportEmails.xml", If(report.ReportEmails, New Integer() {}))
                    WriteProjectEntry(archive, "MinuteReportIDs.xml", If(report.ReportIDs, New Integer() {}))
                    WriteProjectEntry(archive, "MinuteReportUrls.xml", If(report.ReportUrls, New Integer() {}))
                    WriteProjectEntry(archive, "OtherSettings.xml", other)
                    WriteProjectEntry(archive, "ColumnWidth.xml", columns)
                End Using
            End Using
            If File.Exists(sPath) Then File.Delete(sPath)
            File.Move(sTemp, sPath)
            EESettings.LastProjectFile = sPath
            Return True
        Catch ex As Exception
            Try
                If File.Exists(sTemp) Then File.Delete(sTemp)
            Catch
            End Try
            If ShowError Then MsgBox("Failed to save project:" & vbNewLine & vbNewLine & sPath & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    Private Shared Sub WriteProjectEntry(Of T)(ByVal archive As ZipArchive, ByVal sName As String, ByVal value As T)
        Dim entry As ZipArchiveEntry = archive.CreateEntry(sName)
        Using ms As Stream = entry.Open()
            Using writer As XmlDictionaryWriter = XmlDictionaryWriter.CreateTextWriter(ms)
                Dim ser As New DataContractSerializer(GetType(T))
                ser.WriteObject(writer, value)
                writer.Flush()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Asks for a project file (in Documents\ZalveNo, as Open offers) and saves the project there.
    ''' </summary>
    Public Sub SaveProjectAs()
        Dim sDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "ZalveNo")
        Try
            Directory.CreateDirectory(sDir)
        Catch ex As Exception
        End Try
        Using sfd As New SaveFileDialog
            sfd.Filter = "ZalveNo Project Files|*.zalveno"
            sfd.Title = "Save the project as"
            sfd.InitialDirectory = sDir
            If EESettings.LastProjectFile <> "" Then sfd.FileName = Path.GetFileName(EESettings.LastProjectFile)
            If sfd.ShowDialog(Me) = DialogResult.OK Then
                SaveProject(sfd.FileName)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Saves into the project last opened or saved; with none yet, asks for a file.
    ''' </summary>
    Public Sub SaveProjectClick()
        If EESettings.LastProjectFile <> "" Then
            SaveProject(EESettings.LastProjectFile)
        Else
            SaveProjectAs()
        End If
    End Sub

    Private Sub mtSaveProject_Click(sender As Object, e As EventArgs) Handles mtSaveProject.Click, SaveToolStripMenuItem.Click
        SaveProjectClick()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        SaveProjectAs()
    End Sub

    ''' <summary>
    ''' File > New Project: empties everything and forgets the project file.
    ''' </summary>
    Private Sub ClearAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllToolStripMenuItem.Click
        NewProject()
        EESettings.LastProjectFile = ""
    End Sub

    ''' <summary>
    ''' Ticks every minute: with autosave on (ResultsAutoSaveCheck) and a project file open, the
    ''' project is saved into it every ResultsAutoSaveNum minutes.
    ''' </summary>
    Private Sub tmrAutoSave_Tick(sender As Object, e As EventArgs) Handles tmrAutoSave.Tick
        If EESettings Is Nothing OrElse EESettings.OtherSettings Is Nothing OrElse Not EESettings.OtherSettings.ResultsAutoSaveCheck OrElse EESettings.LastProjectFile = "" Then
            tmrAutoSaveCounter = 0
            Exit Sub
        End If
        tmrAutoSaveCounter += 1
        If tmrAutoSaveCounter >= EESettings.OtherSettings.ResultsAutoSaveNum Then
            tmrAutoSaveCounter = 0
            SaveProject(EESettings.LastProjectFile, False)
        End If
    End Sub

#End Region

#Region "Results context menu"

    ''' <summary>
    ''' Removes the selected rows from the results and their values from Emails.
    ''' </summary>
    Public Sub RemoveSelectedContacts()
        Try
            SyncLock ListEmailsCacheV2
                Dim rows As New List(Of ListEmailsCacheV2Structure)
                For Each sel As Object In ListEmails.SelectedIndices
                    If CInt(sel) < ListEmailsCacheV2.Count Then rows.Add(ListEmailsCacheV2(CInt(sel)))
                Next
                If rows.Count = 0 Then Exit Sub
                ListEmails.SelectedIndices.Clear()
                For Each itm In rows
                    ListEmailsCacheV2.Remove(itm)
                    SyncLock Emails
                        Emails.Remove(itm.Subitem0)
                    End SyncLock
                Next
                RecalcVirtualListSize()
                RecalcStatus()
            End SyncLock
            ListEmails.Invalidate()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RemoveContact_Click(sender As Object, e As EventArgs) Handles RemoveContact.Click
        RemoveSelectedContacts()
    End Sub

    ''' <summary>
    ''' Opens a page or address with the shell's handler. Returns False when nothing could open it
    ''' (no browser or mail program), instead of failing.
    ''' </summary>
    Public Function OpenInShell(ByVal sTarget As String) As Boolean
        If Trim(sTarget) = "" Then Return False
        Try
            Process.Start(sTarget)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The cache row of the focused result, or Nothing.
    ''' </summary>
    Private Function FocusedContact() As ListEmailsCacheV2Structure
        Try
            If ListEmails.FocusedItem Is Nothing Then Return Nothing
            Return ListEmailsCacheV2(ListEmails.FocusedItem.Index)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub CreateEmail_Click(sender As Object, e As EventArgs) Handles CreateEmail.Click
        Dim c = FocusedContact()
        If c IsNot Nothing Then OpenInShell("mailto:" & c.Subitem0)
    End Sub

    Private Sub OpenWebpage_Click(sender As Object, e As EventArgs) Handles OpenWebpage.Click
        Dim c = FocusedContact()
        If c IsNot Nothing Then OpenInShell(c.Subitem3)
    End Sub

    Private Sub OpenDomain_Click(sender As Object, e As EventArgs) Handles OpenDomain.Click
        Dim c = FocusedContact()
        If c IsNot Nothing AndAlso GetDomainFromEmail(c.Subitem0) <> "" Then OpenInShell("http://" & GetDomainFromEmail(c.Subitem0))
    End Sub

    ''' <summary>
    ''' Writes one column of a result row (frmEditContact's OK). A changed address (column 0) is
    ''' changed in Emails as well.
    ''' </summary>
    Public Sub SetContactField(ByVal nRow As Integer, ByVal nColumn As Integer, ByVal sValue As String)
        If nColumn < 0 OrElse nColumn > 25 Then Exit Sub
        SyncLock ListEmailsCacheV2
            If nRow < 0 OrElse nRow >= ListEmailsCacheV2.Count Then Exit Sub
            Dim row As ListEmailsCacheV2Structure = ListEmailsCacheV2(nRow)
            Dim field = GetType(ListEmailsCacheV2Structure).GetField("Subitem" & nColumn)
            If nColumn = 0 AndAlso row.Subitem0 <> sValue Then
                SyncLock Emails
                    Emails.Remove(row.Subitem0)
                    Emails.Add(sValue)
                End SyncLock
            End If
            field.SetValue(row, sValue)
        End SyncLock
        ListEmails.Invalidate()
    End Sub

#End Region

End Class
End Namespace
