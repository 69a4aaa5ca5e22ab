' Main window of a JPEG EXIF editor. Files that are picked or dropped go into filelist. Selecting
' one loads its bitmap into bm and its tags into EXIFdata and ComboBox1, and the selected tag's
' value is edited in TextBox2. Edits, additions, deletions and imports are not written at once;
' they are queued as PopisZmen entries in funkce.SeznamZmen, and Zmeny must run after any change
' to that queue or to the file list. GlassButton2_Click applies the whole queue to every listed
' file through ZapsatZmeny, which routes each entry to AddNewTag, DelTag or ModifyTag, then saves
' through UlozitSoubor and collects Log records into a results tree.
Imports System.Drawing.Imaging
Imports System.IO
Imports ExifReader
Imports System.Globalization
Imports System.Xml

Partial Public Class Form1
    ''' <summary>
    ''' Display names for EXIF type codes, filled in Form1_Load and keyed by EXIFtype values;
    ''' ComboBox1_SelectedIndexChanged looks them up for the status bar.
    ''' </summary>
    Private EXIFtypes As New Hashtable
    ''' <summary>
    ''' EXIF field type codes; 6 and 8 have no member, so EXIFtypes holds no name for those types.
    ''' </summary>
    Public Enum EXIFtype As Short
        ETByte = 1
        ETAscii = 2
        ETShort = 3
        ETlong = 4
        ETrational = 5
        ETundefined = 7
        ETslong = 9
        ETsrational = 10
    End Enum
    ''' <summary>
    ''' One JPEG quality parameter shared by every save: Form1_Load sets it from
    ''' My.Settings.JPEG_quality and UlozitSoubor overwrites it with the quality chosen in
    ''' FileDateOptions.
    ''' </summary>
    Private ep As New EncoderParameters(1)
    ''' <summary>
    ''' Looked up once when the form is constructed; it is Nothing if no installed encoder reports
    ''' the image/jpeg MIME type.
    ''' </summary>
    Private cod As ImageCodecInfo = GetEncoderInfo("image/jpeg")

    ''' <summary>
    ''' Tag records of the selected file as returned by GetAllEXIFdata; NacteniDat replaces them and
    ''' InfoView and ExportEXIF read them.
    ''' </summary>
    Private EXIFdata As New ArrayList
    ''' <summary>
    ''' Bitmap of the selected file, kept open between calls; the paths that must re-read the file
    ''' dispose it and set it to Nothing before calling NacteniDat.
    ''' </summary>
    Private bm As Bitmap
    Public Sub New()
        MyBase.New()

        ' Any UI language other than Czech is switched to English for both the UI culture and the
        ' formatting culture before InitializeComponent, so the form's resources load in that
        ' culture.
        If Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName <> "cs" Then
            Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("en")
            Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en")
        End If
        InitializeComponent()

        ' FsButton2_Click has no Handles clause, so its handler is attached here.
        AddHandler FsButton2.Click, AddressOf FsButton2_Click
    End Sub

    ''' <summary>
    ''' Adds the files picked in the open dialog to filelist, skipping paths that are already
    ''' listed; a cancel returns before the button states are touched.
    ''' </summary>
    Private Sub OtevritSoubor()
        With ofd
            .Title = funkce.Msg.Item(1)
            .Filter = funkce.Msg.Item(2)
            .Multiselect = True
            If .ShowDialog(Me) = DialogResult.OK Then



                For Each soubor As String In Me.ofd.FileNames
                    If Not ExistujeVSeznamu(soubor) Then
                        filelist.Items.Add(New ComboboxItem_ex(IO.Path.GetFileName(soubor), soubor))
                    End If
                    ' Setting index 0 when the first file arrives raises
                    ' filelist_SelectedIndexChanged, which loads that file.
                    If filelist.Items.Count = 1 Then
                        filelist.SelectedIndex = 0
                    End If
                Next
            Else
                Exit Sub

            End If

        End With
        ' GlassButton4 clears the list, so it is shown only while the list has items.
        GlassButton4.Visible = Not filelist.Items.Count.Equals(0)

        Zmeny()
    End Sub

    ''' <summary>
    ''' Compares full paths, so the same file name in two folders counts as two files; the loop does
    ''' not stop at the first match.
    ''' </summary>
    Private Function ExistujeVSeznamu(ByVal s As String) As Boolean
        Dim r As Boolean = False
        Dim i As ComboboxItem_ex
        For Each i In filelist.Items
            If i.Hodnota = s Then
                r = True
            End If
        Next

        Return r

    End Function
    ''' <summary>
    ''' Returns the name of the TagNames member with this ID; the localized fallback text comes back
    ''' only when GetName throws.
    ''' </summary>
    Public Function IdToName(ByVal ID As Integer) As String
        Try
            Return ([Enum].GetName(GetType(ExifReader.ExifReader.TagNames), ID))
        Catch ex As Exception
            Return (funkce.Msg.Item(3))
        End Try
    End Function


    ''' <summary>
    ''' A queued new value for the tag takes precedence over the value read from the file; when
    ''' several queued entries share the tag, the loop keeps the last one.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        With (CType(ComboBox1.SelectedItem, ListBoxItem_ext))
            Dim tagid As Integer = .EXIFtag
            Dim novahodnota As String = ""
            Dim povoleneTypy() As Int16
            Dim typovaneHodnoty() As Int32
            Dim LockUpDown As Boolean = False
            For Each i As EXIFeditor.PopisZmen In funkce.SeznamZmen
                If i.Tag = tagid Then
                    novahodnota = i.NovaHodnota
                End If
            Next i

            If novahodnota <> "" Then
                TextBox2.Text = novahodnota
            Else
                TextBox2.Text = .EXIFHodnota
            End If
            ' The ID is shown in decimal and in lowercase hex, e.g. 274 and 112.
            TextBox3.Text = tagid
            TextBox4.Text = dec2baseN(tagid, 16).ToLower
            Dim typ As Int16 = .EXIFtyp
            ' A type missing from EXIFtypes, such as 6, gives Nothing from the Hashtable, so the
            ' parentheses stay empty.
            StatusBar1.Panels.Item(0).Text = "EXIF type: " & typ & " (" & EXIFtypes.Item(CType(typ, EXIFtype)) & ")"
            ToolTip1.SetToolTip(StatusBar1, ExifReader.ExifReader.EXIFTypeToString(typ, True))

            povoleneTypy = New Int16() {EXIFtype.ETAscii, EXIFtype.ETShort, EXIFtype.ETlong, EXIFtype.ETrational, EXIFtype.ETsrational}
            ' Queuing is allowed only for these types and for UserComment.
            GlassButton3.Enabled = (Array.IndexOf(povoleneTypy, typ) >= 0) Or tagid = ExifReader.ExifReader.TagNames.UserComment

            ' Assigning TextBox2.Text above has already run TextBox2_TextChanged, which locks
            ' every "<<$" value. This line unlocks it again for the editable types and UserComment.
            TextBox2.ReadOnly = (TextBox2.Text.StartsWith("<<$")) And Not ((Array.IndexOf(povoleneTypy, typ) >= 0) Or tagid = ExifReader.ExifReader.TagNames.UserComment)
            ' Only the three date tags enable the date dialog button FsButton8; those dates are
            ' edited as yyyy:MM:dd HH:mm:ss text.
            typovaneHodnoty = New Int32() {ExifReader.ExifReader.TagNames.DateTime, ExifReader.ExifReader.TagNames.DateTimeOriginal, ExifReader.ExifReader.TagNames.DateTimeDigitized}
            FsButton8.Enabled = Array.IndexOf(typovaneHodnoty, tagid) >= 0
            ' The advanced-features button is enabled for date tags, for the editable types and
            ' for UserComment.
            LockUpDown = (Array.IndexOf(typovaneHodnoty, tagid) >= 0) Or (Array.IndexOf(povoleneTypy, typ) >= 0) Or (tagid = ExifReader.ExifReader.TagNames.UserComment)
            FsButton9.Enabled = LockUpDown
            PictureBox1.Visible = TextBox2.Text.StartsWith("<<$")
        End With
    End Sub

    ''' <summary>
    ''' Converts by repeated division, collecting remainders least significant first and reversing
    ''' them at the end. For example, 274 in base 16 gives remainders 2, 1, 1 with quotients 17, 1,
    ''' 0, so "211" reverses to "112". Zero still runs the loop once and returns "0". Digits above 9
    ''' become letters starting at "A". The values are held as Object, so the arithmetic is
    ''' late-bound.
    ''' </summary>
    Private Function dec2baseN(ByVal value As Integer, ByVal outBase As Integer) As String
        Dim zaklad As Object = outBase
        Dim zbytek As Object = value
        Dim cislice As Object
        Dim vysledek As Object

        Do
            cislice = (zbytek Mod zaklad)
            ' Int floors the quotient, which equals integer division for non-negative values.
            zbytek = Int(zbytek / zaklad)
            If cislice >= 10 Then
                cislice = Chr(CInt(65 + (cislice - 10)))
            End If
            vysledek = vysledek & CStr(cislice)
        Loop While zbytek <> 0

        Return (StrReverse(CType(vysledek, String)))

    End Function


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Queues the text in TextBox2 as a change to the selected tag, with the tag's value from the
    ''' file as the old value. A non-empty old value later routes the entry to ModifyTag, and an
    ''' empty TextBox2 makes it a deletion in ZapsatZmeny.
    ''' </summary>
    Private Sub Add2ChangesQueue()
        If Me.ComboBox1.SelectedItem Is Nothing Then Exit Sub

        Dim SelectedChange As Integer = ComboBox1.SelectedIndex


        ' The panel is cleared first so that it then shows either the confirmation or the
        ' exception message.
        StatusBar1.Panels.Item(0).Text = ""

        Dim tag As Integer = CType(Me.ComboBox1.SelectedItem, ListBoxItem_ext).EXIFtag
        Dim typ As Short = CType(Me.ComboBox1.SelectedItem, ListBoxItem_ext).EXIFtyp

        Try

            funkce.SeznamZmen.Add(New PopisZmen(tag, (CType(ComboBox1.SelectedItem, ListBoxItem_ext)).Text, typ, (CType(ComboBox1.SelectedItem, ListBoxItem_ext)).EXIFHodnota, TextBox2.Text))
            Zmeny()
            ' Puts back the tag selection index that was taken before the queue was refreshed.
            ComboBox1.SelectedIndex = SelectedChange
            StatusBar1.Panels.Item(0).Text = funkce.Msg.Item(4)
        Catch ex As Exception
            StatusBar1.Panels.Item(0).Text = (ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies each listed file beside itself, inserting funkce.Msg.Item(24), an underscore and a
    ''' yyyyMMddHHmmss timestamp before the extension: "a.jpg" becomes "a", then that text, "_", 14
    ''' digits and ".jpg". Failures are collected per file and shown in one message after all
    ''' copies.
    ''' </summary>
    Private Sub VytvoritZalohu()
        Dim chyby As String = ""
        Dim soubor As String
        Dim puvodni As String = ""
        soubor = ""
        For Each i As ComboboxItem_ex In filelist.Items
            soubor = i.Hodnota
            puvodni = IO.Path.GetDirectoryName(soubor) & "\"
            puvodni &= IO.Path.GetFileNameWithoutExtension(soubor)
            puvodni &= funkce.Msg.Item(24) & "_" & Now.ToString("yyyyMMddHHmmss")
            puvodni &= IO.Path.GetExtension(soubor)
            Try
                ' Overwrite is allowed because two runs within the same second produce the same
                ' name.
                IO.File.Copy(soubor, puvodni, True)
            Catch ex As Exception
                chyby &= i.Text & vbTab & ex.Message

            End Try

            puvodni = ""
            soubor = ""
        Next
        If chyby <> "" Then
            MsgBox(chyby, MsgBoxStyle.Exclamation, funkce.Msg.Item(30))
        End If
    End Sub
    ''' <summary>
    ''' Saves the edited bitmap as JPEG to a temporary file, sets that file's last-write time as
    ''' chosen, then copies it over the original or into the chosen folder. im is ByRef and is
    ''' disposed and set to Nothing before the copy, which releases the lock a file-loaded Bitmap
    ''' holds on its source so the original can be overwritten; the caller sees Nothing afterwards.
    ''' </summary>
    Private Function UlozitSoubor(ByRef im As Bitmap, ByVal Filename As String, ByRef FDO As FileDateOptions) As Log
        UlozitSoubor.operace = funkce.Msg.Item(35)

        Dim tmpFilename As String = IO.Path.GetTempFileName
        Try
            ' The quality chosen in the dialog replaces the value Form1_Load put into ep.
            ep.Param(0) = New EncoderParameter(Encoder.Quality, CType(Convert.ToInt32(FDO.NumericUpDown1.Value), Int64))
            im.Save(tmpFilename, cod, ep)
            If FDO.RadioButton2.Checked Then

                ' Keeps the original file's last-write time.
                IO.File.SetLastWriteTime(tmpFilename, IO.File.GetLastWriteTime(Filename))
            End If
            If FDO.RadioButton3.Checked Then
                ' The date comes from the EXIF tag whose ID is the selected item's Hodnota; if it
                ' does not parse as yyyy:MM:dd HH:mm:ss, the original's last-write time is used
                ' instead.
                Dim tagid As Integer = CInt(CType(FDO.typ_datumu.SelectedItem, ComboboxItem_ex).Hodnota)
                Dim td As String = ExifReader.ExifReader.EXIFread(im, tagid, "")
                Dim filedatum As DateTime = IO.File.GetLastWriteTime(Filename)
                Try
                    filedatum = DateTime.ParseExact(td, "yyyy:MM:dd HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                Catch ex As Exception

                End Try
                ' When that date falls in daylight saving time, the year's daylight delta is added
                ' before it is set as the file time.
                If TimeZone.CurrentTimeZone.IsDaylightSavingTime(filedatum) Then
                    filedatum = filedatum.Add(TimeZone.CurrentTimeZone.GetDaylightChanges(filedatum.Year).Delta)
                End If
                IO.File.SetLastWriteTime(tmpFilename, filedatum)
            End If
            im.Dispose()
            im = Nothing

            ' If neither RadioButton4 nor RadioButton5 is checked, no copy is made and the temp
            ' file is only deleted.
            Dim destinace As String = FDO.TextBox1.Text
            If FDO.RadioButton4.Checked Then
                IO.File.Copy(tmpFilename, Filename, True)
            ElseIf FDO.RadioButton5.Checked Then
                IO.File.Copy(tmpFilename, destinace & "\" & IO.Path.GetFileName(Filename), True)
            End If
            IO.File.Delete(tmpFilename)
            UlozitSoubor.ikona = log_ikona.OK
            UlozitSoubor.vysledek = "OK"
        Catch ex As Exception
            UlozitSoubor.ikona = log_ikona.Chyba
            UlozitSoubor.vysledek = ex.Message
            ' The temp file is removed on failure too, and the Log carries the exception message.
            IO.File.Delete(tmpFilename)
        End Try
    End Function
    ''' <summary>
    ''' Linear scan of the installed encoders; the last match wins, and the result is Nothing when
    ''' nothing matches.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                GetEncoderInfo = encoders(j)
            End If
        Next j
    End Function
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Module1.basicWindow = Me
        ' Runs before the first funkce.Msg lookup in this handler.
        funkce.MsgRead("")
        Me.ep.Param(0) = New EncoderParameter(Encoder.Quality, My.Settings.JPEG_quality)

        ToolTip1.SetToolTip(FsButton1, funkce.Msg.Item(5) & Application.ProductName)

        ' The keys are EXIFtype values, which is why the lookup in ComboBox1_SelectedIndexChanged
        ' converts the Int16 type with CType: a boxed Short is not equal to an enum key.
        With Me.EXIFtypes
            .Add(Form1.EXIFtype.ETByte, "Byte")
            .Add(Form1.EXIFtype.ETAscii, "ASCII")
            .Add(Form1.EXIFtype.ETShort, "Short")
            .Add(Form1.EXIFtype.ETlong, "Long")
            .Add(Form1.EXIFtype.ETrational, "Rational")
            .Add(Form1.EXIFtype.ETundefined, "Undefined")
            .Add(Form1.EXIFtype.ETslong, "SLong")
            .Add(Form1.EXIFtype.ETsrational, "SRational")
        End With
        TitulekOkna()
    End Sub

    ''' <summary>
    ''' Fills EXIFdata and ComboBox1 from bm, or from a new Bitmap of s when bm is Nothing, and
    ''' shows the embedded thumbnail in nahled, falling back to the full bitmap when the file has
    ''' none.
    ''' </summary>
    Private Sub NacteniDat(ByVal s As String)
        Me.EXIFdata.Clear()

        Me.ComboBox1.Items.Clear()
        Cursor.Current = Cursors.WaitCursor
        Me.ComboBox1.DisplayMember = "text"


        Dim t As New ExifReader.ExifReader
        ' bm is reused when already set. Callers that need the file re-read dispose and clear bm
        ' first. FsButton6_Click does not, so the list reflects its in-memory removal.
        ' It is loaded from the file name: GDI+ under Mono reads no EXIF tags from a stream.
        If bm Is Nothing Then
            bm = New Bitmap(s)
        End If
        Me.EXIFdata = t.GetAllEXIFdata(bm)
        Me.nahled.Image = t.GetThumbnailImage(s)
        If Me.nahled.Image Is Nothing Then
            Me.nahled.Image = bm
        End If
        For Each o As ExifReader.ExifReader.EXIFzaznam In Me.EXIFdata
            Me.ComboBox1.Items.Add(New ListBoxItem_ext(o.Nazev, o.Tag, o.Value, o.Typ))
        Next
        ' Sorting after the items are added orders the list by display text, so ComboBox1 indices
        ' do not follow EXIFdata order.
        Me.ComboBox1.Sorted = True
        Cursor.Current = Cursors.Default
        Me.ComboBox1.Focus()

        Me.infobutton.Enabled = True
        Me.nahledButton.Enabled = True
        Me.ExportButton.Enabled = True

        If Me.nahled.Image Is Nothing Then StatusBar1.Panels.Item(0).Text = funkce.Msg.Item(6)
    End Sub
    ''' <summary>
    ''' Enables or disables the tag editing controls together.
    ''' </summary>
    Private Sub PovolitPrvky(ByVal en As Boolean)
        Me.ComboBox1.Enabled = en
        GlassButton3.Enabled = en
        Me.TextBox2.Enabled = en
        FsButton2.Enabled = en
        FsButton6.Enabled = en

    End Sub
    Private Sub infobutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles infobutton.Click
        If filelist.SelectedItem Is Nothing Then Exit Sub

        InfoView()

    End Sub
    ''' <summary>
    ''' Toggles the info window. A visible one is closed; otherwise a fresh fullinfo lists each
    ''' EXIFdata record with hex ID, decimal ID, name, type, raw value and the text from
    ''' funkce.EXIF2TextValue, and opens beside the main window.
    ''' </summary>
    Private Sub InfoView()
        Dim udaj As String = ""
        If InfoWindow Is Nothing Then InfoWindow = New fullinfo
        If InfoWindow.Visible Then
            InfoWindow.Close()
            infobutton.ThemeColor = Color.DarkOrange
        Else
            Dim lvi As New ListViewItem
            InfoWindow = New fullinfo
            Dim hodnoty As ExifData.EXIFsubtagyDataTable = funkce.GetValueTable
            ' Make and Model are joined with a space and trimmed, so a photo with only one of them
            ' shows just that one, and a photo with neither hides ToolStripButton3.
            udaj = ExifReader.ExifReader.EXIFread(bm, ExifReader.ExifReader.TagNames.Make, "")
            udaj = udaj & " " & ExifReader.ExifReader.EXIFread(bm, ExifReader.ExifReader.TagNames.Model, "")
            udaj = udaj.Trim()
            Dim fw As fullinfo = InfoWindow
            With fw

                .Text = CType(filelist.SelectedItem, ComboboxItem_ex).Hodnota

                Dim p As ExifReader.ExifReader.EXIFzaznam
                For Each p In Me.EXIFdata
                    lvi = .ListView1.Items.Add(Dec2Hex(p.Tag))
                    lvi.SubItems.Add(p.Tag)
                    lvi.SubItems.Add(p.Nazev)
                    lvi.SubItems.Add(p.Typ)
                    lvi.SubItems.Add(p.Value)
                    lvi.SubItems.Add(funkce.EXIF2TextValue(p.Tag, p.Value, hodnoty))
                Next

                .ToolStripButton3.Text = udaj
                .Tag = udaj
                .ToolStripButton3.Visible = Not udaj.Equals("")
                .StartPosition = FormStartPosition.Manual
                .Left = Me.Left + Me.Width
                .Top = Me.Top
                .Show()
                infobutton.ThemeColor = Color.Gold
                .status.Text = String.Format(funkce.Msg.Item(58), .ListView1.Items.Count)

            End With
        End If

    End Sub

    ''' <summary>
    ''' The digit count is estimated from log16 and CInt rounds, so one extra zero digit can appear;
    ''' TrimStart removes it. Example: 4095 gives 3.99996, rounded to 4, digits "0FFF", result
    ''' "FFF". 0, such as the ID of GPSVersionID, has no logarithm and is "0" outright.
    ''' </summary>
    Private Function Dec2Hex(ByVal DecNum As Integer) As String
        Dim i As Integer
        Dim Sum As Integer
        Dim k As String
        Dim spaces As Integer
        Dim temp(,) As String

        If DecNum = 0 Then Return "0"
        ' For 274, log16 is about 2.02, and adding 1 then rounding gives 3, so three division
        ' steps produce digits 2, 1, 1 and the result "112".
        spaces = CInt(Math.Log(DecNum) / Math.Log(16) + 1)
        ReDim temp(spaces, 2)
        temp(0, 1) = DecNum
        k = ""
        ' Each step stores the quotient in column 1 and the remainder digit in column 2, least
        ' significant digit first; k is reversed at the end.
        For i = 1 To UBound(temp)
            temp(i, 1) = CStr(CInt(temp(i - 1, 1)) \ 16)
            Sum = CInt(temp(i - 1, 1)) Mod 16
            Select Case Sum
                Case 10 : temp(i, 2) = "A"
                Case 11 : temp(i, 2) = "B"
                Case 12 : temp(i, 2) = "C"
                Case 13 : temp(i, 2) = "D"
                Case 14 : temp(i, 2) = "E"
                Case 15 : temp(i, 2) = "F"
                Case Else : temp(i, 2) = CStr(Sum)
            End Select

            k &= temp(i, 2)
        Next
        Dec2Hex = StrReverse(k).TrimStart("0"c)
    End Function
    Private Sub nahledButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nahledButton.Click, nahled.Click

        VelkyNahled()
    End Sub

    ''' <summary>
    ''' Opens the selected file in a modal LargePreview and disposes the preview when it closes; a
    ''' listed file that is no longer on disk is ignored.
    ''' </summary>
    Private Sub VelkyNahled()
        If filelist.SelectedItem Is Nothing Then Exit Sub
        Dim imageFilename As String = CType(filelist.SelectedItem, ComboboxItem_ex).Hodnota
        If Not IO.File.Exists(imageFilename) Then Exit Sub
        Dim lp As New LargePreview
        With lp
            .FileName = imageFilename
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        EIDialog()
    End Sub
    Private Sub EIDialog()
        Dim eid As New ExportImportDialog
        If eid.ShowDialog(Me) = DialogResult.OK Then
            If eid.RadioButton1.Checked Then
                ExportEXIF()
            Else
                ImportEXIF()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A name ending in .xml goes to Export2XML; any other name gets a text file with header lines
    ''' and one "tag;name;type;value" line per EXIFdata record, written with Encoding.Default.
    ''' </summary>
    Private Sub ExportEXIF()
        Dim sd As New SaveFileDialog
        Dim soubor As String
        Dim sw As StreamWriter
        With sd
            .Filter = funkce.Msg.Item(7)
            .OverwritePrompt = True
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            soubor = .FileName
        End With
        If IO.Path.GetExtension(soubor).ToLower = ".xml" Then
            Export2XML(soubor)
        Else
            sw = New StreamWriter(soubor, False, System.Text.Encoding.Default)

            sw.WriteLine(funkce.Msg.Item(8) & soubor & funkce.Msg.Item(9) & Application.ProductName)
            sw.WriteLine(funkce.Msg.Item(10))
            sw.WriteLine()
            sw.WriteLine(funkce.Msg.Item(12))
            Dim o As ExifReader.ExifReader.EXIFzaznam
            For Each o In Me.EXIFdata
                sw.WriteLine(o.Tag & ";" & o.Nazev & ";" & o.Typ & ";" & o.Value)
            Next
            sw.WriteLine(funkce.Msg.Item(11))
            sw.Close()
            StatusBar1.Panels.Item(0).Text = funkce.Msg.Item(13) & soubor
        End If
    End Sub
    ''' <summary>
    ''' Writes every listed file or only the selected one, under an ExifEditor root with one file
    ''' element per image and one Tag element per record.
    ''' </summary>
    Private Sub Export2XML(ByVal fn As String)
        Dim xmlw As XmlTextWriter = Nothing

        Dim EIF_soubory As New ExportExif_soubory
        Dim exportFromAllFiles As Boolean = False
        Try

            If EIF_soubory.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                StatusBar1.Panels(0).Text = funkce.Msg.Item(53)
                Exit Sub
            End If
            exportFromAllFiles = EIF_soubory.RadioButton1.Checked
            EIF_soubory = Nothing
            ' The file is written only once the scope is chosen, so a cancel leaves it as it was.
            xmlw = New XmlTextWriter(fn, System.Text.Encoding.Default)

            With xmlw

                .Formatting = Formatting.Indented
                .Indentation = 4
                .WriteStartDocument()
                .WriteComment(funkce.Msg.Item(8) & fn & funkce.Msg.Item(9) & Application.ProductName)
                .WriteStartElement("ExifEditor")

                If exportFromAllFiles Then
                    For Each i As ComboboxItem_ex In filelist.Items
                        ZapsatXMLJednohoSouboru(xmlw, i.Hodnota)
                    Next
                Else
                    ZapsatXMLJednohoSouboru(xmlw, CType(filelist.SelectedItem, ComboboxItem_ex).Hodnota)
                End If
                .WriteEndElement()
                .WriteEndDocument()
                .Flush()
                .Close()
            End With
            StatusBar1.Panels.Item(0).Text = funkce.Msg.Item(13) & fn

        Catch ex As Exception
            StatusBar1.Panels.Item(0).Text = (ex.Message)
            ' On failure the writer is closed so the file handle is released.
            If xmlw IsNot Nothing Then xmlw.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens its own Bitmap for each file, independent of bm, and disposes it after writing; the
    ''' last WriteEndElement closes the file element.
    ''' </summary>
    Private Sub ZapsatXMLJednohoSouboru(ByRef xmltw As XmlTextWriter, ByVal fn As String)
        Dim exif As New ExifReader.ExifReader
        Dim bm As New Bitmap(fn)
        Dim exifZaznamy As ArrayList

        Dim o As ExifReader.ExifReader.EXIFzaznam

        With xmltw
            .WriteStartElement("file")
            .WriteAttributeString("filename", fn)

            exifZaznamy = exif.GetAllEXIFdata(bm)
            For Each o In exifZaznamy
                .WriteStartElement("Tag")
                .WriteAttributeString("ID", o.Tag)
                .WriteAttributeString("Type", o.Typ)
                .WriteAttributeString("Name", o.Nazev)
                ' Normalize converts the value to Unicode normalization form C.
                .WriteAttributeString("Value", o.Value.Normalize())
                .WriteEndElement()
            Next
        End With
        xmltw.WriteEndElement()
        If bm IsNot Nothing Then bm.Dispose()
        bm = Nothing
        exif = Nothing
    End Sub

    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim soubor As String
        Dim pripona As String

        ' Only .jpg and .jpeg names are taken, compared without regard to case through ToUpper;
        ' other dropped files are skipped without notice.
        For Each soubor In CType(e.Data.GetData(DataFormats.FileDrop), IEnumerable)
            pripona = IO.Path.GetExtension(soubor).ToUpper

            If pripona = ".JPG" Or pripona = ".JPEG" Then

                If Not ExistujeVSeznamu(soubor) Then
                    filelist.Items.Add(New ComboboxItem_ex(IO.Path.GetFileName(soubor), soubor))
                End If
                If filelist.Items.Count = 1 Then
                    filelist.SelectedIndex = 0
                End If
            End If

        Next
        GlassButton4.Visible = Not filelist.Items.Count.Equals(0)

        Zmeny()

    End Sub

    Private Sub Form1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        ' Copy is offered for any dragged data; the filtering happens on drop.
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Keeps the info and About windows docked to the main window's right edge.
    ''' </summary>
    Private Sub Form1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If Not (InfoWindow Is Nothing) Then
            With InfoWindow
                .Top = Top
                .Left = Left + Width
            End With
        End If
        If Not (AboutWindow Is Nothing) Then
            With AboutWindow
                .Top = Top
                .Left = Left + Width
            End With
        End If
    End Sub

    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If Not e.Control Then Exit Sub
        Select Case e.KeyCode
            Case Keys.E
                EIDialog()
            Case Keys.I
                If filelist.SelectedItem IsNot Nothing Then InfoView()
            Case Keys.N
                VelkyNahled()
            Case Keys.O
                OtevritSoubor()
            Case Keys.S
                Add2ChangesQueue()
            Case Keys.W
                System.Diagnostics.Process.Start(My.Settings.Homepage)
            Case Keys.X
                ClearFileList()
            Case Keys.D
                If FsButton8.Enabled Then
                    EditaceDatumu()
                End If
            Case Keys.A
                OpenAdvancedFeatures()
        End Select

    End Sub

    ''' <summary>
    ''' The About window toggles: AboutWindow being Nothing means it is closed, so closing it also
    ''' disposes it and clears the reference.
    ''' </summary>
    Private Sub FsButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FsButton1.Click
        If AboutWindow Is Nothing Then
            FsButton1.ThemeColor = Color.Gold
            SysInfo()
        Else
            AboutWindow.Close()
            AboutWindow.Dispose()
            AboutWindow = Nothing
            FsButton1.ThemeColor = Color.Khaki
        End If

    End Sub
    Private Sub SysInfo()
        AboutWindow = New About
        With AboutWindow
            .StartPosition = FormStartPosition.Manual
            .Left = Me.Left + Me.Width
            .Top = Me.Top
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Adds a tag that the photo lacks: NewExifTag offers the standard's tags without undefined
    ''' types and without those the photo has, and its value is queued as an addition.
    ''' </summary>
    Private Sub FsButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If filelist.SelectedItem Is Nothing Then Exit Sub
        Dim net As New NewExifTag
        With net
            ' GetEXIFnames supplies all known tags; the undefined and type-0 ones are dropped,
            ' then those already shown in ComboBox1.
            .FlatComboBox1.Items.AddRange(OdstranExistujici(OdstranUndefined(ExifReader.ExifReader.GetEXIFnames(""))).ToArray)
            If .ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The empty old value marks the entry as an addition, which ZapsatZmeny routes to
            ' AddNewTag.
            funkce.SeznamZmen.Add(New PopisZmen(.EXIFSelectedTag, IdToName(.EXIFSelectedTag), .EXIFType, "", .EXIFValue))
        End With
        Zmeny()
    End Sub

    ''' <summary>
    ''' Drops entries of type ETundefined and of type 0, which has no EXIFtype name.
    ''' </summary>
    Private Function OdstranUndefined(ByVal ArrList As ArrayList) As ArrayList
        Dim NewList As New ArrayList
        For Each polozka As ExifReader.ExifReader.EXIFnamesClass In ArrList
            If (polozka.Type <> EXIFtype.ETundefined) And (polozka.Type <> 0) Then
                NewList.Add(polozka)
            End If
        Next
        Return NewList

    End Function


    ''' <summary>
    ''' Keeps the names whose IDs do not appear in ComboBox1, comparing every candidate against
    ''' every loaded tag.
    ''' </summary>
    Private Function OdstranExistujici(ByVal ArrList As ArrayList) As ArrayList
        Dim NewList As New ArrayList

        Dim pozadovana_polozka As ExifReader.ExifReader.EXIFnamesClass
        Dim existujici_polozka As ListBoxItem_ext
        For Each pozadovana_polozka In ArrList
            Dim bylo_nalezeno As Boolean = False
            For Each existujici_polozka In ComboBox1.Items
                If existujici_polozka.EXIFtag = pozadovana_polozka.IDtag Then
                    bylo_nalezeno = True
                End If
            Next
            If Not bylo_nalezeno Then
                NewList.Add(pozadovana_polozka)
            End If
        Next
        Return NewList
    End Function


    ''' <summary>
    ''' Turns each queued change into Log records against bmp. An empty old value means an addition,
    ''' an empty new value a deletion, and both set means a modification; an entry with both empty
    ''' runs AddNewTag and then DelTag. Imported tags carry "*" as their old value and so become
    ''' modifications.
    ''' </summary>
    Private Function ZapsatZmeny(ByRef bmp As Bitmap) As ArrayList
        Dim EXIFnazvy As ArrayList = ExifReader.ExifReader.GetEXIFnames("")
        Dim ZmenySeznam As New ArrayList
        For Each soupis As PopisZmen In funkce.SeznamZmen
            If soupis.StaraHodnota = String.Empty Then
                ZmenySeznam.Add(AddNewTag(bmp, soupis, EXIFnazvy))
            End If

            If soupis.NovaHodnota = String.Empty Then
                ZmenySeznam.Add(DelTag(bmp, soupis, EXIFnazvy))
            End If

            If soupis.NovaHodnota <> String.Empty And soupis.StaraHodnota <> String.Empty Then
                ZmenySeznam.Add(ModifyTag(bmp, soupis, EXIFnazvy))
            End If

        Next
        Return ZmenySeznam
    End Function
    ''' <summary>
    ''' Adds the tag through ModifyTag, which writes it by its type and adds it when the bitmap
    ''' lacks it.
    ''' </summary>
    Private Function AddNewTag(ByRef bmp As Bitmap, ByVal z As PopisZmen, ByVal ExifNazvy As ArrayList) As Log
        AddNewTag = ModifyTag(bmp, z, ExifNazvy)
        ' Overwrites the operation text ModifyTag set, so the log reads as an addition.
        AddNewTag.operace = String.Format(funkce.Msg.Item(32), ExifReader.ExifReader.IdToName(z.Tag, ExifNazvy, False), z.Tag, z.NovaHodnota)
    End Function
    Private Function DelTag(ByRef bmp As Bitmap, ByVal z As PopisZmen, ByVal ExifNazvy As ArrayList) As Log
        Dim ID As Integer = z.Tag
        ' Set before the removal so that a failing entry still names its tag.
        DelTag.operace = String.Format(funkce.Msg.Item(33), ExifReader.ExifReader.IdToName(ID, ExifNazvy, False), ID)


        Try
            ExifReader.ExifReader.EXIFRemoveTag(bmp, ID)
            DelTag.vysledek = "OK"
            DelTag.ikona = log_ikona.OK
        Catch ex As Exception
            DelTag.vysledek = ex.Message
            DelTag.ikona = log_ikona.Chyba
        End Try


    End Function
    ''' <summary>
    ''' Writes the change to bmp according to its EXIF type; the value written is what
    ''' OpenAdvancedFeatures.ProcessValue returns for the bitmap and the change, not necessarily
    ''' NovaHodnota.
    ''' </summary>
    Private Function ModifyTag(ByRef bmp As Bitmap, ByVal z As PopisZmen, ByVal ExifNazvy As ArrayList) As Log

        Dim ID As Integer = z.Tag
        Dim nahradni_hodnota As String = Global.EXIFeditor.OpenAdvancedFeatures.ProcessValue(bmp, z)
        Dim typ As ExifReader.ExifReader.TagTypes = CType(z.Type, ExifReader.ExifReader.TagTypes)
        ModifyTag.operace = String.Format(funkce.Msg.Item(34), ExifReader.ExifReader.IdToName(ID, ExifNazvy, False), ID, nahradni_hodnota)

        Try
            Select Case typ
                Case ExifReader.ExifReader.TagTypes.Undefined, ExifReader.ExifReader.TagTypes.String, ExifReader.ExifReader.TagTypes.Byte
                    ' Byte values are written from their text, as "2 2 0 0" for GPSVersionID.
                    ExifReader.ExifReader.EXIFwrite(bmp, ID, nahradni_hodnota)
                Case ExifReader.ExifReader.TagTypes.Short
                    ' Non-numeric text makes CInt throw, which is logged as an error for this tag.
                    ExifReader.ExifReader.EXIFwrite(bmp, ID, CInt(nahradni_hodnota))
                Case ExifReader.ExifReader.TagTypes.ULong, ExifReader.ExifReader.TagTypes.SLong
                    ExifReader.ExifReader.EXIFwrite(bmp, ID, CInt(nahradni_hodnota))
                ' Rationals must be given as numerator/denominator: "72/1" writes 72 and 1. Text
                ' without a slash is logged as a warning and nothing is written.
                Case ExifReader.ExifReader.TagTypes.URational, ExifReader.ExifReader.TagTypes.SRational
                    If nahradni_hodnota.IndexOf("/") = -1 Then
                        ModifyTag.vysledek = funkce.Msg.Item(15)
                        ModifyTag.ikona = log_ikona.Varovani
                        Exit Function
                    End If
                    Dim cisla As String() = nahradni_hodnota.Split("/"c)
                    ' Only the first two parts are used, so "1/2/3" writes 1 and 2; parts that are
                    ' not numbers throw into the error branch.
                    ExifReader.ExifReader.EXIFwrite(bmp, ID, CInt(cisla(0)), CInt(cisla(1)))
                ' Types not listed here write nothing yet still log OK.
                Case Else
            End Select

            ModifyTag.vysledek = "OK"
            ModifyTag.ikona = log_ikona.OK
        Catch ex As Exception
            ModifyTag.vysledek = ex.Message
            ModifyTag.ikona = log_ikona.Chyba
        End Try
    End Function
    ''' <summary>
    ''' Refreshes counts and enabled states from filelist and the change queue; it must be called
    ''' after either one changes.
    ''' </summary>
    Private Sub Zmeny()
        With FsButton5
            .Enabled = (filelist.Items.Count > 0)
            .Text = String.Format(funkce.Msg.Item(22), funkce.SeznamZmen.Count)
        End With

        GlassButton2.Enabled = (funkce.SeznamZmen.Count > 0)
        ' CType(True, Int32) is -1 in VB, so the image index is Tag+1 when the button is enabled
        ' and Tag when it is disabled; a Tag of 4 gives 5 or 4.
        GlassButton2.ImageIndex = CType(GlassButton2.Tag, Int32) - CType(GlassButton2.Enabled, Int32) 'nastaveni obrazku na z tohoto volani

        GlassButton3.Enabled = (filelist.Items.Count > 0)
        GlassButton3.ImageIndex = CType(GlassButton3.Tag, Int32) - CType(GlassButton3.Enabled, Int32) 'nastaveni obrazku na z tohoto volani
        GlassButton5.Enabled = (funkce.SeznamZmen.Count > 0)
        GlassButton5.ImageIndex = CType(GlassButton5.Tag, Int32) - CType(GlassButton5.Enabled, Int32) 'nastaveni obrazku na z tohoto volani
        nahledButton.Enabled = (filelist.Items.Count > 0)
        infobutton.Enabled = (filelist.Items.Count > 0)
        ExportButton.Enabled = (filelist.Items.Count > 0)

        FsButton2.Enabled = (filelist.Items.Count > 0)
        FsButton6.Enabled = (filelist.Items.Count > 0)
        FsButton9.Enabled = (filelist.Items.Count > 0)

        FsButton8.Enabled = (filelist.Items.Count > 0)

    End Sub

    ''' <summary>
    ''' Shows the queue in the Changes dialog with an icon per entry: 1 for additions, 2 for
    ''' deletions and 0 for modifications. An entry with both values empty gets 2 because that test
    ''' runs second. Zmeny refreshes the counts after the modal dialog closes.
    ''' </summary>
    Private Sub FsButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FsButton5.Click
        If filelist.Items.Count = 0 Then
            Exit Sub
        End If

        Dim cht As Changes = New Changes
        cht.SeznamZmenProp = funkce.SeznamZmen
        Dim akce As Integer
        With cht
            Dim i As Windows.Forms.ListViewItem
            Dim z As PopisZmen
            .ListView1.Items.Clear()
            akce = 0
            For Each z In funkce.SeznamZmen
                If z.StaraHodnota = String.Empty Then
                    akce = 1
                End If
                If z.NovaHodnota = String.Empty Then
                    akce = 2
                End If
                i = .ListView1.Items.Add("", akce)
                i.SubItems.Add(z.Tag)
                i.SubItems.Add(z.Nazev)
                i.SubItems.Add(z.Type)
                i.SubItems.Add(z.StaraHodnota)
                i.SubItems.Add(z.NovaHodnota)
                i.Tag = z
                akce = 0

            Next

            .Text = String.Format(funkce.Msg.Item(41), funkce.SeznamZmen.Count)
            .ShowDialog(Me)
            Zmeny()
        End With
    End Sub

    ''' <summary>
    ''' Removes the tag from the in-memory bm only and queues a deletion that keeps the old value,
    ''' so the write step applies it to every listed file through DelTag.
    ''' </summary>
    Private Sub FsButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FsButton6.Click
        If Me.ComboBox1.SelectedItem Is Nothing Then Exit Sub  'pokud neni nic vybrano
        Try
            ' Old value, tag, type and name are read before NacteniDat, which clears and refills
            ' ComboBox1.
            Dim oldvalue As String = CType(Me.ComboBox1.SelectedItem, ListBoxItem_ext).EXIFHodnota
            Dim tag As Integer = CType(Me.ComboBox1.SelectedItem, ListBoxItem_ext).EXIFtag
            Dim typ As Short = CType(Me.ComboBox1.SelectedItem, ListBoxItem_ext).EXIFtyp
            Dim nazev As String = CType(Me.ComboBox1.SelectedItem, ListBoxItem_ext).Text

            ExifReader.ExifReader.EXIFRemoveTag(bm, tag)

            'reload
            NacteniDat(CType(Me.filelist.SelectedItem, ComboboxItem_ex).Hodnota)

            ' The empty new value makes ZapsatZmeny route this entry to DelTag.
            funkce.SeznamZmen.Add(New PopisZmen(tag, nazev, typ, oldvalue, String.Empty))

        Catch ex As Exception
            StatusBar1.Panels.Item(0).Text = (ex.Message)
        End Try
        Zmeny()

    End Sub

    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Enter
        TextBox2.BackColor = Color.LightSkyBlue
    End Sub

    Private Sub TextBox2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Leave
        TextBox2.BackColor = Color.Linen
    End Sub

    ''' <summary>
    ''' Closing with queued changes asks for confirmation; any answer but Yes cancels the close.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If funkce.SeznamZmen.Count <> 0 Then
            If MsgBox(funkce.Msg.Item(26), MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question, funkce.Msg.Item(25)) <> MsgBoxResult.Yes Then
                e.Cancel = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Switching files disposes bm first so that NacteniDat reads the newly selected file; for a
    ''' path missing on disk only the title changes and the previous data stays on screen.
    ''' </summary>
    Private Sub filelist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles filelist.SelectedIndexChanged
        Dim imageFilename As String = CType(filelist.SelectedItem, ComboboxItem_ex).Hodnota
        TitulekOkna(imageFilename)
        If Not IO.File.Exists(imageFilename) Then Exit Sub
        If Not bm Is Nothing Then
            bm.Dispose()
            bm = Nothing
        End If

        NacteniDat(imageFilename)

        If imageFilename.Length = 0 Then
            PovolitPrvky(False)
        Else
            PovolitPrvky(True)
        End If

        ' VybranaFotka follows the selection only when SeznamFotek has entries; errors here are
        ' ignored.
        Try
            If funkce.SeznamFotek.Count > 0 Then
                funkce.VybranaFotka = CType(filelist.SelectedItem, ComboboxItem_ex).Hodnota
            End If

        Catch ex As Exception

        End Try



    End Sub

    ''' <summary>
    ''' The title is the base text from Msg.Item(28), with " - " and the path appended when a name
    ''' is given.
    ''' </summary>
    Private Sub TitulekOkna(Optional ByVal OpenedFileName As String = "")
        Text = funkce.Msg.Item(28)
        If OpenedFileName <> "" Then
            Text += String.Format(" - {0}", OpenedFileName)
        End If
    End Sub


    ''' <summary>
    ''' After confirmation, clears the files, the tags, the preview, the editor fields and the whole
    ''' change queue.
    ''' </summary>
    Private Sub ClearFileList()
        Try
            If MsgBox(String.Format(funkce.Msg.Item(36), filelist.Items.Count), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, funkce.Msg.Item(25)) <> MsgBoxResult.Yes Then Exit Sub
            filelist.Items.Clear()
            ComboBox1.Items.Clear()
            Me.nahled.Image = Nothing
            bm = Nothing
            Me.TextBox2.Text = ""
            Me.TextBox3.Text = ""
            Me.TextBox4.Text = ""
            funkce.SeznamZmen.Clear()
            Zmeny()
            TitulekOkna()
        Catch ex As Exception
            StatusBar1.Panels.Item(0).Text = (ex.Message)
        End Try
        GlassButton4.Visible = Not filelist.Items.Count.Equals(0)
    End Sub

    ''' <summary>
    ''' Pads single digits with a leading zero: 5 gives "05" and 12 stays "12".
    ''' </summary>
    Private Function NulaPred(ByVal Val As Integer) As String

        Dim s As String = CStr(Val)
        If CInt(s) < 10 Then s = "0" & s
        Return s
    End Function
    Private Sub FsButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FsButton8.Click
        EditaceDatumu()
    End Sub

    ''' <summary>
    ''' Parses TextBox2 as an EXIF date, fills the date dialog with it, and writes the chosen date
    ''' back in the same yyyy:MM:dd HH:mm:ss form. Text that does not parse shows the exception
    ''' message instead of the dialog.
    ''' </summary>
    Private Sub EditaceDatumu()
        Dim ud As New UpravaDatumu
        Dim datum As DateTime
        Dim s As String
        Try
            datum = DateTime.ParseExact(TextBox2.Text, "yyyy:MM:dd HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            With ud
                .MonthCalendar1.SetDate(datum)
                .NumericUpDown1.Value = datum.Hour
                .NumericUpDown2.Value = datum.Minute
                .NumericUpDown3.Value = datum.Second
                .Location = New Point(Me.Location.X + FsButton8.Location.X + FsButton8.Width, Me.Location.Y + FsButton8.Location.Y)
                If .ShowDialog(Me) = DialogResult.OK Then
                    ' The year is written without padding; month through seconds are padded to two
                    ' digits by NulaPred.
                    s = .MonthCalendar1.SelectionStart.Year.ToString & ":"
                    s &= NulaPred(.MonthCalendar1.SelectionStart.Month) & ":"
                    s &= NulaPred(.MonthCalendar1.SelectionStart.Day) & " "

                    s &= NulaPred(Convert.ToInt32(.NumericUpDown1.Value)) & ":"
                    s &= NulaPred(Convert.ToInt32(.NumericUpDown2.Value)) & ":"
                    s &= NulaPred(Convert.ToInt32(.NumericUpDown3.Value))
                    TextBox2.Text = s
                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, funkce.Msg.Item(25))
        End Try
        ud = Nothing
    End Sub

    Private Sub FsButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FsButton9.Click
        OpenAdvancedFeatures()
    End Sub
    ''' <summary>
    ''' Passes the selected tag and the current text to OpenAdvancedFeatures and takes the edited
    ''' value back only on OK; nothing is queued here.
    ''' </summary>
    Private Sub OpenAdvancedFeatures()
        Dim oaf As New OpenAdvancedFeatures
        If ComboBox1.SelectedItem Is Nothing Then Exit Sub
        Dim tag As Integer = CType(Me.ComboBox1.SelectedItem, ListBoxItem_ext).EXIFtag
        With oaf
            .ExifTag = tag
            .Hodnota = TextBox2.Text
            If .ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            TextBox2.Text = oaf.Hodnota
        End With
    End Sub


    ''' <summary>
    ''' Values starting with "&lt;&lt;$" cannot be typed over; ComboBox1_SelectedIndexChanged may
    ''' unlock them again for editable types.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If TextBox2.Text.StartsWith("<<$") Then
            TextBox2.ReadOnly = True
        Else
            TextBox2.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Passes all listed paths and the selected one to ImportExifTagu and queues each tag it
    ''' returns with "*" as the old value, which makes each a modification at write time.
    ''' SelectedTags is read whatever the dialog returns.
    ''' </summary>
    Private Sub ImportEXIF()
        Dim ief As New ImportExifTagu
        Dim Soubory As New ArrayList
        Dim SouboryVybrane As ArrayList
        Dim e As ExifReader.ExifReader.EXIFzaznam
        If filelist.SelectedItem Is Nothing Then Exit Sub

        For Each p As ComboboxItem_ex In filelist.Items
            Soubory.Add(p.Hodnota)
        Next
        With ief
            .SelectedExifFilename = CType(filelist.SelectedItem, ComboboxItem_ex).Hodnota
            .ExifFiles = Soubory
            .ShowDialog(Me)
            SouboryVybrane = .SelectedTags
            For Each e In SouboryVybrane
                funkce.SeznamZmen.Add(New PopisZmen(e.Tag, e.Nazev, e.Typ, "*", e.Value))
            Next
        End With
        Zmeny()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GlassButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton1.Click
        OtevritSoubor()
        SeznamFotekUpdate()
    End Sub
    ''' <summary>
    ''' These values double as image indices in the results tree, so their order must match that
    ''' tree's image list.
    ''' </summary>
    Private Enum log_ikona As Integer
        Obrazek = 0
        OK = 1
        Varovani = 2
        Chyba = 3
    End Enum
    ''' <summary>
    ''' One line of the results tree: the icon, the operation text and the outcome text.
    ''' </summary>
    Private Structure Log
        Dim ikona As log_ikona
        Dim operace As String
        Dim vysledek As String
    End Structure

    ''' <summary>
    ''' Applies the queue to every listed file. Backups are made only when originals are overwritten
    ''' (RadioButton4) and CheckBox1 is ticked. bm is disposed first to release the selected file so
    ''' it can be overwritten.
    ''' </summary>
    Private Sub GlassButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton2.Click
        Dim FDO As New FileDateOptions 'Nova nastavovaci forma, kde je volba nastaveni data a casu editovaneho souboru
        With FDO
            .Text = String.Format(.Text, filelist.Items.Count, funkce.SeznamZmen.Count)
            If .ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End With
        If FDO.RadioButton4.Checked And FDO.CheckBox1.Checked Then VytvoritZalohu()
        Dim bmp As Bitmap
        Dim soubor As String = ""
        Dim vysledky As New results
        Dim node As Windows.Forms.TreeNode = Nothing

        bm.Dispose()
        bm = Nothing
        With vysledky
            .StartPosition = FormStartPosition.Manual
            .Left = Me.Left + Me.Width
            .Top = Me.Top
            .Show()
        End With

        ' Each file gets its own tree node, with one child per Log from ZapsatZmeny and one for
        ' the save.
        For Each i As ComboboxItem_ex In filelist.Items
            Try
                node = vysledky.tv.Nodes.Add(i.Hodnota)
                node.ImageIndex = 0
                ' Each file is opened fresh from disk, so the changes apply to that file's own
                ' tags and not to bm.
                bmp = New Bitmap(i.Hodnota)

                For Each d As Log In ZapsatZmeny(bmp)
                    node.Nodes.Add(New TreeNode((d.operace) & ", " & (d.vysledek), d.ikona, d.ikona))
                Next

                Dim ulozeni As Log
                ' On success UlozitSoubor disposes bmp through its ByRef parameter, leaving it
                ' Nothing here.
                ulozeni = UlozitSoubor(bmp, i.Hodnota, FDO)
                node.Nodes.Add(New TreeNode((ulozeni.operace) & ", " & (ulozeni.vysledek), ulozeni.ikona, ulozeni.ikona))
                ' A save that failed before it released the bitmap leaves it to be disposed here.
                If bmp IsNot Nothing Then bmp.Dispose()
                bmp = Nothing
            Catch ex As Exception
                ' A failure outside the logged steps, such as an image that cannot be opened, adds
                ' a single generic error child.
                node.Nodes.Add(funkce.Msg.Item(31))
                If bmp IsNot Nothing Then bmp.Dispose()
            End Try
            node.Expand()
            node = Nothing
        Next
        vysledky.tv.ExpandAll()
        ' The queue is emptied after the loop whether or not each file succeeded, and the selected
        ' file is reloaded to show what was written.
        funkce.SeznamZmen.Clear()
        Zmeny()
        NacteniDat(CType(filelist.SelectedItem, ComboboxItem_ex).Hodnota)

    End Sub

    Private Sub GlassButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton3.Click
        Add2ChangesQueue()

    End Sub

    Private Sub GlassButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton4.Click
        ClearFileList()
        SeznamFotekUpdate()
    End Sub

    ''' <summary>
    ''' Discards all queued changes and reloads the selected file from disk, which also undoes
    ''' in-memory removals made by FsButton6_Click.
    ''' </summary>
    Private Sub GlassButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton5.Click
        funkce.SeznamZmen.Clear()
        Zmeny()
        bm.Dispose()
        bm = Nothing
        NacteniDat(CType(filelist.SelectedItem, ComboboxItem_ex).Hodnota)
    End Sub
    ''' <summary>
    ''' Copies the filelist paths into funkce.SeznamFotek, sets VybranaFotka to the selection and
    ''' shows the count in the status bar.
    ''' </summary>
    Private Sub SeznamFotekUpdate()
        funkce.VybranaFotka = ""
        funkce.SeznamFotek.Clear()
        For Each i As ComboboxItem_ex In filelist.Items
            funkce.SeznamFotek.Add(i.Hodnota)
        Next
        Try
            If funkce.SeznamFotek.Count > 0 Then
                funkce.VybranaFotka = CType(filelist.SelectedItem, ComboboxItem_ex).Hodnota
            End If
        Catch ex As Exception

        End Try
        StatusBarPanel1.Text = String.Format(funkce.Msg.Item(52), funkce.SeznamFotek.Count)
    End Sub

    Private Sub FsButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FsButton3.Click
        funkce.Options()
    End Sub

End Class
