Imports System.IO
Imports MdlGeneralesEX.WSEDIV2ControlEJB

''' <summary>Archivos del documento: los guardados y los agregados desde la última carga (los que se suben).</summary>
Public Class ucArchivos
    Inherits UserControl

    ''' <summary>
    ''' The list shows saved and pending files together. Only the pending ones are tracked in
    ''' pendientes.
    ''' </summary>
    Public lstArchivos As New ListView With {.Name = "lstArchivos", .Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}
    Public WithEvents btnAgregar As New Button With {.Name = "btnAgregar", .Text = "Agregar...", .Dock = DockStyle.Bottom}
    ''' <summary>
    ''' Holds the full paths of files added since the last agregarArchivos. Cuantos and Descripcion
    ''' read this list, not the ListView, so saved files are never counted.
    ''' </summary>
    Private pendientes As New List(Of String)

    Public Sub New()
        lstArchivos.Columns.Add("Archivo", 200)
        lstArchivos.Columns.Add("Tipo", 50)
        lstArchivos.Columns.Add("Descripción", 380)
        Controls.Add(lstArchivos)
        Controls.Add(btnAgregar)
    End Sub

    ''' <summary>Muestra los archivos guardados del documento (Nothing = ninguno) y vacía los pendientes.</summary>
    Public Sub agregarArchivos(ByVal archivos As ClsArchivo())
        ' Both lists are cleared, so reloading also drops additions not yet uploaded.
        lstArchivos.Items.Clear()
        pendientes.Clear()
        If archivos Is Nothing Then Exit Sub
        For Each a In archivos
            lstArchivos.Items.Add(New ListViewItem(New String() {a.nombre, a.tipo, a.descripcion}))
        Next
    End Sub

    Public Sub agregarArchivo(ByVal ruta As String)
        ' A path chosen twice is stored twice. Its row shows "N" as the type and the full path as
        ' the description.
        pendientes.Add(ruta)
        lstArchivos.Items.Add(New ListViewItem(New String() {Path.GetFileName(ruta), "N", ruta}))
    End Sub

    Public ReadOnly Property Cuantos() As Integer
        Get
            Return pendientes.Count
        End Get
    End Property

    ''' <summary>Ruta completa del i-ésimo archivo pendiente.</summary>
    Public ReadOnly Property Descripcion(ByVal i As Integer) As String
        Get
            ' i counts from zero over the pending paths only. An index outside 0 to Cuantos-1
            ' throws.
            Return pendientes(i)
        End Get
    End Property

    ''' <summary>
    ''' Only the add button is disabled. The list stays visible and scrollable.
    ''' </summary>
    Public Sub paraVisualizar()
        btnAgregar.Enabled = False
    End Sub

    Friend Sub paraCaptura()
        btnAgregar.Enabled = True
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Using dlg As New OpenFileDialog With {.Multiselect = True}
            If dlg.ShowDialog() = DialogResult.OK Then
                ' Each chosen file goes through agregarArchivo. Cancelling the dialog adds
                ' nothing.
                For Each ruta In dlg.FileNames : agregarArchivo(ruta) : Next
            End If
        End Using
    End Sub
End Class
