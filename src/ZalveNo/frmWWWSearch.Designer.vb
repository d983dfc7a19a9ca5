Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWWWSearch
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
        Me.lblURL = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblDepth = New System.Windows.Forms.Label()
        Me.numDepth = New System.Windows.Forms.NumericUpDown()
        Me.lblMaxLinks = New System.Windows.Forms.Label()
        Me.numMaxLinks = New System.Windows.Forms.NumericUpDown()
        CType(Me.numDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaxLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblURL
        '
        Me.lblURL.Location = New System.Drawing.Point(12, 15)
        Me.lblURL.AutoSize = True
        Me.lblURL.Text = "Website URL:"
        Me.lblURL.Name = "lblURL"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(12, 35)
        Me.txtURL.Size = New System.Drawing.Size(416, 20)
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.Name = "txtURL"
        '
        'lblDepth
        '
        Me.lblDepth.Location = New System.Drawing.Point(12, 67)
        Me.lblDepth.AutoSize = True
        Me.lblDepth.Text = "Link depth (0 = no limit):"
        Me.lblDepth.Name = "lblDepth"
        '
        'numDepth
        '
        Me.numDepth.Location = New System.Drawing.Point(250, 65)
        Me.numDepth.Size = New System.Drawing.Size(80, 20)
        Me.numDepth.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numDepth.Name = "numDepth"
        '
        'lblMaxLinks
        '
        Me.lblMaxLinks.Location = New System.Drawing.Point(12, 95)
        Me.lblMaxLinks.AutoSize = True
        Me.lblMaxLinks.Text = "Maximum pages per domain (0 = no limit):"
        Me.lblMaxLinks.Name = "lblMaxLinks"
        '
        'numMaxLinks
        '
        Me.numMaxLinks.Location = New System.Drawing.Point(250, 93)
        Me.numMaxLinks.Size = New System.Drawing.Size(80, 20)
        Me.numMaxLinks.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.numMaxLinks.Name = "numMaxLinks"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(272, 126)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "Start"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(353, 126)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Name = "btnCancel"
        '
        'frmWWWSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 161)
        Me.Controls.Add(Me.numMaxLinks)
        Me.Controls.Add(Me.lblMaxLinks)
        Me.Controls.Add(Me.numDepth)
        Me.Controls.Add(Me.lblDepth)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.lblURL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.Name = "frmWWWSearch"
        Me.Text = "Search a website"
        CType(Me.numDepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaxLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblDepth As System.Windows.Forms.Label
    Friend WithEvents numDepth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMaxLinks As System.Windows.Forms.Label
    Friend WithEvents numMaxLinks As System.Windows.Forms.NumericUpDown
End Class
End Namespace
