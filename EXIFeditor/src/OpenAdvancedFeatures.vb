' Builds an edit rule for one EXIF tag from the dialog's controls, and applies a stored rule to an
' image through a shared function. Setting ExifTag picks text or date mode, and that mode enables
' one of two panels. Set Hodnota after ExifTag, because its setter branches on the mode when it
' parses a plain value or an earlier rule back into the controls. Each control change calls
' Preview, which shows the result in TextBox2 and rebuilds the rule string in mHodnota, which the
' Hodnota getter returns. A rule looks like <<$SAA;"original";"added">>, with its text fields
' escaped by Pole, and ProcessValue recomputes the result from the tag's current value in a
' Bitmap.
Partial Public Class OpenAdvancedFeatures
#Region "Definitions & Declarations"
    ''' <summary>
    ''' Text mode offers append, prepend, replace and case change; Datum mode shifts a date by six
    ''' offsets. The mode also chooses how Hodnota is parsed and which branch of Preview runs.
    ''' </summary>
    Public Enum Rezimy
        Text
        Datum
    End Enum

    'tags lists
    Private TypDatum() As Integer = {ExifReader.ExifReader.TagNames.DateTime, ExifReader.ExifReader.TagNames.DateTimeOriginal, ExifReader.ExifReader.TagNames.DateTimeDigitized}

    'Properties
    Private mHodnota As String = ""
    ''' <summary>
    ''' The value the text operations start from, decoded from a rule's first field. In date mode it
    ''' holds the date re-formatted as yyyy:MM:dd HH:mm:ss, and that string goes into the date rule
    ''' unescaped.
    ''' </summary>
    Private textHodnota As String = ""
    ''' <summary>
    ''' Base date for the date shifts. It keeps its previous value (at first the default Date) when
    ''' parsing fails.
    ''' </summary>
    Private datumHodnota As Date = New Date
    Private mRezim As Rezimy = Rezimy.Text
    ''' <summary>
    ''' Scratch positions of the first "&lt;&lt;" and the first "&gt;&gt;" while the Hodnota setter
    ''' splits a rule.
    ''' </summary>
    Private s, e As Integer 'start + end
    ''' <summary>
    ''' Fields of the last parsed rule: index 0 is the operation code, and index 1 onward are its
    ''' arguments.
    ''' </summary>
    Private txt() As String

    Private mTag As Integer = 0
    Public Property ExifTag() As Integer
        Get
            Return mTag
        End Get
        Set(ByVal value As Integer)
            mTag = value
            ' Any tag in TypDatum switches to date mode and every other tag to text mode, so the
            ' panels follow each assignment.
            If Array.IndexOf(TypDatum, value) >= 0 Then Mode = Rezimy.Datum Else Mode = Rezimy.Text
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the rule that Preview built, not the string that was set. If no text
    ''' operation is checked, it keeps its earlier value ("" at first).
    ''' </summary>
    Public Property Hodnota() As String
        Get
            Return mHodnota
        End Get
        Set(ByVal value As String)
            ' textHodnota takes the raw value first. If a rule cannot be parsed, the empty Catch
            ' leaves the whole rule string as the text to edit.
            If Mode = Rezimy.Text Then
                textHodnota = value
                'vyparsovani hodnot
                If value.StartsWith("<<$") Then
                    ' Each branch cuts out the body between "<<" and ">>" and splits it on ";".
                    ' This works because Pole has escaped any ; or > inside the fields.
                    If value.Contains("$SAA") Then
                        Try
                            s = value.IndexOf("<<") + 2
                            e = value.IndexOf(">>")
                            'extrakce dat
                            txt = value.Substring(s, e - s).Split(";")
                            textHodnota = PoleZpet(txt(1))
                            TextBox1.Text = PoleZpet(txt(2))
                            ' Checking the radio buttons raises CheckedChanged, so the controls
                            ' restore the rule's operation and Preview runs again.
                            RadioButton1.Checked = True
                            RadioButton2.Checked = True
                        Catch
                        End Try
                    End If
                    If value.Contains("$SAB") Then
                        Try
                            s = value.IndexOf("<<") + 2
                            e = value.IndexOf(">>")
                            'extrakce dat
                            txt = value.Substring(s, e - s).Split(";")
                            textHodnota = PoleZpet(txt(1))
                            TextBox1.Text = PoleZpet(txt(2))
                            RadioButton1.Checked = True
                            RadioButton3.Checked = True
                        Catch
                        End Try
                    End If
                    If value.Contains("$SR") Then
                        Try
                            s = value.IndexOf("<<") + 2
                            e = value.IndexOf(">>")
                            'extrakce dat
                            txt = value.Substring(s, e - s).Split(";")
                            textHodnota = PoleZpet(txt(1))
                            TextBox3.Text = PoleZpet(txt(2))
                            TextBox4.Text = PoleZpet(txt(3))
                            RadioButton4.Checked = True
                        Catch
                        End Try
                    End If
                    If value.Contains("$SCU") Then
                        Try
                            s = value.IndexOf("<<") + 2
                            e = value.IndexOf(">>")
                            'extrakce dat
                            txt = value.Substring(s, e - s).Split(";")
                            textHodnota = PoleZpet(txt(1))
                            RadioButton7.Checked = True
                            RadioButton8.Checked = True
                        Catch
                        End Try
                    End If
                    If value.Contains("$SCL") Then
                        Try
                            s = value.IndexOf("<<") + 2
                            e = value.IndexOf(">>")
                            'extrakce dat
                            txt = value.Substring(s, e - s).Split(";")
                            textHodnota = PoleZpet(txt(1))
                            RadioButton7.Checked = True
                            RadioButton9.Checked = True
                        Catch
                        End Try
                    End If
                End If
            Else
                Try
                    ' A plain value must match yyyy:MM:dd HH:mm:ss exactly, or ParseExact throws
                    ' and the empty Catch keeps the previous date.
                    If Not value.StartsWith("<<$") Then
                        datumHodnota = Date.ParseExact(value, "yyyy:MM:dd HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Else
                        s = value.IndexOf("<<") + 2
                        e = value.IndexOf(">>")
                        txt = value.Substring(s, e - s).Split(";")
                        ' The date field is only stripped of quotes, not decoded with PoleZpet,
                        ' because Preview writes it into date rules without escaping.
                        mHodnota = txt(1).Trim(Chr(34))
                        datumHodnota = Date.ParseExact(mHodnota, "yyyy:MM:dd HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                        ' The offsets such as 1y0M0d0h0m0s go back into the six NumericUpDowns,
                        ' and each assignment triggers Preview.
                        NastavNUD(txt(2))
                        If value.Contains("$DA") Then RadioButton5.Checked = True
                        If value.Contains("$DS") Then RadioButton6.Checked = True
                    End If
                    ' Normalizes the text to the EXIF date layout, so the rule's first field
                    ' matches ParseExact on a later load.
                    textHodnota = datumHodnota.ToString("yyyy:MM:dd HH:mm:ss")
                Catch
                End Try
            End If
            ' Runs in every mode and path, so mHodnota and TextBox2 reflect the freshly parsed
            ' value.
            Preview()
        End Set
    End Property
    Public Property Mode() As Rezimy
        Get
            Return mRezim
        End Get
        Set(ByVal value As Rezimy)
            mRezim = value
            ' Exactly one panel is enabled: Panel1 for text and Panel2 for dates.
            SplitContainer2.Panel1.Enabled = mRezim.Equals(Rezimy.Text)
            SplitContainer2.Panel2.Enabled = (SplitContainer2.Panel1.Enabled = False)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Typing into the append/prepend box selects that operation.
    ''' </summary>
    Private Sub TextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        RadioButton1.Checked = True
    End Sub
    ''' <summary>
    ''' Focusing either replace box selects the replace operation.
    ''' </summary>
    Private Sub TextBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Enter, TextBox4.Enter
        RadioButton4.Checked = True
    End Sub
    ''' <summary>
    ''' Choosing upper or lower case also selects the case operation, whose own CheckedChanged may
    ''' run Preview as well.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged, RadioButton8.CheckedChanged
        RadioButton7.Checked = True
        Preview()
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox4.TextChanged, TextBox3.TextChanged
        Preview()
    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton4.CheckedChanged, RadioButton3.CheckedChanged, RadioButton2.CheckedChanged, RadioButton7.CheckedChanged, RadioButton6.CheckedChanged, RadioButton5.CheckedChanged
        Preview()
    End Sub

    ''' <summary>
    ''' Recomputes the previewed result and the rule string from textHodnota or datumHodnota and the
    ''' controls. The checked operation decides which assignment happens.
    ''' </summary>
    Private Sub Preview()
        If mRezim = Rezimy.Text Then
            If RadioButton1.Checked = True Then
                If RadioButton2.Checked = True Then
                    ' Example: textHodnota "a;b" with TextBox1 "x" shows "a;bx" and stores
                    ' <<$SAA;"a%3Bb";"x">>.
                    TextBox2.Text = textHodnota & TextBox1.Text
                    mHodnota = $"<<$SAA;""{Pole(textHodnota)}"";""{Pole(TextBox1.Text)}"">>"
                Else
                    TextBox2.Text = TextBox1.Text & textHodnota
                    mHodnota = $"<<$SAB;""{Pole(textHodnota)}"";""{Pole(TextBox1.Text)}"">>"
                End If
            End If
            If RadioButton4.Checked = True Then
                ' An empty search or replacement leaves the earlier preview and rule in place, and
                ' exits before the highlight color is set.
                If TextBox3.Text = "" Or TextBox4.Text = "" Then Exit Sub
                ' String.Replace swaps every occurrence of the search text, and the search is
                ' case-sensitive.
                TextBox2.Text = textHodnota.Replace(TextBox3.Text, TextBox4.Text)
                mHodnota = $"<<$SR;""{Pole(textHodnota)}"";""{Pole(TextBox3.Text)}"";""{Pole(TextBox4.Text)}"">>"
            End If
            If RadioButton7.Checked = True Then
                If RadioButton8.Checked Then
                    ' ToUpper and ToLower follow the current culture, here and in ProcessValue.
                    TextBox2.Text = textHodnota.ToUpper()
                    mHodnota = $"<<$SCU;""{Pole(textHodnota)}"">>"
                End If
                If RadioButton9.Checked Then
                    TextBox2.Text = textHodnota.ToLower()
                    mHodnota = $"<<$SCL;""{Pole(textHodnota)}"">>"
                End If
            End If
        End If
        If mRezim = Rezimy.Datum Then
            If RadioButton5.Checked = True Then
                ' Offsets are added in order: years, months, days, hours, minutes, then seconds.
                ' Example: 2020:01:31 10:00:00 plus one month gives 2020:02:29 10:00:00, because
                ' AddMonths clamps to the month's last day.
                TextBox2.Text = datumHodnota.AddYears(NumericUpDown1.Value).AddMonths(NumericUpDown2.Value).AddDays(NumericUpDown3.Value).AddHours(NumericUpDown4.Value).AddMinutes(NumericUpDown5.Value).AddSeconds(NumericUpDown6.Value).ToString("yyyy:MM:dd HH:mm:ss")
                ' Offsets are written as 1y0M0d0h0m0s, with upper M for months and lower m for
                ' minutes. CisloMezi later reads them back by these letters.
                mHodnota = $"<<$DA;""{textHodnota}"";{NumericUpDown1.Value}y{NumericUpDown2.Value}M{NumericUpDown3.Value}d{NumericUpDown4.Value}h{NumericUpDown5.Value}m{NumericUpDown6.Value}s>>"
            End If
            If RadioButton6.Checked = True Then
                ' The same offsets are subtracted in the same order, so adding and then
                ' subtracting does not always return the start date.
                TextBox2.Text = datumHodnota.AddYears(-NumericUpDown1.Value).AddMonths(-NumericUpDown2.Value).AddDays(-NumericUpDown3.Value).AddHours(-NumericUpDown4.Value).AddMinutes(-NumericUpDown5.Value).AddSeconds(-NumericUpDown6.Value).ToString("yyyy:MM:dd HH:mm:ss")
                mHodnota = $"<<$DS;""{textHodnota}"";{NumericUpDown1.Value}y{NumericUpDown2.Value}M{NumericUpDown3.Value}d{NumericUpDown4.Value}h{NumericUpDown5.Value}m{NumericUpDown6.Value}s>>"
            End If
        End If
        ' Light blue marks TextBox2 as showing the preview, not the original.
        TextBox2.BackColor = Color.LightSkyBlue
    End Sub
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown6.ValueChanged, NumericUpDown5.ValueChanged, NumericUpDown4.ValueChanged, NumericUpDown3.ValueChanged, NumericUpDown2.ValueChanged, NumericUpDown1.ValueChanged
        Preview()
    End Sub
    ''' <summary>
    ''' While the button is held, TextBox2 shows the unchanged value in Linen. Releasing it calls
    ''' Preview again.
    ''' </summary>
    Private Sub FsButton1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FsButton1.MouseDown
        TextBox2.Text = textHodnota
        TextBox2.BackColor = Color.Linen
    End Sub
    Private Sub FsButton1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FsButton1.MouseUp
        Preview()
    End Sub
    ''' <summary>
    ''' Setting a NumericUpDown outside its Minimum or Maximum throws. The empty Catch then leaves
    ''' that box and the later ones unchanged.
    ''' </summary>
    Private Sub NastavNUD(ByVal hodnota As String)
        Try
            NumericUpDown1.Value = CisloMezi(hodnota, "", "y")
            NumericUpDown2.Value = CisloMezi(hodnota, "y", "M")
            NumericUpDown3.Value = CisloMezi(hodnota, "M", "d")
            NumericUpDown4.Value = CisloMezi(hodnota, "d", "h")
            NumericUpDown5.Value = CisloMezi(hodnota, "h", "m")
            NumericUpDown6.Value = CisloMezi(hodnota, "m", "s")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the number between the first Ch1 and the first Ch2, or from the start when Ch1 is
    ''' empty. For "3y0M1d2h0m5s", ("", "y") gives 3 and ("y", "M") gives 0. Each letter must occur
    ''' once, and a missing letter throws inside the Try and yields 0.
    ''' </summary>
    Private Shared Function CisloMezi(ByVal T As String, ByVal Ch1 As String, ByVal Ch2 As String) As Integer
        Dim Start As Integer = 0
        Dim Stop1 As Integer = 0
        Dim VratCislo As Integer = 0

        Try
            Start = T.IndexOf(Ch1)
            Stop1 = T.IndexOf(Ch2)
            If Ch1 = "" Then
                Start = -1
                ' The substring becomes an Integer by implicit conversion, so a negative part such
                ' as "-2" converts too.
                VratCislo = T.Substring(0, Stop1)
            Else
                VratCislo = T.Substring(Start + 1, Stop1 - Start - 1)
            End If
        Catch ex As Exception

        End Try

        Return VratCislo
    End Function
    ''' <summary>
    ''' A text field of a rule string keeps its own %, ;, " and > as %25, %3B, %22 and %3E, so that
    ''' they cannot end the field or the rule. PoleZpet gives the text back.
    ''' </summary>
    Private Shared Function Pole(ByVal text As String) As String
        Return text.Replace("%", "%25").Replace(";", "%3B").Replace("""", "%22").Replace(">", "%3E")
    End Function
    ''' <summary>
    ''' Trims the wrapping quotes, then decodes in reverse order with %25 last. For example, a
    ''' literal "%3B" is stored as "%253B" and comes back as "%3B", not ";".
    ''' </summary>
    Private Shared Function PoleZpet(ByVal pole As String) As String
        Return pole.Trim(""""c).Replace("%3E", ">").Replace("%22", """").Replace("%3B", ";").Replace("%25", "%")
    End Function
#Region "Public Sub"
    ''' <summary>
    ''' Applies a stored rule to one image. The tag's current value is read from bm, and the
    ''' original kept in field 1 of the rule is not used. A value that does not start with
    ''' "&lt;&lt;$" is returned as is. A rule that cannot be applied, such as a date shift of a tag
    ''' that the image lacks, throws rather than leave the rule string as the value.
    ''' </summary>
    Public Shared Function ProcessValue(ByRef bm As Bitmap, ByVal z As EXIFeditor.PopisZmen) As String
        Dim hodnota As String = z.NovaHodnota
        Dim puvodniHodnota As String = ""
        Dim datum_puvodniHodnota As New Date
        Dim s As Integer = 0
        Dim e As Integer = 0
        Dim txt() As String
        Dim datum_uprava As String

        ' Plain values need no tag read and pass straight through.
        If Not hodnota.StartsWith("<<$") Then Return hodnota

        'nacteni puvodni hodnoty
        puvodniHodnota = ExifReader.ExifReader.EXIFread(bm, z.Tag, "")

        ' Each branch re-parses z.NovaHodnota, so the operation's arguments come from the stored
        ' rule even after hodnota has been overwritten.
        If hodnota.Contains("$SAA") Then
            s = z.NovaHodnota.IndexOf("<<") + 2
            e = z.NovaHodnota.IndexOf(">>")
            txt = z.NovaHodnota.Substring(s, e - s).Split(";")
            hodnota = puvodniHodnota & PoleZpet(txt(2))
        End If
        If hodnota.Contains("$SAB") Then
            s = z.NovaHodnota.IndexOf("<<") + 2
            e = z.NovaHodnota.IndexOf(">>")
            txt = z.NovaHodnota.Substring(s, e - s).Split(";")
            hodnota = PoleZpet(txt(2)) & puvodniHodnota
        End If
        If hodnota.Contains("$SR") Then
            s = z.NovaHodnota.IndexOf("<<") + 2
            e = z.NovaHodnota.IndexOf(">>")
            txt = z.NovaHodnota.Substring(s, e - s).Split(";")
            ' The search and replacement are decoded from fields 2 and 3 and replaced throughout
            ' the tag's current text.
            hodnota = puvodniHodnota.Replace(PoleZpet(txt(2)), PoleZpet(txt(3)))
        End If
        If hodnota.Contains("$SCU") Then
            s = z.NovaHodnota.IndexOf("<<") + 2
            e = z.NovaHodnota.IndexOf(">>")
            txt = z.NovaHodnota.Substring(s, e - s).Split(";")
            ' The case rules carry no arguments, so only the tag's current text is used.
            hodnota = puvodniHodnota.ToUpper
        End If
        If hodnota.Contains("$SCL") Then
            s = z.NovaHodnota.IndexOf("<<") + 2
            e = z.NovaHodnota.IndexOf(">>")
            txt = z.NovaHodnota.Substring(s, e - s).Split(";")
            hodnota = puvodniHodnota.ToLower
        End If

        If hodnota.Contains("$DA") Then
            s = z.NovaHodnota.IndexOf("<<") + 2
            e = z.NovaHodnota.IndexOf(">>")
            txt = z.NovaHodnota.Substring(s, e - s).Split(";")
            ' Field 2 holds offsets such as 0y0M1d0h0m0s. Trimming quotes leaves them unchanged.
            datum_uprava = txt(2).Trim(Chr(34))
            ' A current tag value that does not match yyyy:MM:dd HH:mm:ss makes ParseExact throw
            ' out of ProcessValue.
            datum_puvodniHodnota = Date.ParseExact(puvodniHodnota, "yyyy:MM:dd HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            hodnota = datum_puvodniHodnota.AddYears(CisloMezi(datum_uprava, "", "y")).AddMonths(CisloMezi(datum_uprava, "y", "M")).AddDays(CisloMezi(datum_uprava, "M", "d")).AddHours(CisloMezi(datum_uprava, "d", "h")).AddMinutes(CisloMezi(datum_uprava, "h", "m")).AddSeconds(CisloMezi(datum_uprava, "m", "s")).ToString("yyyy:MM:dd HH:mm:ss")
        End If
        If hodnota.Contains("$DS") Then
            s = z.NovaHodnota.IndexOf("<<") + 2
            e = z.NovaHodnota.IndexOf(">>")
            txt = z.NovaHodnota.Substring(s, e - s).Split(";")
            datum_uprava = txt(2).Trim(Chr(34))
            datum_puvodniHodnota = Date.ParseExact(puvodniHodnota, "yyyy:MM:dd HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            ' Example: 2021:03:01 00:00:00 with 0y0M1d0h0m0s gives 2021:02:28 00:00:00.
            hodnota = datum_puvodniHodnota.AddYears(-CisloMezi(datum_uprava, "", "y")).AddMonths(-CisloMezi(datum_uprava, "y", "M")).AddDays(-CisloMezi(datum_uprava, "M", "d")).AddHours(-CisloMezi(datum_uprava, "d", "h")).AddMinutes(-CisloMezi(datum_uprava, "h", "m")).AddSeconds(-CisloMezi(datum_uprava, "m", "s")).ToString("yyyy:MM:dd HH:mm:ss")
        End If

        Return hodnota
    End Function
#End Region

    ''' <summary>
    ''' Cancel sets the dialog result so that ShowDialog reports it, then closes.
    ''' </summary>
    Private Sub GlassButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' OK closes with DialogResult.OK. The rule stays available through Hodnota.
    ''' </summary>
    Private Sub GlassButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
