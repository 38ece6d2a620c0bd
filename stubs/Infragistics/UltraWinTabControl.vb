' Stand-in for the Infragistics Windows Forms controls (commercial, not served here): plain Windows Forms underneath, only the members this program uses.
' This file: the tab control and its pages; the shared-controls page shows no tab.
Namespace Infragistics.Win.UltraWinTabControl

    Public Class UltraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private _orientation As UltraWinTabs.TabOrientation

        ' LeftTop (the only orientation): the tabs stand on the left.
        Public Property TabOrientation As UltraWinTabs.TabOrientation
            Get
                Return _orientation
            End Get
            Set(value As UltraWinTabs.TabOrientation)
                _orientation = value
                Alignment = TabAlignment.Left
            End Set
        End Property

        ' The pages take the control's height less a 1-pixel border, as the designer laid them out (180 in 182).
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(MyBase.DisplayRectangle.X, 1, MyBase.DisplayRectangle.Width, Height - 2)
            End Get
        End Property

        Public TextOrientation As UltraWinTabs.TextOrientation
        Public ViewStyle As ViewStyle
        Public ReadOnly Property Tabs As New List(Of UltraTab)

        Private _shared As UltraTabSharedControlsPage

        Public Property SharedControlsPage As UltraTabSharedControlsPage
            Get
                Return _shared
            End Get
            Set(value As UltraTabSharedControlsPage)
                _shared = value
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then TabPages.Remove(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraTabPageControl
        Inherits TabPage
    End Class

    Public Class UltraTabSharedControlsPage
        Inherits UltraTabPageControl
    End Class

    Public Class UltraTab
        Public TabPage As UltraTabPageControl
        Private _text As String

        ' Shown on the tab page, which the designer sets first.
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                If TabPage IsNot Nothing Then TabPage.Text = value
            End Set
        End Property
    End Class

    Public Enum ViewStyle
        Office2007
    End Enum

End Namespace
