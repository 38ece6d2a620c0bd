' Stand-in for the Infragistics Windows Forms controls (commercial, not served here): plain Windows Forms underneath, only the members this program uses.
' This file: the text editor (a TextBox whose Value is its text) and the date editor (a TextBox showing "dd/MM/yyyy HH:mm").
Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize

        Public Appearance As Appearance
        Public NullTextAppearance As Appearance
        Public DisplayStyle As EmbeddableElementDisplayStyle
        Public NullText As String
        Public UseOsThemes As DefaultableBoolean

        Public Event ValueChanged As EventHandler

        Public Overridable Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraDateTimeEditor
        Inherits UltraTextEditor

        Private Const Shown As String = "dd/MM/yyyy HH:mm"

        Public MaskInput As String

        ' Nothing when the text is empty or not a date in the shown format; else the Date.
        Public Overrides Property Value As Object
            Get
                Dim d As Date
                If Date.TryParseExact(Text, Shown, System.Globalization.CultureInfo.InvariantCulture,
                                      System.Globalization.DateTimeStyles.None, d) Then Return d
                Return Nothing
            End Get
            Set(value As Object)
                If value Is Nothing OrElse value.ToString() = "" Then
                    Text = ""
                Else
                    Text = CDate(value).ToString(Shown, System.Globalization.CultureInfo.InvariantCulture)
                End If
            End Set
        End Property

        Public Property DateTime As Date
            Get
                Return CDate(Value)
            End Get
            Set(value As Date)
                Me.Value = value
            End Set
        End Property
    End Class

End Namespace
