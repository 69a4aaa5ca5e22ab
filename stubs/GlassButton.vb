' Stand-in for the third-party Glass.GlassButton control: a plain Button with the colour properties
' that the designers set, kept but not drawn.
Namespace Glass
    Public Class GlassButton
        Inherits Button

        Public Property GlowColor As Color
        Public Property InnerBorderColor As Color
        Public Property OuterBorderColor As Color
        Public Property ShineColor As Color
    End Class
End Namespace
