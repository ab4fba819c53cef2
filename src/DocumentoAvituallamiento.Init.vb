' Initializes the avituallamiento request form through the MFB interface. It resets the shared
' message control, clears the form and stores the state, parent, role and type in form fields,
' then loads the document unless it is new. After loading, the controls are disabled, the base
' form sets the buttons from those fields and gobjEJBDocumento, and capture is adjusted. The
' optional initial action runs only after these steps, and any exception is shown in a message
' box.
Option Explicit On
Imports AduanaAvituallamiento.mdlGlobal
Partial Public Class DocumentoAvituallamiento
    Inherits MdlGeneralesEX.DefaultForm
    Implements MdlGeneralesEX.MFB

#Region "Implementacion de la InterfaceMFB"
    Public Overloads Sub Init(ByVal penumEstadoDoc As MdlGeneralesEX.mdlGenerales.enumEstadoDeDocumento, _
                              ByVal pTipoDocumento As MdlGeneralesEX.mdlGenerales.enumTipoDocumento, _
                              ByVal pTipoRolDocumento As MdlGeneralesEX.mdlGenerales.enumRolesUsuario, _
                              Optional ByVal pObjDocumento As Integer = 0, _
                              Optional ByVal pParent As Object = Nothing, _
                              Optional ByVal penumAccionInicialDeDocumento As MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento = MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Reporte)

        ' A fresh message control is built and then replaced by what its ActualizaControlMensajes
        ' returns, so the shared PAR_ControlMensajes holds that returned instance.
        MdlGeneralesEX.Mod_valmelix.PAR_ControlMensajes = New MdlGeneralesEX.clControlMensajes
        MdlGeneralesEX.Mod_valmelix.PAR_ControlMensajes = MdlGeneralesEX.Mod_valmelix.PAR_ControlMensajes.ActualizaControlMensajes
        objParent = pParent
        Me.Text = "Solicitud de Avituallamiento"
        Try

            ' Clearing runs before any field is set or any document is loaded, so it cannot erase
            ' what is loaded below.
            MdlGeneralesEX.mdlGenerales.limpiarControles(Me)
            gEstadoDocumentoActual = penumEstadoDoc
            gobjParent = pParent
            Me.pTipoRolDocumento = pTipoRolDocumento
            gTipoDocumento = pTipoDocumento

            ' A new document has nothing to load, so the controls are only disabled here.
            If penumEstadoDoc = MdlGeneralesEX.mdlGenerales.enumEstadoDeDocumento.nuevo Then

                MdlGeneralesEX.mdlGenerales.habilitaDeshabilitaControles(Me, False)
            Else
                ' With an id of 0, the load is called with 0 and mostrarDatos(True) follows. With
                ' any other id, the id is kept in intpObjDocumento and only obtenerDocumento runs.
                If pObjDocumento = 0 Then

                    Call obtenerDocumento(pObjDocumento)
                    Call mostrarDatos(True)

                Else
                    intpObjDocumento = pObjDocumento
                    Call obtenerDocumento(pObjDocumento)
                End If
            End If

            MdlGeneralesEX.mdlGenerales.habilitaDeshabilitaControles(Me, False)
            ' The buttons are set after the load for every state, using the fields assigned above.
            Call MyBase.habilitaBotonesPorEstado(gEstadoDocumentoActual, Me.pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
            Call habilitarDeshabilitarCaptura()

            ' The default Reporte, like Ninguno, does nothing, and any value not listed is ignored
            ' too.
            Select Case penumAccionInicialDeDocumento

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Aprobar
                    Call Aprobar()

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Autoasignar
                    Call Autoasignar("", "")

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Copiar
                    Call Copiar()

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Guardar
                    Call Guardar()

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Imprimir
                    Call imprimirDocumento()

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Incidencias
                    Call MdlGeneralesEX.mdlGenerales.mostrarIncidencias(Me.gobjEJBDocumento)

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.NuevoDocumento
                    Call Nuevo()

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Rechazar
                    Call Rechazar()

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Reporte

                Case MdlGeneralesEX.mdlGenerales.enumAccionesDeDocumento.Ninguno

            End Select

        Catch ex As Exception
            ' Any exception from the load or from the initial action ends up here. The message names
            ' the document and the exception, and the form stays open.
            MessageBox.Show("´Código(3):Problema al cargar el documento, Informe al administrador del sistema documento:" & pObjDocumento & vbCrLf & ex.Message)
        End Try

    End Sub

#End Region

End Class
