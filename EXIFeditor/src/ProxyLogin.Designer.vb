<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProxyLogin
    Inherits System.Windows.Forms.Form

    ' Asks for the proxy's user name (DOMAIN\user or user) and password.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UsernameLabel = New System.Windows.Forms.Label
        Me.UsernameTextBox = New System.Windows.Forms.TextBox
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.UsernameLabel.Location = New System.Drawing.Point(12, 12)
        Me.UsernameLabel.Size = New System.Drawing.Size(240, 18)
        Me.UsernameLabel.Text = "Proxy user name (domain\user):"
        Me.UsernameTextBox.Location = New System.Drawing.Point(12, 32)
        Me.UsernameTextBox.Size = New System.Drawing.Size(240, 20)
        Me.PasswordLabel.Location = New System.Drawing.Point(12, 60)
        Me.PasswordLabel.Size = New System.Drawing.Size(240, 18)
        Me.PasswordLabel.Text = "Password:"
        Me.PasswordTextBox.Location = New System.Drawing.Point(12, 80)
        Me.PasswordTextBox.Size = New System.Drawing.Size(240, 20)
        Me.PasswordTextBox.UseSystemPasswordChar = True
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(96, 114)
        Me.OK_Button.Text = "OK"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(177, 114)
        Me.Cancel_Button.Text = "Cancel"
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(264, 148)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UsernameLabel, Me.UsernameTextBox, Me.PasswordLabel, Me.PasswordTextBox, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Proxy login"
    End Sub
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
