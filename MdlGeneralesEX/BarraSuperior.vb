''' <summary>The toolbar of the document forms: a button for each event that a form handles.</summary>
Public Class BarraSuperior
    Inherits UserControl

    Public Event ApiNuevo_Click()
    Public Event ApiGrabar_Click()
    Public Event ApiAprobar_Click()
    Public Event ApiRechazar_Click()
    Public Event ApiImpresion_Click()
    Public Event ApiAutoasignar_Click()
    Public Event ApiCopiarDocumento_Click()
    Public Event ApiIncidencias_Click()
    Public Event ApiDesHacer_Click()
    Public Event ApiIzq_Click()
    Public Event ApiDer_Click()
    Public Event ApiCerrar_Click()

    ''' <summary>
    ''' Declared above the buttons because field initializers run top to bottom and Boton adds each
    ''' button to barra; a button field placed above this line would find barra still Nothing. The
    ''' order of the button fields below is the order of the buttons on the bar.
    ''' </summary>
    Friend ReadOnly barra As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .LayoutStyle = ToolStripLayoutStyle.Flow, .Font = New Font(FontFamily.GenericSansSerif, 8)}
    Public ReadOnly tlbarBtnNuevo As ToolStripButton = Boton("Nuevo", Sub() RaiseEvent ApiNuevo_Click())
    Public ReadOnly tlbarBtnGrabar As ToolStripButton = Boton("Grabar", Sub() RaiseEvent ApiGrabar_Click())
    Public ReadOnly tlbarBtnAprobar As ToolStripButton = Boton("Aprobar", Sub() RaiseEvent ApiAprobar_Click())
    Public ReadOnly tlbarBtnRechazar As ToolStripButton = Boton("Rechazar", Sub() RaiseEvent ApiRechazar_Click())
    Public ReadOnly tlbarBtnImpresion As ToolStripButton = Boton("Imprimir", Sub() RaiseEvent ApiImpresion_Click())
    Public ReadOnly tlbarBtnAutoasignar As ToolStripButton = Boton("Autoasignar", Sub() RaiseEvent ApiAutoasignar_Click())
    Public ReadOnly tlbarBtnCopiarDocumento As ToolStripButton = Boton("Copiar", Sub() RaiseEvent ApiCopiarDocumento_Click())
    Public ReadOnly tlbarBtnIncidencias As ToolStripButton = Boton("Incidencias", Sub() RaiseEvent ApiIncidencias_Click())
    Public ReadOnly tlbarBtnDesHacer As ToolStripButton = Boton("Deshacer", Sub() RaiseEvent ApiDesHacer_Click())
    Public ReadOnly tlbarBtnIzq As ToolStripButton = Boton("<", Sub() RaiseEvent ApiIzq_Click())
    Public ReadOnly tlbarBtnDer As ToolStripButton = Boton(">", Sub() RaiseEvent ApiDer_Click())
    Public ReadOnly tlbarBtnCerrar As ToolStripButton = Boton("Cerrar", Sub() RaiseEvent ApiCerrar_Click())

    ''' <summary>
    ''' Field initializers have already run when this body starts, so barra already holds all twelve
    ''' buttons when it joins the control.
    ''' </summary>
    Public Sub New()
        Controls.Add(barra)
    End Sub

    ''' <summary>
    ''' Each button's Click handler drops the sender and arguments and only runs the given action,
    ''' which raises the event paired with that button. DefaultForm turns off every item in
    ''' barra.Items and then turns some back on through these fields.
    ''' </summary>
    Private Function Boton(texto As String, accion As Action) As ToolStripButton
        Dim nuevo As New ToolStripButton(texto)
        AddHandler nuevo.Click, Sub() accion()
        barra.Items.Add(nuevo)
        Return nuevo
    End Function

End Class
