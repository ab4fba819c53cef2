Imports MdlGeneralesEX.WSEDIV2ControlEJB

''' <summary>Captura de los vehículos del documento.</summary>
Public Class ucVehiculos
    Inherits UserControl

    ''' <summary>
    ''' AllowUserToAddRows leaves a trailing empty row for input, which Cuantos leaves out of the
    ''' count.
    ''' </summary>
    Public grdVehiculos As New DataGridView With {.Name = "grdVehiculos", .Dock = DockStyle.Fill, .AllowUserToAddRows = True}

    Public Sub New()
        For Each columna In New String() {"Placa", "Marca", "Modelo", "Serie", "Toneladas"}
            grdVehiculos.Columns.Add(columna, columna)
        Next
        Controls.Add(grdVehiculos)
    End Sub

    ''' <summary>Reemplaza los renglones por los vehículos dados (Nothing = ninguno).</summary>
    Public Sub AgregarVehiculos(ByVal vehiculos As ClsAduanaMultipleVehiculos())
        grdVehiculos.Rows.Clear()
        If vehiculos Is Nothing Then Exit Sub
        For Each v In vehiculos
            ' Serie is always loaded empty, and vehiculos_de_cargaPesada fills the Toneladas
            ' column.
            grdVehiculos.Rows.Add(v.placa_de_Vehiculo, v.marca_de_Vehiculo, v.modelo_de_Vehiculo, "", v.vehiculos_de_cargaPesada)
        Next
    End Sub

    ''' <summary>Renglones de datos (sin el renglón nuevo).</summary>
    Public ReadOnly Property Cuantos() As Integer
        Get
            ' EndEdit commits a cell that is still being typed, so the count and the values read
            ' include it.
            grdVehiculos.EndEdit()
            Return grdVehiculos.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
        End Get
    End Property

    Private Function Celda(ByVal i As Integer, ByVal columna As Integer) As String
        grdVehiculos.EndEdit()
        ' Appending "" turns an empty cell, whose Value is Nothing, into "".
        Return grdVehiculos.Rows(i).Cells(columna).Value & ""
    End Function

    Public Function Placa(ByVal i As Integer) As String
        Return Celda(i, 0)
    End Function
    Public Function Marca(ByVal i As Integer) As String
        Return Celda(i, 1)
    End Function
    Public Function Modelo(ByVal i As Integer) As String
        Return Celda(i, 2)
    End Function
    Public Function Serie(ByVal i As Integer) As String
        Return Celda(i, 3)
    End Function
    Public Function toneladas(ByVal i As Integer) As Integer
        ' Val reads the leading number and CInt rounds it. For example, "12.7 t" gives 12.7, which
        ' becomes 13, and text with no leading number gives 0.
        Return CInt(Val(Celda(i, 4)))
    End Function

    ''' <summary>
    ''' Sets the grid to view only: no editing and no trailing new row. paraCaptura reverses both.
    ''' </summary>
    Public Sub paraVisualizar()
        grdVehiculos.ReadOnly = True
        grdVehiculos.AllowUserToAddRows = False
    End Sub

    Friend Sub paraCaptura()
        grdVehiculos.ReadOnly = False
        grdVehiculos.AllowUserToAddRows = True
    End Sub
End Class
