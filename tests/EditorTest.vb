Imports System.IO

''' <summary>
''' Each test gets the editor's main window as the program starts it (the Form1 default instance),
''' shown, with an empty queue, and a folder of its own for photos.
''' </summary>
Public MustInherit Class EditorTest
    Implements IDisposable

    Protected ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Protected ReadOnly Editor As Form1

    Protected Sub New()
        funkce.SeznamZmen.Clear()
        Editor = Global.EXIFeditor.My.MyProject.Forms.Form1
        Editor.Show()
    End Sub

    ''' <summary>Drops photos onto the main window; the first one of an empty list is opened.</summary>
    Protected Sub Drop(ByVal ParamArray files() As String)
        Invoke(Editor, "Form1_DragDrop", Editor, New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    Protected Function Photo(ByVal name As String) As String
        Return StandardPhoto(Path.Combine(Dir, name))
    End Function

    ''' <summary>Selects the named tag in the main window's tag list.</summary>
    Protected Sub SelectTag(ByVal name As String)
        Editor.ComboBox1.SelectedItem = Editor.ComboBox1.Items.Cast(Of ListBoxItem_ext).First(Function(t) t.Text = name)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        funkce.SeznamZmen.Clear()
        Module1.InfoWindow = Nothing
        Module1.AboutWindow = Nothing
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        Directory.Delete(Dir, True)
    End Sub
End Class
