' Drives a document form through its life cycle: creating, copying, saving, approving with a
' digital signature, rejecting and printing. All actions work on the shared document object
' gobjEJBDocumento and the shared state gEstadoDocumentoActual. After a state change,
' habilitarDeshabilitarCaptura and habilitaBotonesPorEstado are run again so that editable fields
' and toolbar buttons follow the new state. Printing fills DS_Auxiliar1 from the vehicle control
' and passes it, with form values as parameters, to a Crystal report shown in FormaDeImpresion.
' The toolbar events at the end route each button to one of these actions.
Imports MdlGeneralesEX
Imports MdlGeneralesEX.mdlGenerales
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports MdlGeneralesEX.Mod_mediport
Partial Public Class DocumentoAvituallamiento
    Inherits MdlGeneralesEX.DefaultForm
    Implements MdlGeneralesEX.MFB

    ''' <summary>
    ''' Header fields are copied only when blnInicializaBloqueEncabezado is True; an exception is
    ''' shown, and later controls are left as they were.
    ''' </summary>
    Private Sub mostrarDatos(Optional ByVal blnInicializaBloqueEncabezado As Boolean = True)

        ' Reused as a count for two different arrays: first the attached files, then the customs
        ' companies.
        Dim lngIndicerelacionArchivos As Integer = 0
        Dim intContador As Integer = 0

        Try

            'Generales
            If blnInicializaBloqueEncabezado Then
                txtCodigo.Text = gobjEJBDocumento.codigo_de_documento
                dtpFechaDeCreacion.Value = gobjEJBDocumento.fechacreacion
                txtEstado.Text = gobjEJBDocumento.estado_documento
            End If

            ' Description and subject are overwritten with the window caption every time data is
            ' shown, so any values loaded for these two fields are replaced on the object.
            gobjEJBDocumento.descripcion = Me.Text
            gobjEJBDocumento.asunto = Me.Text
            'Quien Envia

            txtEmisor.Text = gobjEJBDocumento.usuario_Solicitante.nombre & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Paterno & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Materno

            ' Indexing element 0 requires documentoAduanaMultiple to hold at least one entry; if
            ' it is Nothing or empty, this throws into the outer Catch and the text boxes below
            ' are not filled.
            txtReferenciaAduana.Text = gobjEJBDocumento.documentoAduanaMultiple(0).referencia

            txtReferenciaAduana.Text = gobjEJBDocumento.documentoAduanaMultiple(0).referenciaAduana

            ' A Nothing relacion_Archivos throws on .Length and is swallowed by this inner Catch,
            ' so it never reaches the outer message box.
            Try

                lngIndicerelacionArchivos = gobjEJBDocumento.relacion_Archivos.Length

                For intContador = 0 To lngIndicerelacionArchivos - 1

                Next
            Catch ex As Exception

            End Try

            '  Carga las Empresas
            Try
                ' The Nothing check avoids the most common failure; any other error, such as an
                ' empty documentoAduanaMultiple, is silently swallowed by the inner Catch.
                If gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleEmpresas IsNot Nothing Then
                    lngIndicerelacionArchivos = gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleEmpresas.Length

                    intContador = 0
                    For intContador = 0 To lngIndicerelacionArchivos - 1
                    Next
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Editability starts fully open for the grid and three text boxes, then is narrowed by
    ''' document state, the user's document role and the user's company.
    ''' </summary>
    Protected Sub habilitarDeshabilitarCaptura() Implements MdlGeneralesEX.MFB.habilitarDeshabilitarCaptura

        'Crear--> Aprobar
        gridRelacionEquipo.Enabled = True
        gridRelacionEquipo.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        txtReferenciaAduana.ReadOnly = False
        txtobservacionessupervisor.ReadOnly = False
        txtDescripcion.ReadOnly = False

        ' Or and And do not short-circuit, so tieneElRolUsuario is evaluated on every call. A
        ' CREADO document whose user holds the role enters this branch; without the role it falls
        ' to the read-only branch below, which also lists CREADO.
        If (gEstadoDocumentoActual = enumEstadoDeDocumento.Nuevo Or gEstadoDocumentoActual = enumEstadoDeDocumento.CREADO) And (tieneElRolUsuario(pTipoRolDocumento).Equals(PAR_ControlMensajes.RespuestaCorrecta)) Then

            'solo si existe captura por validar 
            If gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa Then
                habilitaDeshabilitaControles(Me, True)
                Call habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)

                ' After every control has been enabled, these two fields are disabled again by
                ' name, so the owning company cannot fill the customs reference or the supervisor
                ' observations.
                habilitaDeshabilitaControlesPorNombre(Me, False, "txtReferenciaAduana")
                habilitaDeshabilitaControlesPorNombre(Me, False, "txtobservacionessupervisor")

            Else

                ' Enabled with ReadOnly keeps the text visible and selectable while blocking
                ' edits, unlike Enabled = False.
                txtDescripcion.Enabled = True
                txtDescripcion.ReadOnly = True

                txtReferenciaAduana.Enabled = True
                txtReferenciaAduana.ReadOnly = True

                txtobservacionessupervisor.Enabled = True
                txtobservacionessupervisor.ReadOnly = True

                gridRelacionEquipo.Enabled = True
                gridRelacionEquipo.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
                ' Here role results are converted with CBool, whereas the outer condition compares
                ' them with PAR_ControlMensajes.RespuestaCorrecta. Role 11 reopens only the
                ' supervisor observations.
                If CBool(tieneElRolUsuario(11)) Then
                    txtobservacionessupervisor.Enabled = True
                    txtobservacionessupervisor.ReadOnly = False
                End If

                ' Role 4 reopens only the customs reference.
                If CBool(tieneElRolUsuario(4)) Then
                    txtReferenciaAduana.Enabled = True
                    txtReferenciaAduana.ReadOnly = False
                End If

                UcArchivos1.paraVisualizar()
                UcVehiculos1.paraVisualizar()

                ' Left and right navigation buttons are disabled for viewers from another company.
                BarraSuperior1.tlbarBtnIzq.Enabled = False
                BarraSuperior1.tlbarBtnDer.Enabled = False
            End If

        ElseIf (gEstadoDocumentoActual = enumEstadoDeDocumento.Firmado Or gEstadoDocumentoActual = enumEstadoDeDocumento.Aprobado Or _
            gEstadoDocumentoActual = enumEstadoDeDocumento.ArchivoRespuesta Or gEstadoDocumentoActual = enumEstadoDeDocumento.Cancelado Or _
             gEstadoDocumentoActual = enumEstadoDeDocumento.CREADO Or gEstadoDocumentoActual = enumEstadoDeDocumento.Rechazado Or _
              gEstadoDocumentoActual = enumEstadoDeDocumento.TerminadoExitoso) Then

            ' In these states every field and the grid are view-only, whatever the user's role.
            UcArchivos1.Enabled = True
            UcArchivos1.paraVisualizar()
            UcVehiculos1.paraVisualizar()

            txtDescripcion.Enabled = True
            txtDescripcion.ReadOnly = True

            txtReferenciaAduana.Enabled = True
            txtReferenciaAduana.ReadOnly = True

            txtobservacionessupervisor.Enabled = True
            txtobservacionessupervisor.ReadOnly = True

            gridRelacionEquipo.Enabled = True
            gridRelacionEquipo.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False

        ElseIf gEstadoDocumentoActual = enumEstadoDeDocumento.Rechazado And tieneElRolUsuario(pTipoRolDocumento).Equals(PAR_ControlMensajes.RespuestaCorrecta) Then

            UcArchivos1.paraVisualizar()
            UcVehiculos1.paraVisualizar()

            If gTipoDocumento = enumTipoDocumento.SALIDAUNE Or gTipoDocumento = enumTipoDocumento.ENTRADAUNE Or gTipoDocumento = enumTipoDocumento.SOLICITUDDEINGRESO Then

            End If

        End If

        ' These closing steps run after every branch: the print button is re-evaluated, and the
        ' header, voyage, ship and dock fields are always locked.
        Call habilitaImprimir()
        txtCodigo.Enabled = False
        txtEmisor.Enabled = False
        txtEstado.Enabled = False
        dtpFechaDeCreacion.Enabled = False
        txtViaje.ReadOnly = True
        txtBuque.ReadOnly = True
        txtMuelle.ReadOnly = True


    End Sub
    Public Sub habilitaImprimir()
        'Para le boton de imprimir
        Try

            ' The print button is changed only when the state is neither Nuevo nor CREADO and the
            ' user is the requester or the document finished successfully. Otherwise its previous
            ' Enabled value is left untouched.
            If (gEstadoDocumentoActual <> enumEstadoDeDocumento.Nuevo) And (gEstadoDocumentoActual <> enumEstadoDeDocumento.CREADO) Then
                If (pTipoRolDocumento = enumRolDocumento.Solicitante) Or (gEstadoDocumentoActual = enumEstadoDeDocumento.TerminadoExitoso) Then

                    ' Formatting to a date-only string and converting back drops the time of day,
                    ' so the comparison is by day. With fechaFin on the 10th, printing is allowed
                    ' on the 10th and refused on the 11th.
                    Dim tmpFechaActual As Date = Format(Date.Now, "yyyy-MM-dd")
                    Dim tmpFechaFin As Date = Format(fechaFin.Value, "yyyy-MM-dd")
                    If tmpFechaActual <= tmpFechaFin Then
                        BarraSuperior1.tlbarBtnImpresion.Enabled = True
                    Else
                        BarraSuperior1.tlbarBtnImpresion.Enabled = False
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al habilitar el boton de imprimir")
        End Try

    End Sub
    ''' <summary>
    ''' The shared document object is replaced before the permission check, so even a refused
    ''' creation discards the previously loaded document. EnlazarControles runs in both outcomes.
    ''' </summary>
    Public Sub Nuevo()


        'InicializaVariables
        gobjEJBDocumento = New WSEDIV2ControlEJB.ClsDocumento()
        Dim blnValidaCreacionDeEnvio As Boolean = True

        ' Creation is allowed only after validaPermisoDeCreacion approves the OPERADOR_MULTIPLE
        ' type. The new document takes the logged-in user's company, which the company check in
        ' habilitarDeshabilitarCaptura later compares against.
        If validaPermisoDeCreacion(enumTipoDocumento.OPERADOR_MULTIPLE) = True Then
            gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa
            habilitaDeshabilitaControles(Me, True)

            gEstadoDocumentoActual = enumEstadoDeDocumento.Nuevo
            limpiarControles(Me)

            txtEmisor.Text = PAR_ValidaUsuario.NUsuario
            txtEstado.Text = "Nuevo"
            txtCodigo.Text = "En Elaboración"

            ' Movement type defaults to the value 1 for every new document.
            cmbTipoMovimiento.Value = 1

            BarraSuperior1.tlbarBtnIzq.Visible = False
            BarraSuperior1.tlbarBtnDer.Visible = False

            ' With the state now Nuevo, habilitarDeshabilitarCaptura gives full capture only if
            ' the user holds pTipoRolDocumento. Otherwise it applies the read-only layout.
            habilitarDeshabilitarCaptura()
            Call habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)

            'Si es operador multiple
            If PAR_ValidaUsuario.patente.Equals("N/D") Then
            End If

            ' Start and end dates cannot be set earlier than the day the document is created.
            fechaInicio.MinDate = Date.Today
            fechaFin.MinDate = Date.Today

            blnValidaCreacionDeEnvio = True
        Else
            MsgBox("El Documento no debe ser creado por miembros de API")
            blnValidaCreacionDeEnvio = False
        End If

        EnlazarControles()


    End Sub
    ''' <summary>
    ''' Approval is a chain: data validation, self-assignment check, server update, digital
    ''' signature and flow change. Each step must return True; the first failure shows its own
    ''' message and the later steps are skipped. The local state becomes Aprobado only after all
    ''' five succeed.
    ''' </summary>
    Public Sub Aprobar()
        Dim msje As String = ""
        Me.Cursor = Cursors.WaitCursor

        Try
            If validaDatos() Then

                If validaAutoAsignacion(False) Then
                    If actualizacionDeDocumento() = True Then

                        If firmarDocumentoDigitalmente() = True Then
                            'EXITO
                            If ControlDeFlujos(PAR_ValidaUsuario.nidempresa, PAR_ValidaUsuario.nidusuario) = True Then
                                gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.Aprobado
                                txtEstado.Text = "Aprobado"
                                gEstadoDocumentoActual = enumEstadoDeDocumento.Aprobado

                                ' Everything is disabled first, then habilitarDeshabilitarCaptura
                                ' reopens what the Aprobado state allows, which is the view-only
                                ' layout.
                                habilitaDeshabilitaControles(Me, False)
                                habilitarDeshabilitarCaptura()

                                Call habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)


                            Else
                                MsgBox("Problema con el Cambio de Flujo")
                            End If
                        Else
                            MsgBox("Error al firmar digitalmente el documento")
                        End If

                    Else
                        MsgBox("Error en la Actualización Antes del Firmado")
                    End If
                Else
                    MsgBox("El documento esta siendo operado por otro usuario")
                End If

            Else
                MsgBox("El documento debe estar completo en su información, debe llenar todos los campos" & msje)
            End If

            ' Reached on every path without an exception, including failed steps, so the cursor is
            ' restored and the buttons reflect whatever state resulted. The Catch only restores
            ' the cursor.
            Me.Cursor = Cursors.Default
            Call habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)

        Catch exc As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(exc.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub
    Private Sub Guardar()
        Dim msje As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            If validaDatos() Then
                ' Nuevo documents are created on the server, while CREADO or Cancelado documents
                ' are updated. Both successes leave the state at CREADO and set gblnHuboCambios.
                ' Any other state saves nothing.
                If (gEstadoDocumentoActual = enumEstadoDeDocumento.Nuevo) Then

                    If CrearDocumento() = True Then
                        gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.CREADO
                        gEstadoDocumentoActual = enumEstadoDeDocumento.CREADO
                        MsgBox("Documento creado con éxito, No olvide Firmar")
                        gblnHuboCambios = True
                    Else
                        ' A failed creation marks the object Inactivo but leaves
                        ' gEstadoDocumentoActual at Nuevo, so the next save attempts creation
                        ' again.
                        gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.Inactivo
                        MsgBox("Problemas al Crear el Documento")
                    End If

                ElseIf (gEstadoDocumentoActual = enumEstadoDeDocumento.CREADO) Or (gEstadoDocumentoActual = enumEstadoDeDocumento.Cancelado) Then
                    ' A failed update shows no message here; the state is simply left unchanged.
                    If actualizacionDeDocumento() = True Then

                        gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.CREADO
                        gEstadoDocumentoActual = enumEstadoDeDocumento.CREADO
                        gblnHuboCambios = True
                        MsgBox("Documento actualizado, No olvide Firmar")
                    End If
                End If
                ' Runs after every validated save attempt, successful or not, reloading the
                ' document by its nid.
                obtenerDocumento(gobjEJBDocumento.nid)
                Call habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
            Else
                MsgBox("Debe llenar todos los campos " & msje)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try

    End Sub
    ''' <summary>
    ''' The current document is shown again and then turned into a new one. gobjEJBDocumento is not
    ''' replaced here, unlike in Nuevo, so its loaded contents stay behind the form with state
    ''' Nuevo.
    ''' </summary>
    Public Sub Copiar()

        Try
            EnlazarControles()
            mostrarDatos()

            Dim blnValidaCreacionDeEnvio As Boolean = True
            If validaPermisoDeCreacion(enumTipoDocumento.OPERADOR_MULTIPLE) = True Then

                gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa
                habilitaDeshabilitaControles(Me, True)

                gEstadoDocumentoActual = enumEstadoDeDocumento.Nuevo

                txtEmisor.Text = PAR_ValidaUsuario.NUsuario
                txtEstado.Text = "Nuevo"
                txtCodigo.Text = "En Elaboración"

                BarraSuperior1.tlbarBtnIzq.Visible = False
                BarraSuperior1.tlbarBtnDer.Visible = False

                ' The role is forced to Solicitante, so the copying user is treated as the
                ' requester when capture and buttons are set up.
                pTipoRolDocumento = enumRolDocumento.Solicitante
                habilitarDeshabilitarCaptura()
                Call habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)

                'Si es operador multiple
                If PAR_ValidaUsuario.patente.Equals("N/D") Then

                End If

                'Aqui se inicializa la fecha

                fechaInicio.Value = Date.Today
                ' Both dates restart at today, and the end date may be at most 15 days ahead. For
                ' example, copying on the 1st allows an end date up to the 16th.
                fechaFin.Value = Date.Today

                fechaInicio.MinDate = Date.Today
                fechaFin.MinDate = Date.Today
                fechaFin.MaxDate = DateAdd(DateInterval.Day, 15, Date.Today)
                ' The customs reference and supervisor observations are not carried over to the
                ' copy.
                txtReferenciaAduana.Clear()
                txtobservacionessupervisor.Clear()

                blnValidaCreacionDeEnvio = True
            Else
                MsgBox("El Documento no debe ser creado por miembros de API")
                blnValidaCreacionDeEnvio = False
            End If

        Catch e As Exception
            MessageBox.Show("COMUNICAR MENSAJE A ADMINISTRADOR:" & e.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try
    End Sub
    ''' <summary>
    ''' Builds the Crystal report in this order: page setup, barcode data, main data source, vehicle
    ''' subreport table, then parameters, and finally shows the viewer. Any failure in these steps
    ''' shows one generic message and the report is not displayed.
    ''' </summary>
    Public Sub imprimirDocumento()
        Try

            '******************************
            'Pasarle los parametros a Crystal
            '******************************
            Dim rptDoc As New FormaDeImpresion

            Dim crDoc As New CrAvituallamiento

            Dim Marca As String
            Dim Serie As String
            Dim Modelo As String
            Dim Placa As String
            Dim Toneladas As Integer

            crDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLetter
            crDoc.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
            ' Set to the application's startup folder before generarCodigoBarras fills
            ' DS_Auxiliar1.
            PAR_DIRECTORIOROOT = Application.StartupPath
            generarCodigoBarras(DS_Auxiliar1)

            crDoc.SetDataSource(DS_Auxiliar1)
            Dim cont1 As Integer
            'vehiculos
            ' Emptied first, so a second print of the same form does not list the vehicles twice.
            DS_Auxiliar1.RelacionVehiculos.Clear()
            ' One row is added per vehicle, from index 0 to Cuantos - 1. With zero vehicles the
            ' loop is skipped and the subreport is empty.
            For cont1 = 0 To UcVehiculos1.Cuantos - 1

                Placa = UcVehiculos1.Placa(cont1)
                Marca = UcVehiculos1.Marca(cont1)
                Modelo = UcVehiculos1.Modelo(cont1)
                Serie = UcVehiculos1.Serie(cont1)
                Toneladas = UcVehiculos1.toneladas(cont1)
                DS_Auxiliar1.RelacionVehiculos.AddRelacionVehiculosRow(Placa, Marca, Modelo, Serie, Toneladas)
            Next
            ' Marks the rows just added as unchanged in the dataset.
            DS_Auxiliar1.AcceptChanges()

            RelacionVehiculosBindingSource.DataSource = DS_Auxiliar1.RelacionVehiculos
            ' The vehicle table feeds the report's first subreport; the main report was already
            ' bound to the whole dataset above.
            crDoc.Subreports(0).SetDataSource(DS_Auxiliar1.Tables("RelacionVehiculos"))

            crDoc.SetParameterValue("RecintoFiscalizado", gobjEJBDocumento.empresa_Solicitante.razon_Social)
            crDoc.SetParameterValue("FechaDeSolicitud", dtpFechaDeCreacion.Value.ToString)
            crDoc.SetParameterValue("ExpedienteFirma", firmaReportes())

            crDoc.SetParameterValue("codigoDocumentos", gobjEJBDocumento.codigo_de_documento)
            crDoc.SetParameterValue("tipoTramite", cmbTipoMovimiento.Text.ToUpper())
            crDoc.SetParameterValue("fechaInicio", fechaInicio.Value)
            crDoc.SetParameterValue("fechaFin", fechaFin.Value)
            crDoc.SetParameterValue("Viaje", txtViaje.Text)
            crDoc.SetParameterValue("Buque", txtBuque.Text)
            crDoc.SetParameterValue("Muelle", txtMuelle.Text)

            ' The document number is wrapped in asterisks, so nid 123 is passed as *123*.
            crDoc.SetParameterValue("idDocumento", "*" & gobjEJBDocumento.nid & "*")

            crDoc.SetParameterValue("comentario1", txtDescripcion.Text)
            crDoc.SetParameterValue("comentario2", txtReferenciaAduana.Text)
            crDoc.SetParameterValue("comentario3", txtobservacionessupervisor.Text)

            rptDoc.CrystalReportViewer1.ReportSource = crDoc
            rptDoc.Show()

        Catch ex As Exception
            MsgBox("Problemas en la información de Impresión, Comunique a la API para verificar")

        End Try

    End Sub
    ''' <summary>
    ''' The document is updated on the server before RechazarDocumento runs. The capture setup and
    ''' status text are refreshed only if the state is Nuevo afterwards. There is no Try, so
    ''' exceptions from these calls reach the caller.
    ''' </summary>
    Public Sub Rechazar()

        If actualizacionDeDocumento() = True Then
            RechazarDocumento()
            If gEstadoDocumentoActual = enumEstadoDeDocumento.Nuevo Then
                habilitarDeshabilitarCaptura()
                Call habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
                txtEstado.Text = "Rechazado"
            End If
        Else
            MessageBox.Show("Error el documento no puede ser actualizado")

        End If

        ' Runs whether or not the update succeeded, so the buttons always match the final state.
        Call habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)


    End Sub
    'Configuracion de la Bara de Botones Superior
    Private Sub BarraSuperior1_ApiAprobar_Click() Handles BarraSuperior1.ApiAprobar_Click
        Aprobar()
    End Sub

    Private Sub BarraSuperior1_ApiAutoasignar_Click() Handles BarraSuperior1.ApiAutoasignar_Click
        ' Self-assignment is requested with two empty strings as arguments.
        Call Autoasignar("", "")
    End Sub

    Private Sub BarraSuperior1_ApiCerrar_Click() Handles BarraSuperior1.ApiCerrar_Click
        Salir()

    End Sub

    Private Sub BarraSuperior1_ApiCopiarDocumento_Click() Handles BarraSuperior1.ApiCopiarDocumento_Click
        Copiar()
    End Sub

    Private Sub BarraSuperior1_ApiDer_Click() Handles BarraSuperior1.ApiDer_Click
    End Sub

    Private Sub BarraSuperior1_ApiDesHacer_Click() Handles BarraSuperior1.ApiDesHacer_Click
    End Sub

    ''' <summary>
    ''' Guardar decides between create and update from gEstadoDocumentoActual.
    ''' </summary>
    Private Sub BarraSuperior1_ApiGrabar_Click() Handles BarraSuperior1.ApiGrabar_Click
        Guardar()
    End Sub

    ''' <summary>
    ''' The print button is only enabled by habilitaImprimir, so printing is available under its
    ''' state, role and end-date rules.
    ''' </summary>
    Private Sub BarraSuperior1_ApiImpresion_Click() Handles BarraSuperior1.ApiImpresion_Click
        imprimirDocumento()
    End Sub
End Class
