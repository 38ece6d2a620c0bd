' Stand-in for the Infragistics Windows Forms controls (commercial, not served here): plain Windows Forms underneath, only the members this program uses.
' This file: label, button and group box.
Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label
        Public Appearance As Appearance
    End Class

    Public Class UltraButton
        Inherits Button

        ' Mono draws no caption on a button smaller than its font's line, so the caption is drawn here.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoClipping)
        End Sub
    End Class

    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Appearance As Appearance
        Public ViewStyle As GroupBoxViewStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum GroupBoxViewStyle
        Office2007
    End Enum

End Namespace
