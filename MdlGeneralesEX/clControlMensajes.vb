''' <summary>La respuesta afirmativa y las claves de cifrado que entrega el servicio.</summary>
Public Class clControlMensajes
    Public RespuestaCorrecta As String = ""
    Public CifradoDocumento As String = ""
    Public CifradoDocumentoPlaneacion As String = ""

    ''' <summary>
    ''' Builds and returns a new instance instead of filling this one, so callers must keep the
    ''' result. A Nothing reply from the service leaves all three fields empty.
    ''' </summary>
    Public Function ActualizaControlMensajes() As clControlMensajes
        Dim m = WS_WSEDIV2ControlEJB.ControlMensajes()
        ActualizaControlMensajes = New clControlMensajes
        If m IsNot Nothing Then
            ActualizaControlMensajes.RespuestaCorrecta = m.RespuestaCorrecta
            ActualizaControlMensajes.CifradoDocumento = m.CifradoDocumento
            ActualizaControlMensajes.CifradoDocumentoPlaneacion = m.CifradoDocumentoPlaneacion
        End If
    End Function
End Class
