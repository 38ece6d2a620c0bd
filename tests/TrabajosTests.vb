''' <summary>One test a job of the letter form, run through the start as a user runs it.</summary>
Public Class TrabajosTests

    ''' <summary>
    ''' Opening with only a user id gives a blank letter in state NUEVO. Its code box shows a
    ''' placeholder, since DocumentoCrear sets no code before the first save. The left and right
    ''' arrows stay hidden.
    ''' </summary>
    <Fact>
    Public Sub NuevaCartaDeUnAgenteAbreLaCaptura()
        Using sesion As New Sesion, forma = sesion.Abrir("1")
            Assert.Equal({"Nuevo", "En Elaboración", "aruiz"}, {forma.txtEstado.Text, forma.txtCodigo.Text, forma.txtEmisor.Text})
            ' The four docks come from the muelles catalogue that Sesion copies under StartupPath.
            ' GetItemText compares what the combo shows, whatever the item type is.
            Assert.Equal({"Muelle Fiscal 1", "Muelle Fiscal 2", "Terminal de Contenedores", "Terminal de Cruceros"}, forma.txtmuelle.Items.Cast(Of Object).Select(AddressOf forma.txtmuelle.GetItemText))
            Assert.True(forma.txtNota.Enabled AndAlso Not forma.txtNota.ReadOnly AndAlso forma.buscaPatente.Enabled AndAlso forma.BarraSuperior1.tlbarBtnGrabar.Enabled)
            Assert.False(forma.BarraSuperior1.tlbarBtnIzq.Visible OrElse forma.BarraSuperior1.tlbarBtnDer.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub NuevaCartaDeLaApiSeNiega()
        ' User "4" is refused a new letter with a message, and capture stays locked: read-only
        ' note, disabled ship box and disabled notice search.
        Using sesion As New Sesion, forma = sesion.Abrir("4")
            Assert.Contains("El Documento no debe ser creado por miembros de API", sesion.Vistos)
            Assert.True(forma.txtNota.ReadOnly AndAlso Not forma.txtBuque.Enabled AndAlso Not forma.buscaPatente.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AvisoDeArriboLlenaYBloqueaElViaje()
        Using sesion As New Sesion, forma = sesion.Abrir("1")
            ' Aviso is still -1, so the timer just closes Dialog1 with nothing chosen, and nothing
            ' may be filled.
            forma.buscaPatente.PerformClick()
            Assert.Equal("", forma.txtViaje.Text & forma.txtBuque.Text & forma.txtmuelle.Text)
            sesion.Aviso = 0
            ' With Aviso 0 the first notice is taken. Voyage 1001 has a voyage record, so the dock
            ' is filled too.
            forma.buscaPatente.PerformClick()
            Assert.Equal({"1001", "ESTRELLA DEL SUR", "LINEAS DEL PACIFICO", "20/12/2026 08:00", "21/12/2026 18:30", "Muelle Fiscal 2"},
                         {forma.txtViaje.Text, forma.txtBuque.Text, forma.txtNaviera.Text, forma.txtETA.Text, forma.txtETF.Text, forma.txtmuelle.Text})
            ' Every field copied from the notice becomes read-only, so the voyage data cannot be
            ' typed over afterwards.
            Assert.True(forma.txtBuque.ReadOnly AndAlso forma.txtNaviera.ReadOnly AndAlso forma.txtETA.ReadOnly AndAlso forma.txtETF.ReadOnly AndAlso forma.txtmuelle.ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub GuardarCartaNuevaLaConfirma()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Dim carta = sesion.Letra(nid)
            Assert.Contains("Documento creado con éxito, No olvide Firmar", sesion.Vistos)
            ' nid "1" comes from DocumentoCrear's count+1 on the fresh copy of the data, and state
            ' Confirmado comes from the same call. The stored eta shows that the "20/12/2026
            ' 08:00" on screen is saved as yyyy-MM-dd HH:mm:ss.
            Assert.Equal({"1", "API-" & Now.ToString("yyMMdd") & "-0001", "Confirmado", "1001", "ESTRELLA DEL SUR", "Muelle Fiscal 2", "2026-12-20 08:00:00", "SIN ADEUDOS PENDIENTES"},
                         {carta.nid, carta.codigo_de_documento, carta.descripcion_estado_documento, carta.captcartanoadeudo.nidviaje, carta.captcartanoadeudo.nombrebuque, carta.captcartanoadeudo.muelle, carta.captcartanoadeudo.eta, carta.captcartanoadeudo.nota})
            ' The service refuses the detail when the write key it holds differs from the form's.
            Using forma = sesion.Abrir("1")
                ' Only the form's copy of the write key changes. The service still seals with its
                ' own stored key, so Escribir rejects the cipher the form sends, and the form must
                ' report the voyage message.
                PAR_ControlMensajes.CifradoDocumento = "OTRA"
                forma.buscaPatente.PerformClick()
                forma.txtNota.Text = "SIN ADEUDOS PENDIENTES"
                forma.BarraSuperior1.tlbarBtnGrabar.PerformClick()
            End Using
            Assert.Contains("Problemas al Crear el Documento, Verifique el Numero de Viaje", sesion.Vistos)
        End Using
    End Sub

    <Fact>
    Public Sub GuardarSinNotaMarcaElCampoYNoGuardaNada()
        Using sesion As New Sesion, forma = sesion.Abrir("1")
            ' The notice fills every field but the note, so the note must be the only one flagged
            ' and the ship box must stay clear.
            sesion.Aviso = 0
            forma.buscaPatente.PerformClick()
            forma.BarraSuperior1.tlbarBtnGrabar.PerformClick()
            Assert.Equal("Verifique este campo", forma.errorProviderForm.GetError(forma.txtNota))
            Assert.Equal("", forma.errorProviderForm.GetError(forma.txtBuque))
            ' The data started with no letters, so reading nid 1 throws "no existe" only if
            ' nothing was created.
            Assert.Throws(Of ApplicationException)(Function() sesion.Letra("1"))
        End Using
    End Sub

    ''' <summary>
    ''' The letter is reopened in CONFIRMADO, so Grabar takes the update path.
    ''' captCartaNoAdeudoDocumento accepts that path in this state, and the new note is stored.
    ''' </summary>
    <Fact>
    Public Sub GuardarCartaConfirmadaActualizaElServicio()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Using forma = sesion.Abrir("1", nid)
                forma.txtNota.Text = "NOTA CORREGIDA"
                forma.BarraSuperior1.tlbarBtnGrabar.PerformClick()
            End Using
            Assert.Contains("Documento actualizado, No olvide Firmar", sesion.Vistos)
            Assert.Equal("NOTA CORREGIDA", sesion.Letra(nid).captcartanoadeudo.nota)
        End Using
    End Sub

    <Fact>
    Public Sub ArchivoAgregadoSeGuardaYSeListaAlReabrir()
        Using sesion As New Sesion
            ' The Sesion timer types this path into the "Open" dialog's editable combo and presses
            ' Open.
            sesion.Archivo = Path.GetTempFileName()
            File.WriteAllText(sesion.Archivo, "constancia de pago")
            Dim nid As String
            Using forma = sesion.Abrir("1")
                sesion.Aviso = 0
                forma.buscaPatente.PerformClick()
                forma.txtNota.Text = "CON CONSTANCIA"
                forma.UltraTabControl1.SelectedTab = forma.UltraTabPageControl3
                Dim boton = forma.UcArchivos1.btnAgregar
                ' The add button must lie inside the third page's client area. Otherwise the page
                ' is laid out so that a user cannot reach the button.
                Assert.True(forma.UltraTabPageControl3.ClientRectangle.Contains(forma.UltraTabPageControl3.RectangleToClient(boton.RectangleToScreen(boton.ClientRectangle))))
                boton.PerformClick()
                forma.BarraSuperior1.tlbarBtnGrabar.PerformClick()
                nid = forma.gobjEJBDocumento.nid
            End Using
            Using forma = sesion.Abrir("1", nid)
                ' On reopening, the list holds the file name only, without its folder.
                Assert.Equal({Path.GetFileName(sesion.Archivo)}, forma.UcArchivos1.lstArchivos.Items.Cast(Of String))
            End Using
            ' WriteAllText writes UTF-8 with no byte-order mark, so decoding the stored bytes
            ' gives the text back exactly; this checks that the content was stored unchanged.
            Assert.Equal("constancia de pago", Text.Encoding.UTF8.GetString(sesion.Letra(nid).relacion_Archivos.Single().contenido))
        End Using
    End Sub

    ''' <summary>
    ''' FlujoCambiar refuses APROBADO while no signature is stored, so Aprobado on screen and in
    ''' storage means the signature was saved first. FirmaAlmacenar builds the signer as nombre,
    ''' apellido_Paterno and apellido_Materno, which gives "Ana Ruiz Soto".
    ''' </summary>
    <Fact>
    Public Sub AprobarFirmaYDejaSoloLectura()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Using forma = sesion.Abrir("1", nid)
                forma.BarraSuperior1.tlbarBtnAprobar.PerformClick()
                Assert.Equal("Aprobado", forma.txtEstado.Text)
                Assert.True(forma.txtNota.ReadOnly AndAlso Not forma.txtBuque.Enabled AndAlso Not forma.BarraSuperior1.tlbarBtnGrabar.Enabled)
            End Using
            Dim carta = sesion.Letra(nid)
            Assert.Equal("Aprobado", carta.descripcion_estado_documento)
            Assert.Equal("Ana Ruiz Soto", carta.firma.firmante)
        End Using
    End Sub

    ''' <summary>
    ''' DocumentoCrear assigns the letter to its creator, user "1". Approving as user "2" must show
    ''' the "other user" message and leave the state Confirmado.
    ''' </summary>
    <Fact>
    Public Sub AprobarCartaDeOtroUsuarioSeNiega()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Using forma = sesion.Abrir("2", nid)
                forma.BarraSuperior1.tlbarBtnAprobar.PerformClick()
            End Using
            Assert.Contains("El documento esta siendo operado por otro usuario", sesion.Vistos)
            Assert.Equal("Confirmado", sesion.Letra(nid).descripcion_estado_documento)
        End Using
    End Sub

    ''' <summary>
    ''' FlujoCambiar adds an incident named after the new state, so the newest incident reads
    ''' "Rechazado".
    ''' </summary>
    <Fact>
    Public Sub RechazarDejaLaCartaRechazada()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Using forma = sesion.Abrir("1", nid)
                forma.BarraSuperior1.tlbarBtnRechazar.PerformClick()
                Assert.Equal("Rechazado", forma.txtEstado.Text)
            End Using
            Dim carta = sesion.Letra(nid)
            Assert.Equal("Rechazado", carta.descripcion_estado_documento)
            Assert.Equal("Rechazado", carta.incidencias.Last().descripcion)
        End Using
    End Sub

    ''' <summary>
    ''' The creator gets an editable note, while user "3" sees the same letter read-only with no
    ''' file upload.
    ''' </summary>
    <Fact>
    Public Sub AbrirPorNidMuestraLaCarta()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Using forma = sesion.Abrir("1", nid)
                Assert.Equal({"API-" & Now.ToString("yyMMdd") & "-0001", "Confirmado", "Ana Ruiz Soto", "1001", "SIN ADEUDOS PENDIENTES"},
                             {forma.txtCodigo.Text, forma.txtEstado.Text, forma.txtEmisor.Text, forma.txtViaje.Text, forma.txtNota.Text})
                Assert.True(forma.txtNota.Enabled AndAlso Not forma.txtNota.ReadOnly)
            End Using
            Using forma = sesion.Abrir("3", nid)
                Assert.Equal("ESTRELLA DEL SUR", forma.txtBuque.Text)
                Assert.True(forma.txtNota.ReadOnly AndAlso Not forma.txtBuque.Enabled AndAlso Not forma.UcArchivos1.btnAgregar.Enabled)
                ' Init with state KAPUTT must clear the shown letter and disable capture and
                ' saving.
                forma.Init(mdlGenerales.enumEstadoDeDocumento.KAPUTT, mdlGenerales.enumTipoDocumento.CAP_CARTANOADEUDO, mdlGenerales.enumRolesUsuario.AGENTE_NAVIERO, CInt(nid))
                Assert.Equal("", forma.txtBuque.Text & forma.txtNota.Text & forma.txtCodigo.Text)
                Assert.False(forma.txtNota.Enabled OrElse forma.BarraSuperior1.tlbarBtnGrabar.Enabled)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' An agent cannot print even an approved letter; user "4" can. The viewer text holds "name:
    ''' value" lines. usuario is the signer in capitals, and empresaSolicitante is the company that
    ''' DocumentoConsulta fills in.
    ''' </summary>
    <Fact>
    Public Sub ImprimirMuestraLaCartaAprobadaSoloALaApi()
        Using sesion As New Sesion
            Dim nid = sesion.CartaAprobada("1")
            Using forma = sesion.Abrir("1", nid)
                Assert.False(forma.BarraSuperior1.tlbarBtnImpresion.Enabled)
            End Using
            Using forma = sesion.Abrir("4", nid)
                forma.BarraSuperior1.tlbarBtnImpresion.PerformClick()
                Dim vista = Application.OpenForms.OfType(Of FormaDeImpresion)().Single().CrystalReportViewer1.Text
                For Each linea In {"codigoDocumento: API-" & Now.ToString("yyMMdd") & "-0001", "nombrebuque: ESTRELLA DEL SUR", "documento: " & nid, "viaje: 1001",
                                   "consignatario: LINEAS DEL PACIFICO", "nota: SIN ADEUDOS PENDIENTES", "usuario: ANA RUIZ SOTO",
                                   "ExpedienteFirma: Firmado por Ana Ruiz Soto", "empresaSolicitante: AGENCIA MARÍTIMA DEL PACÍFICO"}
                    Assert.Contains(linea, vista)
                Next
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The timer joins the log window's list items with line feeds. "." does not match a line feed,
    ''' so the "Creado" line must be followed directly by the last line, which ends in "Aprobado".
    ''' </summary>
    <Fact>
    Public Sub AccionIncidenciasMuestraLaBitacora()
        Using sesion As New Sesion
            Dim nid = sesion.CartaAprobada("1")
            sesion.Abrir("1", nid, "INCIDENCIAS").Close()
            Assert.Matches("Creado API-\d{6}-0001\n.*Aprobado$", sesion.Vistos.Last())
        End Using
    End Sub

    ''' <summary>
    ''' AUTOASIGNAR gives the letter to user "2" as soon as it opens. The approval that the refusal
    ''' test denies to user "2" then succeeds.
    ''' </summary>
    <Fact>
    Public Sub AccionAutoasignarDaLaCartaAlUsuario()
        Using sesion As New Sesion
            Dim nid = sesion.CartaConfirmada("1")
            Using forma = sesion.Abrir("2", nid, "AUTOASIGNAR")
                Assert.Equal("2", sesion.Letra(nid).nidusuario_asignado)
                forma.BarraSuperior1.tlbarBtnAprobar.PerformClick()
            End Using
            Assert.Equal("Aprobado", sesion.Letra(nid).descripcion_estado_documento)
        End Using
    End Sub

    ''' <summary>
    ''' Closing must dispose the form and write the code and state to the console for whoever opened
    ''' it. Standard output is captured in a StringWriter during the click, then put back on the
    ''' real stream with AutoFlush so later output is not lost.
    ''' </summary>
    <Fact>
    Public Sub CerrarCierraYRefrescaAlQueAbrio()
        Using sesion As New Sesion, salida As New StringWriter
            Dim nid = sesion.CartaConfirmada("1")
            Dim forma = sesion.Abrir("1", nid)
            Console.SetOut(salida)
            forma.BarraSuperior1.tlbarBtnCerrar.PerformClick()
            Console.SetOut(New StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True})
            Assert.True(forma.IsDisposed)
            Assert.Equal("API-" & Now.ToString("yyMMdd") & "-0001 Confirmado", salida.ToString().Trim())
        End Using
    End Sub

End Class
