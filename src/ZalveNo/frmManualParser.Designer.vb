Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManualParser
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
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.txtFound = New System.Windows.Forms.TextBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.txtSource = New System.Windows.Forms.TextBox()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.btnParse = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(12, 12)
        Me.txtURL.Size = New System.Drawing.Size(495, 20)
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.Name = "txtURL"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(513, 10)
        Me.btnOpen.Size = New System.Drawing.Size(75, 23)
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = True
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.Name = "btnOpen"
        '
        'txtFound
        '
        Me.txtFound.Location = New System.Drawing.Point(12, 310)
        Me.txtFound.Size = New System.Drawing.Size(576, 66)
        Me.txtFound.Multiline = True
        Me.txtFound.ReadOnly = True
        Me.txtFound.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFound.Name = "txtFound"
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 40)
        Me.lblText.AutoSize = True
        Me.lblText.Text = "Paste the text or HTML to scan:"
        Me.lblText.Name = "lblText"
        '
        'txtSource
        '
        Me.txtSource.Location = New System.Drawing.Point(12, 60)
        Me.txtSource.Size = New System.Drawing.Size(576, 244)
        Me.txtSource.Multiline = True
        Me.txtSource.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSource.MaxLength = 0
        Me.txtSource.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSource.Name = "txtSource"
        '
        'lblResult
        '
        Me.lblResult.Location = New System.Drawing.Point(12, 392)
        Me.lblResult.AutoSize = False
        Me.lblResult.Size = New System.Drawing.Size(330, 20)
        Me.lblResult.Text = ""
        Me.lblResult.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblResult.Name = "lblResult"
        '
        'btnParse
        '
        Me.btnParse.Location = New System.Drawing.Point(432, 385)
        Me.btnParse.Size = New System.Drawing.Size(75, 23)
        Me.btnParse.Text = "Extract"
        Me.btnParse.UseVisualStyleBackColor = True
        Me.btnParse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnParse.Name = "btnParse"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(513, 385)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Name = "btnClose"
        '
        'frmManualParser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 420)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnParse)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.txtSource)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.txtFound)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.txtURL)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ShowInTaskbar = False
        Me.MinimizeBox = False
        Me.CancelButton = Me.btnClose
        Me.Name = "frmManualParser"
        Me.Text = "Semi-automatic mode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents btnParse As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents txtFound As System.Windows.Forms.TextBox
End Class
End Namespace
