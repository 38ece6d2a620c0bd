''' <summary>
''' Base of the document forms: the toolbar, the error marks, the state of the open document and the
''' steps that the forms share, each done through the service.
''' </summary>
Public Class DefaultForm
    Inherits Form

    Friend WithEvents BarraSuperior1 As New BarraSuperior With {.Dock = DockStyle.Top}
    Friend errorProviderForm As New ErrorProvider
    Public pTipoRolDocumento As enumRolesUsuario
    Public gEstadoDocumentoActual As enumEstadoDeDocumento
    Public gTipoDocumento As enumTipoDocumento
    Public gobjEJBDocumento As ClsDocumento
    Public gobjParent As Object
    Public gblnHuboCambios As Boolean

    Public Sub New()
        Controls.Add(BarraSuperior1)
        errorProviderForm.ContainerControl = Me
    End Sub

    Private Function Credenciales() As ClsValidaUsuario
        Return New ClsValidaUsuario With {.nidempresa = PAR_ValidaUsuario.nidempresa, .nidusuario = PAR_ValidaUsuario.nidusuario}
    End Function

    ''' <summary>The document's nid ciphered with the key of the writes.</summary>
    Private Function Cifrado() As ClsCifrado
        Return New ClsCifrado With {.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumento, gobjEJBDocumento.nid)}
    End Function

    ''' <summary>
    ''' Nuevo and Cerrar are always on. With the role, Grabar in NUEVO, and Grabar, Aprobar and
    ''' Rechazar in CONFIRMADO or DEVUELTO. Everything else is off.
    ''' </summary>
    Public Sub habilitaBotonesPorEstado(estado As enumEstadoDeDocumento, rol As enumRolesUsuario, tipo As enumTipoDocumento, documento As ClsDocumento)
        Dim conRol = tieneElRolUsuario(rol).Equals(PAR_ControlMensajes.RespuestaCorrecta)
        Dim enRevision = conRol AndAlso (estado = enumEstadoDeDocumento.CONFIRMADO OrElse estado = enumEstadoDeDocumento.DEVUELTO)
        For Each boton As ToolStripItem In BarraSuperior1.barra.Items
            boton.Enabled = False
        Next
        BarraSuperior1.tlbarBtnNuevo.Enabled = True
        BarraSuperior1.tlbarBtnCerrar.Enabled = True
        BarraSuperior1.tlbarBtnGrabar.Enabled = enRevision OrElse (conRol AndAlso estado = enumEstadoDeDocumento.NUEVO)
        BarraSuperior1.tlbarBtnAprobar.Enabled = enRevision
        BarraSuperior1.tlbarBtnRechazar.Enabled = enRevision
    End Sub

    Public Sub obtenerCodigoDeDocumento(serie As String)
        gobjEJBDocumento.codigo_de_documento = WS_WSEDIV2ControlEJB.ObtenerCodigoDocumento(serie)
    End Sub

    ''' <summary>
    ''' Empty texts stand for the signed-in user. A document with no nid is created on the service,
    ''' which gives back its nid, code and state; one with a nid is assigned to the user.
    ''' </summary>
    Public Sub Autoasignar(empresa As String, usuario As String)
        Dim asignado As New ClsValidaUsuario With {.nidempresa = If(empresa = "", PAR_ValidaUsuario.nidempresa, empresa), .nidusuario = If(usuario = "", PAR_ValidaUsuario.nidusuario, usuario)}
        If gobjEJBDocumento.nid = "" Then
            Dim creado = WS_WSEDIV2ControlEJB.DocumentoCrear(gobjEJBDocumento, asignado)
            gobjEJBDocumento.nid = creado.nid
            gobjEJBDocumento.codigo_de_documento = creado.codigo_de_documento
            gobjEJBDocumento.estado_documento = creado.estado_documento
        ElseIf WS_WSEDIV2ControlEJB.DocumentoAsignar(gobjEJBDocumento.nid, asignado, Cifrado()) Then
            gobjEJBDocumento.nidusuario_asignado = asignado.nidusuario
        End If
    End Sub

    ''' <summary>False when another user holds the document; else True, after assigning it when asked.</summary>
    Public Function validaAutoAsignacion(asignar As Boolean) As Boolean
        If gobjEJBDocumento.nidusuario_asignado <> "" AndAlso gobjEJBDocumento.nidusuario_asignado <> PAR_ValidaUsuario.nidusuario Then Return False
        If asignar Then Autoasignar("", "")
        Return True
    End Function

    ''' <summary>Seals the original string of the letter's data with the CifradoDocumento key and stores the signature.</summary>
    Public Function firmarDocumentoDigitalmente() As Boolean
        Dim detalle = gobjEJBDocumento.captcartanoadeudo
        Dim cadenaOriginal = "||" & String.Join("|", gobjEJBDocumento.nid, gobjEJBDocumento.codigo_de_documento, detalle.nidviaje, detalle.nombrebuque, detalle.naviera, detalle.muelle, detalle.eta, detalle.etf, detalle.nota) & "||"
        Dim firma As New ClsFirma With {.cadenaOriginal = cadenaOriginal, .sello = Encriptado(PAR_ControlMensajes.CifradoDocumento, cadenaOriginal)}
        Return WS_WSEDIV2ControlEJB.FirmaAlmacenar(gobjEJBDocumento.nid, firma, Credenciales(), Cifrado())
    End Function

    ''' <summary>Moves the document to APROBADO on the service.</summary>
    Public Function ControlDeFlujos(empresa As String, usuario As String) As Boolean
        Return WS_WSEDIV2ControlEJB.FlujoCambiar(gobjEJBDocumento.nid, enumEstadoDeDocumento.APROBADO, New ClsValidaUsuario With {.nidempresa = empresa, .nidusuario = usuario}, Cifrado())
    End Function

    Public Sub RechazarDocumento()
        If WS_WSEDIV2ControlEJB.FlujoCambiar(gobjEJBDocumento.nid, enumEstadoDeDocumento.RECHAZADO, Credenciales(), Cifrado()) Then
            gEstadoDocumentoActual = enumEstadoDeDocumento.RECHAZADO
        End If
    End Sub

    ''' <summary>Reads the file and stores it on the document.</summary>
    Public Function almacenarArchivo(ruta As String, tipo As String, descripcion As String) As Boolean
        Dim archivo As New ClsArchivo With {.nombre = Path.GetFileName(ruta), .tipo = tipo, .descripcion = descripcion, .contenido = File.ReadAllBytes(ruta)}
        Return WS_WSEDIV2ControlEJB.ArchivoAlmacenar(gobjEJBDocumento.nid, archivo, Credenciales(), Cifrado())
    End Function

    ''' <summary>The stored signature as the report prints it: signer, date and seal.</summary>
    Public Function firmaReportes() As String
        Return "Firmado por " & gobjEJBDocumento.firma.firmante & " el " & gobjEJBDocumento.firma.fecha & vbCrLf & "Sello: " & gobjEJBDocumento.firma.sello
    End Function

    Public Sub Salir()
        Close()
    End Sub

End Class
