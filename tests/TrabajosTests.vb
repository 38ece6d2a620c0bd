''' <summary>One test a job of the letter form, run through the start as a user runs it.</summary>
Public Class TrabajosTests

    <Fact>
    Public Sub NuevaCartaDeUnAgenteAbreLaCaptura()
        Using sesion As New Sesion, forma = sesion.Abrir("1")
            Assert.Equal({"Nuevo", "En Elaboración", "aruiz"}, {forma.txtEstado.Text, forma.txtCodigo.Text, forma.txtEmisor.Text})
            Assert.Equal({"Muelle Fiscal 1", "Muelle Fiscal 2", "Terminal de Contenedores", "Terminal de Cruceros"}, forma.txtmuelle.Items.Cast(Of Object).Select(AddressOf forma.txtmuelle.GetItemText))
            Assert.True(forma.txtNota.Enabled AndAlso forma.buscaPatente.Enabled AndAlso forma.BarraSuperior1.tlbarBtnGrabar.Enabled)
            Assert.False(forma.BarraSuperior1.tlbarBtnIzq.Visible OrElse forma.BarraSuperior1.tlbarBtnDer.Visible)
        End Using
    End Sub

End Class
