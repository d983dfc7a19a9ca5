Namespace ZalveNo
''' <summary>
''' Filters result rows by keyword and keeps a recent-keyword list. Load fills the combo from
''' EESettings.RemoveLast and restores the last keyword. OK rebuilds that list with the typed text
''' first, then deletes every row of ListEmailsCacheV2 whose subitems contain the text, drops the
''' matching addresses from Emails and refreshes the main list and status.
''' </summary>
Public Class frmRemoveFilter
    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        EESettings.RemoveLast = New List(Of String)
        Dim E1 As Integer, E2 As Long
        Dim CntR As Long = cmbRemoveLast.Items.Count
        If CntR > 14 Then CntR = 14

        ' TempArr always ends with one empty slot: slot 0 holds the typed text, and each combo
        ' item not already present fills the last slot and grows the array. The loop stops once
        ' UBound exceeds CntR, so with 20 unique items CntR is 14 and the list keeps the typed
        ' text plus 14 items, 15 in all. An item equal to the typed text is skipped, which moves
        ' that text to the front.
        Dim TempArr(1) As String

        TempArr(0) = cmbRemoveLast.Text

        For E1 = 0 To cmbRemoveLast.Items.Count - 1
            For E2 = 0 To UBound(TempArr) - 1
                If cmbRemoveLast.Items(E1).ToString = TempArr(E2) Then GoTo Label1
            Next
            TempArr(UBound(TempArr)) = cmbRemoveLast.Items(E1).ToString
            ReDim Preserve TempArr(UBound(TempArr) + 1)
Label1:
            If UBound(TempArr) > CntR Then Exit For
        Next

        ' Only the filled slots up to UBound minus one are copied; with an empty combo this is
        ' just the typed text, possibly an empty string, which Load later skips.
        For E1 = 0 To UBound(TempArr) - 1
            EESettings.RemoveLast.Add(TempArr(E1))
        Next

        Dim D As Integer = 0

        ' With empty text nothing is filtered and the dialog stays open, though the history above
        ' was already rebuilt.
        If cmbRemoveLast.Text.ToString <> "" Then
            Dim LV As New List(Of ListEmailsCacheV2Structure)

            ' Matches are collected first so the cache is not changed while it is enumerated; the
            ' ElseIf chain adds a row once even when several subitems contain the text, and
            ' Contains is case-sensitive.
            For Each itm As ListEmailsCacheV2Structure In ListEmailsCacheV2
                If itm.Subitem0.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem1.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem2.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem3.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem4.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem5.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem6.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem7.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem8.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem9.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem10.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem11.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem12.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem13.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem14.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem15.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem16.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem17.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem18.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem19.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem20.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem21.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                ElseIf itm.Subitem22.Contains(cmbRemoveLast.Text.ToString) Then
                    LV.Add(itm)
                End If
            Next

            For Each itm As ListEmailsCacheV2Structure In LV
                ListEmailsCacheV2.Remove(itm)
                ' Emails entries equal to the row's Subitem0 go too; D counts removed rows, not
                ' addresses.
                Emails.RemoveWhere(Function(m) m = itm.Subitem0)
                D += 1
            Next

            ' Main list and status are recalculated so the view matches the shrunk cache.
            frmMain.RecalcVirtualListSize()
            RecalcStatus()
            MsgBox(D & " item(s) removed.", MsgBoxStyle.Information)

            ' Saved only when a filter ran; Load puts it back into the combo text.
            EESettings.LastTexts.FilterFormRemoveFilter = cmbRemoveLast.Text

            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmRemoveFilter_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Dispose()
    End Sub

    Private Sub frmRemoveFilter_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cmbRemoveLast.Items.Clear()

        For E1 As Integer = 0 To EESettings.RemoveLast.Count - 1
            If EESettings.RemoveLast(E1) <> "" Then
                cmbRemoveLast.Items.Add(EESettings.RemoveLast(E1))
            End If
        Next

        Me.Text = LCL(107)
        Label1.Text = LCL(108)
        Cancel.Text = LCL(28)
        cmbRemoveLast.Text = EESettings.LastTexts.FilterFormRemoveFilter
    End Sub
End Class
End Namespace
