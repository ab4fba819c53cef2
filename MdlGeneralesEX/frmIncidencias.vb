Imports MdlGeneralesEX.WSEDIV2ControlEJB

''' <summary>Historial (incidencias) de un documento.</summary>
Public Class frmIncidencias
    Inherits Form

    Public lstIncidencias As New ListView With {.Name = "lstIncidencias", .Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}
    Public btnCerrar As New Button With {.Name = "btnCerrar", .Text = "Cerrar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}

    ''' <summary>
    ''' A Nothing array gives an empty list that still shows its four columns.
    ''' </summary>
    Public Sub New(ByVal incidencias As ClsIncidencia())
        Text = "Incidencias del documento"
        For Each columna In New String() {"Fecha", "Usuario", "Acción", "Estado"}
            lstIncidencias.Columns.Add(columna, 150)
        Next
        If incidencias IsNot Nothing Then
            For Each i In incidencias
                ' Each incidence becomes one row, in the column order Fecha, Usuario, Acción,
                ' Estado.
                lstIncidencias.Items.Add(New ListViewItem(New String() {i.fecha, i.usuario, i.accion, i.estado}))
            Next
        End If
        Controls.Add(lstIncidencias)
        Controls.Add(btnCerrar)
        ' The same button is both accept and cancel, so Enter and Esc both press Cerrar.
        AcceptButton = btnCerrar
        CancelButton = btnCerrar
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(640, 360)
    End Sub
End Class
