Namespace ZalveNo
Partial Public Class frmMain

    ''' <summary>
    ''' The queue list gets its context menu (copy URL, save the list of links, redownload).
    ''' </summary>
    Private Sub frmMain_LoadQueueMenu(sender As Object, e As EventArgs) Handles MyBase.Load
        ListQueue.ContextMenuStrip = mContextListQueue
    End Sub

    ''' <summary>
    ''' The URL (column 1) of the queue row with the focus, or of the first selected row; "" when
    ''' there is none.
    ''' </summary>
    Private Function FocusedQueueURL() As String
        Dim i As Integer = -1
        If ListQueue.SelectedIndices.Count > 0 Then i = ListQueue.SelectedIndices(0)
        If i < 0 AndAlso ListQueue.FocusedItem IsNot Nothing Then i = ListQueue.FocusedItem.Index
        SyncLock ListQueueCacheV2
            If i >= 0 AndAlso i < ListQueueCacheV2.Count Then Return ListQueueCacheV2(i).Subitem1
        End SyncLock
        Return ""
    End Function

    Private Sub CopyURLtoClipboard_Click(sender As Object, e As EventArgs) Handles CopyURLtoClipboard.Click
        Dim sURL As String = FocusedQueueURL()
        If sURL <> "" Then Clipboard.SetText(sURL)
    End Sub

    Private Sub SaveListtoFile_Click(sender As Object, e As EventArgs) Handles SaveListtoFile.Click
        SaveUrlsList()
    End Sub

    Private Sub ResumeSearch_Click(sender As Object, e As EventArgs) Handles ResumeSearchToolStripMenuItem.Click, StartResumeSearch.Click
        ResumeSearch()
    End Sub

    ''' <summary>
    ''' Resumes a stopped search: the jobs the stop parked in TOQPrevious go back into TOQ (their
    ''' queue rows show waiting again), the stop flag is cleared and the queue timer runs. Nothing
    ''' happens while the stop is still ending its threads.
    ''' </summary>
    Public Sub ResumeSearch()
        If StopTimer.Enabled Then Exit Sub
        Dim parked As List(Of sToq)
        SyncLock TOQ
            SyncLock TOQPrevious
                parked = TOQPrevious.ToList()
                TOQ.AddRange(parked)
                TOQPrevious.Clear()
            End SyncLock
        End SyncLock
        Dim guids As New HashSet(Of String)(parked.Select(Function(m) m.Guid))
        SyncLock ListQueueCacheV2
            For Each r As ListQueueCacheV2Structure In ListQueueCacheV2
                If guids.Contains(r.Name) AndAlso r.Subitem0 = LCL(290) Then r.Subitem0 = LCL(150)
            Next
        End SyncLock
        ListQueue.Invalidate()
        StopButtonPressed = False
        ExecuteStop = False
        TimerTOQ.Enabled = True
        EnableDisable(False)
    End Sub

End Class
End Namespace
