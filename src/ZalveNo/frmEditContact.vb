Imports System.ComponentModel

Namespace ZalveNo
''' <summary>
''' Builds one row for each visible column of frmMain.ListEmails, holding the header text and the
''' focused item's cell, and stores the column index in the row's Tag. OK writes every row back to
''' that index of the focused item, so both Load and OK need frmMain.ListEmails to have a focused
''' item. A double-click on the value column edits that row through an InputBox.
''' </summary>
Public Class frmEditContact
    Private Sub frmEditContact_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LV.Items.Clear()
        For Each SI As ColumnHeader In frmMain.ListEmails.Columns
            ' Columns 0 or 1 pixel wide count as hidden and are left out, so they cannot be
            ' edited.
            If SI.Width > 1 Then
                With LV.Items.Add("")
                    .BackColor = SystemColors.ButtonFace
                    ' With this off, the ButtonFace colour shades only the name cell and not the
                    ' value cell.
                    .UseItemStyleForSubItems = False
                    .SubItems.Item(0).Text = SI.Text
                    .SubItems.Add("")
                    .SubItems.Item(1).Text = frmMain.ListEmails.FocusedItem.SubItems(SI.Index).Text
                    .Tag = SI.Index
                End With
            End If
        Next

        Me.Text = LCL(7)
        Label1.Text = LCL(7) & ":"
        LV.Columns.Item(0).Text = LCL(8)
        LV.Columns.Item(1).Text = LCL(9)

    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        ' The list is virtual: the edits go into its cache row (ListEmailsCacheV2).
        For Each LL As ListViewItem In (Me.LV.Items)
            frmMain.SetContactField(frmMain.ListEmails.FocusedItem.Index, CInt(LL.Tag), LL.SubItems(1).Text)
        Next
        Me.Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmEditContact_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Me.Dispose()
    End Sub

    Private Sub LV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LV.SelectedIndexChanged
    End Sub


    Private Sub LV_DoubleClick(sender As Object, e As EventArgs) Handles LV.DoubleClick
        ' Subtracts the list's screen origin to turn the screen mouse position into LV client
        ' coordinates.
        Dim Pt As New Point(MousePosition.X - Me.PointToScreen(LV.Location).X, MousePosition.Y - Me.PointToScreen(LV.Location).Y)
        Dim LVH As ListViewHitTestInfo = LV.HitTest(Pt)
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim oldx As Integer = 0
        Select Case LVH.Location
            Case ListViewHitTestLocations.Label
                ' Column widths are summed until the click falls inside one; with widths 207 and
                ' 207, X=300 fails the first column, so y becomes 1 and the loop stops in the
                ' second.
                For Each C As ColumnHeader In LV.Columns
                    x = x + C.Width
                    If Pt.X > oldx And Pt.X < x Then Exit For
                    y += 1
                    oldx = x
                Next

                If Val(y.ToString) = 1 Then
                    Dim iname As String = InputBox(LCL(6), , LVH.SubItem.Text)
                    ' InputBox returns "" on Cancel, so an empty entry keeps the old value and a
                    ' cell cannot be cleared here.
                    If iname <> "" Then LVH.SubItem.Text = iname
                End If
        End Select
    End Sub
End Class
End Namespace
