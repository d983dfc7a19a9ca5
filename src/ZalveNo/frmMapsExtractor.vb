Namespace ZalveNo
''' <summary>
''' Entry of the maps extractor. It is not part of this version, so the window only says so.
''' </summary>
Public Class frmMapsExtractor

    Private Sub frmMapsExtractor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblText.Text = "Extraction from maps is not part of this version."
    End Sub

End Class
End Namespace
