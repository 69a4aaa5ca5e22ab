<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpravaDatumu
    Inherits System.Windows.Forms.Form

    ' Edits a date tag: the day in the calendar, the time in the three boxes.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.MonthCalendar1.Location = New System.Drawing.Point(9, 9)
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.Label1.Location = New System.Drawing.Point(9, 186)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "Time:"
        Me.NumericUpDown1.Location = New System.Drawing.Point(72, 184)
        Me.NumericUpDown1.Maximum = 23
        Me.NumericUpDown2.Location = New System.Drawing.Point(124, 184)
        Me.NumericUpDown2.Maximum = 59
        Me.NumericUpDown3.Location = New System.Drawing.Point(176, 184)
        Me.NumericUpDown3.Maximum = 59
        For Each n As System.Windows.Forms.NumericUpDown In New System.Windows.Forms.NumericUpDown() {Me.NumericUpDown1, Me.NumericUpDown2, Me.NumericUpDown3}
            n.Size = New System.Drawing.Size(46, 20)
        Next
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(72, 218)
        Me.OK_Button.Text = "OK"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(153, 218)
        Me.Cancel_Button.Text = "Cancel"
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(240, 252)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MonthCalendar1, Me.Label1, Me.NumericUpDown1, Me.NumericUpDown2, Me.NumericUpDown3, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Date and time"
    End Sub
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
