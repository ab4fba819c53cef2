Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports MdlGeneralesEX.WSEDIV2ControlEJB

''' <summary>Formulario base de los documentos: barra superior, estado del documento y sus acciones en el servicio.</summary>
Public Class DefaultForm
    Inherits Form

    Public WithEvents BarraSuperior1 As BarraSuperior
    Public errorProviderForm As ErrorProvider
    ''' <summary>
    ''' This is the working document shared by the form's methods. The service calls below read its
    ''' nid, and they write back its code, state, signature and assigned user.
    ''' </summary>
    Public gobjEJBDocumento As ClsDocumento = New ClsDocumento
    Public pTipoRolDocumento As enumRolesUsuario
    ''' <summary>
    ''' Holds the current state, which habilitaBotonesPorEstado and derived forms use to decide
    ''' buttons and capture rules. RechazarDocumento sets it to Rechazado.
    ''' </summary>
    Public gEstadoDocumentoActual As enumEstadoDeDocumento
    Public gTipoDocumento As enumTipoDocumento
    Public gobjParent As Object
    Public gblnHuboCambios As Boolean

    Public Sub New()
        BarraSuperior1 = New BarraSuperior With {.Name = "BarraSuperior1", .Dock = DockStyle.Top}
        errorProviderForm = New ErrorProvider(Me)
        Controls.Add(BarraSuperior1)
    End Sub

    ''' <summary>Oculta todos los botones y muestra los que aplican al estado y al rol.</summary>
    Public Sub habilitaBotonesPorEstado(ByVal estado As enumEstadoDeDocumento, ByVal rol As enumRolesUsuario, ByVal tipo As enumTipoDocumento, ByVal documento As ClsDocumento)
        Dim b = BarraSuperior1
        ' Nuevo and Cerrar are visible in every state, and the Select adds the rest. For example,
        ' CREADO with role 4 shows Nuevo, Cerrar, Autoasignar, Aprobar and Rechazar. A CREADO
        ' document with any other role, or a Ninguno or Inactivo document, shows only Nuevo and
        ' Cerrar.
        Dim visibles As New List(Of ToolStripItem) From {b.tlbarBtnNuevo, b.tlbarBtnCerrar}
        Select Case estado
            Case enumEstadoDeDocumento.Nuevo
                visibles.Add(b.tlbarBtnGrabar)
            Case enumEstadoDeDocumento.CREADO
                If rol = enumRolesUsuario.Solicitante Then
                    visibles.AddRange({b.tlbarBtnGrabar, b.tlbarBtnAprobar, b.tlbarBtnCopiarDocumento})
                ElseIf rol = 4 Or rol = 11 Then
                    visibles.AddRange({b.tlbarBtnAutoasignar, b.tlbarBtnAprobar, b.tlbarBtnRechazar})
                End If
            Case enumEstadoDeDocumento.Firmado, enumEstadoDeDocumento.Aprobado, enumEstadoDeDocumento.ArchivoRespuesta, enumEstadoDeDocumento.Cancelado, _
                 enumEstadoDeDocumento.Rechazado, enumEstadoDeDocumento.TerminadoExitoso
                visibles.AddRange({b.tlbarBtnCopiarDocumento, b.tlbarBtnIncidencias, b.tlbarBtnImpresion})
        End Select
        ' Every item in the strip is set, so a button shown for an earlier state is hidden again.
        ' Deshacer, Izq and Der are in no list here, so they always end up hidden.
        For Each boton As ToolStripItem In b.ToolStrip1.Items
            boton.Visible = visibles.Contains(boton)
        Next
    End Sub

    ''' <summary>Pide al servicio un documento nuevo (nid y código); nid queda "" si lo niega.</summary>
    Public Sub obtenerCodigoDeDocumento(ByVal empresaDestino As String)
        ' Only four fields are copied into the existing object, so values already set on it, such
        ' as nidempresa, are kept.
        Dim d = WS_WSEDIV2ControlEJB.NuevoDocumento(empresaDestino, gTipoDocumento, PAR_ValidaUsuario)
        If d Is Nothing Then d = New ClsDocumento
        gobjEJBDocumento.nid = d.nid
        gobjEJBDocumento.codigo_de_documento = d.codigo_de_documento
        gobjEJBDocumento.estado_documento = d.estado_documento
        gobjEJBDocumento.fechacreacion = d.fechacreacion
    End Sub

    ''' <summary>Asigna el documento al usuario dado ("" = el usuario firmado).</summary>
    Public Function Autoasignar(ByVal nidempresa As String, ByVal nidusuario As String) As Boolean
        ' Success means the service replied with the string "True". Any other reply returns False
        ' and leaves the local assigned user as it was.
        Autoasignar = WS_WSEDIV2ControlEJB.AsignaDocumento(gobjEJBDocumento.nid, nidempresa, nidusuario, PAR_ValidaUsuario) = "True"
        ' An empty nidusuario means the signed-in user, so the local copy records that user's id.
        If Autoasignar Then gobjEJBDocumento.nidusuario_asignado = IIf(nidusuario = "", PAR_ValidaUsuario.nidusuario, nidusuario)
    End Function

    ''' <summary>True cuando el documento (leído del servicio) está asignado al usuario firmado.</summary>
    Public Function validaAutoAsignacion(ByVal mensaje As Boolean) As Boolean
        Try
            ' CInt throws on an empty or non-numeric nid. The Catch below turns that, and any
            ' service failure, into False.
            Dim nid As Integer = CInt(gobjEJBDocumento.nid)
            ' The request carries an HMAC of the nid made with the planning key. Str puts a
            ' leading space before a positive number, so nid 42 is hashed as " 42".
            Dim cifrado As New ClsCifrado With {.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumentoPlaneacion, Str(nid))}
            Dim d = WS_WSEDIV2ControlEJB.DocumentoConsulta(nid, PAR_ValidaUsuario, cifrado)
            ' The assigned user read from the service is stored locally even when it is not the
            ' current user.
            gobjEJBDocumento.nidusuario_asignado = d.nidusuario_asignado
            validaAutoAsignacion = d.nidusuario_asignado = PAR_ValidaUsuario.nidusuario
        Catch ex As Exception
            validaAutoAsignacion = False
        End Try
        If Not validaAutoAsignacion And mensaje Then MsgBox("El documento no está asignado a usted, debe autoasignarlo")
    End Function

    ''' <summary>Firma: SHA256 (Base64) del contenido del documento, su nid y código y el usuario que firma.</summary>
    Public Function firmarDocumentoDigitalmente() As Boolean
        Try
            Dim texto As New StringWriter
            ' Only the first element of documentoAduanaMultiple is serialized. A null or empty
            ' array throws here, and the method returns False.
            Call New XmlSerializer(GetType(ClsAduanaMultiple)).Serialize(texto, gobjEJBDocumento.documentoAduanaMultiple(0))
            ' The digest covers the XML text followed by "|nid|codigo|usuario". For example, nid
            ' 42, code A1 and user 7 append "|42|A1|7".
            texto.Write("|" & gobjEJBDocumento.nid & "|" & gobjEJBDocumento.codigo_de_documento & "|" & PAR_ValidaUsuario.nidusuario)
            Dim firma = Convert.ToBase64String(SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(texto.ToString)))
            ' The signature is kept locally only after the service accepts it. If the service
            ' refuses, firma keeps its previous value.
            If WS_WSEDIV2ControlEJB.FirmaDocumento(gobjEJBDocumento.nid, firma, PAR_ValidaUsuario) <> "True" Then Return False
            gobjEJBDocumento.firma = firma
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function firmaReportes() As String
        ' An empty or Nothing signature gives "", so the report prints no label.
        If gobjEJBDocumento.firma = "" Then Return ""
        Return "Firma digital: " & gobjEJBDocumento.firma
    End Function

    ''' <summary>Avanza el documento en su flujo (a Aprobado).</summary>
    Public Function ControlDeFlujos(ByVal nidempresa As String, ByVal nidusuario As String) As Boolean
        Return WS_WSEDIV2ControlEJB.CambioDeFlujo(gobjEJBDocumento.nid, nidempresa, nidusuario, PAR_ValidaUsuario) = "True"
    End Function

    Public Function RechazarDocumento() As Boolean
        ' The state fields change only when the service replies "True". Otherwise the form keeps
        ' its current state.
        RechazarDocumento = WS_WSEDIV2ControlEJB.RechazaDocumento(gobjEJBDocumento.nid, PAR_ValidaUsuario) = "True"
        If RechazarDocumento Then
            gEstadoDocumentoActual = enumEstadoDeDocumento.Rechazado
            gobjEJBDocumento.estado_documento = enumEstadoDeDocumento.Rechazado
            gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.Rechazado
        End If
    End Function

    ''' <summary>Sube al servicio el archivo de la ruta como adjunto del documento.</summary>
    Public Function almacenarArchivo(ByVal ruta As String, ByVal tipo As String, ByVal descripcion As String) As Boolean
        Try
            ' The whole file is read into memory. A missing or unreadable path is caught below and
            ' returns False.
            Dim archivo As New ClsArchivo With {.nombre = Path.GetFileName(ruta), .tipo = tipo, .descripcion = descripcion, .contenido = File.ReadAllBytes(ruta)}
            Return WS_WSEDIV2ControlEJB.AlmacenaArchivo(gobjEJBDocumento.nid, archivo, PAR_ValidaUsuario) = "True"
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Agrega (o rellena) la tabla CodigoBarras con el nid del documento en CODE 39 (PNG).</summary>
    Public Sub generarCodigoBarras(ByVal ds As DataSet)
        Dim t = ds.Tables("CodigoBarras")
        If t Is Nothing Then
            ' The table is created on first use with a text code column and a byte-array image
            ' column.
            t = ds.Tables.Add("CodigoBarras")
            t.Columns.Add("codigo", GetType(String))
            t.Columns.Add("imagen", GetType(Byte()))
        End If
        ' The table is cleared on each call, so it holds exactly one row afterwards.
        t.Clear()
        Dim imagen As Object = DBNull.Value
        ' Without a nid, the row is still added, with a DBNull image.
        If gobjEJBDocumento.nid <> "" Then
            ' The image is 300 by 60 pixels with a margin of 2, encoded from the nid text.
            Dim escritor As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.CODE_39, _
                .Options = New ZXing.Common.EncodingOptions With {.Width = 300, .Height = 60, .Margin = 2}}
            Using bmp = escritor.Write(gobjEJBDocumento.nid), ms As New MemoryStream
                bmp.Save(ms, Imaging.ImageFormat.Png)
                imagen = ms.ToArray
            End Using
        End If
        ' Values are positional: the nid goes to codigo and the PNG bytes, or DBNull, go to
        ' imagen.
        t.Rows.Add(gobjEJBDocumento.nid, imagen)
    End Sub

    Public Sub Salir()
        Me.Close()
    End Sub
End Class
