Imports System.ComponentModel

Namespace ZalveNo
''' <summary>
''' Lets the user choose how the collected addresses are written to a text file and shows a live
''' preview of the result. The load handler fills the two combo boxes and a set of sample records.
''' Every option change calls RefreshExample, which builds the preview from the first five rows of
''' frmMain.ListEmails, or from the samples when there are fewer rows. OK_Click writes the real
''' output from ListEmailsCacheV2, a different source from the preview, using the same combo
''' indexes, separator and quote setting. ExampleSave must be filled before the combo indexes are
''' set in the load handler, because setting them already triggers a preview.
''' </summary>
Public Class frmFileSave
    ''' <summary>
    ''' Sample records used for the preview when the list has fewer than five rows; only indexes 0
    ''' to 4 are ever filled or read.
    ''' </summary>
    Dim ExampleSave() As sExampleFileSave

    Private Sub frmFileSave_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = ImageList1.Images(0)
        Me.Text = LCL(39)
        Label4.Text = LCL(40)
        Label3.Text = LCL(41)
        Label5.Text = LCL(42)
        Label1.Text = LCL(43)
        chkUseQuotes.Text = LCL(44)
        Label6.Text = LCL(45)
        ChooseFile.Text = LCL(46)

        Label2.Text = LCL(47)
        Cancel.Text = LCL(28)

        ' ReDim with upper bound 5 gives six slots, 0 to 5; slot 5 keeps default values and is
        ' never used.
        ReDim ExampleSave(5)
        ExampleSave(0).Email = "john@mail.example"
        ExampleSave(0).Name = "John"
        ExampleSave(0).SourceURL = "http://www.microsoft.com/about.aspx"
        ExampleSave(0).SourceTitle = "About Microsoft corporation"
        ExampleSave(0).Keywords = "windows,software,download"

        ExampleSave(1).Email = "info@about.com"
        ExampleSave(1).Name = ""
        ExampleSave(1).SourceURL = "http://www.about.com"
        ExampleSave(1).SourceTitle = "About.com"
        ExampleSave(1).Keywords = ""

        ExampleSave(2).Email = "nobody@google.com"
        ExampleSave(2).Name = "Nobody"
        ExampleSave(2).SourceURL = "http://www.google.com/"
        ExampleSave(2).SourceTitle = "Google"
        ExampleSave(2).Keywords = "google"

        ExampleSave(3).Email = "somebody@apple.com"
        ExampleSave(3).Name = "Somebody from Apple Inc."
        ExampleSave(3).SourceURL = "http://www.apple.com/"
        ExampleSave(3).SourceTitle = "Apple - official website"
        ExampleSave(3).Keywords = "apple,iphone,imac"

        ExampleSave(4).Email = "manager@band.example"
        ExampleSave(4).Name = "Manager"
        ExampleSave(4).SourceURL = "https://band.example/"
        ExampleSave(4).SourceTitle = "Example Band"
        ExampleSave(4).Keywords = ""

        ' The item order sets the indexes used by OK_Click and RefreshExample: mode 0 writes one
        ' line per contact, mode 1 writes every address on a single line.
        cmbTypeLine.Items.Clear()
        cmbTypeLine.Items.Add(LCL(29))
        cmbTypeLine.Items.Add(LCL(30))

        ' Format indexes 0 to 4 each add fields; in the preview, 0 is address only and 4 is
        ' address, name, URL, title and keywords.
        cmbLineFormat.Items.Clear()
        cmbLineFormat.Items.Add(LCL(31))
        cmbLineFormat.Items.Add(LCL(32))
        cmbLineFormat.Items.Add(LCL(33))
        cmbLineFormat.Items.Add(LCL(34))
        cmbLineFormat.Items.Add(LCL(35))

        ' Setting SelectedIndex raises SelectedIndexChanged. Mode 0 already sets the format to 2
        ' through its handler, so the next line only repeats that value and both lines refresh the
        ' preview.
        cmbTypeLine.SelectedIndex = 0
        cmbLineFormat.SelectedIndex = 2
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        ' With no path chosen the click does nothing and the dialog stays open.
        If FileName.Text = "" Then Exit Sub

        Dim file As System.IO.StreamWriter = Nothing
        ' Append is False, so an existing file is overwritten. The file is opened inside the Try,
        ' so a failure here is handled by the Catch below.
        Dim st, a As String, i, t As Integer

        Try
            file = My.Computer.FileSystem.OpenTextFileWriter(FileName.Text, False)
            Dim uq As String
            ' uq wraps every field. With quotes on and separator ",", the address a@x and name Ann
            ' become "a@x","Ann".
            If chkUseQuotes.Checked = True Then
                uq = Chr(34)
            Else
                uq = ""
            End If

            frmExcelWait.Visible = False
            frmExcelWait.Show(Me)

            Select Case cmbTypeLine.SelectedIndex
                Case 0
                    For Each Eml As ListEmailsCacheV2Structure In ListEmailsCacheV2
                        st = ""
                        ' Formats 1 to 3 add the name (Subitem2), the URL (Subitem3) and the title
                        ' (Subitem5), the columns the preview takes.
                        Select Case cmbLineFormat.SelectedIndex
                            Case 0
                                st = uq & Eml.Subitem0 & uq
                            Case 1
                                st = uq & Eml.Subitem0 & uq & txtRazdel.Text & uq & Eml.Subitem2 & uq
                            Case 2
                                st = uq & Eml.Subitem0 & uq & txtRazdel.Text & uq & Eml.Subitem2 & uq & txtRazdel.Text & uq & Eml.Subitem3 & uq
                            Case 3
                                st = uq & Eml.Subitem0 & uq & txtRazdel.Text & uq & Eml.Subitem2 & uq & txtRazdel.Text & uq & Eml.Subitem3 & uq & txtRazdel.Text & uq & Eml.Subitem5 & uq
                            Case 4
                                st = ""
                                ' Format 4 writes all 26 subitems, 0 to 25, each followed by the
                                ' separator, although the preview shows only five fields.
                                st = st & uq & Eml.Subitem0 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem1 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem2 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem3 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem4 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem5 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem6 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem7 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem8 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem9 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem10 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem11 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem12 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem13 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem14 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem15 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem16 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem17 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem18 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem19 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem20 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem21 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem22 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem23 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem24 & uq & txtRazdel.Text
                                st = st & uq & Eml.Subitem25 & uq & txtRazdel.Text
                                ' Drops the trailing separator of the line. With separator "," a line
                                ' ending "...,z," becomes "...,z".
                                st = Mid(st, 1, Len(st) - Len(txtRazdel.Text))
                        End Select

                        file.WriteLine(st)
                        ' Percent is (t+1)*100/(entry count), with t starting at 0 and the entry
                        ' count taken from ListEmailsCacheV2. For 100 entries, t=49 gives
                        ' 50*100/100 = 50%. DoEvents lets the label repaint during the loop.
                        frmExcelWait.Label1.Text = LCL(36) & " " & Int((t + 1) * 100 / ListEmailsCacheV2.Count) & "%"
                        Application.DoEvents()
                        t = t + 1
                    Next
                Case 1
                    ' All addresses are joined into one string and written with a single
                    ' WriteLine. The separator follows each address, including the last, so two
                    ' addresses give a@x,b@y, .
                    st = ""
                    For Each Eml As ListEmailsCacheV2Structure In ListEmailsCacheV2
                        st = st & uq & Eml.Subitem0 & uq & txtRazdel.Text
                    Next
                    file.WriteLine(st)
            End Select

            ' Closing the writer flushes the text to disk before the success message is shown.
            file.Close()

            frmExcelWait.Dispose()

        Catch ex As Exception
            ' After an error the message is shown, the file is closed and the progress form is
            ' disposed. The method then returns, so no success message appears and the dialog
            ' stays open.
            MsgBox(ex.Message)
            If file IsNot Nothing Then
                file.Close()
            End If

            frmExcelWait.Dispose()
            Exit Sub
        End Try

        ' This runs only when the Try finished without an exception.
        MsgBox(LCL(37) & vbCrLf & FileName.Text, MsgBoxStyle.Information)
        Me.Close()

    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every close path, OK or Cancel, ends by disposing the form through this handler.
    ''' </summary>
    Private Sub frmFileSave_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Dispose()
    End Sub

    Private Sub cmbTypeLine_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTypeLine.SelectedIndexChanged
        ' Mode 1 uses no field format. Setting the index to -1 raises the format handler, so the
        ' preview is rebuilt twice. Switching back always resets the format to 2 rather than the
        ' earlier choice.
        If cmbTypeLine.SelectedIndex = 1 Then
            cmbLineFormat.Enabled = False
            cmbLineFormat.SelectedIndex = -1
        Else
            cmbLineFormat.Enabled = True
            cmbLineFormat.SelectedIndex = 2
        End If
        RefreshExample()
    End Sub

    Private Sub cmbLineFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLineFormat.SelectedIndexChanged
        RefreshExample()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txtRazdel.TextChanged
        RefreshExample()
    End Sub

    ''' <summary>
    ''' Builds the preview text from up to five records. The list columns map as follows: SubItems 0
    ''' is the address, 2 the name, 3 the URL, 5 the title and 6 the keywords. Any exception is
    ''' swallowed, which leaves the previous preview in place.
    ''' </summary>
    Sub RefreshExample()
        Dim st As String
        Dim Example(5) As sExampleFileSave

        Try
            Dim uq As String
            If chkUseQuotes.Checked = True Then
                uq = Chr(34)
            Else
                uq = ""
            End If

            Dim ListEmails As ListView = frmMain.ListEmails

            ' Rows are used only when there are at least five. With one to four rows the samples
            ' are shown instead.
            If ListEmails.Items.Count >= 5 Then
                For i = 0 To 4
                    Example(i).Email = ListEmails.Items(i).SubItems(0).Text
                    Example(i).Name = ListEmails.Items(i).SubItems(2).Text
                    Example(i).SourceURL = ListEmails.Items(i).SubItems(3).Text
                    Example(i).SourceTitle = ListEmails.Items(i).SubItems(5).Text
                    Example(i).Keywords = ListEmails.Items(i).SubItems(6).Text
                Next
            Else
                For i = 0 To 4
                    Example(i) = ExampleSave(i)
                Next
            End If
            ' Clears only the local reference; the ListView on frmMain is untouched.
            ListEmails = Nothing

            st = ""
            Select Case cmbTypeLine.SelectedIndex
                Case 0
                    For i = 0 To 4
                        ' Unlike OK_Click, the preview ends each line with vbCrLf and joins only
                        ' these five fields.
                        Select Case cmbLineFormat.SelectedIndex
                            Case 0
                                st = st & uq & Example(i).Email & uq & vbCrLf
                            Case 1
                                st = st & uq & Example(i).Email & uq & txtRazdel.Text & uq & Example(i).Name & uq & vbCrLf
                            Case 2
                                st = st & uq & Example(i).Email & uq & txtRazdel.Text & uq & Example(i).Name & uq & txtRazdel.Text & uq & Example(i).SourceURL & uq & vbCrLf
                            Case 3
                                st = st & uq & Example(i).Email & uq & txtRazdel.Text & uq & Example(i).Name & uq & txtRazdel.Text & uq & Example(i).SourceURL & uq & txtRazdel.Text & uq & Example(i).SourceTitle & uq & vbCrLf
                            Case 4
                                st = st & uq & Example(i).Email & uq & txtRazdel.Text & uq & Example(i).Name & uq & txtRazdel.Text & uq & Example(i).SourceURL & uq & txtRazdel.Text & uq & Example(i).SourceTitle & uq & txtRazdel.Text & uq & Example(i).Keywords & uq & vbCrLf
                        End Select
                    Next
                ' Mirrors mode 1 in OK_Click, including the trailing separator after the last
                ' address.
                Case 1
                    For i = 0 To 4
                        st = st & uq & Example(i).Email & uq & txtRazdel.Text
                    Next
            End Select

            ' ExampleText is disabled, so the preview can only be changed through these options.
            ExampleText.Text = st
        Catch ex As Exception

        End Try
    End Sub



    ''' <summary>
    ''' The quote setting changes every field, so the preview is rebuilt.
    ''' </summary>
    Private Sub chkUseQuotes_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseQuotes.CheckedChanged
        RefreshExample()
    End Sub

    ''' <summary>
    ''' Only fills the path box when the user confirms; the file itself is written in OK_Click. The
    ''' CSV filter is listed first, so it is the default type.
    ''' </summary>
    Private Sub ChooseFile_Click(sender As Object, e As EventArgs) Handles ChooseFile.Click
        Using Dlg As New SaveFileDialog
            Dlg.Filter = "CSV files|*.csv|TXT files|*.txt|All files|*.*"
            Dlg.Title = LCL(38)
            If Dlg.ShowDialog = DialogResult.OK Then
                FileName.Text = Dlg.FileName.ToString
            End If
        End Using

    End Sub

End Class
End Namespace
