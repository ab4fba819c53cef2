''' <summary>Barra de botones superior de los formularios de documento.</summary>
Public Class BarraSuperior
    Inherits UserControl

    ''' <summary>
    ''' Each event is raised only by Boton_Click for its own button. The bar does no work itself, so
    ''' a form handles the events it needs, and an event with no handler does nothing.
    ''' </summary>
    Public Event ApiNuevo_Click()
    Public Event ApiGrabar_Click()
    Public Event ApiDesHacer_Click()
    Public Event ApiAprobar_Click()
    Public Event ApiAutoasignar_Click()
    Public Event ApiRechazar_Click()
    Public Event ApiCopiarDocumento_Click()
    Public Event ApiImpresion_Click()
    Public Event ApiIncidencias_Click()
    Public Event ApiIzq_Click()
    Public Event ApiDer_Click()
    Public Event ApiCerrar_Click()

    ''' <summary>
    ''' It is public because DefaultForm.habilitaBotonesPorEstado walks these items to set their
    ''' visibility. Fill docking with the grip hidden makes the strip take up the whole control.
    ''' </summary>
    Public ToolStrip1 As New ToolStrip With {.Name = "ToolStrip1", .Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
    ''' <summary>
    ''' The Name given here must match a Case string in Boton_Click. A renamed button would still be
    ''' clickable but would raise no event.
    ''' </summary>
    Public WithEvents tlbarBtnNuevo As ToolStripButton = Boton("tlbarBtnNuevo", "Nuevo")
    Public WithEvents tlbarBtnGrabar As ToolStripButton = Boton("tlbarBtnGrabar", "Grabar")
    Public WithEvents tlbarBtnDesHacer As ToolStripButton = Boton("tlbarBtnDesHacer", "Deshacer")
    Public WithEvents tlbarBtnAprobar As ToolStripButton = Boton("tlbarBtnAprobar", "Aprobar")
    Public WithEvents tlbarBtnAutoasignar As ToolStripButton = Boton("tlbarBtnAutoasignar", "Autoasignar")
    Public WithEvents tlbarBtnRechazar As ToolStripButton = Boton("tlbarBtnRechazar", "Rechazar")
    Public WithEvents tlbarBtnCopiarDocumento As ToolStripButton = Boton("tlbarBtnCopiarDocumento", "Copiar Documento")
    Public WithEvents tlbarBtnImpresion As ToolStripButton = Boton("tlbarBtnImpresion", "Imprimir")
    Public WithEvents tlbarBtnIncidencias As ToolStripButton = Boton("tlbarBtnIncidencias", "Incidencias")
    Public WithEvents tlbarBtnIzq As ToolStripButton = Boton("tlbarBtnIzq", "<<")
    Public WithEvents tlbarBtnDer As ToolStripButton = Boton("tlbarBtnDer", ">>")
    Public WithEvents tlbarBtnCerrar As ToolStripButton = Boton("tlbarBtnCerrar", "Cerrar")

    Public Sub New()
        ' Imprimir empieza deshabilitado: lo habilita el formulario (habilitaImprimir).
        tlbarBtnImpresion.Enabled = False
        ' The order of this array is the left-to-right order of the buttons on screen.
        ToolStrip1.Items.AddRange(New ToolStripItem() {tlbarBtnNuevo, tlbarBtnGrabar, tlbarBtnDesHacer, tlbarBtnAprobar, tlbarBtnAutoasignar, tlbarBtnRechazar, _
            tlbarBtnCopiarDocumento, tlbarBtnImpresion, tlbarBtnIncidencias, tlbarBtnIzq, tlbarBtnDer, tlbarBtnCerrar})
        Controls.Add(ToolStrip1)
        ' The control is 42 pixels high. DefaultForm docks it to the top, so the form decides its
        ' width.
        Size = New Size(600, 42)
    End Sub

    ''' <summary>
    ''' The buttons show text only and carry no image, so the caption is the only label the user
    ''' sees.
    ''' </summary>
    Private Shared Function Boton(nombre As String, texto As String) As ToolStripButton
        Return New ToolStripButton(texto) With {.Name = nombre, .DisplayStyle = ToolStripItemDisplayStyle.Text}
    End Function

    ''' <summary>
    ''' One handler serves all twelve buttons, and Boton_Click turns each click into the matching
    ''' Api event.
    ''' </summary>
    Private Sub Boton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnNuevo.Click, tlbarBtnGrabar.Click, tlbarBtnDesHacer.Click, tlbarBtnAprobar.Click, _
            tlbarBtnAutoasignar.Click, tlbarBtnRechazar.Click, tlbarBtnCopiarDocumento.Click, tlbarBtnImpresion.Click, tlbarBtnIncidencias.Click, _
            tlbarBtnIzq.Click, tlbarBtnDer.Click, tlbarBtnCerrar.Click
        ' The event is chosen by the item's Name, not by the object reference. A name with no
        ' matching Case raises nothing.
        Select Case CType(sender, ToolStripItem).Name
            Case "tlbarBtnNuevo" : RaiseEvent ApiNuevo_Click()
            Case "tlbarBtnGrabar" : RaiseEvent ApiGrabar_Click()
            Case "tlbarBtnDesHacer" : RaiseEvent ApiDesHacer_Click()
            Case "tlbarBtnAprobar" : RaiseEvent ApiAprobar_Click()
            Case "tlbarBtnAutoasignar" : RaiseEvent ApiAutoasignar_Click()
            Case "tlbarBtnRechazar" : RaiseEvent ApiRechazar_Click()
            Case "tlbarBtnCopiarDocumento" : RaiseEvent ApiCopiarDocumento_Click()
            Case "tlbarBtnImpresion" : RaiseEvent ApiImpresion_Click()
            Case "tlbarBtnIncidencias" : RaiseEvent ApiIncidencias_Click()
            Case "tlbarBtnIzq" : RaiseEvent ApiIzq_Click()
            Case "tlbarBtnDer" : RaiseEvent ApiDer_Click()
            Case "tlbarBtnCerrar" : RaiseEvent ApiCerrar_Click()
        End Select
    End Sub
End Class
