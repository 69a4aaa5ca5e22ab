''' <summary>
''' Chooses the photos whose tags go into the XML export: RadioButton1 all listed photos, else the
''' current one. The same two-choice dialog as ExportImportDialog, with its own texts.
''' </summary>
Friend Class ExportExif_soubory
    Inherits ExportImportDialog

    Public Sub New()
        Text = "Export to XML"
        RadioButton1.Text = "All listed photos"
        RadioButton2.Text = "Only the current photo"
    End Sub
End Class
