''' <summary>
''' The options for applying the queue: JPEG quality, the saved files' date, and where they go.
''' </summary>
Public Class FileDateOptions
    Public Sub New()
        InitializeComponent()
        NumericUpDown1.Value = My.Settings.JPEG_quality
        For Each t As ExifReader.ExifReader.TagNames In New ExifReader.ExifReader.TagNames() {ExifReader.ExifReader.TagNames.DateTime, ExifReader.ExifReader.TagNames.DateTimeOriginal, ExifReader.ExifReader.TagNames.DateTimeDigitized}
            typ_datumu.Items.Add(New ComboboxItem_ex(t.ToString, CInt(t).ToString))
        Next
        typ_datumu.SelectedIndex = 1
    End Sub
End Class
