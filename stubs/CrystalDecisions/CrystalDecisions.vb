' Stand-in for the Crystal Reports engine and viewer (commercial, not served here): keeps the report parameters and shows them as plain text, no layout.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        ' Parameter values by name, in the order first set.
        Friend ReadOnly Parameters As New Dictionary(Of String, Object)

        Public Sub SetParameterValue(name As String, value As Object)
            Parameters(name) = value
        End Sub
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    ' A read-only text view: one "name: value" line per parameter of the report shown.
    Public Class CrystalReportViewer
        Inherits TextBox

        Private _source As Object

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Vertical
            Dock = DockStyle.Fill
        End Sub

        Public Property ReportSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                Dim report = TryCast(value, CrystalReports.Engine.ReportDocument)
                If report Is Nothing Then
                    Text = ""
                Else
                    Text = String.Join(vbCrLf, report.Parameters.Select(Function(p) p.Key & ": " & Convert.ToString(p.Value)))
                End If
            End Set
        End Property
    End Class

End Namespace
