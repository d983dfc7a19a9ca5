Namespace ZalveNo
''' <summary>
''' Asks for keywords and searches them on the engines of the chosen country
''' (StartAllSESearchbyCountry). The country list and its engines come from the search_country
''' patterns (EESettings.SE); only the checked engines run. numDepth is how deep links of the
''' result pages are followed.
''' </summary>
Public Class frmSESearch

    Private Sub frmSESearch_Load(sender As Object, e As EventArgs) Handles Me.Load
        cmbCountry.Items.Clear()
        For Each c As String In EESettings.SE.Select(Function(m) m.CountryName).Distinct()
            cmbCountry.Items.Add(c)
        Next
        Dim i As Integer = cmbCountry.Items.IndexOf(EESettings.ConnectionSettings.CountryName)
        If i < 0 Then i = cmbCountry.Items.IndexOf("Worldwide")
        If i < 0 AndAlso cmbCountry.Items.Count > 0 Then i = 0
        cmbCountry.SelectedIndex = i
    End Sub

    ''' <summary>
    ''' Lists the engines of the chosen country, all checked; the item's ImageKey is the engine
    ''' name that StartAllSESearchbyCountry matches.
    ''' </summary>
    Private Sub cmbCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCountry.SelectedIndexChanged
        lvEngines.Items.Clear()
        For Each se As _SE In EESettings.SE.Where(Function(m) m.CountryName = cmbCountry.Text)
            If lvEngines.Items.Cast(Of ListViewItem).Any(Function(m) m.ImageKey = se.EngineName) Then Continue For
            Dim itm As New ListViewItem(se.EngineName)
            itm.ImageKey = se.EngineName
            itm.Checked = True
            lvEngines.Items.Add(itm)
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim sKey As String = Trim(txtKey.Text)
        If sKey = "" Then Exit Sub
        If cmbCountry.Text <> "" Then EESettings.ConnectionSettings.CountryName = cmbCountry.Text
        ClearALL(False)
        frmMain.tabControl1.SelectTab(1)
        Dim Rules As New _GlobalRules
        Rules.MaxDepth = CInt(numDepth.Value)
        Rules.MaxLinks = If(numDepth.Value = 0, 0, -1)
        StartAllSESearchbyCountry(sKey, Rules, lvEngines)
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
