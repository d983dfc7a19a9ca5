Imports System.IO
Imports System.Security.Cryptography
Imports CefSharp
Imports HtmlAgilityPack
Imports KellermanSoftware.NetEmailValidation
Imports Newtonsoft.Json
Imports System.Windows.Forms.DataVisualization.Charting

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Delegate Sub AddListDomainsItemDelegate(lstItem As ListViewItem)

    Private Delegate Sub AddListEmails(ByVal sEmail As String, ByVal sName As String, ByVal sSource As String, ByVal sTitle As String, ByVal sMetaDescription As String, ByVal sMetaKeywords As String, ByVal sKeys As String, ByVal sType As Integer)

    Private Delegate Sub ClearListDomainsDelegate()

    Private Delegate Function DoListEmailsUpdate2Delegate(LI22 As List(Of ListViewItem), ColumnsVisible() As Boolean)

    Private Delegate Function DoQueueUpdate2Delegate(LI22 As List(Of ListViewItem))

    Private Delegate Sub DoQueueUpdateDelegate()

    Private Delegate Sub DoUpdateDomainsDelegate()

    Private Delegate Sub DoUpdateQueueUpdateBufferDelegate()

    Private Delegate Sub DoUpdateStatusPanelDelegate()

    Private Delegate Sub DoUpdateThreadsDelegate()

    ' EnableDisableDelegate stands in frmMain.ResultsMenu.vb.

    Private Delegate Sub EnableTimerUpdateDelegate()

    Private Delegate Function GetItemsToRemoveDelegate(ByVal sKey As String) As List(Of ListViewItem)

    Private Delegate Sub ListviewAddItem(text As String)

    Private Delegate Sub ListviewAddItemMailBox(Email As String, Name As String, Source As String, Title As String)

    Private Delegate Sub RedrawListEmailsItemDelegate(ByVal EmailItem As Integer)

    Private Delegate Sub RemoveQueueItemDelegate(lstItem As ListViewItem)

    Private Delegate Sub ReportEmailSearchCompleteDelegate(ByVal sGuid As String)

    Private Delegate Sub ReportEmailSearchPercentDelegate(ByVal sGuid As String, ByVal TextReport As String)

    Private Delegate Sub ReportTimeProcessedSubDelegate(ByVal sText As String)

    Private Delegate Sub SetListItem(lstItem As ListViewItem)

    Private Delegate Sub ShowCaptchaDelegate(ByVal sURL As String)

    Private Delegate Sub ShowChartsDelegate()

    Private Delegate Sub ShowPlayIcon(ByVal Guid As String)

    Private Delegate Sub SortListDomainsDelegate()

    Private Delegate Sub UpdateStatus1Delegate()


    ''' <summary>
    ''' Each tick handler switches its own timer off first and back on at the end, so a slow update
    ''' is never overlapped by the next tick. When PartialUpdate is True, the GoTo skips the work
    ''' but still reaches the re-enable line.
    ''' </summary>
    Private Async Sub tmrUpdateQueue_Tick(sender As Object, e As EventArgs) Handles tmrUpdateQueue.Tick

        tmrUpdateQueue.Enabled = False

        If PartialUpdate = True Then
            GoTo endsub
        End If


        ' DoQueueUpdate is awaited on the UI thread's context, so the timer is re-enabled only
        ' after the queue refresh finishes. Unlike the other handlers, this one adds no extra
        ' delay.
        Dim tsk As Task = DoQueueUpdate()


        Await tsk


endsub:

        tmrUpdateQueue.Enabled = True


    End Sub


    Private Async Sub tmrUpdateQueueModified_Tick(sender As Object, e As EventArgs) Handles tmrUpdateQueueModified.Tick

        tmrUpdateQueueModified.Enabled = False

        If PartialUpdate = True Then
            GoTo endsub
        End If

        ' StartNew runs DoUpdateQueueModified on a thread-pool thread, so its body does not run on
        ' the UI thread.
        Dim tsk = Task.Factory.StartNew(Function() DoUpdateQueueModified())


        Await tsk


        ' The one-second pause stretches the real period to the work time plus 1 s plus the timer
        ' interval.
        Await Task.Delay(1000)


endsub:

        tmrUpdateQueueModified.Enabled = True


    End Sub


    ''' <summary>
    ''' The thread refresh runs on every tick, because this handler has no PartialUpdate check.
    ''' </summary>
    Private Async Sub tmrUpdateThreads_Tick(sender As Object, e As EventArgs) Handles tmrUpdateThreads.Tick

        tmrUpdateThreads.Enabled = False


        Dim sk = Task.Factory.StartNew(Function() DoUpdateThreads())


        Await sk


        Await Task.Delay(1000)


        tmrUpdateThreads.Enabled = True

    End Sub


    Private Async Sub tmrUpdateDomains_Tick(sender As Object, e As EventArgs) Handles tmrUpdateDomains.Tick


        tmrUpdateDomains.Enabled = False

        If PartialUpdate = True Then
            GoTo endsub
        End If


        ' The domain list is rebuilt only while the tab at index 2 is selected. On other tabs,
        ' UpdateDomainFlag is set to True to record that a refresh was skipped.
        If tabControl1.SelectedIndex = 2 Then


            Dim tsk As Task = DoUpdateDomains()

            Await tsk

        Else

            UpdateDomainFlag = True


        End If


        Await Task.Delay(1000)


endsub:

        tmrUpdateDomains.Enabled = True


    End Sub


    Private Async Sub tmrUpdateStatus_Tick(sender As Object, e As EventArgs) Handles tmrUpdateStatus.Tick


        tmrUpdateStatus.Enabled = False


        If PartialUpdate = True Then
            GoTo endsub
        End If


        ' UpdateStatus runs on a thread-pool thread, and the awaited tsk2 receives whatever it
        ' returns.
        Dim tsk = Task.Factory.StartNew(Function() UpdateStatus)


        Dim tsk2 = Await tsk


endsub:

        tmrUpdateStatus.Enabled = True


        ' This line comes after endsub, so it runs on every tick, including skipped ones. It gives
        ' the status text whatever the other panels leave, minus 150 pixels. For example, a
        ' 1000-pixel bar whose other panels total 500 leaves 350.
        StatusText.Width = StatusBar.Width - EmailsNum.Width - ProcessedNum.Width - TodoNum.Width - StatusVerified.Width - StatusSent.Width - 150


    End Sub

    Private Async Sub tmrRemoveBlockedDomains_Tick(sender As Object, e As EventArgs) Handles tmrRemoveBlockedDomains.Tick

        tmrRemoveBlockedDomains.Enabled = False

        If PartialUpdate = True Then
            GoTo endsub
        End If

        ' RemoveBlockedDomains is awaited before the one-second pause, so removal passes never
        ' overlap.
        Dim tsk = RemoveBlockedDomains()

        Await tsk

        Await Task.Delay(1000)

endsub:

        tmrRemoveBlockedDomains.Enabled = True

    End Sub

    Private Async Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        ' GET LOAD DIALOG

        Using ofd As New OpenFileDialog

            Dim sDir As String = ""

            ' Project files are offered from a ZalveNo folder under the user's Documents folder.
            sDir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\ZalveNo\"

            ofd.Filter = "ZalveNo Project Files|*.zalveno"

            ofd.Title = "Choose a project file"

            ' MkDir throws when the folder already exists. Every exception is ignored here, so an
            ' existing folder, or one that can't be created, still lets the dialog open.
            Try
                MkDir(sDir)
            Catch ex As Exception

            End Try

            ofd.InitialDirectory = sDir

            ' If the user cancels the dialog, nothing is loaded. Otherwise the chosen path is passed
            ' to DoLoadProject and awaited.
            If ofd.ShowDialog = DialogResult.OK Then
                ' LOAD DATA


                Await DoLoadProject(ofd.FileName)

            End If

        End Using


    End Sub

End Class
End Namespace
