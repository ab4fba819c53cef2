' Stand-in for the web service WSEDIV2ControlEJB, its server and the sign-in: an in-process service
' that keeps each document as an XML file in the folder that the setting "CarpetaDocumentos"
' of the executable's .config names (default: the folder "documentos" beside the executable), and
' reads users, companies, scheduled voyages and its keys from the XML files in "datos" beside it.
Imports System.IO
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml.Serialization

Namespace MdlGeneralesEX.WSEDIV2ControlEJB

    ''' <summary>What the service keeps of a document: the document, its signer and its history.</summary>
    Public Class ClsRegistroDocumento
        Public documento As ClsDocumento
        Public firmante As String = ""
        Public incidencias As New List(Of ClsIncidencia)
    End Class

    Public Class WSEDIV2ControlEJBService

        Private Shared ReadOnly Estados() As String = Split("Ninguno,Nuevo,Creado,Firmado,Aprobado,Archivo Respuesta,Cancelado,Rechazado,Terminado Exitoso,Inactivo", ",")
        Private Shared ReadOnly Columnas() As String = Split("VIAJE NIDBUQUE BUQUE NAVIERA ETA ETD ATRAQUE DESATRAQUE ESTATUS MUELLE NIDMUELLE")
        Private Shared ReadOnly Serializador As New XmlSerializer(GetType(ClsRegistroDocumento))

        ''' <summary>The keys and the affirmative answer ("True") from datos\controlmensajes.xml.</summary>
        Public Function ControlMensajes() As ClsControlMensajes
            Dim c = Datos("controlmensajes")
            Return New ClsControlMensajes With {.RespuestaCorrecta = c.@RespuestaCorrecta, .CifradoDocumento = c.@CifradoDocumento, .CifradoDocumentoPlaneacion = c.@CifradoDocumentoPlaneacion}
        End Function

        ''' <summary>Sign-in: the user whose login is given, with company, name, patente and role; Nothing when unknown.</summary>
        Public Function ValidaUsuario(ByVal login As String) As ClsValidaUsuario
            Dim u = Buscar("usuarios", "login", login)
            If u Is Nothing Then Return Nothing
            Return New ClsValidaUsuario With {.nidempresa = u.@nidempresa, .nidusuario = u.@nidusuario, .NUsuario = Nombre(u), .patente = u.@patente, .rol = CInt(u.@rol)}
        End Function

        ''' <summary>A user's data (name, shipping line); Nothing when unknown.</summary>
        Public Function ConsultaUsuario(ByVal nidusuario As String) As ClsUsuario
            Dim u = UsuarioDe(nidusuario)
            If u Is Nothing Then Return Nothing
            Return New ClsUsuario With {.nidusuario = u.@nidusuario, .nombre = u.@nombre, .apellido_Paterno = u.@apellido_Paterno, .apellido_Materno = u.@apellido_Materno, .sip_naviera = u.@sip_naviera}
        End Function

        ''' <summary>"True" when the user holds the role, else "False".</summary>
        Public Function UsuarioTieneRol(ByVal usuario As ClsValidaUsuario, ByVal rol As Integer) As String
            Dim u = UsuarioDe(usuario.nidusuario)
            Return CStr(u IsNot Nothing AndAlso u.@rol = CStr(rol))
        End Function

        ''' <summary>A company (razon_Social, esAPI); Nothing when unknown.</summary>
        Public Function ConsultaEmpresa(ByVal nidempresa As String) As ClsEmpresa
            Dim e = Buscar("empresas", "nidempresa", nidempresa)
            If e Is Nothing Then Return Nothing
            Return New ClsEmpresa With {.nidempresa = e.@nidempresa, .razon_Social = e.@razon_Social, .esAPI = CBool(e.Attribute("esAPI"))}
        End Function

        ''' <summary>Gives a new document its nid and code API-yyMMdd-NNNN (state Ninguno until inserted);
        ''' a document with nid "" when the destination company is unknown or the user is unknown.</summary>
        Public Function NuevoDocumento(ByVal empresaDestino As String, ByVal tipoDocumento As Integer, ByVal usuario As ClsValidaUsuario) As ClsDocumento
            If ConsultaEmpresa(empresaDestino) Is Nothing OrElse UsuarioDe(usuario.nidusuario) Is Nothing Then Return New ClsDocumento
            Dim todos = (From f In Directory.GetFiles(Carpeta(), "*.xml") Select Leer(f).documento).ToArray
            Dim hoy = Now
            ' NNNN: how many documents were created that day, this one included.
            Dim d As New ClsDocumento With {
                .nid = CStr(todos.Select(Function(x) CInt(x.nid)).DefaultIfEmpty(0).Max + 1),
                .codigo_de_documento = "API-" & Format(hoy, "yyMMdd") & "-" & Format(todos.Count(Function(x) x.fechacreacion.StartsWith(Format(hoy, "yyyy-MM-dd"))) + 1, "0000"),
                .fechacreacion = Format(hoy, "yyyy-MM-dd HH:mm:ss"), .tipodocumento = tipoDocumento,
                .nidempresa = usuario.nidempresa, .nidusuario = usuario.nidusuario}
            Dim r As New ClsRegistroDocumento With {.documento = d}
            CambiaEstado(r, 0)
            Guardar(r)
            Return d
        End Function

        ''' <summary>Insert ("I", state CREADO) or update ("U") of the request whose niddocumento is given.
        ''' "True" when stored, "False" when the cifrado, the document or the operation is wrong.</summary>
        Public Function AduanaMultipleDocumento(ByVal multiple As ClsAduanaMultiple, ByVal operacion As String, ByVal usuario As ClsValidaUsuario, ByVal cifrado As ClsCifrado) As String
            Dim r = Cargar(multiple.niddocumento)
            If r Is Nothing OrElse cifrado.PCifrado <> Encriptado(ControlMensajes().CifradoDocumento, r.documento.nid) Then Return "False"
            Dim e = r.documento.estado_documento
            ' "I" only on a new document (Ninguno), "U" on a CREADO or Cancelado one.
            If Not (operacion = "I" And e = 0 Or operacion = "U" And (e = 2 Or e = 6)) Then Return "False"
            multiple.tipoMovimiento_Nid = multiple.tipomovimiento
            r.documento.documentoAduanaMultiple = {multiple}
            CambiaEstado(r, 2)
            Return Registra(r, usuario.nidusuario, If(operacion = "I", "Documento creado", "Documento actualizado"))
        End Function

        ''' <summary>The whole document as saved. Cifrado: Encriptado(CifradoDocumentoPlaneacion, Str(nid)).
        ''' Throws when the cifrado is wrong or the document does not exist.</summary>
        Public Function DocumentoConsulta(ByVal nid As Integer, ByVal usuario As ClsValidaUsuario, ByVal cifrado As ClsCifrado) As ClsDocumento
            If cifrado.PCifrado <> Encriptado(ControlMensajes().CifradoDocumentoPlaneacion, Str(nid)) Then Throw New Exception("Credenciales de consulta no válidas para el documento " & nid)
            Dim r = Cargar(CStr(nid))
            If r Is Nothing Then Throw New Exception("No existe el documento " & nid)
            Dim d = r.documento
            d.usuario_Solicitante = If(ConsultaUsuario(d.nidusuario), New ClsUsuario)
            d.empresa_Solicitante = If(ConsultaEmpresa(d.nidempresa), New ClsEmpresa)
            If d.documentoAduanaMultiple Is Nothing Then d.documentoAduanaMultiple = {New ClsAduanaMultiple}
            Return d
        End Function

        ''' <summary>Assigns the document to a user. "True"/"False".</summary>
        Public Function AsignaDocumento(ByVal nid As String, ByVal nidempresa As String, ByVal nidusuario As String, ByVal usuario As ClsValidaUsuario) As String
            If nidusuario = "" Then nidusuario = usuario.nidusuario
            If nidempresa = "" Then nidempresa = usuario.nidempresa
            Dim r = Cargar(nid)
            Dim u = UsuarioDe(nidusuario)
            ' The assignee must belong to the company given.
            If r Is Nothing OrElse u Is Nothing OrElse u.@nidempresa <> nidempresa Then Return "False"
            r.documento.nidusuario_asignado = nidusuario
            Return Registra(r, usuario.nidusuario, "Asignado a " & Nombre(u))
        End Function

        ''' <summary>Keeps the signature (the digest the client computed) with the signing user. "True"/"False".</summary>
        Public Function FirmaDocumento(ByVal nid As String, ByVal firma As String, ByVal usuario As ClsValidaUsuario) As String
            Dim r = Cargar(nid)
            If r Is Nothing Then Return "False"
            r.documento.firma = firma
            r.firmante = usuario.nidusuario
            Return Registra(r, usuario.nidusuario, "Firmado")
        End Function

        ''' <summary>Moves a signed CREADO document on to Aprobado. "True"/"False".</summary>
        Public Function CambioDeFlujo(ByVal nid As String, ByVal nidempresa As String, ByVal nidusuario As String, ByVal usuario As ClsValidaUsuario) As String
            Dim r = Cargar(nid)
            If r Is Nothing OrElse r.documento.estado_documento <> 2 OrElse r.documento.firma = "" Then Return "False"
            CambiaEstado(r, 4)
            Return Registra(r, usuario.nidusuario, "Aprobado")
        End Function

        ''' <summary>Marks the document Rechazado. "True"/"False".</summary>
        Public Function RechazaDocumento(ByVal nid As String, ByVal usuario As ClsValidaUsuario) As String
            Dim r = Cargar(nid)
            If r Is Nothing OrElse r.documento.estado_documento <> 2 Then Return "False"
            CambiaEstado(r, 7)
            Return Registra(r, usuario.nidusuario, "Rechazado")
        End Function

        ''' <summary>Adds an attached file to the document. "True"/"False".</summary>
        Public Function AlmacenaArchivo(ByVal nid As String, ByVal archivo As ClsArchivo, ByVal usuario As ClsValidaUsuario) As String
            Dim r = Cargar(nid)
            If r Is Nothing Then Return "False"
            ' A file of the same name replaces the one stored.
            r.documento.relacion_Archivos = r.documento.relacion_Archivos.Where(Function(a) a.nombre <> archivo.nombre).Concat({archivo}).ToArray
            Return Registra(r, usuario.nidusuario, "Archivo " & archivo.nombre & " almacenado")
        End Function

        ''' <summary>The document's history, oldest first.</summary>
        Public Function Incidencias(ByVal nid As String, ByVal usuario As ClsValidaUsuario) As ClsIncidencia()
            Dim r = Cargar(nid)
            Return If(r Is Nothing, New ClsIncidencia() {}, r.incidencias.ToArray)
        End Function

        ''' <summary>A catalogue of the server. BUQUESPROGRAMADOSPORID: the voyages of vessel filtro1 for
        ''' shipping line filtro2, 11 columns (voyage first, dock name 10th, dock id 11th).</summary>
        Public Function CatalogoConsulta(ByVal catalogo As String, ByVal filtro1 As String, ByVal filtro2 As String, ByVal usuario As ClsValidaUsuario) As DataTable
            If UCase(catalogo) <> "BUQUESPROGRAMADOSPORID" Then Throw New Exception("El catálogo " & catalogo & " no existe en el servidor")
            Dim t As New DataTable("BUQUESPROGRAMADOSPORID")
            t.Columns.AddRange(Columnas.Select(Function(c) New DataColumn(c)).ToArray)
            For Each v In Datos("viajes").Elements.Where(Function(x) x.@NIDBUQUE = filtro1 And x.@NAVIERA = filtro2)
                t.Rows.Add(Columnas.Select(Function(c) CObj(CStr(v.Attribute(c)))).ToArray)
            Next
            Return t
        End Function

        Private Shared Function Datos(archivo As String) As XElement
            Return XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datos", archivo & ".xml")).Root
        End Function

        Private Shared Function Buscar(archivo As String, campo As String, valor As String) As XElement
            Return Datos(archivo).Elements.FirstOrDefault(Function(x) CStr(x.Attribute(campo)) = valor)
        End Function

        Private Shared Function UsuarioDe(nidusuario As String) As XElement
            Return Buscar("usuarios", "nidusuario", nidusuario)
        End Function

        Private Shared Function Nombre(u As XElement) As String
            Return If(u Is Nothing, "", u.@nombre & " " & u.@apellido_Paterno & " " & u.@apellido_Materno)
        End Function

        Private Shared Function Encriptado(clave As String, texto As String) As String
            Using h As New HMACSHA256(Encoding.UTF8.GetBytes(clave))
                Return Convert.ToBase64String(h.ComputeHash(Encoding.UTF8.GetBytes(texto)))
            End Using
        End Function

        Private Shared Function Carpeta() As String
            Dim c = ConfigurationManager.AppSettings("CarpetaDocumentos")
            c = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, If(c = "", "documentos", c))
            Directory.CreateDirectory(c)
            Return c
        End Function

        Private Shared Function Leer(archivo As String) As ClsRegistroDocumento
            Using s = File.OpenRead(archivo)
                Return CType(Serializador.Deserialize(s), ClsRegistroDocumento)
            End Using
        End Function

        Private Shared Function Cargar(nid As String) As ClsRegistroDocumento
            Dim n As Integer
            If Not Integer.TryParse(nid, n) Then Return Nothing
            Dim archivo = Path.Combine(Carpeta(), n & ".xml")
            Return If(File.Exists(archivo), Leer(archivo), Nothing)
        End Function

        Private Shared Sub Guardar(r As ClsRegistroDocumento)
            Using s = File.Create(Path.Combine(Carpeta(), r.documento.nid & ".xml"))
                Serializador.Serialize(s, r)
            End Using
        End Sub

        Private Shared Sub CambiaEstado(r As ClsRegistroDocumento, estado As Integer)
            r.documento.estado_documento = estado
            r.documento.nidestado_documento = estado
            r.documento.descripcion_estado_documento = Estados(estado)
        End Sub

        ' Adds the step to the history and stores the document.
        Private Shared Function Registra(r As ClsRegistroDocumento, nidusuario As String, accion As String) As String
            r.incidencias.Add(New ClsIncidencia With {.fecha = Format(Now, "yyyy-MM-dd HH:mm:ss"), .nidusuario = nidusuario, .usuario = Nombre(UsuarioDe(nidusuario)), .accion = accion, .estado = r.documento.descripcion_estado_documento})
            Guardar(r)
            Return "True"
        End Function

    End Class

End Namespace
