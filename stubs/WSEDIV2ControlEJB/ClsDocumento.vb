' Stand-in for the web service WSEDIV2ControlEJB (its server can't be had): the data classes that
' the program sends and receives, with only the members that the program reads and writes.
Namespace MdlGeneralesEX.WSEDIV2ControlEJB

    Public Class ClsDocumento
        Public nid As String = ""
        Public codigo_de_documento As String = ""
        Public fechacreacion As String = ""
        Public estado_documento As Integer
        Public nidestado_documento As Integer
        Public descripcion_estado_documento As String = ""
        Public descripcion As String = ""
        Public asunto As String = ""
        Public tipodocumento As Integer
        Public nidempresa As String = ""
        Public nidusuario As String = ""
        Public nidusuario_asignado As String = ""
        Public firma As String = ""
        Public usuario_Solicitante As New ClsUsuario
        Public empresa_Solicitante As New ClsEmpresa
        Public documentoAduanaMultiple As ClsAduanaMultiple()
        Public relacion_Archivos As ClsArchivo() = New ClsArchivo() {}
    End Class

    Public Class ClsAduanaMultiple
        Public niddocumento As String = ""
        Public nidempresadestino As String = ""
        Public finicioOperacion As String = ""
        Public ffinOperacion As String = ""
        Public comentarios As String = ""
        Public referencia As String = ""
        Public referenciaAduana As String = ""
        Public observacionessupervisor As String = ""
        Public tipomovimiento As String = ""
        Public tipoMovimiento_Nid As String = ""
        Public niddocumentoEntrada As String = ""
        Public nidviaje As String = ""
        Public nombre_de_buque As String = ""
        Public nidbuque As String = ""
        Public nidmuelle As String = ""
        Public nombre_de_muelle As String = ""
        Public aduanaMultipleEmpresas As Object()
        Public aduanaMultipleVehiculos As ClsAduanaMultipleVehiculos() = New ClsAduanaMultipleVehiculos() {}
        Public aduanaMultipleAvitualla As ClsAduanaMultipleAvitualla() = New ClsAduanaMultipleAvitualla() {}
    End Class

    Public Class ClsAduanaMultipleVehiculos
        Public placa_de_Vehiculo As String = ""
        Public marca_de_Vehiculo As String = ""
        Public modelo_de_Vehiculo As String = ""
        Public vehiculos_de_cargaPesada As Integer
    End Class

    Public Class ClsAduanaMultipleAvitualla
        Public descripcion As String = ""
        Public cantidad As String = ""
        Public nidembalaje As String = ""
        Public tipo_de_embalaje As String = ""
        Public costo_de_producto As String = ""
        Public nidviaje As String = ""
        Public nombre_de_buque As String = ""
    End Class

    ''' <summary>The credentials sent with each call; the sign-in fills NUsuario, patente and rol too.</summary>
    Public Class ClsValidaUsuario
        Public nidempresa As String = ""
        Public nidusuario As String = ""
        Public NUsuario As String = ""
        Public patente As String = ""
        Public rol As Integer
    End Class

    Public Class ClsCifrado
        Public PCifrado As String = ""
    End Class

    ''' <summary>A user as the service keeps it: the requester's name and the shipping line (sip_naviera).</summary>
    Public Class ClsUsuario
        Public nidusuario As String = ""
        Public nombre As String = ""
        Public apellido_Paterno As String = ""
        Public apellido_Materno As String = ""
        Public sip_naviera As String = ""
    End Class

    Public Class ClsEmpresa
        Public nidempresa As String = ""
        Public razon_Social As String = ""
        Public esAPI As Boolean
    End Class

    ''' <summary>An attached file: its name, what it is and its bytes.</summary>
    Public Class ClsArchivo
        Public nombre As String = ""
        Public tipo As String = ""
        Public descripcion As String = ""
        Public contenido As Byte()
    End Class

    ''' <summary>One entry of a document's history.</summary>
    Public Class ClsIncidencia
        Public fecha As String = ""
        Public nidusuario As String = ""
        Public usuario As String = ""
        Public accion As String = ""
        Public estado As String = ""
    End Class

    ''' <summary>The keys and the affirmative answer that the service hands to its clients.</summary>
    Public Class ClsControlMensajes
        Public RespuestaCorrecta As String = ""
        Public CifradoDocumento As String = ""
        Public CifradoDocumentoPlaneacion As String = ""
    End Class

End Namespace
