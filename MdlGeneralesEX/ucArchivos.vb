''' <summary>
''' The attachments of a document: the files stored on the service and the ones added here and not
''' yet stored, which the form stores when it saves.
''' </summary>
Public Class ucArchivos
    Inherits UserControl

    Friend WithEvents btnAgregar As New Button With {.Text = "Agregar archivo...", .Dock = DockStyle.Bottom}
    Friend ReadOnly lstArchivos As New ListBox With {.Dock = DockStyle.Fill}
    Private ReadOnly pendientes As New List(Of String)

    Public Sub New()
        Controls.Add(lstArchivos)
        Controls.Add(btnAgregar)
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Using dialogo As New OpenFileDialog
            If dialogo.ShowDialog() = DialogResult.OK Then
                pendientes.Add(dialogo.FileName)
                lstArchivos.Items.Add(Path.GetFileName(dialogo.FileName))
            End If
        End Using
    End Sub

    ''' <summary>How many files wait to be stored.</summary>
    Public ReadOnly Property Cuantos As Integer
        Get
            Return pendientes.Count
        End Get
    End Property

    ''' <summary>The full path of the i-th file that waits to be stored.</summary>
    Public Function Descripcion(i As Integer) As String
        Return pendientes(i)
    End Function

    ''' <summary>Lists the stored files; the files that waited are now stored, so none waits.</summary>
    Public Sub agregarArchivos(archivos As ClsArchivo())
        pendientes.Clear()
        lstArchivos.Items.Clear()
        If archivos IsNot Nothing Then lstArchivos.Items.AddRange(archivos.Select(Function(a) a.nombre).ToArray())
    End Sub

    ''' <summary>The list stays visible; adding is off.</summary>
    Public Sub paraVisualizar()
        lstArchivos.Enabled = True
        btnAgregar.Enabled = False
    End Sub

End Class
