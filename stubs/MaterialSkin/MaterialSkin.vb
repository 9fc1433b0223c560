' Stand-in for the MaterialSkin control library (no package registry serves it): a plain check box
' and button carrying only the members that Form3's designer sets, so clicks and checks reach Form3.
Namespace MaterialSkin

    Public Enum MouseState
        HOVER
    End Enum

End Namespace

Namespace MaterialSkin.Controls

    Public Class MaterialCheckBox
        Inherits CheckBox

        Public Property Depth As Integer
        Public Property MouseLocation As Point
        Public Property MouseState As MouseState
        Public Property Ripple As Boolean
    End Class

    Public Class MaterialFlatButton
        Inherits Button

        Public Property Depth As Integer
        Public Property MouseState As MouseState
        Public Property Primary As Boolean
    End Class

End Namespace
