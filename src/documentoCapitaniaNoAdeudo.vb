' This form captures, saves, signs, rejects and prints a capitania "carta no adeudo" document,
' which lives in the shared gobjEJBDocumento object along with the globals gEstadoDocumentoActual
' and gTipoDocumento. Init stores those globals, loads the document from the web service with
' obtenerDocumento, re-enables controls by state and role, and can then run one initial action.
' Guardar either creates the document and its detail record with operation "I" through
' CrearDocumento, or updates the detail with operation "U" through actualizacionDeDocumento, and
' then re-reads the server copy. Aprobar chains validation, the auto-assignment check, the update,
' the digital signature and the flow change, and it marks the document APROBADO only when every
' step succeeds. Because of Option Compare Text, string comparisons in this file ignore letter
' case.
Option Compare Text

Imports MdlGeneralesEX

Public Class documentoCapitaniaNoAdeudo
    Implements Global.MdlGeneralesEX.MFB

    ''' <summary>
    ''' Holds the window that opened this form, taken from Init. It is typed Object, so the
    ''' FormClosed handler calls ejecutarConsulta on it through late binding.
    ''' </summary>
    Dim objParent As Object

#Region "Procedimientos para la carga de un documento"

    ''' <summary>
    ''' Order matters here: the message control is refreshed first, because the role checks and
    ''' cipher keys used later read it. The globals are set before anything loads, because
    ''' habilitarDeshabilitarCaptura and the button logic read them instead of the arguments.
    ''' </summary>
    Public Sub Init(ByVal penumEstadoDoc As mdlGenerales.enumEstadoDeDocumento, ByVal pTipoDocumento As mdlGenerales.enumTipoDocumento, ByVal pTipoRolDocumento As mdlGenerales.enumRolesUsuario, Optional ByVal pObjDocumento As Integer = 0, Optional ByVal pParent As Object = Nothing, Optional ByVal penumAccionInicialDeDocumento As mdlGenerales.enumAccionesDeDocumento = mdlGenerales.enumAccionesDeDocumento.NINGUNA)

        PAR_ControlMensajes = New clControlMensajes
        ' The instance created on the line above is replaced by the result of
        ' ActualizaControlMensajes. Later code reads RespuestaCorrecta and the cipher keys from
        ' this result, so it must run before any load or role check.
        PAR_ControlMensajes = PAR_ControlMensajes.ActualizaControlMensajes()

        objParent = pParent
        ' Sets the root to the current working directory. imprimirDocumento later overwrites it
        ' with the application's startup path.
        PAR_DIRECTORIOROOT = System.IO.Directory.GetCurrentDirectory()
        Try

            ' Clears the fields before loading, so values from a document shown earlier do not
            ' stay on screen.
            mdlGenerales.limpiarControles(Me)
            gEstadoDocumentoActual = penumEstadoDoc
            gobjParent = pParent
            Me.pTipoRolDocumento = pTipoRolDocumento
            gTipoDocumento = pTipoDocumento

            ' A KAPUTT document is not fetched at all; the form only gets its controls disabled.
            If penumEstadoDoc = mdlGenerales.enumEstadoDeDocumento.KAPUTT Then
                mdlGenerales.habilitaDeshabilitaControles(Me, False)
            Else
                ' Both branches fetch the document. Only a zero id also runs mostrarDatos, which
                ' copies the header again and writes the form caption into descripcion and asunto.
                If pObjDocumento = 0 Then
                    obtenerDocumento(pObjDocumento)
                    mostrarDatos()
                Else
                    obtenerDocumento(pObjDocumento)
                End If
            End If
            mdlGenerales.habilitaDeshabilitaControles(Me, False) ' para que no permita manipularse hasta unirlos con los roles.
            habilitaBotonesPorEstado(gEstadoDocumentoActual, Me.pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
            habilitarDeshabilitarCaptura()
            ' The initial action runs last, so it works on the loaded document with the final
            ' enabling already in place. AUTOASIGNAR passes empty company and user strings, and
            ' NINGUNA and SALIR do nothing here.
            Select Case penumAccionInicialDeDocumento
                Case mdlGenerales.enumAccionesDeDocumento.APROBAR
                    Aprobar()
                Case mdlGenerales.enumAccionesDeDocumento.AUTOASIGNAR
                    Autoasignar("", "")
                Case mdlGenerales.enumAccionesDeDocumento.COPIAR
                    Copiar()
                Case mdlGenerales.enumAccionesDeDocumento.GUARDAR
                    Guardar()
                Case mdlGenerales.enumAccionesDeDocumento.IMPRIMIR
                    imprimirDocumento()
                Case mdlGenerales.enumAccionesDeDocumento.INCIDENCIAS
                    mdlGenerales.mostrarIncidencias(gobjEJBDocumento)
                Case mdlGenerales.enumAccionesDeDocumento.NUEVO
                    Nuevo()
                Case mdlGenerales.enumAccionesDeDocumento.RECHAZAR
                    Rechazar()
                Case mdlGenerales.enumAccionesDeDocumento.NINGUNA

                Case mdlGenerales.enumAccionesDeDocumento.SALIR

            End Select

        Catch ex As Exception
            ' Any exception during loading ends here, so a partly loaded form stays open after
            ' this message.
            MessageBox.Show("´Código(3):Problema al cargar el documento, Informe al administrador del sistema " & _
                                "documento:" & gobjEJBDocumento.codigo_de_documento)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the header fields only when blnInicializaBloqueEncabezado is True. The outer Try
    ''' swallows any failure, such as a missing solicitante, and leaves the fields partly filled
    ''' without a message.
    ''' </summary>
    Private Sub mostrarDatos(Optional ByVal blnInicializaBloqueEncabezado As Boolean = True)

        Dim limiteSuperior As Integer = 0
        Dim startFor As Integer = 0

        Try


            If blnInicializaBloqueEncabezado = True Then
                txtCodigo.Text = gobjEJBDocumento.codigo_de_documento
                dtpFechaDeCreacion.Value = gobjEJBDocumento.fechacreacion
                txtEstado.Text = gobjEJBDocumento.estado_documento
            End If


            ' The in-memory document takes the form caption as its description and its subject,
            ' whatever Me.Text holds at this moment.
            gobjEJBDocumento.descripcion = Me.Text
            gobjEJBDocumento.asunto = Me.Text
            txtEmisor.Text = gobjEJBDocumento.usuario_Solicitante.nombre & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Paterno & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Materno

            Try
                limiteSuperior = gobjEJBDocumento.relacion_Archivos.Length
                For startFor = 0 To limiteSuperior - 1

                Next
            Catch ex As Exception

            End Try


            Try
                ' Reading index 0 throws when documentoAduanaMultiple is empty or Nothing. The
                ' inner Try absorbs that, so the rest of mostrarDatos is unaffected.
                If Not gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleEmpresas Is Nothing Then
                    limiteSuperior = gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleEmpresas.Length
                    startFor = 0
                    For startFor = 0 To limiteSuperior - 1
                    Next
                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Three branches are checked in order. The first applies to NUEVO or CONFIRMADO when the user
    ''' has the role: full editing if the document's company matches the user's, otherwise
    ''' view-only. The second covers the other listed states, and CONFIRMADO without the role, as
    ''' view-only. For example, a CONFIRMADO document opened by a user without the role fails the
    ''' first test, matches the second, and shows the note and files read-only.
    ''' </summary>
    Protected Sub habilitarDeshabilitarCaptura()
        ' Or and And do not short-circuit, so tieneElRolUsuario is evaluated every time. A role
        ' counts as held only when its reply equals PAR_ControlMensajes.RespuestaCorrecta.
        If (gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.NUEVO Or gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.CONFIRMADO) And mdlGenerales.tieneElRolUsuario(pTipoRolDocumento).Equals(PAR_ControlMensajes.RespuestaCorrecta) Then

            If gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa Then
                mdlGenerales.habilitaDeshabilitaControles(Me, True)
                habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
            Else
                mdlGenerales.habilitaDeshabilitaControles(Me, False)
                habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
                ' Setting Enabled together with ReadOnly lets the user select and scroll the note
                ' text without changing it.
                txtNota.Enabled = True
                txtNota.ReadOnly = True
                Me.UcArchivos1.paraVisualizar()
            End If

        ElseIf gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.PROCESADO Or gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.PLANEACION Or gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.APROBADO Or gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.PLANEADO Or gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.CONFIRMADO Or gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.RECHAZADO Or gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.TERMINADO Then

            ' The print button is re-enabled only for an APROBADO document when the user's company
            ' id equals "10"; the comparison is done as text.
            If gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.APROBADO And PAR_ValidaUsuario.nidempresa.Equals("10") Then
                BarraSuperior1.tlbarBtnImpresion.Enabled = True
            End If
            txtNota.Enabled = True
            txtNota.ReadOnly = True
            Me.UcArchivos1.paraVisualizar()
        ElseIf gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.TERMINADO And mdlGenerales.tieneElRolUsuario(pTipoRolDocumento).Equals(PAR_ControlMensajes.RespuestaCorrecta) Then
            If gTipoDocumento = mdlGenerales.enumTipoDocumento.TRIPULACION_CSM_DE_RELEVO Or gTipoDocumento = mdlGenerales.enumTipoDocumento.TRIPULACION_CSM_DESEMBARCO Or gTipoDocumento = mdlGenerales.enumTipoDocumento.TRIPULACION_CSM_EMBARCO Then

            End If

        End If

        ' These identity and trip fields end up disabled whichever branch ran, so the trip number
        ' changes only through the buscaPatente dialog.
        txtCodigo.Enabled = False
        txtEmisor.Enabled = False
        txtEstado.Enabled = False
        dtpFechaDeCreacion.Enabled = False
        txtViaje.Enabled = False

    End Sub

    ''' <summary>
    ''' The interface member forwards to the protected routine, so code holding this form as MFB can
    ''' trigger the same re-enabling.
    ''' </summary>
    Private Sub MFB_habilitarDeshabilitarCaptura() Implements MdlGeneralesEX.MFB.habilitarDeshabilitarCaptura
        Me.habilitarDeshabilitarCaptura()
    End Sub
#End Region

#Region "Procedimientos para el Manejo de los documentos"

    ''' <summary>
    ''' The shared document is replaced by an empty one before the permission check, so the previous
    ''' document object is gone even when creation is refused.
    ''' </summary>
    Public Sub Nuevo()

        gobjEJBDocumento = New MdlGeneralesEX.WSEDIV2ControlEJB.ClsDocumento
        If MdlGeneralesEX.mdlGenerales.validaPermisoDeCreacion(MdlGeneralesEX.mdlGenerales.enumTipoDocumento.CAPITANIA) Then
            ' The company id is set before habilitarDeshabilitarCaptura runs. With state NUEVO and
            ' a matching company, capture then takes the full-edit branch when the user has the
            ' role.
            gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa
            mdlGenerales.habilitaDeshabilitaControles(Me, True)
            gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.NUEVO
            mdlGenerales.limpiarControles(Me)
            txtEmisor.Text = PAR_ValidaUsuario.NUsuario
            txtEstado.Text = "Nuevo"
            txtCodigo.Text = "En Elaboración"
            ' Hides the left and right navigation buttons while a new document is being written.
            BarraSuperior1.tlbarBtnIzq.Visible = False
            BarraSuperior1.tlbarBtnDer.Visible = False
            habilitarDeshabilitarCaptura()
            Me.habilitaBotonesPorEstado(gEstadoDocumentoActual, Me.pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
            buscaPatente.Enabled = True
        Else


            MsgBox("El Documento no debe ser creado por miembros de API")
        End If

        ' Runs whether or not creation was allowed, reloading the muelles catalog each time.
        EnlazarControles()

    End Sub


    ''' <summary>
    ''' Each step runs only when the one before it returned True, and the first failure shows its
    ''' own message. The local state becomes APROBADO only after validation, the auto-assignment
    ''' check, the server update, the digital signature and ControlDeFlujos have all succeeded.
    ''' </summary>
    Public Sub Aprobar()
        Me.Cursor = Cursors.WaitCursor
        If validaDatos() Then
            If validaAutoAsignacion(False) Then
                If actualizacionDeDocumento() Then
                    If firmarDocumentoDigitalmente() Then
                        If ControlDeFlujos(PAR_ValidaUsuario.nidempresa, PAR_ValidaUsuario.nidusuario) = True Then
                            gobjEJBDocumento.nidestado_documento = mdlGenerales.enumEstadoDeDocumento.APROBADO
                            txtEstado.Text = "Aprobado"
                            gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.APROBADO
                            mdlGenerales.habilitaDeshabilitaControles(Me, False)
                        Else
                            MsgBox("Problema con el Cambio de Flujo")
                        End If
                    Else
                        MsgBox("Error al firmar digitalmente el documento")
                    End If

                Else
                    MsgBox("Error en la Actualización Antes del Firmado")
                End If
            Else
                MsgBox("El documento esta siendo operado por otro usuario")
            End If
        Else
            MsgBox("El documento debe estar completo en su información, debe llenar todos los campos")
        End If

        ' These steps run on every path. After a success, capture is re-evaluated in the view-only
        ' APROBADO branch, and after a failure the previous state decides it.
        Me.Cursor = Cursors.Default
        habilitaBotonesPorEstado(gEstadoDocumentoActual, Me.pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
        habilitarDeshabilitarCaptura()

    End Sub

    ''' <summary>
    ''' A NUEVO document is created and becomes CONFIRMADO. A CONFIRMADO or DEVUELTO document is
    ''' updated and stays CONFIRMADO. Any other state saves nothing but is still reloaded from the
    ''' server afterwards.
    ''' </summary>
    Private Sub Guardar()
        Me.Cursor = Cursors.WaitCursor
        If validaDatos() Then
            If gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.NUEVO Then 'Si es un documento nuevo

                If CrearDocumento() Then
                    gobjEJBDocumento.nidestado_documento = mdlGenerales.enumEstadoDeDocumento.CONFIRMADO
                    gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.CONFIRMADO
                    MsgBox("Documento creado con éxito, No olvide Firmar")
                    gblnHuboCambios = True
                Else
                    ' Only the document object is marked ELABORADO here. gEstadoDocumentoActual
                    ' changes only when CrearDocumento itself found no nid.
                    gobjEJBDocumento.nidestado_documento = mdlGenerales.enumEstadoDeDocumento.ELABORADO
                    MsgBox("Problemas al Crear el Documento, Verifique el Numero de Viaje")
                End If
            ElseIf gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.CONFIRMADO Or gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.DEVUELTO Then
                If actualizacionDeDocumento() Then
                    gobjEJBDocumento.nidestado_documento = mdlGenerales.enumEstadoDeDocumento.CONFIRMADO
                    gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.CONFIRMADO
                    gblnHuboCambios = True
                    MsgBox("Documento actualizado, No olvide Firmar")
                End If
            End If
            ' Re-reads the document by its nid, so the form shows what the server stored. The
            ' buttons are then set from that copy.
            obtenerDocumento(gobjEJBDocumento.nid)
            habilitaBotonesPorEstado(gEstadoDocumentoActual, Me.pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
        Else
            MsgBox("Debe llenar todos los campos ")
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Public Sub Copiar()

    End Sub


    ''' <summary>
    ''' The document is reloaded before the parameters are read, so the report uses the server
    ''' values now shown in the text boxes. The viewer opens modeless, and any failure, such as a
    ''' missing solicitante or company, ends in one generic message.
    ''' </summary>
    Public Sub imprimirDocumento()
        Dim objImpresionCartaNoadeudo As FormaDeImpresion
        Dim encabezado As String
        Try


            objImpresionCartaNoadeudo = New FormaDeImpresion
            Dim objReporteCartaNoAdeudo As New CapitaniaCartaNoAdeudo.CrCartaNoAdeudo()

            obtenerDocumento(gobjEJBDocumento.nid)

            ' Switches the root directory to the startup path, replacing the working directory
            ' that Init stored.
            PAR_DIRECTORIOROOT = System.Windows.Forms.Application.StartupPath()

            objReporteCartaNoAdeudo.SetParameterValue("codigoDocumento", txtCodigo.Text)
            objReporteCartaNoAdeudo.SetParameterValue("fechaCreacion", dtpFechaDeCreacion.Value)
            objReporteCartaNoAdeudo.SetParameterValue("nombrebuque", txtBuque.Text)
            objReporteCartaNoAdeudo.SetParameterValue("documento", gobjEJBDocumento.nid)
            objReporteCartaNoAdeudo.SetParameterValue("viaje", txtViaje.Text)
            objReporteCartaNoAdeudo.SetParameterValue("consignatario", txtNaviera.Text)
            objReporteCartaNoAdeudo.SetParameterValue("nota", txtNota.Text)
            ' The requester's full name goes to the report in upper case, as name and both
            ' surnames separated by spaces.
            encabezado = gobjEJBDocumento.usuario_Solicitante.nombre.ToUpper() & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Paterno.ToUpper() & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Materno.ToUpper()

            objReporteCartaNoAdeudo.SetParameterValue("usuario", encabezado)
            ' The signature parameter takes whatever firmaReportes returns at print time.
            objReporteCartaNoAdeudo.SetParameterValue("ExpedienteFirma", firmaReportes())
            objReporteCartaNoAdeudo.SetParameterValue("empresaSolicitante", gobjEJBDocumento.empresa_Solicitante.razon_Social.ToUpper())
            objImpresionCartaNoadeudo.CrystalReportViewer1.ReportSource = objReporteCartaNoAdeudo

            objImpresionCartaNoadeudo.Show()

        Catch ex As Exception
            MsgBox("Problemas en la informacin de Impresin, Comunique a la API para verificar")
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Rejection first saves the current fields through actualizacionDeDocumento and then calls
    ''' RechazarDocumento. The status text and capture change only when the global state has become
    ''' RECHAZADO afterwards.
    ''' </summary>
    Public Sub Rechazar()
        If validaDatos() Then
            If actualizacionDeDocumento() Then
                RechazarDocumento()
                If gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.RECHAZADO Then
                    habilitarDeshabilitarCaptura()
                    habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
                    txtEstado.Text = "Rechazado"
                End If

            Else
                MessageBox.Show("Error el documento no puede ser actualizado")

            End If
        Else
            MessageBox.Show("Error de Validación de datos")

        End If
        ' Buttons are re-evaluated on every path, so after a successful rejection this runs a
        ' second time.
        habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
    End Sub

#Region "Procedimientos para manejo de Barra Superior"
    ''' <summary>
    ''' Toolbar events go to the same procedures Init can run as initial actions, so a button press
    ''' and an initial action behave the same way.
    ''' </summary>
    Private Sub BarraSuperior1_ApiAprobar_Click() Handles BarraSuperior1.ApiAprobar_Click
        Aprobar()
    End Sub

    Private Sub BarraSuperior1_ApiAutoasignar_Click() Handles BarraSuperior1.ApiAutoasignar_Click

    End Sub

    Private Sub BarraSuperior1_ApiCerrar_Click() Handles BarraSuperior1.ApiCerrar_Click
        Salir()
    End Sub

    Private Sub BarraSuperior1_ApiCopiarDocumento_Click() Handles BarraSuperior1.ApiCopiarDocumento_Click

    End Sub

    Private Sub BarraSuperior1_ApiDer_Click() Handles BarraSuperior1.ApiDer_Click

    End Sub

    Private Sub BarraSuperior1_ApiDesHacer_Click() Handles BarraSuperior1.ApiDesHacer_Click

    End Sub

    Private Sub BarraSuperior1_ApiGrabar_Click() Handles BarraSuperior1.ApiGrabar_Click
        Guardar()
    End Sub

    Private Sub BarraSuperior1_ApiImpresion_Click() Handles BarraSuperior1.ApiImpresion_Click
        imprimirDocumento()
    End Sub

    Private Sub BarraSuperior1_ApiIzq_Click() Handles BarraSuperior1.ApiIzq_Click

    End Sub

    Private Sub BarraSuperior1_ApiRechazar_Click() Handles BarraSuperior1.ApiRechazar_Click
        Rechazar()
    End Sub
    Private Sub BarraSuperior1_ApiNuevo_Click() Handles BarraSuperior1.ApiNuevo_Click
        Nuevo()
    End Sub

#End Region

    ''' <summary>
    ''' Every field is checked with no early exit, so the user sees all missing fields marked at
    ''' once. The result is 0 or 1, not a count: with the ship name and the note both empty, both
    ''' get a mark and 1 is returned.
    ''' </summary>
    Private Function ValidaCampos() As Int32 Implements MdlGeneralesEX.MFB.ValidaCampos

        Dim errors As Int32

        'valida elementos de buque
        If txtBuque.Text.Trim.Length = 0 Then
            Me.errorProviderForm.SetError(txtBuque, "Verifique este campo")
            errors = 1

        End If
        If txtNota.Text.Trim.Length = 0 Then
            Me.errorProviderForm.SetError(txtNota, "Verifique este campo")
            errors = 1
        End If
        If txtNaviera.Text.Trim.Length = 0 Then
            Me.errorProviderForm.SetError(txtNaviera, "Verifique este campo")
            errors = 1
        End If

        If txtmuelle.Text.Trim.Length = 0 Then
            Me.errorProviderForm.SetError(txtmuelle, "Verifique este campo")
            errors = 1
        End If

        ' The ETA and ETF controls can hold Nothing or an empty value, and both cases count as
        ' missing.
        If txtETA.Value Is Nothing OrElse txtETA.Value.ToString.Equals("") Then
            Me.errorProviderForm.SetError(txtETA, "Verifique este campo")
            errors = 1
        End If

        If txtETF.Value Is Nothing OrElse txtETF.Value.ToString.Equals("") Then
            Me.errorProviderForm.SetError(txtETF, "Verifique este campo")
            errors = 1
        End If
        If txtViaje.Text.Trim.Length = 0 Then
            Me.errorProviderForm.SetError(txtViaje, "Verifique este campo")
            errors = 1
        End If

        Return errors

    End Function

    ''' <summary>
    ''' Clears the old marks first, so corrected fields lose their icon. Returns True when the
    ''' fields are valid.
    ''' </summary>
    Private Function validaDatos() As Boolean
        Dim datosValidos As Boolean = False
        Dim errors As Int32 = 0

        mdlGenerales.limpiarMensajeroDeError(Me, errorProviderForm)
        errorProviderForm.Clear()

        errors = ValidaCampos()

        ' ValidaCampos returns only 0 or 1, so comparing with 1 catches every failure.
        If errors = 1 Then
            datosValidos = False
        Else
            datosValidos = True
        End If

        Return datosValidos
    End Function

    ''' <summary>
    ''' Copies the form fields into the detail record and sends it with operation "U", together with
    ''' the user's credentials and a cipher built from the nid, then stores each attached file and
    ''' re-reads the document. The service's text reply is converted to Boolean. If that conversion
    ''' fails, the outer Catch makes the result False.
    ''' </summary>
    Private Function actualizacionDeDocumento() As Boolean Implements MdlGeneralesEX.MFB.actualizacionDeDocumento

        Dim resultadoDoc As Boolean
        Try


            ' The date is sent in the current culture's default text form, while CrearDocumento
            ' uses a fixed pattern.
            gobjEJBDocumento.fechacreacion = dtpFechaDeCreacion.Value.ToString()
            gobjEJBDocumento.captcartanoadeudo.niddocumento = gobjEJBDocumento.nid  'Valor duplicado, el administrador de documentos 
            ' también guarda este valor, es necesario ya que el nid del detalle debe de ser el
            ' mismo que el del documento
            gobjEJBDocumento.captcartanoadeudo.eta = Format(txtETA.Value, "yyyy-MM-dd HH:mm:ss")
            ' Dates are sent as text in the pattern "yyyy-MM-dd HH:mm:ss", which gives 19
            ' characters with a 24-hour clock.
            gobjEJBDocumento.captcartanoadeudo.etf = Format(txtETF.Value, "yyyy-MM-dd HH:mm:ss")
            gobjEJBDocumento.captcartanoadeudo.muelle = txtmuelle.Text
            gobjEJBDocumento.captcartanoadeudo.naviera = txtNaviera.Text
            gobjEJBDocumento.captcartanoadeudo.nidbuque = txtnidbuque.Value
            gobjEJBDocumento.captcartanoadeudo.nidviaje = txtViaje.Text
            gobjEJBDocumento.captcartanoadeudo.nombrebuque = txtBuque.Text
            gobjEJBDocumento.captcartanoadeudo.nota = txtNota.Text

            Dim PAR_ClsValidaUsuario As New MdlGeneralesEX.WSEDIV2ControlEJB.ClsValidaUsuario
            Dim res As String = ""

            Dim PAR_ClsCifrado As New MdlGeneralesEX.WSEDIV2ControlEJB.ClsCifrado

            Try
                PAR_ClsValidaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
                PAR_ClsValidaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
                If Not (PAR_ClsValidaUsuario Is Nothing) Then
                    Try
                        ' The cipher comes from the CifradoDocumento key and the document nid and
                        ' travels with the request.
                        PAR_ClsCifrado.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumento, gobjEJBDocumento.nid)

                        res = WS_WSEDIV2ControlEJB.captCartaNoAdeudoDocumento(gobjEJBDocumento.captcartanoadeudo, "U", PAR_ClsValidaUsuario, PAR_ClsCifrado)
                        Dim cuenta_archivos As Integer

                        ' Attachments are stored only after the record call has returned without
                        ' throwing. An exception partway through the loop stops the remaining
                        ' files and shows the connection message.
                        If Me.UcArchivos1.Cuantos > 0 Then
                            cuenta_archivos = 0
                            For cuenta_archivos = 0 To Me.UcArchivos1.Cuantos - 1
                                almacenarArchivo(Me.UcArchivos1.Descripcion(cuenta_archivos), "N", Me.UcArchivos1.Descripcion(cuenta_archivos))
                            Next

                        End If

                    Catch ex As Exception
                        MsgBox("Error en actualizacion de documento, verifique su conecxión de internet" & vbCrLf & "Código:clDocumento(2)")

                    End Try

                Else
                    MsgBox("Credenciales de validación de acceso no se pueden crear para enviar actualizacion" & vbCrLf & "Código:clDocumento(2)")
                End If

            Catch ex As Exception
                MsgBox("Error en conversion de objetos" & vbCrLf & "Código:clDocumento(2)")

            End Try

            ' Capture and a reload run even after a failed update. obtenerDocumento then
            ' overwrites the text boxes with the server's values, replacing what the user typed.
            habilitarDeshabilitarCaptura()
            obtenerDocumento(gobjEJBDocumento.nid)
            resultadoDoc = res
        Catch ex As Exception
            resultadoDoc = False
        End Try


        Return resultadoDoc


    End Function


    Private Function ArchivosActualizaLista() As Boolean

        Dim startFor As Integer = 0

        Try
            For startFor = 0 To gobjEJBDocumento.relacion_Archivos.Length - 1

            Next
        Catch ex As Exception
        End Try


    End Function

    Private Function validaExistenciaDeDocumento() As Boolean

        Dim resultado As Boolean = True
        If gobjEJBDocumento.nid <> "" And gobjEJBDocumento.nid = "" Then
            resultado = False
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Fills the document header, then calls obtenerCodigoDeDocumento and Autoasignar. A non-empty
    ''' nid afterwards is taken to mean the document exists on the server, and only then is the
    ''' detail record built and inserted with operation "I". An empty nid sets the state to
    ''' ELABORADO and returns False.
    ''' </summary>
    Private Function CrearDocumento() As Boolean

        Dim resultadoDoc As Boolean
        Dim resultado As Boolean = False
        Dim cuenta_archivos As Integer = 0
        Try


            gobjEJBDocumento.tipodocumento = gTipoDocumento
            gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa
            gobjEJBDocumento.nidusuario = PAR_ValidaUsuario.nidusuario
            gobjEJBDocumento.fechacreacion = Format(dtpFechaDeCreacion.Value, "yyyy-MM-dd HH:mm:ss")
            obtenerCodigoDeDocumento("10")

            Autoasignar(PAR_ValidaUsuario.nidempresa, PAR_ValidaUsuario.nidusuario)

            If gobjEJBDocumento.nid <> "" Then
                gobjEJBDocumento.captcartanoadeudo = New MdlGeneralesEX.WSEDIV2ControlEJB.ClsCaptCartanoAdeudo()
                gobjEJBDocumento.captcartanoadeudo.eta = Format(txtETA.Value, "yyyy-MM-dd HH:mm:ss")
                gobjEJBDocumento.captcartanoadeudo.etf = Format(txtETF.Value, "yyyy-MM-dd HH:mm:ss")
                gobjEJBDocumento.captcartanoadeudo.muelle = txtmuelle.Text

                gobjEJBDocumento.captcartanoadeudo.naviera = txtNaviera.Text
                gobjEJBDocumento.captcartanoadeudo.nidbuque = txtnidbuque.Value
                gobjEJBDocumento.captcartanoadeudo.nidviaje = txtViaje.Text
                gobjEJBDocumento.captcartanoadeudo.nombrebuque = txtBuque.Text
                gobjEJBDocumento.captcartanoadeudo.nota = txtNota.Text

                ' Shows the status and code that the document holds after the code assignment and
                ' auto-assignment.
                txtEstado.Text = gobjEJBDocumento.estado_documento
                txtCodigo.Text = gobjEJBDocumento.codigo_de_documento

                Dim mClsCifrado As New MdlGeneralesEX.WSEDIV2ControlEJB.ClsCifrado

                Dim PAR_RespuestaServicio As String = ""

                mClsCifrado.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumento, gobjEJBDocumento.nid)
                ' This uses the shared PAR_ClsValidaUsuario, while actualizacionDeDocumento builds
                ' its own local instance.
                PAR_ClsValidaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
                PAR_ClsValidaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
                ' The detail record takes the document nid, which becomes available only after the
                ' steps above.
                gobjEJBDocumento.captcartanoadeudo.niddocumento = gobjEJBDocumento.nid
                PAR_RespuestaServicio = WS_WSEDIV2ControlEJB.captCartaNoAdeudoDocumento(gobjEJBDocumento.captcartanoadeudo, "I", PAR_ClsValidaUsuario, mClsCifrado)

                If Me.UcArchivos1.Cuantos > 0 Then
                    cuenta_archivos = 0
                    For cuenta_archivos = 0 To Me.UcArchivos1.Cuantos - 1
                        almacenarArchivo(Me.UcArchivos1.Descripcion(cuenta_archivos), "N", Me.UcArchivos1.Descripcion(cuenta_archivos))
                    Next

                End If

                ' The service's text reply becomes the Boolean result. A failed conversion goes to
                ' the Catch and returns False.
                resultado = PAR_RespuestaServicio
            Else

                gEstadoDocumentoActual = mdlGenerales.enumEstadoDeDocumento.ELABORADO
                resultado = False
            End If

            resultadoDoc = resultado
        Catch ex As Exception
            resultadoDoc = False
        End Try

        Return resultadoDoc
    End Function

    ''' <summary>
    ''' ReadXml adds rows to the dataset, so the MUELLES table is cleared first; otherwise repeated
    ''' calls from Nuevo and obtenerDocumento would duplicate entries. If the catalog file is
    ''' missing, the exception goes to the caller.
    ''' </summary>
    Private Sub EnlazarControles() Implements MdlGeneralesEX.MFB.EnlazarControles

        Me.DS_Auxiliar.MUELLES.Clear()
        Me.DS_Auxiliar.ReadXml(System.Windows.Forms.Application.StartupPath & "\catalogos\muelles.xml")

    End Sub

    ''' <summary>
    ''' Replaces the shared document with the server's copy for this nid, then refills every field
    ''' and the attachment list. This cipher uses the CifradoDocumentoPlaneacion key rather than the
    ''' one used by create and update. Any failure shows the exception text and can leave the fields
    ''' partly filled.
    ''' </summary>
    Public Sub obtenerDocumento(ByVal nid As Integer)

        Dim PAR_ClsCifrado As New MdlGeneralesEX.WSEDIV2ControlEJB.ClsCifrado
        Dim xEstado As MdlGeneralesEX.mdlGenerales.enumEstadoDeDocumento
        Try
            EnlazarControles()

            PAR_ClsCifrado.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumentoPlaneacion, nid)
            PAR_ClsValidaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
            PAR_ClsValidaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
            ' From here on, gobjEJBDocumento is the object returned by the service, and earlier
            ' in-memory changes no longer exist.
            gobjEJBDocumento = WS_WSEDIV2ControlEJB.DocumentoConsulta(nid, PAR_ClsValidaUsuario, PAR_ClsCifrado)
            txtCodigo.Text = gobjEJBDocumento.codigo_de_documento
            dtpFechaDeCreacion.Value = gobjEJBDocumento.fechacreacion
            xEstado = CInt(gobjEJBDocumento.estado_documento)
            txtEstado.Text = gobjEJBDocumento.descripcion_estado_documento
            txtEmisor.Text = gobjEJBDocumento.usuario_Solicitante.nombre & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Paterno & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Materno
            txtETA.Value = gobjEJBDocumento.captcartanoadeudo.eta
            txtETF.Value = gobjEJBDocumento.captcartanoadeudo.etf
            txtmuelle.Text = gobjEJBDocumento.captcartanoadeudo.muelle
            txtNaviera.Text = gobjEJBDocumento.captcartanoadeudo.naviera
            txtnidbuque.Value = gobjEJBDocumento.captcartanoadeudo.nidbuque
            txtViaje.Text = gobjEJBDocumento.captcartanoadeudo.nidviaje
            txtBuque.Text = gobjEJBDocumento.captcartanoadeudo.nombrebuque
            txtNota.Text = gobjEJBDocumento.captcartanoadeudo.nota
            Me.UcArchivos1.agregarArchivos(gobjEJBDocumento.relacion_Archivos)
            ' Trip fields that came back with values become read-only.
            deshabilitaDatosViaje()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub BarraSuperior1_ApiIncidencias_Click() Handles BarraSuperior1.ApiIncidencias_Click

    End Sub

    ''' <summary>
    ''' Closing asks the opener to run ejecutarConsulta again. Because the call is late-bound, an
    ''' opener without that method fails at this point.
    ''' </summary>
    Private Sub documentoCapitaniaNoAdeudo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not (objParent Is Nothing) Then
            objParent.ejecutarConsulta()
        End If
    End Sub

    ''' <summary>
    ''' Load runs when the form is first shown. If Init ran before that, this overwrites the
    ''' document type Init stored.
    ''' </summary>
    Private Sub documentoCapitaniaNoAdeudo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gTipoDocumento = mdlGenerales.enumTipoDocumento.CAP_CARTANOADEUDO
    End Sub

    ''' <summary>
    ''' The selection dialog's result is read as an arrival notice. Nothing means no choice was
    ''' made, and then no field changes.
    ''' </summary>
    Private Sub buscaPatente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buscaPatente.Click

        Dim myOp As MdlGeneralesEX.WSEDIV2ControlEJB.ClsAvisoArribo
        Dim dialogoOperaciones As New Dialog1()
        myOp = dialogoOperaciones.ShowDialog()

        If Not (myOp Is Nothing) Then
            txtViaje.Text = myOp.nidviaje
            txtnidbuque.Text = myOp.nidbuque

            ' The shipping line's name comes from the last entry of the notice's shipping-line
            ' list.
            txtNaviera.Text = myOp.avisoArriboNavieras(myOp.avisoArriboNavieras.Length - 1).nombrenaviera
            txtBuque.Text = myOp.nombreBuque
            txtETA.Value = myOp.fechaEta
            txtETF.Value = myOp.fechaEtf
            Dim MyViajes() As MdlGeneralesEX.WSEDIV2ControlEJB.Viajes
            ' Looks up the trip by its number converted to Int32, and fills the berth from the
            ' first returned trip when it has one.
            MyViajes = WS_WSEDIV2ControlEJB.OperacionObtieneViaje(Convert.ToInt32(myOp.nidviaje.ToString()))
            If Not (MyViajes Is Nothing) Then
                If MyViajes(0).muelle IsNot Nothing Then
                    txtmuelle.Value = MyViajes(0).muelle
                End If
            End If
        End If
        ' Locks the fields the notice filled and moves focus to the note, which the notice does
        ' not supply.
        deshabilitaDatosViaje()
        txtNota.Focus()

    End Sub

    ''' <summary>
    ''' Each trip field that holds a value becomes read-only. This routine only ever sets ReadOnly
    ''' to True and never sets it back.
    ''' </summary>
    Sub deshabilitaDatosViaje()

        If txtBuque.Text.Trim.Length > 0 Then
            txtBuque.ReadOnly = True
        End If

        If txtETA.Value IsNot Nothing AndAlso txtETA.Value.ToString <> "" Then
            txtETA.ReadOnly = True
        End If

        If txtETF.Value IsNot Nothing AndAlso txtETF.Value.ToString <> "" Then
            txtETF.ReadOnly = True
        End If

        If txtNaviera.Text.Trim.Length > 0 Then
            txtNaviera.ReadOnly = True
        End If

        If txtmuelle.Text.Trim.Length > 0 Then
            txtmuelle.ReadOnly = True
        End If

    End Sub

    Private Sub txtViaje_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtViaje.ValueChanged
    End Sub

    Private Sub txtmuelle_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmuelle.EnabledChanged

    End Sub
End Class
