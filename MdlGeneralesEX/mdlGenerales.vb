Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports Infragistics.Win.UltraWinGrid
Imports MdlGeneralesEX.WSEDIV2ControlEJB

''' <summary>Enumeraciones y rutinas generales de los formularios de documento.</summary>
Public Module mdlGenerales

    ' Los números son los que guarda el servicio.
    Public Enum enumEstadoDeDocumento
        Ninguno = 0
        Nuevo = 1
        CREADO = 2
        Firmado = 3
        Aprobado = 4
        ArchivoRespuesta = 5
        Cancelado = 6
        Rechazado = 7
        TerminadoExitoso = 8
        Inactivo = 9
    End Enum

    Public Enum enumTipoDocumento
        SALIDAUNE = 1
        ENTRADAUNE = 2
        SOLICITUDDEINGRESO = 3
        OPERADOR_MULTIPLE = 4
    End Enum

    Public Enum enumTipoDocumentoPlaneacion
        AvituallamientoIndustrial = 20
    End Enum

    Public Enum enumRolesUsuario
        Solicitante = 1
    End Enum

    Public Enum enumRolDocumento
        Solicitante = 1
    End Enum

    Public Enum enumAccionesDeDocumento
        Aprobar
        Autoasignar
        Copiar
        Guardar
        Imprimir
        Incidencias
        NuevoDocumento
        Rechazar
        Reporte
        Ninguno
    End Enum

    ''' <summary>Vacía textos, combos, vehículos y archivos (las fechas quedan como están).</summary>
    Public Sub limpiarControles(ByVal contenedor As Control)
        For Each c As Control In contenedor.Controls
            If TypeOf c Is TextBoxBase Then
                CType(c, TextBoxBase).Clear()
            ElseIf TypeOf c Is ComboBox Then
                CType(c, ComboBox).SelectedIndex = -1
            ElseIf TypeOf c Is ucVehiculos Then
                CType(c, ucVehiculos).AgregarVehiculos(Nothing)
            ElseIf TypeOf c Is ucArchivos Then
                CType(c, ucArchivos).agregarArchivos(Nothing)
            ElseIf TypeOf c Is UltraGrid Then
                ' Las filas de la rejilla están en su tabla del DataSet: se vacía la tabla.
                With CType(c, UltraGrid)
                    CType(.DataSource, DataSet).Tables(.DataMember).Clear()
                End With
            ElseIf Not (TypeOf c Is DateTimePicker OrElse TypeOf c Is UpDownBase OrElse TypeOf c Is DataGridView) Then
                limpiarControles(c)
            End If
        Next
    End Sub

    ''' <summary>Habilita o deshabilita los controles; entra a grupos, paneles y pestañas sin cambiarlos.</summary>
    Public Sub habilitaDeshabilitaControles(ByVal contenedor As Control, ByVal habilitar As Boolean)
        For Each c As Control In contenedor.Controls
            If TypeOf c Is BarraSuperior OrElse TypeOf c Is Label Then
            ElseIf esContenedor(c) Then
                habilitaDeshabilitaControles(c, habilitar)
            Else
                c.Enabled = habilitar
                ' Al habilitar, vehículos y archivos vuelven a admitir captura.
                If habilitar AndAlso TypeOf c Is ucVehiculos Then CType(c, ucVehiculos).paraCaptura()
                If habilitar AndAlso TypeOf c Is ucArchivos Then CType(c, ucArchivos).paraCaptura()
            End If
        Next
    End Sub

    Public Sub habilitaDeshabilitaControlesPorNombre(ByVal contenedor As Control, ByVal habilitar As Boolean, ByVal nombre As String)
        For Each c As Control In contenedor.Controls.Find(nombre, True)
            c.Enabled = habilitar
        Next
    End Sub

    ''' <summary>Quita los mensajes de error de los controles (entra a grupos, paneles y pestañas).</summary>
    Public Sub limpiarMensajeroDeError(ByVal contenedor As Control, ByVal errorProvider As ErrorProvider)
        ' Mono agrega una ventana de error al padre del control: no cabe en un TabControl y no se marca a sí misma.
        For Each c As Control In contenedor.Controls.Cast(Of Control).ToArray()
            If Not TypeOf contenedor Is TabControl AndAlso c.GetType.DeclaringType IsNot GetType(ErrorProvider) Then errorProvider.SetError(c, "")
            If esContenedor(c) Then limpiarMensajeroDeError(c, errorProvider)
        Next
    End Sub

    Private Function esContenedor(ByVal c As Control) As Boolean
        Return TypeOf c Is GroupBox OrElse TypeOf c Is Panel OrElse TypeOf c Is TabControl
    End Function

    ''' <summary>Los miembros de la API (autoridad portuaria) no crean documentos.</summary>
    Public Function validaPermisoDeCreacion(ByVal tipo As enumTipoDocumento) As Boolean
        Dim empresa = WS_WSEDIV2ControlEJB.ConsultaEmpresa(PAR_ValidaUsuario.nidempresa)
        Return empresa Is Nothing OrElse Not empresa.esAPI
    End Function

    ''' <summary>"True" si el usuario firmado tiene el rol, si no "False".</summary>
    Public Function tieneElRolUsuario(ByVal rol As Integer) As String
        Return WS_WSEDIV2ControlEJB.UsuarioTieneRol(PAR_ValidaUsuario, rol)
    End Function

    ''' <summary>HMAC-SHA256 del texto con la clave, en Base64; el servicio lo recalcula para aceptar la petición.</summary>
    Public Function Encriptado(ByVal clave As String, ByVal texto As String) As String
        Using h As New HMACSHA256(Encoding.UTF8.GetBytes(clave))
            Return Convert.ToBase64String(h.ComputeHash(Encoding.UTF8.GetBytes(texto)))
        End Using
    End Function

    ''' <summary>Muestra el historial del documento.</summary>
    Public Sub mostrarIncidencias(ByVal documento As ClsDocumento)
        Using f As New frmIncidencias(WS_WSEDIV2ControlEJB.Incidencias(documento.nid, PAR_ValidaUsuario))
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>Selector modal de un catálogo: origen "DS" lee el archivo local, "WS" consulta al servicio.
    ''' Devuelve los valores del renglón elegido (base 1), una colección vacía si no hay renglones, Nothing si se cancela.</summary>
    Public Function busquedaEnCatalogo(ByVal catalogo As String, ByVal origen As String, ByVal filtro1 As String, ByVal filtro2 As String, _
            Optional ByVal esquema As String = "", Optional ByVal tipoBusqueda As String = "", Optional ByVal campoBusqueda As String = "", _
            Optional ByVal controlDestino As Object = Nothing, Optional ByVal mostrarTodos As Boolean = True, Optional ByVal formaPadre As Object = Nothing) As Collection
        Dim tabla As DataTable
        If origen = "WS" Then
            tabla = WS_WSEDIV2ControlEJB.CatalogoConsulta(catalogo, filtro1, filtro2, PAR_ValidaUsuario)
        Else
            Dim ds As New DataSet
            ds.ReadXml(Path.Combine(Application.StartupPath, "catalogos", LCase(catalogo) & ".xml"))
            tabla = ds.Tables(catalogo)
        End If
        If tabla Is Nothing OrElse tabla.Rows.Count = 0 Then Return New Collection
        Using f As New frmBusquedaCatalogo(tabla)
            f.Text = catalogo
            If f.ShowDialog() <> DialogResult.OK OrElse f.grdCatalogo.CurrentRow Is Nothing Then Return Nothing
            busquedaEnCatalogo = New Collection
            For Each valor In CType(f.grdCatalogo.CurrentRow.DataBoundItem, DataRowView).Row.ItemArray
                busquedaEnCatalogo.Add(valor.ToString)
            Next
        End Using
    End Function

End Module
