' Declares the designer-managed half of a Windows Forms window for an avituallamiento document:
' header text boxes, date pickers, tab pages, grids, combos, an attachments control and binding
' sources, with two instances of the DS_Auxiliar data set as their data holders. The form inherits
' DefaultForm and implements MFB, both from MdlGeneralesEX. The constructor runs
' InitializeComponent, and Dispose releases the components container before handing off to the
' base form.
Imports System.Data.SqlClient
Imports MdlGeneralesEX
Imports CrystalDecisions.CrystalReports.Engine
Imports Infragistics.Win.UltraWinGrid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DocumentoAvituallamiento
    Inherits MdlGeneralesEX.DefaultForm
    Implements MdlGeneralesEX.MFB

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents, these fields wire up any Handles clause in this class whenever they are
    ''' assigned, and reassigning one moves those handlers to the new control. Friend lets other
    ''' code in the same assembly reach them directly.
    ''' </summary>
    Friend WithEvents txtReferenciaAduana As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtobservacionessupervisor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblCometariosRecinto As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtDescripcion As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblDescripcion As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents grpEncabezado As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lstCodigos As System.Windows.Forms.ListView
    Friend WithEvents codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtpFechaDeCreacion As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents txtEstado As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel26 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtEmisor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel27 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel28 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtCodigo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel29 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' One of two independent DS_Auxiliar instances (see DS_Auxiliar1 below); rows filled into one
    ''' are not visible through the other, so bindings must target the instance that was loaded.
    ''' </summary>
    Friend WithEvents DS_Auxiliar As AduanaAvituallamiento.DS_Auxiliar
    Friend WithEvents ARCHIVOSBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RECINTOSBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblReferenciaAduana As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GpoPeriodo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fechaInicio As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents gridRelacionEquipo As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents RelacionEquipoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DS_Auxiliar1 As AduanaAvituallamiento.DS_Auxiliar
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents fechaFin As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents RelacionVehiculosBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UcArchivos1 As MdlGeneralesEX.ucArchivos
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents cmbTipoMovimiento As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UcVehiculos1 As MdlGeneralesEX.ucVehiculos
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtGridCantidad As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnBuscaBuque As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtMuelle As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtBuque As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cmbEmbalaje As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents EMBALAJESBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtNidBuque As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtNidMuelle As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtViaje As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtCosto As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtNewCosto As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents cmbUnidades As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UNIDADESBinding As System.Windows.Forms.BindingSource

    ''' <summary>
    ''' Starts as a plain new Object rather than Nothing, so reading it before any assignment does
    ''' not return Nothing.
    ''' </summary>
    Dim objParent As New Object
    ''' <summary>
    ''' These three Integer fields hold zero until code assigns them.
    ''' </summary>
    Dim tipoEquipo As Integer
    Dim tipoMaterial As Integer
    Dim tipoHerramienta As Integer
    ''' <summary>
    ''' Explicitly starts at zero, the same as the Integer default.
    ''' </summary>
    Dim intpObjDocumento As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first here, so every WithEvents field is set before any other
    ''' code touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True only on an explicit Dispose call, which is the only case
        ' where managed components are released; the Nothing check covers a form whose components
        ' container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always performs its own cleanup, whether or not
        ' components were released.
        MyBase.Dispose(disposing)
    End Sub
End Class
