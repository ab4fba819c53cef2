' Stands in for the Infragistics controls: shared appearances, enums, value lists, data source.
Imports System.ComponentModel

Namespace Infragistics.Win
    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum
    Public Enum Alpha
        Opaque
        Transparent
        UseAlphaLevel
    End Enum
    ' Values of ComboBoxStyle: the combo's own DropDownStyle takes them.
    Public Enum DropDownStyle
        DropDown = 1
        DropDownList = 2
    End Enum
    Public Enum EmbeddableElementDisplayStyle
        Office2007
    End Enum
    Public Enum GradientAlignment
        Element
    End Enum
    Public Enum GradientStyle
        None
        Vertical
        Horizontal
    End Enum
    Public Enum HeaderStyle
        WindowsXPCommand
        XPThemed
    End Enum
    Public Enum ImageBackgroundStyle
        Centered
        Stretched
    End Enum
    Public Enum TextTrimming
        EllipsisCharacter
    End Enum
    Public Enum UIElementBorderStyle
        None
        Dotted
        Solid
    End Enum
    Public Enum UIElementButtonStyle
        Button3D
        FlatBorder3D
    End Enum

    ' Styling only: kept, never drawn.
    Public Class Appearance
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorDisabled As Color
        Public Property BorderColor As Color
        Public Property ForeColor As Color
        Public Property BackColorAlpha As Alpha
        Public Property ImageBackgroundAlpha As Alpha
        Public Property ThemedElementAlpha As Alpha
        Public Property BackGradientAlignment As GradientAlignment
        Public Property BackGradientStyle As GradientStyle
        Public Property Image As Object
        Public Property ImageBackground As Image
        Public Property ImageBackgroundStretchMargins As ImageBackgroundStretchMargins
        Public Property ImageBackgroundStyle As ImageBackgroundStyle
        Public Property TextHAlignAsString As String
        Public Property TextTrimming As TextTrimming
        Public ReadOnly Property FontData As New FontData
    End Class

    Public Class FontData
        Public Property BoldAsString As String
        Public Property Name As String
        Public Property SizeInPoints As Single
    End Class

    Public Class ImageBackgroundStretchMargins
        ''' <summary>
        ''' The four margins are ignored and kept nowhere, unlike Infragistics, where they become
        ''' the Left, Top, Right and Bottom values.
        ''' </summary>
        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
        End Sub
    End Class

    ' The combo shows DisplayText and gives DataValue.
    Public Class ValueListItem
        Public Property DataValue As Object
        Public Property DisplayText As String
        Public Overrides Function ToString() As String
            Return If(DisplayText, Convert.ToString(DataValue))
        End Function
    End Class

    Friend Module Datos
        ' The list of DataSource + DataMember (the table's DefaultView for a DataSet).
        Friend Function Lista(ds As Object, dm As String) As IList
            If TypeOf ds Is DataSet Then Return CType(ds, DataSet).Tables(dm).DefaultView
            Return ListBindingHelper.GetList(ds, dm)
        End Function

        Friend Function Campo(o As Object, k As String) As Object
            Return TypeDescriptor.GetProperties(o)(k).GetValue(o)
        End Function

        ' The text an editor shows for a value: a drop-down's DisplayMember, a number in the numeric
        ' editor's FormatString.
        Friend Function Mostrar(editor As Control, v As Object) As String
            If TypeOf editor Is UltraWinGrid.UltraCombo Then Return CType(editor, UltraWinGrid.UltraCombo).Texto(v)
            Dim n = TryCast(editor, UltraWinEditors.UltraNumericEditor)
            If n IsNot Nothing AndAlso n.FormatString <> "" AndAlso IsNumeric(v) Then Return CDec(v).ToString(n.FormatString, n.FormatProvider)
            Return Convert.ToString(v)
        End Function

        ' Loose equality: "1", 1 and 1D are the same value.
        Friend Function Igual(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing OrElse IsDBNull(a) OrElse IsDBNull(b) Then Return False
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return CDec(a) = CDec(b)
            Return CStr(a) = CStr(b)
        End Function
    End Module
End Namespace

Namespace Infragistics.Win.UltraWinScrollBar
    Public Class ScrollBarLook
        Public Property Appearance As Appearance
        Public Property AppearanceHorizontal As Appearance
        Public Property AppearanceVertical As Appearance
        Public Property TrackAppearanceHorizontal As Appearance
        Public Property TrackAppearanceVertical As Appearance
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinMaskedEdit
    Public Enum MaskMode
        Raw
    End Enum
End Namespace

Namespace Infragistics.Win.UltraWinTabs
    Public Enum TabOrientation
        LeftTop
    End Enum
    Public Enum TextOrientation
        Horizontal
    End Enum
End Namespace

Namespace Infragistics.Win.UltraWinDataSource
    Public Class UltraDataSource
        Inherits Component
        Implements ISupportInitialize
        ''' <summary>
        ''' Only a Key is kept on the band and there are no columns or rows, while an Infragistics
        ''' UltraDataSource defines columns on its band and holds rows to bind.
        ''' </summary>
        Public ReadOnly Property Band As New UltraDataBand
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class

    Public Class UltraDataBand
        Public Property Key As String
    End Class
End Namespace
