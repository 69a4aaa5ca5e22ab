Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports ExifReader

Public Class ExifReaderTests
    Inherits EditorTest

    ''' <summary>
    ''' Returns the hex text of a tag's raw bytes, such as "03-00", so writes can be checked byte
    ''' for byte.
    ''' </summary>
    Private Shared Function Bytes(ByVal bm As Bitmap, ByVal id As Integer) As String
        Return BitConverter.ToString(bm.GetPropertyItem(id).Value)
    End Function

    <Fact>
    Public Sub OpenedPhotoListsItsTagsWithNamesTypesAndValues()
        Drop(Photo("a.jpg"))
        Dim tagy As Dictionary(Of String, ListBoxItem_ext) = Editor.ComboBox1.Items.Cast(Of ListBoxItem_ext).ToDictionary(Function(t) t.Text)
        ' Each row gives the tag name, its decimal ID, its type code and the value text the list
        ' shows for it.
        For Each ocekavany As String() In {({"Make", "271", "2", "TestCam"}), ({"Model", "272", "2", "Model X 100"}), ({"Artist", "315", "2", "Jane Doe"}),
                                           ({"DateTimeOriginal", "36867", "2", "2020:05:06 07:08:09"}), ({"ExposureTime", "33434", "5", "1/250"}),
                                           ({"ISOSpeedRatings", "34855", "3", "200"}), ({"Orientation", "274", "3", "6"}), ({"UserComment", "37510", "7", "hello"}),
                                           ({"ExifVersion", "36864", "7", "0221"})}
            Dim t As ListBoxItem_ext = tagy(ocekavany(0))
            Assert.Equal(ocekavany.Skip(1), {CStr(t.EXIFtag), CStr(t.EXIFtyp), t.EXIFHodnota})
        Next
    End Sub

    <Fact>
    Public Sub ValueTextsOfEachType()
        ' As the expected texts show, each Tag call gives an ID, a type code and then its values.
        ' Each Text call gives an ID, a string and, optionally, a type code.
        Dim soubor As String = MakePhoto(Path.Combine(Dir, "types.jpg"), Tag(0, 1, 2, 2, 0, 0), Text(1, "N"), Tag(258, 3, 8, 8, 8),
                                         Tag(40962, 4, 640), Tag(2, 5, 50, 1, 5, 1, 30, 1), Tag(37380, 10, -1, 3),
                                         Tag(37121, 7, 1, 2, 3, 0), Text(36864, "0221", 7), Tag(41728, 7, 3))
        Using bm As New Bitmap(soubor)
            Dim hodnoty As Dictionary(Of Integer, ExifReader.ExifReader.EXIFzaznam) = New ExifReader.ExifReader().GetAllEXIFdata(bm).Cast(Of ExifReader.ExifReader.EXIFzaznam).ToDictionary(Function(z) z.Tag)
            ' Several values are joined with single spaces; Byte, Short and Undefined values
            ' appear as decimal numbers.
            Assert.Equal("2 2 0 0", hodnoty(0).Value)
            Assert.Equal("GPSVersionID", hodnoty(0).Nazev)
            Assert.Equal("N", hodnoty(1).Value)
            Assert.Equal("8 8 8", hodnoty(258).Value)
            Assert.Equal("640", hodnoty(40962).Value)
            ' Rationals appear as numerator/denominator pairs (three of them for this GPS tag). A
            ' signed rational keeps its sign in the numerator.
            Assert.Equal("50/1 5/1 30/1", hodnoty(2).Value)
            Assert.Equal("-1/3", hodnoty(37380).Value)
            Assert.Equal("1 2 3 0", hodnoty(37121).Value)
            Assert.Equal("0221", hodnoty(36864).Value)
            ' EXIFread returns its third argument when the tag is absent, as with Make (271) here.
            Assert.Equal("3", ExifReader.ExifReader.EXIFread(bm, 41728, "none"))
            Assert.Equal("none", ExifReader.ExifReader.EXIFread(bm, 271, "none"))
        End Using
    End Sub

    <Fact>
    Public Sub WritesSetOrAddExactlyTheirTagsAndRemovalDropsOne()
        Using bm As New Bitmap(Photo("w.jpg"))
            ' The raw bytes of every tag are saved first, so the test can prove that tags it did
            ' not write stay identical.
            Dim pred As Dictionary(Of Integer, String) = bm.PropertyIdList.ToDictionary(Function(id) id, Function(id) Bytes(bm, id))
            ExifReader.ExifReader.EXIFwrite(bm, 315, "John")
            ExifReader.ExifReader.EXIFwrite(bm, 270, "A view")
            ExifReader.ExifReader.EXIFwrite(bm, 274, CShort(3))
            ExifReader.ExifReader.EXIFwrite(bm, 40962, 640)
            ExifReader.ExifReader.EXIFwrite(bm, 33434, 1, 125)
            ExifReader.ExifReader.EXIFwrite(bm, 37510, "bye")
            ExifReader.ExifReader.EXIFwrite(bm, 41728, "3")
            ExifReader.ExifReader.EXIFRemoveTag(bm, 272)

            ' ASCII values are stored with a trailing NUL. A tag the photo lacked (270) is created
            ' with type 2.
            Assert.Equal(BitConverter.ToString(Encoding.ASCII.GetBytes("John" & vbNullChar)), Bytes(bm, 315))
            Assert.Equal(BitConverter.ToString(Encoding.ASCII.GetBytes("A view" & vbNullChar)), Bytes(bm, 270))
            Assert.Equal(2, bm.GetPropertyItem(270).Type)
            ' Numbers are stored little-endian. Short 3 is 03-00, and Long 640 (0x280) is
            ' 80-02-00-00. The rational 1/125 is two four-byte numbers, 1 and 0x7D.
            Assert.Equal("03-00", Bytes(bm, 274))
            Assert.Equal("80-02-00-00", Bytes(bm, 40962))
            Assert.Equal(4, bm.GetPropertyItem(40962).Type)
            Assert.Equal("01-00-00-00-7D-00-00-00", Bytes(bm, 33434))
            ' UserComment gets an eight-byte character code before the text: "ASCII" plus three
            ' NULs, as the EXIF standard lays out for that tag.
            Assert.Equal(BitConverter.ToString(Encoding.ASCII.GetBytes("ASCII" & New String(vbNullChar, 3) & "bye")), Bytes(bm, 37510))
            Assert.Equal("03", Bytes(bm, 41728))
            Assert.DoesNotContain(272, bm.PropertyIdList)
            Dim zmenene As Integer() = {315, 270, 274, 40962, 33434, 37510, 41728, 272}
            For Each id As Integer In pred.Keys.Except(zmenene)
                Assert.Equal(pred(id), Bytes(bm, id))
            Next
            ' The ID set must equal the untouched IDs plus the written ones, with 272 removed and
            ' nothing extra.
            Assert.Equal(pred.Keys.Except(zmenene).Concat({315, 270, 274, 40962, 33434, 37510, 41728}).OrderBy(Function(i) i), bm.PropertyIdList.OrderBy(Function(i) i))
        End Using
    End Sub

    <Fact>
    Public Sub NamesAndTypesFollowTheBitmapElseTheStandard()
        Dim names As ArrayList = ExifReader.ExifReader.GetEXIFnames("")
        Dim expo As ExifReader.ExifReader.EXIFnamesClass = names.Cast(Of ExifReader.ExifReader.EXIFnamesClass).Single(Function(n) n.IDtag = 33434)
        Assert.Equal("ExposureTime", expo.ToString)
        Assert.Equal(5, expo.Type)
        ' With the last argument True, the decimal ID is added in brackets. An ID not among the
        ' names comes back in hex form.
        Assert.Equal("Make", ExifReader.ExifReader.IdToName(271, names, False))
        Assert.Equal("Make (271)", ExifReader.ExifReader.IdToName(271, names, True))
        Assert.Equal("0xC4A5", ExifReader.ExifReader.IdToName(&HC4A5, names, False))
        ' A width stored as Short stays Short, where the standard has Long.
        Using bm As New Bitmap(MakePhoto(Path.Combine(Dir, "s.jpg"), Tag(256, 3, 64), Text(271, "TestCam")))
            ' The bitmap's stored type wins over the standard. Tag 256 is Short (3) in this photo
            ' but Long (4) when no bitmap is given.
            Assert.Equal(5, ExifReader.ExifReader.EXIFtype(bm, 33437))
            Assert.Equal(3, ExifReader.ExifReader.EXIFtype(bm, 256))
            Assert.Equal(4, ExifReader.ExifReader.EXIFtype(Nothing, 256))
            Assert.Equal(7, ExifReader.ExifReader.EXIFtype(Nothing, 37510))
            ' 100 is 0x64, so the write produces two bytes and keeps the tag's existing Short
            ' type.
            ExifReader.ExifReader.EXIFwrite(bm, 256, 100)
            Assert.Equal("64-00", Bytes(bm, 256))
        End Using
    End Sub

    <Fact>
    Public Sub TypeTextsShortAndLong()
        Dim kody As Short() = {1, 2, 3, 4, 5, 7, 9, 10}
        ' Each code maps to a short name; passing True instead gives a sentence about the values
        ' the type allows.
        Assert.Equal({"Byte", "ASCII", "Short", "Long", "Rational", "Undefined", "SLong", "SRational"}, kody.Select(Function(k) ExifReader.ExifReader.EXIFTypeToString(k, False)))
        Assert.Equal("Rational: fractions numerator/denominator of whole numbers from 0, such as 1/250", ExifReader.ExifReader.EXIFTypeToString(5, True))
    End Sub

    <Fact>
    Public Sub EditorAndEEcmdWriteTheSameForEachType()
        ' Form1 names the types String, Short, ULong, URational, UndefinedOne, SLong, SRational; EEcmd
        ' names the same codes String, UInt16, UInt32, Unsigned, Custom, Int, UnsignedFloat.
        Dim zmeny As New ArrayList From {New PopisZmen(315, "Artist", 2, "Jane Doe", "John"), New PopisZmen(274, "Orientation", 3, "6", "1"),
                                         New PopisZmen(40962, "PixelXDimension", 4, "", "640"), New PopisZmen(33434, "ExposureTime", 5, "1/250", "1/60"),
                                         New PopisZmen(37380, "ExposureBiasValue", 10, "", "-1/3"), New PopisZmen(37510, "UserComment", 7, "hello", "bye"),
                                         New PopisZmen(&HC4A5, "0xC4A5", 9, "", "-5")}
        ' EEcmd is loaded by assembly name, and its static queue field is set through reflection
        ' to the same list the editor gets. Both writers therefore apply identical changes.
        Dim eecmd As Assembly = Assembly.Load("EEcmd")
        eecmd.GetType("EXIFeditor.Module1").GetField("SeznamZmenCMD").SetValue(Nothing, zmeny)
        funkce.SeznamZmen.AddRange(zmeny)
        ' Both bitmaps start from the standard photo, so any difference after the writes comes
        ' from the two writers.
        Using vEditoru As New Bitmap(Photo("e.jpg")), prikaz As New Bitmap(Photo("c.jpg"))
            Invoke(Editor, "ZapsatZmeny", vEditoru)
            ' EEcmd's writer returns "OK" once it has applied the queue.
            Assert.Equal("OK", eecmd.GetType("EXIFeditor.EXIFMakeChanges").GetMethod("ZapsatZmeny").Invoke(Nothing, {prikaz}))
            Assert.Equal("John", ExifReader.ExifReader.EXIFread(vEditoru, 315, ""))
            Assert.Equal("bye", ExifReader.ExifReader.EXIFread(vEditoru, 37510, ""))
            ' The two results must have the same tag IDs, and for each ID the same type and the
            ' same bytes.
            Assert.Equal(vEditoru.PropertyIdList.OrderBy(Function(i) i), prikaz.PropertyIdList.OrderBy(Function(i) i))
            For Each id As Integer In vEditoru.PropertyIdList
                Assert.Equal(vEditoru.GetPropertyItem(id).Type, prikaz.GetPropertyItem(id).Type)
                Assert.Equal(Bytes(vEditoru, id), Bytes(prikaz, id))
            Next
        End Using
    End Sub
End Class
