' Stand-in for the Infragistics.Win types that UT calls; the vendor's look is not rebuilt.
Namespace Infragistics.Win

    Public Class Appearance
        Public Property BorderColor As Color
    End Class

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum UIElementBorderStyle
        Solid
        Dotted
    End Enum

    Public Enum HeaderStyle
        XPThemed
        WindowsXPCommand
    End Enum

End Namespace
