Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports System.Xml.Linq

Public Class InfoTests
    Inherits EditorTest

    ''' <summary>
    ''' Returns the texts of a list row's cells, in column order.
    ''' </summary>
    Private Shared Function Radek(ByVal i As ListViewItem) As String()
        Return i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray
    End Function

    ''' <summary>
    ''' The info button toggles the window; the test reads the window back from Module1.InfoWindow.
    ''' </summary>
    Private Function Info() As fullinfo
        Editor.infobutton.PerformClick()
        Return Module1.InfoWindow
    End Function

    <Fact>
    Public Sub InfoWindowListsTagsWithMeaningsCopiesAndSelectsTheActivatedTag()
        Drop(Photo("a.jpg"))
        Dim w As fullinfo = Info()
        Assert.True(w.Visible)
        ' The window opens against the main window's right edge.
        Assert.Equal(Editor.Left + Editor.Width, w.Left)
        ' Rows are keyed by the third column, which holds the tag name.
        Dim radky As Dictionary(Of String, ListViewItem) = w.ListView1.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.SubItems(2).Text)
        ' The columns are hex ID, decimal ID, name, type code, value and readable meaning. Here
        ' 274 is 0x112 and value 6 reads as a rotation, while ExposureTime has no meaning text.
        Assert.Equal({"112", "274", "Orientation", "3", "6", "Rotated 90° clockwise (right-top)"}, Radek(radky("Orientation")))
        Assert.Equal({"829A", "33434", "ExposureTime", "5", "1/250", ""}, Radek(radky("ExposureTime")))
        ' The status line counts the listed rows.
        Assert.Equal(w.ListView1.Items.Count & " tags", w.status.Text)
        ' The camera button's caption joins Make and Model with a space.
        Assert.Equal("TestCam Model X 100", w.ToolStripButton3.Text)
        radky("ExposureTime").Selected = True
        ' Activating a row selects the same tag in the main window's list and shows its value
        ' there.
        Invoke(w, "ListView1_ItemActivate", w.ListView1, EventArgs.Empty)
        Assert.Equal("ExposureTime", CType(Editor.ComboBox1.SelectedItem, ListBoxItem_ext).Text)
        Assert.Equal("1/250", Editor.TextBox2.Text)
        w.SelectedToolStripMenuItem.PerformClick()
        Dim hlavicka As String = String.Concat(w.ListView1.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text & vbTab)) & vbNewLine
        ' Copying gives a header line of column titles, each followed by a tab, then the selected
        ' row's cells in the same form. Each line ends with a newline.
        Assert.Equal(hlavicka & String.Join(vbTab, Radek(radky("ExposureTime"))) & vbTab & vbNewLine, Clipboard.GetText)
        Assert.Equal("Copied to the clipboard.", Editor.StatusBarPanel1.Text)
        ' The camera button opens the address built from the setting; here the address is a
        ' program in the test's folder that leaves a mark.
        Dim kamera As String = Path.Combine(Dir, "TestCam+Model+X+100")
        ' A shell script that creates a file named after itself plus ".opened"; the shebang and
        ' chmod require a Unix-like system.
        File.WriteAllText(kamera, "#!/bin/sh" & vbLf & "touch ""$0.opened""" & vbLf)
        Process.Start("chmod", "+x """ & kamera & """").WaitForExit()
        ' The setting's {0} is filled with the camera name, with its spaces turned into "+", so
        ' the button opens the script's path.
        Global.EXIFeditor.My.MySettings.Default("URL_Info_about_camera") = Path.Combine(Dir, "{0}")
        w.ToolStripButton3.PerformClick()
        ' Reload drops the unsaved change to the setting once the button has used it.
        Global.EXIFeditor.My.MySettings.Default.Reload()
        ' The script runs in its own process, so the test polls for the mark for up to five
        ' seconds.
        Assert.True(SpinWait.SpinUntil(Function() File.Exists(kamera & ".opened"), 5000))
        Editor.infobutton.PerformClick()
        ' A second click hides the window rather than opening another one.
        Assert.False(w.Visible)
        ' GPSVersionID's ID 0 has its hex text too.
        Drop(MakePhoto(Path.Combine(Dir, "gps.jpg"), Tag(0, 1, 2, 2, 0, 0)))
        ' The second dropped photo joins the non-empty list without being opened; selecting it
        ' makes the info window show that photo's tags.
        Editor.filelist.SelectedIndex = 1
        ' ID 0 shows as "0" in both the hex and the decimal column.
        Assert.Equal({"0", "0", "GPSVersionID"}, Radek(Info().ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(2).Text = "GPSVersionID")).Take(3))
    End Sub

    <Fact>
    Public Sub InfoAndImportShortcutsWaitForAPhoto()
        Invoke(Editor, "Form1_KeyUp", Editor, New KeyEventArgs(Keys.Control Or Keys.I))
        Assert.Empty(Application.OpenForms.OfType(Of fullinfo))
        Drive(Sub() Invoke(Editor, "Form1_KeyUp", Editor, New KeyEventArgs(Keys.Control Or Keys.E)),
              Sub(f)
                  CType(f, ExportImportDialog).RadioButton2.Checked = True
                  CType(f, ExportImportDialog).OK_Button.PerformClick()
              End Sub)
        Assert.Empty(funkce.SeznamZmen)
    End Sub

    <Fact>
    Public Sub InfoWindowExportsTextHtmlAndXml()
        Dim a As String = Photo("a.jpg")
        Drop(a)
        Dim w As fullinfo = Info()
        For Each pripona As String In {".txt", ".html", ".xml"}
            Dim soubor As String = Path.Combine(Dir, "tags" & pripona)
            ' Each export's format follows the chosen file's extension, and the status bar names
            ' the file written.
            Drive(Sub() w.ToolStripButton2.PerformClick(), Sub(f) SaveAs(f, soubor))
            Assert.Equal("Exported to " & soubor, Editor.StatusBarPanel1.Text)
        Next
        ' The text export writes each row as it appears in the list, tab-separated with a trailing
        ' tab.
        Assert.Contains("112" & vbTab & "274" & vbTab & "Orientation" & vbTab & "3" & vbTab & "6" & vbTab & "Rotated 90° clockwise (right-top)" & vbTab, File.ReadAllText(Path.Combine(Dir, "tags.txt")))
        Dim html As String = File.ReadAllText(Path.Combine(Dir, "tags.html"))
        ' The HTML title is the photo's path as dropped, and each cell of the tag table is bold
        ' with height 25%.
        Assert.Contains("<title>" & a & "</title>", html)
        Assert.Contains(String.Concat({"829A", "5", "ExposureTime", "1/250"}.Select(Function(b) "  <td height=""25%""><b>" & b & "</b></td>" & vbNewLine)), html)
        Assert.Contains("<b>TestCam</b>", html)
        Assert.Contains("<a href=""http://www.exif-tools.example/"">", html)
        Dim tag As XElement = XDocument.Load(Path.Combine(Dir, "tags.xml")).Root.Elements("Tag").Single(Function(e) e.Attribute("Name").Value = "Orientation")
        ' In the XML each tag is a Tag element whose ID attribute is in hex, alongside its Type
        ' and Value.
        Assert.Equal({"112", "3", "6"}, {tag.Attribute("ID").Value, tag.Attribute("Type").Value, tag.Attribute("Value").Value})
    End Sub

    <Fact>
    Public Sub LargePreviewShowsThePhoto()
        Dim a As String = Photo("a.jpg")
        Drop(a)
        ' The preview opens from the button and from Ctrl+N alike; it is titled with the photo's
        ' path and holds a 64×48 image.
        For Each otevri As Action In {Sub() Editor.nahledButton.PerformClick(), Sub() Invoke(Editor, "Form1_KeyUp", Editor, New KeyEventArgs(Keys.Control Or Keys.N))}
            Drive(otevri, Sub(f)
                              Dim p As LargePreview = CType(f, LargePreview)
                              Assert.Equal(a, p.Text)
                              Assert.Equal(New Size(64, 48), p.PictureBox1.Image.Size)
                              p.Close()
                          End Sub)
        Next
    End Sub

    <Fact>
    Public Sub ExportWritesTheCurrentPhotoAsTextOrAllPhotosAsXml()
        Dim a As String = Photo("a.jpg"), b As String = MakePhoto(Path.Combine(Dir, "b.jpg"), Text(271, "OtherCam"))
        Drop(a, b)
        Dim txt As String = Path.Combine(Dir, "tags.txt")
        ' Pressing OK with the dialog's default choice exports the current photo as text, which
        ' needs only the save dialog after it.
        Drive(Sub() Editor.ExportButton.PerformClick(), Sub(f) CType(f, ExportImportDialog).OK_Button.PerformClick(), Sub(f) SaveAs(f, txt))
        Dim radky As String() = File.ReadAllLines(txt)
        ' The text file starts with a header naming the file, lists each tag as ID;Name;Type;Value
        ' and ends with a closing line.
        Assert.StartsWith("EXIF tags exported to " & txt & " by ", radky(0))
        Assert.Contains("274;Orientation;3;6", radky)
        Assert.Equal("End of the list", radky.Last)
        Dim xml As String = Path.Combine(Dir, "tags.xml")
        ' Choosing an .xml file brings up a further dialog for picking photos. Both dropped photos
        ' go in, in drop order, each as a file element.
        Drive(Sub() Invoke(Editor, "Form1_KeyUp", Editor, New KeyEventArgs(Keys.Control Or Keys.E)),
              Sub(f) CType(f, ExportImportDialog).OK_Button.PerformClick(), Sub(f) SaveAs(f, xml),
              Sub(f) CType(f, ExportExif_soubory).OK_Button.PerformClick())
        Dim soubory As List(Of XElement) = XDocument.Load(xml).Root.Elements("file").ToList
        Assert.Equal({a, b}, soubory.Select(Function(e) e.Attribute("filename").Value))
        Assert.Equal("OtherCam", soubory(1).Elements("Tag").Single(Function(e) e.Attribute("ID").Value = "271").Attribute("Value").Value)
        Assert.Equal("TestCam", soubory(0).Elements("Tag").Single(Function(e) e.Attribute("Name").Value = "Make").Attribute("Value").Value)
        ' Cancelling the choice of photos writes no file.
        Dim zadny As String = Path.Combine(Dir, "none.xml")
        Drive(Sub() Editor.ExportButton.PerformClick(),
              Sub(f) CType(f, ExportImportDialog).OK_Button.PerformClick(), Sub(f) SaveAs(f, zadny),
              Sub(f) CType(f, ExportExif_soubory).Cancel_Button.PerformClick())
        ' Cancelling the photo-picking dialog reports the cancellation and writes no file.
        Assert.Equal("The export was cancelled.", Editor.StatusBar1.Panels(0).Text)
        Assert.False(File.Exists(zadny))
    End Sub

    <Fact>
    Public Sub ImportQueuesOnlyTheTickedTagsOfTheChosenPhoto()
        Drop(Photo("a.jpg"), MakePhoto(Path.Combine(Dir, "b.jpg"), Text(271, "OtherCam"), Text(315, "Bob"), Tag(274, 3, 1)))
        Drive(Sub() Editor.ExportButton.PerformClick(),
              Sub(f)
                  ' The second radio button switches the dialog from export to import.
                  CType(f, ExportImportDialog).RadioButton2.Checked = True
                  CType(f, ExportImportDialog).OK_Button.PerformClick()
              End Sub,
              Sub(f)
                  Dim d As ImportExifTagu = CType(f, ImportExifTagu)
                  ' The import dialog starts on the current photo; index 1 picks b.jpg, whose tags
                  ' then fill the grid.
                  Assert.Equal("a.jpg", d.ComboBox1.Text)
                  d.ComboBox1.SelectedIndex = 1
                  For Each r As DataRow In CType(d.DataGridView1.DataSource, DataTable).Rows
                      ' Rows are ticked through the "selected" column of the grid's DataTable, by
                      ' ID. Orientation (274) stays unticked, so it is not queued.
                      r("selected") = {"271", "315"}.Contains(CStr(r("ID")))
                  Next
                  d.OK_Button.PerformClick()
              End Sub)
        ' Imported changes carry "*" as the old value. The results are sorted here so that the
        ' test does not depend on queue order.
        Assert.Equal({"271|Make|2|*|OtherCam", "315|Artist|2|*|Bob"}, funkce.SeznamZmen.Cast(Of PopisZmen).Select(Function(z) String.Join("|", z.Tag, z.Nazev, z.Type, z.StaraHodnota, z.NovaHodnota)).OrderBy(Function(s) s))
        Assert.Equal("Changes (2)", Editor.FsButton5.Text)
    End Sub

    <Fact>
    Public Sub ReadableMeaningsComeFromTheShippedDataFile()
        Dim tabulka As ExifData.EXIFsubtagyDataTable = funkce.GetValueTable()
        ' The lookup takes a tag ID and a value text. An unknown value, such as 9 for Orientation,
        ' gives an empty string, and the call without a table still finds flash value 25.
        Assert.Equal("Rotated 90° clockwise (right-top)", funkce.EXIF2TextValue(274, "6", tabulka))
        Assert.Equal("Flash fired, auto mode", funkce.EXIF2TextValue(37385, "25"))
        Assert.Equal("", funkce.EXIF2TextValue(274, "9", tabulka))
        ' A value containing an apostrophe must still be matched by the lookup.
        tabulka.AddEXIFsubtagyRow(999, 270, "O'Brien", "with an apostrophe", "")
        Assert.Equal("with an apostrophe", funkce.EXIF2TextValue(270, "O'Brien", tabulka))
    End Sub
End Class
