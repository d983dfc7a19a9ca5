Imports KellermanSoftware.NetEmailValidation
Imports System.ComponentModel
Imports System.IO.Compression

Namespace ZalveNo
Public Class frmFindStart

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click

        SearchOkClick()

    End Sub

    ''' <summary>
    ''' Rebuilds the recent-search history with the current text first, followed by each distinct
    ''' list item in order, and stores it even when the text is empty. Only a non-empty text is also
    ''' kept as the last text and starts a search in the main window's selected tab.
    ''' </summary>
    Private Sub SearchOkClick()
        EESettings.SearchLast = New List(Of String)
        Dim i As Long

        Dim max As Long = Me.cmbFind.Items.Count
        If max > 14 Then : max = 14 : End If
        ' The last slot is always the empty write target, so the filled entries are indices 0 to
        ' UBound-1. Both the duplicate check and the final copy skip that slot.
        Dim sLast(1) As String
        Dim ii As Long
        sLast(0) = Me.cmbFind.Text


        For i = 0 To (Me.cmbFind.Items.Count - 1) Step 1

            For ii = 0 To UBound(sLast) - 1 Step 1
                If Me.cmbFind.Items(i).ToString = sLast(ii) Then
                    GoTo NextItem

                End If
            Next

            sLast(UBound(sLast)) = Me.cmbFind.Items(i).ToString
            ReDim Preserve sLast(UBound(sLast) + 1)

NextItem:
            ' Stops once the filled count exceeds max, so at most max+1 entries are kept. Example:
            ' text "b" with items "a","b" gives "b","a".
            If UBound(sLast) > max Then : Exit For : End If

        Next

        For i = 0 To UBound(sLast) - 1 Step 1
            EESettings.SearchLast.Add(sLast(i))

        Next


        If Me.cmbFind.Text <> "" Then
            frmMain.StringToSearch = Me.cmbFind.Text
            EESettings.LastTexts.FindFormSearchString = Me.cmbFind.Text
            frmMain.DoSearch(frmMain.tabControl1.SelectedIndex, False)

        End If
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmFindStart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.cmbFind.Items.Clear()
        ' Empty history entries are skipped, so a blank text saved by OK never shows in the list.
        For i = 0 To EESettings.SearchLast.Count - 1

            If EESettings.SearchLast(i) <> "" Then
                Me.cmbFind.Items.Add(EESettings.SearchLast(i))

            End If

        Next

        Me.Text = LCL(56)
        Me.Label3.Text = LCL(57)
        Me.Cancel.Text = LCL(28)
        Me.cmbFind.Text = EESettings.LastTexts.FindFormSearchString

    End Sub

    Private Sub frmFindStart_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        MyBase.Dispose()

    End Sub

    Private Sub cmbFind_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbFind.KeyDown

        ' Enter runs the same path as OK.
        If e.KeyCode = Keys.Enter Then
            SearchOkClick()

        End If

    End Sub
End Class
End Namespace
