' Stand-in for the third-party fsButton.fsButton control: a plain Button with the theme properties
' that the designers and Form1 set, kept but not drawn.
Namespace fsButton
    Public Class fsButton
        Inherits Button

        Public Enum Themes
            Themes
            Night
            Quicklook_gradient
            Blue
        End Enum

        Public Property ButtonTheme As Themes
        Public Property ThemeColor As Color
        Public Property ShowTextEffects As Boolean = True
    End Class
End Namespace
