Imports common

Namespace Launcher
''' <summary>
''' Borderless topmost splash running on its own thread; it polls the shared loading status on a
''' timer rather than being called into from Main.
''' </summary>
Public Class frmSplash
    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Telerik DPI scaling is off, so the size is scaled here: at 144 DPI a 206 by 129 form
        ' becomes 297 by 186.
        Width = Width * GetScalingFactor(Me)
        Height = Height * GetScalingFactor(Me)
    End Sub

    ''' <summary>
    ''' Every 300 ms; the attempt number is appended from the second attempt on, so the third
    ''' activation try shows the activation text followed by 3.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If LoadingStatus IsNot Nothing Then
            Select Case LoadingStatus.Status
                Case LoadingStatusEnum.Starting
                    lblStatus.Text = Translations.GetText("Starting_", -1)
                Case LoadingStatusEnum.Activation
                    If LoadingStatus.ActivationAttempt = 1 Then
                        lblStatus.Text = Translations.GetText("Activation_", -1)
                    Else
                        lblStatus.Text = Translations.GetText("Activation_", -1) & LoadingStatus.ActivationAttempt
                    End If
                Case LoadingStatusEnum.LoadLicenses
                    If LoadingStatus.LoadLicensesAttempt = 1 Then
                        lblStatus.Text = Translations.GetText("LoadingLicenses_", -1)
                    Else
                        lblStatus.Text = Translations.GetText("LoadingLicenses_", -1) & LoadingStatus.LoadLicensesAttempt
                    End If
                Case LoadingStatusEnum.LoadingForm
                    lblStatus.Text = Translations.GetText("Starting_", -1)
            End Select
        End If


        ' Once the main window has finished loading, the splash disposes itself and, on the main
        ' window's thread, briefly sets it topmost so it comes to the front above other windows.
        If frmMainInstance IsNot Nothing AndAlso frmMainInstance.LoadingForm = False Then
            Dispose()
            frmMainInstance.BeginInvoke(Sub()
                                            Console.WriteLine("starting frmMain")
                                            frmMainInstance.TopMost = True
                                            frmMainInstance.Activate()
                                            frmMainInstance.TopMost = False
                                        End Sub)
        End If
    End Sub

    ''' <summary>
    ''' Index of the next icon, cycling 0, 1, 2.
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' Every 200 ms shows the next of three tool icons, wrapping back to the first after the third.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Select Case i
            Case 0
                PictureBox1.Image = My.Resources.email_extractor_64
            Case 1
                PictureBox1.Image = My.Resources.email_verifier_64
            Case 2
                PictureBox1.Image = My.Resources.email_sender_64
        End Select
        i += 1
        If i >= 3 Then i = 0
    End Sub
End Class
End Namespace
