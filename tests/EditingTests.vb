Imports System.IO
Imports ExifReader

Public Class EditingTests
    Inherits EditorTest

    ''' <summary>
    ''' Gives the texts of the main window's tag list, so a test can check whether a tag is still
    ''' listed after a change.
    ''' </summary>
    Private Function TagNames() As IEnumerable(Of String)
        Return Editor.ComboBox1.Items.Cast(Of ListBoxItem_ext).Select(Function(t) t.Text)
    End Function

    ''' <summary>
    ''' Flattens a queued change into five strings: tag ID, name, type code, old value and new
    ''' value. One Assert.Equal can then compare all five fields; the two numbers go through CStr.
    ''' </summary>
    Private Shared Function Popis(ByVal z As PopisZmen) As String()
        Return {CStr(z.Tag), z.Nazev, CStr(z.Type), z.StaraHodnota, z.NovaHodnota}
    End Function

    <Fact>
    Public Sub SelectingATagShowsItsValueIdsAndType()
        Drop(Photo("a.jpg"))
        SelectTag("ExposureTime")
        ' The standard photo's ExposureTime is 1/250, with ID 33434 (829a in hex) and type code 5.
        Assert.Equal({"1/250", "33434", "829a"}, {Editor.TextBox2.Text, Editor.TextBox3.Text, Editor.TextBox4.Text})
        Assert.Equal("EXIF type: 5 (Rational)", Editor.StatusBar1.Panels(0).Text)
        ' The status panel shows the short type name, and the tooltip on the status bar shows the
        ' long description for the same code.
        Assert.Equal(ExifReader.ExifReader.EXIFTypeToString(5, True), Editor.ToolTip1.GetToolTip(Editor.StatusBar1))
        ' Which buttons are enabled depends on the selected tag. The date button (FsButton8) is
        ' off for ExposureTime and on for DateTimeOriginal. The change button (GlassButton3) is
        ' off for ExifVersion but on for UserComment, though both tags have type 7.
        Assert.True(Editor.GlassButton3.Enabled)
        Assert.False(Editor.FsButton8.Enabled)
        SelectTag("DateTimeOriginal")
        Assert.True(Editor.FsButton8.Enabled)
        SelectTag("ExifVersion")
        Assert.False(Editor.GlassButton3.Enabled)
        SelectTag("UserComment")
        Assert.True(Editor.GlassButton3.Enabled)
    End Sub

    <Fact>
    Public Sub ChangedValueIsQueuedByButtonAndCtrlS()
        Drop(Photo("a.jpg"))
        SelectTag("Artist")
        Editor.TextBox2.Text = "John"
        Editor.GlassButton3.PerformClick()
        ' The old value "Jane Doe" is read from the photo when the change is queued; type code 2
        ' is ASCII.
        Assert.Equal({"315", "Artist", "2", "Jane Doe", "John"}, Popis(funkce.SeznamZmen(0)))
        Assert.Equal("Changes (1)", Editor.FsButton5.Text)
        Assert.Equal("The change was added to the queue.", Editor.StatusBar1.Panels(0).Text)
        Editor.TextBox2.Text = "Joe"
        ' Ctrl+S reaches the same path as the button through Form1_KeyUp. A second change to the
        ' same tag is appended at index 1 rather than replacing the first, so the count becomes 2.
        Invoke(Editor, "Form1_KeyUp", Editor, New KeyEventArgs(Keys.Control Or Keys.S))
        Assert.Equal("Joe", CType(funkce.SeznamZmen(1), PopisZmen).NovaHodnota)
        Assert.Equal("Changes (2)", Editor.FsButton5.Text)
    End Sub

    <Fact>
    Public Sub AddTagOffersTheMissingTagsAndQueuesAValidValue()
        Drop(Photo("a.jpg"))
        ' The second lambda receives the dialog that the click opens, as f, and works it before
        ' the test goes on.
        Drive(Sub() Editor.FsButton2.PerformClick(),
              Sub(f)
                  Dim d As NewExifTag = CType(f, NewExifTag)
                  Dim nabidka As List(Of String) = d.FlatComboBox1.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList
                  ' Tags the photo already has, such as Make, are not offered, and neither is
                  ' MakerNote. FNumber, which the photo lacks, is offered.
                  Assert.DoesNotContain("Make", nabidka)
                  Assert.DoesNotContain("MakerNote", nabidka)
                  Assert.Contains("FNumber", nabidka)
                  d.FlatComboBox1.SelectedIndex = nabidka.IndexOf("FNumber")
                  ' Choosing a name fills in its ID, type code and type name from the standard
                  ' list.
                  Assert.Equal({"33437", "5", "Rational"}, {d.TextBox2.Text, d.TextBox3.Text, d.TextBox4.Text})
                  d.TextBox1.Text = "72"
                  d.GlassButton1.PerformClick()
                  ' A bare number is refused for a Rational: the reason is set on the error
                  ' provider and the dialog stays open.
                  Assert.Equal("The value must be a fraction numerator/denominator, such as 1/250.", d.err.GetError(d.TextBox1))
                  Invoke(d, "TextBox1_Enter", d.TextBox1, EventArgs.Empty)
                  d.TextBox1.Text = "28/10"
                  d.GlassButton1.PerformClick()
              End Sub)
        ' An added tag is queued with an empty old value; when the queue is applied, such entries
        ' are reported as "Add tag".
        Assert.Equal({"33437", "FNumber", "5", "", "28/10"}, Popis(funkce.SeznamZmen.Cast(Of PopisZmen).Single))
        Assert.Equal("Changes (1)", Editor.FsButton5.Text)
    End Sub

    <Fact>
    Public Sub DeleteDropsTheTagFromTheListAndQueuesIt()
        Drop(Photo("a.jpg"))
        SelectTag("Artist")
        ' Deleting removes the tag from the list at once but writes nothing yet. The tag is queued
        ' with an empty new value, which is reported as "Delete tag" when the queue is applied.
        Editor.FsButton6.PerformClick()
        Assert.DoesNotContain("Artist", TagNames)
        Dim z As PopisZmen = funkce.SeznamZmen.Cast(Of PopisZmen).Single
        Assert.Equal({"315", "Artist", "2", "Jane Doe", ""}, Popis(z))
    End Sub

    <Fact>
    Public Sub DateDialogGivesTheChosenDateAndTime()
        Drop(Photo("a.jpg"))
        SelectTag("DateTimeOriginal")
        Drive(Sub() Editor.FsButton8.PerformClick(),
              Sub(f)
                  Dim d As UpravaDatumu = CType(f, UpravaDatumu)
                  ' The dialog opens on the tag's current value, 2020:05:06 07:08:09, split into
                  ' the calendar date and hour 7.
                  Assert.Equal(New Date(2020, 5, 6), d.MonthCalendar1.SelectionStart)
                  Assert.Equal(7D, d.NumericUpDown1.Value)
                  d.MonthCalendar1.SetDate(New Date(2021, 12, 24))
                  d.NumericUpDown1.Value = 9
                  d.NumericUpDown2.Value = 4
                  d.NumericUpDown3.Value = 0
                  d.OK_Button.PerformClick()
              End Sub)
        ' The result is written back as yyyy:MM:dd HH:mm:ss with zero padding, so hour 9, minute 4
        ' and second 0 give 09:04:00.
        Assert.Equal("2021:12:24 09:04:00", Editor.TextBox2.Text)
        ' Ctrl+D opens the same dialog; cancelling it leaves the field as it was.
        Drive(Sub() Invoke(Editor, "Form1_KeyUp", Editor, New KeyEventArgs(Keys.Control Or Keys.D)), Sub(f) CType(f, UpravaDatumu).Cancel_Button.PerformClick())
        Assert.Equal("2021:12:24 09:04:00", Editor.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub RuleIsQueuedAndBecomesEachPhotosOwnValue()
        Drop(Photo("a.jpg"))
        SelectTag("Artist")
        Drive(Sub() Editor.FsButton9.PerformClick(),
              Sub(f)
                  Dim d As OpenAdvancedFeatures = CType(f, OpenAdvancedFeatures)
                  ' With these choices the dialog builds a rule that puts the text before the
                  ' value; its preview applies the rule to the current value "Jane Doe".
                  d.RadioButton1.Checked = True
                  d.RadioButton3.Checked = True
                  d.TextBox1.Text = "by "
                  Assert.Equal("by Jane Doe", d.TextBox2.Text)
                  d.GlassButton1.PerformClick()
              End Sub)
        ' The field receives the rule, not its result. The rule is a code, the value it was built
        ' from and the added text, each in double quotes and separated by semicolons, inside <<
        ' and >>.
        Assert.Equal("<<$SAB;""Jane Doe"";""by "">>", Editor.TextBox2.Text)
        ' The dialog reopens on the rule; text holding the rule's own marks stays whole in it.
        Dim pripis As String = "by ""Al; 100%"" >> "
        Drive(Sub() Editor.FsButton9.PerformClick(),
              Sub(f)
                  Dim d As OpenAdvancedFeatures = CType(f, OpenAdvancedFeatures)
                  Assert.Equal("by ", d.TextBox1.Text)
                  d.TextBox1.Text = pripis
                  d.GlassButton1.PerformClick()
              End Sub)
        ' A fresh dialog given only tag 315 and the field text parses the rule back. The added
        ' text comes out whole, and the preview puts it before "Jane Doe".
        Using d As New OpenAdvancedFeatures With {.ExifTag = 315, .Hodnota = Editor.TextBox2.Text}
            Assert.Equal({pripis, pripis & "Jane Doe"}, {d.TextBox1.Text, d.TextBox2.Text})
        End Using
        Editor.GlassButton3.PerformClick()
        ' Applying the queued rule to a second photo whose Artist is "Bob" uses that photo's
        ' value, not the "Jane Doe" stored in the rule.
        Using bm As New Bitmap(MakePhoto(Path.Combine(Dir, "b.jpg"), Text(315, "Bob")))
            Dim log As ArrayList = Invoke(Editor, "ZapsatZmeny", bm)
            Assert.Equal(pripis & "Bob", ExifReader.ExifReader.EXIFread(bm, 315, ""))
            Assert.Equal("Modify tag Artist (315) = " & pripis & "Bob", Field(log(0), "operace"))
        End Using
    End Sub

    <Fact>
    Public Sub UndoDropsTheQueueAndClearEmptiesTheList()
        Drop(Photo("a.jpg"), Photo("b.jpg"))
        SelectTag("Artist")
        ' Undo (GlassButton5) empties the queue and brings the deleted Artist back into the list.
        Editor.FsButton6.PerformClick()
        Editor.GlassButton5.PerformClick()
        Assert.Empty(funkce.SeznamZmen)
        Assert.Contains("Artist", TagNames)
        SelectTag("Artist")
        Editor.GlassButton3.PerformClick()
        ' Clear (GlassButton4) asks for confirmation. After "Yes", the file list and the queue are
        ' empty, the button is hidden and the title returns to the program name.
        Drive(Sub() Editor.GlassButton4.PerformClick(), Sub(f) Click(f, "Yes"))
        Assert.Equal(0, Editor.filelist.Items.Count)
        Assert.Empty(funkce.SeznamZmen)
        Assert.False(Editor.GlassButton4.Visible)
        Assert.Equal("EXIFeditor", Editor.Text)
    End Sub

    <Fact>
    Public Sub NewTagValuesMustFitTheirType()
        ' The dialog is used on its own here, filled with every name that GetEXIFnames("")
        ' returns.
        Using d As New NewExifTag
            d.FlatComboBox1.Items.AddRange(ExifReader.ExifReader.GetEXIFnames("").ToArray)
            Dim prijata As Func(Of Integer, String, Boolean) =
                Function(tag, hodnota)
                    ' DialogResult is reset before each try so that an earlier accepted value
                    ' cannot make a later one look accepted. A value counts as accepted when the
                    ' click sets DialogResult to OK.
                    d.DialogResult = DialogResult.None
                    d.FlatComboBox1.SelectedItem = d.FlatComboBox1.Items.Cast(Of ExifReader.ExifReader.EXIFnamesClass).First(Function(n) n.IDtag = tag)
                    Invoke(d, "TextBox1_Enter", d.TextBox1, EventArgs.Empty)
                    d.TextBox1.Text = hodnota
                    Invoke(d, "GlassButton1_Click", d.GlassButton1, EventArgs.Empty)
                    Return d.DialogResult = DialogResult.OK
                End Function
            ' A Short (274) refuses letters. A Rational (33437) needs a whole
            ' numerator/denominator such as 72/1. ASCII text (315) refuses characters outside
            ' ASCII, such as "ř".
            Assert.False(prijata(274, "a"))
            Assert.True(prijata(274, "6"))
            Assert.False(prijata(33437, "72"))
            Assert.False(prijata(33437, "a/1"))
            Assert.True(prijata(33437, "72/1"))
            Assert.False(prijata(315, "Jiří"))
            Assert.True(prijata(315, "Jane"))
            ' For UserComment (37510) the OK button is disabled, so no value can be entered in
            ' this dialog.
            d.FlatComboBox1.SelectedItem = d.FlatComboBox1.Items.Cast(Of ExifReader.ExifReader.EXIFnamesClass).First(Function(n) n.IDtag = 37510)
            Assert.False(d.GlassButton1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RulesTurnIntoThePhotosOwnValue()
        Using bm As New Bitmap(Photo("a.jpg"))
            ' Neither the old value "*" nor the rule's quoted "x" is used as input. Each rule
            ' works on the tag's value read from the bitmap.
            Dim hodnota As Func(Of Integer, String, String) = Function(tag, pravidlo) OpenAdvancedFeatures.ProcessValue(bm, New PopisZmen(tag, "", 2, "*", pravidlo))
            ' Starting from "Jane Doe": SAA appends text, SAB prepends it, SR replaces "Doe" with
            ' "Roe", and SCU and SCL change the case.
            Assert.Equal("Jane Doe!", hodnota(315, "<<$SAA;""x"";""!"">>"))
            Assert.Equal("by Jane Doe", hodnota(315, "<<$SAB;""x"";""by "">>"))
            Assert.Equal("Jane Roe", hodnota(315, "<<$SR;""x"";""Doe"";""Roe"">>"))
            Assert.Equal("JANE DOE", hodnota(315, "<<$SCU;""x"">>"))
            Assert.Equal("jane doe", hodnota(315, "<<$SCL;""x"">>"))
            ' 2020:05:06 07:08:09 plus 1 year, 2 months, 3 days, 4 h, 5 min and 6 s gives
            ' 2021:07:09 11:13:15. DS subtracts the same amount, giving 2019:03:03 03:03:03.
            Assert.Equal("2021:07:09 11:13:15", hodnota(36867, "<<$DA;""x"";1y2M3d4h5m6s>>"))
            Assert.Equal("2019:03:03 03:03:03", hodnota(36867, "<<$DS;""x"";1y2M3d4h5m6s>>"))
            ' Text without the << >> marks is returned unchanged.
            Assert.Equal("plain", hodnota(315, "plain"))
            ' The photo has no DateTimeDigitized to shift: the rule fails rather than become the value.
            Assert.ThrowsAny(Of Exception)(Function() hodnota(36868, "<<$DA;""x"";1y2M3d4h5m6s>>"))
        End Using
    End Sub

    <Fact>
    Public Sub AppliedQueueAddsModifiesDeletesAndWarnsOfARationalWithoutSlash()
        ' The log follows the queue order. Entries with an empty old value are added, and entries
        ' with an empty new value are deleted.
        funkce.SeznamZmen.AddRange({New PopisZmen(33437, "FNumber", 5, "", "28/10"), New PopisZmen(315, "Artist", 2, "Jane Doe", "John"),
                                    New PopisZmen(272, "Model", 2, "Model X 100", ""), New PopisZmen(33434, "ExposureTime", 5, "1/250", "60"),
                                    New PopisZmen(5, "GPSAltitudeRef", 1, "", "1")})
        Using bm As New Bitmap(Photo("a.jpg"))
            Dim log As ArrayList = Invoke(Editor, "ZapsatZmeny", bm)
            ' Each log entry holds the operation text, a result and an icon number. The Rational
            ' "60" has no slash, so it is refused with icon 2 and the tag keeps 1/250. The other
            ' entries still apply, each with icon 1.
            Assert.Equal({"Add tag FNumber (33437) = 28/10|OK|1", "Modify tag Artist (315) = John|OK|1", "Delete tag Model (272)|OK|1",
                          "Modify tag ExposureTime (33434) = 60|A rational value is written as numerator/denominator; the tag was not changed.|2",
                          "Add tag GPSAltitudeRef (5) = 1|OK|1"},
                         log.Cast(Of Object).Select(Function(l) String.Format("{0}|{1}|{2}", Field(l, "operace"), Field(l, "vysledek"), CInt(Field(l, "ikona")))))
            Assert.Equal("28/10", ExifReader.ExifReader.EXIFread(bm, 33437, ""))
            Assert.Equal("John", ExifReader.ExifReader.EXIFread(bm, 315, ""))
            Assert.DoesNotContain(272, bm.PropertyIdList)
            Assert.Equal("1/250", ExifReader.ExifReader.EXIFread(bm, 33434, ""))
            Assert.Equal("1", ExifReader.ExifReader.EXIFread(bm, 5, ""))
        End Using
    End Sub
End Class
