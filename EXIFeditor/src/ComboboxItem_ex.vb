''' <summary>
''' A list entry with a shown text and a value behind it (a file name and its full path).
''' </summary>
Public Class ComboboxItem_ex
    Public Property Text As String
    Public Property Hodnota As String

    Public Sub New(ByVal Text As String, ByVal Hodnota As String)
        Me.Text = Text
        Me.Hodnota = Hodnota
    End Sub

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class
