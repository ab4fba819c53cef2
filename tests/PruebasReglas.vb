Imports Xunit
Imports MdlGeneralesEX
Imports MdlGeneralesEX.Mod_valmelix

''' <summary>The rules, branches and error paths that the form's actions rest on.</summary>
<Collection("Formas")>
Public Class PruebasReglas
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so CerrarTodo runs
    ''' after every test, whether it passed or failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
    End Sub

    <Fact>
    Public Sub ValidaCamposMarcaCadaCampo()
        Dim forma = Abrir("solicitante")
        ' ValidaCampos is called through the form held as an MFB; it returns 1 when a check fails
        ' and 0 when all pass.
        Dim valida As MFB = forma
        ' A grid row with empty columns makes the grid check fail on Cantidad, alongside the empty
        ' buque and muelle.
        forma.DS_Auxiliar1.RelacionAvituallamiento.AddRelacionAvituallamientoRow("AGUA", "", "2", "10", "")
        Assert.Equal(1, valida.ValidaCampos())
        Assert.Equal("Debe seleccionar un buque", forma.errorProviderForm.GetError(forma.txtBuque))
        Assert.Equal("Debe capturar un muelle", forma.errorProviderForm.GetError(forma.txtMuelle))
        Assert.Equal("Faltan datos en el campo: Cantidad", forma.errorProviderForm.GetError(forma.gridRelacionEquipo))
        ' Saving with invalid fields only shows the message; nid stays empty, so no document is
        ' created.
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnGrabar.PerformClick())
        Assert.Contains("Debe llenar todos los campos ", Mensajes)
        Assert.Equal("", forma.gobjEJBDocumento.nid)
    End Sub

    <Fact>
    Public Sub ValidaCamposLimiteDeDosDias()
        Dim forma = Abrir("solicitante")
        Llenar(forma)
        Dim valida As MFB = forma
        ' With a start of today 08:00, an end three days later at 07:00 (71 hours) passes, while
        ' 08:00 (exactly 72 hours) fails with the two-day message.
        forma.fechaInicio.Value = Date.Today.AddHours(8)
        forma.fechaFin.Value = Date.Today.AddDays(3).AddHours(7)
        Assert.Equal(0, valida.ValidaCampos())
        forma.fechaFin.Value = Date.Today.AddDays(3).AddHours(8)
        Assert.Equal(1, valida.ValidaCampos())
        Assert.Equal("Solo puede solicitar permisos por máximo 2 días", forma.errorProviderForm.GetError(forma.fechaFin))
        ' An end before the start fails with a different message on the same fechaFin control.
        forma.fechaInicio.Value = Date.Today.AddDays(2)
        forma.fechaFin.Value = Date.Today.AddDays(1)
        Assert.Equal(1, valida.ValidaCampos())
        Assert.Equal("Fecha Incorrecta", forma.errorProviderForm.GetError(forma.fechaFin))
    End Sub

    <Fact>
    Public Sub ValidaPeriodoHastaDosDiasExactos()
        Dim forma = Abrir("solicitante")
        forma.fechaInicio.Value = Date.Today.AddHours(8)
        ' validaPeriodo is stricter than ValidaCampos: 48 hours and one minute already returns
        ' False, as does an end before the start.
        forma.fechaFin.Value = Date.Today.AddDays(2).AddHours(8).AddMinutes(1)
        Assert.False(forma.validaPeriodo())
        forma.fechaInicio.Value = Date.Today.AddDays(1)
        forma.fechaFin.Value = Date.Today
        Assert.False(forma.validaPeriodo())
    End Sub

    <Fact>
    Public Sub ImprimirHastaElDiaDeFin()
        Dim nid = CrearAprobada()
        Dim forma = Abrir("solicitante", nid, "Aprobado")
        Assert.True(forma.BarraSuperior1.tlbarBtnImpresion.Enabled)
        ' Moving the end to yesterday at 23:00 makes habilitaImprimir disable printing, which was
        ' enabled while the end date lay ahead.
        forma.fechaFin.Value = Date.Today.AddHours(-1)
        forma.habilitaImprimir()
        Assert.False(forma.BarraSuperior1.tlbarBtnImpresion.Enabled)
        ' For the same approved document, the supervisor role never gets printing enabled.
        Assert.False(Abrir("supervisor", nid, "Aprobado").BarraSuperior1.tlbarBtnImpresion.Enabled)
    End Sub

    <Fact>
    Public Sub CapturaPorEmpresaYRol()
        Dim nid = CrearSolicitud()
        ' A second solicitante opening someone else's document gets the text fields read-only and
        ' the grid closed to edits.
        Dim otra = Abrir("solicitante2", nid, "CREADO")
        Assert.True(otra.txtDescripcion.ReadOnly)
        Assert.True(otra.txtReferenciaAduana.ReadOnly)
        Assert.Equal(Infragistics.Win.DefaultableBoolean.False, otra.gridRelacionEquipo.DisplayLayout.Override.AllowUpdate)
        ' The supervisor and aduana roles each edit only their own field and see the other's field
        ' read-only.
        Dim supervisor = Abrir("supervisor", nid, "CREADO")
        Assert.False(supervisor.txtobservacionessupervisor.ReadOnly)
        Assert.True(supervisor.txtReferenciaAduana.ReadOnly)
        Dim aduana = Abrir("aduana", nid, "CREADO")
        Assert.False(aduana.txtReferenciaAduana.ReadOnly)
        Assert.True(aduana.txtobservacionessupervisor.ReadOnly)
    End Sub

    <Fact>
    Public Sub ActualizarConservaElMuelleSinId()
        Dim nid = CrearSolicitud()
        Dim forma = Abrir("solicitante", nid, "CREADO")
        ' An empty muelle id with a new name still saves; the stored row keeps id "3" and takes
        ' the new name.
        forma.txtNidMuelle.Text = ""
        forma.txtMuelle.Text = "MUELLE 4"
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnGrabar.PerformClick())
        Dim multiple = Consultar(nid).documentoAduanaMultiple(0)
        Assert.Equal("3", multiple.nidmuelle)
        Assert.Equal("MUELLE 4", multiple.nombre_de_muelle)
    End Sub

    <Fact>
    Public Sub CrearSinFolioNoEnvia()
        Dim forma = Abrir("solicitante")
        Llenar(forma)
        ' With the user id set to "99", creation fails, and the form stays in the Ninguno state.
        PAR_ValidaUsuario.nidusuario = "99"
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnGrabar.PerformClick())
        Assert.Contains("Problemas al Crear el Documento", Mensajes)
        Assert.Equal(mdlGenerales.enumEstadoDeDocumento.Ninguno, forma.gEstadoDocumentoActual)
    End Sub

    <Fact>
    Public Sub AprobarRechazaOtroUsuarioOIncompleto()
        Dim nid = CrearSolicitud()
        ' Opening with the Aprobar action while the document is held elsewhere is refused.
        Abrir("supervisor", nid, "CREADO", "Aprobar")
        Assert.Contains("El documento esta siendo operado por otro usuario", Mensajes)
        Dim forma = Abrir("solicitante", nid, "CREADO")
        ' Approving with an empty buque is refused, and the stored state remains Creado.
        forma.txtBuque.Text = ""
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnAprobar.PerformClick())
        Assert.Contains("El documento debe estar completo en su información, debe llenar todos los campos", Mensajes)
        Assert.Equal("Creado", Consultar(nid).descripcion_estado_documento)
    End Sub
End Class
