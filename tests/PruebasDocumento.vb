Imports Xunit
Imports MdlGeneralesEX.mdlGenerales

''' <summary>One test a job of the form DocumentoAvituallamiento, from the program's start.</summary>
<Collection("Formas")>
Public Class PruebasDocumento
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
    End Sub

    <Fact>
    Public Sub NuevaSolicitud()
        Dim forma = Abrir("solicitante")
        Assert.Equal("Nuevo", forma.txtEstado.Text)
        Assert.Equal("En Elaboración", forma.txtCodigo.Text)
        Assert.Equal("Entrada", forma.cmbTipoMovimiento.Text)
        Assert.True(forma.txtDescripcion.Enabled)
        Assert.False(forma.txtReferenciaAduana.Enabled)
        Assert.True(CDate(forma.fechaInicio.Value) >= Date.Today)
        Assert.True(forma.DS_Auxiliar1.TIPO_UNIDADES.Rows.Count > 0)
        Assert.Empty(Mensajes)
    End Sub
End Class
