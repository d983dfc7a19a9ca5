Namespace ZalveNo
''' <summary>
''' Company search on the maps: the kind of company and the place are typed here, and OK queues
''' the maps search (frmMain.StartGoogleMaps); the companies found are read by
''' ReadAndProcessGoogleMaps and their websites crawled for e-mails.
''' </summary>
Public Class frmMapsExtractor

    Private Sub frmMapsExtractor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Replace(LCL(364), "...", "")
        lblText.Text = "Finds the companies of a kind in a place and extracts the contacts of their websites."
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        If Trim(txtKeywords.Text) = "" Then Exit Sub
        frmNew2.Close()
        frmMain.StartGoogleMaps(Trim(txtKeywords.Text), Trim(txtLocation.Text))
        frmMain.tabControl1.SelectTab(1)
        Me.Close()
    End Sub

End Class
End Namespace
