Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Soap
Imports ExifReader

''' <summary>
''' Applies queued tag changes through the editor and the command-line EEcmd, and checks the saved
''' photos, backups, copies, file dates and reports.
''' </summary>
Public Class ApplyTests
    Inherits EditorTest

    ''' <summary>
    ''' Selects the Artist tag, types the new value and queues it with GlassButton3.
    ''' </summary>
    Private Sub QueueArtist(ByVal hodnota As String)
        SelectTag("Artist")
        Editor.TextBox2.Text = hodnota
        Editor.GlassButton3.PerformClick()
    End Sub

    ''' <summary>Applies the queue (GlassButton2) with the save options that the answer sets.</summary>
    Private Function Apply(ByVal volby As Action(Of FileDateOptions)) As results
        ' GlassButton2 opens FileDateOptions; the handler sets the options and confirms. The
        ' newest results window is the report of this run.
        Drive(Sub() Editor.GlassButton2.PerformClick(),
              Sub(f)
                  volby(CType(f, FileDateOptions))
                  CType(f, FileDateOptions).OK_Button.PerformClick()
              End Sub)
        Return Application.OpenForms.OfType(Of results).Last
    End Function

    <Fact>
    Public Sub ApplyingSavesEveryListedPhotoWithBackupsAndLogsEachChange()
        Dim a As String = Photo("a.jpg"), b As String = Photo("b.jpg")
        Drop(a, b)
        QueueArtist("John")
        Dim puvodni As Byte() = File.ReadAllBytes(a)
        Dim r As results = Apply(Sub(o)
                                     ' The dialog title counts the listed photos and the queued
                                     ' changes.
                                     Assert.Equal("Save 2 file(s) with 1 change(s)", o.Text)
                                     o.RadioButton4.Checked = True
                                     o.CheckBox1.Checked = True
                                 End Sub)
        Assert.Equal({a, b}, r.tv.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        For Each n As TreeNode In r.tv.Nodes
            ' Each photo's node lists one line per change and then the save; ImageIndex 1 marks
            ' each of them as done.
            Assert.Equal({"Modify tag Artist (315) = John, OK", "Save the file, OK"}, n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text))
            Assert.Equal({1, 1}, n.Nodes.Cast(Of TreeNode).Select(Function(c) c.ImageIndex))
        Next
        For Each p As String In {a, b}
            ' Single fails unless exactly one backup matches, and the backup still holds the
            ' photo's previous Artist.
            Using zaloha As New Bitmap(Directory.GetFiles(Dir, Path.GetFileNameWithoutExtension(p) & "_backup_*.jpg").Single)
                Assert.Equal("Jane Doe", ExifReader.ExifReader.EXIFread(zaloha, 315, ""))
            End Using
        Next
        Assert.NotEqual(puvodni, File.ReadAllBytes(a))
        ' A completed apply empties the queue, and the button's count drops to 0.
        Assert.Empty(funkce.SeznamZmen)
        Assert.Equal("Changes (0)", Editor.FsButton5.Text)
    End Sub

    <Fact>
    Public Sub SavedFileTakesTheChosenDate()
        Dim a As String = Photo("a.jpg")
        Drop(a)
        Dim stare As New Date(2001, 2, 3, 4, 5, 6)
        File.SetLastWriteTime(a, stare)
        QueueArtist("John")
        ' RadioButton2 keeps the file's previous write time.
        Apply(Sub(o) o.RadioButton2.Checked = True)
        Assert.Equal(stare, File.GetLastWriteTime(a))
        ' The saved photo has no tags under Mono, so the next two start from a new one.
        For Each volba As Integer In {3, 1}
            StandardPhoto(a)
            ' The change goes straight into the queue, and the private Zmeny is then run by
            ' reflection.
            funkce.SeznamZmen.Add(New PopisZmen(315, "Artist", 2, "Jane Doe", "Joe"))
            Invoke(Editor, "Zmeny")
            ' Starting the window one second early keeps rounding of the file's write time from
            ' failing InRange.
            Dim zacatek As Date = Now.AddSeconds(-1)
            Apply(Sub(o)
                      o.RadioButton3.Checked = (volba = 3)
                      o.RadioButton1.Checked = (volba = 1)
                      o.typ_datumu.SelectedIndex = 1
                  End Sub)
            ' Option 3 with typ_datumu index 1 must give the same fixed date for each fresh photo;
            ' option 1 gives the time of saving, so it is checked against a window.
            If volba = 3 Then
                Assert.Equal(New Date(2020, 5, 6, 7, 8, 9), File.GetLastWriteTime(a))
            Else
                Assert.InRange(File.GetLastWriteTime(a), zacatek, Now)
            End If
        Next
    End Sub

    <Fact>
    Public Sub CopiesGoIntoTheChosenFolderAndTheOriginalsStay()
        Dim a As String = Photo("a.jpg")
        Drop(a)
        QueueArtist("John")
        Dim puvodni As Byte() = File.ReadAllBytes(a)
        Dim cil As String = Directory.CreateDirectory(Path.Combine(Dir, "out")).FullName
        Apply(Sub(o)
                  ' RadioButton5 writes copies into the chosen folder under the same name; the
                  ' original stays byte for byte, and no backups are made.
                  o.RadioButton5.Checked = True
                  o.TextBox1.Text = cil
              End Sub)
        Assert.Equal(puvodni, File.ReadAllBytes(a))
        Using kopie As New Bitmap(Path.Combine(cil, "a.jpg"))
            ' A width of 64 shows the copy is a readable image.
            Assert.Equal(64, kopie.Width)
        End Using
        Assert.Empty(Directory.GetFiles(Dir, "*_backup_*"))
    End Sub

    <Fact>
    Public Sub ChangesDialogListsRemovesAndSavesTheQueueThatEEcmdApplies()
        Dim a As String = Photo("a.jpg")
        Drop(a)
        QueueArtist("John")
        SelectTag("Model")
        ' With Model selected, FsButton6 queues its deletion, an entry with an empty new value.
        Editor.FsButton6.PerformClick()
        funkce.SeznamZmen.Add(New PopisZmen(33437, "FNumber", 5, "", "28/10"))
        Dim soap As String = Path.Combine(Dir, "list.soap")
        Drive(Sub() Editor.FsButton5.PerformClick(),
              Sub(f)
                  Dim c As Changes = CType(f, Changes)
                  Assert.Equal("Queued changes: 3", c.Text)
                  ' ImageIndex follows the kind of change: 0 for the Artist modification, 2 for
                  ' the Model deletion, 1 for the FNumber addition with its empty old value.
                  Assert.Equal({0, 2, 1}, c.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex))
                  ' The first column is empty; tag, name, type, old and new value follow.
                  Assert.Equal({"", "315", "Artist", "2", "Jane Doe", "John"}, c.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                  c.ListView1.Items(0).Selected = True
                  ' Button1 removes the selected Artist entry, which leaves two.
                  c.Button1.PerformClick()
                  Assert.Equal("Queued changes: 2", c.Text)
                  c.Button2.PerformClick()
                  ' The second handler answers the save dialog that these buttons lead to with the
                  ' list's path.
                  c.Button3.PerformClick()
              End Sub,
              Sub(f) SaveAs(f, soap))
        Assert.Equal({272, 33437}, funkce.SeznamZmen.Cast(Of PopisZmen).Select(Function(z) z.Tag))
        Using s As FileStream = File.OpenRead(soap)
            ' The SOAP file holds an ArrayList of PopisZmen; the Model deletion ends with its
            ' empty new value.
            Assert.Equal({"272ModelModel X 100", "33437FNumber28/10"},
                         CType(New SoapFormatter().Deserialize(s), ArrayList).Cast(Of PopisZmen).Select(Function(z) z.Tag & z.Nazev & z.StaraHodnota & z.NovaHodnota))
        End Using
        ' Without an answer, EEcmd applies the saved list to the single photo.
        Dim vystup As String = EEcmd(Nothing, soap, a)
        Assert.Contains("a.jpg" & vbTab & "changing:OK saving:OK  - OK", vystup)
        Assert.Contains("OK:1, Errors:0, Total:1", vystup)
    End Sub

    <Fact>
    Public Sub EEcmdAppliesAListToEveryPhotoBelowAFolderWhenAnsweredY()
        Dim soap As String = Path.Combine(Dir, "list.soap")
        ' UlozitSeznam writes the list without showing the dialog.
        Using cht As New Changes With {.SeznamZmenProp = New ArrayList From {New PopisZmen(315, "Artist", 2, "Jane Doe", "John")}}
            cht.UlozitSeznam(soap)
        End Using
        ' Parent is the photos folder, so finding both a.jpg and sub/b.jpeg shows that subfolders
        ' and the .jpeg extension are covered.
        Dim fotky As String = Directory.CreateDirectory(Path.Combine(Dir, "photos", "sub")).Parent.FullName
        StandardPhoto(Path.Combine(fotky, "a.jpg"))
        StandardPhoto(Path.Combine(fotky, "sub", "b.jpeg"))
        Assert.Contains("Cancelled, exiting...", EEcmd("N", soap, fotky))
        Dim vystup As String = EEcmd("Y", soap, fotky)
        Assert.Contains("You are about to change 2 file(s). Continue [Y/N]?", vystup)
        Assert.Contains("OK:2, Errors:0, Total:2", vystup)
        Assert.Contains("The file or directory 'nowhere.jpg' was not found.", EEcmd(Nothing, soap, "nowhere.jpg"))
        ' An extra argument makes EEcmd print its usage.
        Assert.Contains("EEcmd usage:", EEcmd(Nothing, soap, fotky, "extra"))
    End Sub

    <Fact>
    Public Sub EEcmdStopsAtAListItCannotReadAndReportsWhatFailed()
        Dim a As String = Photo("a.jpg")
        Dim puvodni As Byte() = File.ReadAllBytes(a)
        Dim soap As String = Path.Combine(Dir, "list.soap")
        ' Neither a file that is no list nor a list of something other than changes touches a photo.
        File.WriteAllText(soap, "not a list")
        Assert.DoesNotContain("Processing", EEcmd(Nothing, soap, a))
        Using cht As New Changes With {.SeznamZmenProp = New ArrayList From {New Point(1, 2)}}
            cht.UlozitSeznam(soap)
        End Using
        Dim vystup As String = EEcmd(Nothing, soap, a)
        ' A list of anything but changes is refused with the type's name in the message.
        Assert.Contains("'System.Drawing.Point'", vystup)
        Assert.DoesNotContain("Processing", vystup)
        Assert.Equal(puvodni, File.ReadAllBytes(a))
        ' A failed change stays in the report when a later one succeeds.
        Using cht As New Changes With {.SeznamZmenProp = New ArrayList From {New PopisZmen(33434, "ExposureTime", 5, "1/250", "60"), New PopisZmen(315, "Artist", 2, "Jane Doe", "John")}}
            cht.UlozitSeznam(soap)
        End Using
        ' "60" is no numerator/denominator pair, so the ExposureTime change fails, yet the Artist
        ' change and the save still succeed.
        Assert.Contains("a.jpg" & vbTab & "changing:33434: A rational value is written as numerator/denominator; the tag was not changed. saving:OK  - OK", EEcmd(Nothing, soap, a))
        ' A photo that cannot be overwritten is counted as an error.
        Diagnostics.Process.Start("chattr", "+i """ & a & """").WaitForExit()
        Try
            vystup = EEcmd(Nothing, soap, a)
        Finally
            Diagnostics.Process.Start("chattr", "-i """ & a & """").WaitForExit()
        End Try
        Assert.Contains("OK:0, Errors:1, Total:1", vystup)
    End Sub

    <Fact>
    Public Sub EEcmdReportsTheResultOfEachKindOfChange()
        ' EEcmd's change methods are public and shared, so they are called by reflection with the
        ' bitmap, the change and the tag names.
        Dim zmeny As Type = Assembly.Load("EEcmd").GetType("EXIFeditor.EXIFMakeChanges")
        Dim names As ArrayList = ExifReader.ExifReader.GetEXIFnames("")
        Using bm As New Bitmap(Photo("a.jpg"))
            Dim vysledek As Func(Of String, PopisZmen, String) = Function(metoda, z) CStr(zmeny.GetMethod(metoda).Invoke(Nothing, {bm, z, names}))
            Assert.Equal("OK", vysledek("AddNewTag", New PopisZmen(33437, "FNumber", 5, "", "28/10")))
            Assert.Equal("28/10", ExifReader.ExifReader.EXIFread(bm, 33437, ""))
            ' Tag 0 is GPSVersionID; its byte values are written and read as space-separated
            ' numbers.
            Assert.Equal("OK", vysledek("AddNewTag", New PopisZmen(0, "GPSVersionID", 1, "", "2 2 0 0")))
            Assert.Equal("2 2 0 0", ExifReader.ExifReader.EXIFread(bm, 0, ""))
            Assert.Equal("OK", vysledek("ModifyTag", New PopisZmen(274, "Orientation", 3, "6", "1")))
            Assert.Equal("1", ExifReader.ExifReader.EXIFread(bm, 274, ""))
            ' "up" is no number, so the change fails and Orientation keeps 1.
            Assert.NotEqual("OK", vysledek("ModifyTag", New PopisZmen(274, "Orientation", 3, "1", "up")))
            Assert.Equal("1", ExifReader.ExifReader.EXIFread(bm, 274, ""))
            Assert.Equal("OK", vysledek("DelTag", New PopisZmen(272, "Model", 2, "Model X 100", "")))
            Assert.DoesNotContain(272, bm.PropertyIdList)
            ' Deleting a tag the image no longer has fails.
            Assert.NotEqual("OK", vysledek("DelTag", New PopisZmen(272, "Model", 2, "Model X 100", "")))
        End Using
    End Sub
End Class
