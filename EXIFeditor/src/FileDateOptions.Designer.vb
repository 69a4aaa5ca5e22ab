<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileDateOptions
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.typ_datumu = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        Me.Label1.Text = "JPEG quality:"
        Me.NumericUpDown1.Location = New System.Drawing.Point(118, 12)
        Me.NumericUpDown1.Minimum = 1
        Me.NumericUpDown1.Size = New System.Drawing.Size(60, 20)
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton1, Me.RadioButton2, Me.RadioButton3, Me.typ_datumu})
        Me.GroupBox1.Location = New System.Drawing.Point(12, 42)
        Me.GroupBox1.Size = New System.Drawing.Size(360, 100)
        Me.GroupBox1.Text = "File date"
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 18)
        Me.RadioButton1.Size = New System.Drawing.Size(330, 22)
        Me.RadioButton1.Text = "Now"
        Me.RadioButton2.Location = New System.Drawing.Point(10, 42)
        Me.RadioButton2.Size = New System.Drawing.Size(330, 22)
        Me.RadioButton2.Text = "Keep the file's date"
        Me.RadioButton3.Location = New System.Drawing.Point(10, 66)
        Me.RadioButton3.Size = New System.Drawing.Size(160, 22)
        Me.RadioButton3.Text = "From the EXIF tag:"
        Me.typ_datumu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.typ_datumu.Location = New System.Drawing.Point(174, 66)
        Me.typ_datumu.Size = New System.Drawing.Size(170, 21)
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton4, Me.CheckBox1, Me.RadioButton5, Me.TextBox1})
        Me.GroupBox2.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox2.Size = New System.Drawing.Size(360, 100)
        Me.GroupBox2.Text = "Save to"
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(10, 18)
        Me.RadioButton4.Size = New System.Drawing.Size(330, 22)
        Me.RadioButton4.Text = "Overwrite the originals"
        Me.CheckBox1.Checked = True
        Me.CheckBox1.Location = New System.Drawing.Point(30, 42)
        Me.CheckBox1.Size = New System.Drawing.Size(310, 22)
        Me.CheckBox1.Text = "Back them up first"
        Me.RadioButton5.Location = New System.Drawing.Point(10, 66)
        Me.RadioButton5.Size = New System.Drawing.Size(140, 22)
        Me.RadioButton5.Text = "Copy into folder:"
        Me.TextBox1.Location = New System.Drawing.Point(154, 66)
        Me.TextBox1.Size = New System.Drawing.Size(190, 20)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(216, 262)
        Me.OK_Button.Text = "OK"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(297, 262)
        Me.Cancel_Button.Text = "Cancel"
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(384, 298)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.NumericUpDown1, Me.GroupBox1, Me.GroupBox2, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save {0} file(s) with {1} change(s)"
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents typ_datumu As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
