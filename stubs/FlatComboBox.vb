' Stand-in for the third-party FlatCombobox.FlatComboBox control: a plain ComboBox with the style
' property that the designers set, kept but not drawn.
Namespace FlatCombobox
    Public Class FlatComboBox
        Inherits ComboBox

        Public Enum styles
            Normal
            MazoniVolume
        End Enum

        Public Property FlatComboStyle As styles
    End Class
End Namespace
