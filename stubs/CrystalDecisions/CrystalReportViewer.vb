' Stand-in for the report viewer: shows a report's parameters and data tables as plain lists; no pages, no printing.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private mReporte As Object

        Public Sub New()
            AutoScroll = True
        End Sub

        ''' <summary>Setting it shows the report: the ListView "lstParametros" (Name, Value as text) and,
        ''' for each table of the report and its subreports, a DataGridView "grd" &amp; TableName.</summary>
        Public Property ReportSource As Object
            Get
                Return mReporte
            End Get
            Set(ByVal value As Object)
                mReporte = value
                Mostrar(TryCast(value, ReportDocument))
            End Set
        End Property

        Private Sub Mostrar(ByVal rpt As ReportDocument)
            Controls.Clear()
            If rpt Is Nothing Then Return
            Dim vistas As New List(Of Control)
            Dim lst As New ListView With {.Name = "lstParametros", .View = View.Details, .Dock = DockStyle.Top, .Height = 250}
            lst.Columns.Add("Parámetro", 160)
            lst.Columns.Add("Valor", 400)
            For Each p In rpt.DataDefinition.Parametros
                lst.Items.Add(p.Nombre).SubItems.Add(Convert.ToString(p.Valor))
            Next
            vistas.Add(lst)
            Dim tablas As New List(Of DataTable)
            For Each d In {rpt}.Concat(rpt.Subinformes)
                If TypeOf d.Origen Is DataSet Then tablas.AddRange(CType(d.Origen, DataSet).Tables.Cast(Of DataTable))
                If TypeOf d.Origen Is DataTable Then tablas.Add(d.Origen)
            Next
            For Each t In tablas.Distinct()
                vistas.Add(New Label With {.Text = t.TableName, .Dock = DockStyle.Top})
                vistas.Add(Rejilla(t))
            Next
            For i = vistas.Count - 1 To 0 Step -1 ' Dock Top puts the last added on top
                vistas(i).TabIndex = i
                Controls.Add(vistas(i))
            Next
        End Sub

        Private Function Rejilla(ByVal t As DataTable) As DataGridView
            Dim g As New DataGridView With {.Name = "grd" & t.TableName, .Dock = DockStyle.Top, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False}
            For Each c As DataColumn In t.Columns
                Dim col As DataGridViewColumn = New DataGridViewTextBoxColumn
                If c.DataType Is GetType(Byte()) Then
                    col = New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom, .Width = 250}
                    g.RowTemplate.Height = 80
                End If
                col.Name = c.ColumnName
                col.HeaderText = c.ColumnName
                g.Columns.Add(col)
            Next
            For Each r As DataRow In t.Rows
                g.Rows.Add(r.ItemArray.Select(AddressOf Celda).ToArray())
            Next
            g.Height = g.ColumnHeadersHeight + g.RowTemplate.Height * t.Rows.Count + 20
            Return g
        End Function

        ' A Byte() cell becomes its picture (Nothing when it holds no image).
        Private Shared Function Celda(ByVal v As Object) As Object
            If Not TypeOf v Is Byte() Then Return If(IsDBNull(v), Nothing, v)
            Try
                Return Image.FromStream(New MemoryStream(CType(v, Byte())))
            Catch
                Return Nothing
            End Try
        End Function
    End Class

End Namespace
