Imports System.Reflection
Imports MdlGeneralesEX
Imports MdlGeneralesEX.Mod_valmelix
Imports MdlGeneralesEX.WSEDIV2ControlEJB

''' <summary>
''' Test helpers: open the form as the start does, answer the modal message boxes and dialogs (a
''' WinForms Timer reads them from Application.OpenForms), and read the service's stored document.
''' </summary>
Public Module Prueba

    ''' <summary>The texts of the message boxes closed since the last Abrir.</summary>
    Public Mensajes As New List(Of String)
    ''' <summary>What to do with any other modal dialog; Nothing closes it (cancel).</summary>
    Public AlAbrirDialogo As Action(Of Form)

    Sub New()
        ' The tests run inside the test host, whose folder is Application.StartupPath: the catalogues
        ' go beside it, as they go beside the executable.
        Dim destino As String = IO.Path.Combine(Application.StartupPath, "catalogos")
        IO.Directory.CreateDirectory(destino)
        For Each archivo As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalogos"))
            IO.File.Copy(archivo, IO.Path.Combine(destino, IO.Path.GetFileName(archivo)), True)
        Next
    End Sub

    Public Function Abrir(ByVal usuario As String, ByVal ParamArray argumentos() As String) As DocumentoAvituallamiento
        Dim forma As DocumentoAvituallamiento = Nothing
        Mensajes.Clear()
        Ejecutar(Sub()
                     forma = Global.AduanaAvituallamiento.My.MyApplication.IniciarDocumento(usuario, argumentos)
                     forma.Show()
                 End Sub)
        Return forma
    End Function

    Public Sub Ejecutar(ByVal accion As Action)
        Dim reloj As New Timer With {.Interval = 40}
        AddHandler reloj.Tick, AddressOf Responder
        reloj.Start()
        Try
            accion()
            Application.DoEvents()
        Finally
            reloj.Dispose()
        End Try
    End Sub

    Private Sub Responder(ByVal sender As Object, ByVal e As EventArgs)
        For Each forma As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not forma.Modal OrElse Not forma.Visible Then Continue For
            Dim texto As FieldInfo = forma.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If texto IsNot Nothing Then
                Mensajes.Add(CStr(texto.GetValue(forma)))
                forma.Close()
            ElseIf AlAbrirDialogo IsNot Nothing Then
                AlAbrirDialogo(forma)
            Else
                forma.Close()
            End If
        Next
    End Sub

    ''' <summary>Picks the row of the picker whose first cell is the given value.</summary>
    Public Function Elegir(ByVal valor As String) As Action(Of Form)
        Return Sub(dialogo)
                   Dim grid As DataGridView = CType(dialogo.Controls.Find("grdCatalogo", True)(0), DataGridView)
                   For Each fila As DataGridViewRow In grid.Rows
                       If CStr(fila.Cells(0).Value) = valor Then grid.CurrentCell = fila.Cells(0)
                   Next
                   CType(dialogo.Controls.Find("btnAceptar", True)(0), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>The document as the service keeps it.</summary>
    Public Function Consultar(ByVal nid As String) As ClsDocumento
        Dim cifrado As New ClsCifrado With {.PCifrado = mdlGenerales.Encriptado(PAR_ControlMensajes.CifradoDocumentoPlaneacion, Str(CInt(nid)))}
        Return WS_WSEDIV2ControlEJB.DocumentoConsulta(CInt(nid), PAR_ValidaUsuario, cifrado)
    End Function

    ''' <summary>Fills a new request with valid data: vessel, dock, two days, goods, a vehicle and a file.</summary>
    Public Sub Llenar(ByVal forma As DocumentoAvituallamiento)
        forma.txtViaje.Text = "MSC0421"
        forma.txtNidBuque.Text = "1"
        forma.txtBuque.Text = "MSC VERACRUZ"
        forma.txtNidMuelle.Text = "3"
        forma.txtMuelle.Text = "MUELLE 3 CONTENEDORES"
        forma.txtDescripcion.Text = "VIVERES PARA LA TRIPULACION"
        forma.fechaFin.Value = Date.Today.AddDays(1)
        forma.DS_Auxiliar1.RelacionAvituallamiento.AddRelacionAvituallamientoRow("AGUA PURIFICADA", "40", "2", "1250.50", "")
        forma.UcVehiculos1.AgregarVehiculos(New ClsAduanaMultipleVehiculos() {New ClsAduanaMultipleVehiculos With {.placa_de_Vehiculo = "VER-1234", .marca_de_Vehiculo = "KENWORTH", .modelo_de_Vehiculo = "T800", .vehiculos_de_cargaPesada = 20}})
        Dim archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "lista_viveres.txt")
        IO.File.WriteAllText(archivo, "AGUA PURIFICADA 40 CAJAS")
        forma.UcArchivos1.agregarArchivo(archivo)
    End Sub

    ''' <summary>Creates a request through the form, as the requester, and answers its nid.</summary>
    Public Function CrearSolicitud() As String
        Dim forma As DocumentoAvituallamiento = Abrir("solicitante")
        Llenar(forma)
        Ejecutar(Sub() forma.BarraSuperior1.tlbarBtnGrabar.PerformClick())
        CrearSolicitud = forma.gobjEJBDocumento.nid
        forma.Close()
    End Function

    ''' <summary>Creates a request and approves it as the requester; answers its nid.</summary>
    Public Function CrearAprobada() As String
        CrearAprobada = CrearSolicitud()
        Abrir("solicitante", CrearAprobada, "CREADO", "Aprobar").Close()
    End Function

    ''' <summary>The items of a ListView of a form, as "text|subitem1|...".</summary>
    Public Function Renglones(ByVal contenedor As Control, ByVal nombre As String) As List(Of String)
        Return (From item As ListViewItem In CType(contenedor.Controls.Find(nombre, True)(0), ListView).Items
                Select String.Join("|", From s As ListViewItem.ListViewSubItem In item.SubItems Select s.Text)).ToList()
    End Function

    Public Sub CerrarTodo()
        AlAbrirDialogo = Nothing
        For Each forma As Form In Application.OpenForms.Cast(Of Form).ToArray()
            forma.Close()
        Next
    End Sub

End Module
