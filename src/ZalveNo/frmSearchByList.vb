Namespace ZalveNo
''' <summary>
''' Collects a list of start addresses and search-engine directives, and on OK resets the main
''' window's crawl state and queues every line for crawling. Load localizes the texts, restores the
''' last depth and page-limit values, and reads the per-country engine URL patterns into the pattern
''' fields, enabling a prefix menu item for each engine it finds. The prefix menu, clipboard and
''' file buttons only append text to txtListURL. OK_Click is the one place that parses that text,
''' using GetKeyword and GetDepth on each directive line and the pattern fields filled during Load.
''' </summary>
Public Class frmSearchByList

    ''' <summary>
    ''' Order matters here: the shared collections, counters, report objects and start time are
    ''' reset before anything is queued, so the new run does not mix with results of the previous
    ''' one. Any exception skips every remaining step, including the settings save and the tab
    ''' switch, and simply closes the dialog with no message.
    ''' </summary>
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Try
            frmNew2.Close()

            frmMain.TimerTOQ.Enabled = True

            ' Lines are split on CR LF, LF or CR, and each element is one directive or one address; empty
            ' lines fall through to the address branch, where they are dropped after trimming.
            Dim a() As String
            a = Split(Replace(Replace(txtListURL.Text, vbCrLf, vbLf), vbCr, vbLf), vbLf)

            SeenURLs.Clear()
            URLAttempts.Clear()

            Domains.Clear()

            frmMain.ListDomains.Items.Clear()

            StopButtonPressed = False

            ProcessedCounter = 0
            GlobalTotalSkipped = 0

            FormMinuteReport = New MinuteReports

            SER = New sSearchEmailsResult

            ClearALL(True)


            frmMain.ProcessingTime.StartTime = Now()
            frmMain.ProcessingTime.StopTime = Date.MinValue

            ' One rules instance is built and passed to every queued entry, so all lines share the
            ' same depth and link limit. Val reads leading digits and gives 0 for text without
            ' them, so "25 pages" gives 25 and "abc" gives 0.
            Dim l As New _GlobalRules

            l.MaxDepth = Val(txtDepth.Text)
            l.MaxLinks = Val(txtMaximumURLs.Text)

            ' The TOQ lock is held for the whole loop, so other code that locks TOQ waits until
            ' every line has been queued, even though the timer was switched on above.
            SyncLock TOQ
                For i = 0 To UBound(a)

                    ' Directives are recognised by a case-insensitive prefix of fixed length, so
                    ' "{Bing Keyword=..." matches the third test. Google and Yahoo are started
                    ' without a depth argument, which matches their templates, since those carry
                    ' no Depth.
                    If LCase(Strings.Left(a(i), 4)) = "{aol" Then
                        StartAOLSearch(AOLPattern, GetKeyword(a(i)), l, GetDepth(a(i)))

                    ElseIf LCase(Strings.Left(a(i), 4)) = "{ask" Then
                        StartASKSearch(ASKPattern, GetKeyword(a(i)), l, GetDepth(a(i)))

                    ElseIf LCase(Strings.Left(a(i), 5)) = "{bing" Then
                        StartBINGSearch(BINGPattern, GetKeyword(a(i)), l, GetDepth(a(i)))

                    ElseIf LCase(Strings.Left(a(i), 7)) = "{google" Then
                        StartGoogleSearch(GooglePattern, GetKeyword(a(i)), l)

                    ElseIf LCase(Strings.Left(a(i), 6)) = "{yahoo" Then
                        StartYahooSearch(YahooPattern, GetKeyword(a(i)), l)

                    ElseIf LCase(Strings.Left(a(i), 7)) = "{yandex" Then
                        StartYandexSearch(YandexPattern, GetKeyword(a(i)), l, GetDepth(a(i)))

                    ElseIf LCase(Strings.Left(a(i), 11)) = "{xml-yandex" Then
                        ' Builds the Yandex XML request from the User, Key and Keyword attributes
                        ' of the line, URL-encoding only the keyword and leaving {PAGE} in the
                        ' URL, and passes the Depth attribute as a number. All attributes are read
                        ' from the lowercased line. This branch does not clash with the {yandex
                        ' test above, because "{xml-yandex" does not start with "{yandex".
                        StartYandexXMLSearch("https://yandex.ru/search/xml?user=" & GetBetween2(a(i).ToLower, "user=" & Chr(34), Chr(34)) & "&key=" & GetBetween2(a(i).ToLower, "key=" & Chr(34), Chr(34)) & "&query=" & System.Net.WebUtility.UrlEncode(GetBetween2(a(i).ToLower, "keyword=" & Chr(34), Chr(34))) & "&page={PAGE}", l, Val(GetBetween2(a(i).ToLower, "depth=" & Chr(34), Chr(34))))

                    ElseIf LCase(Strings.Left(a(i), 6)) = "{baidu" Then
                        StartBaiduSearch(BAIDUPattern, GetKeyword(a(i)), l, GetDepth(a(i)))

                    ElseIf LCase(Strings.Left(a(i), 7)) = "{mailru" Then
                        StartMailRuSearch(MailRuPattern, GetKeyword(a(i)), l, GetDepth(a(i)))

                    ElseIf LCase(Strings.Left(a(i), 8)) = "{rambler" Then
                        StartRamblerSearch(RamblerPattern, GetKeyword(a(i)), l, GetDepth(a(i)))

                    Else

                        a(i) = Trim(a(i))
                        If a(i) <> "" Then
                            If LCase(Strings.Left(a(i), 5)) <> "http:" And LCase(Strings.Left(a(i), 6)) <> "https:" Then a(i) = "http://" & a(i)

                            frmMain.AddSingleTOQ(a(i), l)

                        End If

                    End If
                Next

            End SyncLock

            ' Settings are saved only after the whole list has been queued. SelectedIndex is -1
            ' when nothing is selected, and that value is stored as it is.
            EESettings.LastTexts.SearchbyListDepthCombo = Val(cmbDepth.SelectedIndex)
            EESettings.LastTexts.SearchbyListDepthText = Val(txtDepth.Text)
            EESettings.LastTexts.SearchbyListMaxUrls = Val(txtMaximumURLs.Text)

            ' Tab index 1 of the main window is selected so the user moves to the results view as
            ' the run starts.
            frmMain.FirstEmailFound = False
            frmMain.tabControl1.SelectTab(1)

            Me.Close()
        Catch
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmSearchByList_Load(sender As Object, e As EventArgs) Handles Me.Load
        PictureBox1.Image = ImageList1.Images(0)
        Me.Text = LCL(111)
        Label4.Text = LCL(112)
        btnClipboard.Text = LCL(113)
        btnFile.Text = LCL(114)
        btnGenerator.Text = LCL(115)
        Cancel.Text = LCL(28)

        ' The first nine prefix items are renamed and disabled here, and the loop below re-enables
        ' only those with an engine configured for the current country. Item 9 is not touched, so
        ' it keeps its designer state.
        SePrefixMenu.Items(0).Text = "Aol"
        SePrefixMenu.Items(0).Enabled = False

        SePrefixMenu.Items(1).Text = "Ask"
        SePrefixMenu.Items(1).Enabled = False

        SePrefixMenu.Items(2).Text = "Bing"
        SePrefixMenu.Items(2).Enabled = False

        SePrefixMenu.Items(3).Text = "Google"
        SePrefixMenu.Items(3).Enabled = False

        SePrefixMenu.Items(4).Text = "Yahoo"
        SePrefixMenu.Items(4).Enabled = False

        SePrefixMenu.Items(5).Text = "Yandex"
        SePrefixMenu.Items(5).Enabled = False

        SePrefixMenu.Items(6).Text = "Rambler"
        SePrefixMenu.Items(6).Enabled = False

        SePrefixMenu.Items(7).Text = "Mail.Ru"
        SePrefixMenu.Items(7).Enabled = False

        SePrefixMenu.Items(8).Text = "Baidu"
        SePrefixMenu.Items(8).Enabled = False

        Label7.Text = LCL(335)
        cmbDepth.Items.Clear()
        cmbDepth.Items.Add(LCL(336))
        cmbDepth.Items.Add(LCL(337))
        Label6.Text = LCL(338)
        label8.Text = LCL(339)

        GroupBox1.Text = LCL(375)

        ' Setting the combo index raises cmbDepth_SelectedIndexChanged, which overwrites txtDepth
        ' with 0 or 1, so the saved depth text has to be restored after it, on the next line.
        cmbDepth.SelectedIndex = EESettings.LastTexts.SearchbyListDepthCombo
        txtDepth.Text = EESettings.LastTexts.SearchbyListDepthText
        txtMaximumURLs.Text = EESettings.LastTexts.SearchbyListMaxUrls

        ' An empty country is replaced by Worldwide in the settings object itself, so the change
        ' outlives this dialog.
        If EESettings.ConnectionSettings.CountryName = "" Then
            EESettings.ConnectionSettings.CountryName = "Worldwide"
        End If


        ' Each settings entry whose country matches is mapped to a menu item and a pattern field
        ' by its lowercased engine name, and the name go.mail maps to the Mail.Ru item. If an
        ' engine appears twice for the same country, the later entry's URL wins. An engine with no
        ' entry keeps an empty pattern, yet a typed directive for it is still dispatched in
        ' OK_Click with that empty pattern.
        For i = 0 To EESettings.SE.Count - 1
            If EESettings.SE(i).CountryName = EESettings.ConnectionSettings.CountryName Then
                Select Case LCase(EESettings.SE(i).EngineName)
                    Case "aol"
                        SePrefixMenu.Items(0).Enabled = True
                        AOLPattern = EESettings.SE(i).URL

                    Case "ask"
                        SePrefixMenu.Items(1).Enabled = True
                        ASKPattern = EESettings.SE(i).URL

                    Case "bing"
                        SePrefixMenu.Items(2).Enabled = True
                        BINGPattern = EESettings.SE(i).URL

                    Case "google"
                        SePrefixMenu.Items(3).Enabled = True
                        GooglePattern = EESettings.SE(i).URL

                    Case "yahoo"
                        SePrefixMenu.Items(4).Enabled = True
                        YahooPattern = EESettings.SE(i).URL

                    Case "yandex"
                        SePrefixMenu.Items(5).Enabled = True
                        YandexPattern = EESettings.SE(i).URL

                    Case "rambler"
                        SePrefixMenu.Items(6).Enabled = True
                        RamblerPattern = EESettings.SE(i).URL

                    Case "go.mail"
                        SePrefixMenu.Items(7).Enabled = True
                        MailRuPattern = EESettings.SE(i).URL

                    Case "baidu"
                        SePrefixMenu.Items(8).Enabled = True
                        BAIDUPattern = EESettings.SE(i).URL
                End Select
            End If
        Next
    End Sub

    Private Sub frmSearchByList_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Clipboard text is appended with no separator, so if the box does not end with a line break,
    ''' the first pasted line joins its last line.
    ''' </summary>
    Private Sub btnClipboard_Click(sender As Object, e As EventArgs) Handles btnClipboard.Click
        txtListURL.Text = txtListURL.Text & Clipboard.GetText
    End Sub

    ''' <summary>
    ''' A form that is already visible cannot be shown as a modal dialog, so the default instance is
    ''' hidden first.
    ''' </summary>
    Private Sub btnGenerator_Click(sender As Object, e As EventArgs) Handles btnGenerator.Click
        frmGenerateLinks.Visible = False
        frmGenerateLinks.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Each selected file is read whole and appended in turn. An error on one file shows its
    ''' message and stops the rest, but text from files already read stays in the box, appended
    ''' without a separating line break.
    ''' </summary>
    Private Sub btnFile_Click(sender As Object, e As EventArgs) Handles btnFile.Click
        Try
            Using openFile As New OpenFileDialog
                openFile.Filter = LCL(109) & "|*.*"
                openFile.Title = LCL(110)
                openFile.Multiselect = True
                openFile.ShowReadOnly = True
                If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                    For Each f As String In openFile.FileNames
                        Dim sr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(f.ToString)

                        txtListURL.Text = txtListURL.Text & sr.ReadToEnd
                        sr.Close()
                    Next
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the prefix menu where the mouse button was released, with coordinates relative to
    ''' Button1; any mouse button does this.
    ''' </summary>
    Private Sub Button1_MouseUp(sender As Object, e As MouseEventArgs) Handles Button1.MouseUp
        SePrefixMenu.Show(Button1, New Point(e.X, e.Y))
    End Sub

    Private Sub SePrefixMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SePrefixMenu.Opening

    End Sub

    ''' <summary>
    ''' Each menu item appends one directive template with a placeholder keyword and a default
    ''' depth, ending with a line break so the next template starts on its own line; the user
    ''' replaces the keyword before pressing OK.
    ''' </summary>
    Private Sub AOLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AOLToolStripMenuItem.Click
        txtListURL.Text = txtListURL.Text & "{AOL Keyword=" & Chr(34) & "Keyword" & Chr(34) & " Depth=" & Chr(34) & "190" & Chr(34) & "}" & vbNewLine
    End Sub

    Private Sub ASKToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ASKToolStripMenuItem.Click
        txtListURL.Text = txtListURL.Text & "{ASK Keyword=" & Chr(34) & "Keyword" & Chr(34) & " Depth=" & Chr(34) & "20" & Chr(34) & "}" & vbNewLine
    End Sub

    Private Sub BINGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BINGToolStripMenuItem.Click
        txtListURL.Text = txtListURL.Text & "{BING Keyword=" & Chr(34) & "Keyword" & Chr(34) & " Depth=" & Chr(34) & "190" & Chr(34) & "}" & vbNewLine
    End Sub

    ''' <summary>
    ''' The Google and Yahoo templates have no Depth attribute because OK_Click does not read one
    ''' for them.
    ''' </summary>
    Private Sub GoogleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GoogleToolStripMenuItem.Click
        txtListURL.Text = txtListURL.Text & "{GOOGLE Keyword=" & Chr(34) & "Keyword" & Chr(34) & "}" & vbNewLine
    End Sub

    Private Sub YAHOOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YAHOOToolStripMenuItem.Click
        txtListURL.Text = txtListURL.Text & "{YAHOO Keyword=" & Chr(34) & "Keyword" & Chr(34) & "}" & vbNewLine
    End Sub

    ''' <summary>
    ''' Holds the URL pattern for each engine, filled in Load from the settings for the current
    ''' country and passed to the matching Start...Search call. A pattern stays empty when no entry
    ''' matches.
    ''' </summary>
    Dim AOLPattern As String = ""
    Dim ASKPattern As String = ""
    Dim BAIDUPattern As String = ""
    Dim BINGPattern As String = ""
    Dim GooglePattern As String = ""
    Dim MailRuPattern As String = ""
    Dim RamblerPattern As String = ""
    Dim YahooPattern As String = ""
    Dim YandexPattern As String = ""

    ''' <summary>
    ''' GetBetween2 receives a lowercased copy of the line, so the keyword reaches the search call
    ''' in lower case: Keyword="Paris Hotels" is looked up in the line as keyword="paris hotels".
    ''' </summary>
    Function GetKeyword(sText As String) As String
        GetKeyword = GetBetween2(sText.ToLower, "keyword=" & Chr(34), Chr(34))
    End Function

    ''' <summary>
    ''' Val turns the text found after depth=" into a number, so "190" gives 190 and non-numeric
    ''' text gives 0.
    ''' </summary>
    Function GetDepth(sText As String) As Integer
        GetDepth = Val(GetBetween2(sText.ToLower, "depth=" & Chr(34), Chr(34)))
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    End Sub

    ''' <summary>
    ''' Index 0 locks the depth box at 0, and index 1 unlocks it with a starting value of 1; the
    ''' integers become text on assignment. Any other index leaves the box unchanged.
    ''' </summary>
    Private Sub cmbDepth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDepth.SelectedIndexChanged
        Select Case cmbDepth.SelectedIndex
            Case 0
                txtDepth.Enabled = False
                txtDepth.Text = 0
            Case 1
                txtDepth.Enabled = True
                txtDepth.Text = 1
        End Select
    End Sub

    Private Sub RAMBLERToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RAMBLERToolStripMenuItem.Click
        txtListURL.Text = txtListURL.Text & "{RAMBLER Keyword=" & Chr(34) & "Keyword" & Chr(34) & " Depth=" & Chr(34) & "19" & Chr(34) & "}" & vbNewLine
    End Sub

    Private Sub YANDEXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YANDEXToolStripMenuItem.Click
        txtListURL.Text = txtListURL.Text & "{YANDEX Keyword=" & Chr(34) & "Keyword" & Chr(34) & " Depth=" & Chr(34) & "19" & Chr(34) & "}" & vbNewLine
    End Sub

    Private Sub MAILRUToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MAILRUToolStripMenuItem.Click
        txtListURL.Text = txtListURL.Text & "{MAILRU Keyword=" & Chr(34) & "Keyword" & Chr(34) & " Depth=" & Chr(34) & "190" & Chr(34) & "}" & vbNewLine

    End Sub

    Private Sub BAIDUToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BAIDUToolStripMenuItem1.Click
        txtListURL.Text = txtListURL.Text & "{BAIDU Keyword=" & Chr(34) & "Keyword" & Chr(34) & " Depth=" & Chr(34) & "190" & Chr(34) & "}" & vbNewLine

    End Sub

    ''' <summary>
    ''' The Yandex XML template also carries User and Key placeholders, which OK_Click copies into
    ''' the request URL.
    ''' </summary>
    Private Sub YandexXMLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YandexXMLToolStripMenuItem.Click
        txtListURL.Text = txtListURL.Text & "{XML-YANDEX Keyword=" & Chr(34) & "Keyword" & Chr(34) & " User=" & Chr(34) & "UserName" & Chr(34) & " Key=" & Chr(34) & "Key" & Chr(34) & " Depth=" & Chr(34) & "10" & Chr(34) & "}" & vbNewLine

    End Sub

    ''' <summary>
    ''' Opens the help page with the shell's default handler for web addresses.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://help.example/email-extractor-bulk.htm")
    End Sub
End Class
End Namespace
