' Stand-in for the port's document web service WSEDIV2ControlEJB, its proxy and its server in one
' (the real server cannot be had here). It keeps its data in one XML file and computes every answer
' from that data and the call.
Namespace WSEDIV2ControlEJB

    Public Class ControlEJBService

        ''' <summary>
        ''' The data file. While it does not exist, the seed ControlEJB.xml beside the program is read;
        ''' the first write creates it.
        ''' </summary>
        Public Archivo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ControlEJB.datos.xml")

        Private Shared ReadOnly serializador As New XmlSerializer(GetType(DatosControlEJB))

        Private Function Leer() As DatosControlEJB
            Using lector = File.OpenRead(If(File.Exists(Archivo), Archivo, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ControlEJB.xml")))
                Return CType(serializador.Deserialize(lector), DatosControlEJB)
            End Using
        End Function

        Private Sub Guardar(datos As DatosControlEJB)
            Using escritor = File.Create(Archivo)
                serializador.Serialize(escritor, datos)
            End Using
        End Sub

        ''' <summary>
        ''' Loads the data, checks the document and its cipher (the write key), applies the change and
        ''' stores the data when the change is accepted.
        ''' </summary>
        Private Function Escribir(nid As String, cifrado As ClsCifrado, cambio As Func(Of DatosControlEJB, ClsDocumento, Boolean)) As Boolean
            Dim datos = Leer()
            Dim documento = datos.documentos.Find(Function(d) d.nid = nid)
            If documento Is Nothing OrElse Not CifradoValido(nid, datos.mensajes.CifradoDocumento, cifrado) OrElse Not cambio(datos, documento) Then Return False
            Guardar(datos)
            Return True
        End Function

        Private Function CifradoValido(nid As String, llave As String, cifrado As ClsCifrado) As Boolean
            Return cifrado IsNot Nothing AndAlso cifrado.PCifrado = Encriptado(llave, nid)
        End Function

        Private Sub Incidencia(documento As ClsDocumento, usuario As ClsValidaUsuario, descripcion As String)
            Dim nueva As New ClsIncidencia With {.fecha = Now.ToString("yyyy-MM-dd HH:mm:ss"), .nidusuario = usuario.nidusuario, .descripcion = descripcion}
            documento.incidencias = If(documento.incidencias, {}).Concat({nueva}).ToArray()
        End Sub

        Private Function NombreDeEstado(estado As Integer) As String
            Return StrConv([Enum].GetName(GetType(mdlGenerales.enumEstadoDeDocumento), estado), VbStrConv.ProperCase)
        End Function

        Public Function ControlMensajesConsulta() As clControlMensajes
            Return Leer().mensajes
        End Function

        Public Function UsuarioConsulta(nidusuario As String) As ClsUsuario
            Return Leer().usuarios.FirstOrDefault(Function(u) u.nidusuario = nidusuario)
        End Function

        Public Function AvisoArriboConsulta(texto As String) As ClsAvisoArribo()
            Return Leer().avisos.Where(Function(a) InStr(a.nombreBuque, texto, CompareMethod.Text) > 0 OrElse InStr(a.nidviaje, texto, CompareMethod.Text) > 0).ToArray()
        End Function

        ''' <summary>The voyage's records, Nothing when there are none.</summary>
        Public Function OperacionObtieneViaje(nidviaje As Integer) As Viajes()
            Dim registros = Leer().viajes.Where(Function(v) v.nidviaje = nidviaje.ToString()).ToArray()
            Return If(registros.Length = 0, Nothing, registros)
        End Function

        ''' <summary>"siglas-yyMMdd-nnnn" of the company named by serie, numbered per day.</summary>
        Public Function ObtenerCodigoDocumento(serie As String) As String
            Dim datos = Leer()
            Dim prefijo = datos.empresas.First(Function(e) e.nidempresa = serie).siglas & Now.ToString("-yyMMdd-")
            Return prefijo & (datos.documentos.LongCount(Function(d) d.codigo_de_documento.StartsWith(prefijo)) + 1).ToString("0000")
        End Function

        ''' <summary>
        ''' The stored letter with its applicant filled in; nid 0 gives a blank letter in state NUEVO.
        ''' Reads take the CifradoDocumentoPlaneacion key.
        ''' </summary>
        Public Function DocumentoConsulta(nid As Integer, usuario As ClsValidaUsuario, cifrado As ClsCifrado) As ClsDocumento
            Dim datos = Leer()
            If Not CifradoValido(nid, datos.mensajes.CifradoDocumentoPlaneacion, cifrado) Then Throw New ApplicationException("Cifrado no válido para el documento " & nid)
            Dim documento = datos.documentos.Find(Function(d) d.nid = nid.ToString())
            If nid = 0 Then
                documento = New ClsDocumento With {.nid = "", .nidestado_documento = mdlGenerales.enumEstadoDeDocumento.NUEVO, .captcartanoadeudo = New ClsCaptCartanoAdeudo, .relacion_Archivos = {}}
            ElseIf documento Is Nothing Then
                Throw New ApplicationException("El documento " & nid & " no existe")
            End If
            documento.usuario_Solicitante = If(datos.usuarios.FirstOrDefault(Function(u) u.nidusuario = documento.nidusuario), New ClsUsuario)
            documento.empresa_Solicitante = If(datos.empresas.FirstOrDefault(Function(e) e.nidempresa = documento.nidempresa), New ClsEmpresa)
            documento.estado_documento = documento.nidestado_documento.ToString()
            documento.descripcion_estado_documento = NombreDeEstado(documento.nidestado_documento)
            Return documento
        End Function

        ''' <summary>Creates the header: nid, creation date, state CONFIRMADO, assigned to its creator.</summary>
        Public Function DocumentoCrear(documento As ClsDocumento, usuario As ClsValidaUsuario) As ClsDocumento
            Dim datos = Leer()
            documento.nid = (datos.documentos.Count + 1).ToString()
            documento.fechacreacion = Now.ToString("yyyy-MM-dd HH:mm:ss")
            documento.nidestado_documento = mdlGenerales.enumEstadoDeDocumento.CONFIRMADO
            documento.estado_documento = documento.nidestado_documento.ToString()
            documento.nidusuario_asignado = usuario.nidusuario
            Incidencia(documento, usuario, "Creado " & documento.codigo_de_documento)
            datos.documentos.Add(documento)
            Guardar(datos)
            Return documento
        End Function

        Public Function DocumentoAsignar(nid As String, usuario As ClsValidaUsuario, cifrado As ClsCifrado) As Boolean
            Return Escribir(nid, cifrado, Function(datos, documento)
                                              documento.nidusuario_asignado = usuario.nidusuario
                                              Return True
                                          End Function)
        End Function

        ''' <summary>Stores the detail ("I" inserts, "U" updates in CONFIRMADO or DEVUELTO only); answers "True" or "False".</summary>
        Public Function captCartaNoAdeudoDocumento(detalle As ClsCaptCartanoAdeudo, operacion As String, usuario As ClsValidaUsuario, cifrado As ClsCifrado) As String
            Return Escribir(detalle.niddocumento, cifrado, Function(datos, documento)
                                                               If operacion = "U" AndAlso documento.nidestado_documento <> mdlGenerales.enumEstadoDeDocumento.CONFIRMADO AndAlso documento.nidestado_documento <> mdlGenerales.enumEstadoDeDocumento.DEVUELTO Then Return False
                                                               documento.captcartanoadeudo = detalle
                                                               Return True
                                                           End Function).ToString()
        End Function

        Public Function ArchivoAlmacenar(nid As String, archivo As ClsArchivo, usuario As ClsValidaUsuario, cifrado As ClsCifrado) As Boolean
            Return Escribir(nid, cifrado, Function(datos, documento)
                                              documento.relacion_Archivos = If(documento.relacion_Archivos, {}).Concat({archivo}).ToArray()
                                              Return True
                                          End Function)
        End Function

        ''' <summary>Stores the signature when its seal is the original string sealed with the CifradoDocumento key.</summary>
        Public Function FirmaAlmacenar(nid As String, firma As ClsFirma, usuario As ClsValidaUsuario, cifrado As ClsCifrado) As Boolean
            Return Escribir(nid, cifrado, Function(datos, documento)
                                              If firma.sello <> Encriptado(datos.mensajes.CifradoDocumento, firma.cadenaOriginal) Then Return False
                                              Dim firmante = datos.usuarios.First(Function(u) u.nidusuario = usuario.nidusuario)
                                              firma.firmante = firmante.nombre & " " & firmante.apellido_Paterno & " " & firmante.apellido_Materno
                                              firma.fecha = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                              documento.firma = firma
                                              Return True
                                          End Function)
        End Function

        ''' <summary>Moves a letter out of CONFIRMADO or DEVUELTO; APROBADO needs its signature. Each change is logged.</summary>
        Public Function FlujoCambiar(nid As String, estado As mdlGenerales.enumEstadoDeDocumento, usuario As ClsValidaUsuario, cifrado As ClsCifrado) As Boolean
            Return Escribir(nid, cifrado, Function(datos, documento)
                                              If documento.nidestado_documento <> mdlGenerales.enumEstadoDeDocumento.CONFIRMADO AndAlso documento.nidestado_documento <> mdlGenerales.enumEstadoDeDocumento.DEVUELTO Then Return False
                                              If estado = mdlGenerales.enumEstadoDeDocumento.APROBADO AndAlso documento.firma Is Nothing Then Return False
                                              documento.nidestado_documento = estado
                                              Incidencia(documento, usuario, NombreDeEstado(estado))
                                              Return True
                                          End Function)
        End Function

    End Class

End Namespace
