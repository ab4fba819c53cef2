' Fills the DocumentoAvituallamiento form from a stored document, lets the user pick a vessel and
' then its scheduled voyage and dock from catalog searches, and checks the operation period.
' obtenerDocumento fetches the document from the web service and keeps it in gobjEJBDocumento, and
' the incidents button later passes that same object to mostrarIncidencias. The vessel search
' fills txtNidBuque first, and then buscarViajesPorBuque uses that id. When the form closes, the
' parent is told to run its query again.
Imports MdlGeneralesEX.WSEDIV2ControlEJB
Imports Infragistics.Win.UltraWinEditors
Imports MdlGeneralesEX.mdlGenerales

Imports MdlGeneralesEX.Mod_valmelix
Imports MdlGeneralesEX

Partial Public Class DocumentoAvituallamiento
    Inherits MdlGeneralesEX.DefaultForm
    Implements MFB

    ''' <summary>
    ''' Reads everything from entry 0 of documentoAduanaMultiple. If that array is empty or missing,
    ''' the exception is caught below and the controls are left partly filled.
    ''' </summary>
    Public Sub obtenerDocumento(ByVal nid As Integer)
        Dim cifrado As New WSEDIV2ControlEJB.ClsCifrado
        Dim i As Integer
        Dim fila As Integer
        Try
            ' Str adds a leading space for non-negative numbers, for example Str(42) is " 42", so
            ' the encrypted text includes that space.
            cifrado.PCifrado = mdlGenerales.Encriptado(PAR_ControlMensajes.CifradoDocumentoPlaneacion, Str(nid))
            ' Copies the company and user ids into the shared PAR_ClsValidaUsuario, which the
            ' service call on the next line sends.
            PAR_ClsValidaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
            PAR_ClsValidaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
            gobjEJBDocumento = WS_WSEDIV2ControlEJB.DocumentoConsulta(nid, PAR_ClsValidaUsuario, cifrado)
            fechaInicio.Value = gobjEJBDocumento.documentoAduanaMultiple(0).finicioOperacion
            fechaFin.Value = gobjEJBDocumento.documentoAduanaMultiple(0).ffinOperacion
            txtCodigo.Text = gobjEJBDocumento.codigo_de_documento
            dtpFechaDeCreacion.Value = gobjEJBDocumento.fechacreacion
            txtEstado.Text = gobjEJBDocumento.descripcion_estado_documento
            txtEmisor.Text = gobjEJBDocumento.usuario_Solicitante.nombre & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Paterno & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Materno
            txtReferenciaAduana.Text = gobjEJBDocumento.documentoAduanaMultiple(0).referencia
            txtDescripcion.Text = gobjEJBDocumento.documentoAduanaMultiple(0).comentarios
            txtobservacionessupervisor.Text = gobjEJBDocumento.documentoAduanaMultiple(0).observacionessupervisor
            ' This overwrites the value set from referencia a few lines up, so the box ends up
            ' showing referenciaAduana.
            txtReferenciaAduana.Text = gobjEJBDocumento.documentoAduanaMultiple(0).referenciaAduana
            txtViaje.Text = gobjEJBDocumento.documentoAduanaMultiple(0).nidviaje
            txtNidBuque.Text = gobjEJBDocumento.documentoAduanaMultiple(0).nidbuque
            txtBuque.Text = gobjEJBDocumento.documentoAduanaMultiple(0).nombre_de_buque
            txtNidMuelle.Text = gobjEJBDocumento.documentoAduanaMultiple(0).nidmuelle
            txtMuelle.Text = gobjEJBDocumento.documentoAduanaMultiple(0).nombre_de_muelle
            cmbTipoMovimiento.Value = gobjEJBDocumento.documentoAduanaMultiple(0).tipoMovimiento_Nid
            ' Reading Length throws if aduanaMultipleAvitualla is Nothing, and the catch below
            ' handles it.
            i = gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla.Length
            ' Clears the table before refilling it, so loading a document again does not append
            ' duplicate rows.
            DS_Auxiliar1.Tables("RelacionAvituallamiento").Clear()
            For fila = 0 To i - 1

                DS_Auxiliar1.RelacionAvituallamiento.AddRelacionAvituallamientoRow(gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(fila).descripcion, gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(fila).cantidad, gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(fila).nidembalaje, gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(fila).costo_de_producto, gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleAvitualla(fila).tipo_de_embalaje)

            Next
            ' Marks the loaded rows as unchanged, so later change tracking only sees the user's
            ' edits.
            DS_Auxiliar1.AcceptChanges()
            RelacionEquipoBindingSource.DataSource = DS_Auxiliar1.RelacionHerramientas

            UcVehiculos1.AgregarVehiculos(gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleVehiculos)
            UcArchivos1.agregarArchivos(gobjEJBDocumento.relacion_Archivos)
        Catch ex As Exception
            ' Any failure is only shown to the user and is not rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses whichever document obtenerDocumento loaded last.
    ''' </summary>
    Private Sub BarraSuperior1_ApiIncidencias_Click() Handles BarraSuperior1.ApiIncidencias_Click
        Call MdlGeneralesEX.mdlGenerales.mostrarIncidencias(Me.gobjEJBDocumento)
    End Sub
    Private Sub buscarAgenteAduanal(ByVal pTipoManiobra As String)
        Dim resultado As Collection

        resultado = mdlGenerales.busquedaEnCatalogo("AGENTE_ADUANAL", "DS", "", "", "CATALOGOS", "", "", Nothing, True, Nothing)
    End Sub

    Private Sub btnBuscarDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbTipoMovimiento_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoMovimiento.SelectionChanged

    End Sub

    ''' <summary>
    ''' Asks the parent to run its query again, so its list picks up any changes; this is skipped
    ''' when there is no parent.
    ''' </summary>
    Private Sub DocumentoAvituallamiento_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If objParent IsNot Nothing Then
            ' Late bound through objParent, so a missing EjecutarConsulta member fails only at run time.
            objParent.EjecutarConsulta()
        End If
    End Sub

    Private Sub fechaInicio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechaInicio.ValueChanged

    End Sub

    ''' <summary>
    ''' The catalog returns a Collection indexed from 1: item 1 is the vessel id and item 2 its
    ''' name. A cancelled or empty search leaves the fields unchanged.
    ''' </summary>
    Private Sub btnBuscaBuque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaBuque.Click
        Dim resultado As Collection

        resultado = busquedaEnCatalogo("BUQUES", "DS", "", "", "CATALOGOS", "", "", Nothing, True, Nothing)

        If resultado IsNot Nothing Then
            If resultado.Count > 0 Then
                txtNidBuque.Text = resultado(1)
                txtBuque.Text = resultado(2)
                buscarViajesPorBuque()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searches the voyages scheduled for the vessel in txtNidBuque and for the user's shipping
    ''' line. Item 1 is the voyage, item 10 the dock name and item 11 the dock id. An empty result
    ''' shows a message, and Nothing returns silently.
    ''' </summary>
    Private Sub buscarViajesPorBuque()
        Dim resultado As Collection

        resultado = busquedaEnCatalogo("BUQUESPROGRAMADOSPORID", "WS", txtNidBuque.Text, PAR_DatosUsuario.sip_naviera, "CATALOGOS", "B", "", Nothing, True, Nothing)

        If IsNothing(resultado) = False Then
            If resultado.Count > 0 Then
                txtViaje.Text = resultado(1)
                txtMuelle.Text = resultado(10)
                txtNidMuelle.Text = resultado(11)
            Else : MsgBox("No existen viajes programados para este buque y pertenecientes a la naviera")
            End If
        Else : Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Controls are bound first, and then the document type is set.
    ''' </summary>
    Private Sub DocumentoAvituallamiento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EnlazarControles()
        gTipoDocumento = enumTipoDocumentoPlaneacion.AvituallamientoIndustrial
    End Sub

    ''' <summary>
    ''' Returns True only when the end falls between the start and two days after it, with both ends
    ''' included. For example, a start at day 0 10:00 gives a maximum of day 2 10:00, so an end at
    ''' day 2 10:00 passes and one minute later fails. An end before the start fails.
    ''' </summary>
    Public Function validaPeriodo() As Boolean
        Dim fechaMax As Date
        Dim fechaMin As Date
        Dim resultado As Boolean = False

        If fechaFin.Value >= fechaInicio.Value Then
            fechaMin = fechaInicio.Value
            fechaMax = DateAdd(DateInterval.Day, 2, fechaInicio.Value)

            If fechaFin.Value >= fechaMin And fechaFin.Value <= fechaMax Then
                resultado = True
            Else
                resultado = False
            End If
        Else : resultado = False
        End If

        Return resultado

    End Function
End Class
