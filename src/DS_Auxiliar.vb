''' <summary>
''' Auxiliary DataSet of the form: the goods and vehicles of the request and the unit and packing
''' catalogues. The catalogue tables have no primary key, since EnlazarControles reads their files
''' again on Nuevo and Copiar.
''' </summary>
<System.ComponentModel.DesignerCategory("code")> _
Partial Public Class DS_Auxiliar
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Tabla creates every column as String, including Cantidad, Costo and Toneladas.
    ''' </summary>
    Public ReadOnly RelacionAvituallamiento As RelacionAvituallamientoDataTable = Tabla(Of RelacionAvituallamientoDataTable)("RelacionAvituallamiento", "Descripcion", "Cantidad", "Embalaje", "Costo", "nombreEmbalaje")
    Public ReadOnly RelacionVehiculos As RelacionVehiculosDataTable = Tabla(Of RelacionVehiculosDataTable)("RelacionVehiculos", "Placa", "Marca", "Modelo", "Serie", "Toneladas")
    Public ReadOnly RelacionHerramientas As DataTable = Tabla(Of DataTable)("RelacionHerramientas", "Descripcion", "Cantidad")
    Public ReadOnly EMBALAJES As DataTable = Tabla(Of DataTable)("EMBALAJES", "NID", "DESCRIPCION", "CBAJA")
    Public ReadOnly TIPO_UNIDADES As DataTable = Tabla(Of DataTable)("TIPO_UNIDADES", "NID", "DESCRIPCION", "CBAJA")

    ''' <summary>
    ''' Tables become part of the DataSet only here. Until then the fields hold loose tables.
    ''' </summary>
    Public Sub New()
        Me.DataSetName = "DS_Auxiliar"
        Me.Tables.AddRange(New DataTable() {RelacionAvituallamiento, RelacionVehiculos, RelacionHerramientas, EMBALAJES, TIPO_UNIDADES})
    End Sub

    ''' <summary>
    ''' T must be a DataTable with a parameterless constructor, so the typed subclasses below get
    ''' the same named String columns as plain tables.
    ''' </summary>
    Private Shared Function Tabla(Of T As {DataTable, New})(ByVal nombre As String, ByVal ParamArray columnas() As String) As T
        Tabla = New T
        Tabla.TableName = nombre
        For Each columna As String In columnas
            Tabla.Columns.Add(columna, GetType(String))
        Next
    End Function

    Public Class RelacionAvituallamientoDataTable
        Inherits DataTable
        ''' <summary>
        ''' Rows.Add maps by position, so the arguments must follow the column order Descripcion,
        ''' Cantidad, Embalaje, Costo, nombreEmbalaje.
        ''' </summary>
        Public Function AddRelacionAvituallamientoRow(ByVal Descripcion As String, ByVal Cantidad As String, ByVal Embalaje As String, ByVal Costo As String, ByVal nombreEmbalaje As String) As DataRow
            Return Rows.Add(Descripcion, Cantidad, Embalaje, Costo, nombreEmbalaje)
        End Function
    End Class

    Public Class RelacionVehiculosDataTable
        Inherits DataTable
        Public Function AddRelacionVehiculosRow(ByVal Placa As String, ByVal Marca As String, ByVal Modelo As String, ByVal Serie As String, ByVal Toneladas As Integer) As DataRow
            ' Toneladas arrives as an Integer and is stored in a String column. For example, 13 is
            ' stored as "13".
            Return Rows.Add(Placa, Marca, Modelo, Serie, Toneladas)
        End Function
    End Class
End Class
