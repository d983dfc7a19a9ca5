Imports System.ComponentModel

Namespace ZalveNo
''' <summary>
''' Dialog that starts one of three searches: keyword, detailed filters or group. Load fills the
''' combos from EESettings and restores the last entries. OK_Click saves the recent entries, hands
''' the search to frmMain or frmFacebook, then closes. Timer1_Tick shows or hides the state row to
''' match the chosen country.
''' </summary>
Public Class frmFBSearch
    Private Sub frmFBSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' All visible texts come from LCL by index and replace the designer texts.
        Me.Text = LCL(12)

        Label4.Text = LCL(18)
        Label1.Text = LCL(21)
        Label2.Text = LCL(22)
        Label3.Text = LCL(23)
        Label5.Text = LCL(24)
        Label6.Text = LCL(25)
        Label7.Text = LCL(26)
        Label8.Text = LCL(27)

        Cancel.Text = LCL(28)

        PictureBox1.Image = ImageList1.Images(0)

        ' The order of these three items matters: OK_Click maps SelectedIndex 0, 1 and 2 to the
        ' path segments "males/str/", "females/str/" and "str/".
        cmbSex.Items.Clear()
        cmbSex.Items.Add(LCL(19))
        cmbSex.Items.Add(LCL(20))
        cmbSex.Items.Add(LCL(322))
        cmbSex.SelectedIndex = 0

        ' Entries with an empty Name are skipped. OK_Click later reads the language code from
        ' EESettings.Languages using cmbLanguage.SelectedIndex, so the combo's order must match
        ' that list.
        Dim i As Long
        cmbCountry.Items.Clear()
        For i = 0 To EESettings.Countries.Count - 1
            If EESettings.Countries.Item(i).Name <> "" Then
                cmbCountry.Items.Add(EESettings.Countries.Item(i).Name)
            End If
        Next

        cmbState.Items.Clear()
        For i = 0 To EESettings.States.Count - 1
            If EESettings.States.Item(i).Name <> "" Then
                cmbState.Items.Add(EESettings.States.Item(i).Name)
            End If
        Next

        cmbLanguage.Items.Clear()
        For i = 0 To EESettings.Languages.Count - 1
            If EESettings.Languages.Item(i).Name <> "" Then
                cmbLanguage.Items.Add(EESettings.Languages.Item(i).Name)
            End If
        Next

        ' City, role and interest are free-text combos. Their items are the history lists that
        ' OK_Click rebuilds from the entered text plus the earlier items.
        cmbCity.Items.Clear()
        For i = 0 To EESettings.FBLastCity.Count - 1
            If EESettings.FBLastCity.Item(i) <> "" Then
                cmbCity.Items.Add(EESettings.FBLastCity.Item(i))
            End If
        Next

        cmbRole.Items.Clear()
        For i = 0 To EESettings.FBLastRole.Count - 1
            If EESettings.FBLastRole.Item(i) <> "" Then
                cmbRole.Items.Add(EESettings.FBLastRole.Item(i))
            End If
        Next

        cmbInteres.Items.Clear()
        For i = 0 To EESettings.FBLastInteres.Count - 1
            If EESettings.FBLastInteres.Item(i) <> "" Then
                cmbInteres.Items.Add(EESettings.FBLastInteres.Item(i))
            End If
        Next

        ' The order of these six items must match the Select Case in OK_Click, where index 0 to 5
        ' chooses the search URL template.
        cmbKeywordType.Items.Clear()
        cmbKeywordType.Items.Add(LCL(341))
        cmbKeywordType.Items.Add(LCL(342))
        cmbKeywordType.Items.Add(LCL(343))
        cmbKeywordType.Items.Add(LCL(344))
        cmbKeywordType.Items.Add(LCL(345))
        cmbKeywordType.Items.Add(LCL(346))
        Label9.Text = LCL(349)
        Label10.Text = LCL(350)

        ' Restores the texts saved at the end of the detailed branch of OK_Click. A saved sex text
        ' that leaves no item selected is caught by the check further down, which falls back to
        ' the third entry.
        cmbSex.Text = EESettings.LastTexts.FacebookSex
        cmbCountry.Text = EESettings.LastTexts.FacebookCountry
        cmbState.Text = EESettings.LastTexts.FacebookState
        cmbCity.Text = EESettings.LastTexts.FacebookCity
        cmbInteres.Text = EESettings.LastTexts.FacebookInterest
        cmbRole.Text = EESettings.LastTexts.FacebookJob
        cmbLanguage.Text = EESettings.LastTexts.FacebookLanguage

        ' FBLastSearchType must be -1 or a valid index from 0 to 5. Any other value makes ComboBox
        ' throw an ArgumentOutOfRangeException.
        cmbKeywordType.SelectedIndex = EESettings.FBLastSearchType
        txtSearchString.Text = EESettings.FBKeywordText


        ' This choice is overridden just below by FBLastMode, which decides the final mode: 1 is
        ' detailed, 2 is group, anything else is keyword. Each assignment fires the radio
        ' handlers, which update the enabled controls.
        If EESettings.FBLastGroup = 0 Then
            RadioKeyword.Checked = True
        Else
            RadioDetailed.Checked = True
        End If
        RadioKeyword.Text = LCL(347)
        RadioDetailed.Text = LCL(348)

        If cmbSex.SelectedIndex = -1 Then
            cmbSex.SelectedIndex = 2
        End If
        If EESettings.FBLastMode = 1 Then
            RadioDetailed.Checked = True
            RadioKeyword.Checked = False
        Else
            RadioDetailed.Checked = False
            RadioKeyword.Checked = True
        End If
        ' Checking RadioGroup after the else branch checked RadioKeyword works because
        ' RadioGroup_CheckedChanged unchecks the other two radios.
        If EESettings.FBLastMode = 2 Then
            RadioGroup.Checked = True
        End If
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The radio handlers keep at most one radio checked, so normally only one of the three
    ''' branches below does any work. Every path except an empty keyword ends with Close.
    ''' </summary>
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        If RadioDetailed.Checked = True Then ' got to details
            ' enum town, interes, job, lang
            Dim i As Long
            Dim j As Long
            Dim n As Long
            Dim s1() As String
            Dim s2() As String
            Dim s3() As String
            ' The three history lists are replaced, not appended to. Each is rebuilt with the
            ' current text first, followed by the combo's earlier items without repeats.
            EESettings.FBLastCity = New List(Of String)
            EESettings.FBLastRole = New List(Of String)
            EESettings.FBLastInteres = New List(Of String)

            'city
            n = cmbCity.Items.Count
            If n > 14 Then
                n = 14
            End If
            ' s1(UBound(s1)) is always the next free slot, and the used entries are 0 to UBound-1.
            ' The loop stops once UBound passes n, where n is the item count capped at 14, so at
            ' most 15 entries are kept. Example: text "Paris" with items Rome, Paris, Oslo gives
            ' n=3 and stores Paris, Rome, Oslo. The second "Paris" jumps to Contin1 because it
            ' matches s1(0). An empty text is stored too, and Load skips it later.
            ReDim s1(1)
            s1(0) = cmbCity.Text
            For i = 0 To cmbCity.Items.Count - 1
                For j = 0 To UBound(s1) - 1
                    If cmbCity.Items(i).ToString = s1(j) Then
                        GoTo Contin1
                    End If
                Next
                s1(UBound(s1)) = cmbCity.Items(i).ToString
                ReDim Preserve s1((UBound(s1) + 1))
Contin1:
                If UBound(s1) > n Then
                    Exit For
                End If
            Next
            For i = 0 To UBound(s1) - 1
                EESettings.FBLastCity.Add(s1(i))
            Next

            'role
            n = cmbRole.Items.Count
            If n > 14 Then
                n = 14
            End If
            ' Same rebuild as for the city list, with s2 and the role combo.
            ReDim s2(1)
            s2(0) = cmbRole.Text
            For i = 0 To cmbRole.Items.Count - 1
                For j = 0 To UBound(s2) - 1
                    If cmbRole.Items(i).ToString = s2(j) Then
                        GoTo Contin2
                    End If
                Next
                s2(UBound(s2)) = cmbRole.Items(i).ToString
                ReDim Preserve s2((UBound(s2) + 1))
Contin2:
                If UBound(s2) > n Then
                    Exit For
                End If
            Next
            For i = 0 To UBound(s2) - 1
                EESettings.FBLastRole.Add(s2(i))
            Next


            'interes
            n = cmbInteres.Items.Count
            If n > 14 Then
                n = 14
            End If
            ' Same rebuild as for the city list, with s3 and the interest combo.
            ReDim s3(1)
            s3(0) = cmbInteres.Text
            For i = 0 To cmbInteres.Items.Count - 1
                For j = 0 To UBound(s3) - 1
                    If cmbInteres.Items(i).ToString = s3(j) Then
                        GoTo Contin3
                    End If
                Next
                s3(UBound(s3)) = cmbInteres.Items(i).ToString
                ReDim Preserve s3((UBound(s3) + 1))
Contin3:
                If UBound(s3) > n Then
                    Exit For
                End If
            Next
            For i = 0 To UBound(s3) - 1
                EESettings.FBLastInteres.Add(s3(i))
            Next


            ' Cleared before every detailed search starts.
            frmMain.FirstEmailFound = False
            Dim egg As String = ""
            Dim st As String = ""
            ' Example: SelectedIndex 1 passes "females/str/". If the index is -1, egg stays empty.
            Select Case cmbSex.SelectedIndex
                Case 0
                    egg = "males/str/"
                Case 1
                    egg = "females/str/"
                Case 2
                    egg = "str/"
            End Select
            ' Timer1_Tick makes cmbState visible only when the country is "United States". In that
            ' case the state replaces the country as the location value.
            If cmbState.Visible = True Then
                st = cmbState.Text
            Else
                st = cmbCountry.Text
            End If
            PrepareFacebook()
            ' If no language is selected, the first one is used. The combo index then picks the
            ' Code passed to frmMain.StartFB.
            If cmbLanguage.SelectedIndex = -1 Then
                cmbLanguage.SelectedIndex = 0
            End If
            frmMain.StartFB(egg, st, cmbCity.Text, cmbInteres.Text, cmbRole.Text, EESettings.Languages.Item(cmbLanguage.SelectedIndex).Code)

            ' All three branches enable both frmFacebook timers after starting the navigation.
            frmFacebook.Timer2.Enabled = True
            frmFacebook.Timer1.Enabled = True

            ' These saved texts are what frmFBSearch_Load restores the next time the dialog opens.
            EESettings.LastTexts.FacebookSex = cmbSex.Text
            EESettings.LastTexts.FacebookCountry = cmbCountry.Text
            EESettings.LastTexts.FacebookState = cmbState.Text
            EESettings.LastTexts.FacebookCity = cmbCity.Text
            EESettings.LastTexts.FacebookInterest = cmbInteres.Text
            EESettings.LastTexts.FacebookJob = cmbRole.Text
            EESettings.LastTexts.FacebookLanguage = cmbLanguage.Text

            EESettings.FBLastMode = 1
        End If

        If RadioKeyword.Checked = True Then
            ' An empty keyword or no chosen search type returns without closing the dialog and
            ' without saving anything.
            If txtSearchString.Text = "" Or cmbKeywordType.SelectedIndex = -1 Then
                Exit Sub
            End If
            Dim searchUrl As String = ""
            ' Each template holds a {KEY} placeholder. If SelectedIndex is -1, searchUrl stays
            ' empty.
            Select Case cmbKeywordType.SelectedIndex
                Case 0
                    searchUrl = "https://www.facebook.com/search/str/{KEY}/stories-keyword/stories-public"
                Case 1
                    searchUrl = "https://www.facebook.com/search/people/?q={KEY}"
                Case 2
                    searchUrl = "https://www.facebook.com/search/pages/?q={KEY}"
                Case 3
                    searchUrl = "https://www.facebook.com/search/str/{KEY}/keywords_places/"
                Case 4
                    searchUrl = "https://www.facebook.com/search/groups/?q={KEY}"
                Case 5
                    searchUrl = "https://www.facebook.com/search/events/?q={KEY}"
            End Select
            searchUrl = Replace(searchUrl, "{KEY}", Uri.EscapeDataString(txtSearchString.Text))
            PrepareFacebook()
            frmMain.StartFBKeywordSearch(searchUrl)

            frmFacebook.Timer2.Enabled = True
            frmFacebook.Timer1.Enabled = True
            EESettings.FBLastSearchType = cmbKeywordType.SelectedIndex
            EESettings.FBKeywordText = txtSearchString.Text
            ' Load reads FBLastGroup as keyword (0) versus detailed (anything else) before
            ' FBLastMode overrides it.
            If RadioKeyword.Checked Then
                EESettings.FBLastGroup = 0
            End If
            If RadioDetailed.Checked Then
                EESettings.FBLastGroup = 1
            End If
            If RadioGroup.Checked Then
                EESettings.FBLastGroup = 2
            End If
            EESettings.FBLastMode = 0

        End If

        If RadioGroup.Checked Then
            PrepareFacebook()
            If (txtGroups.Text.Contains("https://") Or txtGroups.Text.Contains("http://")) Then
                frmFacebook.GotoURLFB(txtGroups.Text)
            Else
                frmFacebook.GotoURLFB("https://www.facebook.com/groups/" + txtGroups.Text + "/members/")
            End If
            frmFacebook.Timer2.Enabled = True
            frmFacebook.Timer1.Enabled = True
            EESettings.FBLastMode = 2
        End If

        Close()


    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' The form disposes itself while closing, so each use needs a new instance.
    ''' </summary>
    Private Sub frmFBSearch_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs every 300 ms, because the designer enables the timer. It polls the country instead of
    ''' reacting to a selection event. Only the exact text "United States" shows the state row, and
    ''' the first state is then selected if none is. Try/Catch swallows errors, for example
    ''' selecting index 0 in an empty cmbState.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If cmbCountry.SelectedIndex <> -1 Then
            Try
                If cmbCountry.Text = "United States" Then
                    cmbState.Visible = True
                    Label3.Visible = True
                    If cmbState.SelectedIndex = -1 Then
                        cmbState.SelectedIndex = 0
                    End If
                Else
                    cmbState.Visible = False
                    Label3.Visible = False
                End If
            Catch

            End Try

        End If
    End Sub

    Private Sub cmbCountry_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The radios sit in different group boxes, so Windows Forms does not make them exclusive. This
    ''' handler unchecks the others itself. Their handlers then see Checked False and do nothing, so
    ''' the calls do not loop.
    ''' </summary>
    Private Sub RadioDetailed_CheckedChanged(sender As Object, e As EventArgs) Handles RadioDetailed.CheckedChanged
        If Me.RadioDetailed.Checked Then
            Me.RadioKeyword.Checked = False
            Me.RadioGroup.Checked = False
            EnableDisable(1)
        End If
    End Sub

    Private Sub RadioKeyword_CheckedChanged(sender As Object, e As EventArgs) Handles RadioKeyword.CheckedChanged
        If Me.RadioKeyword.Checked Then
            Me.RadioDetailed.Checked = False
            Me.RadioGroup.Checked = False
            EnableDisable(0)
        End If
    End Sub

    Private Sub GroupDetailed_Enter(sender As Object, e As EventArgs) Handles GroupDetailed.Enter

    End Sub

    ''' <summary>
    ''' A click on the group box frame selects that box's search mode.
    ''' </summary>
    Private Sub GroupDetailed_Click(sender As Object, e As EventArgs) Handles GroupDetailed.Click
        RadioDetailed.Checked = True
    End Sub

    Private Sub GroupKeyword_Enter(sender As Object, e As EventArgs) Handles GroupKeyword.Enter

    End Sub

    Private Sub GroupKeyword_Click(sender As Object, e As EventArgs) Handles GroupKeyword.Click
        RadioKeyword.Checked = True
    End Sub

    ''' <summary>
    ''' Mode 0 is keyword, 1 is detailed and 2 is group. Only that mode's inputs are enabled. The
    ''' radios are left enabled so the user can switch modes.
    ''' </summary>
    Private Sub EnableDisable(sTypeSearch As Integer)
        Select Case sTypeSearch
            Case 0
                Me.cmbKeywordType.Enabled = True
                Me.txtSearchString.Enabled = True
                Me.cmbSex.Enabled = False
                Me.cmbCountry.Enabled = False
                Me.cmbCity.Enabled = False
                Me.cmbState.Enabled = False
                Me.cmbInteres.Enabled = False
                Me.cmbRole.Enabled = False
                Me.cmbLanguage.Enabled = False
                Me.txtGroups.Enabled = False
            Case 1
                Me.cmbKeywordType.Enabled = False
                Me.txtSearchString.Enabled = False
                Me.cmbSex.Enabled = True
                Me.cmbCountry.Enabled = True
                Me.cmbCity.Enabled = True
                Me.cmbState.Enabled = True
                Me.cmbInteres.Enabled = True
                Me.cmbRole.Enabled = True
                Me.cmbLanguage.Enabled = True
                Me.txtGroups.Enabled = False
            Case 2
                Me.cmbKeywordType.Enabled = False
                Me.txtSearchString.Enabled = False
                Me.cmbSex.Enabled = False
                Me.cmbCountry.Enabled = False
                Me.cmbCity.Enabled = False
                Me.cmbState.Enabled = False
                Me.cmbInteres.Enabled = False
                Me.cmbRole.Enabled = False
                Me.cmbLanguage.Enabled = False
                Me.txtGroups.Enabled = True

        End Select
    End Sub

    Private Sub cmbCountry_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmbCountry.SelectedIndexChanged

    End Sub

    Private Sub RadioGroup_CheckedChanged(sender As Object, e As EventArgs) Handles RadioGroup.CheckedChanged
        If Me.RadioGroup.Checked Then
            Me.RadioKeyword.Checked = False
            Me.RadioDetailed.Checked = False
            EnableDisable(2)
        End If
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' A click on the group box frame selects group search.
    ''' </summary>
    Private Sub GroupBox1_Click(sender As Object, e As EventArgs) Handles GroupBox1.Click
        RadioGroup.Checked = True
    End Sub
End Class
End Namespace
