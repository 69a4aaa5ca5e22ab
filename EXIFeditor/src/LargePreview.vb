''' <summary>
''' Shows the photo FileName large. The pixels are copied, so the file is not kept open.
''' </summary>
Public Class LargePreview
    Public Property FileName As String

    Private Sub LargePreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = FileName
        Using b As New Bitmap(FileName)
            PictureBox1.Image = New Bitmap(b)
        End Using
    End Sub
End Class
