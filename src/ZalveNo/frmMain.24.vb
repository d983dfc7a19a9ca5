Namespace ZalveNo
Partial Public Class frmMain

    ''' <summary>
    ''' Search > Whois search: the domain checker, which queues each typed domain as a whois job.
    ''' </summary>
    Private Sub WhoisSearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WhoisSearchToolStripMenuItem.Click
        frmDomainChecker.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Search > Semi-automatic mode: the manual parser beside the main window.
    ''' </summary>
    Private Sub SemiAutomaticModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SemiAutomaticModeToolStripMenuItem.Click
        MenuManualMode()
    End Sub

End Class
End Namespace
