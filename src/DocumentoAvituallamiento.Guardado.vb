' Holds the save side of the supply document form: toolbar handlers, field checks, and the code
' that copies the form into the shared gobjEJBDocumento and sends it to the WSEDIV2ControlEJB
' service. ValidaCampos marks bad controls on errorProviderForm, and validaDatos turns its count
' into a Boolean. CrearDocumento builds a new documentoAduanaMultiple(0) and sends it with action
' "I". actualizacionDeDocumento refills that same element and sends it with "U", so an update
' depends on element 0 already existing. Both calls carry the user's company and user ids plus the
' encrypted document nid, then store the attached files. EnlazarControles loads the packaging and
' unit catalogs that the grid and combo boxes bind to.
Imports MdlGeneralesEX
Imports MdlGeneralesEX.mdlGenerales
Imports MdlGeneralesEX.Mod_valmelix
Imports MdlGeneralesEX.WSEDIV2ControlEJB

Partial Public Class DocumentoAvituallamiento
    Inherits MdlGeneralesEX.DefaultForm
    Implements MdlGeneralesEX.MFB


    Private Sub BarraSuperior1_ApiIzq_Click() Handles BarraSuperior1.ApiIzq_Click

    End Sub

    ''' <summary>
    ''' The toolbar reject button forwards straight to Rechazar, with no check in this handler.
    ''' </summary>
    Private Sub BarraSuperior1_ApiRechazar_Click() Handles BarraSuperior1.ApiRechazar_Click
        Me.Rechazar()
    End Sub

    Private Sub BarraSuperior1_ApiNuevo_Click() Handles BarraSuperior1.ApiNuevo_Click
        Me.Nuevo()
    End Sub

    ''' <summary>
    ''' Returns 1 if any check fails and 0 if all pass. The checks do not stop at the first failure,
    ''' so several controls can be marked in one pass. On the grid, the first empty cell stops the
    ''' row loop, so only one grid message shows at a time.
    ''' </summary>
    Private Function ValidaCampos() As Integer Implements MFB.ValidaCampos
        Dim cuantos As Integer = 0
        ' A reversed range gives a negative TimeSpan, which never trips the next check, so this
        ' test is the only one that flags it.
        If Me.fechaFin.Value < Me.fechaInicio.Value Then
            Me.errorProviderForm.SetError(Me.fechaFin, "Fecha Incorrecta")
            cuantos = 1
        End If
        ' Only whole days count. A start at 08:00 and an end at 09:00 two days later gives 2 days
        ' 1 hour, so Days is 2 and the range passes. An end three days later gives 3 and fails.
        ' Both date messages use fechaFin, and ErrorProvider keeps only the last text set on a
        ' control.
        If CType(Me.fechaFin.Value - Me.fechaInicio.Value, System.TimeSpan).Days > 2 Then
            Me.errorProviderForm.SetError(Me.fechaFin, "Solo puede solicitar permisos por máximo 2 días")
            cuantos = 1
        End If
        If Me.cmbTipoMovimiento.Text.Trim.Length = 0 Then
            Me.errorProviderForm.SetError(Me.cmbTipoMovimiento, "Debe Seleccionar un tramite")
            cuantos = 1
        End If
        If Me.txtBuque.Text.Trim.Length = 0 Then
            Me.errorProviderForm.SetError(Me.txtBuque, "Debe seleccionar un buque")
            cuantos = 1
        End If
        If Me.txtMuelle.Text.Trim.Length = 0 Then
            Me.errorProviderForm.SetError(Me.txtMuelle, "Debe capturar un muelle")
            cuantos = 1
        End If
        ' Checks rows in order and fields left to right within each row. Every grid message is
        ' attached to the grid itself, not to the cell.
        For i As Integer = 0 To Me.gridRelacionEquipo.Rows.Count - 1
            If Me.gridRelacionEquipo.Rows(i).Cells("Descripcion").Value.ToString.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(Me.gridRelacionEquipo, "Faltan datos en el campo: Descripcion")
                cuantos = 1
                Exit For
            End If
            If Me.gridRelacionEquipo.Rows(i).Cells("Cantidad").Value.ToString.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(Me.gridRelacionEquipo, "Faltan datos en el campo: Cantidad")
                cuantos = 1
                Exit For
            End If
            If Me.gridRelacionEquipo.Rows(i).Cells("Embalaje").Value.ToString.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(Me.gridRelacionEquipo, "Faltan datos en el campo: Embalaje")
                cuantos = 1
                Exit For
            End If
            If Me.gridRelacionEquipo.Rows(i).Cells("Costo").Value.ToString.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(Me.gridRelacionEquipo, "Faltan datos en el campo: Costo")
                cuantos = 1
                Exit For
            End If
        Next
        Return cuantos
    End Function

    ''' <summary>
    ''' Clears the messages from any earlier attempt before checking again, so stale markers don't
    ''' stay on controls that are now valid.
    ''' </summary>
    Private Function validaDatos() As Boolean
        Dim validacionDeCampos As Integer
        validaDatos = False
        validacionDeCampos = 0
        mdlGenerales.limpiarMensajeroDeError(Me, Me.errorProviderForm)
        Me.errorProviderForm.Clear()


        validacionDeCampos = ValidaCampos()


        If validacionDeCampos = 0 Then
            validaDatos = True
        Else
            validaDatos = False
        End If
    End Function

    ''' <summary>
    ''' Overwrites the fields of the existing documentoAduanaMultiple(0) from the form and sends it
    ''' as an update. The return value is the service's reply string converted to Boolean. Any
    ''' exception in the outer block, including a failed conversion or a failed reload, makes the
    ''' result False.
    ''' </summary>
    Private Function actualizacionDeDocumento() As Boolean Implements MFB.actualizacionDeDocumento
        Dim i As Integer
        Dim numeroDeFilas As Integer
        Try
            ' Keeps the detail record tied to the header nid, so the service can match the update
            ' to the document created earlier.
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).niddocumento = Me.gobjEJBDocumento.nid
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).nidempresadestino = 9
            ''fechas 
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).finicioOperacion = Format(Me.fechaInicio.Value, "yyyy-MM-dd HH:mm:ss")
            ' Dates are sent as text in the "yyyy-MM-dd HH:mm:ss" format. HH is the 24-hour clock,
            ' so 2 PM is written as 14.
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).ffinOperacion = Format(Me.fechaFin.Value, "yyyy-MM-dd HH:mm:ss")

            Me.gobjEJBDocumento.documentoAduanaMultiple(0).comentarios = Me.txtDescripcion.Text
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).referenciaAduana = Me.txtReferenciaAduana.Text
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).observacionessupervisor = Me.txtobservacionessupervisor.Text
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).tipomovimiento = Me.cmbTipoMovimiento.Value
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).niddocumentoEntrada = 0
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).nidviaje = Me.txtViaje.Text
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).nombre_de_buque = Me.txtBuque.Text
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).nidbuque = Me.txtNidBuque.Text
            ' The muelle id is replaced only when the text is neither "0" nor blank; otherwise the
            ' earlier value on the object stays. Because And does not short-circuit, both tests
            ' always run.
            If Not Me.txtNidMuelle.Text.Equals("0") And Not txtNidMuelle.Text.Trim.Equals("") Then
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).nidmuelle = Me.txtNidMuelle.Text
            End If
            Me.gobjEJBDocumento.documentoAduanaMultiple(0).nombre_de_muelle = Me.txtMuelle.Text
            ''grid vehiculos 

            ReDim Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(Me.UcVehiculos1.Cuantos - 1)
            ' The ReDim above uses Cuantos - 1 as the upper bound, so zero vehicles gives an empty
            ' array. Because it has no Preserve, every save rebuilds the vehicle list from the
            ' control rather than merging it.
            If Me.UcVehiculos1.Cuantos > 0 Then
                i = 0
                For i = 0 To Me.UcVehiculos1.Cuantos - 1
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(i) = New ClsAduanaMultipleVehiculos
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(i).placa_de_Vehiculo = Me.UcVehiculos1.Placa(i)
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(i).marca_de_Vehiculo = Me.UcVehiculos1.Marca(i)
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(i).modelo_de_Vehiculo = Me.UcVehiculos1.Modelo(i)
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(i).vehiculos_de_cargaPesada = Me.UcVehiculos1.toneladas(i)
                Next i
            End If

            ''grid de avituallamiento

            numeroDeFilas = Me.gridRelacionEquipo.Rows.Count
            ' Like the vehicle list, the supply lines are rebuilt from the grid on each save, one
            ' element per grid row. An empty grid gives an empty array.
            ReDim Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(numeroDeFilas - 1)
            For i1 As Integer = 0 To numeroDeFilas - 1
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(i1) = New ClsAduanaMultipleAvitualla
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(i1).descripcion = Me.gridRelacionEquipo.Rows(i1).Cells("Descripcion").Value.ToString
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(i1).cantidad = Me.gridRelacionEquipo.Rows(i1).Cells("Cantidad").Value.ToString
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(i1).nidembalaje = Me.gridRelacionEquipo.Rows(i1).Cells("Embalaje").Value.ToString
                ' The same Embalaje cell feeds two fields: its Value goes into the id field above,
                ' and its displayed Text goes into the name field here.
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(i1).tipo_de_embalaje = Me.gridRelacionEquipo.Rows(i1).Cells("Embalaje").Text
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(i1).costo_de_producto = Me.gridRelacionEquipo.Rows(i1).Cells("Costo").Value.ToString
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(i1).nidviaje = Me.txtViaje.Text
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(i1).nombre_de_buque = Me.txtBuque.Text
            Next

            ''envio de mensaje 
            Dim validaUsuario As New ClsValidaUsuario
            Dim respuestaWLS As String = ""
            Dim cifrado As New ClsCifrado
            Dim documento2Texto As String = ""
            Try
                ' Credentials are copied from the logged-in user's globals into a new object sent
                ' with this call.
                validaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
                validaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
                If Not validaUsuario Is Nothing Then
                    Try
                        documento2Texto = gobjEJBDocumento.nid
                        ' The service receives the document nid encrypted with the key in
                        ' PAR_ControlMensajes.CifradoDocumento, alongside the document itself.
                        cifrado.PCifrado = mdlGenerales.Encriptado(PAR_ControlMensajes.CifradoDocumento, documento2Texto)
                        respuestaWLS = WS_WSEDIV2ControlEJB.AduanaMultipleDocumento(gobjEJBDocumento.documentoAduanaMultiple(0), "U", validaUsuario, cifrado)
                        ' Attachments are stored only when the shared PAR_ClsValidaUsuario company
                        ' matches the document's company. CrearDocumento sets both from
                        ' PAR_ValidaUsuario, so a document created in this session passes this
                        ' test.
                        If PAR_ClsValidaUsuario.nidempresa.Equals(Me.gobjEJBDocumento.nidempresa) Then
                            If UcArchivos1.Cuantos > 0 Then
                                i = 0
                                For i = 0 To UcArchivos1.Cuantos - 1
                                    almacenarArchivo(UcArchivos1.Descripcion(i), "N", UcArchivos1.Descripcion(i))
                                Next
                            End If
                        End If
                    Catch exE9 As Exception
                        ' A failure here shows a message and does not rethrow, so control still
                        ' reaches the reload below and respuestaWLS stays empty.
                        MsgBox("Error en actualizacion de documento, verifique su conecxión de internet" & vbCrLf & "Código:clDocumento(2)")
                    End Try
                Else
                    MsgBox("Credenciales de validación de acceso no se pueden crear para enviar actualizacion" & vbCrLf & "Código:clDocumento(2)")
                End If
            Catch exE7 As Exception
                MsgBox("Error en conversion de objetos" & vbCrLf & "Código:clDocumento(2)")
            End Try
            ''envio de mensaje. 
            habilitarDeshabilitarCaptura()
            ' Whether the send worked or not, the capture state is reset and the document is
            ' reloaded by nid, so the form ends up showing whatever the server holds.
            obtenerDocumento(gobjEJBDocumento.nid)
            actualizacionDeDocumento = respuestaWLS
        Catch ex As Exception
            actualizacionDeDocumento = False
        End Try
    End Function

    Private Function ArchivosActualizaLista() As Boolean

    End Function

    ''' <summary>
    ''' Treats a document as existing only when the header nid is not the empty string.
    ''' CrearDocumento uses the same test after code assignment.
    ''' </summary>
    Private Function validaExistenciaDeDocumento() As Boolean
        validaExistenciaDeDocumento = True
        If gobjEJBDocumento.nid = "" Then
            validaExistenciaDeDocumento = False
        End If
    End Function

    ''' <summary>
    ''' Fills the header, gets a code and assignment from the base form, and only then builds and
    ''' inserts the detail. It returns True once the insert call and file storing finish without an
    ''' exception. The reply text is not inspected, and any exception returns False.
    ''' </summary>
    Private Function CrearDocumento() As Boolean
        Dim resultado As Boolean
        Dim numeroDeFilas As Integer
        Dim Ocontador As Integer
        CrearDocumento = False
        Ocontador = 0
        ' The three type counters go back to zero at the start of every creation attempt, even if
        ' it fails later.
        Me.tipoEquipo = 0
        Me.tipoMaterial = 0
        Me.tipoHerramienta = 0
        Try
            gobjEJBDocumento.tipodocumento = gTipoDocumento
            gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa
            gobjEJBDocumento.nidusuario = PAR_ValidaUsuario.nidusuario
            gobjEJBDocumento.fechacreacion = Format(Me.dtpFechaDeCreacion.Value, "yyyy-MM-dd HH:mm:ss")

            ' After obtenerCodigoDeDocumento and Autoasignar, the check below uses
            ' gobjEJBDocumento.nid to decide whether a document actually exists to fill in.
            MyBase.obtenerCodigoDeDocumento("9")

            Autoasignar(PAR_ValidaUsuario.nidempresa, PAR_ValidaUsuario.nidusuario)
            If gobjEJBDocumento.nid <> "" Then

                ' This is the shown place where element 0 is allocated. actualizacionDeDocumento
                ' writes into it without creating it.
                ReDim Me.gobjEJBDocumento.documentoAduanaMultiple(0)
                Me.gobjEJBDocumento.documentoAduanaMultiple(0) = New ClsAduanaMultiple
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).niddocumento = Me.gobjEJBDocumento.nid
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).nidempresadestino = 9
                ''fechas 
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).finicioOperacion = Format(Me.fechaInicio.Value, "yyyy-MM-dd HH:mm:ss")
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).ffinOperacion = Format(Me.fechaFin.Value, "yyyy-MM-dd HH:mm:ss")

                Me.gobjEJBDocumento.documentoAduanaMultiple(0).comentarios = Me.txtDescripcion.Text
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).referenciaAduana = Me.txtReferenciaAduana.Text
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).observacionessupervisor = Me.txtobservacionessupervisor.Text
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).tipomovimiento = Me.cmbTipoMovimiento.Value



                Me.gobjEJBDocumento.documentoAduanaMultiple(0).nidviaje = Me.txtViaje.Text
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).nombre_de_buque = Me.txtBuque.Text
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).nidbuque = Me.txtNidBuque.Text
                ' Unlike the update path, only "0" is filtered out here, so a blank muelle id text
                ' is still assigned.
                If Not Me.txtNidMuelle.Text.Equals("0") Then
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).nidmuelle = Me.txtNidMuelle.Text
                End If
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).nombre_de_muelle = Me.txtMuelle.Text
                Me.gobjEJBDocumento.documentoAduanaMultiple(0).niddocumentoEntrada = 0

                ''grid vehiculos 

                ReDim Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(Me.UcVehiculos1.Cuantos - 1)
                If Me.UcVehiculos1.Cuantos > 0 Then
                    Ocontador = 0
                    For Ocontador = 0 To Me.UcVehiculos1.Cuantos - 1
                        Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(Ocontador) = New ClsAduanaMultipleVehiculos
                        Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(Ocontador).placa_de_Vehiculo = Me.UcVehiculos1.Placa(Ocontador)
                        Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(Ocontador).marca_de_Vehiculo = Me.UcVehiculos1.Marca(Ocontador)
                        Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(Ocontador).modelo_de_Vehiculo = Me.UcVehiculos1.Modelo(Ocontador)
                        Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos(Ocontador).vehiculos_de_cargaPesada = Me.UcVehiculos1.toneladas(Ocontador)
                    Next Ocontador
                End If

                ''grid de avituallamiento

                numeroDeFilas = Me.gridRelacionEquipo.Rows.Count
                ReDim Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(numeroDeFilas - 1)
                For I As Integer = 0 To numeroDeFilas - 1
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(I) = New ClsAduanaMultipleAvitualla
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(I).descripcion = Me.gridRelacionEquipo.Rows(I).Cells("Descripcion").Value.ToString
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(I).cantidad = Me.gridRelacionEquipo.Rows(I).Cells("Cantidad").Value.ToString
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(I).nidembalaje = Me.gridRelacionEquipo.Rows(I).Cells("Embalaje").Value.ToString
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(I).tipo_de_embalaje = Me.gridRelacionEquipo.Rows(I).Cells("Embalaje").Text
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(I).costo_de_producto = Me.gridRelacionEquipo.Rows(I).Cells("Costo").Value.ToString
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(I).nidviaje = Me.txtViaje.Text
                    Me.gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(I).nombre_de_buque = Me.txtBuque.Text
                Next


                ' Shows the state and code that were set on the header during code assignment,
                ' before the insert call.
                Me.txtEstado.Text = gobjEJBDocumento.estado_documento
                Me.txtCodigo.Text = gobjEJBDocumento.codigo_de_documento
                Dim cifrado As New ClsCifrado
                Dim documento2Texto As String = ""
                Dim respuestaWLS As String = ""
                Dim validaUsuario As New ClsValidaUsuario
                validaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
                validaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
                documento2Texto = gobjEJBDocumento.nid
                cifrado.PCifrado = mdlGenerales.Encriptado(PAR_ControlMensajes.CifradoDocumento, documento2Texto)
                ' The shared PAR_ClsValidaUsuario, not the local validaUsuario, is the object sent
                ' below. Setting it here also sets the company that the attachment check in
                ' actualizacionDeDocumento compares against.
                PAR_ClsValidaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
                PAR_ClsValidaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
                ' Action "I" marks an insert; the update path sends "U" with the same document and
                ' encryption layout.
                respuestaWLS = WS_WSEDIV2ControlEJB.AduanaMultipleDocumento(gobjEJBDocumento.documentoAduanaMultiple(0), "I", PAR_ClsValidaUsuario, cifrado)
                ''archivos adjuntos  
                If UcArchivos1.Cuantos > 0 Then
                    Ocontador = 0
                    For Ocontador = 0 To UcArchivos1.Cuantos - 1
                        ' The description is passed as both the first and third argument, with "N"
                        ' between them, the same as in the update path.
                        almacenarArchivo(UcArchivos1.Descripcion(Ocontador), "N", UcArchivos1.Descripcion(Ocontador))
                    Next
                End If
                ArchivosActualizaLista()
                CrearDocumento = True
            Else
                ' With no nid there is nothing to send, so the current document state is reset to
                ' Ninguno and no service call is made.
                gEstadoDocumentoActual = enumEstadoDeDocumento.Ninguno
                CrearDocumento = False
            End If
            resultado = CrearDocumento
        Catch ex As Exception
            resultado = False
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Both catalogs are read into the one DS_Auxiliar1 dataset, each becoming its own table. Each
    ''' binding's DataMember is set after its file is read, so the named table exists when the combo
    ''' binds.
    ''' </summary>
    Private Sub EnlazarControles() Implements MFB.EnlazarControles
        ' The path is relative to the application's startup folder, so the catalogos folder must
        ' sit beside the executable.
        Me.DS_Auxiliar1.ReadXml(Application.StartupPath & "\catalogos\embalajes.xml")
        ' ResetBindings(False) refreshes the bound list without signalling a schema change, before
        ' the binding is pointed at the EMBALAJES table.
        EMBALAJESBindingSource.ResetBindings(False)
        EMBALAJESBindingSource.DataMember = "EMBALAJES"
        Me.cmbEmbalaje.DataBind()

        Me.DS_Auxiliar1.ReadXml(Application.StartupPath & "\catalogos\tipo_unidades.xml")

        ' The same refresh and rebind is repeated for TIPO_UNIDADES, which feeds cmbUnidades.
        UNIDADESBinding.ResetBindings(False)
        Me.UNIDADESBinding.DataMember = "TIPO_UNIDADES"
        Me.cmbUnidades.DataBind()


    End Sub

End Class
