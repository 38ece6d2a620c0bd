<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents lstAvisos As System.Windows.Forms.ListView
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.lstAvisos = New System.Windows.Forms.ListView()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtBuscar
        '
        Me.txtBuscar.Location = New System.Drawing.Point(12, 12)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(416, 20)
        Me.txtBuscar.TabIndex = 0
        '
        'lstAvisos
        '
        Me.lstAvisos.Columns.Add("Buque", 200)
        Me.lstAvisos.Columns.Add("Viaje", 90)
        Me.lstAvisos.Columns.Add("ETA", 120)
        Me.lstAvisos.FullRowSelect = True
        Me.lstAvisos.HideSelection = False
        Me.lstAvisos.Location = New System.Drawing.Point(12, 38)
        Me.lstAvisos.MultiSelect = False
        Me.lstAvisos.Name = "lstAvisos"
        Me.lstAvisos.Size = New System.Drawing.Size(416, 180)
        Me.lstAvisos.TabIndex = 1
        Me.lstAvisos.View = System.Windows.Forms.View.Details
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(272, 226)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(353, 226)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "Cancelar"
        '
        'Dialog1
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(440, 261)
        Me.Controls.Add(Me.txtBuscar)
        Me.Controls.Add(Me.lstAvisos)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Avisos de arribo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
