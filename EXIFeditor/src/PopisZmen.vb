Namespace EXIFeditor
    ''' <summary>
    ''' One queued change of one tag. An empty old value marks an addition, an empty new value a
    ''' deletion. Serializable, so that the queue can be saved for EEcmd.
    ''' </summary>
    <Serializable()> Public Class PopisZmen
        Public Tag As Integer
        Public Nazev As String
        Public Type As Short
        Public StaraHodnota As String
        Public NovaHodnota As String

        Public Sub New(ByVal Tag As Integer, ByVal Nazev As String, ByVal Type As Short, ByVal StaraHodnota As String, ByVal NovaHodnota As String)
            Me.Tag = Tag
            Me.Nazev = Nazev
            Me.Type = Type
            Me.StaraHodnota = StaraHodnota
            Me.NovaHodnota = NovaHodnota
        End Sub
    End Class
End Namespace
