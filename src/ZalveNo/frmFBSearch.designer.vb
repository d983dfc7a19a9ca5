Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFBSearch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFBSearch))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupKeyword = New System.Windows.Forms.GroupBox()
        Me.cmbKeywordType = New System.Windows.Forms.ComboBox()
        Me.txtSearchString = New System.Windows.Forms.TextBox()
        Me.RadioKeyword = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupDetailed = New System.Windows.Forms.GroupBox()
        Me.RadioDetailed = New System.Windows.Forms.RadioButton()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbRole = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbInteres = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbCity = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbState = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbSex = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtGroups = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RadioGroup = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupKeyword.SuspendLayout()
        Me.GroupDetailed.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(417, 71)
        Me.Panel1.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label4.Location = New System.Drawing.Point(69, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(283, 25)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Поиск людей в Facebook"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(15, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "facebook64.png")
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(332, 267)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cancel.TabIndex = 17
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(251, 267)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 16
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 300
        '
        'GroupKeyword
        '
        Me.GroupKeyword.Controls.Add(Me.cmbKeywordType)
        Me.GroupKeyword.Controls.Add(Me.txtSearchString)
        Me.GroupKeyword.Controls.Add(Me.RadioKeyword)
        Me.GroupKeyword.Controls.Add(Me.Label10)
        Me.GroupKeyword.Controls.Add(Me.Label9)
        Me.GroupKeyword.Location = New System.Drawing.Point(10, 84)
        Me.GroupKeyword.Name = "GroupKeyword"
        Me.GroupKeyword.Size = New System.Drawing.Size(395, 176)
        Me.GroupKeyword.TabIndex = 32
        Me.GroupKeyword.TabStop = False
        '
        'cmbKeywordType
        '
        Me.cmbKeywordType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKeywordType.FormattingEnabled = True
        Me.cmbKeywordType.Location = New System.Drawing.Point(20, 55)
        Me.cmbKeywordType.Name = "cmbKeywordType"
        Me.cmbKeywordType.Size = New System.Drawing.Size(358, 21)
        Me.cmbKeywordType.TabIndex = 1
        '
        'txtSearchString
        '
        Me.txtSearchString.Location = New System.Drawing.Point(20, 106)
        Me.txtSearchString.Name = "txtSearchString"
        Me.txtSearchString.Size = New System.Drawing.Size(358, 20)
        Me.txtSearchString.TabIndex = 58
        '
        'RadioKeyword
        '
        Me.RadioKeyword.AutoSize = True
        Me.RadioKeyword.Checked = True
        Me.RadioKeyword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioKeyword.Location = New System.Drawing.Point(20, 0)
        Me.RadioKeyword.Name = "RadioKeyword"
        Me.RadioKeyword.Size = New System.Drawing.Size(115, 17)
        Me.RadioKeyword.TabIndex = 34
        Me.RadioKeyword.TabStop = True
        Me.RadioKeyword.Text = "Keyword search"
        Me.RadioKeyword.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Keyword:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Type:"
        '
        'GroupDetailed
        '
        Me.GroupDetailed.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupDetailed.Controls.Add(Me.RadioDetailed)
        Me.GroupDetailed.Controls.Add(Me.cmbLanguage)
        Me.GroupDetailed.Controls.Add(Me.Label8)
        Me.GroupDetailed.Controls.Add(Me.cmbRole)
        Me.GroupDetailed.Controls.Add(Me.Label7)
        Me.GroupDetailed.Controls.Add(Me.cmbInteres)
        Me.GroupDetailed.Controls.Add(Me.Label6)
        Me.GroupDetailed.Controls.Add(Me.cmbCity)
        Me.GroupDetailed.Controls.Add(Me.Label5)
        Me.GroupDetailed.Controls.Add(Me.cmbState)
        Me.GroupDetailed.Controls.Add(Me.Label3)
        Me.GroupDetailed.Controls.Add(Me.cmbCountry)
        Me.GroupDetailed.Controls.Add(Me.Label2)
        Me.GroupDetailed.Controls.Add(Me.cmbSex)
        Me.GroupDetailed.Controls.Add(Me.Label1)
        Me.GroupDetailed.Location = New System.Drawing.Point(699, 95)
        Me.GroupDetailed.Name = "GroupDetailed"
        Me.GroupDetailed.Size = New System.Drawing.Size(91, 0)
        Me.GroupDetailed.TabIndex = 33
        Me.GroupDetailed.TabStop = False
        Me.GroupDetailed.Visible = False
        '
        'RadioDetailed
        '
        Me.RadioDetailed.AutoSize = True
        Me.RadioDetailed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioDetailed.Location = New System.Drawing.Point(25, 0)
        Me.RadioDetailed.Name = "RadioDetailed"
        Me.RadioDetailed.Size = New System.Drawing.Size(156, 17)
        Me.RadioDetailed.TabIndex = 34
        Me.RadioDetailed.TabStop = True
        Me.RadioDetailed.Text = "Detailed people search"
        Me.RadioDetailed.UseVisualStyleBackColor = True
        '
        'cmbLanguage
        '
        Me.cmbLanguage.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbLanguage.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Location = New System.Drawing.Point(106, 198)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(318, 21)
        Me.cmbLanguage.TabIndex = 45
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Язык:"
        '
        'cmbRole
        '
        Me.cmbRole.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbRole.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbRole.FormattingEnabled = True
        Me.cmbRole.Location = New System.Drawing.Point(106, 171)
        Me.cmbRole.Name = "cmbRole"
        Me.cmbRole.Size = New System.Drawing.Size(318, 21)
        Me.cmbRole.TabIndex = 43
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Должность:"
        '
        'cmbInteres
        '
        Me.cmbInteres.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbInteres.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbInteres.FormattingEnabled = True
        Me.cmbInteres.Location = New System.Drawing.Point(106, 144)
        Me.cmbInteres.Name = "cmbInteres"
        Me.cmbInteres.Size = New System.Drawing.Size(318, 21)
        Me.cmbInteres.TabIndex = 41
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Интерес:"
        '
        'cmbCity
        '
        Me.cmbCity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCity.FormattingEnabled = True
        Me.cmbCity.Location = New System.Drawing.Point(106, 117)
        Me.cmbCity.Name = "cmbCity"
        Me.cmbCity.Size = New System.Drawing.Size(318, 21)
        Me.cmbCity.TabIndex = 39
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Город:"
        '
        'cmbState
        '
        Me.cmbState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Location = New System.Drawing.Point(106, 90)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(318, 21)
        Me.cmbState.TabIndex = 37
        Me.cmbState.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Штат:"
        Me.Label3.Visible = False
        '
        'cmbCountry
        '
        Me.cmbCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Location = New System.Drawing.Point(106, 63)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(318, 21)
        Me.cmbCountry.TabIndex = 35
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Страна:"
        '
        'cmbSex
        '
        Me.cmbSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSex.FormattingEnabled = True
        Me.cmbSex.Location = New System.Drawing.Point(106, 36)
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.Size = New System.Drawing.Size(175, 21)
        Me.cmbSex.TabIndex = 33
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Пол:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtGroups)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.RadioGroup)
        Me.GroupBox1.Location = New System.Drawing.Point(699, 353)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(751, 0)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'txtGroups
        '
        Me.txtGroups.Location = New System.Drawing.Point(23, 48)
        Me.txtGroups.Name = "txtGroups"
        Me.txtGroups.Size = New System.Drawing.Size(708, 20)
        Me.txtGroups.TabIndex = 36
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(146, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Enter group ID or group URL:"
        '
        'RadioGroup
        '
        Me.RadioGroup.AutoSize = True
        Me.RadioGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioGroup.Location = New System.Drawing.Point(20, -2)
        Me.RadioGroup.Name = "RadioGroup"
        Me.RadioGroup.Size = New System.Drawing.Size(101, 17)
        Me.RadioGroup.TabIndex = 34
        Me.RadioGroup.Text = "Group search"
        Me.RadioGroup.UseVisualStyleBackColor = True
        '
        'frmFBSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(417, 302)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupDetailed)
        Me.Controls.Add(Me.GroupKeyword)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFBSearch"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmFBSearch"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupKeyword.ResumeLayout(False)
        Me.GroupKeyword.PerformLayout()
        Me.GroupDetailed.ResumeLayout(False)
        Me.GroupDetailed.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupKeyword As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbKeywordType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupDetailed As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbRole As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbInteres As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioKeyword As System.Windows.Forms.RadioButton
    Friend WithEvents RadioDetailed As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearchString As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGroups As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RadioGroup As System.Windows.Forms.RadioButton
End Class
End Namespace
