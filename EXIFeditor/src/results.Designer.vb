<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class results
    Inherits System.Windows.Forms.Form

    ' The log of an applied queue: a node per photo with a line per change and the save. Image
    ' indexes: 0 file, 1 OK, 2 warning, 3 error (blank placeholder images).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tv = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList
        For i As Integer = 0 To 3
            Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Next
        Me.tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv.ImageList = Me.ImageList1
        Me.ClientSize = New System.Drawing.Size(420, 360)
        Me.Controls.Add(Me.tv)
        Me.ShowInTaskbar = False
        Me.Text = "Results"
    End Sub
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
