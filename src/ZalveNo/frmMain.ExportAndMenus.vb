Imports System.ComponentModel
Imports System.Threading

Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the cached results to a new spreadsheet document through COM late binding. It first
    ''' copies the visible list columns into a DataTable, then writes that table cell by cell. Trial
    ''' licenses get the register dialog and nothing is exported. Any exception shows its message,
    ''' and the wait form is disposed afterward.
    ''' </summary>
    Public Sub SaveToOpenOffice()
        Dim oServiceManager As Object
        Dim xlApp As Object
        ' A zero-length array, passed to loadComponentFromURL as its property list, so the new
        ' document opens with default properties.
        Dim args As Object() = New Object(-1) {}
        If CurrentLicense = LICENSE_TYPES.LICENSE_TRIAL Then
            frmRegister.ShowDialog(Me)
            Exit Sub
        End If

        Dim ii As Integer
        Dim nCount As Integer
        Dim ds As DataSet
        Dim dr As DataRow
        Dim i As Integer
        Dim j As Integer
        Dim nRecCount As Integer = 0
        Try

            nCount = 0
            Cursor.Current = Cursors.WaitCursor
            frmExcelWait.Visible = False
            ' Shown non-modally with Me as owner, so the export loops keep running while the wait
            ' form shows progress text.
            frmExcelWait.Show(Me)

            ds = New DataSet
            ds.Tables.Add()
            ' A list column counts as exported only when it is wider than 10 pixels, so width acts
            ' as the visibility filter. For example, with widths 120, 0 and 80 the table gets two
            ' columns, made from list columns 0 and 2.
            For i = 0 To ListEmails.Columns.Count - 1
                If ListEmails.Columns(i).Width > 10 Then
                    ds.Tables(0).Columns.Add(ListEmails.Columns(i).Text)
                End If
            Next

            ' j counts the table columns already filled in this row, so each visible list column
            ' goes into the next DataTable column in order. The checks reach Columns(25), so
            ' ListEmails needs at least 26 columns; otherwise the index throws and the Catch
            ' reports it.
            For Each ListEmailsCacheV2Item In ListEmailsCacheV2
                j = 0

                nRecCount += 1

                dr = ds.Tables(0).NewRow()


                If ListEmails.Columns(0).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem0
                    j += 1
                End If
                If ListEmails.Columns(1).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem1
                    j += 1
                End If
                If ListEmails.Columns(2).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem2
                    j += 1
                End If
                If ListEmails.Columns(3).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem3
                    j += 1
                End If
                If ListEmails.Columns(4).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem4
                    j += 1
                End If
                If ListEmails.Columns(5).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem5
                    j += 1
                End If
                If ListEmails.Columns(6).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem6
                    j += 1
                End If
                If ListEmails.Columns(7).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem7
                    j += 1
                End If
                If ListEmails.Columns(8).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem8
                    j += 1
                End If
                If ListEmails.Columns(9).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem9
                    j += 1
                End If
                If ListEmails.Columns(10).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem10
                    j += 1
                End If
                If ListEmails.Columns(11).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem11
                    j += 1
                End If
                If ListEmails.Columns(12).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem12
                    j += 1
                End If
                If ListEmails.Columns(13).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem13
                    j += 1
                End If
                If ListEmails.Columns(14).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem14
                    j += 1
                End If
                If ListEmails.Columns(15).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem15
                    j += 1
                End If
                If ListEmails.Columns(16).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem16
                    j += 1
                End If
                If ListEmails.Columns(17).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem17
                    j += 1
                End If
                If ListEmails.Columns(18).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem18
                    j += 1
                End If
                If ListEmails.Columns(19).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem19
                    j += 1
                End If
                If ListEmails.Columns(20).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem20
                    j += 1
                End If
                If ListEmails.Columns(21).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem21
                    j += 1
                End If
                If ListEmails.Columns(22).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem22
                    j += 1
                End If
                If ListEmails.Columns(23).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem23
                    j += 1
                End If
                If ListEmails.Columns(24).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem24
                    j += 1
                End If
                If ListEmails.Columns(25).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem25
                    j += 1
                End If

                ds.Tables(0).Rows.Add(dr)

                ' ii counts rows since the last refresh; every 151 rows the label shows a
                ' percentage and DoEvents lets the window repaint. Example: nRecCount 302 with
                ' 1001 list items gives Int(30200 / 1000) = 30%. The divisor uses the ListView
                ' item count, not the cache count.
                ii += 1
                If ii > 150 Then
                    ii = 0
                    frmExcelWait.Label1.Text = LCL(149) & " " & Int((nRecCount * 100) / (ListEmails.Items.Count - 1)) & "%"
                    Application.DoEvents()
                End If
            Next
            frmExcelWait.Label1.Text = LCL(146)
            Application.DoEvents()

            ' CreateObject throws if the service manager's ProgID is not registered; the Catch
            ' then shows that message. The Desktop instance opens a blank spreadsheet in a new
            ' frame ("_blank"), and its first sheet receives all output.
            oServiceManager = CreateObject("com.sun.star.ServiceManager")
            xlApp = oServiceManager.createInstance("com.sun.star.frame.Desktop")


            Dim Sheet As Object = xlApp.loadComponentFromURL("private:factory/scalc", "_blank", 0, args).getSheets.getByIndex(0)
            Sheet.name = "ZalveNo Email Studio Results"

            Dim dt As DataTable = ds.Tables(0)
            ' Write the header row
            Dim oobCol As Integer
            Dim oobRow As Integer
            oobCol = 0
            oobRow = 0
            ' Header names go into zero-based row 0. oobCol is incremented before use, so oobCol -
            ' 1 gives zero-based column positions 0, 1, 2 and so on.
            For Each column As DataColumn In dt.Columns
                oobCol += 1
                Sheet.getCellByPosition(oobCol - 1, 0).setformula(column.ColumnName)
            Next

            ' Next, write each data row
            ii = 0
            For Each drow As DataRow In dt.Rows
                ii += 1
                oobRow += 1
                oobCol = 0
                For Each column As DataColumn In dt.Columns
                    oobCol += 1
                    Sheet.getCellByPosition(oobCol - 1, oobRow).setformula(drow(column.ColumnName))
                Next
                nCount += 1


                ' Progress is refreshed every 101 written rows. Example: nCount 202 of 1001 rows
                ' gives Int(20200 / 1000) = 20%.
                If ii > 100 Then
                    ii = 0
                    frmExcelWait.Label1.Text = LCL(148) & " " & Int((nCount * 100) / (dt.Rows.Count - 1)) & "%"
                    Application.DoEvents()
                End If
            Next
            frmExcelWait.Label1.Text = LCL(147)
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Runs after both a finished export and a caught exception, since the Catch does not leave
        ' the method.
        frmExcelWait.Dispose()
    End Sub

    ''' <summary>
    ''' Does the same DataTable build as SaveToOpenOffice, with the same width filter and license
    ''' check. It then fills a new Excel workbook through the interop types, bolds and centers the
    ''' header row, sets the font size, autofits the columns and finally makes Excel visible.
    ''' </summary>
    Public Sub SaveToExcelFast()
        If CurrentLicense = LICENSE_TYPES.LICENSE_TRIAL Then
            frmRegister.ShowDialog(Me)
            Exit Sub
        End If

        Dim ii As Integer
        Dim nCount As Integer
        Dim ds As DataSet
        Dim dr As DataRow
        Dim i As Integer
        Dim j As Integer
        Dim nRecCount As Integer = 0
        Try

            nCount = 0
            Cursor.Current = Cursors.WaitCursor
            frmExcelWait.Visible = False
            frmExcelWait.Show(Me)

            ds = New DataSet
            ds.Tables.Add()
            For i = 0 To ListEmails.Columns.Count - 1
                If ListEmails.Columns(i).Width > 10 Then
                    ds.Tables(0).Columns.Add(ListEmails.Columns(i).Text)
                End If
            Next

            For Each ListEmailsCacheV2Item In ListEmailsCacheV2
                j = 0
                nRecCount += 1
                dr = ds.Tables(0).NewRow()


                If ListEmails.Columns(0).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem0
                    j += 1
                End If
                If ListEmails.Columns(1).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem1
                    j += 1
                End If
                If ListEmails.Columns(2).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem2
                    j += 1
                End If
                If ListEmails.Columns(3).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem3
                    j += 1
                End If
                If ListEmails.Columns(4).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem4
                    j += 1
                End If
                If ListEmails.Columns(5).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem5
                    j += 1
                End If
                If ListEmails.Columns(6).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem6
                    j += 1
                End If
                If ListEmails.Columns(7).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem7
                    j += 1
                End If
                If ListEmails.Columns(8).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem8
                    j += 1
                End If
                If ListEmails.Columns(9).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem9
                    j += 1
                End If
                If ListEmails.Columns(10).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem10
                    j += 1
                End If
                If ListEmails.Columns(11).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem11
                    j += 1
                End If
                If ListEmails.Columns(12).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem12
                    j += 1
                End If
                If ListEmails.Columns(13).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem13
                    j += 1
                End If
                If ListEmails.Columns(14).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem14
                    j += 1
                End If
                If ListEmails.Columns(15).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem15
                    j += 1
                End If
                If ListEmails.Columns(16).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem16
                    j += 1
                End If
                If ListEmails.Columns(17).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem17
                    j += 1
                End If
                If ListEmails.Columns(18).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem18
                    j += 1
                End If
                If ListEmails.Columns(19).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem19
                    j += 1
                End If
                If ListEmails.Columns(20).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem20
                    j += 1
                End If
                If ListEmails.Columns(21).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem21
                    j += 1
                End If
                If ListEmails.Columns(22).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem22
                    j += 1
                End If
                If ListEmails.Columns(23).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem23
                    j += 1
                End If
                If ListEmails.Columns(24).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem24
                    j += 1
                End If
                If ListEmails.Columns(25).Width > 10 Then
                    dr(j) = ListEmailsCacheV2Item.Subitem25
                    j += 1
                End If

                ds.Tables(0).Rows.Add(dr)

                ii += 1
                If ii > 150 Then
                    ii = 0
                    frmExcelWait.Label1.Text = LCL(149) & " " & Int((nRecCount * 100) / (ListEmails.Items.Count - 1)) & "%"
                    Application.DoEvents()
                End If
            Next
            frmExcelWait.Label1.Text = LCL(146)
            Application.DoEvents()

            ' A new Excel instance starts hidden. Workbooks.Add creates the workbook whose active
            ' sheet is formatted below, and xlApp.Cells writes into that same active sheet.
            Dim xlApp As New Microsoft.Office.Interop.Excel.Application
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = xlApp.Workbooks.Add().ActiveSheet()
            Dim dt As DataTable = ds.Tables(0)
            ' Write the header row
            Dim oobCol As Integer
            Dim oobRow As Integer
            oobCol = 0
            oobRow = 0
            For Each column As DataColumn In dt.Columns
                oobCol += 1
                ' Excel cells are 1-based, so the headers fill row 1 starting at column 1.
                xlApp.Cells(1, oobCol) = column.ColumnName
            Next

            ' Next, write each data row
            ii = 0
            For Each drow As DataRow In dt.Rows()
                ii += 1
                oobRow += 1
                oobCol = 0
                For Each column As DataColumn In dt.Columns()
                    oobCol += 1
                    ' Data starts under the header: the first record has oobRow 1 and goes to row
                    ' 2, and the third record goes to row 4.
                    xlApp.Cells(oobRow + 1, oobCol) = drow(column.ColumnName)
                Next
                nCount += 1
                If ii > 100 Then
                    ii = 0
                    frmExcelWait.Label1.Text = LCL(148) & " " & Int((nCount * 100) / (dt.Rows.Count - 1)) & "%"
                    Application.DoEvents()
                End If
            Next
            frmExcelWait.Label1.Text = LCL(147)
            Application.DoEvents()

            Dim obj As Microsoft.Office.Interop.Excel.Range
            ' A1:BZ1 spans 78 columns, which covers the at most 26 exported columns. The font size
            ' applies to rows 1 through 65536 of the same span.
            obj = xlWorkSheet.Range("A1", "BZ1")
            obj.Font.Bold = True
            obj.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            xlWorkSheet.Range("A1", "BZ65536").Font.Size = 10

            xlWorkSheet.Columns.AutoFit()
            ' Excel is shown only after filling and formatting. The code never saves or closes the
            ' workbook; that is left to the user.
            xlApp.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        frmExcelWait.Dispose()
    End Sub


    ''' <summary>
    ''' The update timers are stopped first so that no tick handler runs while settings are written
    ''' or the form closes.
    ''' </summary>
    Private Sub frmMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        tmrUpdateEmails.Enabled = False

        tmrUpdateQueue.Enabled = False
        tmrUpdateQueueModified.Enabled = False

        SaveSettings()
    End Sub



    ''' <summary>
    ''' Joins the name of each entry, each preceded by a comma. For example, names A and B give
    ''' ",A,B". Nothing or an empty list gives "", and any exception during the loop also returns
    ''' "".
    ''' </summary>
    Private Function GetListOfNamesFromResData(LL As List(Of _FBPagesData)) As String
        Try
            Dim x As String = ""
            If LL IsNot Nothing Then
                For Each Item As _FBPagesData In LL
                    x = x & "," & Item.name
                Next
            End If
            Return x
        Catch
        End Try
        Return ""
    End Function


    ''' <summary>
    ''' Resets all shared search state, clearing URLs, attempts, domains and counters, then starts
    ''' StartFacebook2Search2 on a background thread. The reset and EnableDisable(False) run before
    ''' Start, so the worker begins with empty collections and the UI already set for a running
    ''' search.
    ''' </summary>
    Sub StartFacebook2Search(FBParams As _Facebook2SearchParams)
        StopButtonPressed = False

        PartialUpdate = False

        ProcessedCounter = 0


        FormMinuteReport = New MinuteReports

        SER = Nothing

        ProcessingTime.StartTime = Now
        ProcessingTime.StopTime = System.DateTime.MinValue

        SeenURLs.Clear()
        URLAttempts.Clear()


        Domains.Clear()

        ' Clears the visible domain list along with the Domains collection so the two begin the
        ' new run matching.
        ListDomains.Items.Clear()

        FirstEmailFound = False
        GlobalTotalSkipped = 0

        FileNowProcessing = True

        UpdateStatus1()

        EnableDisable(False)

        ' Using Start(FBParams) makes this a parameterized thread start, so StartFacebook2Search2
        ' receives the parameters as an Object.
        ThreadFB = New System.Threading.Thread(AddressOf StartFacebook2Search2)
        ThreadFB.IsBackground = True
        ThreadFB.Start(FBParams)
    End Sub


    ''' <summary>
    ''' Safe to call from the worker thread. When called off the UI thread, Invoke runs this same
    ''' function synchronously on the UI thread with the same four arguments. The Else branch then
    ''' adds the row through AddListEmailsSub, passing empty strings and 0 for the other fields. No
    ''' value is ever assigned, so the result is always 0.
    ''' </summary>
    Function ListviewAddItemMailBoxSub(sEmail As String, sName As String, sSource As String, sTitle As String) As Long
        If Me.InvokeRequired Then
            Dim d As New ListviewAddItemMailBox(AddressOf ListviewAddItemMailBoxSub)
            Me.Invoke(d, New Object() {sEmail, sName, sSource, sTitle})
        Else
            AddListEmailsSub(sEmail, sName, sSource, sTitle, "", "", "", 0, "", "", "", "", "", "", "")
        End If

    End Function

    Private Sub GeneralSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneralSettingsToolStripMenuItem.Click
        frmSettings.ShowDialog(Me)
    End Sub

    Private Sub MenuAbout_Click(sender As Object, e As EventArgs) Handles MenuAbout.Click
        frmAbout.ShowDialog(Me)
    End Sub


    Private Sub MenuInternetSettings_Click(sender As Object, e As EventArgs) Handles MenuInternetSettings.Click
        ' The shell opens the control panel applet by its file name, which shows the Windows
        ' Internet Options dialog.
        ' Outside Windows there is no such applet; the error is shown and nothing else happens.
        Try
            Call System.Diagnostics.Process.Start("inetcpl.cpl")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub MenuQuit_Click(sender As Object, e As EventArgs) Handles MenuQuit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles EmailExtractor.Click
        frmNew2.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' ShowUpgradeNag's result chooses the dialog: 0 opens verification, 1 opens the upgrade form
    ''' with ActionMode 0, and 2 opens registration. Any other value opens nothing. Each case
    ''' creates a fresh form instance, and the local frmRegister hides the form's default instance
    ''' inside this block.
    ''' </summary>
    Sub VerifyEmailsClick()
        Select Case ShowUpgradeNag(LICENSE_TYPES.LICENSE_TRIAL, CurrentLicense)
            Case 0 ' show!
                Dim newform As New frmVerify
                newform.ShowDialog(Me)
            Case 1 ' show upgrade
                Dim frmNewUpgrade As New frmUpgrade
                frmNewUpgrade.ActionMode = 0
                frmNewUpgrade.ShowDialog(Me)
            Case 2 ' show register
                Dim frmRegister As New frmRegister
                frmRegister.ShowDialog(Me)
        End Select

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles VerifyEmails.Click, StartEmailVerifierToolStripMenuItem.Click
        VerifyEmailsClick()
    End Sub

    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ResizeWindow()
    End Sub
    ''' <summary>
    ''' StatusText gets whatever width is left after the five count labels and a 150-pixel margin.
    ''' Example: a 900-pixel bar with five 100-pixel labels leaves 900 - 500 - 150 = 250. Any
    ''' exception is swallowed, which keeps the previous width.
    ''' </summary>
    Sub ResizeWindow()
        Try

            StatusText.Width = StatusBar.Width - EmailsNum.Width - ProcessedNum.Width - TodoNum.Width - StatusVerified.Width - StatusSent.Width - 150
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Appends a queue row under a lock on QueueBuffer2, so the add is serialized with any other
    ''' code that locks the same list. The image index comes from the task type, and the status
    ''' column always gets LCL(150), the same text TranslateStatus returns for 0.
    ''' </summary>
    Function AddListQueueSub(sURL As String, sStatus As Integer, sType As TOQ_Types, sGUID As String)
        SyncLock (QueueBuffer2)
            Dim nCount As Long = QueueBuffer2.Count

            Dim nIndex As Integer = Module1.ImageIndexByType(sType)
            QueueBuffer2.Add(New sQueueList(nIndex, sGUID, LCL(150), sURL, " ", " ", " ", " "))

            nCount = QueueBuffer2.Count

        End SyncLock

    End Function


    ''' <summary>
    ''' Maps status 0 to LCL(150) and every other value to the fixed text "Unknown".
    ''' </summary>
    Function TranslateStatus(ByVal nStatus As Long) As String
        Select Case nStatus
            Case 0 ' Queued
                Return LCL(150)
            Case Else
                Return "Unknown"
        End Select

    End Function
    ''' <summary>
    ''' Trial licenses get the register dialog and return. Every other license opens frmFileSave
    ''' modally.
    ''' </summary>
    Sub SaveToFileClick()
        If CurrentLicense = LICENSE_TYPES.LICENSE_TRIAL Then
            frmRegister.ShowDialog(Me)
            Exit Sub
        End If
        frmFileSave.ShowDialog(Me)
    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Builds tab-separated text from all 26 fields of every cached record, whatever the column
    ''' widths. Each row ends with a tab and then CRLF. Example: a record with only "a" and "b"
    ''' gives "a", tab, "b", then 24 more tabs and CRLF. Clipboard.SetText throws on an empty
    ''' string, so an empty cache copies nothing, and the empty Catch hides that and any other
    ''' failure.
    ''' </summary>
    Sub CopyToClipboard()
        If CurrentLicense = LICENSE_TYPES.LICENSE_TRIAL Then
            frmRegister.ShowDialog(Me)
            Exit Sub
        End If
        Try
            Dim s As String = ""
            For Each ListEmailsCacheV2Item In ListEmailsCacheV2
                s += ListEmailsCacheV2Item.Subitem0 & vbTab
                s += ListEmailsCacheV2Item.Subitem1 & vbTab
                s += ListEmailsCacheV2Item.Subitem2 & vbTab
                s += ListEmailsCacheV2Item.Subitem3 & vbTab
                s += ListEmailsCacheV2Item.Subitem4 & vbTab
                s += ListEmailsCacheV2Item.Subitem5 & vbTab
                s += ListEmailsCacheV2Item.Subitem6 & vbTab
                s += ListEmailsCacheV2Item.Subitem7 & vbTab
                s += ListEmailsCacheV2Item.Subitem8 & vbTab
                s += ListEmailsCacheV2Item.Subitem9 & vbTab
                s += ListEmailsCacheV2Item.Subitem10 & vbTab
                s += ListEmailsCacheV2Item.Subitem11 & vbTab
                s += ListEmailsCacheV2Item.Subitem12 & vbTab
                s += ListEmailsCacheV2Item.Subitem13 & vbTab
                s += ListEmailsCacheV2Item.Subitem14 & vbTab
                s += ListEmailsCacheV2Item.Subitem15 & vbTab
                s += ListEmailsCacheV2Item.Subitem16 & vbTab
                s += ListEmailsCacheV2Item.Subitem17 & vbTab
                s += ListEmailsCacheV2Item.Subitem18 & vbTab
                s += ListEmailsCacheV2Item.Subitem19 & vbTab
                s += ListEmailsCacheV2Item.Subitem20 & vbTab
                s += ListEmailsCacheV2Item.Subitem21 & vbTab
                s += ListEmailsCacheV2Item.Subitem22 & vbTab
                s += ListEmailsCacheV2Item.Subitem23 & vbTab
                s += ListEmailsCacheV2Item.Subitem24 & vbTab
                s += ListEmailsCacheV2Item.Subitem25 & vbTab
                s += vbCrLf
            Next
            Clipboard.SetText(s)

        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
