''' <summary>
''' Picks one of the listed photos and the tags of it to import; SelectedTags holds the ticked ones
''' after OK and stays empty otherwise.
''' </summary>
Public Class ImportExifTagu
    Public Property SelectedExifFilename As String
    Public Property ExifFiles As ArrayList
    Public Property SelectedTags As New ArrayList
    Private Tagy As New ExifData.ExifTagsDataTable

    Private Sub ImportExifTagu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = Tagy
        ' ExifFiles must be set before the form loads; the entry matching SelectedExifFilename is
        ' selected, which raises SelectedIndexChanged and fills the grid.
        For Each f As String In ExifFiles
            ComboBox1.Items.Add(New ComboboxItem_ex(IO.Path.GetFileName(f), f))
            If f = SelectedExifFilename Then ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        Next
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        SelectedExifFilename = CType(ComboBox1.SelectedItem, ComboboxItem_ex).Hodnota
        ' Cleared first so rows of the previously picked photo are not kept; the Bitmap is
        ' disposed at End Using, releasing the file.
        Tagy.Clear()
        Using bm As New Bitmap(SelectedExifFilename)
            For Each z As ExifReader.ExifReader.EXIFzaznam In New ExifReader.ExifReader().GetAllEXIFdata(bm)
                Tagy.AddExifTagsRow(CStr(z.Tag), z.Nazev, z.Value, SelectedExifFilename, z.Typ, False)
            Next
        End Using
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Commits a tick still being edited in the grid, which the Select below would otherwise
        ' miss.
        DataGridView1.EndEdit()
        For Each r As ExifData.ExifTagsRow In Tagy.Select("selected = true")
            ' The ID was stored as text by AddExifTagsRow, hence CInt back.
            SelectedTags.Add(New ExifReader.ExifReader.EXIFzaznam(CInt(r.ID), r.name, CShort(r.type), r.value))
        Next
    End Sub
End Class
