''' <summary>The print preview of a document's report.</summary>
Public Class FormaDeImpresion
    Inherits Form

    Friend CrystalReportViewer1 As New CrystalDecisions.Windows.Forms.CrystalReportViewer

    Public Sub New()
        Text = "Vista previa de impresión"
        Size = New Size(600, 400)
        Controls.Add(CrystalReportViewer1)
    End Sub

End Class
