Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapsExtractor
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
        Me.lblText = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblKeywords = New System.Windows.Forms.Label()
        Me.txtKeywords = New System.Windows.Forms.TextBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 12)
        Me.lblText.AutoSize = False
        Me.lblText.Size = New System.Drawing.Size(356, 30)
        Me.lblText.Text = ""
        Me.lblText.Name = "lblText"
        '
        'lblKeywords
        '
        Me.lblKeywords.Location = New System.Drawing.Point(12, 48)
        Me.lblKeywords.Size = New System.Drawing.Size(100, 20)
        Me.lblKeywords.Text = "Companies:"
        Me.lblKeywords.Name = "lblKeywords"
        '
        'txtKeywords
        '
        Me.txtKeywords.Location = New System.Drawing.Point(118, 45)
        Me.txtKeywords.Size = New System.Drawing.Size(250, 20)
        Me.txtKeywords.Name = "txtKeywords"
        '
        'lblLocation
        '
        Me.lblLocation.Location = New System.Drawing.Point(12, 76)
        Me.lblLocation.Size = New System.Drawing.Size(100, 20)
        Me.lblLocation.Text = "Location:"
        Me.lblLocation.Name = "lblLocation"
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(118, 73)
        Me.txtLocation.Size = New System.Drawing.Size(250, 20)
        Me.txtLocation.Name = "txtLocation"
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(212, 105)
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        Me.OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK.Name = "OK"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(293, 105)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Name = "btnClose"
        '
        'frmMapsExtractor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 140)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.txtKeywords)
        Me.Controls.Add(Me.lblKeywords)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.CancelButton = Me.btnClose
        Me.AcceptButton = Me.OK
        Me.Name = "frmMapsExtractor"
        Me.Text = "Extract from maps"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblKeywords As System.Windows.Forms.Label
    Friend WithEvents txtKeywords As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
End Class
End Namespace
