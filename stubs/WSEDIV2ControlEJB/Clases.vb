' Stand-in for the classes of the web reference WSEDIV2ControlEJB, the port's document web service
' (a server that cannot be had here): only the fields that the program reads or writes.
Namespace WSEDIV2ControlEJB

    Public Class ClsValidaUsuario
        Public nidempresa As String
        Public nidusuario As String
    End Class

    Public Class ClsCifrado
        Public PCifrado As String
    End Class

    Public Class ClsEmpresa
        Public nidempresa As String
        Public siglas As String
        Public razon_Social As String
    End Class

    Public Class ClsUsuario
        Public nidusuario As String
        Public nidempresa As String
        Public NUsuario As String
        Public nombre As String
        Public apellido_Paterno As String
        Public apellido_Materno As String
        Public roles As String()
    End Class

    Public Class ClsDocumento
        Public nid As String
        Public codigo_de_documento As String
        Public fechacreacion As String
        Public tipodocumento As Integer
        Public nidestado_documento As Integer
        Public estado_documento As String
        Public descripcion_estado_documento As String
        Public descripcion As String
        Public asunto As String
        Public nidempresa As String
        Public nidusuario As String
        Public nidusuario_asignado As String
        Public usuario_Solicitante As ClsUsuario
        Public empresa_Solicitante As ClsEmpresa
        Public captcartanoadeudo As ClsCaptCartanoAdeudo
        Public relacion_Archivos As ClsArchivo()
        Public documentoAduanaMultiple As AduanaMultipleDocumento()
        Public firma As ClsFirma
        Public incidencias As ClsIncidencia()
    End Class

    Public Class ClsCaptCartanoAdeudo
        Public niddocumento As String
        Public nidviaje As String
        Public nidbuque As String
        Public nombrebuque As String
        Public naviera As String
        Public muelle As String
        Public eta As String
        Public etf As String
        Public nota As String
    End Class

    Public Class AduanaMultipleDocumento
        Public aduanaMultipleEmpresas As ClsEmpresa()
    End Class

    Public Class ClsArchivo
        Public nombre As String
        Public tipo As String
        Public descripcion As String
        Public contenido As Byte()
    End Class

    Public Class ClsFirma
        Public firmante As String
        Public fecha As String
        Public cadenaOriginal As String
        Public sello As String
    End Class

    Public Class ClsIncidencia
        Public fecha As String
        Public nidusuario As String
        Public descripcion As String
    End Class

    Public Class ClsAvisoArribo
        Public nidviaje As String
        Public nidbuque As String
        Public nombreBuque As String
        Public fechaEta As Date
        Public fechaEtf As Date
        Public avisoArriboNavieras As ClsAvisoArriboNaviera()
    End Class

    Public Class ClsAvisoArriboNaviera
        Public nombrenaviera As String
    End Class

    Public Class Viajes
        Public nidviaje As String
        Public muelle As String
    End Class

    ''' <summary>Everything the service holds, as kept in its XML file.</summary>
    <XmlRoot("ControlEJB")>
    Public Class DatosControlEJB
        Public mensajes As clControlMensajes
        Public empresas As ClsEmpresa()
        Public usuarios As ClsUsuario()
        Public avisos As ClsAvisoArribo()
        Public viajes As Viajes()
        Public documentos As New List(Of ClsDocumento)
    End Class

End Namespace
