''' <summary>
''' A tag of the opened photo in the main window's tag list, shown through Text.
''' </summary>
Public Class ListBoxItem_ext
    Inherits ListViewItem

    Public EXIFtag As Integer
    Public EXIFHodnota As String
    Public EXIFtyp As Short

    Public Sub New(ByVal Text As String, ByVal Tag As Integer, ByVal Hodnota As String, ByVal Typ As Short)
        MyBase.New(Text)
        EXIFtag = Tag
        EXIFHodnota = Hodnota
        EXIFtyp = Typ
    End Sub
End Class
