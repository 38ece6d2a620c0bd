''' <summary>
''' The start: CapitaniaCartaNoAdeudo.exe nidusuario [nid [accion]]. Signs the user in through the
''' service and opens the letter form: a new letter with no nid, else the letter in its own state
''' with the action named (an enumAccionesDeDocumento name, NINGUNA by default).
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        Application.Run(Abrir(args))
    End Sub

    ''' <summary>Signs the user in and returns the form with the letter loaded and the action done.</summary>
    Function Abrir(ByVal args As String()) As documentoCapitaniaNoAdeudo
        PAR_ValidaUsuario = WS_WSEDIV2ControlEJB.UsuarioConsulta(args(0))
        PAR_ControlMensajes = New clControlMensajes().ActualizaControlMensajes()
        PAR_ClsValidaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
        PAR_ClsValidaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
        Dim rol As mdlGenerales.enumRolesUsuario = [Enum].Parse(GetType(mdlGenerales.enumRolesUsuario), PAR_ValidaUsuario.roles(0))
        Dim forma As New documentoCapitaniaNoAdeudo()
        Dim consulta As New Consulta With {.forma = forma}
        If args.Length = 1 Then
            forma.Init(mdlGenerales.enumEstadoDeDocumento.NUEVO, mdlGenerales.enumTipoDocumento.CAP_CARTANOADEUDO, rol, 0, consulta, mdlGenerales.enumAccionesDeDocumento.NUEVO)
        Else
            Dim accion = If(args.Length > 2, [Enum].Parse(GetType(mdlGenerales.enumAccionesDeDocumento), args(2), True), mdlGenerales.enumAccionesDeDocumento.NINGUNA)
            forma.Init(CInt(Consulta.Documento(args(1)).estado_documento), mdlGenerales.enumTipoDocumento.CAP_CARTANOADEUDO, rol, CInt(args(1)), consulta, accion)
        End If
        Return forma
    End Function

End Module

''' <summary>Stands for the list that opened the form: on closing, it prints the letter as the service now holds it.</summary>
Public Class Consulta

    Public forma As documentoCapitaniaNoAdeudo

    Public Shared Function Documento(ByVal nid As String) As WSEDIV2ControlEJB.ClsDocumento
        Dim cifrado As New WSEDIV2ControlEJB.ClsCifrado With {.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumentoPlaneacion, nid)}
        Return WS_WSEDIV2ControlEJB.DocumentoConsulta(nid, PAR_ClsValidaUsuario, cifrado)
    End Function

    Public Sub ejecutarConsulta()
        If forma.gobjEJBDocumento.nid = "" Then Return
        Dim letra = Documento(forma.gobjEJBDocumento.nid)
        Console.WriteLine(letra.codigo_de_documento & " " & letra.descripcion_estado_documento)
    End Sub

End Class
