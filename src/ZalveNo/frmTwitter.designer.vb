Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTwitter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTwitter))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Go_Back = New System.Windows.Forms.ToolStripButton()
        Me.Go_Forward = New System.Windows.Forms.ToolStripButton()
        Me.Refresh1 = New System.Windows.Forms.ToolStripButton()
        Me.Stop1 = New System.Windows.Forms.ToolStripButton()
        Me.Go_Home = New System.Windows.Forms.ToolStripButton()
        Me.Get_Help = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Search_Twitter = New System.Windows.Forms.ToolStripButton()
        Me.StartExtraction = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.WBAddress = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrInterface = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Go_Back, Me.Go_Forward, Me.Refresh1, Me.Stop1, Me.Go_Home, Me.Get_Help, Me.ToolStripSeparator1, Me.Search_Twitter, Me.StartExtraction, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.WBAddress, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1297, 39)
        Me.ToolStrip1.TabIndex = 3
        '
        'Go_Back
        '
        Me.Go_Back.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Go_Back.Image = CType(resources.GetObject("Go_Back.Image"), System.Drawing.Image)
        Me.Go_Back.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Go_Back.Name = "Go_Back"
        Me.Go_Back.Size = New System.Drawing.Size(36, 36)
        Me.Go_Back.Text = "Go Back"
        Me.Go_Back.ToolTipText = "Go Back"
        '
        'Go_Forward
        '
        Me.Go_Forward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Go_Forward.Image = CType(resources.GetObject("Go_Forward.Image"), System.Drawing.Image)
        Me.Go_Forward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Go_Forward.Name = "Go_Forward"
        Me.Go_Forward.Size = New System.Drawing.Size(36, 36)
        Me.Go_Forward.Text = "Go Forward"
        Me.Go_Forward.ToolTipText = "Go Forward"
        '
        'Refresh1
        '
        Me.Refresh1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Refresh1.Image = CType(resources.GetObject("Refresh1.Image"), System.Drawing.Image)
        Me.Refresh1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Refresh1.Name = "Refresh1"
        Me.Refresh1.Size = New System.Drawing.Size(36, 36)
        Me.Refresh1.Text = "Refresh"
        Me.Refresh1.ToolTipText = "Refresh"
        '
        'Stop1
        '
        Me.Stop1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Stop1.Image = CType(resources.GetObject("Stop1.Image"), System.Drawing.Image)
        Me.Stop1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Stop1.Name = "Stop1"
        Me.Stop1.Size = New System.Drawing.Size(36, 36)
        Me.Stop1.Text = "Stop"
        Me.Stop1.ToolTipText = "Stop"
        '
        'Go_Home
        '
        Me.Go_Home.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Go_Home.Image = CType(resources.GetObject("Go_Home.Image"), System.Drawing.Image)
        Me.Go_Home.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Go_Home.Name = "Go_Home"
        Me.Go_Home.Size = New System.Drawing.Size(36, 36)
        Me.Go_Home.ToolTipText = "Go Home"
        '
        'Get_Help
        '
        Me.Get_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Get_Help.Image = CType(resources.GetObject("Get_Help.Image"), System.Drawing.Image)
        Me.Get_Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Get_Help.Name = "Get_Help"
        Me.Get_Help.Size = New System.Drawing.Size(36, 36)
        Me.Get_Help.ToolTipText = "Tip: how to use"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'Search_Twitter
        '
        Me.Search_Twitter.Image = CType(resources.GetObject("Search_Twitter.Image"), System.Drawing.Image)
        Me.Search_Twitter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Search_Twitter.Name = "Search_Twitter"
        Me.Search_Twitter.Size = New System.Drawing.Size(165, 36)
        Me.Search_Twitter.Text = "Поиск людей в Twitter"
        '
        'StartExtraction
        '
        Me.StartExtraction.Image = CType(resources.GetObject("StartExtraction.Image"), System.Drawing.Image)
        Me.StartExtraction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StartExtraction.Name = "StartExtraction"
        Me.StartExtraction.Size = New System.Drawing.Size(143, 36)
        Me.StartExtraction.Text = "Извлечь контакты"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(31, 36)
        Me.ToolStripLabel1.Text = "URL:"
        '
        'WBAddress
        '
        Me.WBAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WBAddress.Name = "WBAddress"
        Me.WBAddress.Size = New System.Drawing.Size(500, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(105, 36)
        Me.ToolStripButton2.Text = "Scroll down"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Back")
        Me.ImageList1.Images.SetKeyName(1, "Forward")
        Me.ImageList1.Images.SetKeyName(2, "Refresh")
        Me.ImageList1.Images.SetKeyName(3, "Stop")
        '
        'tmrInterface
        '
        Me.tmrInterface.Enabled = True
        Me.tmrInterface.Interval = 500
        '
        'frmTwitter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1297, 555)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimizeBox = False
        Me.Name = "frmTwitter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTwitter"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Go_Back As System.Windows.Forms.ToolStripButton
    Friend WithEvents Go_Forward As System.Windows.Forms.ToolStripButton
    Friend WithEvents Refresh1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Stop1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Search_Twitter As System.Windows.Forms.ToolStripButton
    Friend WithEvents WBAddress As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Go_Home As System.Windows.Forms.ToolStripButton
    Friend WithEvents StartExtraction As System.Windows.Forms.ToolStripButton
    Friend WithEvents Get_Help As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmrInterface As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
End Class
End Namespace
