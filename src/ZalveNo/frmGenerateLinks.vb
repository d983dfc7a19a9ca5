Namespace ZalveNo
''' <summary>
''' Builds a run of URLs from a pattern, replacing {N} by each number from numFrom to numTo in
''' steps of numStep, and appends them to the URL list of frmSearchByList.
''' </summary>
Public Class frmGenerateLinks

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim sPattern As String = Trim(txtPattern.Text)
        If sPattern = "" OrElse InStr(sPattern, "{N}") = 0 Then
            MsgBox("The pattern must contain {N}.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim sb As New System.Text.StringBuilder
        Dim n As Long = CLng(numFrom.Value)
        Do While n <= numTo.Value
            sb.Append(Replace(sPattern, "{N}", CStr(n))).Append(vbCrLf)
            n += CLng(numStep.Value)
        Loop
        Dim txt As String = frmSearchByList.txtListURL.Text
        If txt <> "" AndAlso Not txt.EndsWith(vbCrLf) Then txt &= vbCrLf
        frmSearchByList.txtListURL.Text = txt & sb.ToString()
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
