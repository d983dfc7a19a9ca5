Namespace ZalveNo
''' <summary>
''' Asks for a website and starts crawling it with frmMain.StartWWWSearch, following its links
''' to numDepth levels and queuing at most numMaxLinks pages of a domain (0 lifts a limit).
''' </summary>
Public Class frmWWWSearch

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim sURL As String = Trim(txtURL.Text)
        If sURL = "" Then Exit Sub
        frmMain.tabControl1.SelectTab(1)
        frmMain.StartWWWSearch(sURL, If(numDepth.Value = 0, -1, CInt(numDepth.Value)), If(numMaxLinks.Value = 0, -1, CInt(numMaxLinks.Value)))
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
