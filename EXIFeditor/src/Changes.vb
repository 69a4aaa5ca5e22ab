Imports System.Runtime.Serialization.Formatters.Soap

''' <summary>
''' Shows the queue of changes; removes the selected ones from it and saves it as the SOAP file that
''' EEcmd applies to photos.
''' </summary>
Public Class Changes
    Public Property SeznamZmenProp As ArrayList

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Do While ListView1.SelectedItems.Count > 0
            SeznamZmenProp.Remove(ListView1.SelectedItems(0).Tag)
            ListView1.SelectedItems(0).Remove()
        Loop
        Text = String.Format(funkce.Msg.Item(41), SeznamZmenProp.Count)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sfd As New SaveFileDialog
        sfd.Filter = "EEcmd change list (*.soap)|*.soap"
        If sfd.ShowDialog(Me) = DialogResult.OK Then UlozitSeznam(sfd.FileName)
    End Sub

    Public Sub UlozitSeznam(ByVal soubor As String)
        Using fs As New IO.FileStream(soubor, IO.FileMode.Create)
            Dim sf As New SoapFormatter
            sf.Serialize(fs, SeznamZmenProp)
        End Using
    End Sub
End Class
