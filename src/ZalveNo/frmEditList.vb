Namespace ZalveNo
''' <summary>
''' Edits the verifier's black list (Mode1 = 1) or white list (Mode1 = 0), one entry per line in
''' the GetDict format ("value" or "value|Binary").
''' </summary>
Public Class frmEditList

    Public Mode1 As Integer

    Private Sub frmEditList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = If(Mode1 = 1, "Black list", "White list")
        Dim d As Dictionary(Of String, CompareMethod) = If(Mode1 = 1, EESettings.VerifierBlackList, EESettings.VerifierWhiteList)
        Dim sb As New System.Text.StringBuilder
        If d IsNot Nothing Then
            For Each kv In d
                sb.Append(kv.Key)
                If kv.Value = CompareMethod.Binary Then sb.Append("|Binary")
                sb.Append(vbCrLf)
            Next
        End If
        txtList.Text = sb.ToString()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Mode1 = 1 Then
            EESettings.VerifierBlackList = GetDict(txtList.Text)
        Else
            EESettings.VerifierWhiteList = GetDict(txtList.Text)
        End If
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
