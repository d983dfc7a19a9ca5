Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotification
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotification))
        Me.step3 = New System.Windows.Forms.Label()
        Me.OK = New System.Windows.Forms.Button()
        Me.pictureFacebook = New System.Windows.Forms.PictureBox()
        Me.step2 = New System.Windows.Forms.Label()
        Me.step1 = New System.Windows.Forms.Label()
        Me.pictureTwitter = New System.Windows.Forms.PictureBox()
        Me.LinkHelp = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.pictureFacebook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureTwitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'step3
        '
        Me.step3.Location = New System.Drawing.Point(131, 187)
        Me.step3.Name = "step3"
        Me.step3.Size = New System.Drawing.Size(354, 28)
        Me.step3.TabIndex = 1
        Me.step3.Text = "3. Get their contact info with ""Extract contacts"" button."
        '
        'OK
        '
        Me.OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK.Location = New System.Drawing.Point(410, 257)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 21
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'pictureFacebook
        '
        Me.pictureFacebook.Image = CType(resources.GetObject("pictureFacebook.Image"), System.Drawing.Image)
        Me.pictureFacebook.Location = New System.Drawing.Point(35, 30)
        Me.pictureFacebook.Name = "pictureFacebook"
        Me.pictureFacebook.Size = New System.Drawing.Size(64, 63)
        Me.pictureFacebook.TabIndex = 23
        Me.pictureFacebook.TabStop = False
        '
        'step2
        '
        Me.step2.Location = New System.Drawing.Point(131, 102)
        Me.step2.Name = "step2"
        Me.step2.Size = New System.Drawing.Size(368, 75)
        Me.step2.TabIndex = 0
        Me.step2.Text = resources.GetString("step2.Text")
        '
        'step1
        '
        Me.step1.AutoSize = True
        Me.step1.Location = New System.Drawing.Point(131, 71)
        Me.step1.Name = "step1"
        Me.step1.Size = New System.Drawing.Size(184, 13)
        Me.step1.TabIndex = 24
        Me.step1.Text = "2. Login into your Facebook account."
        '
        'pictureTwitter
        '
        Me.pictureTwitter.Image = CType(resources.GetObject("pictureTwitter.Image"), System.Drawing.Image)
        Me.pictureTwitter.Location = New System.Drawing.Point(35, 30)
        Me.pictureTwitter.Name = "pictureTwitter"
        Me.pictureTwitter.Size = New System.Drawing.Size(64, 63)
        Me.pictureTwitter.TabIndex = 25
        Me.pictureTwitter.TabStop = False
        '
        'LinkHelp
        '
        Me.LinkHelp.AutoSize = True
        Me.LinkHelp.Location = New System.Drawing.Point(131, 225)
        Me.LinkHelp.Name = "LinkHelp"
        Me.LinkHelp.Size = New System.Drawing.Size(47, 13)
        Me.LinkHelp.TabIndex = 26
        Me.LinkHelp.TabStop = True
        Me.LinkHelp.Text = "Get help"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(131, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(354, 31)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "1. Please don't use your personal account: create a new Facebook account"
        '
        'frmNotification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 286)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkHelp)
        Me.Controls.Add(Me.pictureTwitter)
        Me.Controls.Add(Me.step1)
        Me.Controls.Add(Me.pictureFacebook)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.step3)
        Me.Controls.Add(Me.step2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNotification"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tip"
        CType(Me.pictureFacebook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureTwitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents step3 As System.Windows.Forms.Label
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents pictureFacebook As System.Windows.Forms.PictureBox
    Friend WithEvents step2 As System.Windows.Forms.Label
    Friend WithEvents step1 As System.Windows.Forms.Label
    Friend WithEvents pictureTwitter As System.Windows.Forms.PictureBox
    Friend WithEvents LinkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
