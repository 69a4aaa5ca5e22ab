<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Changes
    Inherits System.Windows.Forms.Form

    ' The icon column uses image 0 for a modification, 1 for an addition and 2 for a deletion (blank
    ' placeholder images).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        For i As Integer = 0 To 2
            Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Next
        Me.ListView1.Columns.Add("", 24)
        Me.ListView1.Columns.Add("Tag", 60)
        Me.ListView1.Columns.Add("Name", 130)
        Me.ListView1.Columns.Add("Type", 45)
        Me.ListView1.Columns.Add("Old value", 140)
        Me.ListView1.Columns.Add("New value", 140)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(8, 8)
        Me.ListView1.Size = New System.Drawing.Size(560, 260)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.Button1.Location = New System.Drawing.Point(8, 278)
        Me.Button1.Size = New System.Drawing.Size(130, 25)
        Me.Button1.Text = "Remove selected"
        Me.Button2.Location = New System.Drawing.Point(146, 278)
        Me.Button2.Size = New System.Drawing.Size(130, 25)
        Me.Button2.Text = "Save for EEcmd..."
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button3.Location = New System.Drawing.Point(468, 278)
        Me.Button3.Size = New System.Drawing.Size(100, 25)
        Me.Button3.Text = "Close"
        Me.AcceptButton = Me.Button3
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(576, 312)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListView1, Me.Button1, Me.Button2, Me.Button3})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
