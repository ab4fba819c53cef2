' Stands in for the Infragistics controls: label, button and group box.
Imports System.ComponentModel

Namespace Infragistics.Win.Misc
    Public Class UltraLabel
        Inherits Label
        Public Property Appearance As Appearance
    End Class

    Public Class UltraButton
        Inherits Button
        Private ap As Appearance
        Public Property ButtonStyle As UIElementButtonStyle
        ' The appearance's Image is shown on the button.
        Public Property Appearance As Appearance
            Get
                Return ap
            End Get
            Set(v As Appearance)
                ap = v
                Image = TryCast(v?.Image, Image)
            End Set
        End Property
    End Class

    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Public Property Appearance As Appearance
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class
End Namespace
