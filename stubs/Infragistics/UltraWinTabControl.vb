' Stands in for the Infragistics controls: the tab control.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinTabControl
    Public Enum ViewStyle
        Office2007
    End Enum

    Public Class UltraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        ''' <summary>
        ''' Tabs is a plain list: adding an UltraTab shows nothing, since only TabPage controls
        ''' added to the control become tabs, whereas Infragistics shows every tab in Tabs.
        ''' </summary>
        Public ReadOnly Property Tabs As New List(Of UltraTab)
        Public Property SharedControlsPage As UltraTabSharedControlsPage
        Public Property TabOrientation As UltraWinTabs.TabOrientation
        Public Property TextOrientation As UltraWinTabs.TextOrientation
        Public Property ViewStyle As ViewStyle

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New Paginas(Me)
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit : End Sub

        ' Only pages become tabs: the shared controls page is left out.
        Private Class Paginas
            Inherits TabControl.ControlCollection
            Public Sub New(t As TabControl)
                MyBase.New(t)
            End Sub
            Public Overrides Sub Add(c As Control)
                If TypeOf c Is TabPage Then MyBase.Add(c)
            End Sub
        End Class
    End Class

    ' A tab is its page: its Text is the page's.
    Public Class UltraTab
        Public Property TabPage As UltraTabPageControl
        Public Property Text As String
            Get
                Return TabPage.Text
            End Get
            Set(v As String)
                TabPage.Text = v
            End Set
        End Property
    End Class

    Public Class UltraTabPageControl
        Inherits TabPage
    End Class

    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class
End Namespace
