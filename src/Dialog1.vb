''' <summary>Picks the arrival notice whose voyage, vessel, shipping line and dates fill the letter.</summary>
Public Class Dialog1

    ''' <summary>The chosen notice; Nothing on Cancel or with no row chosen.</summary>
    Public Shadows Function ShowDialog() As WSEDIV2ControlEJB.ClsAvisoArribo
        If MyBase.ShowDialog() = DialogResult.OK AndAlso lstAvisos.SelectedItems.Count > 0 Then
            Return CType(lstAvisos.SelectedItems(0).Tag, WSEDIV2ControlEJB.ClsAvisoArribo)
        End If
        Return Nothing
    End Function

    ''' <summary>Lists the notices whose vessel or voyage holds the text searched.</summary>
    Private Sub txtBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged, MyBase.Load
        lstAvisos.Items.Clear()
        For Each aviso In WS_WSEDIV2ControlEJB.AvisoArriboConsulta(txtBuscar.Text)
            lstAvisos.Items.Add(New ListViewItem({aviso.nombreBuque, aviso.nidviaje, aviso.fechaEta.ToString("dd/MM/yyyy HH:mm")}) With {.Tag = aviso})
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
