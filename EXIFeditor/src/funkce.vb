Public Module funkce
    Public Msg As New Hashtable
    Public SeznamZmen As New ArrayList
    Public SeznamFotek As New ArrayList
    Public VybranaFotka As String = "" ' Nazev fotka, ktera je aktulne vybrana

    Public Sub MsgRead(Optional ByVal TwoLetterISOLanguageName As String = "") ' nacte zpravy a nastavi Hashtable - pokud chybi parametr, pouzije akt OS
        If TwoLetterISOLanguageName = "" Then TwoLetterISOLanguageName = Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName

        ' nacte zpravy a sestavi hashtable
        Dim ds As New DataSet
        Dim t As New Hashtable()

        Dim path As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        Try
            ds.ReadXml(path & "\Messages.xml", XmlReadMode.Auto)
            ' pokud prekladovy soubor neexistuje, vyber anglicky
            If ds.Tables(0).Columns(TwoLetterISOLanguageName) Is Nothing Then TwoLetterISOLanguageName = "en"

            For Each rr As DataRow In ds.Tables(0).Rows
                Try
                    ' A duplicate or non-numeric id throws and the row is skipped, so the first
                    ' row with an id wins.
                    t.Add(CInt(rr("id")), rr(TwoLetterISOLanguageName))
                Catch
                    ' prazdne radky se stejnym id nebo cokoliv dalsiho
                End Try
            Next
        Catch ex As Exception
            ' chybna prace se souborem
        End Try

        ' Msg is replaced even when reading failed, leaving it empty.
        Msg = t
    End Sub

    Public Function GetValueTable() As ExifData.EXIFsubtagyDataTable
        ' nacteni informaci o subtagach
        Dim fv As New ExifData.EXIFsubtagyDataTable
        Dim path As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

        Try
            path = path & "\" & My.Settings.File_EXIFsubtags
            If Not IO.File.Exists(path) Then
                ' subtagy nebylo mozno nacis
                Return Nothing
            End If

            fv.ReadXml(path)
        Catch ex As Exception
            ' chybna prace se souborem
        End Try

        Return fv
    End Function

    Public Function EXIF2TextValue(ByVal TagId As Integer, ByVal Value As String, Optional ByVal ValueTable As ExifData.EXIFsubtagyDataTable = Nothing) As String
        ' převést hodnotu EXIF na textovou reprezentaci
        ' konkretni hodnoty ziskame ze souboru primo ze subadresare, prip. ziskavam z tabulky v parametru (pokud je naplnena)
        Dim nazev As String = ""
        Dim r() As ExifData.EXIFsubtagyRow = Nothing
        Dim s As String = ""

        Try
            ' Without a passed table, the file is reread on every call.
            If ValueTable Is Nothing Then ValueTable = GetValueTable()
            If ValueTable Is Nothing Then Return "" ' subtagy nebylo mozno nacis

            ' Apostrophes are doubled so the value stays one string literal in the Select filter,
            ' e.g. O'Brien becomes 'O''Brien'; a null value is matched as empty.
            s = String.Format("tagID={0} and value='{1}'", TagId, If(Value, "").Replace("'", "''"))

            r = ValueTable.Select(s)
            ' Text is returned only for exactly one match; zero or several matches give an empty
            ' string.
            If r.Length = 1 Then
                nazev = r(0).value_in_string.ToString
            End If
        Catch ex As Exception
            ' chybne nastaveni rozsahu
        End Try

        Return nazev
    End Function

    Public Sub Options()
        Dim vo As New frmOptions

        With vo
            ' Manual is required, otherwise Left and Top are ignored when the dialog opens.
            .StartPosition = FormStartPosition.Manual
            .Left = My.Forms.Form1.Left + My.Forms.Form1.Width
            .Top = My.Forms.Form1.Top

            .ShowDialog()
        End With
    End Sub
End Module
