Imports MdlGeneralesEX.mdlGenerales
Imports MdlGeneralesEX.Mod_valmelix

Namespace My

    ''' <summary>
    ''' The start: signs in the user that the setting Usuario names and opens the form as a parent
    ''' would. No arguments: a new request. Arguments &lt;nid&gt; &lt;estado&gt; [accion]: that saved request
    ''' in that state, then the action.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = IniciarDocumento(My.Settings.Usuario, Me.CommandLineArgs.ToArray())
        End Sub

        Friend Shared Function IniciarDocumento(ByVal usuario As String, ByVal argumentos() As String) As DocumentoAvituallamiento
            PAR_ValidaUsuario = WS_WSEDIV2ControlEJB.ValidaUsuario(usuario)
            PAR_DatosUsuario = WS_WSEDIV2ControlEJB.ConsultaUsuario(PAR_ValidaUsuario.nidusuario)
            Dim forma As New DocumentoAvituallamiento
            ' Init runs on the form's Load, after the form's own Load handler has bound the unit
            ' catalogue that the grid's unit names come from.
            AddHandler forma.Load, Sub() Iniciar(forma, argumentos)
            Return forma
        End Function

        Private Shared Sub Iniciar(ByVal forma As DocumentoAvituallamiento, ByVal argumentos() As String)
            If argumentos.Length = 0 Then
                forma.Init(enumEstadoDeDocumento.Nuevo, enumTipoDocumentoPlaneacion.AvituallamientoIndustrial, PAR_ValidaUsuario.rol, 0, Nothing, enumAccionesDeDocumento.NuevoDocumento)
            Else
                forma.Init([Enum].Parse(GetType(enumEstadoDeDocumento), argumentos(1), True), enumTipoDocumentoPlaneacion.AvituallamientoIndustrial, PAR_ValidaUsuario.rol, CInt(argumentos(0)), Nothing, _
                           [Enum].Parse(GetType(enumAccionesDeDocumento), If(argumentos.Length > 2, argumentos(2), "Reporte"), True))
            End If
        End Sub

    End Class

End Namespace
