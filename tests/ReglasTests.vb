''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class ReglasTests

    ''' <summary>
    ''' Each row pairs a state and a role with the texts of the toolbar items that must end up
    ''' enabled, joined by single spaces in bar order. In APROBADO an agent keeps only Nuevo and
    ''' Cerrar. A CAPITANIA user gets the same two even in CONFIRMADO, where an agent can also save,
    ''' approve and reject.
    ''' </summary>
    <Theory>
    <InlineData(mdlGenerales.enumEstadoDeDocumento.NUEVO, mdlGenerales.enumRolesUsuario.AGENTE_NAVIERO, "Nuevo Grabar Cerrar")>
    <InlineData(mdlGenerales.enumEstadoDeDocumento.CONFIRMADO, mdlGenerales.enumRolesUsuario.AGENTE_NAVIERO, "Nuevo Grabar Aprobar Rechazar Cerrar")>
    <InlineData(mdlGenerales.enumEstadoDeDocumento.DEVUELTO, mdlGenerales.enumRolesUsuario.AGENTE_NAVIERO, "Nuevo Grabar Aprobar Rechazar Cerrar")>
    <InlineData(mdlGenerales.enumEstadoDeDocumento.APROBADO, mdlGenerales.enumRolesUsuario.AGENTE_NAVIERO, "Nuevo Cerrar")>
    <InlineData(mdlGenerales.enumEstadoDeDocumento.CONFIRMADO, mdlGenerales.enumRolesUsuario.CAPITANIA, "Nuevo Cerrar")>
    Public Sub BotonesPorEstadoYRol(estado As mdlGenerales.enumEstadoDeDocumento, rol As mdlGenerales.enumRolesUsuario, botones As String)
        ' User "1" with no nid opens a new letter. habilitaBotonesPorEstado is then called
        ' directly, so each row's state and role replace whatever the opening enabled.
        Using sesion As New Sesion, forma = sesion.Abrir("1")
            forma.habilitaBotonesPorEstado(estado, rol, mdlGenerales.enumTipoDocumento.CAP_CARTANOADEUDO, forma.gobjEJBDocumento)
            ' Disabled items are left out of the string, so one wrongly enabled or disabled
            ' button, or a change in button order, changes the string and fails the row.
            Assert.Equal(botones, String.Join(" ", forma.BarraSuperior1.barra.Items.Cast(Of ToolStripItem)().Where(Function(b) b.Enabled).Select(Function(b) b.Text)))
        End Using
    End Sub

    ''' <summary>
    ''' The role alone must block capture. The letter is in CONFIRMADO, where its creator can edit,
    ''' but re-initialising it as CAPITANIA must make the note read-only, the ship box disabled and
    ''' Grabar off.
    ''' </summary>
    <Fact>
    Public Sub SinElRolNoHayCaptura()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Using forma = sesion.Abrir("1", nid)
                forma.Init(mdlGenerales.enumEstadoDeDocumento.CONFIRMADO, mdlGenerales.enumTipoDocumento.CAP_CARTANOADEUDO, mdlGenerales.enumRolesUsuario.CAPITANIA, CInt(nid))
                Assert.True(forma.txtNota.ReadOnly AndAlso Not forma.txtBuque.Enabled AndAlso Not forma.BarraSuperior1.tlbarBtnGrabar.Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CadaCampoVacioSeMarca()
        ' Grabar on a blank new letter must flag all seven capture fields with the same error
        ' text. The loop stops at the first field left unmarked.
        Using sesion As New Sesion, forma = sesion.Abrir("1")
            forma.BarraSuperior1.tlbarBtnGrabar.PerformClick()
            For Each campo As Control In {forma.txtBuque, forma.txtNota, forma.txtNaviera, forma.txtmuelle, forma.txtETA, forma.txtETF, forma.txtViaje}
                Assert.Equal("Verifique este campo", forma.errorProviderForm.GetError(campo))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Row 2 of Dialog1 is picked by the Sesion timer. OperacionObtieneViaje gives Nothing for
    ''' voyage 1003, so no dock can be copied. The dock must stay empty and editable, unlike with
    ''' the first notice, which fills and locks it.
    ''' </summary>
    <Fact>
    Public Sub AvisoSinRegistroDeViajeDejaElMuelle()
        Using sesion As New Sesion, forma = sesion.Abrir("1")
            sesion.Aviso = 2
            forma.buscaPatente.PerformClick()
            Assert.Equal({"1003", "GOLFO AZUL", ""}, {forma.txtViaje.Text, forma.txtBuque.Text, forma.txtmuelle.Text})
            Assert.False(forma.txtmuelle.ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub Dialog1BuscaPorBuqueOViaje()
        ' Show is not modal, and the Sesion timer only answers modal forms, so this dialog is left
        ' for the test to drive.
        Using sesion As New Sesion, dialogo As New Dialog1
            dialogo.Show()
            For Each busqueda In {"cortes", "1002"}
                ' The list is read right after the text is set, so it must refilter on the text
                ' change itself. Lower-case "cortes" finding MAR DE CORTES shows the match ignores
                ' case; "1002" finds the same notice by its voyage.
                dialogo.txtBuscar.Text = busqueda
                Assert.Equal({"MAR DE CORTES"}, dialogo.lstAvisos.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CartaInexistenteSeAvisa()
        Using sesion As New Sesion, forma = sesion.Abrir("1")
            ' DocumentoConsulta throws this exact text for a nid not in the data. The form must
            ' show it in a message box, which the timer records in Vistos, instead of letting the
            ' exception escape.
            forma.obtenerDocumento(99)
            Assert.Contains("El documento 99 no existe", sesion.Vistos)
        End Using
    End Sub

    ''' <summary>
    ''' Reads check the cipher against the CifradoDocumentoPlaneacion key, and writes, through
    ''' Escribir, against CifradoDocumento; both keys are sealed with the nid. So the write cipher
    ''' makes the read throw, the read cipher makes DocumentoAsignar return False, and only the
    ''' write cipher assigns.
    ''' </summary>
    <Fact>
    Public Sub ElServicioRechazaLaLlaveAjena()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Dim lectura As New ClsCifrado With {.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumentoPlaneacion, nid)}
            Dim escritura As New ClsCifrado With {.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumento, nid)}
            Assert.Throws(Of ApplicationException)(Function() WS_WSEDIV2ControlEJB.DocumentoConsulta(nid, PAR_ClsValidaUsuario, escritura))
            Assert.False(WS_WSEDIV2ControlEJB.DocumentoAsignar(nid, PAR_ClsValidaUsuario, lectura))
            Assert.True(WS_WSEDIV2ControlEJB.DocumentoAsignar(nid, PAR_ClsValidaUsuario, escritura))
        End Using
    End Sub

    ''' <summary>
    ''' ObtenerCodigoDocumento counts stored codes that start with the company's siglas plus today's
    ''' "-yyMMdd-" and adds 1. User 1's letter took 0001, so user 3's letter getting API…-0002 means
    ''' the count runs per prefix and not per user.
    ''' </summary>
    <Fact>
    Public Sub CodigosConsecutivosEnElDia()
        Using sesion As New Sesion
            sesion.CartaConfirmada("1")
            Assert.Equal("API-" & Now.ToString("yyMMdd") & "-0002", sesion.Letra(sesion.CartaConfirmada("3")).codigo_de_documento)
        End Using
    End Sub

    ''' <summary>
    ''' FlujoCambiar refuses any move out of a state other than CONFIRMADO or DEVUELTO.
    ''' FirmaAlmacenar does not look at the state, so signing still succeeds after the rejection.
    ''' The second flow call fails anyway, because the letter is now rejected.
    ''' </summary>
    <Fact>
    Public Sub FlujoSoloDesdeConfirmadoYAprobarSoloFirmado()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Using forma = sesion.Abrir("1", nid)
                Assert.False(forma.ControlDeFlujos("20", "1"))
                forma.RechazarDocumento()
                Assert.True(forma.firmarDocumentoDigitalmente())
                Assert.False(forma.ControlDeFlujos("20", "1"))
            End Using
            ' descripcion_estado_documento is the enum name in proper case (NombreDeEstado), so
            ' the stored state reads "Rechazado".
            Assert.Equal("Rechazado", sesion.Letra(nid).descripcion_estado_documento)
        End Using
    End Sub

    ''' <summary>
    ''' CartaAprobada leaves the letter in APROBADO. captCartaNoAdeudoDocumento refuses an update
    ''' ("U") outside CONFIRMADO and DEVUELTO, so the update returns False. The stored note keeps
    ''' the text written by CartaConfirmada.
    ''' </summary>
    <Fact>
    Public Sub DetalleNoSeActualizaFueraDeConfirmado()
        Using sesion As New Sesion
            Dim nid = sesion.CartaAprobada("1")
            Using forma = sesion.Abrir("1", nid)
                forma.txtNota.Text = "CAMBIO TARDIO"
                Assert.False(CType(forma, MFB).actualizacionDeDocumento())
            End Using
            Assert.Equal("SIN ADEUDOS PENDIENTES", sesion.Letra(nid).captcartanoadeudo.nota)
        End Using
    End Sub

End Class
