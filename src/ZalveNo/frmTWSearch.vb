Namespace ZalveNo
Public Class frmTWSearch
    ''' <summary>
    ''' Fills the country and state lists from the settings and the city and job-title boxes from
    ''' the remembered history, skipping empty entries, then sets localized captions and restores
    ''' the last entries; for the drop-down-list country and state boxes, setting Text selects the
    ''' matching item.
    ''' </summary>
    Private Sub frmTWSearch_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As Integer

        PictureBox1.Image = ImageList1.Images(0)

        cmbCountry.Items.Clear()
        For i = 0 To EESettings.Countries.Count - 1
            If EESettings.Countries(i).Name <> "" Then cmbCountry.Items.Add(EESettings.Countries(i).Name)
        Next
        cmbState.Items.Clear()
        For i = 0 To EESettings.States.Count - 1
            If EESettings.States(i).Name <> "" Then cmbState.Items.Add(EESettings.States(i).Name)
        Next
        cmbCity.Items.Clear()
        For i = 0 To EESettings.TWLastCity.Count - 1
            If EESettings.TWLastCity(i) <> "" Then cmbCity.Items.Add(EESettings.TWLastCity(i))
        Next
        cmbRole.Items.Clear()
        For i = 0 To EESettings.TWLastRole.Count - 1
            If EESettings.TWLastRole(i) <> "" Then cmbRole.Items.Add(EESettings.TWLastRole(i))
        Next

        Text = LCL(119) 'Поиск людей в Twitter
        Label4.Text = LCL(119) 'Поиск людей в Twitter
        Label2.Text = LCL(22)
        Label3.Text = LCL(23)
        Label5.Text = LCL(24)
        Label7.Text = LCL(26)

        Cancel.Text = LCL(28)

        cmbCountry.Text = EESettings.LastTexts.TwitterCountry
        cmbState.Text = EESettings.LastTexts.TwitterState
        cmbCity.Text = EESettings.LastTexts.TwitterCity
        cmbRole.Text = EESettings.LastTexts.TwitterJob
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Dim Country As String, i As Long, j As Long, tempCountry() As String
        ' With no job title nothing is started and the dialog stays open.
        If cmbRole.Text = "" Then
            Exit Sub
        End If
        EESettings.TWLastCity = New List(Of String)
        EESettings.TWLastRole = New List(Of String)

        Dim TotalPages As Long

        ' Builds the city history with the typed text first, then up to 14 earlier items, skipping
        ' duplicates; the last array slot is always empty and gets the next new item, so UBound
        ' equals the number of filled entries.
        TotalPages = cmbCity.Items.Count
        If TotalPages > 14 Then TotalPages = 14
        ReDim tempCountry(1)
        tempCountry(0) = cmbCity.Text
        For i = 0 To cmbCity.Items.Count - 1
            For j = 0 To UBound(tempCountry) - 1
                ' Only filled entries, 0 to UBound-1, are compared, so the typed text and earlier
                ' items are never added twice.
                If cmbCity.Items(i).ToString = tempCountry(j) Then GoTo Pom_Skip81
            Next
            tempCountry(UBound(tempCountry)) = cmbCity.Items(i).ToString
            ReDim Preserve tempCountry(UBound(tempCountry) + 1)
Pom_Skip81:
            ' The loop stops once UBound passes the cap, so at most 15 entries are kept. Example:
            ' items A, B, C with B typed gives B, A, C.
            If UBound(tempCountry) > TotalPages Then Exit For
        Next
        For i = 0 To UBound(tempCountry) - 1
            EESettings.TWLastCity.Add(tempCountry(i))
        Next

        ' Same procedure for job titles: the typed title moves to the front and the list is capped
        ' at 15 entries.
        TotalPages = cmbRole.Items.Count
        If TotalPages > 14 Then TotalPages = 14
        ReDim tempCountry(1)
        tempCountry(0) = cmbRole.Text
        For i = 0 To cmbRole.Items.Count - 1
            For j = 0 To UBound(tempCountry) - 1
                If cmbRole.Items(i).ToString = tempCountry(j) Then GoTo Pom_Skip82
            Next
            tempCountry(UBound(tempCountry)) = cmbRole.Items(i).ToString
            ReDim Preserve tempCountry(UBound(tempCountry) + 1)
Pom_Skip82:
            If UBound(tempCountry) > TotalPages Then Exit For
        Next
        For i = 0 To UBound(tempCountry) - 1
            EESettings.TWLastRole.Add(tempCountry(i))
        Next

        ' The place passed on is the state when the state box is shown and filled; otherwise it is
        ' the country.
        If cmbState.Visible Then
            Country = cmbState.Text
            If Country = "" Then Country = cmbCountry.Text
        Else
            Country = cmbCountry.Text
        End If
        ' PrepareTwitter runs before StartTW receives the place, city and job title, and the
        ' timers on frmTwitter are enabled only after the search starts.
        PrepareTwitter()
        frmMain.StartTW(Country, cmbCity.Text, cmbRole.Text)
        frmTwitter.Timer1.Enabled = True
        frmTwitter.Timer2.Enabled = True
        ' The entries are saved as they stand, so the next opening restores them.
        EESettings.LastTexts.TwitterCountry = cmbCountry.Text
        EESettings.LastTexts.TwitterState = cmbState.Text
        EESettings.LastTexts.TwitterCity = cmbCity.Text
        EESettings.LastTexts.TwitterJob = cmbRole.Text

        Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' The form is disposed whenever it closes, whether by OK or Cancel.
    ''' </summary>
    Private Sub frmTWSearch_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dispose()
    End Sub

    Private Sub cmbCity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCity.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs every 300 ms and shows the state box and its label only while United States is the
    ''' selected country; with no country selected the visibility stays as it is.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If cmbCountry.SelectedIndex <> -1 Then
            Try
                If cmbCountry.Text = "United States" Then
                    cmbState.Visible = True
                    Label3.Visible = True
                Else
                    cmbState.Visible = False
                    Label3.Visible = False
                End If
            Catch
            End Try
        End If
    End Sub
End Class
End Namespace
