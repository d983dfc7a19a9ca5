Imports System.ComponentModel

Namespace ZalveNo
Public Class frmFileSearch

    Public StartupFromNew2 As Boolean
    Private Sub frmFileSearch_Load(sender As Object, e As EventArgs) Handles Me.Load
        StartupFromNew2 = False
        PictureBox1.Image = ImageList1.Images(0)
        ComboBox1.Items.Add("Internet Explorer Cache")
        ComboBox1.Items.Add("Google Chrome Cache")
        ComboBox1.Items.Add("FireFox Cache")
        ComboBox1.Items.Add("Opera Cache")
        ComboBox1.Items.Add("Documents Folder")
        ComboBox1.Items.Add("Desktop Folder")

        'localize
        Me.Text = LCL(50)
        Label4.Text = LCL(50)
        TypeSearch0.Text = LCL(51)
        Label1.Text = LCL(45)
        ChooseFile.Text = LCL(46)
        ChooseFolder.Text = LCL(46)
        TypeSearch1.Text = LCL(52)
        Label2.Text = LCL(53)
        SubFolders.Text = LCL(54)
        Label6.Text = LCL(55)
        Cancel.Text = LCL(28)
    End Sub

    ''' <summary>
    ''' Resets the main window's search state, then starts one of two jobs depending on which radio
    ''' button is checked. The frmNew2 close and these resets run before the empty-input checks
    ''' below, so they still take effect when the dialog then stays open with nothing started.
    ''' </summary>
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        My.Forms.frmNew2.Close()
        My.Forms.frmMain.SEKeyword = ""
        SeenURLs.Clear()
        Domains.Clear()
        My.Forms.frmMain.ListDomains.Items.Clear()
        My.Forms.frmMain.FirstEmailFound = False
        CancelFolderSearch = False

        Dim FilesList() As String
        Dim GlobalRules As _GlobalRules = Nothing
        GlobalRules.MaxDepth = -1 'no REAL depth limit!
        GlobalRules.MaxLinks = -1 'no REAL links limit!

        ' TypeSearch0 and TypeSearch1 sit in different group boxes, so WinForms does not make them
        ' exclusive on its own. The CheckedChanged handlers keep exactly one of them checked,
        ' which means only one of these two branches runs.
        If TypeSearch0.Checked = True Then
            If FileName.Text.ToString = "" Then Exit Sub
            ' ChooseFile_Click leaves a "|" after every path, since "|" cannot occur in a Windows
            ' path. Text without any "|" is split at commas instead. One trailing separator is
            ' removed here so the split gives no empty last entry: "C:\a.txt|C:\b.csv|" becomes
            ' "C:\a.txt|C:\b.csv", which splits into two paths.
            Dim Sep As Char = If(FileName.Text.Contains("|"), "|"c, ","c)
            If Microsoft.VisualBasic.Right(FileName.Text, 1) = Sep Then FileName.Text = Mid(FileName.Text, 1, Len(FileName.Text) - 1)
            FilesList = FileName.Text.Split(New Char() {Sep})

            StopButtonPressed = False
            ProcessedCounter = 0
            GlobalTotalSkipped = 0
            ' Counters, the report object and the timing are reset before ClearALL and before
            ' queueing, so the new run starts from zero. The same reset is repeated in the folder
            ' branch.
            FormMinuteReport = New MinuteReports
            SER = Nothing
            My.Forms.frmMain.ProcessingTime.StartTime = Now
            ' A date literal with only a time part has the date 1/1/0001, so this sets StopTime to
            ' Date.MinValue.
            My.Forms.frmMain.ProcessingTime.StopTime = #12:00:00 AM#

            ClearALL(True)

            ' Files are only queued here. Processing begins once TimerTOQ is enabled on the next
            ' line.
            My.Forms.frmMain.AddFileSearchTOQ(FilesList, GlobalRules)

            My.Forms.frmMain.TimerTOQ.Enabled = True

        End If
        If TypeSearch1.Checked = True Then
            If FolderName.Text.ToString = "" Then Exit Sub

            ' The wait form is owned by frmMain and is shown before the background worker starts.
            My.Forms.frmWait.Show(My.Forms.frmMain)

            Dim v As frmMainBW1Params
            v.subFolders = SubFolders.Checked
            v.FolderName = FolderName.Text
            ' Makes sure the folder path ends with a separator: "C:\Data" becomes "C:\Data\",
            ' while "C:\Data\" is left unchanged.
            If v.FolderName.EndsWith("\") Then
                ' do nothing
            Else
                v.FolderName = v.FolderName + "\"
            End If

            StopButtonPressed = False
            ProcessedCounter = 0
            GlobalTotalSkipped = 0
            FormMinuteReport = New MinuteReports
            SER = Nothing
            My.Forms.frmMain.ProcessingTime.StartTime = Now
            My.Forms.frmMain.ProcessingTime.StopTime = #12:00:00 AM#

            ClearALL(True)

            ' The folder walk runs on frmMain's BackgroundWorker, which receives the parameter
            ' structure. RunWorkerAsync throws InvalidOperationException if that worker is still
            ' busy.
            My.Forms.frmMain.BW1.RunWorkerAsync(v)

        End If
        ' Reached after either branch has started, and the dialog closes. An empty path exits
        ' earlier and never gets here.
        My.Forms.frmMain.tabControl1.SelectTab(1)
        Me.Close()
    End Sub

    Private Sub BW1_DoWork(sender As Object, e As DoWorkEventArgs)

    End Sub

    ''' <summary>
    ''' Choosing files switches to file mode first. Selected paths are appended to the existing
    ''' text, each followed by a "|", so repeated browsing adds to the list instead of replacing
    ''' it.
    ''' </summary>
    Private Sub ChooseFile_Click(sender As Object, e As EventArgs) Handles ChooseFile.Click
        TypeSearch0.Checked = True
        Using Browse1 As New OpenFileDialog
            Browse1.Filter = "TXT, CSV, HTML files|*.txt;*.csv;*.htm;*.html;*.xhtml|All files|*.*"
            Browse1.Title = LCL(49)
            Browse1.Multiselect = True
            Browse1.ShowReadOnly = True
            If Browse1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                For Each File As String In Browse1.FileNames
                    FileName.Text = FileName.Text + File.ToString + "|"
                Next
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The chosen path replaces the folder text and does not add to it. Cancelling the browser
    ''' leaves the text as it was.
    ''' </summary>
    Private Sub ChooseFolder_Click(sender As Object, e As EventArgs) Handles ChooseFolder.Click
        Using Browse1 As New FolderBrowserDialog
            TypeSearch1.Checked = True
            Browse1.ShowNewFolderButton = True
            If Browse1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FolderName.Text = Browse1.SelectedPath
            End If
        End Using
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmFileSearch_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' The two handlers set each other's radio button to the opposite value. The chain stops after
    ''' one round because setting Checked to the value it already has raises no further
    ''' CheckedChanged.
    ''' </summary>
    Private Sub TypeSearch1_CheckedChanged(sender As Object, e As EventArgs) Handles TypeSearch1.CheckedChanged
        TypeSearch0.Checked = Not TypeSearch1.Checked
    End Sub

    Private Sub TypeSearch0_CheckedChanged(sender As Object, e As EventArgs) Handles TypeSearch0.CheckedChanged
        TypeSearch1.Checked = Not TypeSearch0.Checked
    End Sub

    ''' <summary>
    ''' The SelectedIndex values match the order of the items added in frmFileSearch_Load. Any
    ''' selection also switches the dialog to folder mode.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        TypeSearch1.Checked = True

        Try
            Select Case ComboBox1.SelectedIndex
                Case 0
                    FolderName.Text = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)
                Case 1
                    ' The browser paths are built by appending a fixed subpath to
                    ' LocalApplicationData, and nothing here checks that the folder exists.
                    FolderName.Text = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Google\Chrome"
                Case 2
                    FolderName.Text = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Mozilla\Firefox\Profiles"
                Case 3
                    FolderName.Text = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Opera Software\Opera Stable"
                Case 4
                    FolderName.Text = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                Case 5
                    FolderName.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub FolderName_TextChanged(sender As Object, e As EventArgs) Handles FolderName.TextChanged

    End Sub

    ''' <summary>
    ''' Clicking the folder box, the subfolder option or the folder group selects folder mode.
    ''' Clicking the file box or the file group selects file mode.
    ''' </summary>
    Private Sub FolderName_Click(sender As Object, e As EventArgs) Handles FolderName.Click
        TypeSearch1.Checked = True
    End Sub

    Private Sub SubFolders_CheckedChanged(sender As Object, e As EventArgs) Handles SubFolders.CheckedChanged
        TypeSearch1.Checked = True
    End Sub

    Private Sub FileName_TextChanged(sender As Object, e As EventArgs) Handles FileName.TextChanged

    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub GroupBox1_ControlAdded(sender As Object, e As ControlEventArgs) Handles GroupBox1.ControlAdded

    End Sub

    Private Sub GroupBox2_Click(sender As Object, e As EventArgs) Handles GroupBox2.Click
        TypeSearch1.Checked = True
    End Sub

    Private Sub GroupBox1_Click(sender As Object, e As EventArgs) Handles GroupBox1.Click
        TypeSearch0.Checked = True
    End Sub

    Private Sub FileName_Click(sender As Object, e As EventArgs) Handles FileName.Click
        TypeSearch0.Checked = True
    End Sub

    Private Sub FileName_GotFocus(sender As Object, e As EventArgs) Handles FileName.GotFocus

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.product-help.example/extract-emails-from-files.htm")
    End Sub
End Class
End Namespace
