''' <summary>The service's answer for a granted check and the keys that cipher the document ids.</summary>
Public Class clControlMensajes
    Public RespuestaCorrecta As String
    Public CifradoDocumento As String
    Public CifradoDocumentoPlaneacion As String

    ''' <summary>A new instance filled from the service.</summary>
    Public Function ActualizaControlMensajes() As clControlMensajes
        Return WS_WSEDIV2ControlEJB.ControlMensajesConsulta()
    End Function
End Class
