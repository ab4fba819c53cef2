' Stands in for the Infragistics controls: text, numeric, date and list editors.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinEditors
    Public Enum NumericType
        [Integer]
        [Double]
        [Decimal]
    End Enum

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize
        Public Property Appearance As Appearance
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property NullText As String
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class

    ' Takes digits only, and a decimal point unless NumericType is Integer.
    Public Class UltraNumericEditor
        Inherits UltraTextEditor
        Public Property NumericType As NumericType
        Public Property MaskInput As String
        Public Property FormatProvider As IFormatProvider
        Public Property FormatString As String
        Public Property MaskClipMode As UltraWinMaskedEdit.MaskMode
        Public Property MaskDisplayMode As UltraWinMaskedEdit.MaskMode
        Public Property Value As Object
            Get
                ' Value is always a Decimal or DBNull here, whatever NumericType is, while the
                ' Infragistics editor gives a value of the type that NumericType names.
                Return If(IsNumeric(Text), CObj(CDec(Text)), DBNull.Value)
            End Get
            Set(v As Object)
                Text = Convert.ToString(v)
            End Set
        End Property
        Friend Function Acepta(c As Char) As Boolean
            Return Char.IsControl(c) OrElse Char.IsDigit(c) OrElse (c = "."c AndAlso NumericType <> NumericType.Integer)
        End Function
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            e.Handled = Not Acepta(e.KeyChar)
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ' Value is a Date; out-of-range values (also on setting a limit) are moved into the range.
    Public Class UltraDateTimeEditor
        Inherits DateTimePicker
        Implements ISupportInitialize
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        ''' <summary>
        ''' ReadOnly is only stored and does not stop the date from being changed, unlike the
        ''' Infragistics editor, where it blocks editing.
        ''' </summary>
        Public Property [ReadOnly] As Boolean
        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub
        Public Shadows Property Value As Object
            Get
                Return MyBase.Value
            End Get
            Set(v As Object)
                ' Nothing is ignored like any other non-date, so the date cannot be cleared, while
                ' Infragistics accepts null as an empty value.
                If Not IsDate(v) Then Return
                Dim d As Date = CDate(v)
                MyBase.Value = If(d < MinDate, MinDate, If(d > MaxDate, MaxDate, d))
            End Set
        End Property
        Public Property DateTime As Date
            Get
                Return MyBase.Value
            End Get
            Set(v As Date)
                Value = v
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class

    ' Items are ValueListItems; Value is the selected item's DataValue.
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize
        Public Event SelectionChanged As EventHandler
        Public Property AutoComplete As Boolean
        Public Property LimitToList As Boolean
        Public Property ShowOverflowIndicator As Boolean
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        ' Setting a value that no item has (or Nothing) clears the selection.
        Public Property Value As Object
            Get
                Return TryCast(SelectedItem, ValueListItem)?.DataValue
            End Get
            Set(v As Object)
                SelectedIndex = Items.Cast(Of Object).ToList().FindIndex(Function(i) Igual(TryCast(i, ValueListItem)?.DataValue, v))
            End Set
        End Property
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectionChanged(Me, e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class
End Namespace
