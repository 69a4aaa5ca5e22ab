Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text

''' <summary>
''' Makes the tests' photos: a plain JPEG with a little-endian EXIF block holding the given tags in
''' IFD0, the EXIF IFD and the GPS IFD.
''' </summary>
Public Module Photos
    Public Structure ExifTag
        Public Id As Integer
        Public Type As Short
        Public Value As Byte()
    End Structure

    ''' <summary>A numeric tag; rationals take numerator and denominator in turn.</summary>
    Public Function Tag(ByVal id As Integer, ByVal type As Short, ByVal ParamArray values() As Long) As ExifTag
        Dim ms As New MemoryStream
        Dim w As New BinaryWriter(ms)
        For Each v As Long In values
            ' Each value is written at the type's width, so a rational given 1, 250 becomes two
            ' unsigned 32-bit words, 8 bytes in all; types with no case, such as 9 and 10, go out
            ' as signed 32-bit.
            Select Case type
                Case 1, 7 : w.Write(CByte(v))
                Case 3 : w.Write(CUShort(v))
                Case 4, 5 : w.Write(CUInt(v))
                Case Else : w.Write(CInt(v))
            End Select
        Next
        Return New ExifTag With {.Id = id, .Type = type, .Value = ms.ToArray}
    End Function

    ''' <summary>An ASCII tag (type 2, with its NUL) or, with type 7, undefined bytes of the text.</summary>
    Public Function Text(ByVal id As Integer, ByVal s As String, Optional ByVal type As Short = 2) As ExifTag
        ' With type 2 the NUL is part of the value, so "TestCam" gives 8 bytes and a count of 8.
        Return New ExifTag With {.Id = id, .Type = type, .Value = Encoding.ASCII.GetBytes(If(type = 2, s & vbNullChar, s))}
    End Function

    ''' <summary>The photo most tests use.</summary>
    Public Function StandardPhoto(ByVal path As String) As String
        ' Four ASCII tags and the orientation land in IFD0, and the rest go to the EXIF IFD; no
        ' GPS IFD is written.
        Return MakePhoto(path, Text(271, "TestCam"), Text(272, "Model X 100"), Text(315, "Jane Doe"),
                         Text(306, "2020:05:06 07:08:09"), Text(36867, "2020:05:06 07:08:09"), Tag(33434, 5, 1, 250),
                         Tag(34855, 3, 200), Tag(274, 3, 6), Text(37510, "ASCII" & New String(vbNullChar, 3) & "hello", 7),
                         Text(36864, "0221", 7))
    End Function

    Public Function MakePhoto(ByVal path As String, ByVal ParamArray tags() As ExifTag) As String
        ' Tags are routed by id alone: ids 0 to 30 go to GPS, 256 to 532 and 33432 go to IFD0, and
        ' any other id goes to EXIF.
        Dim gps As List(Of ExifTag) = tags.Where(Function(t) t.Id <= 30).ToList
        Dim ifd0 As List(Of ExifTag) = tags.Where(Function(t) (t.Id >= 256 AndAlso t.Id <= 532) OrElse t.Id = 33432).ToList
        Dim exif As List(Of ExifTag) = tags.Except(gps).Except(ifd0).ToList
        ' Pointer entries are added before IFD0 is measured, so its size already counts them; each
        ' zero is replaced once its offset is known.
        If exif.Count > 0 Then ifd0.Add(Tag(34665, 4, 0))
        If gps.Count > 0 Then ifd0.Add(Tag(34853, 4, 0))
        ' The pointers' values do not change IFD0's size, so the other IFDs follow it.
        Dim start As Integer = 8 + IfdBytes(ifd0, 8).Length
        Dim dalsi As New List(Of Byte)
        For Each skupina As KeyValuePair(Of Integer, List(Of ExifTag)) In {New KeyValuePair(Of Integer, List(Of ExifTag))(34665, exif), New KeyValuePair(Of Integer, List(Of ExifTag))(34853, gps)}
            If skupina.Value.Count = 0 Then Continue For
            ' Offsets count from the TIFF header. For StandardPhoto, IFD0 is 2 + 6×12 + 4 bytes
            ' plus 50 bytes of out-of-line text, 128 in all, so the EXIF IFD starts at 136.
            ifd0(ifd0.FindIndex(Function(t) t.Id = skupina.Key)) = Tag(skupina.Key, 4, start + dalsi.Count)
            dalsi.AddRange(IfdBytes(skupina.Value, start + dalsi.Count))
        Next
        ' The "Exif" identifier is followed by a little-endian TIFF header, and every offset in
        ' the IFDs is measured from its "II".
        Dim app1 As New List(Of Byte)(Encoding.ASCII.GetBytes("Exif" & vbNullChar & vbNullChar & "II*" & vbNullChar))
        app1.AddRange(BitConverter.GetBytes(8))
        app1.AddRange(IfdBytes(ifd0, 8))
        app1.AddRange(dalsi)
        Dim jpg As New MemoryStream
        Using b As New Bitmap(64, 48)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.SkyBlue)
            End Using
            b.Save(jpg, ImageFormat.Jpeg)
        End Using
        Dim obsah As Byte() = jpg.ToArray
        Using f As New FileStream(path, FileMode.Create)
            ' APP1 goes right after the 2-byte start-of-image marker. Its big-endian length counts
            ' its own 2 bytes but not the marker, and CByte throws once that length exceeds 65535.
            f.Write(obsah, 0, 2)
            f.Write(New Byte() {&HFF, &HE1, CByte((app1.Count + 2) >> 8), CByte((app1.Count + 2) And &HFF)}, 0, 4)
            f.Write(app1.ToArray, 0, app1.Count)
            f.Write(obsah, 2, obsah.Length - 2)
        End Using
        Return path
    End Function

    Private Function IfdBytes(ByVal tags As List(Of ExifTag), ByVal start As Integer) As Byte()
        Dim serazene As List(Of ExifTag) = tags.OrderBy(Function(t) t.Id).ToList
        Dim ms As New MemoryStream
        Dim w As New BinaryWriter(ms)
        Dim data As New MemoryStream
        ' Out-of-line values follow the count, the 12-byte entries and the 4-byte next-IFD offset:
        ' 6 entries at offset 8 give 8 + 2 + 72 + 4 = 86.
        Dim dataStart As Integer = start + 2 + 12 * serazene.Count + 4
        w.Write(CUShort(serazene.Count))
        For Each t As ExifTag In serazene
            w.Write(CUShort(t.Id))
            w.Write(CUShort(t.Type))
            ' The count is in units of the type: 2 bytes for SHORT, 4 for LONG and SLONG, 8 for
            ' the rationals, otherwise 1.
            w.Write(CUInt(t.Value.Length \ If(t.Type = 3, 2, If(t.Type = 4 OrElse t.Type = 9, 4, If(t.Type = 5 OrElse t.Type = 10, 8, 1)))))
            ' Values of up to 4 bytes sit left-justified in the entry, padded with zeros.
            If t.Value.Length <= 4 Then
                w.Write(t.Value)
                w.Write(New Byte(3 - t.Value.Length) {})
            Else
                w.Write(CUInt(dataStart + data.Length))
                data.Write(t.Value, 0, t.Value.Length)
                ' Padding keeps each later value on an even offset.
                If data.Length Mod 2 = 1 Then data.WriteByte(0)
            End If
        Next
        ' A next-IFD offset of 0 ends the chain.
        w.Write(0UI)
        w.Write(data.ToArray)
        Return ms.ToArray
    End Function
End Module
