Namespace ZalveNo
''' <summary>
''' Start-up window shown by Main before the main window. Timer1 closes it after 1.5 seconds, which
''' ends its message loop so that Main can run frmMain.
''' </summary>
Public Class Splash

    Private Sub Splash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & Application.ProductVersion
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Close()
    End Sub

End Class
End Namespace
