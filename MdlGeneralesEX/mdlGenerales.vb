''' <summary>The states, types, roles and actions of the documents, the session's globals and the helpers that the document forms share.</summary>
Public Module mdlGenerales

    Public Enum enumEstadoDeDocumento
        NUEVO = 1
        ELABORADO = 2
        CONFIRMADO = 3
        DEVUELTO = 4
        APROBADO = 5
        RECHAZADO = 6
        PROCESADO = 7
        PLANEACION = 8
        PLANEADO = 9
        TERMINADO = 10
        KAPUTT = 99
    End Enum

    Public Enum enumTipoDocumento
        CAPITANIA = 1
        CAP_CARTANOADEUDO = 2
        TRIPULACION_CSM_DE_RELEVO = 3
        TRIPULACION_CSM_DESEMBARCO = 4
        TRIPULACION_CSM_EMBARCO = 5
    End Enum

    Public Enum enumRolesUsuario
        AGENTE_NAVIERO = 1
        CAPITANIA = 2
    End Enum

    Public Enum enumAccionesDeDocumento
        NINGUNA
        APROBAR
        AUTOASIGNAR
        COPIAR
        GUARDAR
        IMPRIMIR
        INCIDENCIAS
        NUEVO
        RECHAZAR
        SALIR
    End Enum

    Public PAR_ControlMensajes As clControlMensajes
    Public PAR_DIRECTORIOROOT As String
    ''' <summary>The signed-in user.</summary>
    Public PAR_ValidaUsuario As ClsUsuario
    Public PAR_ClsValidaUsuario As New ClsValidaUsuario
    Public WS_WSEDIV2ControlEJB As New ControlEJBService

    ''' <summary>Deterministic symmetric cipher of cadena under llave (Triple DES keyed by the MD5 of llave), as Base64.</summary>
    Public Function Encriptado(llave As String, cadena As String) As String
        Using cifrador As New TripleDESCryptoServiceProvider With {.Key = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(llave)), .Mode = CipherMode.ECB}
            Dim datos = Encoding.UTF8.GetBytes(cadena)
            Return Convert.ToBase64String(cifrador.CreateEncryptor().TransformFinalBlock(datos, 0, datos.Length))
        End Using
    End Function

    ''' <summary>Every control under padre, depth first, leaving out the toolbar and the insides of input controls.</summary>
    Private Iterator Function Controles(padre As Control) As IEnumerable(Of Control)
        For Each control As Control In padre.Controls
            If TypeOf control Is BarraSuperior Then Continue For
            Yield control
            If TypeOf control Is TextBoxBase OrElse TypeOf control Is ListControl Then Continue For
            For Each hijo In Controles(control)
                Yield hijo
            Next
        Next
    End Function

    Private Function EsDeCaptura(control As Control) As Boolean
        Return TypeOf control Is TextBoxBase OrElse TypeOf control Is ComboBox OrElse TypeOf control Is ButtonBase
    End Function

    ''' <summary>Empties the input controls, takes their locks off, and empties the attachment list.</summary>
    Public Sub limpiarControles(contenedor As Control)
        For Each control In Controles(contenedor)
            If TypeOf control Is TextBoxBase Then
                CType(control, TextBoxBase).ReadOnly = False
                control.Text = ""
            End If
            If TypeOf control Is Infragistics.Win.UltraWinGrid.UltraCombo Then CType(control, Infragistics.Win.UltraWinGrid.UltraCombo).ReadOnly = False
            If TypeOf control Is ComboBox Then CType(control, ComboBox).SelectedIndex = -1
            If TypeOf control Is ucArchivos Then CType(control, ucArchivos).agregarArchivos(Nothing)
        Next
    End Sub

    ''' <summary>Turns the input controls on or off; the toolbar and the tab strip stay as they are.</summary>
    Public Sub habilitaDeshabilitaControles(contenedor As Control, habilitar As Boolean)
        For Each control In Controles(contenedor).Where(AddressOf EsDeCaptura)
            control.Enabled = habilitar
        Next
    End Sub

    Public Sub limpiarMensajeroDeError(contenedor As Control, mensajero As ErrorProvider)
        For Each control In Controles(contenedor).Where(AddressOf EsDeCaptura)
            mensajero.SetError(control, "")
        Next
    End Sub

    ''' <summary>RespuestaCorrecta when the signed-in user holds the role, an empty text when not.</summary>
    Public Function tieneElRolUsuario(rol As enumRolesUsuario) As String
        Return If(PAR_ValidaUsuario.roles.Contains(rol.ToString()), PAR_ControlMensajes.RespuestaCorrecta, "")
    End Function

    ''' <summary>Members of the API (company "10") do not create port authority documents.</summary>
    Public Function validaPermisoDeCreacion(tipo As enumTipoDocumento) As Boolean
        Return Not (tipo = enumTipoDocumento.CAPITANIA AndAlso PAR_ValidaUsuario.nidempresa = "10")
    End Function

    ''' <summary>Shows the document's incident log.</summary>
    Public Sub mostrarIncidencias(documento As ClsDocumento)
        Using forma As New Form With {.Text = "Incidencias " & documento.codigo_de_documento}
            Dim lista As New ListBox With {.Dock = DockStyle.Fill}
            lista.Items.AddRange(documento.incidencias.Select(Function(i) i.fecha & "  " & i.nidusuario & "  " & i.descripcion).ToArray())
            forma.Controls.Add(lista)
            forma.ShowDialog()
        End Using
    End Sub

End Module
