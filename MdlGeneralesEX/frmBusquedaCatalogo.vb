''' <summary>Selector de un renglón de catálogo.</summary>
Public Class frmBusquedaCatalogo
    Inherits Form

    ''' <summary>
    ''' The grid is read-only with single full-row selection. busquedaEnCatalogo reads CurrentRow
    ''' after the dialog closes, so exactly one row is the answer.
    ''' </summary>
    Public WithEvents grdCatalogo As New DataGridView With {.Name = "grdCatalogo", .Dock = DockStyle.Fill, .ReadOnly = True, _
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
    ''' <summary>
    ''' The button's DialogResult closes the modal dialog with that result, so no click handler is
    ''' needed.
    ''' </summary>
    Public btnAceptar As New Button With {.Name = "btnAceptar", .Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
    Public btnCancelar As New Button With {.Name = "btnCancelar", .Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}

    Public Sub New(ByVal tabla As DataTable)
        Dim botones As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        botones.Controls.AddRange(New Control() {btnAceptar, btnCancelar})
        Controls.Add(grdCatalogo)
        Controls.Add(botones)
        grdCatalogo.DataSource = tabla
        AcceptButton = btnAceptar
        CancelButton = btnCancelar
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(640, 400)
    End Sub

    Private Sub grdCatalogo_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdCatalogo.CellDoubleClick
        ' Double-clicking a data row accepts, just like Aceptar. A header click has RowIndex -1
        ' and is ignored.
        If e.RowIndex >= 0 Then DialogResult = DialogResult.OK
    End Sub
End Class
