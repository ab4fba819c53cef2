Partial Class DocumentoAvituallamiento
    Inherits MdlGeneralesEX.DefaultForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentoAvituallamiento))
        Dim Appearance127 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance128 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance129 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance130 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand7 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("TIPO_UNIDADES", -1)
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NID")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DESCRIPCION")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CBAJA")
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand8 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("RelacionAvituallamiento", -1)
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Descripcion", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cantidad")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Embalaje")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Costo")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("nombreEmbalaje")
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance146 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance147 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance148 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance149 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance150 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.txtGridCantidad = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtNewCosto = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.txtCosto = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtViaje = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.txtNidMuelle = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.btnBuscaBuque = New Infragistics.Win.Misc.UltraButton
        Me.txtMuelle = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtBuque = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UcVehiculos1 = New MdlGeneralesEX.ucVehiculos
        Me.txtNidBuque = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.txtobservacionessupervisor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblCometariosRecinto = New Infragistics.Win.Misc.UltraLabel
        Me.txtReferenciaAduana = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtDescripcion = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblReferenciaAduana = New Infragistics.Win.Misc.UltraLabel
        Me.lblDescripcion = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UcArchivos1 = New MdlGeneralesEX.ucArchivos
        Me.grpEncabezado = New Infragistics.Win.Misc.UltraGroupBox
        Me.lstCodigos = New System.Windows.Forms.ListView
        Me.codigo = New System.Windows.Forms.ColumnHeader
        Me.dtpFechaDeCreacion = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.txtEstado = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel26 = New Infragistics.Win.Misc.UltraLabel
        Me.txtEmisor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel27 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel28 = New Infragistics.Win.Misc.UltraLabel
        Me.txtCodigo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel29 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.GpoPeriodo = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmbTipoMovimiento = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.fechaFin = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.fechaInicio = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ARCHIVOSBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RECINTOSBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UNIDADESBinding = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmbUnidades = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.DS_Auxiliar1 = New DS_Auxiliar
        Me.cmbEmbalaje = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.gridRelacionEquipo = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.RelacionVehiculosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RelacionEquipoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.EMBALAJESBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.errorProviderForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGridCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNewCosto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.txtCosto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtViaje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNidMuelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMuelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBuque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNidBuque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.txtobservacionessupervisor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReferenciaAduana, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescripcion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.grpEncabezado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEncabezado.SuspendLayout()
        CType(Me.dtpFechaDeCreacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEstado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmisor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.GpoPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GpoPeriodo.SuspendLayout()
        CType(Me.cmbTipoMovimiento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fechaFin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fechaInicio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ARCHIVOSBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RECINTOSBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNIDADESBinding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUnidades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DS_Auxiliar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEmbalaje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridRelacionEquipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelacionVehiculosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelacionEquipoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EMBALAJESBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarraSuperior1
        '
        Me.BarraSuperior1.Size = New System.Drawing.Size(783, 42)
        '
        'txtGridCantidad
        '
        Me.txtGridCantidad.Location = New System.Drawing.Point(601, 307)
        Me.txtGridCantidad.MaskInput = "nnnnnnnnn"
        Me.txtGridCantidad.Name = "txtGridCantidad"
        Me.txtGridCantidad.Size = New System.Drawing.Size(100, 21)
        Me.txtGridCantidad.TabIndex = 40
        Me.txtGridCantidad.Visible = False
        '
        'txtNewCosto
        '
        Me.txtNewCosto.AutoSize = False
        Me.txtNewCosto.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtNewCosto.FormatProvider = New System.Globalization.CultureInfo("es-MX")
        Me.txtNewCosto.FormatString = "#,##0.00"
        Me.txtNewCosto.Location = New System.Drawing.Point(601, 280)
        Me.txtNewCosto.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtNewCosto.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtNewCosto.MaskInput = "{LOC}nnnnnnn.nn"
        Me.txtNewCosto.Name = "txtNewCosto"
        Me.txtNewCosto.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.txtNewCosto.Size = New System.Drawing.Size(100, 21)
        Me.txtNewCosto.TabIndex = 88
        Me.txtNewCosto.Visible = False
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.txtNewCosto)
        Me.UltraTabPageControl1.Controls.Add(Me.cmbUnidades)
        Me.UltraTabPageControl1.Controls.Add(Me.txtCosto)
        Me.UltraTabPageControl1.Controls.Add(Me.txtGridCantidad)
        Me.UltraTabPageControl1.Controls.Add(Me.txtViaje)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel3)
        Me.UltraTabPageControl1.Controls.Add(Me.txtNidMuelle)
        Me.UltraTabPageControl1.Controls.Add(Me.cmbEmbalaje)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel2)
        Me.UltraTabPageControl1.Controls.Add(Me.btnBuscaBuque)
        Me.UltraTabPageControl1.Controls.Add(Me.txtMuelle)
        Me.UltraTabPageControl1.Controls.Add(Me.txtBuque)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel1)
        Me.UltraTabPageControl1.Controls.Add(Me.UcVehiculos1)
        Me.UltraTabPageControl1.Controls.Add(Me.gridRelacionEquipo)
        Me.UltraTabPageControl1.Controls.Add(Me.txtNidBuque)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(75, 1)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(707, 395)
        '
        'txtCosto
        '
        Me.txtCosto.Location = New System.Drawing.Point(601, 334)
        Me.txtCosto.MaskInput = "{double:9.4}"
        Me.txtCosto.Name = "txtCosto"
        Me.txtCosto.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.txtCosto.Size = New System.Drawing.Size(100, 21)
        Me.txtCosto.TabIndex = 92
        Me.txtCosto.Visible = False
        '
        'txtViaje
        '
        Appearance123.BackColorDisabled = System.Drawing.Color.Beige
        Me.txtViaje.Appearance = Appearance123
        Me.txtViaje.Enabled = False
        Me.txtViaje.Location = New System.Drawing.Point(50, 10)
        Me.txtViaje.Name = "txtViaje"
        Me.txtViaje.ReadOnly = True
        Me.txtViaje.Size = New System.Drawing.Size(75, 21)
        Me.txtViaje.TabIndex = 91
        '
        'UltraLabel3
        '
        Me.UltraLabel3.AutoSize = True
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(13, 13)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(31, 14)
        Me.UltraLabel3.TabIndex = 90
        Me.UltraLabel3.Text = "Viaje"
        '
        'txtNidMuelle
        '
        Me.txtNidMuelle.Location = New System.Drawing.Point(576, 9)
        Me.txtNidMuelle.Name = "txtNidMuelle"
        Me.txtNidMuelle.Size = New System.Drawing.Size(10, 21)
        Me.txtNidMuelle.TabIndex = 89
        Me.txtNidMuelle.Visible = False
        '
        'UltraLabel2
        '
        Me.UltraLabel2.AutoSize = True
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(388, 13)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(39, 14)
        Me.UltraLabel2.TabIndex = 85
        Me.UltraLabel2.Text = "Muelle"
        '
        'btnBuscaBuque
        '
        Appearance124.Image = My.Resources.Buscar32
        Appearance124.ImageBackground = My.Resources.Buscar32
        Me.btnBuscaBuque.Appearance = Appearance124
        Me.btnBuscaBuque.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.btnBuscaBuque.Enabled = False
        Me.btnBuscaBuque.Location = New System.Drawing.Point(128, 8)
        Me.btnBuscaBuque.Name = "btnBuscaBuque"
        Me.btnBuscaBuque.Size = New System.Drawing.Size(28, 25)
        Me.btnBuscaBuque.TabIndex = 82
        '
        'txtMuelle
        '
        Appearance125.BackColorDisabled = System.Drawing.Color.Beige
        Me.txtMuelle.Appearance = Appearance125
        Me.txtMuelle.Enabled = False
        Me.txtMuelle.Location = New System.Drawing.Point(432, 10)
        Me.txtMuelle.Name = "txtMuelle"
        Me.txtMuelle.ReadOnly = True
        Me.txtMuelle.Size = New System.Drawing.Size(140, 21)
        Me.txtMuelle.TabIndex = 84
        '
        'txtBuque
        '
        Appearance126.BackColorDisabled = System.Drawing.Color.Beige
        Me.txtBuque.Appearance = Appearance126
        Me.txtBuque.Enabled = False
        Me.txtBuque.Location = New System.Drawing.Point(213, 10)
        Me.txtBuque.Name = "txtBuque"
        Me.txtBuque.ReadOnly = True
        Me.txtBuque.Size = New System.Drawing.Size(150, 21)
        Me.txtBuque.TabIndex = 83
        '
        'UltraLabel1
        '
        Me.UltraLabel1.AutoSize = True
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(171, 13)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(38, 14)
        Me.UltraLabel1.TabIndex = 80
        Me.UltraLabel1.Text = "Buque"
        '
        'UcVehiculos1
        '
        Me.UcVehiculos1.BackColor = System.Drawing.Color.Transparent
        Me.UcVehiculos1.Location = New System.Drawing.Point(8, 235)
        Me.UcVehiculos1.Name = "UcVehiculos1"
        Me.UcVehiculos1.Size = New System.Drawing.Size(688, 150)
        Me.UcVehiculos1.TabIndex = 37
        '
        'txtNidBuque
        '
        Me.txtNidBuque.Location = New System.Drawing.Point(368, 10)
        Me.txtNidBuque.Name = "txtNidBuque"
        Me.txtNidBuque.Size = New System.Drawing.Size(14, 21)
        Me.txtNidBuque.TabIndex = 88
        Me.txtNidBuque.Visible = False
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.txtobservacionessupervisor)
        Me.UltraTabPageControl2.Controls.Add(Me.lblCometariosRecinto)
        Me.UltraTabPageControl2.Controls.Add(Me.txtReferenciaAduana)
        Me.UltraTabPageControl2.Controls.Add(Me.txtDescripcion)
        Me.UltraTabPageControl2.Controls.Add(Me.lblReferenciaAduana)
        Me.UltraTabPageControl2.Controls.Add(Me.lblDescripcion)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(707, 395)
        '
        'txtobservacionessupervisor
        '
        Appearance127.BackColorDisabled = System.Drawing.Color.Beige
        Me.txtobservacionessupervisor.Appearance = Appearance127
        Me.txtobservacionessupervisor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtobservacionessupervisor.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtobservacionessupervisor.Enabled = False
        Me.txtobservacionessupervisor.Location = New System.Drawing.Point(32, 286)
        Me.txtobservacionessupervisor.Multiline = True
        Me.txtobservacionessupervisor.Name = "txtobservacionessupervisor"
        Me.txtobservacionessupervisor.NullText = "No hay comentarios"
        Me.txtobservacionessupervisor.Scrollbars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobservacionessupervisor.Size = New System.Drawing.Size(496, 78)
        Me.txtobservacionessupervisor.TabIndex = 45
        '
        'lblCometariosRecinto
        '
        Appearance128.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.lblCometariosRecinto.Appearance = Appearance128
        Me.lblCometariosRecinto.AutoSize = True
        Me.lblCometariosRecinto.Location = New System.Drawing.Point(31, 270)
        Me.lblCometariosRecinto.Name = "lblCometariosRecinto"
        Me.lblCometariosRecinto.Size = New System.Drawing.Size(126, 14)
        Me.lblCometariosRecinto.TabIndex = 46
        Me.lblCometariosRecinto.Text = "Comentarios de Recinto"
        '
        'txtReferenciaAduana
        '
        Appearance129.BackColorDisabled = System.Drawing.Color.Beige
        Me.txtReferenciaAduana.Appearance = Appearance129
        Me.txtReferenciaAduana.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReferenciaAduana.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtReferenciaAduana.Enabled = False
        Me.txtReferenciaAduana.Location = New System.Drawing.Point(33, 167)
        Me.txtReferenciaAduana.Multiline = True
        Me.txtReferenciaAduana.Name = "txtReferenciaAduana"
        Me.txtReferenciaAduana.NullText = "No hay comentarios"
        Me.txtReferenciaAduana.Scrollbars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReferenciaAduana.Size = New System.Drawing.Size(496, 78)
        Me.txtReferenciaAduana.TabIndex = 14
        '
        'txtDescripcion
        '
        Appearance130.BackColorDisabled = System.Drawing.Color.Beige
        Me.txtDescripcion.Appearance = Appearance130
        Me.txtDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescripcion.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtDescripcion.Enabled = False
        Me.txtDescripcion.Location = New System.Drawing.Point(34, 49)
        Me.txtDescripcion.MaxLength = 1499
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.NullText = "No hay comentarios"
        Me.txtDescripcion.Scrollbars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescripcion.Size = New System.Drawing.Size(496, 78)
        Me.txtDescripcion.TabIndex = 15
        '
        'lblReferenciaAduana
        '
        Appearance131.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.lblReferenciaAduana.Appearance = Appearance131
        Me.lblReferenciaAduana.AutoSize = True
        Me.lblReferenciaAduana.Location = New System.Drawing.Point(32, 150)
        Me.lblReferenciaAduana.Name = "lblReferenciaAduana"
        Me.lblReferenciaAduana.Size = New System.Drawing.Size(111, 14)
        Me.lblReferenciaAduana.TabIndex = 34
        Me.lblReferenciaAduana.Text = "Comentarios Aduana"
        '
        'lblDescripcion
        '
        Appearance132.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.lblDescripcion.Appearance = Appearance132
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.Location = New System.Drawing.Point(33, 33)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(124, 14)
        Me.lblDescripcion.TabIndex = 25
        Me.lblDescripcion.Text = "Comentarios Solicitante"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UcArchivos1)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(707, 395)
        '
        'UcArchivos1
        '
        Me.UcArchivos1.BackColor = System.Drawing.Color.Transparent
        Me.UcArchivos1.Location = New System.Drawing.Point(24, 18)
        Me.UcArchivos1.Name = "UcArchivos1"
        Me.UcArchivos1.Size = New System.Drawing.Size(676, 310)
        Me.UcArchivos1.TabIndex = 38
        '
        'grpEncabezado
        '
        Me.grpEncabezado.Controls.Add(Me.lstCodigos)
        Me.grpEncabezado.Controls.Add(Me.dtpFechaDeCreacion)
        Me.grpEncabezado.Controls.Add(Me.txtEstado)
        Me.grpEncabezado.Controls.Add(Me.UltraLabel26)
        Me.grpEncabezado.Controls.Add(Me.txtEmisor)
        Me.grpEncabezado.Controls.Add(Me.UltraLabel27)
        Me.grpEncabezado.Controls.Add(Me.UltraLabel28)
        Me.grpEncabezado.Controls.Add(Me.txtCodigo)
        Me.grpEncabezado.Controls.Add(Me.UltraLabel29)
        Me.grpEncabezado.Location = New System.Drawing.Point(6, 46)
        Me.grpEncabezado.Name = "grpEncabezado"
        Me.grpEncabezado.Size = New System.Drawing.Size(460, 78)
        Me.grpEncabezado.TabIndex = 36
        Me.grpEncabezado.Text = "Encabezado del Documento"
        '
        'lstCodigos
        '
        Me.lstCodigos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.codigo})
        Me.lstCodigos.Location = New System.Drawing.Point(170, 20)
        Me.lstCodigos.Name = "lstCodigos"
        Me.lstCodigos.Size = New System.Drawing.Size(45, 22)
        Me.lstCodigos.TabIndex = 26
        Me.lstCodigos.UseCompatibleStateImageBehavior = False
        Me.lstCodigos.Visible = False
        '
        'dtpFechaDeCreacion
        '
        Me.dtpFechaDeCreacion.DateTime = New Date(2009, 8, 18, 0, 0, 0, 0)
        Me.dtpFechaDeCreacion.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.dtpFechaDeCreacion.Enabled = False
        Me.dtpFechaDeCreacion.Location = New System.Drawing.Point(308, 20)
        Me.dtpFechaDeCreacion.Name = "dtpFechaDeCreacion"
        Me.dtpFechaDeCreacion.ReadOnly = True
        Me.dtpFechaDeCreacion.Size = New System.Drawing.Size(144, 21)
        Me.dtpFechaDeCreacion.TabIndex = 9
        Me.dtpFechaDeCreacion.Value = New Date(2009, 8, 18, 0, 0, 0, 0)
        '
        'txtEstado
        '
        Me.txtEstado.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtEstado.Enabled = False
        Me.txtEstado.Location = New System.Drawing.Point(54, 45)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Size = New System.Drawing.Size(161, 21)
        Me.txtEstado.TabIndex = 8
        Me.txtEstado.Text = "Elaboracion"
        '
        'UltraLabel26
        '
        Me.UltraLabel26.Location = New System.Drawing.Point(6, 50)
        Me.UltraLabel26.Name = "UltraLabel26"
        Me.UltraLabel26.Size = New System.Drawing.Size(52, 25)
        Me.UltraLabel26.TabIndex = 7
        Me.UltraLabel26.Text = "Estado"
        '
        'txtEmisor
        '
        Me.txtEmisor.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtEmisor.Enabled = False
        Me.txtEmisor.Location = New System.Drawing.Point(259, 45)
        Me.txtEmisor.Name = "txtEmisor"
        Me.txtEmisor.ReadOnly = True
        Me.txtEmisor.Size = New System.Drawing.Size(193, 21)
        Me.txtEmisor.TabIndex = 6
        Me.txtEmisor.Text = "Juan Perez"
        '
        'UltraLabel27
        '
        Me.UltraLabel27.Location = New System.Drawing.Point(221, 50)
        Me.UltraLabel27.Name = "UltraLabel27"
        Me.UltraLabel27.Size = New System.Drawing.Size(100, 25)
        Me.UltraLabel27.TabIndex = 5
        Me.UltraLabel27.Text = "Emisor"
        '
        'UltraLabel28
        '
        Me.UltraLabel28.Location = New System.Drawing.Point(221, 25)
        Me.UltraLabel28.Name = "UltraLabel28"
        Me.UltraLabel28.Size = New System.Drawing.Size(89, 25)
        Me.UltraLabel28.TabIndex = 2
        Me.UltraLabel28.Text = "Fecha Creacion"
        '
        'txtCodigo
        '
        Me.txtCodigo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(54, 20)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.Size = New System.Drawing.Size(161, 21)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.Text = "API-120208-0001"
        '
        'UltraLabel29
        '
        Me.UltraLabel29.Location = New System.Drawing.Point(5, 25)
        Me.UltraLabel29.Name = "UltraLabel29"
        Me.UltraLabel29.Size = New System.Drawing.Size(53, 25)
        Me.UltraLabel29.TabIndex = 0
        Me.UltraLabel29.Text = "Codigo"
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 130)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(783, 397)
        Me.UltraTabControl1.TabIndex = 39
        Me.UltraTabControl1.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.LeftTop
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Detalle"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Seguimiento"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Archivos"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3})
        Me.UltraTabControl1.TextOrientation = Infragistics.Win.UltraWinTabs.TextOrientation.Horizontal
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(707, 395)
        '
        'GpoPeriodo
        '
        Appearance99.BackColor2 = System.Drawing.Color.White
        Appearance99.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.GpoPeriodo.Appearance = Appearance99
        Me.GpoPeriodo.Controls.Add(Me.cmbTipoMovimiento)
        Me.GpoPeriodo.Controls.Add(Me.UltraLabel9)
        Me.GpoPeriodo.Controls.Add(Me.fechaFin)
        Me.GpoPeriodo.Controls.Add(Me.UltraLabel8)
        Me.GpoPeriodo.Controls.Add(Me.fechaInicio)
        Me.GpoPeriodo.Controls.Add(Me.UltraLabel10)
        Me.GpoPeriodo.Location = New System.Drawing.Point(472, 48)
        Me.GpoPeriodo.Name = "GpoPeriodo"
        Me.GpoPeriodo.Size = New System.Drawing.Size(303, 76)
        Me.GpoPeriodo.TabIndex = 37
        Me.GpoPeriodo.Text = "Tipo de Solicitud y Vigencia"
        '
        'cmbTipoMovimiento
        '
        Me.cmbTipoMovimiento.AutoComplete = True
        Me.cmbTipoMovimiento.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cmbTipoMovimiento.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem1.DataValue = CType(1, Decimal)
        ValueListItem1.DisplayText = "Entrada"
        Me.cmbTipoMovimiento.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1})
        Me.cmbTipoMovimiento.LimitToList = True
        Me.cmbTipoMovimiento.Location = New System.Drawing.Point(82, 47)
        Me.cmbTipoMovimiento.Name = "cmbTipoMovimiento"
        Me.cmbTipoMovimiento.ShowOverflowIndicator = True
        Me.cmbTipoMovimiento.Size = New System.Drawing.Size(212, 21)
        Me.cmbTipoMovimiento.TabIndex = 80
        '
        'UltraLabel9
        '
        Me.UltraLabel9.AutoSize = True
        Me.UltraLabel9.Location = New System.Drawing.Point(6, 50)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(68, 14)
        Me.UltraLabel9.TabIndex = 78
        Me.UltraLabel9.Text = "Tipo Tramite"
        '
        'fechaFin
        '
        Me.fechaFin.DateTime = New Date(2009, 8, 18, 0, 0, 0, 0)
        Me.fechaFin.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.fechaFin.Enabled = False
        Me.fechaFin.Location = New System.Drawing.Point(196, 16)
        Me.fechaFin.Name = "fechaFin"
        Me.fechaFin.Size = New System.Drawing.Size(98, 21)
        Me.fechaFin.TabIndex = 11
        Me.fechaFin.Value = New Date(2009, 8, 18, 0, 0, 0, 0)
        '
        'UltraLabel8
        '
        Me.UltraLabel8.AutoSize = True
        Me.UltraLabel8.Location = New System.Drawing.Point(180, 22)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(13, 14)
        Me.UltraLabel8.TabIndex = 10
        Me.UltraLabel8.Text = "al "
        '
        'fechaInicio
        '
        Me.fechaInicio.DateTime = New Date(2009, 8, 18, 0, 0, 0, 0)
        Me.fechaInicio.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.fechaInicio.Enabled = False
        Me.fechaInicio.Location = New System.Drawing.Point(82, 18)
        Me.fechaInicio.Name = "fechaInicio"
        Me.fechaInicio.Size = New System.Drawing.Size(92, 21)
        Me.fechaInicio.TabIndex = 9
        Me.fechaInicio.Value = New Date(2009, 8, 18, 0, 0, 0, 0)
        '
        'UltraLabel10
        '
        Me.UltraLabel10.AutoSize = True
        Me.UltraLabel10.Location = New System.Drawing.Point(6, 23)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(66, 14)
        Me.UltraLabel10.TabIndex = 2
        Me.UltraLabel10.Text = "Vigencia del"
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.Key = "ENTRADA"
        '
        'cmbUnidades
        '
        Me.cmbUnidades.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbUnidades.DataMember = "TIPO_UNIDADES"
        Me.cmbUnidades.DataSource = Me.DS_Auxiliar1
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Appearance22.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbUnidades.DisplayLayout.Appearance = Appearance22
        UltraGridColumn9.Header.VisiblePosition = 2
        UltraGridColumn9.Hidden = True
        UltraGridColumn10.Header.VisiblePosition = 0
        UltraGridColumn10.Width = 250
        UltraGridColumn11.Header.VisiblePosition = 1
        UltraGridColumn11.Hidden = True
        UltraGridBand7.Columns.AddRange(New Object() {UltraGridColumn9, UltraGridColumn10, UltraGridColumn11})
        Me.cmbUnidades.DisplayLayout.BandsSerializer.Add(UltraGridBand7)
        Me.cmbUnidades.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbUnidades.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance53.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance53.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance53.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbUnidades.DisplayLayout.GroupByBox.Appearance = Appearance53
        Appearance54.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbUnidades.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance54
        Me.cmbUnidades.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance55.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance55.BackColor2 = System.Drawing.SystemColors.Control
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance55.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbUnidades.DisplayLayout.GroupByBox.PromptAppearance = Appearance55
        Me.cmbUnidades.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbUnidades.DisplayLayout.MaxRowScrollRegions = 1
        Appearance56.BackColor = System.Drawing.SystemColors.Window
        Appearance56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbUnidades.DisplayLayout.Override.ActiveCellAppearance = Appearance56
        Appearance57.BackColor = System.Drawing.SystemColors.Highlight
        Appearance57.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbUnidades.DisplayLayout.Override.ActiveRowAppearance = Appearance57
        Me.cmbUnidades.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbUnidades.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance58.BackColor = System.Drawing.SystemColors.Window
        Me.cmbUnidades.DisplayLayout.Override.CardAreaAppearance = Appearance58
        Appearance59.BorderColor = System.Drawing.Color.Silver
        Appearance59.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbUnidades.DisplayLayout.Override.CellAppearance = Appearance59
        Me.cmbUnidades.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbUnidades.DisplayLayout.Override.CellPadding = 0
        Appearance60.BackColor = System.Drawing.SystemColors.Control
        Appearance60.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance60.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance60.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbUnidades.DisplayLayout.Override.GroupByRowAppearance = Appearance60
        Appearance61.TextHAlignAsString = "Left"
        Me.cmbUnidades.DisplayLayout.Override.HeaderAppearance = Appearance61
        Me.cmbUnidades.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbUnidades.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance62.BackColor = System.Drawing.SystemColors.Window
        Appearance62.BorderColor = System.Drawing.Color.Silver
        Me.cmbUnidades.DisplayLayout.Override.RowAppearance = Appearance62
        Me.cmbUnidades.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance63.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbUnidades.DisplayLayout.Override.TemplateAddRowAppearance = Appearance63
        Me.cmbUnidades.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbUnidades.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbUnidades.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbUnidades.DisplayMember = "DESCRIPCION"
        Me.cmbUnidades.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cmbUnidades.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cmbUnidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUnidades.Location = New System.Drawing.Point(601, 252)
        Me.cmbUnidades.Name = "cmbUnidades"
        Me.cmbUnidades.Size = New System.Drawing.Size(90, 22)
        Me.cmbUnidades.TabIndex = 93
        Me.cmbUnidades.ValueMember = "NID"
        Me.cmbUnidades.Visible = False
        '
        'DS_Auxiliar1
        '
        Me.DS_Auxiliar1.DataSetName = "DS_Auxiliar"
        Me.DS_Auxiliar1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'cmbEmbalaje
        '
        Me.cmbEmbalaje.AutoEdit = False
        Me.cmbEmbalaje.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbEmbalaje.DataMember = "TIPO_UNIDADES"
        Me.cmbEmbalaje.DataSource = Me.DS_Auxiliar1
        Appearance64.BackColor = System.Drawing.SystemColors.Window
        Appearance64.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbEmbalaje.DisplayLayout.Appearance = Appearance64
        Me.cmbEmbalaje.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbEmbalaje.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance65.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance65.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance65.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance65.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbEmbalaje.DisplayLayout.GroupByBox.Appearance = Appearance65
        Appearance66.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbEmbalaje.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance66
        Me.cmbEmbalaje.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance67.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance67.BackColor2 = System.Drawing.SystemColors.Control
        Appearance67.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance67.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbEmbalaje.DisplayLayout.GroupByBox.PromptAppearance = Appearance67
        Me.cmbEmbalaje.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbEmbalaje.DisplayLayout.MaxRowScrollRegions = 1
        Appearance68.BackColor = System.Drawing.SystemColors.Window
        Appearance68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbEmbalaje.DisplayLayout.Override.ActiveCellAppearance = Appearance68
        Appearance69.BackColor = System.Drawing.SystemColors.Highlight
        Appearance69.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbEmbalaje.DisplayLayout.Override.ActiveRowAppearance = Appearance69
        Me.cmbEmbalaje.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbEmbalaje.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance70.BackColor = System.Drawing.SystemColors.Window
        Me.cmbEmbalaje.DisplayLayout.Override.CardAreaAppearance = Appearance70
        Appearance71.BorderColor = System.Drawing.Color.Silver
        Appearance71.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbEmbalaje.DisplayLayout.Override.CellAppearance = Appearance71
        Me.cmbEmbalaje.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbEmbalaje.DisplayLayout.Override.CellPadding = 0
        Appearance72.BackColor = System.Drawing.SystemColors.Control
        Appearance72.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance72.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance72.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance72.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbEmbalaje.DisplayLayout.Override.GroupByRowAppearance = Appearance72
        Appearance73.TextHAlignAsString = "Left"
        Me.cmbEmbalaje.DisplayLayout.Override.HeaderAppearance = Appearance73
        Me.cmbEmbalaje.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbEmbalaje.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance74.BackColor = System.Drawing.SystemColors.Window
        Appearance74.BorderColor = System.Drawing.Color.Silver
        Me.cmbEmbalaje.DisplayLayout.Override.RowAppearance = Appearance74
        Me.cmbEmbalaje.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance75.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbEmbalaje.DisplayLayout.Override.TemplateAddRowAppearance = Appearance75
        Me.cmbEmbalaje.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbEmbalaje.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbEmbalaje.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbEmbalaje.DisplayMember = "DESCRIPCION"
        Me.cmbEmbalaje.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cmbEmbalaje.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cmbEmbalaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEmbalaje.LimitToList = True
        Me.cmbEmbalaje.Location = New System.Drawing.Point(603, 361)
        Me.cmbEmbalaje.Name = "cmbEmbalaje"
        Me.cmbEmbalaje.Size = New System.Drawing.Size(98, 22)
        Me.cmbEmbalaje.TabIndex = 86
        Me.cmbEmbalaje.ValueMember = "NID"
        Me.cmbEmbalaje.Visible = False
        '
        'gridRelacionEquipo
        '
        Me.gridRelacionEquipo.DataMember = "RelacionAvituallamiento"
        Me.gridRelacionEquipo.DataSource = Me.DS_Auxiliar1
        Appearance76.BackColor = System.Drawing.Color.White
        Appearance76.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance76.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance76.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.gridRelacionEquipo.DisplayLayout.AddNewBox.Appearance = Appearance76
        Me.gridRelacionEquipo.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance77.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance77.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance77.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance77.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.gridRelacionEquipo.DisplayLayout.AddNewBox.ButtonAppearance = Appearance77
        Me.gridRelacionEquipo.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.gridRelacionEquipo.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorder3D
        Me.gridRelacionEquipo.DisplayLayout.AddNewBox.Hidden = False
        Me.gridRelacionEquipo.DisplayLayout.AddNewBox.Prompt = "Nuevo..."
        Appearance78.BackColor = System.Drawing.Color.White
        Me.gridRelacionEquipo.DisplayLayout.Appearance = Appearance78
        UltraGridColumn12.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn12.CellMultiLine = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn12.Header.VisiblePosition = 0
        UltraGridColumn12.Width = 250
        UltraGridColumn13.EditorControl = Me.txtGridCantidad
        UltraGridColumn13.Header.VisiblePosition = 1
        UltraGridColumn14.EditorControl = Me.cmbUnidades
        UltraGridColumn14.Header.VisiblePosition = 2
        UltraGridColumn14.Width = 150
        UltraGridColumn15.EditorControl = Me.txtNewCosto
        UltraGridColumn15.Header.VisiblePosition = 3
        UltraGridColumn15.Width = 150
        UltraGridColumn16.Header.VisiblePosition = 4
        UltraGridColumn16.Hidden = True
        UltraGridBand8.Columns.AddRange(New Object() {UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16})
        Appearance79.BackColor = System.Drawing.Color.LemonChiffon
        Appearance79.BackColor2 = System.Drawing.Color.Azure
        UltraGridBand8.Override.RowAlternateAppearance = Appearance79
        Me.gridRelacionEquipo.DisplayLayout.BandsSerializer.Add(UltraGridBand8)
        Appearance80.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance80.FontData.Name = "Trebuchet MS"
        Appearance80.FontData.SizeInPoints = 9.0!
        Appearance80.ForeColor = System.Drawing.Color.White
        Appearance80.TextHAlignAsString = "Right"
        Me.gridRelacionEquipo.DisplayLayout.CaptionAppearance = Appearance80
        Appearance81.FontData.BoldAsString = "True"
        Appearance81.FontData.Name = "Trebuchet MS"
        Appearance81.FontData.SizeInPoints = 10.0!
        Appearance81.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance81.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance81.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.gridRelacionEquipo.DisplayLayout.GroupByBox.Appearance = Appearance81
        Me.gridRelacionEquipo.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.gridRelacionEquipo.DisplayLayout.MaxColScrollRegions = 1
        Me.gridRelacionEquipo.DisplayLayout.MaxRowScrollRegions = 1
        Me.gridRelacionEquipo.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnBottom
        Me.gridRelacionEquipo.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.gridRelacionEquipo.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.gridRelacionEquipo.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.gridRelacionEquipo.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.gridRelacionEquipo.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.gridRelacionEquipo.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.gridRelacionEquipo.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorder3D
        Appearance82.BackColor = System.Drawing.Color.Transparent
        Me.gridRelacionEquipo.DisplayLayout.Override.CardAreaAppearance = Appearance82
        Appearance83.BorderColor = System.Drawing.Color.Transparent
        Appearance83.FontData.Name = "Verdana"
        Me.gridRelacionEquipo.DisplayLayout.Override.CellAppearance = Appearance83
        Appearance84.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance84.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance84.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.gridRelacionEquipo.DisplayLayout.Override.CellButtonAppearance = Appearance84
        Me.gridRelacionEquipo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Appearance85.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gridRelacionEquipo.DisplayLayout.Override.FilterCellAppearance = Appearance85
        Appearance86.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance86.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.gridRelacionEquipo.DisplayLayout.Override.FilterClearButtonAppearance = Appearance86
        Appearance87.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance87.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.gridRelacionEquipo.DisplayLayout.Override.FilterRowPromptAppearance = Appearance87
        Appearance88.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance88.FontData.BoldAsString = "True"
        Appearance88.FontData.Name = "Trebuchet MS"
        Appearance88.FontData.SizeInPoints = 10.0!
        Appearance88.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance88.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance88.TextHAlignAsString = "Left"
        Appearance88.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.gridRelacionEquipo.DisplayLayout.Override.HeaderAppearance = Appearance88
        Me.gridRelacionEquipo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.gridRelacionEquipo.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance89.BorderColor = System.Drawing.Color.Transparent
        Me.gridRelacionEquipo.DisplayLayout.Override.RowAppearance = Appearance89
        Appearance145.BackColor = System.Drawing.Color.White
        Me.gridRelacionEquipo.DisplayLayout.Override.RowSelectorAppearance = Appearance145
        Appearance146.BorderColor = System.Drawing.Color.Transparent
        Appearance146.ForeColor = System.Drawing.Color.Black
        Me.gridRelacionEquipo.DisplayLayout.Override.SelectedCellAppearance = Appearance146
        Appearance147.BorderColor = System.Drawing.Color.Transparent
        Appearance147.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance147.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance147.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.gridRelacionEquipo.DisplayLayout.Override.SelectedRowAppearance = Appearance147
        Me.gridRelacionEquipo.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Appearance148.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance148.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.Appearance = Appearance148
        Appearance149.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance149
        Appearance150.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance150.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.AppearanceVertical = Appearance150
        Appearance151.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance151
        Appearance152.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance152.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance152
        Me.gridRelacionEquipo.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.gridRelacionEquipo.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.gridRelacionEquipo.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.gridRelacionEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gridRelacionEquipo.Location = New System.Drawing.Point(5, 39)
        Me.gridRelacionEquipo.Name = "gridRelacionEquipo"
        Me.gridRelacionEquipo.Size = New System.Drawing.Size(695, 193)
        Me.gridRelacionEquipo.TabIndex = 36
        Me.gridRelacionEquipo.Text = "Relación Material"
        Me.gridRelacionEquipo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'RelacionVehiculosBindingSource
        '
        Me.RelacionVehiculosBindingSource.DataMember = "RelacionVehiculos"
        Me.RelacionVehiculosBindingSource.DataSource = Me.DS_Auxiliar1
        '
        'RelacionEquipoBindingSource
        '
        Me.RelacionEquipoBindingSource.DataMember = "RelacionHerramientas"
        Me.RelacionEquipoBindingSource.DataSource = Me.DS_Auxiliar1
        '
        'EMBALAJESBindingSource
        '
        Me.EMBALAJESBindingSource.DataMember = "EMBALAJES"
        Me.EMBALAJESBindingSource.DataSource = Me.DS_Auxiliar1
        '
        'DocumentoAvituallamiento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(783, 527)
        Me.Controls.Add(Me.GpoPeriodo)
        Me.Controls.Add(Me.grpEncabezado)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Name = "DocumentoAvituallamiento"
        Me.Text = "Avituallamiento"
        Me.Controls.SetChildIndex(Me.UltraTabControl1, 0)
        Me.Controls.SetChildIndex(Me.grpEncabezado, 0)
        Me.Controls.SetChildIndex(Me.GpoPeriodo, 0)
        Me.Controls.SetChildIndex(Me.BarraSuperior1, 0)
        CType(Me.errorProviderForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGridCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNewCosto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        CType(Me.txtCosto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtViaje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNidMuelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMuelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBuque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNidBuque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl2.PerformLayout()
        CType(Me.txtobservacionessupervisor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReferenciaAduana, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescripcion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.grpEncabezado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEncabezado.ResumeLayout(False)
        Me.grpEncabezado.PerformLayout()
        CType(Me.dtpFechaDeCreacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEstado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmisor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.GpoPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GpoPeriodo.ResumeLayout(False)
        Me.GpoPeriodo.PerformLayout()
        CType(Me.cmbTipoMovimiento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fechaFin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fechaInicio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ARCHIVOSBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RECINTOSBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNIDADESBinding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUnidades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DS_Auxiliar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEmbalaje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridRelacionEquipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelacionVehiculosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelacionEquipoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EMBALAJESBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
