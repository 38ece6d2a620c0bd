<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses the program the way a user does: the service on a fresh copy of its seed data, the forms
''' opened through the start, and a timer that answers the modal windows (message boxes, Dialog1,
''' the file dialog and the incident log) and keeps what they said.
''' </summary>
Public Class Sesion
    Implements IDisposable

    Public ReadOnly Vistos As New List(Of String)
    ''' <summary>The row that Dialog1 takes; -1 presses Cancel.</summary>
    Public Aviso As Integer = -1
    ''' <summary>The file that the file dialog takes.</summary>
    Public Archivo As String
    Private WithEvents reloj As New Timer With {.Interval = 50}

    Public Sub New()
        WS_WSEDIV2ControlEJB.Archivo = Path.GetTempFileName()
        File.Delete(WS_WSEDIV2ControlEJB.Archivo)
        ' The form reads its catalogue under StartupPath, the test host's folder here.
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "catalogos"))
        File.Copy("catalogos/muelles.xml", Path.Combine(Application.StartupPath, "catalogos/muelles.xml"), True)
        reloj.Start()
    End Sub

    Public Function Abrir(ParamArray args As String()) As documentoCapitaniaNoAdeudo
        Dim forma = Program.Abrir(args)
        forma.Show()
        Return forma
    End Function

    Public Function Letra(nid As String) As ClsDocumento
        Return Consulta.Documento(nid)
    End Function

    ''' <summary>A confirmed letter of the user, filled from the first arrival notice; its nid.</summary>
    Public Function CartaConfirmada(usuario As String) As String
        Using forma = Abrir(usuario)
            Aviso = 0
            forma.buscaPatente.PerformClick()
            forma.txtNota.Text = "SIN ADEUDOS PENDIENTES"
            forma.BarraSuperior1.tlbarBtnGrabar.PerformClick()
            Return forma.gobjEJBDocumento.nid
        End Using
    End Function

    ''' <summary>A letter of the user approved through the start's action APROBAR; its nid.</summary>
    Public Function CartaAprobada(usuario As String) As String
        Dim nid = CartaConfirmada(usuario)
        Abrir(usuario, nid, "APROBAR").Close()
        Return nid
    End Function

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        For Each forma In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToArray()
            Dim dialogo = TryCast(forma, Dialog1)
            If dialogo IsNot Nothing AndAlso Aviso >= 0 Then
                dialogo.lstAvisos.Items(Aviso).Selected = True
                dialogo.OK_Button.PerformClick()
            ElseIf forma.Text = "Open" Then
                forma.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Archivo
                forma.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
            Else
                Vistos.Add(If(forma.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(forma),
                              String.Join(vbLf, forma.Controls.OfType(Of ListBox)().SelectMany(Function(l) l.Items.Cast(Of String)()))))
                forma.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Stop()
        For Each forma In Application.OpenForms.Cast(Of Form)().ToArray()
            forma.Close()
        Next
        File.Delete(WS_WSEDIV2ControlEJB.Archivo)
    End Sub

End Class
