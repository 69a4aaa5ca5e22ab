' Lists EXIF tags in a ListView and acts on them in several ways. Activating a row selects the
' entry with the same tag in basicWindow's combo box. The copy commands put all rows or only the
' selected rows on the clipboard as tab-separated text built by MakeList, which the text export
' also uses. Export writes the rows to a text, HTML or XML file chosen in a save dialog, and
' results are reported in Form1's status bar through Msg. Other toolbar buttons close the form, or
' open a lookup URL built from the form's Tag.
Imports System.IO
Imports System.Text
Imports System.Xml

Public Class fullinfo

    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.ItemActivate
        ' When several rows are selected, only the first one is used.
        Dim item As ListViewItem = ListView1.SelectedItems(0)
        ' The second column holds the decimal tag ID (the first its hex text), which is matched
        ' against the EXIFtag of the main window's combo box entries.
        Dim SelectedTag As Integer = CInt(item.SubItems(1).Text)
        Dim List_item As ListViewItem
        ' The loop does not stop at a match, so if several entries share the tag, the last one
        ' stays selected; if none matches, the combo box selection is left unchanged.
        For Each List_item In basicWindow.ComboBox1.Items
            Dim pom As ListBoxItem_ext = DirectCast(List_item, ListBoxItem_ext)
            If pom.EXIFtag = SelectedTag Then
                basicWindow.ComboBox1.SelectedItem = List_item
            End If
        Next
    End Sub

    ''' <summary>
    ''' The header line of column titles is always written, so with OnlySelected and nothing
    ''' selected the result is that line alone. Every field is followed by a tab, so each line ends
    ''' with a tab before the newline; columns "A" and "B" give "A&lt;tab&gt;B&lt;tab&gt;" and then
    ''' a newline.
    ''' </summary>
    Private Function MakeList(ByVal OnlySelected As Boolean) As String
        Dim Seznam As String
        Dim radek As String = ""
        Seznam = ""
        For Each item As ColumnHeader In ListView1.Columns
            Seznam = Seznam & item.Text & vbTab
        Next
        Seznam = Seznam & vbNewLine
        For Each item As ListViewItem In ListView1.Items
            radek = ""
            ' A row is written when it is selected or when all rows are requested.
            If item.Selected Or OnlySelected = False Then
                For Each subitem As ListViewItem.ListViewSubItem In item.SubItems
                    radek = radek & subitem.Text & vbTab
                Next
                Seznam = Seznam & radek & vbNewLine
            End If
        Next
        Return Seznam
    End Function
    Private Sub AllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        Clipboard.SetText(MakeList(False))
        Form1.StatusBarPanel1.Text = CStr(Msg(55))
    End Sub
    Private Sub SelectedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectedToolStripMenuItem.Click
        Clipboard.SetText(MakeList(True))
        Form1.StatusBarPanel1.Text = CStr(Msg(55))
    End Sub
    Private Sub ExportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        Export2File()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Export2File()
    End Sub
    ''' <summary>
    ''' Cancelling the dialog returns before any file is touched or any status is shown.
    ''' </summary>
    Private Sub Export2File()
        Dim tmp As String = ""
        Dim s As StreamWriter
        Dim XMLwriter As XmlTextWriter
        Dim radka As String = ""
        Dim HTMLdata As String = ""
        Dim fDial As New SaveFileDialog
        With fDial
            .Filter = CStr(Msg(56))
            .AddExtension = True
            .OverwritePrompt = True
            ' The If branch is empty on purpose: only OK goes on, and every other result leaves
            ' the method.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
        End With
        s = Nothing

        XMLwriter = Nothing
        ' The extension is compared in upper case, so ".txt" and ".TXT" both match; ".htm" is HTML
        ' too. Any other extension writes no file and reports no export.
        Select Case System.IO.Path.GetExtension(fDial.FileName.ToUpper)
            Case ".TXT"
                ' Passing False overwrites an existing file instead of appending to it; the dialog
                ' has already asked before overwriting.
                s = New StreamWriter(fDial.FileName, False, System.Text.Encoding.Default)
                tmp = MakeList(False)
                s.Write(tmp)
                s.Close()
                s = Nothing
            Case ".HTML", ".HTM"
                s = New StreamWriter(fDial.FileName, False, System.Text.Encoding.Default)
                ' The settings template is filled by replacing placeholders. Only the form caption
                ' and the row cells are HTML-encoded, while the product name, version and homepage
                ' go in as they are.
                radka = My.Settings.html_template
                radka = radka.Replace("{filename}", System.Net.WebUtility.HtmlEncode(Text))
                radka = radka.Replace("{productname}", My.Application.Info.ProductName)
                radka = radka.Replace("{version}", My.Application.Info.Version.ToString)
                radka = radka.Replace("{homepage}", My.Settings.Homepage)
                For Each item As ListViewItem In ListView1.Items
                    HTMLdata = HTMLdata & "<tr>" & vbNewLine
                    ' The hex ID, type, name and value are exported, as in the XML export, each
                    ' HTML-encoded so that tag text cannot break the table markup.
                    HTMLdata = HTMLdata & String.Format("  <td height=""25%""><b>{0}</b></td>", System.Net.WebUtility.HtmlEncode(item.SubItems(0).Text)) & vbNewLine
                    HTMLdata = HTMLdata & String.Format("  <td height=""25%""><b>{0}</b></td>", System.Net.WebUtility.HtmlEncode(item.SubItems(3).Text)) & vbNewLine
                    HTMLdata = HTMLdata & String.Format("  <td height=""25%""><b>{0}</b></td>", System.Net.WebUtility.HtmlEncode(item.SubItems(2).Text)) & vbNewLine
                    HTMLdata = HTMLdata & String.Format("  <td height=""25%""><b>{0}</b></td>", System.Net.WebUtility.HtmlEncode(item.SubItems(4).Text)) & vbNewLine
                    HTMLdata = HTMLdata & "</tr>" & vbNewLine
                Next
                ' Replace changes every occurrence of the placeholder; if the template has no such
                ' placeholder, nothing is inserted.
                radka = radka.Replace("{data}", HTMLdata)
                HTMLdata = ""
                ' Date and time use the current culture's short formats.
                radka = radka.Replace("{date}", Now().ToShortDateString & " " & Now.ToShortTimeString)
                s.Write(radka)
                s.Close()
                s = Nothing
            Case ".XML"
                ' XmlTextWriter escapes attribute values itself, so here, unlike the HTML branch,
                ' no explicit encoding is done.
                XMLwriter = New XmlTextWriter(fDial.FileName, System.Text.Encoding.Default)
                With XMLwriter
                    .Formatting = Formatting.Indented
                    .Indentation = 4
                    .WriteStartDocument()
                    ' The comment includes the form caption, the same text used as {filename} in
                    ' the HTML export.
                    .WriteComment(Me.Text & " exported by " & Application.ProductName)
                    .WriteStartElement("ExifEditor")

                    For Each item As ListViewItem In ListView1.Items
                        .WriteStartElement("Tag")
                        ' item.Text is the same text as SubItems(0), the hex tag ID.
                        .WriteAttributeString("ID", item.Text)
                        .WriteAttributeString("Type", item.SubItems(3).Text)
                        .WriteAttributeString("Name", item.SubItems(2).Text)
                        .WriteAttributeString("Value", item.SubItems(4).Text)
                        .WriteEndElement()
                    Next
                    .WriteEndElement()

                    .WriteEndDocument()
                    .Flush()
                    .Close()
                End With
                XMLwriter = Nothing
            Case Else
                Exit Sub
        End Select
        ' Reached only after a TXT, HTML or XML file has been written, with the chosen path passed
        ' as the format argument.
        Form1.StatusBarPanel1.Text = String.Format(Msg(57), fDial.FileName)
    End Sub

    Private Sub AllToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem1.Click
        Clipboard.SetText(MakeList(False))
        Form1.StatusBarPanel1.Text = CStr(Msg(55))
    End Sub

    Private Sub SelectedOnlyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectedOnlyToolStripMenuItem.Click
        Clipboard.SetText(MakeList(True))
        Form1.StatusBarPanel1.Text = CStr(Msg(55))
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The info button on Form1 gets its DarkOrange color back before this form closes and is
        ' disposed.
        Form1.infobutton.ThemeColor = Color.DarkOrange
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Nothing happens when the form's Tag is Nothing or empty.
        If Me.Tag Is Nothing Or Me.Tag = "" Then Exit Sub
        Dim url As String = Me.Tag.ToString
        ' Spaces become "+" as in a query string, so "A B" turns into "A+B" before it is put into
        ' the {0} slot of the URL template; Process.Start then hands the URL to the system's
        ' default handler.
        url = url.Replace(" ", "+")
        url = String.Format(My.Settings.URL_Info_about_camera, url)
        Process.Start(url)
    End Sub
End Class
