Namespace ZalveNo
Public Class frmYelp

    ''' <summary>
    ''' Rebuilds the recent keyword and city histories, starts the search through frmMain with the
    ''' entered settings, then saves the field values so the next Load can restore them.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        frmNew2.Close()
        frmMain.TimerTOQ.Enabled = True

        ' Fresh lists replace the old histories, so only the entries rebuilt below survive.
        EESettings.YelpLastKeyword = New List(Of String)
        EESettings.YelpLastCity = New List(Of String)

        Dim a As Long
        Dim MaxA As Long
        MaxA = cmbKeys.Items.Count
        If MaxA > 14 Then MaxA = 14

        ' Dt holds the typed keyword first, then each list item not already stored; UBound(Dt)
        ' equals the count of filled slots, and the last slot is a spare. Example: text "pizza"
        ' with items {"pizza","sushi"} gives MaxA 2; "pizza" matches Dt(0) and is skipped, "sushi"
        ' fills Dt(1), UBound becomes 2, and pizza, sushi are saved.
        Dim Dt(1) As String
        Dt(0) = cmbKeys.Text
        Dim aa As Long
        For a = 0 To cmbKeys.Items.Count - 1
            For aa = 0 To UBound(Dt) - 1
                If cmbKeys.Items(a).ToString = Dt(aa) Then
                    GoTo Skip
                End If
            Next aa
            Dt(UBound(Dt)) = cmbKeys.Items(a).ToString
            ReDim Preserve Dt(UBound(Dt) + 1)
Skip:
            ' Stops once the filled count exceeds MaxA, so at most MaxA + 1 entries are kept,
            ' which is 15 when the list has 14 or more items.
            If UBound(Dt) > MaxA Then Exit For
        Next a

        ' An empty typed text is still stored at position 0; Load leaves empty entries out of the
        ' list.
        For a = 0 To UBound(Dt) - 1
            EESettings.YelpLastKeyword.Add(Dt(a))
        Next a


        MaxA = cmbCity.Items.Count
        If MaxA > 14 Then MaxA = 14

        ' Cities get the same duplicate check and cap as keywords.
        Dim Dt2(1) As String
        Dt2(0) = cmbCity.Text
        For a = 0 To cmbCity.Items.Count - 1
            For aa = 0 To UBound(Dt2) - 1
                If cmbCity.Items(a).ToString = Dt2(aa) Then
                    GoTo Skip2
                End If
            Next aa
            Dt2(UBound(Dt2)) = cmbCity.Items(a).ToString
            ReDim Preserve Dt2(UBound(Dt2) + 1)
Skip2:
            If UBound(Dt2) > MaxA Then Exit For
        Next a

        For a = 0 To UBound(Dt2) - 1
            EESettings.YelpLastCity.Add(Dt2(a))
        Next a


        frmMain.FirstEmailFound = False
        Dim GRules As New _GlobalRules

        ' Val yields 0 for non-numeric text, so a blank field becomes 0.
        GRules.MaxDepth = Val(txtDepth.Text)
        GRules.MaxLinks = Val(txtMaximumURLs.Text)

        ' SelectedIndex lines up with positions in EESettings.Yelp because Load fills cmbRegion in
        ' that order; it is -1 when nothing is selected.
        frmMain.StartYelp(cmbKeys.Text, cmbRegion.SelectedIndex, cmbCity.Text, GRules)
        EESettings.LastTexts.YelpKeywords = cmbKeys.Text
        EESettings.LastTexts.YelpRegion = cmbRegion.Text
        EESettings.LastTexts.YelpCity = cmbCity.Text

        EESettings.YPLastCombo = cmbDepth.SelectedIndex
        EESettings.YPMAXDepth = CInt(Val(txtDepth.Text))
        EESettings.YPMaxURLs = CInt(Val(txtMaximumURLs.Text))

        frmMain.tabControl1.SelectTab(1)

        Me.Close()
    End Sub

    Private Sub frmYelp_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = ImageList1.Images(0)

        cmbRegion.Items.Clear()
        For a = 0 To EESettings.Yelp.Count - 1
            cmbRegion.Items.Add(EESettings.Yelp.Item(a).Name.ToString)
        Next a

        cmbKeys.Items.Clear()
        For a = 0 To EESettings.YelpLastKeyword.Count - 1
            If EESettings.YelpLastKeyword.Item(a) <> "" Then cmbKeys.Items.Add(EESettings.YelpLastKeyword.Item(a))
        Next a

        cmbCity.Items.Clear()
        For a = 0 To EESettings.YelpLastCity.Count - 1
            If EESettings.YelpLastCity.Item(a) <> "" Then cmbCity.Items.Add(EESettings.YelpLastCity.Item(a))
        Next a

        Me.Text = LCL(138)
        Label4.Text = LCL(138)
        Label1.Text = LCL(139)
        Label2.Text = LCL(140)
        Label3.Text = LCL(141)


        Cancel.Text = LCL(28)
        cmbKeys.Text = EESettings.LastTexts.YelpKeywords
        ' cmbRegion is a DropDownList, so this selects the saved region only if its name is still
        ' in the list.
        cmbRegion.Text = EESettings.LastTexts.YelpRegion
        cmbCity.Text = EESettings.LastTexts.YelpCity

        Label7.Text = LCL(335)
        cmbDepth.Items.Clear()
        cmbDepth.Items.Add(LCL(336))
        cmbDepth.Items.Add(LCL(337))
        Label6.Text = LCL(338)
        label8.Text = LCL(339)

        ' Setting the index raises cmbDepth_SelectedIndexChanged, which overwrites txtDepth with 0
        ' or 1, so the saved depth has to be written after this line.
        cmbDepth.SelectedIndex = EESettings.YPLastCombo
        txtDepth.Text = EESettings.YPMAXDepth
        txtMaximumURLs.Text = EESettings.YPMaxURLs

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmYelp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Dispose()
    End Sub

    Private Sub cmbDepth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDepth.SelectedIndexChanged
        ' Index 0 locks the depth field at 0; index 1 unlocks it with 1 as the starting value. Any
        ' other index leaves the field unchanged.
        Select Case cmbDepth.SelectedIndex
            Case 0
                txtDepth.Enabled = False
                txtDepth.Text = 0

            Case 1
                txtDepth.Enabled = True
                txtDepth.Text = 1

        End Select
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://vendor.example/help/yelp.htm")
    End Sub
End Class
End Namespace
