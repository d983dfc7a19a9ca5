Imports System.IO
Imports ZalveNo

''' <summary>
''' The extractor's results jobs through the main window's own code: a folder search queued by
''' frmFileSearch and read by BW1 and the file reader, a project saved, cleared and loaded back,
''' the results context menu's removals and edits, and the exports (text file, Excel and
''' OpenOffice stand-ins).
''' </summary>
<Collection("Extractor")>
Public Class ExtractorResultsTests
    Implements IDisposable

    Private ReadOnly Temp As String = Path.Combine(Path.GetTempPath(), "zr-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Temp)
        Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CurrentLicense = _LicenseType.TypeFreeLicense
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_DIR", Nothing)
        Try
            Directory.Delete(Temp, True)
        Catch
        End Try
    End Sub

    ''' <summary>A results row as the list update makes it: address (column 0), name (2, shown), source page (3).</summary>
    Private Shared Function Row(email As String, name As String, url As String) As ListEmailsCacheV2Structure
        Return New ListEmailsCacheV2Structure(0, email, email, "", name, url, "", "Title", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
    End Function

    <Fact>
    Public Sub FolderSearch_QueuesEveryFile_InSubfolders_AndTheirAddressesReachTheResults()
        File.WriteAllText(Path.Combine(Temp, "a.txt"), "Write to sales@shop.com for orders, we answer within a working day.")
        Directory.CreateDirectory(Path.Combine(Temp, "sub"))
        File.WriteAllText(Path.Combine(Temp, "sub", "b.html"), "<p>Support: <a href=""mailto:help@tools.org"">Help desk</a> - open on weekdays from nine to five.</p>")
        Dim boxes As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   main.FileNowProcessing = False
                   Dim dlg As New frmFileSearch
                   dlg.Show()
                   dlg.FolderName.Text = Temp
                   dlg.SubFolders.Checked = True
                   Invoke(dlg, "OK_Click", dlg, EventArgs.Empty)
                   ' BW1 lists both files, its end closes the wait window and queues them; the
                   ' queue reads them one at a time into the e-mails buffer.
                   Assert.True(WaitFor(Function() EmailsBuffer.Count + ListEmailsCacheV2.Count >= 2 AndAlso Not main.FileNowProcessing AndAlso TOQ.Count = 0))
                   Assert.False(Application.OpenForms.OfType(Of frmWait).Any(Function(w) w.Visible))
                   ' The list update drains the buffer into the results.
                   Dim drain = main.DoListEmailsUpdate(0)
                   Assert.True(WaitFor(Function() ListEmailsCacheV2.Count = 2))
                   Assert.Equal({"help@tools.org", "sales@shop.com"}, ListEmailsCacheV2.Select(Function(r) r.Subitem0).OrderBy(Function(s) s))
                   Assert.Equal(2, ListQueueCacheV2.Count + QueueBuffer2.Count)
               End Sub, UI.Boxes(boxes), 90)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub ListFolderFiles_OnlyTheTopFolderWithoutSubFolders_NothingWhenCancelled()
        File.WriteAllText(Path.Combine(Temp, "b.txt"), "")
        File.WriteAllText(Path.Combine(Temp, "a.txt"), "")
        Directory.CreateDirectory(Path.Combine(Temp, "sub"))
        File.WriteAllText(Path.Combine(Temp, "sub", "c.txt"), "")
        UI.Run(Sub()
                   Dim main = ShownMain()
                   Dim v As New frmMainBW1Params With {.FolderName = Temp & "\", .subFolders = False}
                   Assert.Equal({"a.txt", "b.txt"}, main.ListFolderFiles(v).Select(Function(f) Path.GetFileName(f)))
                   v.subFolders = True
                   Assert.Equal({"a.txt", "b.txt", "c.txt"}, main.ListFolderFiles(v).Select(Function(f) Path.GetFileName(f)))
                   CancelFolderSearch = True
                   Try
                       Assert.Null(main.ListFolderFiles(v))
                   Finally
                       CancelFolderSearch = False
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub Project_SavedClearedByNewProjectAndLoaded_GivesTheSameResults()
        Dim file = Path.Combine(Temp, "p.zalveno")
        Dim boxes As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row("a@shop.com", "Ann", "http://shop.com/"), Row("b@other.org", "Bob", "http://other.org/team"))
                   SyncLock TOQ
                       TOQ.Add(New sToq("http://shop.com/next", 0, TOQ_Types.TypeURLStart, "g1", 1, "garden", sToqMainType.TypeCrawler, New _GlobalRules With {.MaxDepth = 2, .MaxLinks = -1}))
                   End SyncLock
                   ListQueueCacheV2.Add(New ListQueueCacheV2Structure(0, "g1", "Queued", "http://shop.com/next", "", "", "", "", "shop.com"))
                   SeenURLs.Add("http://shop.com/")
                   main.DomainsCheck(0, "http://shop.com/", Nothing, 0, False)
                   ProcessedCounter = 7
                   GlobalTotalSkipped = 2
                   SER = New sSearchEmailsResult With {.TotalEmails = 2, .TotalPhones = 1}
                   FormMinuteReport = New MinuteReports
                   FormMinuteReport.AddMinuteReport(2, 5)
                   main.TimerTOQ.Enabled = False

                   Assert.True(main.SaveProject(file))
                   Assert.Equal(file, EESettings.LastProjectFile)

                   ' File > New Project empties it all and forgets the file.
                   Invoke(main, "ClearAllToolStripMenuItem_Click", main, EventArgs.Empty)
                   Assert.Equal({0, 0, 0, 0, 0, 0}, {ListEmailsCacheV2.Count, Module1.Emails.Count, TOQ.Count, SeenURLs.Count, Domains.Count, CInt(ProcessedCounter)})
                   Assert.Equal("", EESettings.LastProjectFile)

                   Dim load = DoLoadProject(file)
                   Assert.True(WaitFor(Function() load.IsCompleted))
                   Assert.Equal({"a@shop.com", "b@other.org"}, ListEmailsCacheV2.Select(Function(r) r.Subitem0))
                   Assert.Equal("Bob", ListEmailsCacheV2(1).Subitem2)
                   Assert.Equal(2, main.ListEmails.VirtualListSize)
                   Assert.True(Module1.Emails.SetEquals({"a@shop.com", "b@other.org"}))
                   Assert.True(SeenURLs.SetEquals({"http://shop.com/"}))
                   Assert.Equal({"shop.com"}, Domains.Select(Function(d) d.GetDomain))
                   Assert.Equal(1L, Domains(0).GetTotalSeen)
                   ' The queue comes back paused, ready to resume.
                   Assert.Equal({"http://shop.com/next"}, TOQPrevious.Select(Function(q) q.URL))
                   Assert.Equal(2, TOQPrevious(0).GlobalRules.MaxDepth)
                   Assert.True(StopButtonPressed)
                   Assert.Equal({"g1"}, ListQueueCacheV2.Select(Function(q) q.Name))
                   Assert.Equal({7L, 2L, 2L, 1L}, {ProcessedCounter, GlobalTotalSkipped, SER.TotalEmails, SER.TotalPhones})
                   Assert.Equal({2}, FormMinuteReport.GetData.ReportEmails)
                   Assert.Equal({5}, FormMinuteReport.GetData.ReportUrls)
                   Assert.Equal(file, EESettings.LastProjectFile)
               End Sub, UI.Boxes(boxes), 90)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub SaveProject_ToAFolderThatCannotBeMade_SaysSoAndKeepsTheLastFile()
        Dim boxes As New List(Of String)
        File.WriteAllText(Path.Combine(Temp, "f"), "")
        UI.Run(Sub()
                   Dim main = ShownMain()
                   EESettings.LastProjectFile = "old.zalveno"
                   Assert.False(main.SaveProject(Path.Combine(Temp, "f", "p.zalveno")))
                   Assert.Equal("old.zalveno", EESettings.LastProjectFile)
               End Sub, UI.Boxes(boxes))
        Assert.Single(boxes)
        Assert.StartsWith("Failed to save project:", boxes(0))
    End Sub

    <Fact>
    Public Sub RemoveContact_RemovesTheSelectedRows_RemoveAllFromDomainOrSource_EveryRowOfTheirDomainOrSource()
        Dim boxes As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row("a@shop.com", "", ""), Row("b@shop.com", "", ""), Row("c@other.org", "", ""), Row("d@shop.com", "", ""))
                   main.ListEmails.SelectedIndices.Add(1)
                   Invoke(main, "RemoveContact_Click", main, EventArgs.Empty)
                   Assert.Equal({"a@shop.com", "c@other.org", "d@shop.com"}, ListEmailsCacheV2.Select(Function(r) r.Subitem0))
                   Assert.False(Module1.Emails.Contains("b@shop.com"))
                   Assert.Equal(3, main.ListEmails.VirtualListSize)

                   main.ListEmails.SelectedIndices.Add(0)
                   Invoke(main, "MenuRemoveAllFromThisDomain_Click", main.RemoveAllFromDomain, EventArgs.Empty)
                   Assert.Equal({"c@other.org"}, ListEmailsCacheV2.Select(Function(r) r.Subitem0))
                   Assert.True(Module1.Emails.SetEquals({"c@other.org"}))

                   ' Remove all from the current source: a later search may find the address again.
                   main.ListEmails.SelectedIndices.Add(0)
                   Invoke(main, "ToolStripMenuItem21_Click", main, EventArgs.Empty)
                   Assert.Empty(ListEmailsCacheV2)
                   Assert.Empty(Module1.Emails)
               End Sub, UI.Boxes(boxes))
        Assert.Equal({"2 item(s) removed.", "1 item(s) removed."}, boxes)
    End Sub

    <Fact>
    Public Sub FindAndEditContact_TheFoundRowIsEdited()
        Dim boxes As New List(Of String)
        Dim answer = UI.Boxes(boxes)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row("a@shop.com", "Ann", ""), Row("b@shop.com", "Bob", ""))
                   ' Find matches the start of any column, ignoring case, and focuses the row.
                   main.StringToSearch = "bob"
                   main.DoSearch(0, False)
                   ' Find next past the last row says so and keeps the found row.
                   main.MenuFindNext.PerformClick()
                   Invoke(main, "EditContact_Click", main, EventArgs.Empty)
               End Sub,
               Sub(f)
                   answer(f)
                   Dim ed = TryCast(f, frmEditContact)
                   If ed Is Nothing OrElse Not ed.Visible OrElse ed.Tag IsNot Nothing Then Exit Sub
                   ed.Tag = "done"
                   For Each it As ListViewItem In ed.LV.Items
                       If CInt(it.Tag) = 0 Then it.SubItems(1).Text = "robert@shop.com"
                       If CInt(it.Tag) = 2 Then it.SubItems(1).Text = "Robert"
                   Next
                   ed.OK.PerformClick()
               End Sub)
        Assert.Equal({"a@shop.com", "robert@shop.com"}, ListEmailsCacheV2.Select(Function(r) r.Subitem0))
        Assert.Equal("Robert", ListEmailsCacheV2(1).Subitem2)
        Assert.True(Module1.Emails.SetEquals({"a@shop.com", "robert@shop.com"}))
        Assert.Equal({LCL(163)}, boxes)
    End Sub

    <Fact>
    Public Sub FileSave_OneLinePerContact_WithTheChosenFieldsAndSeparator()
        Dim file = Path.Combine(Temp, "out.csv")
        Dim boxes As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row("a@shop.com", "Ann", "http://shop.com/"), Row("b@other.org", "", "http://other.org/"))
                   Dim dlg As New frmFileSave
                   dlg.Show()
                   ' A path that can't be written is reported and the dialog stays open.
                   dlg.FileName.Text = Path.Combine(Temp, "missing", "out.csv")
                   Invoke(dlg, "OK_Click", dlg, EventArgs.Empty)
                   dlg.FileName.Text = file
                   dlg.cmbTypeLine.SelectedIndex = 0
                   dlg.cmbLineFormat.SelectedIndex = 3
                   dlg.txtRazdel.Text = ";"
                   dlg.chkUseQuotes.Checked = True
                   Invoke(dlg, "OK_Click", dlg, EventArgs.Empty)
               End Sub, UI.Boxes(boxes))
        Assert.Equal({"""a@shop.com"";""Ann"";""http://shop.com/"";""Title""", """b@other.org"";"""";""http://other.org/"";""Title"""}, IO.File.ReadAllLines(file))
        Assert.Equal(2, boxes.Count)
        Assert.Contains("missing", boxes(0))
        Assert.EndsWith(file, boxes(1))
    End Sub

    <Fact>
    Public Sub Excel_WritesTheShownColumnsOfEveryRow_ForAPaidLicence()
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_DIR", Temp)
        Dim boxes As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row("a@shop.com", "Ann", "http://shop.com/"), Row("b@other.org", "Bob", "http://other.org/"))
                   CurrentLicense = _LicenseType.ProBusiness
                   main.SaveToExcelFast()
               End Sub, UI.Boxes(boxes))
        Assert.Empty(boxes)
        Dim book = Directory.GetFiles(Temp, "Book*.csv").Single()
        Dim lines = IO.File.ReadAllLines(book).Skip(1)
        Assert.Equal({"a@shop.com,Ann", "b@other.org,Bob"}, lines)
    End Sub

    <Fact>
    Public Sub OpenOfficeCalc_MenuItemWritesTheShownColumns()
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_DIR", Temp)
        Dim boxes As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row("a@shop.com", "Ann", "http://shop.com/"))
                   CurrentLicense = _LicenseType.ProBusiness
                   main.ExportToOpenOfficeCalcToolStripMenuItem.PerformClick()
                   Assert.True(WaitFor(Function() Directory.GetFiles(Temp, "Untitled*.csv").Any(), 10))
               End Sub, UI.Boxes(boxes))
        Assert.Empty(boxes)
        Dim lines = IO.File.ReadAllLines(Directory.GetFiles(Temp, "Untitled*.csv").Single())
        Assert.Equal("a@shop.com,Ann", lines(1))
    End Sub

    <Fact>
    Public Sub Exports_OnTheFreeLicence_OpenTheRegisterWindowAndWriteNothing()
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_DIR", Temp)
        Dim opened As New List(Of String)
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row("a@shop.com", "Ann", ""))
                   main.SaveToExcelFast()
                   main.SaveToFileClick()
               End Sub,
               Sub(f)
                   If TypeOf f Is frmMain OrElse Not f.Visible OrElse f.Tag IsNot Nothing Then Exit Sub
                   f.Tag = "seen"
                   AddHandler f.FormClosed, Sub() f.Tag = Nothing
                   opened.Add(f.GetType().Name)
                   f.BeginInvoke(Sub() f.Close())
               End Sub)
        Assert.Equal({"frmRegister", "frmRegister"}, opened)
        Assert.Empty(Directory.GetFiles(Temp, "*.csv"))
    End Sub

    <Fact>
    Public Sub CopyToClipboard_EveryRowAsTabSeparatedLine_ForAPaidLicence()
        Dim text As String = Nothing
        UI.Run(Sub()
                   Dim main = ShownMain()
                   FillResults(main, Row("a@shop.com", "Ann", "http://shop.com/"), Row("b@other.org", "Bob", ""))
                   CurrentLicense = _LicenseType.ProBusiness
                   Invoke(main, "MenuCopyToClipboard_Click", main, EventArgs.Empty)
                   text = Clipboard.GetText()
               End Sub)
        Dim lines = text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, lines.Length)
        Assert.Equal({"a@shop.com", "", "Ann", "http://shop.com/"}, lines(0).Split(ControlChars.Tab).Take(4))
        Assert.Equal(27, lines(1).Split(ControlChars.Tab).Length)
    End Sub

    <Fact>
    Public Sub AutoSave_EveryNMinutesIntoTheOpenProject_AndTheSaveButtonSavesThere()
        Dim file = Path.Combine(Temp, "auto.zalveno")
        UI.Run(Sub()
                   Dim main = ShownMain()
                   main.tmrAutoSave.Enabled = False
                   FillResults(main, Row("a@shop.com", "Ann", ""))
                   EESettings.OtherSettings.ResultsAutoSaveCheck = True
                   EESettings.OtherSettings.ResultsAutoSaveNum = 2
                   ' No project file open: nothing to save into.
                   Invoke(main, "tmrAutoSave_Tick", main, EventArgs.Empty)
                   Invoke(main, "tmrAutoSave_Tick", main, EventArgs.Empty)
                   Assert.Empty(Directory.GetFiles(Temp))
                   EESettings.LastProjectFile = file
                   Invoke(main, "tmrAutoSave_Tick", main, EventArgs.Empty)
                   Assert.False(IO.File.Exists(file))
                   Invoke(main, "tmrAutoSave_Tick", main, EventArgs.Empty)
                   Assert.True(IO.File.Exists(file))
                   IO.File.Delete(file)
                   main.mtSaveProject.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   ' A zip holding the entries DoLoadProject reads (names are stored as plain text).
                   Dim raw = Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(file))
                   Assert.StartsWith("PK", raw)
                   For Each en In {"TOQ.xml", "TOQPrevious.xml", "Domains.xml", "Emails.xml", "SeenURLs.xml", "EmailsListview.xml", "QueueListview.xml",
                                   "MinuteReportEmails.xml", "MinuteReportIDs.xml", "MinuteReportUrls.xml", "OtherSettings.xml", "ColumnWidth.xml"}
                       Assert.Contains(en, raw)
                   Next
               End Sub)
    End Sub
End Class
