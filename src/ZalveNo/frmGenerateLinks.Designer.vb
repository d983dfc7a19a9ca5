Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenerateLinks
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
        Me.lblPattern = New System.Windows.Forms.Label()
        Me.txtPattern = New System.Windows.Forms.TextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.numFrom = New System.Windows.Forms.NumericUpDown()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.numTo = New System.Windows.Forms.NumericUpDown()
        Me.lblStep = New System.Windows.Forms.Label()
        Me.numStep = New System.Windows.Forms.NumericUpDown()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPattern
        '
        Me.lblPattern.Location = New System.Drawing.Point(12, 12)
        Me.lblPattern.AutoSize = True
        Me.lblPattern.Text = "URL pattern ({N} is replaced by the number):"
        Me.lblPattern.Name = "lblPattern"
        '
        'txtPattern
        '
        Me.txtPattern.Location = New System.Drawing.Point(12, 32)
        Me.txtPattern.Size = New System.Drawing.Size(416, 20)
        Me.txtPattern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPattern.Name = "txtPattern"
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(12, 68)
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Text = "From:"
        Me.lblFrom.Name = "lblFrom"
        '
        'numFrom
        '
        Me.numFrom.Location = New System.Drawing.Point(55, 66)
        Me.numFrom.Size = New System.Drawing.Size(80, 20)
        Me.numFrom.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numFrom.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.numFrom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numFrom.Name = "numFrom"
        '
        'lblTo
        '
        Me.lblTo.Location = New System.Drawing.Point(160, 68)
        Me.lblTo.AutoSize = True
        Me.lblTo.Text = "To:"
        Me.lblTo.Name = "lblTo"
        '
        'numTo
        '
        Me.numTo.Location = New System.Drawing.Point(190, 66)
        Me.numTo.Size = New System.Drawing.Size(80, 20)
        Me.numTo.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numTo.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.numTo.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTo.Name = "numTo"
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(290, 68)
        Me.lblStep.AutoSize = True
        Me.lblStep.Text = "Step:"
        Me.lblStep.Name = "lblStep"
        '
        'numStep
        '
        Me.numStep.Location = New System.Drawing.Point(330, 66)
        Me.numStep.Size = New System.Drawing.Size(60, 20)
        Me.numStep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numStep.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numStep.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numStep.Name = "numStep"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(272, 130)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "Add"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(353, 130)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Name = "btnCancel"
        '
        'frmGenerateLinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 165)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.numStep)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.numTo)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.numFrom)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.txtPattern)
        Me.Controls.Add(Me.lblPattern)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.CancelButton = Me.btnCancel
        Me.Name = "frmGenerateLinks"
        Me.Text = "Generate links"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPattern As System.Windows.Forms.Label
    Friend WithEvents txtPattern As System.Windows.Forms.TextBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents numFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents numTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents numStep As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
