' Stand-in for the report engine: keeps a report's data sources and parameters for the viewer; no .rpt, no layout.
Imports System.ComponentModel
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Friend Origen As Object
        Friend Subinformes As New List(Of ReportDocument)

        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition

        ''' <summary>A DataSet or a DataTable; its tables are read when a viewer shows the report.</summary>
        Public Sub SetDataSource(ByVal origen As Object)
            Me.Origen = origen
        End Sub

        ''' <summary>Sets a parameter by name: a new name goes last, a known one gets the new value.</summary>
        Public Sub SetParameterValue(ByVal nombre As String, ByVal valor As Object)
            Dim p = DataDefinition.Parametros.Find(Function(x) x.Nombre = nombre)
            If p Is Nothing Then
                p = New CampoParametro With {.Nombre = nombre}
                DataDefinition.Parametros.Add(p)
            End If
            p.Valor = valor
        End Sub

        ''' <summary>Subreport i, created the first time it is asked for.</summary>
        Public ReadOnly Property Subreports(ByVal i As Integer) As ReportDocument
            Get
                Return EnDemanda(Subinformes, i)
            End Get
        End Property
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    Public Class PrintOptions
        Public Property PaperSize As PaperSize
        Public Property PaperOrientation As PaperOrientation
    End Class

    Public Class Section
    End Class

    Public Class ReportDefinition
        Private mSecciones As New List(Of Section)

        ''' <summary>Section i, created the first time it is asked for.</summary>
        Public ReadOnly Property Sections(ByVal i As Integer) As Section
            Get
                Return EnDemanda(mSecciones, i)
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Friend Parametros As New List(Of CampoParametro)

        ''' <summary>The parameters in the order first set.</summary>
        Public ReadOnly Property ParameterFields(ByVal i As Integer) As IParameterField
            Get
                Return Parametros(i)
            End Get
        End Property
    End Class

    Friend Class CampoParametro
        Implements IParameterField
        Friend Nombre As String
        Friend Valor As Object

        Public ReadOnly Property Name As String Implements IParameterField.Name
            Get
                Return Nombre
            End Get
        End Property

        Public ReadOnly Property Value As Object Implements IParameterField.Value
            Get
                Return Valor
            End Get
        End Property
    End Class

    Friend Module Mod_Reporte
        Friend Function EnDemanda(Of T As New)(ByVal lista As List(Of T), ByVal i As Integer) As T
            While lista.Count <= i
                lista.Add(New T)
            End While
            Return lista(i)
        End Function
    End Module

End Namespace
