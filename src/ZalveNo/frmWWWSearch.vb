Namespace ZalveNo
''' <summary>
''' Asks for a website and starts crawling it with frmMain.StartWWWSearch.
''' </summary>
Public Class frmWWWSearch

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim sURL As String = Trim(txtURL.Text)
        If sURL = "" Then Exit Sub
        frmMain.tabControl1.SelectTab(1)
        frmMain.StartWWWSearch(sURL)
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
