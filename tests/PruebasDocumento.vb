Imports Xunit
Imports MdlGeneralesEX
Imports MdlGeneralesEX.mdlGenerales
Imports MdlGeneralesEX.Mod_valmelix

''' <summary>One test for each action of the form DocumentoAvituallamiento, from the program's start.</summary>
<Collection("Formas")>
Public Class PruebasDocumento
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so CerrarTodo closes
    ''' every form a test left open and clears AlAbrirDialogo; without it, a dialog handler or form
    ''' from one test would answer the dialogs of the next.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
    End Sub

    <Fact>
    Public Sub NuevaSolicitud()
        ' Opening with no arguments starts a new request; an empty Mensajes means no message box
        ' appeared, since Abrir clears the list before opening.
        Dim forma = Abrir("solicitante")
        Assert.Empty(Mensajes)
        Assert.Equal("Nuevo", forma.txtEstado.Text)
        Assert.Equal("En Elaboración", forma.txtCodigo.Text)
        Assert.Equal(PAR_ValidaUsuario.NUsuario, forma.txtEmisor.Text)
        Assert.Equal("Entrada", forma.cmbTipoMovimiento.Text)
        Assert.True(forma.txtDescripcion.Enabled)
        Assert.True(forma.btnBuscaBuque.Enabled)
        Assert.False(forma.txtReferenciaAduana.Enabled)
        Assert.False(forma.txtobservacionessupervisor.Enabled)
        Assert.Equal(Date.Today, CDate(forma.fechaInicio.Value))
        Assert.Equal(Date.Today, forma.fechaFin.MinDate)
        Assert.True(forma.DS_Auxiliar1.TIPO_UNIDADES.Rows.Count > 0)
        ' A NewRowIndex of 0 means the grid holds only its blank new row and no goods.
        Assert.Equal(0, CType(forma.gridRelacionEquipo.Controls(0), DataGridView).NewRowIndex)
        ' The user "api" is expected to be refused, and Responder records the refusal's message
        ' box text in Mensajes.
        Abrir("api")
        Assert.Contains("El Documento no debe ser creado por miembros de API", Mensajes)
    End Sub

    <Fact>
    Public Sub BusquedaDeBuque()
        Dim forma = Abrir("solicitante")
        ' Elegir picks the picker row whose first cell is the vessel id; the voyage and dock then
        ' come from the BUQUESPROGRAMADOSPORID rows of datos\viajes.xml for that vessel and the
        ' shipping line.
        AlAbrirDialogo = Elegir("1")
        Ejecutar(Sub() forma.btnBuscaBuque.PerformClick())
        Assert.Equal("MSC VERACRUZ", forma.txtBuque.Text)
        Assert.Equal("MS652E", forma.txtViaje.Text)
        Assert.Equal("Muelle 6 Norte", forma.txtMuelle.Text)
        Assert.Equal("6", forma.txtNidMuelle.Text)
        ' Vessel "2" is expected to have no voyage for this shipping line, so a message box is
        ' recorded instead of a filled form.
        AlAbrirDialogo = Elegir("2")
        Ejecutar(Sub() forma.btnBuscaBuque.PerformClick())
        Assert.Contains("No existen viajes programados para este buque y pertenecientes a la naviera", Mensajes)
    End Sub

    <Fact>
    Public Sub GuardarNueva()
        Dim forma = Abrir("solicitante")
        Llenar(forma)
        ' Saving a new request asks the service for a nid and code, then inserts it with "I",
        ' which moves it from Ninguno to CREADO.
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnGrabar.PerformClick())
        Assert.Contains("Documento creado con éxito, No olvide Firmar", Mensajes)
        Assert.StartsWith("API-" & Format(Date.Today, "yyMMdd"), forma.txtCodigo.Text)
        Assert.Equal("Creado", forma.txtEstado.Text)
        Dim guardado = Consultar(forma.gobjEJBDocumento.nid)
        Assert.Equal(enumEstadoDeDocumento.CREADO, CType(guardado.estado_documento, enumEstadoDeDocumento))
        ' The row that Llenar adds carries no packaging name, so "CAJA" here must be filled in by
        ' the form, in the saved document and in the grid.
        Assert.Equal("CAJA", guardado.documentoAduanaMultiple(0).aduanaMultipleAvitualla(0).tipo_de_embalaje)
        Assert.Equal("VER-1234", guardado.documentoAduanaMultiple(0).aduanaMultipleVehiculos(0).placa_de_Vehiculo)
        Assert.Equal("lista_viveres.txt", guardado.relacion_Archivos(0).nombre)
        Assert.Equal("CAJA", forma.gridRelacionEquipo.Rows(0).Cells("nombreEmbalaje").Value)
        Assert.Equal("KENWORTH", forma.UcVehiculos1.Marca(0))
        Assert.Single(Renglones(forma.UcArchivos1, "lstArchivos"))
        ' Nuevo must clear the goods grid and leave only its blank new row.
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnNuevo.PerformClick())
        Assert.Empty(forma.gridRelacionEquipo.Rows)
        Assert.Equal(0, CType(forma.gridRelacionEquipo.Controls(0), DataGridView).NewRowIndex)
    End Sub

    <Fact>
    Public Sub GuardarExistente()
        ' CrearSolicitud saves through its own form and closes it; the service accepts "U" only on
        ' a CREADO or Cancelado document, and the update leaves it CREADO.
        Dim nid = CrearSolicitud()
        Dim forma = Abrir("solicitante", nid, "CREADO")
        forma.txtDescripcion.Text = "VIVERES Y AGUA"
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnGrabar.PerformClick())
        Assert.Contains("Documento actualizado, No olvide Firmar", Mensajes)
        Dim guardado = Consultar(nid)
        ' The description box is stored in the request's comentarios field.
        Assert.Equal("VIVERES Y AGUA", guardado.documentoAduanaMultiple(0).comentarios)
        Assert.Equal(enumEstadoDeDocumento.CREADO, forma.gEstadoDocumentoActual)
        Assert.Equal("Creado", guardado.descripcion_estado_documento)
    End Sub

    <Fact>
    Public Sub AbrirGuardada()
        Dim nid = CrearSolicitud()
        Dim forma = Abrir("solicitante", nid, "CREADO")
        Assert.Empty(Mensajes)
        Assert.Equal(Consultar(nid).codigo_de_documento, forma.txtCodigo.Text)
        Assert.Equal("MSC VERACRUZ", forma.txtBuque.Text)
        Assert.Equal("MSC0421", forma.txtViaje.Text)
        Assert.Equal("MUELLE 3 CONTENEDORES", forma.txtMuelle.Text)
        Assert.Equal("VIVERES PARA LA TRIPULACION", forma.txtDescripcion.Text)
        Assert.Equal("Entrada", forma.cmbTipoMovimiento.Text)
        Assert.Equal(Date.Today.AddDays(1), CDate(forma.fechaFin.Value))
        Assert.Equal(1, forma.gridRelacionEquipo.Rows.Count)
        Assert.Equal("CAJA", forma.gridRelacionEquipo.Rows(0).Cells("Embalaje").Text)
        ' The stored cost "1250.50" is expected back with a thousands separator, which follows the
        ' current culture's number format.
        Assert.Equal("1,250.50", forma.gridRelacionEquipo.Rows(0).Cells("Costo").Text)
        Assert.Equal("VER-1234", forma.UcVehiculos1.Placa(0))
        Assert.Single(Renglones(forma.UcArchivos1, "lstArchivos"))
        Assert.False(forma.txtDescripcion.ReadOnly)
    End Sub

    <Fact>
    Public Sub Aprobar()
        Dim nid = CrearSolicitud()
        ' The fourth argument makes the form act as it opens; CambioDeFlujo moves only a signed
        ' CREADO document to Aprobado, so the non-empty firma asserted below shows the form signed
        ' it first.
        Dim forma = Abrir("solicitante", nid, "CREADO", "Aprobar")
        Assert.Empty(Mensajes)
        Assert.Equal("Aprobado", forma.txtEstado.Text)
        Assert.True(forma.txtDescripcion.ReadOnly)
        Dim guardado = Consultar(nid)
        Assert.Equal(enumEstadoDeDocumento.Aprobado, CType(guardado.estado_documento, enumEstadoDeDocumento))
        Assert.NotEqual("", guardado.firma)
        Assert.Equal("CAJA", guardado.documentoAduanaMultiple(0).aduanaMultipleAvitualla(0).tipo_de_embalaje)
    End Sub

    <Fact>
    Public Sub Rechazar()
        Dim nid = CrearSolicitud()
        ' RechazaDocumento accepts only a CREADO document and moves it to Rechazado.
        Abrir("supervisor", nid, "CREADO", "Rechazar")
        Assert.Equal("Rechazado", Consultar(nid).descripcion_estado_documento)
    End Sub

    <Fact>
    Public Sub Copiar()
        Dim nid = CrearSolicitud()
        Dim forma = Abrir("solicitante", nid, "CREADO")
        forma.txtReferenciaAduana.Text = "PEDIMENTO 3157"
        ' Copying keeps the goods but returns the form to Nuevo, clears the customs reference and
        ' restarts the period today, with a latest end 15 days ahead.
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnCopiarDocumento.PerformClick())
        Assert.Equal("Nuevo", forma.txtEstado.Text)
        Assert.Equal("", forma.txtReferenciaAduana.Text)
        Assert.Equal(Date.Today, CDate(forma.fechaInicio.Value))
        Assert.Equal(Date.Today.AddDays(15), forma.fechaFin.MaxDate)
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnGrabar.PerformClick())
        Assert.Contains("Documento creado con éxito, No olvide Firmar", Mensajes)
        ' NuevoDocumento gives the highest stored nid plus one and a code counting that day's
        ' documents plus one, so the copy differs from the original in both, e.g. the day's second
        ' request ends in -0002.
        Assert.NotEqual(nid, forma.gobjEJBDocumento.nid)
        Assert.NotEqual(Consultar(nid).codigo_de_documento, forma.txtCodigo.Text)
        Assert.Equal("AGUA PURIFICADA", Consultar(forma.gobjEJBDocumento.nid).documentoAduanaMultiple(0).aduanaMultipleAvitualla(0).descripcion)
    End Sub

    <Fact>
    Public Sub Imprimir()
        ' Printing is tested on an approved document; Renglones reads the viewer's parameters as
        ' "name|value" rows.
        Dim nid = CrearAprobada()
        Dim forma = Abrir("solicitante", nid, "Aprobado", "Imprimir")
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnImpresion.PerformClick())
        Dim visor = Application.OpenForms.OfType(Of FormaDeImpresion).Last().CrystalReportViewer1
        Dim parametros = Renglones(visor, "lstParametros")
        Assert.Contains("codigoDocumentos|" & Consultar(nid).codigo_de_documento, parametros)
        Assert.Contains("Buque|MSC VERACRUZ", parametros)
        Assert.Contains("idDocumento|*" & nid & "*", parametros)
        Assert.Contains(parametros, Function(p) p.StartsWith("ExpedienteFirma|Firma digital: "))
        Assert.Equal(1, CType(visor.Controls("grdRelacionAvituallamiento"), DataGridView).Rows.Count)
        Assert.Equal(1, CType(visor.Controls("grdRelacionVehiculos"), DataGridView).Rows.Count)
    End Sub

    <Fact>
    Public Sub Incidencias()
        Dim nid = CrearAprobada()
        Dim historial As New List(Of String)
        ' The handler keeps the history rows shown in the dialog and closes it, so the test can
        ' check them after the form opens.
        AlAbrirDialogo = Sub(dialogo)
                             historial = Renglones(dialogo, "lstIncidencias")
                             dialogo.Close()
                         End Sub
        Dim forma = Abrir("solicitante", nid, "Aprobado", "Incidencias")
        ' Registra appends each step oldest first, so the approval entry and the insert's
        ' "Documento creado" entry both appear.
        Assert.Contains(historial, Function(h) h.Contains("Aprobado"))
        historial.Clear()
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnIncidencias.PerformClick())
        Assert.Contains(historial, Function(h) h.Contains("Documento creado"))
    End Sub

    <Fact>
    Public Sub Autoasignar()
        Dim nid = CrearSolicitud()
        ' With no user given, AsignaDocumento assigns the caller; PAR_ValidaUsuario holds the user
        ' of the latest Abrir, first the supervisor and then "aduana".
        Abrir("supervisor", nid, "CREADO", "Autoasignar")
        Assert.Equal(PAR_ValidaUsuario.nidusuario, Consultar(nid).nidusuario_asignado)
        Dim forma = Abrir("aduana", nid, "CREADO")
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnAutoasignar.PerformClick())
        Assert.Equal(PAR_ValidaUsuario.nidusuario, Consultar(nid).nidusuario_asignado)
    End Sub

    ''' <summary>
    ''' Padre counts EjecutarConsulta calls, letting Cerrar check that closing the form notifies its
    ''' parent exactly once.
    ''' </summary>
    Public Class Padre
        Public Consultas As Integer
        Public Sub EjecutarConsulta()
            Consultas += 1
        End Sub
    End Class

    <Fact>
    Public Sub Cerrar()
        Dim padre As New Padre
        Dim forma = Abrir("solicitante")
        ' Init here is given the Padre as parent, so the close below can reach it.
        Ejecutar(Sub() forma.Init(enumEstadoDeDocumento.Nuevo, enumTipoDocumentoPlaneacion.AvituallamientoIndustrial, PAR_ValidaUsuario.rol, 0, padre, enumAccionesDeDocumento.NuevoDocumento))
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnCerrar.PerformClick())
        Assert.True(forma.IsDisposed)
        Assert.Equal(1, padre.Consultas)
    End Sub

    <Fact>
    Public Sub LlamadasPublicas()
        Dim forma = Abrir("solicitante")
        ' A period from today at 08:00 to two days later is expected to pass validaPeriodo.
        forma.fechaInicio.Value = Date.Today.AddHours(8)
        forma.fechaFin.Value = Date.Today.AddDays(2).AddHours(8)
        Assert.True(forma.validaPeriodo())
        ' CachedCrAvituallamiento.CreateReport must build a CrAvituallamiento report.
        Assert.IsType(Of CrAvituallamiento)(New CachedCrAvituallamiento().CreateReport())
    End Sub
End Class
