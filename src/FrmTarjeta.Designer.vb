Partial Class FrmTarjeta
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTarjeta))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtFormula = New System.Windows.Forms.TextBox()
        Me.cmtOperadores = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lklPromociones = New System.Windows.Forms.LinkLabel()
        Me.btnBuscarComercios = New System.Windows.Forms.Button()
        Me.btnBuscarBancos = New System.Windows.Forms.Button()
        Me.btnBuscarCuenta = New System.Windows.Forms.Button()
        Me.cbxTarjetaPadre = New System.Windows.Forms.ComboBox()
        Me.cbxTipo = New System.Windows.Forms.ComboBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.cbxRecargoServicio = New System.Windows.Forms.ComboBox()
        Me.chkPlanActivo = New System.Windows.Forms.CheckBox()
        Me.NUDCobro = New System.Windows.Forms.NumericUpDown()
        Me.txtPlan = New System.Windows.Forms.TextBox()
        Me.txtPago_Dias = New System.Windows.Forms.TextBox()
        Me.NUDOrden = New System.Windows.Forms.NumericUpDown()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkMostrarPlanesInactivos = New System.Windows.Forms.CheckBox()
        Me.btnQuitarLocPlan = New System.Windows.Forms.Button()
        Me.btnQuitarLocCuenta = New System.Windows.Forms.Button()
        Me.chkPlanesValidos = New System.Windows.Forms.CheckBox()
        Me.chkFormulasValidas = New System.Windows.Forms.CheckBox()
        Me.chkActiva = New System.Windows.Forms.CheckBox()
        Me.spcTodo = New System.Windows.Forms.SplitContainer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pnlDatosTarjeta = New System.Windows.Forms.Panel()
        Me.txtCuit = New System.Windows.Forms.MaskedTextBox()
        Me.lblNrosComercio = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblBancos = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCuenta = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tsTarjetas = New System.Windows.Forms.ToolStrip()
        Me.btnNuevaTarjeta = New System.Windows.Forms.ToolStripButton()
        Me.btnModificarTarjeta = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardarTarjeta = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelarTarjeta = New System.Windows.Forms.ToolStripButton()
        Me.dgvTarjeta = New System.Windows.Forms.DataGridView()
        Me.descripcionDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsTarjeta = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnTestTarjeta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtBuscar = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.spcDerecha = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlDatosPlan = New System.Windows.Forms.Panel()
        Me.chkRecargo = New System.Windows.Forms.CheckBox()
        Me.lblRecargoPorcent = New System.Windows.Forms.Label()
        Me.txtRecargo = New System.Windows.Forms.TextBox()
        Me.dtpHastaVigencia = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpDesdeVigencia = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDiaCobro = New System.Windows.Forms.Label()
        Me.NUDCierre = New System.Windows.Forms.NumericUpDown()
        Me.lblDiaCierre = New System.Windows.Forms.Label()
        Me.NUDCuota = New System.Windows.Forms.NumericUpDown()
        Me.lklLocalidadPlan = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxTipoCuota = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDias = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgvTarjetaCobro = New System.Windows.Forms.DataGridView()
        Me.cmsPlan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EjecutarTestDelPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsPlanes = New System.Windows.Forms.ToolStrip()
        Me.btnNuevoPlan = New System.Windows.Forms.ToolStripButton()
        Me.btnModificarPlan = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrarPlan = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardarPlan = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelarPlan = New System.Windows.Forms.ToolStripButton()
        Me.gbxCuentas = New System.Windows.Forms.GroupBox()
        Me.lklFormulasLiquidacion = New System.Windows.Forms.LinkLabel()
        Me.lklFormulasCupon = New System.Windows.Forms.LinkLabel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.pnlDatosFormula = New System.Windows.Forms.Panel()
        Me.dtpHastaCuenta = New System.Windows.Forms.DateTimePicker()
        Me.chkHastaCuenta = New System.Windows.Forms.CheckBox()
        Me.dtpDesdeCuenta = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbxPercepcion = New System.Windows.Forms.ComboBox()
        Me.btnNuevaPercepcion = New System.Windows.Forms.Button()
        Me.lklLocalidadCuenta = New System.Windows.Forms.LinkLabel()
        Me.lklAgregarRestriccion = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tsFormulas = New System.Windows.Forms.ToolStrip()
        Me.btnNuevaFormula = New System.Windows.Forms.ToolStripButton()
        Me.btnModificarFormula = New System.Windows.Forms.ToolStripButton()
        Me.btnBorrarFormula = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardarFormula = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelarFormula = New System.Windows.Forms.ToolStripButton()
        Me.dgvTarjetaCuenta = New System.Windows.Forms.DataGridView()
        Me.ordenDgv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFormCondicionada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Localidad2DataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.plan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desdeDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hastaDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvColRecargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocalidadDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCobro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDOrden, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTodo.Panel1.SuspendLayout()
        Me.spcTodo.Panel2.SuspendLayout()
        Me.spcTodo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlDatosTarjeta.SuspendLayout()
        Me.tsTarjetas.SuspendLayout()
        CType(Me.dgvTarjeta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsTarjeta.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.spcDerecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDerecha.Panel1.SuspendLayout()
        Me.spcDerecha.Panel2.SuspendLayout()
        Me.spcDerecha.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlDatosPlan.SuspendLayout()
        CType(Me.NUDCierre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCuota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTarjetaCobro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPlan.SuspendLayout()
        Me.tsPlanes.SuspendLayout()
        Me.gbxCuentas.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnlDatosFormula.SuspendLayout()
        Me.tsFormulas.SuspendLayout()
        CType(Me.dgvTarjetaCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txtFormula
        '
        Me.txtFormula.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtFormula.ContextMenuStrip = Me.cmtOperadores
        Me.ErrorProvider1.SetIconAlignment(Me.txtFormula, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtFormula.Location = New System.Drawing.Point(73, 63)
        Me.txtFormula.Multiline = True
        Me.txtFormula.Name = "txtFormula"
        Me.txtFormula.Size = New System.Drawing.Size(361, 32)
        Me.txtFormula.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtFormula, "Click derecho para seleccionar posibles OPERANDOS")
        '
        'cmtOperadores
        '
        Me.cmtOperadores.Name = "cmtOperadores"
        Me.cmtOperadores.Size = New System.Drawing.Size(61, 4)
        '
        'lklPromociones
        '
        Me.lklPromociones.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.lklPromociones.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lklPromociones.AutoSize = True
        Me.lklPromociones.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorProvider1.SetIconAlignment(Me.lklPromociones, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.lklPromociones.LinkColor = System.Drawing.Color.LightSteelBlue
        Me.lklPromociones.Location = New System.Drawing.Point(203, 239)
        Me.lklPromociones.Name = "lklPromociones"
        Me.lklPromociones.Size = New System.Drawing.Size(91, 13)
        Me.lklPromociones.TabIndex = 165
        Me.lklPromociones.TabStop = True
        Me.lklPromociones.Text = "Promociones"
        Me.lklPromociones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBuscarComercios
        '
        Me.btnBuscarComercios.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscarComercios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarComercios.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.btnBuscarComercios, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.btnBuscarComercios.Image = My.Resources.Resources.buscar
        Me.btnBuscarComercios.Location = New System.Drawing.Point(266, 187)
        Me.btnBuscarComercios.Name = "btnBuscarComercios"
        Me.btnBuscarComercios.Size = New System.Drawing.Size(28, 24)
        Me.btnBuscarComercios.TabIndex = 164
        Me.btnBuscarComercios.UseVisualStyleBackColor = True
        '
        'btnBuscarBancos
        '
        Me.btnBuscarBancos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscarBancos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarBancos.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.btnBuscarBancos, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.btnBuscarBancos.Image = My.Resources.Resources.buscar
        Me.btnBuscarBancos.Location = New System.Drawing.Point(266, 146)
        Me.btnBuscarBancos.Name = "btnBuscarBancos"
        Me.btnBuscarBancos.Size = New System.Drawing.Size(28, 24)
        Me.btnBuscarBancos.TabIndex = 164
        Me.btnBuscarBancos.UseVisualStyleBackColor = True
        '
        'btnBuscarCuenta
        '
        Me.btnBuscarCuenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscarCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarCuenta.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.btnBuscarCuenta, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.btnBuscarCuenta.Image = My.Resources.Resources.buscar
        Me.btnBuscarCuenta.Location = New System.Drawing.Point(266, 94)
        Me.btnBuscarCuenta.Name = "btnBuscarCuenta"
        Me.btnBuscarCuenta.Size = New System.Drawing.Size(28, 24)
        Me.btnBuscarCuenta.TabIndex = 3
        Me.btnBuscarCuenta.UseVisualStyleBackColor = True
        '
        'cbxTarjetaPadre
        '
        Me.cbxTarjetaPadre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTarjetaPadre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTarjetaPadre.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cbxTarjetaPadre, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.cbxTarjetaPadre.Location = New System.Drawing.Point(126, 67)
        Me.cbxTarjetaPadre.Name = "cbxTarjetaPadre"
        Me.cbxTarjetaPadre.Size = New System.Drawing.Size(168, 21)
        Me.cbxTarjetaPadre.TabIndex = 1
        '
        'cbxTipo
        '
        Me.cbxTipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipo.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cbxTipo, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.cbxTipo.Location = New System.Drawing.Point(126, 37)
        Me.cbxTipo.Name = "cbxTipo"
        Me.cbxTipo.Size = New System.Drawing.Size(168, 21)
        Me.cbxTipo.TabIndex = 1
        '
        'txtNombre
        '
        Me.txtNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider1.SetIconAlignment(Me.txtNombre, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtNombre.Location = New System.Drawing.Point(126, 7)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(168, 21)
        Me.txtNombre.TabIndex = 0
        '
        'cbxRecargoServicio
        '
        Me.cbxRecargoServicio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxRecargoServicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRecargoServicio.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cbxRecargoServicio, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.cbxRecargoServicio.Location = New System.Drawing.Point(203, 55)
        Me.cbxRecargoServicio.Name = "cbxRecargoServicio"
        Me.cbxRecargoServicio.Size = New System.Drawing.Size(229, 21)
        Me.cbxRecargoServicio.TabIndex = 8
        '
        'chkPlanActivo
        '
        Me.chkPlanActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPlanActivo.AutoSize = True
        Me.chkPlanActivo.ForeColor = System.Drawing.Color.White
        Me.ErrorProvider1.SetIconAlignment(Me.chkPlanActivo, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.chkPlanActivo.Location = New System.Drawing.Point(371, 8)
        Me.chkPlanActivo.Name = "chkPlanActivo"
        Me.chkPlanActivo.Size = New System.Drawing.Size(61, 17)
        Me.chkPlanActivo.TabIndex = 2
        Me.chkPlanActivo.Text = "Activo"
        Me.chkPlanActivo.UseVisualStyleBackColor = True
        '
        'NUDCobro
        '
        Me.NUDCobro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ErrorProvider1.SetIconAlignment(Me.NUDCobro, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.NUDCobro.Location = New System.Drawing.Point(392, 105)
        Me.NUDCobro.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.NUDCobro.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCobro.Name = "NUDCobro"
        Me.NUDCobro.Size = New System.Drawing.Size(40, 21)
        Me.NUDCobro.TabIndex = 17
        Me.NUDCobro.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'txtPlan
        '
        Me.txtPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlan.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider1.SetIconAlignment(Me.txtPlan, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtPlan.Location = New System.Drawing.Point(203, 30)
        Me.txtPlan.Name = "txtPlan"
        Me.txtPlan.Size = New System.Drawing.Size(229, 21)
        Me.txtPlan.TabIndex = 5
        '
        'txtPago_Dias
        '
        Me.txtPago_Dias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPago_Dias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider1.SetIconAlignment(Me.txtPago_Dias, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtPago_Dias.Location = New System.Drawing.Point(392, 80)
        Me.txtPago_Dias.Name = "txtPago_Dias"
        Me.txtPago_Dias.Size = New System.Drawing.Size(40, 21)
        Me.txtPago_Dias.TabIndex = 12
        '
        'NUDOrden
        '
        Me.NUDOrden.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ErrorProvider1.SetIconAlignment(Me.NUDOrden, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.NUDOrden.Location = New System.Drawing.Point(397, 11)
        Me.NUDOrden.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUDOrden.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDOrden.Name = "NUDOrden"
        Me.NUDOrden.Size = New System.Drawing.Size(36, 21)
        Me.NUDOrden.TabIndex = 3
        Me.NUDOrden.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkMostrarPlanesInactivos
        '
        Me.chkMostrarPlanesInactivos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMostrarPlanesInactivos.AutoSize = True
        Me.chkMostrarPlanesInactivos.Checked = True
        Me.chkMostrarPlanesInactivos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMostrarPlanesInactivos.ForeColor = System.Drawing.Color.DarkGray
        Me.chkMostrarPlanesInactivos.Location = New System.Drawing.Point(273, 9)
        Me.chkMostrarPlanesInactivos.Name = "chkMostrarPlanesInactivos"
        Me.chkMostrarPlanesInactivos.Size = New System.Drawing.Size(78, 17)
        Me.chkMostrarPlanesInactivos.TabIndex = 0
        Me.chkMostrarPlanesInactivos.Text = "Inactivos"
        Me.ToolTip1.SetToolTip(Me.chkMostrarPlanesInactivos, "Planes inactivos")
        Me.chkMostrarPlanesInactivos.UseVisualStyleBackColor = True
        '
        'btnQuitarLocPlan
        '
        Me.btnQuitarLocPlan.Image = My.Resources.Resources.cross
        Me.btnQuitarLocPlan.Location = New System.Drawing.Point(175, 105)
        Me.btnQuitarLocPlan.Name = "btnQuitarLocPlan"
        Me.btnQuitarLocPlan.Size = New System.Drawing.Size(34, 23)
        Me.btnQuitarLocPlan.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.btnQuitarLocPlan, "Quitar Localidad")
        Me.btnQuitarLocPlan.UseVisualStyleBackColor = True
        '
        'btnQuitarLocCuenta
        '
        Me.btnQuitarLocCuenta.Image = My.Resources.Resources.cross
        Me.btnQuitarLocCuenta.Location = New System.Drawing.Point(211, 98)
        Me.btnQuitarLocCuenta.Name = "btnQuitarLocCuenta"
        Me.btnQuitarLocCuenta.Size = New System.Drawing.Size(34, 23)
        Me.btnQuitarLocCuenta.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnQuitarLocCuenta, "Quitar Localidad")
        Me.btnQuitarLocCuenta.UseVisualStyleBackColor = True
        '
        'chkPlanesValidos
        '
        Me.chkPlanesValidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPlanesValidos.AutoSize = True
        Me.chkPlanesValidos.Checked = True
        Me.chkPlanesValidos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlanesValidos.ForeColor = System.Drawing.Color.OrangeRed
        Me.chkPlanesValidos.Location = New System.Drawing.Point(354, 9)
        Me.chkPlanesValidos.Name = "chkPlanesValidos"
        Me.chkPlanesValidos.Size = New System.Drawing.Size(86, 17)
        Me.chkPlanesValidos.TabIndex = 165
        Me.chkPlanesValidos.Text = "No Válidos"
        Me.ToolTip1.SetToolTip(Me.chkPlanesValidos, "Planes no válidos para la fecha de hoy y la localidad de esta sucursal")
        Me.chkPlanesValidos.UseVisualStyleBackColor = True
        '
        'chkFormulasValidas
        '
        Me.chkFormulasValidas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFormulasValidas.AutoSize = True
        Me.chkFormulasValidas.Checked = True
        Me.chkFormulasValidas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFormulasValidas.ForeColor = System.Drawing.Color.OrangeRed
        Me.chkFormulasValidas.Location = New System.Drawing.Point(359, 16)
        Me.chkFormulasValidas.Name = "chkFormulasValidas"
        Me.chkFormulasValidas.Size = New System.Drawing.Size(86, 17)
        Me.chkFormulasValidas.TabIndex = 168
        Me.chkFormulasValidas.Text = "No Válidas"
        Me.ToolTip1.SetToolTip(Me.chkFormulasValidas, "Fórmulas no válidas para la fecha de hoy y la localidad de esta sucursal")
        Me.chkFormulasValidas.UseVisualStyleBackColor = True
        '
        'chkActiva
        '
        Me.chkActiva.AutoSize = True
        Me.chkActiva.ForeColor = System.Drawing.Color.White
        Me.chkActiva.Location = New System.Drawing.Point(126, 237)
        Me.chkActiva.Name = "chkActiva"
        Me.chkActiva.Size = New System.Drawing.Size(104, 17)
        Me.chkActiva.TabIndex = 5
        Me.chkActiva.Text = "Tarjeta activa"
        Me.ToolTip1.SetToolTip(Me.chkActiva, "Activa")
        Me.chkActiva.UseVisualStyleBackColor = True
        '
        'spcTodo
        '
        Me.spcTodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTodo.Location = New System.Drawing.Point(0, 0)
        Me.spcTodo.Name = "spcTodo"
        '
        'spcTodo.Panel1
        '
        Me.spcTodo.Panel1.Controls.Add(Me.Panel4)
        '
        'spcTodo.Panel2
        '
        Me.spcTodo.Panel2.Controls.Add(Me.spcDerecha)
        Me.spcTodo.Size = New System.Drawing.Size(784, 551)
        Me.spcTodo.SplitterDistance = 320
        Me.spcTodo.SplitterWidth = 5
        Me.spcTodo.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.dgvTarjeta)
        Me.Panel4.Controls.Add(Me.ToolStrip1)
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(311, 544)
        Me.Panel4.TabIndex = 171
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.pnlDatosTarjeta)
        Me.Panel5.Controls.Add(Me.tsTarjetas)
        Me.Panel5.Location = New System.Drawing.Point(3, 248)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(307, 290)
        Me.Panel5.TabIndex = 46
        '
        'pnlDatosTarjeta
        '
        Me.pnlDatosTarjeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDatosTarjeta.Controls.Add(Me.txtCuit)
        Me.pnlDatosTarjeta.Controls.Add(Me.lklPromociones)
        Me.pnlDatosTarjeta.Controls.Add(Me.btnBuscarComercios)
        Me.pnlDatosTarjeta.Controls.Add(Me.btnBuscarBancos)
        Me.pnlDatosTarjeta.Controls.Add(Me.chkActiva)
        Me.pnlDatosTarjeta.Controls.Add(Me.lblNrosComercio)
        Me.pnlDatosTarjeta.Controls.Add(Me.Label9)
        Me.pnlDatosTarjeta.Controls.Add(Me.lblBancos)
        Me.pnlDatosTarjeta.Controls.Add(Me.Label10)
        Me.pnlDatosTarjeta.Controls.Add(Me.btnBuscarCuenta)
        Me.pnlDatosTarjeta.Controls.Add(Me.txtCuenta)
        Me.pnlDatosTarjeta.Controls.Add(Me.Label17)
        Me.pnlDatosTarjeta.Controls.Add(Me.Label4)
        Me.pnlDatosTarjeta.Controls.Add(Me.cbxTarjetaPadre)
        Me.pnlDatosTarjeta.Controls.Add(Me.cbxTipo)
        Me.pnlDatosTarjeta.Controls.Add(Me.Label16)
        Me.pnlDatosTarjeta.Controls.Add(Me.Label3)
        Me.pnlDatosTarjeta.Controls.Add(Me.txtNombre)
        Me.pnlDatosTarjeta.Controls.Add(Me.Label1)
        Me.pnlDatosTarjeta.Enabled = False
        Me.pnlDatosTarjeta.Location = New System.Drawing.Point(0, 29)
        Me.pnlDatosTarjeta.Name = "pnlDatosTarjeta"
        Me.pnlDatosTarjeta.Size = New System.Drawing.Size(304, 258)
        Me.pnlDatosTarjeta.TabIndex = 44
        '
        'txtCuit
        '
        Me.txtCuit.Location = New System.Drawing.Point(126, 125)
        Me.txtCuit.Mask = "##-########-#"
        Me.txtCuit.Name = "txtCuit"
        Me.txtCuit.Size = New System.Drawing.Size(105, 21)
        Me.txtCuit.TabIndex = 166
        '
        'lblNrosComercio
        '
        Me.lblNrosComercio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNrosComercio.AutoEllipsis = True
        Me.lblNrosComercio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNrosComercio.ForeColor = System.Drawing.Color.White
        Me.lblNrosComercio.Location = New System.Drawing.Point(126, 193)
        Me.lblNrosComercio.Name = "lblNrosComercio"
        Me.lblNrosComercio.Size = New System.Drawing.Size(134, 41)
        Me.lblNrosComercio.TabIndex = 163
        Me.lblNrosComercio.Text = "(Indique el nro de comercio...)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(29, 193)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 163
        Me.Label9.Text = "Nro Comercio:"
        '
        'lblBancos
        '
        Me.lblBancos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBancos.AutoEllipsis = True
        Me.lblBancos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBancos.ForeColor = System.Drawing.Color.White
        Me.lblBancos.Location = New System.Drawing.Point(126, 152)
        Me.lblBancos.Name = "lblBancos"
        Me.lblBancos.Size = New System.Drawing.Size(132, 40)
        Me.lblBancos.TabIndex = 163
        Me.lblBancos.Text = "(Seleccione los Bancos...)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(3, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 13)
        Me.Label10.TabIndex = 163
        Me.Label10.Text = "Entidades Emisoras:"
        '
        'txtCuenta
        '
        Me.txtCuenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCuenta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCuenta.Enabled = False
        Me.txtCuenta.Location = New System.Drawing.Point(126, 97)
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.Size = New System.Drawing.Size(132, 21)
        Me.txtCuenta.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(84, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 13)
        Me.Label17.TabIndex = 60
        Me.Label17.Text = "Cuit:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(67, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "Cuenta:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(40, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.TabIndex = 57
        Me.Label16.Text = "Pertenece a:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(84, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Tipo:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(63, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Nombre:"
        '
        'tsTarjetas
        '
        Me.tsTarjetas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevaTarjeta, Me.btnModificarTarjeta, Me.btnGuardarTarjeta, Me.btnCancelarTarjeta})
        Me.tsTarjetas.Location = New System.Drawing.Point(0, 0)
        Me.tsTarjetas.Name = "tsTarjetas"
        Me.tsTarjetas.Size = New System.Drawing.Size(307, 25)
        Me.tsTarjetas.TabIndex = 162
        Me.tsTarjetas.Text = "ToolStrip1"
        '
        'btnNuevaTarjeta
        '
        Me.btnNuevaTarjeta.ForeColor = System.Drawing.Color.Black
        Me.btnNuevaTarjeta.Image = My.Resources.Resources.add
        Me.btnNuevaTarjeta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevaTarjeta.Name = "btnNuevaTarjeta"
        Me.btnNuevaTarjeta.Size = New System.Drawing.Size(62, 22)
        Me.btnNuevaTarjeta.Text = "&Nuevo"
        '
        'btnModificarTarjeta
        '
        Me.btnModificarTarjeta.ForeColor = System.Drawing.Color.Black
        Me.btnModificarTarjeta.Image = My.Resources.Resources.page_edit
        Me.btnModificarTarjeta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModificarTarjeta.Name = "btnModificarTarjeta"
        Me.btnModificarTarjeta.Size = New System.Drawing.Size(78, 22)
        Me.btnModificarTarjeta.Text = "&Modificar"
        '
        'btnGuardarTarjeta
        '
        Me.btnGuardarTarjeta.Enabled = False
        Me.btnGuardarTarjeta.ForeColor = System.Drawing.Color.Black
        Me.btnGuardarTarjeta.Image = My.Resources.Resources.disk
        Me.btnGuardarTarjeta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardarTarjeta.Name = "btnGuardarTarjeta"
        Me.btnGuardarTarjeta.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardarTarjeta.Text = "&Guardar"
        '
        'btnCancelarTarjeta
        '
        Me.btnCancelarTarjeta.Enabled = False
        Me.btnCancelarTarjeta.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarTarjeta.Image = My.Resources.Resources.cross
        Me.btnCancelarTarjeta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelarTarjeta.Name = "btnCancelarTarjeta"
        Me.btnCancelarTarjeta.Size = New System.Drawing.Size(73, 22)
        Me.btnCancelarTarjeta.Text = "&Cancelar"
        '
        'dgvTarjeta
        '
        Me.dgvTarjeta.AllowUserToAddRows = False
        Me.dgvTarjeta.AllowUserToDeleteRows = False
        Me.dgvTarjeta.AllowUserToOrderColumns = True
        Me.dgvTarjeta.AllowUserToResizeRows = False
        Me.dgvTarjeta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvTarjeta.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvTarjeta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTarjeta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.descripcionDataGridView, Me.banco, Me.tipo, Me.cuenta, Me.colCuit})
        Me.dgvTarjeta.ContextMenuStrip = Me.cmsTarjeta
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTarjeta.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTarjeta.Location = New System.Drawing.Point(3, 28)
        Me.dgvTarjeta.MultiSelect = False
        Me.dgvTarjeta.Name = "dgvTarjeta"
        Me.dgvTarjeta.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTarjeta.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTarjeta.RowHeadersVisible = False
        Me.dgvTarjeta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTarjeta.Size = New System.Drawing.Size(304, 214)
        Me.dgvTarjeta.TabIndex = 0
        '
        'descripcionDataGridView
        '
        Me.descripcionDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.descripcionDataGridView.DataPropertyName = "nombre"
        Me.descripcionDataGridView.HeaderText = "Nombre"
        Me.descripcionDataGridView.Name = "descripcionDataGridView"
        Me.descripcionDataGridView.ReadOnly = True
        Me.descripcionDataGridView.Width = 77
        '
        'banco
        '
        Me.banco.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.banco.DataPropertyName = "v_bancos"
        Me.banco.HeaderText = "Banco"
        Me.banco.Name = "banco"
        Me.banco.ReadOnly = True
        Me.banco.Width = 67
        '
        'tipo
        '
        Me.tipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tipo.DataPropertyName = "tipo"
        Me.tipo.HeaderText = "Tipo"
        Me.tipo.Name = "tipo"
        Me.tipo.ReadOnly = True
        Me.tipo.Width = 56
        '
        'cuenta
        '
        Me.cuenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cuenta.DataPropertyName = "cuenta_descripcion"
        Me.cuenta.HeaderText = "Cuenta"
        Me.cuenta.Name = "cuenta"
        Me.cuenta.ReadOnly = True
        Me.cuenta.Width = 73
        '
        'colCuit
        '
        Me.colCuit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colCuit.DataPropertyName = "cuit"
        Me.colCuit.HeaderText = "Cuit"
        Me.colCuit.Name = "colCuit"
        Me.colCuit.ReadOnly = True
        Me.colCuit.Width = 55
        '
        'cmsTarjeta
        '
        Me.cmsTarjeta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTestTarjeta})
        Me.cmsTarjeta.Name = "cmsTarjeta"
        Me.cmsTarjeta.Size = New System.Drawing.Size(205, 26)
        '
        'btnTestTarjeta
        '
        Me.btnTestTarjeta.Name = "btnTestTarjeta"
        Me.btnTestTarjeta.Size = New System.Drawing.Size(204, 22)
        Me.btnTestTarjeta.Text = "Ejecutar Test de la Tarjeta"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.txtBuscar, Me.btnBuscar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(311, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(69, 22)
        Me.ToolStripLabel1.Text = "Descripción"
        '
        'txtBuscar
        '
        Me.txtBuscar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(174, 25)
        '
        'btnBuscar
        '
        Me.btnBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBuscar.Image = My.Resources.Resources.buscar
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(23, 22)
        Me.btnBuscar.Text = "ToolStripButton1"
        '
        'spcDerecha
        '
        Me.spcDerecha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcDerecha.Location = New System.Drawing.Point(0, 0)
        Me.spcDerecha.Name = "spcDerecha"
        Me.spcDerecha.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcDerecha.Panel1
        '
        Me.spcDerecha.Panel1.Controls.Add(Me.GroupBox1)
        '
        'spcDerecha.Panel2
        '
        Me.spcDerecha.Panel2.Controls.Add(Me.gbxCuentas)
        Me.spcDerecha.Size = New System.Drawing.Size(459, 551)
        Me.spcDerecha.SplitterDistance = 280
        Me.spcDerecha.SplitterWidth = 8
        Me.spcDerecha.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkPlanesValidos)
        Me.GroupBox1.Controls.Add(Me.chkMostrarPlanesInactivos)
        Me.GroupBox1.Controls.Add(Me.pnlDatosPlan)
        Me.GroupBox1.Controls.Add(Me.dgvTarjetaCobro)
        Me.GroupBox1.Controls.Add(Me.tsPlanes)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(450, 270)
        Me.GroupBox1.TabIndex = 173
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Planes de Pago"
        '
        'pnlDatosPlan
        '
        Me.pnlDatosPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDatosPlan.Controls.Add(Me.cbxRecargoServicio)
        Me.pnlDatosPlan.Controls.Add(Me.chkRecargo)
        Me.pnlDatosPlan.Controls.Add(Me.lblRecargoPorcent)
        Me.pnlDatosPlan.Controls.Add(Me.txtRecargo)
        Me.pnlDatosPlan.Controls.Add(Me.dtpHastaVigencia)
        Me.pnlDatosPlan.Controls.Add(Me.Label7)
        Me.pnlDatosPlan.Controls.Add(Me.dtpDesdeVigencia)
        Me.pnlDatosPlan.Controls.Add(Me.Label2)
        Me.pnlDatosPlan.Controls.Add(Me.chkPlanActivo)
        Me.pnlDatosPlan.Controls.Add(Me.btnQuitarLocPlan)
        Me.pnlDatosPlan.Controls.Add(Me.NUDCobro)
        Me.pnlDatosPlan.Controls.Add(Me.lblDiaCobro)
        Me.pnlDatosPlan.Controls.Add(Me.NUDCierre)
        Me.pnlDatosPlan.Controls.Add(Me.lblDiaCierre)
        Me.pnlDatosPlan.Controls.Add(Me.NUDCuota)
        Me.pnlDatosPlan.Controls.Add(Me.lklLocalidadPlan)
        Me.pnlDatosPlan.Controls.Add(Me.txtPlan)
        Me.pnlDatosPlan.Controls.Add(Me.Label5)
        Me.pnlDatosPlan.Controls.Add(Me.cbxTipoCuota)
        Me.pnlDatosPlan.Controls.Add(Me.Label6)
        Me.pnlDatosPlan.Controls.Add(Me.txtPago_Dias)
        Me.pnlDatosPlan.Controls.Add(Me.lblDias)
        Me.pnlDatosPlan.Controls.Add(Me.Label8)
        Me.pnlDatosPlan.Enabled = False
        Me.pnlDatosPlan.Location = New System.Drawing.Point(7, 133)
        Me.pnlDatosPlan.Name = "pnlDatosPlan"
        Me.pnlDatosPlan.Size = New System.Drawing.Size(436, 131)
        Me.pnlDatosPlan.TabIndex = 164
        '
        'chkRecargo
        '
        Me.chkRecargo.AutoSize = True
        Me.chkRecargo.Location = New System.Drawing.Point(22, 57)
        Me.chkRecargo.Name = "chkRecargo"
        Me.chkRecargo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkRecargo.Size = New System.Drawing.Size(72, 17)
        Me.chkRecargo.TabIndex = 6
        Me.chkRecargo.Text = ":Interés"
        Me.chkRecargo.UseVisualStyleBackColor = True
        '
        'lblRecargoPorcent
        '
        Me.lblRecargoPorcent.AutoSize = True
        Me.lblRecargoPorcent.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecargoPorcent.ForeColor = System.Drawing.Color.White
        Me.lblRecargoPorcent.Location = New System.Drawing.Point(172, 56)
        Me.lblRecargoPorcent.Name = "lblRecargoPorcent"
        Me.lblRecargoPorcent.Size = New System.Drawing.Size(19, 13)
        Me.lblRecargoPorcent.TabIndex = 67
        Me.lblRecargoPorcent.Text = "%"
        '
        'txtRecargo
        '
        Me.txtRecargo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRecargo.Location = New System.Drawing.Point(104, 55)
        Me.txtRecargo.Name = "txtRecargo"
        Me.txtRecargo.Size = New System.Drawing.Size(62, 21)
        Me.txtRecargo.TabIndex = 7
        '
        'dtpHastaVigencia
        '
        Me.dtpHastaVigencia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaVigencia.Location = New System.Drawing.Point(241, 5)
        Me.dtpHastaVigencia.Name = "dtpHastaVigencia"
        Me.dtpHastaVigencia.Size = New System.Drawing.Size(112, 21)
        Me.dtpHastaVigencia.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(199, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "hasta"
        '
        'dtpDesdeVigencia
        '
        Me.dtpDesdeVigencia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeVigencia.Location = New System.Drawing.Point(81, 5)
        Me.dtpDesdeVigencia.Name = "dtpDesdeVigencia"
        Me.dtpDesdeVigencia.Size = New System.Drawing.Size(112, 21)
        Me.dtpDesdeVigencia.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(17, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Vigencia:"
        '
        'lblDiaCobro
        '
        Me.lblDiaCobro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDiaCobro.AutoSize = True
        Me.lblDiaCobro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiaCobro.ForeColor = System.Drawing.Color.White
        Me.lblDiaCobro.Location = New System.Drawing.Point(338, 108)
        Me.lblDiaCobro.Name = "lblDiaCobro"
        Me.lblDiaCobro.Size = New System.Drawing.Size(47, 13)
        Me.lblDiaCobro.TabIndex = 9
        Me.lblDiaCobro.Text = "Cobro:"
        '
        'NUDCierre
        '
        Me.NUDCierre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NUDCierre.Location = New System.Drawing.Point(287, 105)
        Me.NUDCierre.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.NUDCierre.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCierre.Name = "NUDCierre"
        Me.NUDCierre.Size = New System.Drawing.Size(36, 21)
        Me.NUDCierre.TabIndex = 16
        Me.NUDCierre.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblDiaCierre
        '
        Me.lblDiaCierre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDiaCierre.AutoSize = True
        Me.lblDiaCierre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiaCierre.ForeColor = System.Drawing.Color.White
        Me.lblDiaCierre.Location = New System.Drawing.Point(210, 108)
        Me.lblDiaCierre.Name = "lblDiaCierre"
        Me.lblDiaCierre.Size = New System.Drawing.Size(71, 13)
        Me.lblDiaCierre.TabIndex = 4
        Me.lblDiaCierre.Text = "Día Cierre:"
        '
        'NUDCuota
        '
        Me.NUDCuota.Location = New System.Drawing.Point(81, 30)
        Me.NUDCuota.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUDCuota.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCuota.Name = "NUDCuota"
        Me.NUDCuota.Size = New System.Drawing.Size(47, 21)
        Me.NUDCuota.TabIndex = 3
        Me.NUDCuota.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lklLocalidadPlan
        '
        Me.lklLocalidadPlan.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.lklLocalidadPlan.AutoEllipsis = True
        Me.lklLocalidadPlan.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklLocalidadPlan.LinkColor = System.Drawing.Color.LightSteelBlue
        Me.lklLocalidadPlan.Location = New System.Drawing.Point(3, 105)
        Me.lklLocalidadPlan.Name = "lklLocalidadPlan"
        Me.lklLocalidadPlan.Size = New System.Drawing.Size(179, 21)
        Me.lklLocalidadPlan.TabIndex = 13
        Me.lklLocalidadPlan.TabStop = True
        Me.lklLocalidadPlan.Text = "Seleccionar Localidad"
        Me.lklLocalidadPlan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(143, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Nombre:"
        '
        'cbxTipoCuota
        '
        Me.cbxTipoCuota.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTipoCuota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipoCuota.FormattingEnabled = True
        Me.cbxTipoCuota.Location = New System.Drawing.Point(81, 80)
        Me.cbxTipoCuota.Name = "cbxTipoCuota"
        Me.cbxTipoCuota.Size = New System.Drawing.Size(212, 21)
        Me.cbxTipoCuota.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "Cobro por:"
        '
        'lblDias
        '
        Me.lblDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDias.AutoSize = True
        Me.lblDias.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDias.ForeColor = System.Drawing.Color.White
        Me.lblDias.Location = New System.Drawing.Point(301, 83)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(85, 13)
        Me.lblDias.TabIndex = 11
        Me.lblDias.Text = "Cobro a días:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(25, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "Cuotas:"
        '
        'dgvTarjetaCobro
        '
        Me.dgvTarjetaCobro.AllowUserToAddRows = False
        Me.dgvTarjetaCobro.AllowUserToDeleteRows = False
        Me.dgvTarjetaCobro.AllowUserToOrderColumns = True
        Me.dgvTarjetaCobro.AllowUserToResizeRows = False
        Me.dgvTarjetaCobro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvTarjetaCobro.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvTarjetaCobro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTarjetaCobro.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.plan, Me.DataGridViewTextBoxColumn2, Me.desdeDataGridView, Me.hastaDataGridView, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.dgvColRecargo, Me.LocalidadDataGridView})
        Me.dgvTarjetaCobro.ContextMenuStrip = Me.cmsPlan
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTarjetaCobro.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvTarjetaCobro.Location = New System.Drawing.Point(7, 28)
        Me.dgvTarjetaCobro.MultiSelect = False
        Me.dgvTarjetaCobro.Name = "dgvTarjetaCobro"
        Me.dgvTarjetaCobro.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTarjetaCobro.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvTarjetaCobro.RowHeadersVisible = False
        Me.dgvTarjetaCobro.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTarjetaCobro.Size = New System.Drawing.Size(438, 75)
        Me.dgvTarjetaCobro.TabIndex = 1
        '
        'cmsPlan
        '
        Me.cmsPlan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EjecutarTestDelPlanToolStripMenuItem})
        Me.cmsPlan.Name = "cmsPlan"
        Me.cmsPlan.Size = New System.Drawing.Size(185, 26)
        '
        'EjecutarTestDelPlanToolStripMenuItem
        '
        Me.EjecutarTestDelPlanToolStripMenuItem.Name = "EjecutarTestDelPlanToolStripMenuItem"
        Me.EjecutarTestDelPlanToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EjecutarTestDelPlanToolStripMenuItem.Text = "Ejecutar Test del Plan"
        '
        'tsPlanes
        '
        Me.tsPlanes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsPlanes.AutoSize = False
        Me.tsPlanes.Dock = System.Windows.Forms.DockStyle.None
        Me.tsPlanes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevoPlan, Me.btnModificarPlan, Me.btnBorrarPlan, Me.btnGuardarPlan, Me.btnCancelarPlan})
        Me.tsPlanes.Location = New System.Drawing.Point(7, 106)
        Me.tsPlanes.Name = "tsPlanes"
        Me.tsPlanes.Size = New System.Drawing.Size(438, 25)
        Me.tsPlanes.TabIndex = 2
        Me.tsPlanes.Text = "ToolStrip1"
        '
        'btnNuevoPlan
        '
        Me.btnNuevoPlan.ForeColor = System.Drawing.Color.Black
        Me.btnNuevoPlan.Image = My.Resources.Resources.add
        Me.btnNuevoPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevoPlan.Name = "btnNuevoPlan"
        Me.btnNuevoPlan.Size = New System.Drawing.Size(62, 22)
        Me.btnNuevoPlan.Text = "Nuevo"
        '
        'btnModificarPlan
        '
        Me.btnModificarPlan.ForeColor = System.Drawing.Color.Black
        Me.btnModificarPlan.Image = My.Resources.Resources.page_edit
        Me.btnModificarPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModificarPlan.Name = "btnModificarPlan"
        Me.btnModificarPlan.Size = New System.Drawing.Size(78, 22)
        Me.btnModificarPlan.Text = "Modificar"
        '
        'btnBorrarPlan
        '
        Me.btnBorrarPlan.ForeColor = System.Drawing.Color.Black
        Me.btnBorrarPlan.Image = My.Resources.Resources.borrar
        Me.btnBorrarPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrarPlan.Name = "btnBorrarPlan"
        Me.btnBorrarPlan.Size = New System.Drawing.Size(59, 22)
        Me.btnBorrarPlan.Text = "Borrar"
        '
        'btnGuardarPlan
        '
        Me.btnGuardarPlan.Enabled = False
        Me.btnGuardarPlan.ForeColor = System.Drawing.Color.Black
        Me.btnGuardarPlan.Image = My.Resources.Resources.disk
        Me.btnGuardarPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardarPlan.Name = "btnGuardarPlan"
        Me.btnGuardarPlan.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardarPlan.Text = "Guardar"
        '
        'btnCancelarPlan
        '
        Me.btnCancelarPlan.Enabled = False
        Me.btnCancelarPlan.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarPlan.Image = My.Resources.Resources.cross
        Me.btnCancelarPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelarPlan.Name = "btnCancelarPlan"
        Me.btnCancelarPlan.Size = New System.Drawing.Size(73, 22)
        Me.btnCancelarPlan.Text = "Cancelar"
        '
        'gbxCuentas
        '
        Me.gbxCuentas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCuentas.Controls.Add(Me.chkFormulasValidas)
        Me.gbxCuentas.Controls.Add(Me.lklFormulasLiquidacion)
        Me.gbxCuentas.Controls.Add(Me.lklFormulasCupon)
        Me.gbxCuentas.Controls.Add(Me.Panel6)
        Me.gbxCuentas.Controls.Add(Me.dgvTarjetaCuenta)
        Me.gbxCuentas.Controls.Add(Me.Label13)
        Me.gbxCuentas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxCuentas.Location = New System.Drawing.Point(5, 3)
        Me.gbxCuentas.Name = "gbxCuentas"
        Me.gbxCuentas.Size = New System.Drawing.Size(450, 236)
        Me.gbxCuentas.TabIndex = 175
        Me.gbxCuentas.TabStop = False
        Me.gbxCuentas.Text = "Fórmulas Relacionadas al Plan"
        '
        'lklFormulasLiquidacion
        '
        Me.lklFormulasLiquidacion.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.lklFormulasLiquidacion.BackColor = System.Drawing.Color.LightSalmon
        Me.lklFormulasLiquidacion.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklFormulasLiquidacion.LinkColor = System.Drawing.Color.Black
        Me.lklFormulasLiquidacion.Location = New System.Drawing.Point(190, 15)
        Me.lklFormulasLiquidacion.Name = "lklFormulasLiquidacion"
        Me.lklFormulasLiquidacion.Size = New System.Drawing.Size(179, 20)
        Me.lklFormulasLiquidacion.TabIndex = 167
        Me.lklFormulasLiquidacion.TabStop = True
        Me.lklFormulasLiquidacion.Text = "Cálculo por Liquidación"
        Me.lklFormulasLiquidacion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lklFormulasCupon
        '
        Me.lklFormulasCupon.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.lklFormulasCupon.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lklFormulasCupon.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklFormulasCupon.LinkColor = System.Drawing.Color.Black
        Me.lklFormulasCupon.Location = New System.Drawing.Point(7, 15)
        Me.lklFormulasCupon.Name = "lklFormulasCupon"
        Me.lklFormulasCupon.Size = New System.Drawing.Size(143, 20)
        Me.lklFormulasCupon.TabIndex = 167
        Me.lklFormulasCupon.TabStop = True
        Me.lklFormulasCupon.Text = "Cálculo por Cupón"
        Me.lklFormulasCupon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.pnlDatosFormula)
        Me.Panel6.Controls.Add(Me.tsFormulas)
        Me.Panel6.Location = New System.Drawing.Point(6, 84)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(439, 146)
        Me.Panel6.TabIndex = 166
        '
        'pnlDatosFormula
        '
        Me.pnlDatosFormula.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDatosFormula.Controls.Add(Me.NUDOrden)
        Me.pnlDatosFormula.Controls.Add(Me.dtpHastaCuenta)
        Me.pnlDatosFormula.Controls.Add(Me.chkHastaCuenta)
        Me.pnlDatosFormula.Controls.Add(Me.dtpDesdeCuenta)
        Me.pnlDatosFormula.Controls.Add(Me.Label15)
        Me.pnlDatosFormula.Controls.Add(Me.cbxPercepcion)
        Me.pnlDatosFormula.Controls.Add(Me.btnQuitarLocCuenta)
        Me.pnlDatosFormula.Controls.Add(Me.btnNuevaPercepcion)
        Me.pnlDatosFormula.Controls.Add(Me.lklLocalidadCuenta)
        Me.pnlDatosFormula.Controls.Add(Me.lklAgregarRestriccion)
        Me.pnlDatosFormula.Controls.Add(Me.Label14)
        Me.pnlDatosFormula.Controls.Add(Me.txtFormula)
        Me.pnlDatosFormula.Controls.Add(Me.Label12)
        Me.pnlDatosFormula.Controls.Add(Me.Label11)
        Me.pnlDatosFormula.Enabled = False
        Me.pnlDatosFormula.Location = New System.Drawing.Point(0, 26)
        Me.pnlDatosFormula.Name = "pnlDatosFormula"
        Me.pnlDatosFormula.Size = New System.Drawing.Size(439, 119)
        Me.pnlDatosFormula.TabIndex = 164
        '
        'dtpHastaCuenta
        '
        Me.dtpHastaCuenta.Enabled = False
        Me.dtpHastaCuenta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaCuenta.Location = New System.Drawing.Point(233, 35)
        Me.dtpHastaCuenta.Name = "dtpHastaCuenta"
        Me.dtpHastaCuenta.Size = New System.Drawing.Size(96, 21)
        Me.dtpHastaCuenta.TabIndex = 71
        '
        'chkHastaCuenta
        '
        Me.chkHastaCuenta.AutoSize = True
        Me.chkHastaCuenta.ForeColor = System.Drawing.Color.White
        Me.chkHastaCuenta.Location = New System.Drawing.Point(177, 37)
        Me.chkHastaCuenta.Name = "chkHastaCuenta"
        Me.chkHastaCuenta.Size = New System.Drawing.Size(57, 17)
        Me.chkHastaCuenta.TabIndex = 72
        Me.chkHastaCuenta.Text = "hasta"
        Me.chkHastaCuenta.UseVisualStyleBackColor = True
        '
        'dtpDesdeCuenta
        '
        Me.dtpDesdeCuenta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeCuenta.Location = New System.Drawing.Point(74, 35)
        Me.dtpDesdeCuenta.Name = "dtpDesdeCuenta"
        Me.dtpDesdeCuenta.Size = New System.Drawing.Size(96, 21)
        Me.dtpDesdeCuenta.TabIndex = 69
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(13, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 13)
        Me.Label15.TabIndex = 68
        Me.Label15.Text = "Vigencia:"
        '
        'cbxPercepcion
        '
        Me.cbxPercepcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxPercepcion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPercepcion.FormattingEnabled = True
        Me.cbxPercepcion.Location = New System.Drawing.Point(73, 9)
        Me.cbxPercepcion.Name = "cbxPercepcion"
        Me.cbxPercepcion.Size = New System.Drawing.Size(237, 21)
        Me.cbxPercepcion.TabIndex = 67
        '
        'btnNuevaPercepcion
        '
        Me.btnNuevaPercepcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNuevaPercepcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevaPercepcion.ForeColor = System.Drawing.Color.Black
        Me.btnNuevaPercepcion.Image = My.Resources.Resources.add
        Me.btnNuevaPercepcion.Location = New System.Drawing.Point(316, 8)
        Me.btnNuevaPercepcion.Name = "btnNuevaPercepcion"
        Me.btnNuevaPercepcion.Size = New System.Drawing.Size(28, 24)
        Me.btnNuevaPercepcion.TabIndex = 1
        Me.btnNuevaPercepcion.UseVisualStyleBackColor = True
        '
        'lklLocalidadCuenta
        '
        Me.lklLocalidadCuenta.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.lklLocalidadCuenta.AutoEllipsis = True
        Me.lklLocalidadCuenta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklLocalidadCuenta.LinkColor = System.Drawing.Color.LightSteelBlue
        Me.lklLocalidadCuenta.Location = New System.Drawing.Point(10, 98)
        Me.lklLocalidadCuenta.Name = "lklLocalidadCuenta"
        Me.lklLocalidadCuenta.Size = New System.Drawing.Size(194, 21)
        Me.lklLocalidadCuenta.TabIndex = 4
        Me.lklLocalidadCuenta.TabStop = True
        Me.lklLocalidadCuenta.Text = "Seleccionar Localidad"
        Me.lklLocalidadCuenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lklAgregarRestriccion
        '
        Me.lklAgregarRestriccion.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.lklAgregarRestriccion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lklAgregarRestriccion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklAgregarRestriccion.LinkColor = System.Drawing.Color.LightSteelBlue
        Me.lklAgregarRestriccion.Location = New System.Drawing.Point(239, 96)
        Me.lklAgregarRestriccion.Name = "lklAgregarRestriccion"
        Me.lklAgregarRestriccion.Size = New System.Drawing.Size(188, 25)
        Me.lklAgregarRestriccion.TabIndex = 6
        Me.lklAgregarRestriccion.TabStop = True
        Me.lklAgregarRestriccion.Text = "Agregar Restricción"
        Me.lklAgregarRestriccion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(347, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Orden:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(16, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "Formula:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(-1, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(74, 13)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Percepción:"
        '
        'tsFormulas
        '
        Me.tsFormulas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevaFormula, Me.btnModificarFormula, Me.btnBorrarFormula, Me.btnGuardarFormula, Me.btnCancelarFormula})
        Me.tsFormulas.Location = New System.Drawing.Point(0, 0)
        Me.tsFormulas.Name = "tsFormulas"
        Me.tsFormulas.Size = New System.Drawing.Size(439, 25)
        Me.tsFormulas.TabIndex = 0
        Me.tsFormulas.Text = "ToolStrip1"
        '
        'btnNuevaFormula
        '
        Me.btnNuevaFormula.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevaFormula.ForeColor = System.Drawing.Color.Black
        Me.btnNuevaFormula.Image = My.Resources.Resources.add
        Me.btnNuevaFormula.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevaFormula.Name = "btnNuevaFormula"
        Me.btnNuevaFormula.Size = New System.Drawing.Size(60, 22)
        Me.btnNuevaFormula.Text = "Nuevo"
        '
        'btnModificarFormula
        '
        Me.btnModificarFormula.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarFormula.ForeColor = System.Drawing.Color.Black
        Me.btnModificarFormula.Image = My.Resources.Resources.page_edit
        Me.btnModificarFormula.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModificarFormula.Name = "btnModificarFormula"
        Me.btnModificarFormula.Size = New System.Drawing.Size(76, 22)
        Me.btnModificarFormula.Text = "Modificar"
        '
        'btnBorrarFormula
        '
        Me.btnBorrarFormula.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrarFormula.ForeColor = System.Drawing.Color.Black
        Me.btnBorrarFormula.Image = My.Resources.Resources.borrar
        Me.btnBorrarFormula.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBorrarFormula.Name = "btnBorrarFormula"
        Me.btnBorrarFormula.Size = New System.Drawing.Size(58, 22)
        Me.btnBorrarFormula.Text = "Borrar"
        '
        'btnGuardarFormula
        '
        Me.btnGuardarFormula.Enabled = False
        Me.btnGuardarFormula.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardarFormula.ForeColor = System.Drawing.Color.Black
        Me.btnGuardarFormula.Image = My.Resources.Resources.disk
        Me.btnGuardarFormula.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardarFormula.Name = "btnGuardarFormula"
        Me.btnGuardarFormula.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardarFormula.Text = "Guardar"
        '
        'btnCancelarFormula
        '
        Me.btnCancelarFormula.Enabled = False
        Me.btnCancelarFormula.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelarFormula.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarFormula.Image = My.Resources.Resources.cross
        Me.btnCancelarFormula.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelarFormula.Name = "btnCancelarFormula"
        Me.btnCancelarFormula.Size = New System.Drawing.Size(71, 22)
        Me.btnCancelarFormula.Text = "Cancelar"
        '
        'dgvTarjetaCuenta
        '
        Me.dgvTarjetaCuenta.AllowUserToAddRows = False
        Me.dgvTarjetaCuenta.AllowUserToDeleteRows = False
        Me.dgvTarjetaCuenta.AllowUserToOrderColumns = True
        Me.dgvTarjetaCuenta.AllowUserToResizeRows = False
        Me.dgvTarjetaCuenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvTarjetaCuenta.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvTarjetaCuenta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTarjetaCuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ordenDgv, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn5, Me.colFormCondicionada, Me.Localidad2DataGridView})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTarjetaCuenta.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTarjetaCuenta.Location = New System.Drawing.Point(7, 37)
        Me.dgvTarjetaCuenta.MultiSelect = False
        Me.dgvTarjetaCuenta.Name = "dgvTarjetaCuenta"
        Me.dgvTarjetaCuenta.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTarjetaCuenta.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTarjetaCuenta.RowHeadersVisible = False
        Me.dgvTarjetaCuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTarjetaCuenta.Size = New System.Drawing.Size(438, 45)
        Me.dgvTarjetaCuenta.TabIndex = 0
        '
        'ordenDgv
        '
        Me.ordenDgv.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ordenDgv.DataPropertyName = "orden"
        Me.ordenDgv.HeaderText = "Orden"
        Me.ordenDgv.Name = "ordenDgv"
        Me.ordenDgv.ReadOnly = True
        Me.ordenDgv.Width = 67
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "v_percepcion_descripcion"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 98
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "v_percepcion_fx_name"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 77
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "v_formula"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Formula"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 78
        '
        'colFormCondicionada
        '
        Me.colFormCondicionada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colFormCondicionada.DataPropertyName = "v_condicionada"
        Me.colFormCondicionada.HeaderText = "Con Restricciones"
        Me.colFormCondicionada.Name = "colFormCondicionada"
        Me.colFormCondicionada.ReadOnly = True
        Me.colFormCondicionada.Width = 25
        '
        'Localidad2DataGridView
        '
        Me.Localidad2DataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Localidad2DataGridView.DataPropertyName = "v_localidad"
        Me.Localidad2DataGridView.HeaderText = "Localidad"
        Me.Localidad2DataGridView.Name = "Localidad2DataGridView"
        Me.Localidad2DataGridView.ReadOnly = True
        Me.Localidad2DataGridView.Width = 85
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(164, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(12, 13)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "|"
        '
        'plan
        '
        Me.plan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.plan.DataPropertyName = "plan"
        Me.plan.HeaderText = "Plan"
        Me.plan.Name = "plan"
        Me.plan.ReadOnly = True
        Me.plan.Width = 56
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "cuota"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cuota"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 66
        '
        'desdeDataGridView
        '
        Me.desdeDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.desdeDataGridView.DataPropertyName = "desde"
        Me.desdeDataGridView.HeaderText = "Desde"
        Me.desdeDataGridView.Name = "desdeDataGridView"
        Me.desdeDataGridView.ReadOnly = True
        Me.desdeDataGridView.Width = 68
        '
        'hastaDataGridView
        '
        Me.hastaDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.hastaDataGridView.DataPropertyName = "hasta"
        Me.hastaDataGridView.HeaderText = "Hasta"
        Me.hastaDataGridView.Name = "hastaDataGridView"
        Me.hastaDataGridView.ReadOnly = True
        Me.hastaDataGridView.Width = 64
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "pago_dias"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Pago a Dias"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "tipo"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 56
        '
        'dgvColRecargo
        '
        Me.dgvColRecargo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvColRecargo.DataPropertyName = "recargo"
        DataGridViewCellStyle7.Format = "N4"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dgvColRecargo.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvColRecargo.HeaderText = "Interés"
        Me.dgvColRecargo.Name = "dgvColRecargo"
        Me.dgvColRecargo.ReadOnly = True
        Me.dgvColRecargo.Width = 73
        '
        'LocalidadDataGridView
        '
        Me.LocalidadDataGridView.DataPropertyName = "v_localidad"
        Me.LocalidadDataGridView.HeaderText = "Localidad"
        Me.LocalidadDataGridView.Name = "LocalidadDataGridView"
        Me.LocalidadDataGridView.ReadOnly = True
        '
        'FrmTarjeta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(784, 551)
        Me.Controls.Add(Me.spcTodo)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmTarjeta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administracion de Tarjetas"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCobro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDOrden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.Panel1.ResumeLayout(False)
        Me.spcTodo.Panel2.ResumeLayout(False)
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlDatosTarjeta.ResumeLayout(False)
        Me.pnlDatosTarjeta.PerformLayout()
        Me.tsTarjetas.ResumeLayout(False)
        Me.tsTarjetas.PerformLayout()
        CType(Me.dgvTarjeta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsTarjeta.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.spcDerecha.Panel1.ResumeLayout(False)
        Me.spcDerecha.Panel2.ResumeLayout(False)
        CType(Me.spcDerecha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDerecha.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlDatosPlan.ResumeLayout(False)
        Me.pnlDatosPlan.PerformLayout()
        CType(Me.NUDCierre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCuota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTarjetaCobro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPlan.ResumeLayout(False)
        Me.tsPlanes.ResumeLayout(False)
        Me.tsPlanes.PerformLayout()
        Me.gbxCuentas.ResumeLayout(False)
        Me.gbxCuentas.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.pnlDatosFormula.ResumeLayout(False)
        Me.pnlDatosFormula.PerformLayout()
        Me.tsFormulas.ResumeLayout(False)
        Me.tsFormulas.PerformLayout()
        CType(Me.dgvTarjetaCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
