' Stands in for the Infragistics controls: the grid and the table drop-down.
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinEditors

Namespace Infragistics.Win.UltraWinGrid
    Public Enum AllowAddNew
        [Default]
        TemplateOnBottom
    End Enum
    Public Enum AllowRowSummaries
        [False]
    End Enum
    Public Enum CellClickAction
        EditAndSelectText
    End Enum
    Public Enum CellDisplayStyle
        FormattedText
    End Enum
    Public Enum HeaderClickAction
        SortMulti
    End Enum
    Public Enum ScrollBounds
        ScrollToFill
    End Enum
    Public Enum ScrollStyle
        Immediate
    End Enum
    Public Enum SelectType
        [Single]
    End Enum
    Public Enum SortIndicator
        None
        Ascending
    End Enum
    ' Values of ComboBoxStyle: the combo's own DropDownStyle takes them.
    Public Enum UltraComboStyle
        DropDown = 1
        DropDownList = 2
    End Enum
    Public Enum ViewStyleBand
        OutlookGroupBy
    End Enum

    Public Class UltraGridLayout
        Public ReadOnly Property Override As New UltraGridOverride
        Public ReadOnly Property AddNewBox As New AddNewBox
        Public ReadOnly Property GroupByBox As New GroupByBox
        Public ReadOnly Property BandsSerializer As New List(Of UltraGridBand)
        Public Property Appearance As Appearance
        Public Property CaptionAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBarLook As UltraWinScrollBar.ScrollBarLook
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand
    End Class

    ' AllowUpdate acts on the grid at once (AllowAddNew and AllowDelete at its EndInit); the rest
    ' only styles.
    Public Class UltraGridOverride
        ''' <summary>
        ''' Only the grid's own layout override gets Grid, so a band's Override (and any AllowUpdate
        ''' set there) changes nothing here, whereas Infragistics applies band overrides to that
        ''' band.
        ''' </summary>
        Friend Grid As UltraGrid
        Private editar As DefaultableBoolean
        Public Property AllowUpdate As DefaultableBoolean
            Get
                Return editar
            End Get
            Set(v As DefaultableBoolean)
                editar = v
                Grid?.Aplicar()
            End Set
        End Property
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowDelete As DefaultableBoolean
        Public Property AllowRowSummaries As AllowRowSummaries
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleHeader As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property RowSelectors As DefaultableBoolean
        Public Property SelectTypeRow As SelectType
        Public Property ActiveCellAppearance As Appearance
        Public Property ActiveRowAppearance As Appearance
        Public Property CardAreaAppearance As Appearance
        Public Property CellAppearance As Appearance
        Public Property CellButtonAppearance As Appearance
        Public Property FilterCellAppearance As Appearance
        Public Property FilterClearButtonAppearance As Appearance
        Public Property FilterRowPromptAppearance As Appearance
        Public Property GroupByRowAppearance As Appearance
        Public Property HeaderAppearance As Appearance
        Public Property RowAlternateAppearance As Appearance
        Public Property RowAppearance As Appearance
        Public Property RowSelectorAppearance As Appearance
        Public Property SelectedCellAppearance As Appearance
        Public Property SelectedRowAppearance As Appearance
        Public Property TemplateAddRowAppearance As Appearance
    End Class

    Public Class AddNewBox
        Public Property Appearance As Appearance
        Public Property ButtonAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property ButtonConnectorColor As Color
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property Hidden As Boolean
        Public Property Prompt As String
    End Class

    Public Class GroupByBox
        Public Property Appearance As Appearance
        Public Property BandLabelAppearance As Appearance
        Public Property PromptAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property ButtonBorderStyle As UIElementBorderStyle
    End Class

    Public Class UltraGridBand
        Public Property Key As String
        Public ReadOnly Property Columns As New ArrayList
        Public ReadOnly Property Override As New UltraGridOverride
        Public Sub New(key As String, parentIndex As Integer)
            Me.Key = key
        End Sub
    End Class

    Public Class UltraGridColumn
        Public Property Key As String
        Public ReadOnly Property Header As New Encabezado
        Public Property Hidden As Boolean
        Public Property Width As Integer
        Public Property EditorControl As Control
        Public Property CellDisplayStyle As CellDisplayStyle
        Public Property CellMultiLine As DefaultableBoolean
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        ''' <summary>
        ''' Only key and hidden are kept; the index, value list, sort index and sort indicator are
        ''' ignored, so no column starts sorted as it can in Infragistics.
        ''' </summary>
        Public Sub New(key As String, index As Integer, valueList As Object, sortIndex As Integer, sortIndicator As SortIndicator, hidden As Boolean)
            Me.Key = key
            Me.Hidden = hidden
        End Sub
    End Class

    Public Class Encabezado
        Public Property VisiblePosition As Integer
    End Class

    Public Class UltraGridRow
        Private ReadOnly g As UltraGrid, o As Object
        Friend Sub New(g As UltraGrid, o As Object)
            Me.g = g
            Me.o = o
        End Sub
        Public ReadOnly Property Cells(key As String) As UltraGridCell
            Get
                Return New UltraGridCell(g.Columna(key), Campo(o, key))
            End Get
        End Property
    End Class

    Public Class UltraGridCell
        Private ReadOnly c As UltraGridColumn
        ''' <summary>
        ''' Value is read-only here, the field as read when Cells was called; in Infragistics
        ''' setting a cell's Value changes the row.
        ''' </summary>
        Public ReadOnly Property Value As Object
        Friend Sub New(c As UltraGridColumn, v As Object)
            Me.c = c
            Value = v
        End Sub
        ' The editor's text for the value.
        Public ReadOnly Property Text As String
            Get
                Return Mostrar(c?.EditorControl, Value)
            End Get
        End Property
    End Class

    ' A DataGridView kept in step by hand with the list of DataSource + DataMember (Mono's bound
    ' new row adds phantom rows). EndInit binds it and makes the band's columns.
    Public Class UltraGrid
        Inherits UserControl
        Implements ISupportInitialize
        Private WithEvents g As New DataGridView With {.Dock = DockStyle.Fill}
        Private vista As IBindingList, ocupado As Boolean
        ''' <summary>
        ''' Of the layout, only the override's update, add and delete flags and the band columns
        ''' take effect; appearances, borders, scrolling and captions are kept but change nothing,
        ''' unlike Infragistics.
        ''' </summary>
        Public ReadOnly Property DisplayLayout As New UltraGridLayout
        Public Property UseOsThemes As DefaultableBoolean

        Public Sub New()
            Controls.Add(g)
            DisplayLayout.Override.Grid = Me
            Aplicar()
        End Sub

        ''' <summary>
        ''' Setting these binds nothing: only the first EndInit that finds a band keyed by
        ''' DataMember binds, and later changes never rebind, while Infragistics binds on assignment
        ''' and can make columns from the data.
        ''' </summary>
        Public Property DataSource As Object
        Public Property DataMember As String
        ' The rows of the bound list itself, so code reads them at any time.
        Public ReadOnly Property Rows As List(Of UltraGridRow)
            Get
                Return Filas().Cast(Of Object).Select(Function(o) New UltraGridRow(Me, o)).ToList()
            End Get
        End Property

        Friend Function Filas() As IList
            Return Lista(DataSource, DataMember)
        End Function
        Friend Function Columna(k As String) As UltraGridColumn
            Return DisplayLayout.BandsSerializer.SelectMany(Function(b) b.Columns.Cast(Of UltraGridColumn)).FirstOrDefault(Function(c) c.Key = k)
        End Function

        Friend Sub Aplicar()
            Dim o = DisplayLayout.Override
            g.ReadOnly = o.AllowUpdate = DefaultableBoolean.False
            ' Mono brings the add row back later only if no cell stood in it when it was taken away.
            If g.ReadOnly OrElse o.AllowAddNew <> AllowAddNew.TemplateOnBottom Then g.CurrentCell = Nothing
            g.AllowUserToAddRows = Not g.ReadOnly AndAlso o.AllowAddNew = AllowAddNew.TemplateOnBottom
            g.AllowUserToDeleteRows = Not g.ReadOnly AndAlso o.AllowDelete <> DefaultableBoolean.False
        End Sub

        Private Sub Llenar(Optional s As Object = Nothing, Optional e As ListChangedEventArgs = Nothing)
            If ocupado Then Return
            ocupado = True
            g.Rows.Clear()
            For Each o In vista
                g.Rows(g.Rows.Add(g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) Campo(o, c.Name)).ToArray())).Tag = o
            Next
            ocupado = False
        End Sub

        ' An edited cell goes to its list row; the template row's first edit adds one.
        ' Mono gives the template row's value only once the row is committed, after this event.
        Private Sub g_CellValueChanged(s As Object, e As DataGridViewCellEventArgs) Handles g.CellValueChanged
            If ocupado OrElse e.RowIndex < 0 Then Return
            Dim r = g.Rows(e.RowIndex), k = g.Columns(e.ColumnIndex).Name
            If r.IsNewRow Then BeginInvoke(New Action(Sub() Guardar(r, k))) Else Guardar(r, k)
        End Sub
        Private Sub Guardar(r As DataGridViewRow, k As String)
            If r.Index < 0 OrElse r.IsNewRow Then Return
            ocupado = True
            Try
                If r.Tag Is Nothing Then r.Tag = vista.AddNew()
                Dim v = r.Cells(k).Value
                ' A value the row refuses is dropped with no message; Infragistics raises the
                ' grid's Error event and by default shows the data error.
                TypeDescriptor.GetProperties(r.Tag)(k).SetValue(r.Tag, If(v Is Nothing OrElse v.Equals(""), DBNull.Value, v))
                CType(r.Tag, IEditableObject).EndEdit()
            Catch
            End Try
            ocupado = False
        End Sub

        Private Sub g_UserDeletingRow(s As Object, e As DataGridViewRowCancelEventArgs) Handles g.UserDeletingRow
            ' The row goes with no prompt, where Infragistics by default asks the user to confirm
            ' the delete.
            If e.Row.Tag Is Nothing Then Return
            ocupado = True
            vista.Remove(e.Row.Tag)
            ocupado = False
        End Sub

        ' The current cell of a numeric column keeps its raw value, the one that is edited.
        Private Sub g_CellFormatting(s As Object, e As DataGridViewCellFormattingEventArgs) Handles g.CellFormatting
            Dim c = TryCast(g.Columns(e.ColumnIndex).Tag, Control)
            If c Is Nothing OrElse TypeOf c Is UltraNumericEditor AndAlso g.CurrentCellAddress = New Point(e.ColumnIndex, e.RowIndex) Then Return
            e.Value = Mostrar(c, e.Value)
            e.FormattingApplied = True
        End Sub

        Private Sub g_EditingControlShowing(s As Object, e As DataGridViewEditingControlShowingEventArgs) Handles g.EditingControlShowing
            RemoveHandler e.Control.KeyPress, AddressOf Tecla
            AddHandler e.Control.KeyPress, AddressOf Tecla
        End Sub
        Private Sub Tecla(s As Object, e As KeyPressEventArgs)
            Dim n = TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, UltraNumericEditor)
            If n IsNot Nothing AndAlso Not n.Acepta(e.KeyChar) Then e.Handled = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim b = DisplayLayout.BandsSerializer.Find(Function(x) x.Key = DataMember)
            If b Is Nothing OrElse vista IsNot Nothing Then Return
            Aplicar()
            vista = Filas()
            AddHandler vista.ListChanged, AddressOf Llenar
            For Each c In b.Columns.Cast(Of UltraGridColumn).OrderBy(Function(x) x.Header.VisiblePosition)
                Dim col = If(TypeOf c.EditorControl Is UltraCombo, New DataGridViewColumn(New CeldaCombo), New DataGridViewTextBoxColumn)
                col.Name = c.Key
                col.HeaderText = c.Key
                col.Visible = Not c.Hidden
                col.Tag = c.EditorControl
                If c.Width > 0 Then col.Width = c.Width
                If c.CellMultiLine = DefaultableBoolean.True Then col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                g.Columns.Add(col)
            Next
            Llenar()
        End Sub
    End Class

    ' A cell edited with a drop-down of an UltraCombo's rows; the value is the row's ValueMember.
    Friend Class CeldaCombo
        Inherits DataGridViewTextBoxCell
        Public Overrides ReadOnly Property EditType As Type
            Get
                Return GetType(EditorCombo)
            End Get
        End Property
        ' The base is not called: under Mono it puts its own text box in place of the editor.
        Public Overrides Sub InitializeEditingControl(fila As Integer, v As Object, estilo As DataGridViewCellStyle)
            Dim c = CType(DataGridView.EditingControl, EditorCombo)
            c.DropDownStyle = ComboBoxStyle.DropDownList
            c.Items.Clear()
            ' The list shows only each row's DisplayMember text as a pick-only list, not the
            ' multi-column drop-down grid that Infragistics shows.
            c.Items.AddRange(CType(OwningColumn.Tag, UltraCombo).Elementos())
            c.SelectedItem = c.Items.Cast(Of ValueListItem).FirstOrDefault(Function(i) Igual(i.DataValue, GetValue(fila)))
            c.EditingControlDataGridView = DataGridView
        End Sub
    End Class

    Friend Class EditorCombo
        Inherits DataGridViewComboBoxEditingControl
        Public Overrides Function GetEditingControlFormattedValue(c As DataGridViewDataErrorContexts) As Object
            Return Convert.ToString(TryCast(SelectedItem, ValueListItem)?.DataValue)
        End Function
        Protected Overrides Sub OnSelectionChangeCommitted(e As EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            EditingControlDataGridView.NotifyCurrentCellDirty(True)
        End Sub
    End Class

    ' A drop-down of a bound table: shows DisplayMember, stands for ValueMember.
    Public Class UltraCombo
        Inherits ComboBox
        Implements ISupportInitialize
        Public Shadows Property DataSource As Object
        Public Property DataMember As String
        ''' <summary>
        ''' AutoEdit, CharacterCasing and LimitToList are only stored, unlike Infragistics, where
        ''' CharacterCasing changes the case of typed text and LimitToList refuses text not in the
        ''' list.
        ''' </summary>
        Public Property AutoEdit As Boolean
        Public Property CharacterCasing As CharacterCasing
        Public Property LimitToList As Boolean
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public ReadOnly Property DisplayLayout As New UltraGridLayout

        Public Sub DataBind()
            MyBase.DataSource = Lista(DataSource, DataMember)
        End Sub
        Friend Function Elementos() As ValueListItem()
            Return Lista(DataSource, DataMember).Cast(Of Object).Select(Function(o) New ValueListItem With {.DataValue = Campo(o, ValueMember), .DisplayText = Convert.ToString(Campo(o, DisplayMember))}).ToArray()
        End Function
        Friend Function Texto(v As Object) As String
            Dim it = Elementos().FirstOrDefault(Function(i) Igual(i.DataValue, v))
            Return If(it Is Nothing, Convert.ToString(v), it.DisplayText)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If DataSource IsNot Nothing Then DataBind()
        End Sub
    End Class
End Namespace
