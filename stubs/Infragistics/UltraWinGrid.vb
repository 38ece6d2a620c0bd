' Stand-in for the Infragistics Windows Forms controls (commercial, not served here): plain Windows Forms underneath, only the members this program uses.
' This file: the drop-down combo (a ComboBox bound through DataSource/DataMember) and its look-only layout objects.
Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraCombo
        Inherits ComboBox
        Implements ISupportInitialize

        Public CharacterCasing As CharacterCasing
        Public DisplayStyle As EmbeddableElementDisplayStyle
        ' Stops the user, not the code, from changing the selection.
        Public [ReadOnly] As Boolean
        Public ReadOnly Property DisplayLayout As New UltraGridLayout

        Private _dataMember As String
        Private _dataSource As Object
        Private _style As UltraComboStyle

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                _dataMember = value
                Bind()
            End Set
        End Property

        Public Shadows Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Bind()
            End Set
        End Property

        Private Sub Bind()
            ' Nothing binds until both DataSource and DataMember are set, and setting either to
            ' Nothing leaves the old binding in place. In Infragistics, a source with no member
            ' still binds, and a Nothing source clears the list.
            If _dataSource Is Nothing OrElse String.IsNullOrEmpty(_dataMember) Then Return
            Dim init = TryCast(_dataSource, ISupportInitializeNotification)
            If init IsNot Nothing AndAlso Not init.IsInitialized Then
                ' The designer fills that source later (between BeginInit and EndInit): bind once it is ready.
                RemoveHandler init.Initialized, AddressOf SourceReady
                AddHandler init.Initialized, AddressOf SourceReady
                Return
            End If
            MyBase.DataSource = New BindingSource(_dataSource, _dataMember)
        End Sub

        Private Sub SourceReady(sender As Object, e As EventArgs)
            RemoveHandler DirectCast(sender, ISupportInitializeNotification).Initialized, AddressOf SourceReady
            If sender Is _dataSource Then Bind()
        End Sub

        Public Shadows Property DropDownStyle As UltraComboStyle
            Get
                Return _style
            End Get
            Set(value As UltraComboStyle)
                _style = value
                MyBase.DropDownStyle = If(value = UltraComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Property Value As Object
            Get
                Return SelectedValue
            End Get
            Set(value As Object)
                If value Is Nothing Then
                    SelectedIndex = -1
                Else
                    SelectedValue = value
                End If
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                If MyBase.DropDownStyle = ComboBoxStyle.DropDownList Then
                    SelectedIndex = If(String.IsNullOrEmpty(value), -1, FindStringExact(value))
                Else
                    MyBase.Text = value
                End If
            End Set
        End Property

        Protected Overrides Sub WndProc(ByRef m As Message)
            If [ReadOnly] Then
                Select Case m.Msg
                    Case &H100, &H102, &H201, &H203, &H20A ' key down, char, left click, double click, wheel
                        Return
                End Select
            End If
            MyBase.WndProc(m)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' These layout objects only hold the values they are given. Nothing here reads them, so they
    ''' change nothing on screen, unlike Infragistics, where the layout sets how the control looks.
    ''' </summary>
    Public Class UltraGridLayout
        Public Appearance As Appearance
        Public ReadOnly BandsSerializer As New List(Of UltraGridBand)
        Public BorderStyle As UIElementBorderStyle
        Public CaptionVisible As DefaultableBoolean
        Public ReadOnly GroupByBox As New GroupByBox
        Public MaxColScrollRegions As Integer
        Public MaxRowScrollRegions As Integer
        Public ReadOnly Override As New UltraGridOverride
        Public ScrollBounds As ScrollBounds
        Public ScrollStyle As ScrollStyle
        Public ViewStyleBand As ViewStyleBand
    End Class

    Public Class GroupByBox
        Public Appearance As Appearance
        Public BandLabelAppearance As Appearance
        Public PromptAppearance As Appearance
        Public BorderStyle As UIElementBorderStyle
    End Class

    Public Class UltraGridOverride
        Public ActiveCellAppearance As Appearance
        Public ActiveRowAppearance As Appearance
        Public CardAreaAppearance As Appearance
        Public CellAppearance As Appearance
        Public GroupByRowAppearance As Appearance
        Public HeaderAppearance As Appearance
        Public RowAppearance As Appearance
        Public TemplateAddRowAppearance As Appearance
        Public BorderStyleCell As UIElementBorderStyle
        Public BorderStyleRow As UIElementBorderStyle
        Public CellClickAction As CellClickAction
        Public CellPadding As Integer
        Public HeaderClickAction As HeaderClickAction
        Public HeaderStyle As HeaderStyle
        Public RowSelectors As DefaultableBoolean
    End Class

    Public Class UltraGridBand
        Public ReadOnly Columns As New ArrayList

        ''' <summary>
        ''' The key and parent index are ignored, and the band is attached to nothing, unlike
        ''' Infragistics, where the key names the band.
        ''' </summary>
        Public Sub New(key As String, parentIndex As Integer)
        End Sub
    End Class

    Public Class UltraGridColumn
        Public ReadOnly Header As New UltraGridColumnHeader
        Public Hidden As Boolean
        Public Width As Integer

        Public Sub New(key As String)
        End Sub
    End Class

    Public Class UltraGridColumnHeader
        Public VisiblePosition As Integer
    End Class

    Public Enum UltraComboStyle
        DropDown
        DropDownList
    End Enum

    Public Enum CellClickAction
        EditAndSelectText
    End Enum

    Public Enum HeaderClickAction
        SortMulti
    End Enum

    Public Enum ScrollBounds
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        Immediate
    End Enum

    Public Enum ViewStyleBand
        OutlookGroupBy
    End Enum

End Namespace
