Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSearchByList
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchByList))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.txtListURL = New System.Windows.Forms.TextBox()
        Me.btnClipboard = New System.Windows.Forms.Button()
        Me.btnFile = New System.Windows.Forms.Button()
        Me.btnGenerator = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SePrefixMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AOLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ASKToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BINGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoogleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YAHOOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YANDEXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RAMBLERToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MAILRUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BAIDUToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.YandexXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.label8 = New System.Windows.Forms.Label()
        Me.cmbDepth = New System.Windows.Forms.ComboBox()
        Me.txtMaximumURLs = New System.Windows.Forms.TextBox()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SePrefixMenu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(665, 71)
        Me.Panel1.TabIndex = 17
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(604, 47)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(49, 13)
        Me.LinkLabel1.TabIndex = 26
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get Help"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label4.Location = New System.Drawing.Point(69, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(306, 25)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Массовый поиск по списку"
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
        'Cancel
        '
        Me.Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel.Location = New System.Drawing.Point(578, 475)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cancel.TabIndex = 19
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'OK
        '
        Me.OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK.Location = New System.Drawing.Point(497, 475)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 18
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'txtListURL
        '
        Me.txtListURL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtListURL.Location = New System.Drawing.Point(11, 125)
        Me.txtListURL.MaxLength = 3276700
        Me.txtListURL.Multiline = True
        Me.txtListURL.Name = "txtListURL"
        Me.txtListURL.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtListURL.Size = New System.Drawing.Size(642, 212)
        Me.txtListURL.TabIndex = 20
        '
        'btnClipboard
        '
        Me.btnClipboard.Location = New System.Drawing.Point(11, 96)
        Me.btnClipboard.Name = "btnClipboard"
        Me.btnClipboard.Size = New System.Drawing.Size(131, 23)
        Me.btnClipboard.TabIndex = 21
        Me.btnClipboard.Text = "Paste from Clipboard"
        Me.btnClipboard.UseVisualStyleBackColor = True
        '
        'btnFile
        '
        Me.btnFile.Location = New System.Drawing.Point(148, 96)
        Me.btnFile.Name = "btnFile"
        Me.btnFile.Size = New System.Drawing.Size(131, 23)
        Me.btnFile.TabIndex = 22
        Me.btnFile.Text = "Load from file"
        Me.btnFile.UseVisualStyleBackColor = True
        '
        'btnGenerator
        '
        Me.btnGenerator.Location = New System.Drawing.Point(285, 96)
        Me.btnGenerator.Name = "btnGenerator"
        Me.btnGenerator.Size = New System.Drawing.Size(131, 23)
        Me.btnGenerator.TabIndex = 23
        Me.btnGenerator.Text = "Generate links"
        Me.btnGenerator.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "checklist64.png")
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(422, 96)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(131, 23)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "SE Prefix"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SePrefixMenu
        '
        Me.SePrefixMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AOLToolStripMenuItem, Me.ASKToolStripMenuItem, Me.BINGToolStripMenuItem, Me.GoogleToolStripMenuItem, Me.YAHOOToolStripMenuItem, Me.YANDEXToolStripMenuItem, Me.RAMBLERToolStripMenuItem, Me.MAILRUToolStripMenuItem, Me.BAIDUToolStripMenuItem1, Me.YandexXMLToolStripMenuItem})
        Me.SePrefixMenu.Name = "SePrefixMenu"
        Me.SePrefixMenu.Size = New System.Drawing.Size(140, 224)
        '
        'AOLToolStripMenuItem
        '
        Me.AOLToolStripMenuItem.Name = "AOLToolStripMenuItem"
        Me.AOLToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.AOLToolStripMenuItem.Text = "AOL"
        '
        'ASKToolStripMenuItem
        '
        Me.ASKToolStripMenuItem.Name = "ASKToolStripMenuItem"
        Me.ASKToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ASKToolStripMenuItem.Text = "ASK"
        '
        'BINGToolStripMenuItem
        '
        Me.BINGToolStripMenuItem.Name = "BINGToolStripMenuItem"
        Me.BINGToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.BINGToolStripMenuItem.Text = "BING"
        '
        'GoogleToolStripMenuItem
        '
        Me.GoogleToolStripMenuItem.Name = "GoogleToolStripMenuItem"
        Me.GoogleToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.GoogleToolStripMenuItem.Text = "GOOGLE"
        '
        'YAHOOToolStripMenuItem
        '
        Me.YAHOOToolStripMenuItem.Name = "YAHOOToolStripMenuItem"
        Me.YAHOOToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.YAHOOToolStripMenuItem.Text = "YAHOO"
        '
        'YANDEXToolStripMenuItem
        '
        Me.YANDEXToolStripMenuItem.Name = "YANDEXToolStripMenuItem"
        Me.YANDEXToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.YANDEXToolStripMenuItem.Text = "YANDEX"
        '
        'RAMBLERToolStripMenuItem
        '
        Me.RAMBLERToolStripMenuItem.Name = "RAMBLERToolStripMenuItem"
        Me.RAMBLERToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.RAMBLERToolStripMenuItem.Text = "RAMBLER"
        '
        'MAILRUToolStripMenuItem
        '
        Me.MAILRUToolStripMenuItem.Name = "MAILRUToolStripMenuItem"
        Me.MAILRUToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.MAILRUToolStripMenuItem.Text = "MAILRU"
        '
        'BAIDUToolStripMenuItem1
        '
        Me.BAIDUToolStripMenuItem1.Name = "BAIDUToolStripMenuItem1"
        Me.BAIDUToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
        Me.BAIDUToolStripMenuItem1.Text = "BAIDU"
        '
        'YandexXMLToolStripMenuItem
        '
        Me.YandexXMLToolStripMenuItem.Name = "YandexXMLToolStripMenuItem"
        Me.YandexXMLToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.YandexXMLToolStripMenuItem.Text = "Yandex XML"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.label8)
        Me.GroupBox1.Controls.Add(Me.cmbDepth)
        Me.GroupBox1.Controls.Add(Me.txtMaximumURLs)
        Me.GroupBox1.Controls.Add(Me.txtDepth)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 357)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(412, 100)
        Me.GroupBox1.TabIndex = 64
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Crawl depth settings"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "Crawl depth:"
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(198, 60)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(163, 13)
        Me.label8.TabIndex = 56
        Me.label8.Text = "URLs, whichever is reached first."
        '
        'cmbDepth
        '
        Me.cmbDepth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepth.FormattingEnabled = True
        Me.cmbDepth.Location = New System.Drawing.Point(130, 30)
        Me.cmbDepth.Name = "cmbDepth"
        Me.cmbDepth.Size = New System.Drawing.Size(189, 21)
        Me.cmbDepth.TabIndex = 52
        '
        'txtMaximumURLs
        '
        Me.txtMaximumURLs.Location = New System.Drawing.Point(130, 57)
        Me.txtMaximumURLs.Name = "txtMaximumURLs"
        Me.txtMaximumURLs.Size = New System.Drawing.Size(62, 20)
        Me.txtMaximumURLs.TabIndex = 55
        '
        'txtDepth
        '
        Me.txtDepth.Location = New System.Drawing.Point(325, 31)
        Me.txtDepth.Name = "txtDepth"
        Me.txtDepth.Size = New System.Drawing.Size(62, 20)
        Me.txtDepth.TabIndex = 53
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Or Maximum of"
        '
        'frmSearchByList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 504)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnGenerator)
        Me.Controls.Add(Me.btnFile)
        Me.Controls.Add(Me.btnClipboard)
        Me.Controls.Add(Me.txtListURL)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearchByList"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Поиск по списку"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SePrefixMenu.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents txtListURL As System.Windows.Forms.TextBox
    Friend WithEvents btnClipboard As System.Windows.Forms.Button
    Friend WithEvents btnFile As System.Windows.Forms.Button
    Friend WithEvents btnGenerator As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SePrefixMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AOLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ASKToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BINGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoogleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YAHOOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents cmbDepth As System.Windows.Forms.ComboBox
    Friend WithEvents txtMaximumURLs As System.Windows.Forms.TextBox
    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents YANDEXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RAMBLERToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MAILRUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BAIDUToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YandexXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
End Namespace
