Imports System.ComponentModel

Namespace ZalveNo
''' <summary>
''' Takes domains typed one per line and queues each non-empty line with frmMain.AddNewDomain, after
''' closing frmNew2 and calling ClearALL(True). Every domain gets the same _GlobalRules: depth and
''' link limits of -1, no same-domain restriction, and a WhoisMode taken from the mode list. Load
''' must add both list entries before it sets SelectedIndex. Closing writes the chosen index back to
''' EESettings.WhoisCheckerMode, so the next Load shows the same mode.
''' </summary>
Public Class frmDomainChecker

    Private Sub frmDomainChecker_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        EESettings.WhoisCheckerMode = cmbCheckMode.SelectedIndex
        MyBase.Dispose()

    End Sub

    Private Sub frmDomainChecker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PictureBox1.Image = ImageList1.Images.Item(0)
        Me.Text = LCL(354)
        Label4.Text = LCL(354)
        Label1.Text = LCL(355)
        Verify.Text = LCL(356)

        ' Fill
        cmbCheckMode.Items.Add("Accurate Mode")
        cmbCheckMode.Items.Add("Fast Mode")

        ' A stored -1 becomes 0, which selects the first entry.
        If EESettings.WhoisCheckerMode = -1 Then EESettings.WhoisCheckerMode = 0


        cmbCheckMode.SelectedIndex = EESettings.WhoisCheckerMode

    End Sub

    Private Sub Verify_Click(sender As Object, e As EventArgs) Handles Verify.Click

        If TextBox1.Text <> "" Then

            frmNew2.Close()

            ClearALL(True)

            ' Text is split on CR LF, LF or CR, so each line is one element.
            Dim Lines() As String = Split(Replace(Replace(TextBox1.Text, vbCrLf, vbLf), vbCr, vbLf), vbLf)

            Dim NewRules As _GlobalRules

            NewRules.MaxDepth = -1
            NewRules.MaxLinks = -1
            NewRules.MustBeFromDomain = False
            NewRules.MustBeFromDomainText = ""


            ' Any index other than 0 gives WhoisMode 1.
            If cmbCheckMode.SelectedIndex = 0 Then
                NewRules.WhoisMode = 0
            Else
                NewRules.WhoisMode = 1
            End If

            For A As Integer = 0 To UBound(Lines)
                If Lines(A) <> "" Then
                    frmMain.AddNewDomain(Lines(A), NewRules)
                End If
            Next

            frmMain.tabControl1.SelectTab(1)

            Me.Close()

        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Process.Start("https://video.example/whois-tutorial")

    End Sub

End Class
End Namespace
