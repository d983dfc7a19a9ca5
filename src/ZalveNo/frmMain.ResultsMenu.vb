Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Math
Imports System.Data.SqlClient

Namespace ZalveNo
Partial Public Class frmMain

	''' <summary>
	''' Removes every cached entry whose Subitem3 equals the focused row's Subitem3. The focused
	''' row's index is used directly as an index into ListEmailsCacheV2 because the virtual list
	''' view shows the cache in its own order.
	''' </summary>
	Private Sub RemoveAllFromWebpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAllFromWebpage.Click
		Try
			' Matches are collected first and removed in a second loop, because removing items
			' from ListEmailsCacheV2 while For Each walks it would throw.
			Dim liDelete As New List(Of ListEmailsCacheV2Structure)
			Dim iCount As Integer

			For Each itemx As ListEmailsCacheV2Structure In ListEmailsCacheV2
				' If no row is focused, FocusedItem is Nothing and this access throws. The empty
				' Catch then ends the handler with nothing removed and no message shown.
				If itemx.Subitem3 = ListEmailsCacheV2(ListEmails.FocusedItem.Index).Subitem3 Then
					liDelete.Add(itemx)
					iCount += 1
				End If
			Next

			For Each itemx In liDelete
				ListEmailsCacheV2.Remove(itemx)
			Next

			' The virtual size must shrink to the new cache count so the list view never asks for
			' an index past the end of the cache.
			RecalcVirtualListSize()

			RecalcStatus()

			MsgBox(iCount & " item(s) removed.", MsgBoxStyle.Information)

		Catch ex As Exception

		End Try
	End Sub

	Private Sub EditContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditContact.Click
		' The edit dialog opens only when a row is focused.
		If ListEmails.FocusedItem Is Nothing Then Exit Sub
		frmEditContact.ShowDialog(Me)
	End Sub

	Private Sub RemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAll.Click
		RemoveAllSub()
	End Sub

	''' <summary>
	''' Empties the results completely: the cache under its lock, then the Emails set and the
	''' skipped counter, and finally refreshes the status. RecalcVirtualListSize runs inside the
	''' lock, so no other code holding the same lock can add entries between the clear and the
	''' resize.
	''' </summary>
	Sub RemoveAllSub()
		SyncLock ListEmailsCacheV2
			ListEmailsCacheV2.Clear()
			RecalcVirtualListSize()
		End SyncLock

		Emails.Clear()

		GlobalTotalSkipped = 0

		RecalcStatus()
	End Sub


	Private Sub RemovebyFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemovebyFilter.Click
		frmRemoveFilter.ShowDialog(Me)
	End Sub

	Private Sub mContextListEmails_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mContextListEmails.Opening
	End Sub


	'Search
	Private Sub MenuFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFind.Click
		frmFindStart.Show(Me)
	End Sub

	''' <summary>
	''' Searches the list on tab iTab (0 is ListEmails, 1 is ListQueue) for StringToSearch. A fresh
	''' search starts at row 0; a find-next starts one row past the focused row. An empty
	''' StringToSearch, an empty cache or any other tab index does nothing.
	''' </summary>
	Sub DoSearch(ByVal iTab As Integer, ByVal NextSearch As Boolean)
		If Not StringToSearch = "" Then
			Select Case iTab
				Case 0
					If ListEmailsCacheV2.Count = 0 Then Exit Sub
					' The find dialog is closed before the list takes focus, so the selection
					' appears in the main window.
					frmFindStart.Close()
					ListEmails.Focus()
					Dim FocusedIndex As Integer
					If NextSearch = False Then
						FocusedIndex = 0
					Else
						Try
							' With no focused row this throws, and FocusedIndex stays 0, so
							' find-next without focus starts from the top. For example, with row 4
							' focused the search starts at row 5.
							FocusedIndex = ListEmails.FocusedItem.Index + 1
						Catch
						End Try
					End If
					' FindItemWithText with True also looks in subitems and matches text that
					' begins with StringToSearch, scanning forward from FocusedIndex.
					Dim found As ListViewItem = If(FocusedIndex < ListEmails.Items.Count, ListEmails.FindItemWithText(StringToSearch, True, FocusedIndex), Nothing)
					If found Is Nothing Then
						' The search does not wrap around. When no match lies below the start row,
						' or the start row lies past the last row, the localized LCL(163) message is
						' shown and the selection is left unchanged.
						MsgBox(LCL(163), MsgBoxStyle.Information)
						Exit Sub
					End If
					' The old selection is cleared so that only the found row is selected. Marking
					' it Focused makes the next find-next continue after it.
					ListEmails.SelectedIndices.Clear()
					found.EnsureVisible()
					found.Focused = True
					ListEmails.SelectedIndices.Add(found.Index)
				' Same steps as tab 0, applied to ListQueue and ListQueueCacheV2.
				Case 1
					If ListQueueCacheV2.Count = 0 Then Exit Sub
					frmFindStart.Close()
					ListQueue.Focus()
					Dim FocusedIndex As Integer
					If NextSearch = False Then
						FocusedIndex = 0
					Else
						Try
							FocusedIndex = ListQueue.FocusedItem.Index + 1
						Catch
						End Try
					End If
					Dim found As ListViewItem = If(FocusedIndex < ListQueue.Items.Count, ListQueue.FindItemWithText(StringToSearch, True, FocusedIndex), Nothing)
					If found Is Nothing Then
						MsgBox(LCL(163), MsgBoxStyle.Information)
						Exit Sub
					End If
					ListQueue.SelectedIndices.Clear()
					found.EnsureVisible()
					found.Focused = True
					ListQueue.SelectedIndices.Add(found.Index)
			End Select
		End If
	End Sub

	Private Sub MenuFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFindNext.Click
		' Find-next reuses the search text and passes the current tab as iTab.
		DoSearch(tabControl1.SelectedIndex, True)
	End Sub

	'Toolbar
	Delegate Sub EnableDisableDelegate(ByVal sED As Boolean)
	''' <summary>
	''' Switches the interface between idle (sED True) and searching (sED False); the stop controls
	''' always take the opposite state. When called off the UI thread, the method posts itself to
	''' the UI thread with BeginInvoke and returns without waiting for it to run.
	''' </summary>
	Sub EnableDisable(ByVal sED As Boolean)
		If InvokeRequired = False Then
			EmailExtractor.Enabled = sED
			StopSearchToolbar.Enabled = Not sED

			'toolbar
			VerifyEmails.Enabled = sED
			SendEmails.Enabled = sED
			btnMainToolbarExport.Enabled = sED
			mtSaveProject.Enabled = sED
			StopSearchToolStripMenuItem.Enabled = Not sED

			'Menu
			ExportToOpenOfficeCalcToolStripMenuItem.Enabled = sED
			MenuFileSearch.Enabled = sED
			MenuFolderSearch.Enabled = sED
			MenuKeywordSearch.Enabled = sED
			SearchbyList.Enabled = sED
			MenuMailBoxSearch.Enabled = sED
			MenuYelpSearch.Enabled = sED
			MenuFacebookSearch.Enabled = sED
			MenuTwitterSearch.Enabled = sED
			MenuSaveAs.Enabled = sED
			MenuCopyToClipboard.Enabled = sED
			MenuExcelExport.Enabled = sED
			MenuSaveDomains.Enabled = sED
			MenuRemoveDupes.Enabled = sED
			MenuRemoveAllFromThisDomain.Enabled = sED
			MenuRemoveOtherDomains.Enabled = sED
			MenuRemoveAll.Enabled = sED
			MenuFind.Enabled = sED
			MenuFindNext.Enabled = sED

			WhoisSearchToolStripMenuItem.Enabled = sED
			CompanySearchToolStripMenuItem.Enabled = sED

			ClearAllToolStripMenuItem.Enabled = sED
			OpenToolStripMenuItem.Enabled = sED
			SaveAsToolStripMenuItem.Enabled = sED
			SaveToolStripMenuItem.Enabled = sED

			'check if trial
			If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
				CompanySearchToolStripMenuItem.Enabled = False
				SearchbyList.Enabled = False
				MenuMailBoxSearch.Enabled = False
				MenuYelpSearch.Enabled = False
				MenuFacebookSearch.Enabled = False
				MenuTwitterSearch.Enabled = False
			End If

			'Resume
			If StopButtonPressed = True Then
				StartResumeSearch.Enabled = sED
				ResumeSearchToolStripMenuItem.Enabled = sED
			Else
				StartResumeSearch.Enabled = False
				ResumeSearchToolStripMenuItem.Enabled = False
			End If
		Else
			Me.BeginInvoke(New EnableDisableDelegate(AddressOf EnableDisable), New Object() {sED})
		End If
	End Sub

	''' <summary>
	''' Reports the difference in cache size before and after deduplication. For example, 10 entries
	''' with 7 distinct Subitem0 values gives 3 removed.
	''' </summary>
	Private Sub MenuRemoveDupes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRemoveDupes.Click
		ListEmails.BeginUpdate()
		Dim iStart As Integer = ListEmailsCacheV2.Count

		' RemoveDuplicate returns a new list and the field is reassigned, so the SyncLock below
		' locks the new list object.
		ListEmailsCacheV2 = RemoveDuplicate(ListEmailsCacheV2)

		iStart -= ListEmailsCacheV2.Count

		SyncLock ListEmailsCacheV2
			RecalcVirtualListSize()
		End SyncLock

		ListEmails.EndUpdate()
		RecalcStatus()

		MsgBox(iStart & " item(s) removed.", MsgBoxStyle.Information)
	End Sub


	''' <summary>
	''' Keeps the first entry for each Subitem0 value, in original order, comparing strings with the
	''' VB = operator. Each entry is checked against all entries kept so far, so 1,000 distinct
	''' entries take about 500,000 comparisons. An empty input returns an empty list.
	''' </summary>
	Function RemoveDuplicate(ByVal TheList As List(Of ListEmailsCacheV2Structure)) As List(Of ListEmailsCacheV2Structure)
		Dim FilteredList As New List(Of ListEmailsCacheV2Structure)
		Dim Found As Boolean = False

		For Each itm As ListEmailsCacheV2Structure In TheList
			Found = False
			For Each itmb As ListEmailsCacheV2Structure In FilteredList
				If itm.Subitem0 = itmb.Subitem0 Then
					Found = True
					Exit For
				End If
			Next
			If Found = False Then
				FilteredList.Add(itm)
			End If
		Next

		Return FilteredList
	End Function

	''' <summary>
	''' Each of these help menu items passes one _URLType value to VisitZalveNo.
	''' </summary>
	Private Sub MenuOfficialWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOfficialWebsite.Click
		VisitZalveNo(_URLType.MainPage)
	End Sub

	Private Sub MenuTechnicalSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTechnicalSupport.Click
		VisitZalveNo(_URLType.SupportPage)
	End Sub

	Private Sub MenuBuyEE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuyEE.Click
		VisitZalveNo(_URLType.PurchasePage)
	End Sub

	Private Sub MenuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAs.Click
		SaveToFileClick()
	End Sub

	Private Sub MenuCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopyToClipboard.Click
		CopyToClipboard()
	End Sub

	Private Sub MenuExcelExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExcelExport.Click
		SaveToExcelFast()
	End Sub

	Private Sub MenuSaveDomains_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveDomains.Click
		SaveUrlsList()
	End Sub

	''' <summary>
	''' These small subs open their dialogs modally with the main form as owner, so each call
	''' returns only after the dialog closes.
	''' </summary>
	Sub MenuFileSearchSub()
		frmFileSearch.ShowDialog(Me)
	End Sub

	Private Sub MenuFileSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileSearch.Click
		MenuFileSearchSub()
	End Sub


	Sub MenuSearchWWW()
		frmWWWSearch.ShowDialog(Me)
	End Sub

	''' <summary>
	''' The folder-search menu item opens frmWWWSearch through MenuSearchWWW.
	''' </summary>
	Private Sub MenuFolderSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFolderSearch.Click
		MenuSearchWWW()
	End Sub

	Sub MenuSearchSE()
		frmSESearch.ShowDialog(Me)
	End Sub
	Private Sub MenuKeywordSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuKeywordSearch.Click
		MenuSearchSE()
	End Sub
	''' <summary>
	''' Switches to the first tab, then sizes the parser dialog 20 px shorter and 250 px narrower
	''' than the main window. The dialog sits 250 px to the right of the main window's left edge, so
	''' both right edges line up. For example, a main window at (100,50) sized 1200x800 gives a
	''' dialog at (350,50) sized 950x780.
	''' </summary>
	Sub MenuManualMode()
		tabControl1.SelectedIndex = 0

		Dim aNewFrmManualParser As New frmManualParser
		aNewFrmManualParser.Height = Me.Height - 20
		aNewFrmManualParser.Width = Me.Width - 250
		Dim aPoint As Drawing.Point
		aPoint = New Drawing.Point
		With aNewFrmManualParser
			aPoint.X = Me.Location.X + 250
			aPoint.Y = Me.Location.Y
			.Location = aPoint
		End With
		aNewFrmManualParser.ShowDialog(Me)
	End Sub

	Sub MenuSearchList()
		frmSearchByList.ShowDialog(Me)
	End Sub

	''' <summary>
	''' For lite licenses this shows the LCL(425) yes/no prompt, opens the upgrade link on Yes, and
	''' returns either way without opening the search. The mailbox, Yelp and Twitter subs repeat
	''' this gate. EnableDisable also disables these menu items for lite licenses; this check still
	''' stops the dialog whenever the sub is reached.
	''' </summary>
	Sub MenuSearchFacebook()

		'check if trial
		If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
			Dim a As MsgBoxResult = MsgBox(LCL(425), MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
			If a = MsgBoxResult.Yes Then
				GoOpenUpgradeLink()
			End If
			Exit Sub
		End If


		MenuSearchFB()
	End Sub

	Sub MenuSearchMailBox()
		'check if trial
		If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
			Dim a As MsgBoxResult = MsgBox(LCL(425), MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
			If a = MsgBoxResult.Yes Then
				GoOpenUpgradeLink()
			End If
			Exit Sub
		End If

		frmMailBox.ShowDialog(Me)


	End Sub

	Sub MenuSearchYelp1()
		'check if trial
		If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
			Dim a As MsgBoxResult = MsgBox(LCL(425), MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
			If a = MsgBoxResult.Yes Then
				GoOpenUpgradeLink()
			End If
			Exit Sub
		End If


		MenuSearchYelp()
	End Sub

	Private Sub SearchbyList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchbyList.Click
		MenuSearchByList()
	End Sub

	Private Sub MenuMailBoxSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMailBoxSearch.Click
		MenuSearchMailBox()
	End Sub

	Private Sub MenuYelpSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuYelpSearch.Click
		MenuSearchYelp1()
	End Sub

	Sub MenuSearchYelp()
		frmYelp.ShowDialog(Me)
	End Sub


	Sub MenuSearchTwitter()

		'check if trial
		If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
			Dim a As MsgBoxResult = MsgBox(LCL(425), MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
			If a = MsgBoxResult.Yes Then
				GoOpenUpgradeLink()
			End If
			Exit Sub
		End If

		MenuSearchTW()
	End Sub

	Private Sub MenuFacebookSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFacebookSearch.Click
		MenuSearchFacebook()
	End Sub

	Sub MenuSearchFB()
		frmFacebook.ShowDialog(Me)
	End Sub

	Private Sub MenuTwitterSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTwitterSearch.Click
		MenuSearchTwitter()
	End Sub

	Sub MenuSearchTW()
		frmTwitter.ShowDialog(Me)
	End Sub

	Private Sub MenuRemoveAllFromThisDomain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRemoveAllFromThisDomain.Click, RemoveAllFromDomain.Click
		RemoveAllFromSelectedDomain()
	End Sub


	Private Sub MenuRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRemoveAll.Click
		RemoveAllSub()
	End Sub

	Private Sub MenuRemoveOtherDomains_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRemoveOtherDomains.Click
		Dim tmpListDoNotDelete As New List(Of String)

		For Each itemindex In ListEmails.SelectedIndices
			' Selected indices map directly into the cache because the virtual list mirrors its
			' order. A domain added twice to the keep list changes nothing.
			tmpListDoNotDelete.Add(GetDomainFromEmail(ListEmailsCacheV2(CInt(itemindex)).Subitem0))
		Next

		Try
			Dim iTotalRemoved As Integer
			SyncLock ListEmailsCacheV2
				Dim ItemsToDelete As New List(Of ListEmailsCacheV2Structure)

				For Each itm In ListEmailsCacheV2
					If tmpListDoNotDelete.Contains(GetDomainFromEmail(itm.Subitem0)) = False Then
						If ItemsToDelete.Contains(itm) = False Then
							ItemsToDelete.Add(itm)
							iTotalRemoved += 1
						End If
					End If
				Next

				For Each itm In ItemsToDelete
					ListEmailsCacheV2.Remove(itm)
					' Recalculating after each removal keeps the list view size equal to the cache
					' count at every step.
					RecalcVirtualListSize()
					' Drops the removed entry's address from Emails as well, keeping the set in
					' step with the cache.
					Emails.RemoveWhere(Function(p) p = itm.Subitem0)
				Next

				RecalcStatus()

				' The message box is shown while the cache lock is still held, so other threads
				' locking the cache wait until the user dismisses it.
				MsgBox(iTotalRemoved & " item(s) removed.", MsgBoxStyle.Information)

			End SyncLock
		Catch ex As Exception

		End Try
	End Sub

	'Stop
	Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopSearchToolbar.Click, StopSearchToolStripMenuItem.Click
		StopSearch()
	End Sub
	''' <summary>
	''' Records the stop request and disables the stop button. With no worker threads it ends there.
	''' Otherwise it shows the wait form and starts StopTimer, whose ticks abort the threads. On
	''' Error Resume Next skips any failing step and still runs the rest.
	''' </summary>
	Sub StopSearch()
		On Error Resume Next
		StopSearchToolbar.Enabled = False

		' StopButtonPressed being True is what later lets EnableDisable enable the resume
		' controls.
		StopButtonPressed = True

		If Threads.Count = 0 Then Exit Sub
		frmStopWait.Visible = False
		frmStopWait.Show(Me)
		StopTimer.Enabled = True
	End Sub

	''' <summary>
	''' Stores this item's Tag as CurrentLang, checks only this item among MenuID0 to MenuID6, and
	''' loads the language file whose index in EESettings.Langs is the numeric value of the Tag (Tag
	''' "0" selects Langs(0)). It then asks the user to restart.
	''' </summary>
	Private Sub MenuID0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuID0.Click
		EESettings.CurrentLang = MenuID0.Tag
		MenuID0.Checked = True
		MenuID1.Checked = False
		MenuID2.Checked = False
		MenuID3.Checked = False
		MenuID4.Checked = False
		MenuID5.Checked = False
		MenuID6.Checked = False
		LoadLanguage(EESettings.Langs(CInt(Val(MenuID0.Tag))).FileName)
		MsgBox("Please restart the application.", MsgBoxStyle.Information)
	End Sub

	''' <summary>
	''' Same steps as MenuID0, using MenuID1's Tag.
	''' </summary>
	Private Sub MenuID1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuID1.Click
		EESettings.CurrentLang = MenuID1.Tag
		MenuID1.Checked = True
		MenuID0.Checked = False
		MenuID2.Checked = False
		MenuID3.Checked = False
		MenuID4.Checked = False
		MenuID5.Checked = False
		MenuID6.Checked = False
		LoadLanguage(EESettings.Langs(CInt(Val(MenuID1.Tag))).FileName)
		MsgBox("Please restart the application.", MsgBoxStyle.Information)
	End Sub

	''' <summary>
	''' Each tick aborts at most one thread. Once Threads is empty, it closes the wait form, stops
	''' the timer and clears QueueUpdateBuffer.
	''' </summary>
	Private Sub StopTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopTimer.Tick
		If Threads.Count = 0 Then
			frmStopWait.Close()
			StopTimer.Enabled = False

			QueueUpdateBuffer.Clear()

			StopButtonPressed = True

			Exit Sub
		End If

		SyncLock Threads
			For Each mt In Threads
				If Not mt Is Nothing Then
					mt.AbortThread()
					ThreadsRemoveByThreadID(mt.GetThreadGUID)
					' Exit For limits each tick to one thread, so N running threads take N ticks,
					' plus one more tick to see the empty list and close the wait form.
					Exit For
				End If
			Next
		End SyncLock
	End Sub
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub
	Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderNowButton.Click
		VisitZalveNo(_URLType.PurchasePage)
	End Sub

	' Button1_Click_1 stands in frmMain.ChartsDomainsAndThreads.vb (with its Handles clause).


	''' <summary>
	''' Moves a batch of queue rows onto ListQueue's UI thread with a synchronous Invoke, so the
	''' caller waits until the rows are in the cache.
	''' </summary>
	Function DoQueueUpdate2Wrapper(LI22 As List(Of ListViewItem))
		If ListQueue.InvokeRequired = True Then
			ListQueue.Invoke(New Action(Sub() DoQueueUpdate2Virtual(LI22)))
		Else
			DoQueueUpdate2Virtual(LI22)
		End If
	End Function

	''' <summary>
	''' Adds rows straight to ListQueue.Items. With ListViewItemSorter set to Nothing, the rows keep
	''' their insertion order. Any exception is swallowed.
	''' </summary>
	Function DoQueueUpdate2(LI22 As List(Of ListViewItem))
		Try
			SyncLock ListQueue.Items
				ListQueue.BeginUpdate()

				ListQueue.ListViewItemSorter = Nothing
				ListQueue.Items.AddRange(LI22.ToArray)
				ListQueue.EndUpdate()
			End SyncLock
		Catch ex As Exception
		End Try
	End Function

	''' <summary>
	''' Copies each item's image index, name and subitems 0 to 6 into the queue cache under its
	''' lock, then sets VirtualListSize so the list view requests the new rows. An item with fewer
	''' than 7 subitems throws. The Catch then leaves earlier rows in the cache and skips the size
	''' update.
	''' </summary>
	Function DoQueueUpdate2Virtual(LI22 As List(Of ListViewItem))
		Try
			SyncLock ListQueueCacheV2
				For i As Integer = 0 To LI22.Count - 1
					Dim newitem = LI22.Item(i)
					Dim ListQueueStructure As New ListQueueCacheV2Structure(
						newitem.ImageIndex,
						newitem.Name,
						newitem.SubItems(0).Text,
						newitem.SubItems(1).Text,
						newitem.SubItems(2).Text,
						newitem.SubItems(3).Text,
						newitem.SubItems(4).Text,
						newitem.SubItems(5).Text,
						newitem.SubItems(6).Text
					)

					ListQueueCacheV2.Add(ListQueueStructure)

					ListQueueStructure = Nothing
					newitem = Nothing
				Next

			End SyncLock

			ListQueue.VirtualListSize = ListQueueCacheV2.Count

			' The caller's list is emptied once its rows are copied.
			LI22.Clear()
			LI22 = Nothing

		Catch ex As Exception
		End Try
	End Function


	''' <summary>
	''' Same marshalling as the queue wrapper, for email rows and their column-visibility flags.
	''' </summary>
	Function DoListEmailsUpdate2Wrapper(LI22 As List(Of ListViewItem), ColumnsVisible As Boolean())
		If ListQueue.InvokeRequired = True Then
			ListQueue.Invoke(New Action(Sub() DoListEmailsUpdate2Virtual(LI22, ColumnsVisible)))
		Else
			DoListEmailsUpdate2Virtual(LI22, ColumnsVisible)
		End If
	End Function

	''' <summary>
	''' Each item needs subitems 0 to 23. There is no Try here, so a short item's exception reaches
	''' the caller. ColumnsVisible needs at least as many entries as ListEmails has columns.
	''' </summary>
	Function DoListEmailsUpdate2Virtual(LI22 As List(Of ListViewItem), ColumnsVisible As Boolean())
		SyncLock ListEmailsCacheV2
			For i As Integer = 0 To LI22.Count - 1
				Dim newitem = LI22.Item(i)
				Dim ListEmailsStructure As New ListEmailsCacheV2Structure(
					newitem.ImageIndex,
					newitem.Name,
					newitem.SubItems(0).Text,
					newitem.SubItems(1).Text,
					newitem.SubItems(2).Text,
					newitem.SubItems(3).Text,
					newitem.SubItems(4).Text,
					newitem.SubItems(5).Text,
					newitem.SubItems(6).Text,
					newitem.SubItems(7).Text,
					newitem.SubItems(8).Text,
					newitem.SubItems(9).Text,
					newitem.SubItems(10).Text,
					newitem.SubItems(11).Text,
					newitem.SubItems(12).Text,
					newitem.SubItems(13).Text,
					newitem.SubItems(14).Text,
					newitem.SubItems(15).Text,
					newitem.SubItems(16).Text,
					newitem.SubItems(17).Text,
					newitem.SubItems(18).Text,
					newitem.SubItems(19).Text,
					newitem.SubItems(20).Text,
					newitem.SubItems(21).Text,
					newitem.SubItems(22).Text,
					newitem.SubItems(23).Text
				)

				ListEmailsCacheV2.Add(ListEmailsStructure)

				ListEmailsStructure = Nothing
				newitem = Nothing
			Next
		End SyncLock

		SyncLock ListEmails
			RecalcVirtualListSize()

			For c As Integer = 0 To ListEmails.Columns.Count - 1
				' A column narrower than 10 px that ColumnsVisible marks as visible is resized to
				' fit its header, capped at 300 px. For example, a 0 px column whose header needs
				' 420 px ends up 300 px wide.
				If ListEmails.Columns(c).Width < 10 Then
					If ColumnsVisible(c) = True Then
						ListEmails.Columns(c).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
						If ListEmails.Columns(c).Width > 300 Then ListEmails.Columns(c).Width = 300
					End If
				End If
			Next
		End SyncLock

		LI22.Clear()
		LI22 = Nothing
	End Function

	Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim ListIndex As Integer

		If ListQueue.Items("test") Is Nothing Then Exit Sub
		ListIndex = ListQueue.Items("test").Index
	End Sub


	Private Sub Button1_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub Button1_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs)
		MsgBox(CommonURLProcessing("http://facebook.com/l.php?u=123456&amp"))
	End Sub

	''' <summary>
	''' Returns False the first time a URL is seen and records it; any later call with the same URL
	''' returns True. The test and the add happen under one lock, so two threads cannot both treat
	''' the same URL as new.
	''' </summary>
	Function CheckSeen(ByVal sURL As String) As Boolean
		SyncLock SeenURLs
			If Not SeenURLs.Contains(sURL) Then
				SeenURLs.Add(sURL)
				Return False
			End If

			Return True

		End SyncLock
	End Function

	''' <summary>
	''' Adds a row to ListDomains. From another thread it uses a synchronous Invoke; on the UI
	''' thread it adds under a lock between BeginUpdate and EndUpdate.
	''' </summary>
	Private Function AddListDomainsItem(lstItem As ListViewItem)
		If ListDomains.InvokeRequired = True Then
			ListDomains.Invoke(New Action(Sub() ListDomains.Items.Add(lstItem)))
		Else
			SyncLock ListDomains.Items
				ListDomains.BeginUpdate()
				ListDomains.Items.Add(lstItem)
				ListDomains.EndUpdate()
			End SyncLock
		End If
	End Function

	Private Sub ClearListDomains()
		If ListDomains.InvokeRequired = True Then
			' Re-calls itself on the UI thread, where InvokeRequired is False and the second
			' branch runs.
			ListDomains.Invoke(New Action(Sub() ClearListDomains()))
		Else
			SyncLock ListDomains.Items
				ListDomains.BeginUpdate()
				ListDomains.Items.Clear()
				ListDomains.EndUpdate()
			End SyncLock
		End If
	End Sub

	Private Sub SortListDomains()
		If ListDomains.InvokeRequired = True Then
			ListDomains.Invoke(New Action(Sub() SortListDomains()))
		Else
			SyncLock ListDomains
				ListDomains.BeginUpdate()
				' Sort orders rows with the list's current sorter or Sorting setting.
				ListDomains.Sort()
				ListDomains.EndUpdate()
			End SyncLock
		End If
	End Sub

	''' <summary>
	''' Makes ShowCharts always run on the form's UI thread; callers on other threads block until it
	''' finishes.
	''' </summary>
	Private Sub ShowChartsWrapper()
		If InvokeRequired = True Then
			Me.Invoke(New Action(Sub() ShowCharts()))
		Else
			ShowCharts()
		End If
	End Sub

End Class
End Namespace
