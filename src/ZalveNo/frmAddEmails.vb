Namespace ZalveNo
''' <summary>
''' Sets DialogResult.OK only when the box holds non-blank text, so OK on blank input leaves the
''' dialog open.
''' </summary>
Public Class frmAddEmails

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        If Trim(txtAddEmails.Text) <> "" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub


End Class
End Namespace
