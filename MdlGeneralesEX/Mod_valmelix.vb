Imports MdlGeneralesEX.WSEDIV2ControlEJB

''' <summary>Globales de la sesión: usuario firmado, claves del servicio y el proxy del servicio.</summary>
Public Module Mod_valmelix
    Public PAR_ControlMensajes As New clControlMensajes
    Public PAR_ValidaUsuario As New ClsValidaUsuario
    Public PAR_ClsValidaUsuario As New ClsValidaUsuario
    Public PAR_DatosUsuario As New ClsUsuario
    Public WS_WSEDIV2ControlEJB As New WSEDIV2ControlEJBService
End Module
