Namespace ZalveNo
''' <summary>
''' Asks for keywords and searches them on the engines of the chosen country
''' (StartAllSESearchbyCountry). numDepth is how deep links of the result pages are followed.
''' </summary>
Public Class frmSESearch

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim sKey As String = Trim(txtKey.Text)
        If sKey = "" Then Exit Sub
        ClearALL(False)
        frmMain.tabControl1.SelectTab(1)
        Dim Rules As New _GlobalRules
        Rules.MaxDepth = CInt(numDepth.Value)
        Rules.MaxLinks = If(numDepth.Value = 0, 0, -1)
        StartAllSESearchbyCountry(sKey, Rules, Nothing)
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
