Namespace ZalveNo
''' <summary>
''' The Facebook window. The built-in browser it was made for is not part of this version: the
''' address bar shows the page a search would open, and the toolbar opens the search, extraction
''' and graph-search dialogs. Timer1 and Timer2 were the page polls of the browser; with no page
''' to poll they switch themselves off.
''' </summary>
Public Class frmFacebook

    Public FaceBookStopButton As Boolean
    Public NowSearching As Boolean

    Private Sub frmFacebook_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Facebook"
        If ToolStrip1.Items.Count = 0 Then
            ToolStrip1.Items.Add("Search", Nothing, Sub() ShowOwned(frmFBSearch))
            ToolStrip1.Items.Add("Extract", Nothing, Sub() ShowOwned(frmFBExtractSettings))
            ToolStrip1.Items.Add("Graph search", Nothing, Sub() ShowOwned(frmFacebook2))
            ToolStrip1.Items.Add("Stop", Nothing, Sub() FaceBookStopButton = True)
        End If
    End Sub

    Private Sub ShowOwned(ByVal f As Form)
        f.Visible = False
        f.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Shows sURL in the address bar and notes it in the log.
    ''' </summary>
    Public Sub GotoURLFB(ByVal sURL As String)
        If InvokeRequired Then
            Invoke(New Action(Of String)(AddressOf GotoURLFB), sURL)
            Exit Sub
        End If
        txtAddress.Text = sURL
        txtLog.AppendText(sURL & vbCrLf)
    End Sub

    ''' <summary>
    ''' Extraction of the open page. Without the browser there is no page, so nothing is
    ''' extracted and the caller keeps its dialog open.
    ''' </summary>
    Public Async Function DoExtraction(ByVal NewSearch As Boolean, ByVal OnlyWithEmail As Boolean, ByVal OnlyWithPhone As Boolean) As Task(Of Boolean)
        Await Task.Yield()
        txtLog.AppendText("Extraction needs the built-in browser, which is not part of this version." & vbCrLf)
        Return False
    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
    End Sub

End Class
End Namespace
