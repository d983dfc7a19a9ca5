Namespace ZalveNo
Public Class frmTWExtractSettings
    ''' <summary>
    ''' Restores the last run's choices from EESettings and puts localized text on the controls. The
    ''' two depth items must be added before SelectedIndex is set, because the saved index has to be
    ''' 0 or 1.
    ''' </summary>
    Private Sub frmTWExtractSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = LCL(334)
        Label1.Text = LCL(335)
        cmbDepth.Items.Clear()
        cmbDepth.Items.Add(LCL(336))
        cmbDepth.Items.Add(LCL(337))
        Label6.Text = LCL(338)
        label8.Text = LCL(339)

        ' Setting the index raises SelectedIndexChanged, which writes 0 or 1 into txtDepth. The
        ' saved depth is therefore assigned on the next line so that it overwrites this.
        cmbDepth.SelectedIndex = EESettings.TWLastCombo
        txtDepth.Text = EESettings.TWMaxDepth
        txtMaximumURLs.Text = EESettings.TWMaxURLs
        chkFollowExternal.Text = LCL(403)
        chkCollectPersonalInfo.Text = LCL(404)
        ' A True value raises CheckedChanged, which enables the dependent controls. A False value
        ' raises no event, so they keep their disabled state from the designer.
        chkFollowExternal.Checked = EESettings.TWExternal
        chkCollectPersonalInfo.Checked = EESettings.TWCollectUiD
        ' Only 1 selects About-only links; any other stored value falls back to following any
        ' external URL.
        If EESettings.TWFollowMethod = 1 Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If
        RadioButton1.Text = LCL(411)
        RadioButton2.Text = LCL(412)


    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub frmTWExtractSettings_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Dispose()
    End Sub

    Private Sub Cancel_Click_1(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub chkFollowExternal_CheckedChanged(sender As Object, e As EventArgs) Handles chkFollowExternal.CheckedChanged
        If chkFollowExternal.Checked Then
            cmbDepth.Enabled = True
            txtDepth.Enabled = (cmbDepth.SelectedIndex <> 0)
            txtMaximumURLs.Enabled = True
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
        Else
            cmbDepth.Enabled = False
            txtDepth.Enabled = False
            txtMaximumURLs.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Index 0 fixes the depth at 0 and locks the box. Index 1 unlocks it and seeds 1 as an
    ''' editable starting value.
    ''' </summary>
    Private Sub cmbDepth_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmbDepth.SelectedIndexChanged
        Select Case cmbDepth.SelectedIndex
            Case 0
                txtDepth.Enabled = False
                txtDepth.Text = 0
            Case 1
                txtDepth.Enabled = True
                txtDepth.Text = 1
        End Select
    End Sub

    ''' <summary>
    ''' DoEvents lets the wait window paint before the work starts. The dialog closes only when
    ''' DoExtraction returns True; otherwise it stays open with its values.
    ''' </summary>
    Private Async Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click

        frmExcelWait.Show()
        System.Windows.Forms.Application.DoEvents()
        EESettings.TWLastCombo = cmbDepth.SelectedIndex
        EESettings.TWMaxDepth = txtDepth.Text
        EESettings.TWMaxURLs = txtMaximumURLs.Text
        EESettings.TWExternal = chkFollowExternal.Checked
        EESettings.TWCollectUiD = chkCollectPersonalInfo.Checked
        If RadioButton1.Checked Then
            EESettings.TWFollowMethod = 0
        Else
            EESettings.TWFollowMethod = 1
        End If

        PrepareTwitter()

        Dim xRules As New _GlobalRules
        If chkFollowExternal.Checked Then
            ' Val reads leading digits and gives 0 for non-numeric text, e.g. "12abc" gives 12 and
            ' "abc" gives 0.
            xRules.MaxDepth = Val(txtDepth.Text)
            xRules.MaxLinks = Val(txtMaximumURLs.Text)
            If RadioButton2.Checked Then
                xRules.TWFollowAboutURLs = True
            End If
        Else
            ' With external following off, MaxDepth and MaxLinks are left unset.
            xRules.DisableExternal = True
        End If
        If chkCollectPersonalInfo.Checked Then
            xRules.TWCollectUIDs = True
        End If

        Dim bResult As Boolean = Await frmTwitter.DoExtraction(xRules)
        frmExcelWait.Close()
        If bResult Then
            Me.Close()
        End If

    End Sub
End Class
End Namespace
