Namespace ZalveNo
''' <summary>
''' Progress window of DoLoadProject. Cancel sets TerminateProjectLoading, which the loader checks
''' between archive entries.
''' </summary>
Public Class frmLoadProject

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        TerminateProjectLoading = True
        btnCancel.Enabled = False
    End Sub

    Private Sub frmLoadProject_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Visible Then btnCancel.Enabled = True
    End Sub

End Class
End Namespace
