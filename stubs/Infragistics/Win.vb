' Stand-in for the Infragistics Windows Forms controls (commercial, not served here): plain Windows Forms underneath, only the members this program uses.
' This file: the look-only Appearance object and the shared enums that the designer file sets.
Namespace Infragistics.Win

    Public Class Appearance
        Public BackGradientStyle As GradientStyle
        Public BorderColor As Color
        Public BorderColor2 As Color
        Public BorderColor3DBase As Color
        Public BackColor As Color
        Public BackColor2 As Color
        Public ForeColor As Color
        Public BackColorDisabled As Color
        Public ForeColorDisabled As Color
        Public BackColorAlpha As Alpha
        Public AlphaLevel As Short
        Public TextTrimming As TextTrimming
        Public BackGradientAlignment As GradientAlignment
        Public TextHAlignAsString As String
    End Class

    Public Enum GradientStyle
        Vertical
        Horizontal
    End Enum

    Public Enum Alpha
        Transparent
    End Enum

    Public Enum DefaultableBoolean
        [True]
        [False]
    End Enum

    Public Enum EmbeddableElementDisplayStyle
        Office2007
    End Enum

    Public Enum UIElementBorderStyle
        Solid
        Dotted
    End Enum

    Public Enum TextTrimming
        EllipsisCharacter
    End Enum

    Public Enum GradientAlignment
        Element
    End Enum

    Public Enum HeaderStyle
        WindowsXPCommand
    End Enum

End Namespace

Namespace Infragistics.Win.UltraWinTabs

    Public Enum TabOrientation
        LeftTop
    End Enum

    Public Enum TextOrientation
        Horizontal
    End Enum

End Namespace
