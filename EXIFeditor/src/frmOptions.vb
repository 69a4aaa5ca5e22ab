''' <summary>
''' The user's options: the JPEG quality that the save options start from, kept in the settings.
''' </summary>
Public Class frmOptions
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericUpDown1.Value = My.Settings.JPEG_quality
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.JPEG_quality = CInt(NumericUpDown1.Value)
        My.Settings.Save()
    End Sub
End Class
