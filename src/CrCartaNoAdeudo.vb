''' <summary>The report of the letter of no debt; imprimirDocumento fills its parameters.</summary>
Public Class CrCartaNoAdeudo
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
