Imports System.Drawing.Imaging
Imports System.Text

Namespace Global.ExifReader
    ''' <summary>
    ''' Reads, writes and removes the EXIF tags of a photo through its Bitmap's PropertyItems, whose
    ''' values are little-endian as GDI+ defines them. A value is handled as text: ASCII without its
    ''' NUL, numbers in decimal, rationals as numerator/denominator, several values separated by
    ''' spaces.
    ''' </summary>
    Public Class ExifReader

        ''' <summary>
        ''' The tags of IFD0, the EXIF IFD and the GPS IFD of the EXIF 2.2 standard, valued by tag ID.
        ''' </summary>
        Public Enum TagNames As Integer
            ''' <summary>
            ''' GPS tag IDs start at 0 and share PropertyItem's ID space with the other tags, so an
            ''' ID from 0 to 30 is treated as a GPS tag throughout this class; IFD0 tags begin at
            ''' 256.
            ''' </summary>
            GPSVersionID = 0
            GPSLatitudeRef = 1
            GPSLatitude = 2
            GPSLongitudeRef = 3
            GPSLongitude = 4
            GPSAltitudeRef = 5
            GPSAltitude = 6
            GPSTimeStamp = 7
            GPSSatellites = 8
            GPSStatus = 9
            GPSMeasureMode = 10
            GPSDOP = 11
            GPSSpeedRef = 12
            GPSSpeed = 13
            GPSTrackRef = 14
            GPSTrack = 15
            GPSImgDirectionRef = 16
            GPSImgDirection = 17
            GPSMapDatum = 18
            GPSDestLatitudeRef = 19
            GPSDestLatitude = 20
            GPSDestLongitudeRef = 21
            GPSDestLongitude = 22
            GPSDestBearingRef = 23
            GPSDestBearing = 24
            GPSDestDistanceRef = 25
            GPSDestDistance = 26
            GPSProcessingMethod = 27
            GPSAreaInformation = 28
            GPSDateStamp = 29
            GPSDifferential = 30
            ImageWidth = 256
            ImageLength = 257
            BitsPerSample = 258
            Compression = 259
            PhotometricInterpretation = 262
            ImageDescription = 270
            Make = 271
            Model = 272
            StripOffsets = 273
            Orientation = 274
            SamplesPerPixel = 277
            RowsPerStrip = 278
            StripByteCounts = 279
            XResolution = 282
            YResolution = 283
            PlanarConfiguration = 284
            ResolutionUnit = 296
            TransferFunction = 301
            Software = 305
            DateTime = 306
            Artist = 315
            WhitePoint = 318
            PrimaryChromaticities = 319
            JPEGInterchangeFormat = 513
            JPEGInterchangeFormatLength = 514
            YCbCrCoefficients = 529
            YCbCrSubSampling = 530
            YCbCrPositioning = 531
            ReferenceBlackWhite = 532
            Copyright = 33432
            ExposureTime = 33434
            FNumber = 33437
            ExifIFDPointer = 34665
            ExposureProgram = 34850
            SpectralSensitivity = 34852
            GPSInfoIFDPointer = 34853
            ISOSpeedRatings = 34855
            OECF = 34856
            ExifVersion = 36864
            DateTimeOriginal = 36867
            DateTimeDigitized = 36868
            ComponentsConfiguration = 37121
            CompressedBitsPerPixel = 37122
            ShutterSpeedValue = 37377
            ApertureValue = 37378
            BrightnessValue = 37379
            ExposureBiasValue = 37380
            MaxApertureValue = 37381
            SubjectDistance = 37382
            MeteringMode = 37383
            LightSource = 37384
            Flash = 37385
            FocalLength = 37386
            SubjectArea = 37396
            MakerNote = 37500
            UserComment = 37510
            SubSecTime = 37520
            SubSecTimeOriginal = 37521
            SubSecTimeDigitized = 37522
            FlashpixVersion = 40960
            ColorSpace = 40961
            PixelXDimension = 40962
            PixelYDimension = 40963
            RelatedSoundFile = 40964
            InteroperabilityIFDPointer = 40965
            FlashEnergy = 41483
            SpatialFrequencyResponse = 41484
            FocalPlaneXResolution = 41486
            FocalPlaneYResolution = 41487
            FocalPlaneResolutionUnit = 41488
            SubjectLocation = 41492
            ExposureIndex = 41493
            SensingMethod = 41495
            FileSource = 41728
            SceneType = 41729
            CFAPattern = 41730
            CustomRendered = 41985
            ExposureMode = 41986
            WhiteBalance = 41987
            DigitalZoomRatio = 41988
            FocalLengthIn35mmFilm = 41989
            SceneCaptureType = 41990
            GainControl = 41991
            Contrast = 41992
            Saturation = 41993
            Sharpness = 41994
            DeviceSettingDescription = 41995
            SubjectDistanceRange = 41996
            ImageUniqueID = 42016
        End Enum

        ''' <summary>
        ''' EXIF type codes.
        ''' </summary>
        Public Enum TagTypes As Short
            ''' <summary>
            ''' Codes missing here, such as 6 or 8, fall to the Case Else branches: ValueToText
            ''' shows their bytes one decimal each, and EXIFTypeToString names them Unknown.
            ''' </summary>
            [Byte] = 1
            [String] = 2
            [Short] = 3
            [ULong] = 4
            URational = 5
            Undefined = 7
            SLong = 9
            SRational = 10
        End Enum

        ''' <summary>
        ''' One tag of a photo: ID, name, type code and value text.
        ''' </summary>
        Public Class EXIFzaznam
            ''' <summary>
            ''' Tag is the PropertyItem ID and Typ the type code as stored in the photo, not the
            ''' standard one; Value is the text ValueToText made.
            ''' </summary>
            Public Tag As Integer
            Public Nazev As String
            Public Typ As Short
            Public Value As String

            Public Sub New(ByVal Tag As Integer, ByVal Nazev As String, ByVal Typ As Short, ByVal Value As String)
                Me.Tag = Tag
                Me.Nazev = Nazev
                Me.Typ = Typ
                Me.Value = Value
            End Sub
        End Class

        ''' <summary>
        ''' A tag of the standard with its standard type, shown by its name.
        ''' </summary>
        Public Class EXIFnamesClass
            Public IDtag As Integer
            Public Type As Short
            ''' <summary>
            ''' Private, so the name is reached only through ToString, which is what list controls
            ''' display.
            ''' </summary>
            Private Nazev As String

            Public Sub New(ByVal IDtag As Integer, ByVal Nazev As String, ByVal Type As Short)
                Me.IDtag = IDtag
                Me.Nazev = Nazev
                Me.Type = Type
            End Sub

            Public Overrides Function ToString() As String
                Return Nazev
            End Function
        End Class

        ' GDI+ hands the embedded thumbnail over as this property.
        Private Const ThumbnailData As Integer = &H501B

        ''' <summary>
        ''' The name list is built once per call and searched by IdToName for each property, so tags
        ''' outside TagNames get their hex ID as name; the order follows bm.PropertyItems.
        ''' </summary>
        Public Function GetAllEXIFdata(ByVal bm As Bitmap) As ArrayList
            Dim names As ArrayList = GetEXIFnames("")
            Dim data As New ArrayList
            For Each p As PropertyItem In bm.PropertyItems
                data.Add(New EXIFzaznam(p.Id, IdToName(p.Id, names, False), p.Type, ValueToText(p)))
            Next
            Return data
        End Function

        ''' <summary>
        ''' The file's embedded EXIF thumbnail, Nothing when it has none.
        ''' </summary>
        Public Function GetThumbnailImage(ByVal fileName As String) As Image
            Using bm As New Bitmap(fileName)
                If Array.IndexOf(bm.PropertyIdList, ThumbnailData) < 0 Then Return Nothing
                ' The MemoryStream is left open because an Image made by FromStream needs its
                ' stream for as long as it lives; disposing bm at End Using does not close it.
                Return Image.FromStream(New IO.MemoryStream(bm.GetPropertyItem(ThumbnailData).Value))
            End Using
        End Function

        ''' <summary>
        ''' The tag's value text, or [default] when the bitmap lacks the tag.
        ''' </summary>
        Public Shared Function EXIFread(ByVal bm As Bitmap, ByVal tagId As Integer, ByVal [default] As String) As String
            ' Checking PropertyIdList first avoids the ArgumentException GetPropertyItem raises
            ' for an ID the image lacks.
            If Array.IndexOf(bm.PropertyIdList, tagId) < 0 Then Return [default]
            Return ValueToText(bm.GetPropertyItem(tagId))
        End Function

        ''' <summary>
        ''' Sets the tag to the value text, adding it when the bitmap lacks it. The value is written
        ''' as the tag's type in the bitmap, else as its standard type.
        ''' </summary>
        Public Shared Sub EXIFwrite(ByVal bm As Bitmap, ByVal id As Integer, ByVal value As String)
            ' PropertyItem has no public constructor in .NET Framework.
            Dim p As PropertyItem = CType(Activator.CreateInstance(GetType(PropertyItem), True), PropertyItem)
            p.Id = id
            ' The bitmap's own type wins, so an edited tag keeps the encoding it was stored with;
            ' Artist (315) missing from bm gets its standard type 2, ASCII.
            p.Type = EXIFtype(bm, id)
            ' EXIFtype returns 0 only for an ID outside its standard table with no stored item;
            ' such a tag is written as Undefined.
            If p.Type = 0 Then p.Type = TagTypes.Undefined
            ' Text that does not fit the type, say "abc" for a Short tag, throws here before
            ' SetPropertyItem, so the bitmap is left unchanged.
            p.Value = TextToValue(id, p.Type, value)
            ' Len must equal the byte count of Value; taking it from the encoded array keeps the
            ' two equal.
            p.Len = p.Value.Length
            bm.SetPropertyItem(p)
        End Sub

        Public Shared Sub EXIFwrite(ByVal bm As Bitmap, ByVal id As Integer, ByVal value As Short)
            ' Numbers go through their text, so the type decides the width: 5 written to a tag
            ' stored as ULong takes four bytes, to a Short tag two.
            EXIFwrite(bm, id, CStr(value))
        End Sub

        Public Shared Sub EXIFwrite(ByVal bm As Bitmap, ByVal id As Integer, ByVal value As Integer)
            EXIFwrite(bm, id, CStr(value))
        End Sub

        Public Shared Sub EXIFwrite(ByVal bm As Bitmap, ByVal id As Integer, ByVal numerator As Integer, ByVal denominator As Integer)
            ' Gives text such as "1/250" from 1 and 250; a rational type stores it as a fraction,
            ' String or Undefined as text, and a number type such as Short throws converting it.
            EXIFwrite(bm, id, numerator & "/" & denominator)
        End Sub

        Public Shared Sub EXIFRemoveTag(ByVal bm As Bitmap, ByVal id As Integer)
            ' The ID must be present in bm: RemovePropertyItem raises ArgumentException otherwise.
            bm.RemovePropertyItem(id)
        End Sub

        ''' <summary>
        ''' Every tag of the standard as EXIFnamesClass, in the order of their IDs.
        ''' </summary>
        Public Shared Function GetEXIFnames(ByVal language As String) As ArrayList
            Dim names As New ArrayList
            ' Enum.GetValues returns the members sorted by value, which gives the ID order; each
            ' type is the standard one because bm is Nothing.
            For Each id As Integer In [Enum].GetValues(GetType(TagNames))
                names.Add(New EXIFnamesClass(id, [Enum].GetName(GetType(TagNames), id), EXIFtype(Nothing, id)))
            Next
            Return names
        End Function

        ''' <summary>
        ''' The tag's name from the list, followed by its ID when withId is set. A tag missing from
        ''' the list is named by its hex ID.
        ''' </summary>
        Public Shared Function IdToName(ByVal id As Integer, ByVal names As ArrayList, ByVal withId As Boolean) As String
            For Each n As EXIFnamesClass In names
                ' A linear search: with withId set, 315 gives "Artist (315)"; 20507, absent from
                ' TagNames, falls through and gives "0x501B".
                If n.IDtag = id Then Return If(withId, String.Format("{0} ({1})", n, id), n.ToString)
            Next
            Return "0x" & id.ToString("X4")
        End Function

        ''' <summary>
        ''' The tag's type code in bm; with bm Nothing or lacking the tag, the standard type (0 for a
        ''' tag outside the standard).
        ''' </summary>
        Public Shared Function EXIFtype(ByVal bm As Bitmap, ByVal tagId As Integer) As Short
            ' A stored item wins over the table below; EXIFtype(Nothing, 33434), ExposureTime,
            ' gives URational (5).
            If bm IsNot Nothing AndAlso Array.IndexOf(bm.PropertyIdList, tagId) >= 0 Then Return bm.GetPropertyItem(tagId).Type
            Select Case tagId
                Case 0, 5
                    Return TagTypes.Byte
                Case 1, 3, 8, 9, 10, 12, 14, 16, 18, 19, 21, 23, 25, 29, 270, 271, 272, 305, 306, 315, 33432, 34852,
                     36867, 36868, 37520, 37521, 37522, 40964, 42016
                    Return TagTypes.String
                Case 30, 258, 259, 262, 274, 277, 284, 296, 301, 530, 531, 34850, 34855, 37383, 37384, 37385, 37396,
                     40961, 41488, 41492, 41495, 41985, 41986, 41987, 41989, 41990, 41991, 41992, 41993, 41994, 41996
                    Return TagTypes.Short
                Case 256, 257, 273, 278, 279, 513, 514, 34665, 34853, 40962, 40963, 40965
                    Return TagTypes.ULong
                Case 2, 4, 6, 7, 11, 13, 15, 17, 20, 22, 24, 26, 282, 283, 318, 319, 529, 532, 33434, 33437, 37122,
                     37378, 37381, 37382, 37386, 41483, 41486, 41487, 41493, 41988
                    Return TagTypes.URational
                Case 27, 28, 34856, 36864, 37121, 37500, 37510, 40960, 41484, 41728, 41729, 41730, 41995
                    Return TagTypes.Undefined
                Case 37377, 37379, 37380
                    Return TagTypes.SRational
            End Select
            ' 0 matches no TagTypes member; EXIFwrite turns it into Undefined and EXIFTypeToString
            ' into Unknown.
            Return 0
        End Function

        ''' <summary>
        ''' The short name of a type code; with describe set, a line telling how its value is written.
        ''' </summary>
        Public Shared Function EXIFTypeToString(ByVal typeCode As Integer, ByVal describe As Boolean) As String
            Dim nazev As String
            Dim popis As String
            ' typeCode is an Integer compared with the Short members; (5, False) gives "Rational",
            ' with describe set the name is followed by ": " and the line.
            Select Case typeCode
                Case TagTypes.Byte : nazev = "Byte" : popis = "whole numbers from 0 to 255, separated by spaces"
                Case TagTypes.String : nazev = "ASCII" : popis = "text"
                Case TagTypes.Short : nazev = "Short" : popis = "whole numbers from 0 to 65535, separated by spaces"
                Case TagTypes.ULong : nazev = "Long" : popis = "whole numbers from 0 to 4294967295, separated by spaces"
                Case TagTypes.URational : nazev = "Rational" : popis = "fractions numerator/denominator of whole numbers from 0, such as 1/250"
                Case TagTypes.Undefined : nazev = "Undefined" : popis = "text, or byte values from 0 to 255 separated by spaces"
                Case TagTypes.SLong : nazev = "SLong" : popis = "whole numbers, also negative, separated by spaces"
                Case TagTypes.SRational : nazev = "SRational" : popis = "fractions numerator/denominator of whole numbers, also negative, such as -1/3"
                Case Else : nazev = "Unknown" : popis = "no value can be written"
            End Select
            If describe Then Return nazev & ": " & popis
            Return nazev
        End Function

        Private Shared Function ValueToText(ByVal p As PropertyItem) As String
            ' A property with no value is read as zero bytes, which gives empty text for every
            ' type.
            Dim v As Byte() = If(p.Value, New Byte() {})
            Dim casti As New List(Of String)
            Select Case p.Type
                Case TagTypes.String
                    ' Encoding.Default is the system ANSI code page on .NET Framework; TrimEnd
                    ' drops the NUL terminator and any NUL padding.
                    Return Encoding.Default.GetString(v).TrimEnd(ChrW(0))
                Case TagTypes.Short
                    ' Stepping by 2 up to Length - 2 reads whole values only, dropping a trailing
                    ' odd byte; bytes 01 00 02 00 give "1 2".
                    For i As Integer = 0 To v.Length - 2 Step 2
                        casti.Add(BitConverter.ToUInt16(v, i).ToString)
                    Next
                Case TagTypes.ULong, TagTypes.SLong
                    For i As Integer = 0 To v.Length - 4 Step 4
                        casti.Add(If(p.Type = TagTypes.ULong, BitConverter.ToUInt32(v, i).ToString, BitConverter.ToInt32(v, i).ToString))
                    Next
                Case TagTypes.URational, TagTypes.SRational
                    ' Each rational is 8 bytes, numerator then denominator: 01 00 00 00 FA 00 00
                    ' 00 gives "1/250".
                    For i As Integer = 0 To v.Length - 8 Step 8
                        If p.Type = TagTypes.URational Then
                            casti.Add(BitConverter.ToUInt32(v, i) & "/" & BitConverter.ToUInt32(v, i + 4))
                        Else
                            casti.Add(BitConverter.ToInt32(v, i) & "/" & BitConverter.ToInt32(v, i + 4))
                        End If
                    Next
                ' Byte (1) has no Case of its own and lands here too, so it is always shown as
                ' decimals; the UserComment test below looks at the ID alone, not the type.
                Case Else
                    ' UserComment starts with an 8-byte character code; other undefined values are
                    ' text when every byte is printable.
                    If p.Id = TagNames.UserComment AndAlso v.Length >= 8 Then Return Encoding.Default.GetString(v, 8, v.Length - 8).TrimEnd(ChrW(0))
                    ' An empty value passes TrueForAll and gives empty text; ExifVersion bytes 30
                    ' 32 32 31 give "0221".
                    If p.Type = TagTypes.Undefined AndAlso Array.TrueForAll(v, AddressOf IsPrintable) Then Return Encoding.ASCII.GetString(v)
                    For Each b As Byte In v
                        casti.Add(b.ToString)
                    Next
            End Select
            ' Values are joined by single spaces, the form TextToValue splits again.
            Return String.Join(" ", casti)
        End Function

        Private Shared Function TextToValue(ByVal id As Integer, ByVal typ As Short, ByVal text As String) As Byte()
            Dim v As New List(Of Byte)
            ' Runs of spaces yield no empty parts, so "1  2" is two values; blank text gives no
            ' parts and, for the number types, a zero-length value.
            Dim casti As String() = text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Select Case typ
                ' CByte takes 0 to 255; a larger number throws OverflowException and text that is
                ' no number throws InvalidCastException.
                Case TagTypes.Byte
                    For Each c As String In casti
                        v.Add(CByte(c))
                    Next
                Case TagTypes.String
                    ' The whole text, spaces kept, is encoded and a NUL terminator added: "abc"
                    ' becomes 61 62 63 00, four bytes.
                    v.AddRange(Encoding.Default.GetBytes(text))
                    v.Add(0)
                Case TagTypes.Short
                    For Each c As String In casti
                        v.AddRange(BitConverter.GetBytes(CUShort(c)))
                    Next
                Case TagTypes.ULong
                    For Each c As String In casti
                        v.AddRange(BitConverter.GetBytes(CUInt(c)))
                    Next
                Case TagTypes.SLong
                    For Each c As String In casti
                        v.AddRange(BitConverter.GetBytes(CInt(c)))
                    Next
                Case TagTypes.URational, TagTypes.SRational
                    For Each c As String In casti
                        ' A part without a slash leaves zlomek with one element, so reading
                        ' zlomek(1) throws IndexOutOfRangeException.
                        Dim zlomek As String() = c.Split("/"c)
                        If typ = TagTypes.URational Then
                            ' Numerator then denominator, four bytes each, the layout ValueToText
                            ' reads back.
                            v.AddRange(BitConverter.GetBytes(CUInt(zlomek(0))))
                            v.AddRange(BitConverter.GetBytes(CUInt(zlomek(1))))
                        Else
                            v.AddRange(BitConverter.GetBytes(CInt(zlomek(0))))
                            v.AddRange(BitConverter.GetBytes(CInt(zlomek(1))))
                        End If
                    Next
                Case Else
                    ' Computed before the UserComment test but used only for other undefined tags.
                    Dim bajty As Byte() = BytesFromText(casti)
                    If id = TagNames.UserComment Then
                        ' An 8-byte code, "ASCII" plus three NULs, precedes the text, matching the
                        ' 8 bytes ValueToText skips when reading UserComment.
                        v.AddRange(Encoding.ASCII.GetBytes("ASCII" & New String(ChrW(0), 3)))
                        v.AddRange(Encoding.Default.GetBytes(text))
                    ElseIf bajty IsNot Nothing Then
                        v.AddRange(bajty)
                    Else
                        v.AddRange(Encoding.ASCII.GetBytes(text))
                    End If
            End Select
            Return v.ToArray
        End Function

        ''' <summary>
        ''' The bytes of an undefined value that reads as decimal byte values, that is, one with a byte
        ''' that is not printable; Nothing for text ("3" is the byte 3, "0221" four characters).
        ''' </summary>
        Private Shared Function BytesFromText(ByVal casti As String()) As Byte()
            Dim b As Byte
            Dim bajty As New List(Of Byte)
            For Each c As String In casti
                ' b.ToString <> c rejects forms TryParse accepts that do not match their own
                ' decimal text, such as "03" or "+3", so "0221" stays text.
                If Not Byte.TryParse(c, b) OrElse b.ToString <> c Then Return Nothing
                bajty.Add(b)
            Next
            ' An empty list also passes TrueForAll, so blank text takes the text path and becomes
            ' no bytes.
            If bajty.TrueForAll(AddressOf IsPrintable) Then Return Nothing
            Return bajty.ToArray
        End Function

        Private Shared Function IsPrintable(ByVal b As Byte) As Boolean
            ' Printable ASCII, space (32) through tilde (126).
            Return b >= 32 AndAlso b < 127
        End Function
    End Class
End Namespace
