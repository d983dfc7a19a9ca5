Namespace ZalveNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSESearch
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
        Me.lblKey = New System.Windows.Forms.Label()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.lblDepth = New System.Windows.Forms.Label()
        Me.numDepth = New System.Windows.Forms.NumericUpDown()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.lvEngines = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'lblKey
        '
        Me.lblKey.Location = New System.Drawing.Point(12, 15)
        Me.lblKey.AutoSize = True
        Me.lblKey.Text = "Keywords:"
        Me.lblKey.Name = "lblKey"
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(12, 35)
        Me.txtKey.Size = New System.Drawing.Size(416, 20)
        Me.txtKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKey.Name = "txtKey"
        '
        'lblDepth
        '
        Me.lblDepth.Location = New System.Drawing.Point(12, 68)
        Me.lblDepth.AutoSize = True
        Me.lblDepth.Text = "Follow links to depth (0 = result pages only):"
        Me.lblDepth.Name = "lblDepth"
        '
        'numDepth
        '
        Me.numDepth.Location = New System.Drawing.Point(300, 66)
        Me.numDepth.Size = New System.Drawing.Size(60, 20)
        Me.numDepth.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDepth.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numDepth.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDepth.Name = "numDepth"
        '
        'lblCountry
        '
        Me.lblCountry.Location = New System.Drawing.Point(12, 100)
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Text = "Country:"
        Me.lblCountry.Name = "lblCountry"
        '
        'cmbCountry
        '
        Me.cmbCountry.Location = New System.Drawing.Point(100, 97)
        Me.cmbCountry.Size = New System.Drawing.Size(260, 21)
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountry.Name = "cmbCountry"
        '
        'lvEngines
        '
        Me.lvEngines.Location = New System.Drawing.Point(12, 128)
        Me.lvEngines.Size = New System.Drawing.Size(416, 80)
        Me.lvEngines.CheckBoxes = True
        Me.lvEngines.View = System.Windows.Forms.View.List
        Me.lvEngines.Name = "lvEngines"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(272, 220)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "Start"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(353, 220)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Name = "btnCancel"
        '
        'frmSESearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 255)
        Me.Controls.Add(Me.lvEngines)
        Me.Controls.Add(Me.cmbCountry)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.numDepth)
        Me.Controls.Add(Me.lblDepth)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.lblKey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.Name = "frmSESearch"
        Me.Text = "Search engines"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents lblDepth As System.Windows.Forms.Label
    Friend WithEvents numDepth As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lvEngines As System.Windows.Forms.ListView
End Class
End Namespace
