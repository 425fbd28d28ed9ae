Partial Class FrmConciliacionTarjetas
    Inherits System.Windows.Forms.Form

    ''************************* Inicialización del Formulario *************************
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConciliacionTarjetas))
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.rbtCheque = New System.Windows.Forms.RadioButton()
        Me.rbtEfectivo = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbxNroComercio = New System.Windows.Forms.ComboBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.cbxTarjeta = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.cmsALiquidar = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnModificarPromocion = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnModificarPercepcion = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSubtotal = New System.Windows.Forms.Label()
        Me.lblDeducciones = New System.Windows.Forms.Label()
        Me.spcTodo = New System.Windows.Forms.SplitContainer()
        Me.gbxDisponibles = New System.Windows.Forms.GroupBox()
        Me.cbxLote = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblBuscadorDisp = New System.Windows.Forms.Label()
        Me.pnlBuscarDisp = New System.Windows.Forms.Panel()
        Me.txtBuscarDisp = New System.Windows.Forms.TextBox()
        Me.dgvNoConciliados = New System.Windows.Forms.DataGridView()
        Me.colDisponiblesId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cupon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tarjeta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Promocion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDispImporteDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conciliado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetodgvNoConciliados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spcLiquidar = New System.Windows.Forms.SplitContainer()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAgregarCupones = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminarCupones = New System.Windows.Forms.ToolStripButton()
        Me.gbxALiquidar = New System.Windows.Forms.GroupBox()
        Me.dtpFechaPago = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaLiq = New System.Windows.Forms.DateTimePicker()
        Me.dgvAConciliar = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAliquidarId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tarjetaALiq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.planALiq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPromocion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colImporteDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetodgvAConciliar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtNroLiq = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gbxGastos = New System.Windows.Forms.GroupBox()
        Me.dgvGastos = New System.Windows.Forms.DataGridView()
        Me.colGastoPercepcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGastoImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIngresoDGV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsGastosLiq = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnAgregarGastoExtra = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarAcreditacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnModificarGastoLiq = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlPago = New System.Windows.Forms.Panel()
        Me.btnCheque = New System.Windows.Forms.Button()
        Me.rbtCuentaBancaria = New System.Windows.Forms.RadioButton()
        Me.pnlPagos = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnAgregarPago = New System.Windows.Forms.Button()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.colPagoImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPagoFormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsPagos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnModificarPago = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnQuitarPago = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabTotales = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tabvResumen = New System.Windows.Forms.TabPage()
        Me.dgvResumenLote = New System.Windows.Forms.DataGridView()
        Me.colLoteResumen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colImporteResumen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.tmrBuscador = New System.Windows.Forms.Timer(Me.components)
        Me.erpAdvertencia = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.cmsALiquidar.SuspendLayout()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTodo.Panel1.SuspendLayout()
        Me.spcTodo.Panel2.SuspendLayout()
        Me.spcTodo.SuspendLayout()
        Me.gbxDisponibles.SuspendLayout()
        Me.pnlBuscarDisp.SuspendLayout()
        CType(Me.dgvNoConciliados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcLiquidar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcLiquidar.Panel1.SuspendLayout()
        Me.spcLiquidar.Panel2.SuspendLayout()
        Me.spcLiquidar.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.gbxALiquidar.SuspendLayout()
        CType(Me.dgvAConciliar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbxGastos.SuspendLayout()
        CType(Me.dgvGastos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGastosLiq.SuspendLayout()
        Me.pnlPago.SuspendLayout()
        Me.pnlPagos.SuspendLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPagos.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabTotales.SuspendLayout()
        Me.tabvResumen.SuspendLayout()
        CType(Me.dgvResumenLote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.erpAdvertencia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(6, 74)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(56, 13)
        Me.lblTotal.TabIndex = 15
        Me.lblTotal.Text = "Total: $"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'rbtCheque
        '
        Me.rbtCheque.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtCheque.AutoEllipsis = True
        Me.ErrorProvider1.SetIconAlignment(Me.rbtCheque, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.rbtCheque.Location = New System.Drawing.Point(10, 35)
        Me.rbtCheque.Name = "rbtCheque"
        Me.rbtCheque.Size = New System.Drawing.Size(155, 17)
        Me.rbtCheque.TabIndex = 0
        Me.rbtCheque.Text = "Cheque"
        Me.rbtCheque.UseVisualStyleBackColor = True
        '
        'rbtEfectivo
        '
        Me.rbtEfectivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtEfectivo.AutoEllipsis = True
        Me.ErrorProvider1.SetIconAlignment(Me.rbtEfectivo, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.rbtEfectivo.Location = New System.Drawing.Point(10, 61)
        Me.rbtEfectivo.Name = "rbtEfectivo"
        Me.rbtEfectivo.Size = New System.Drawing.Size(155, 17)
        Me.rbtEfectivo.TabIndex = 2
        Me.rbtEfectivo.Text = "Efectivo"
        Me.rbtEfectivo.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.cbxNroComercio)
        Me.GroupBox1.Controls.Add(Me.btnBuscar)
        Me.GroupBox1.Controls.Add(Me.cbxTarjeta)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtpFechaHasta)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.dtpFechaDesde)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(812, 51)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Buscar"
        '
        'cbxNroComercio
        '
        Me.cbxNroComercio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxNroComercio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxNroComercio.FormattingEnabled = True
        Me.cbxNroComercio.Location = New System.Drawing.Point(345, 18)
        Me.cbxNroComercio.Name = "cbxNroComercio"
        Me.cbxNroComercio.Size = New System.Drawing.Size(74, 21)
        Me.cbxNroComercio.TabIndex = 170
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.ForeColor = System.Drawing.Color.Black
        Me.btnBuscar.Image = Global.modTarjeta.My.Resources.Resources.buscar
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(724, 16)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(72, 23)
        Me.btnBuscar.TabIndex = 169
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'cbxTarjeta
        '
        Me.cbxTarjeta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTarjeta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTarjeta.FormattingEnabled = True
        Me.cbxTarjeta.Location = New System.Drawing.Point(61, 19)
        Me.cbxTarjeta.Name = "cbxTarjeta"
        Me.cbxTarjeta.Size = New System.Drawing.Size(190, 21)
        Me.cbxTarjeta.TabIndex = 168
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(254, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 167
        Me.Label5.Text = "Nro Comercio:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(8, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 167
        Me.Label9.Text = "Tarjeta:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(568, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Hasta:"
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFechaHasta.CalendarFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaHasta.CustomFormat = "dd/MM/yyyy hh:mm:ss tt"
        Me.dtpFechaHasta.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(612, 19)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(101, 18)
        Me.dtpFechaHasta.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(419, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Desde:"
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFechaDesde.CalendarFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaDesde.CustomFormat = "dd/MM/yyyy hh:mm:ss tt"
        Me.dtpFechaDesde.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(467, 19)
        Me.dtpFechaDesde.MinDate = New Date(2011, 1, 1, 0, 0, 0, 0)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(101, 18)
        Me.dtpFechaDesde.TabIndex = 6
        Me.dtpFechaDesde.Value = New Date(2011, 7, 20, 10, 27, 6, 0)
        '
        'cmsALiquidar
        '
        Me.cmsALiquidar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnModificarPromocion, Me.btnModificarPercepcion})
        Me.cmsALiquidar.Name = "cmsALiquidar"
        Me.cmsALiquidar.Size = New System.Drawing.Size(199, 48)
        '
        'btnModificarPromocion
        '
        Me.btnModificarPromocion.Image = Global.modTarjeta.My.Resources.Resources.modif
        Me.btnModificarPromocion.Name = "btnModificarPromocion"
        Me.btnModificarPromocion.Size = New System.Drawing.Size(198, 22)
        Me.btnModificarPromocion.Text = "Modificar Promoción"
        '
        'btnModificarPercepcion
        '
        Me.btnModificarPercepcion.Image = Global.modTarjeta.My.Resources.Resources.modif
        Me.btnModificarPercepcion.Name = "btnModificarPercepcion"
        Me.btnModificarPercepcion.Size = New System.Drawing.Size(198, 22)
        Me.btnModificarPercepcion.Text = "Modificar Percepciones"
        '
        'lblSubtotal
        '
        Me.lblSubtotal.AutoSize = True
        Me.lblSubtotal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtotal.Location = New System.Drawing.Point(6, 7)
        Me.lblSubtotal.Name = "lblSubtotal"
        Me.lblSubtotal.Size = New System.Drawing.Size(80, 13)
        Me.lblSubtotal.TabIndex = 165
        Me.lblSubtotal.Text = "SubTotal: $"
        '
        'lblDeducciones
        '
        Me.lblDeducciones.AutoSize = True
        Me.lblDeducciones.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeducciones.Location = New System.Drawing.Point(6, 29)
        Me.lblDeducciones.Name = "lblDeducciones"
        Me.lblDeducciones.Size = New System.Drawing.Size(98, 13)
        Me.lblDeducciones.TabIndex = 167
        Me.lblDeducciones.Text = "Descuentos: $"
        '
        'spcTodo
        '
        Me.spcTodo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcTodo.Location = New System.Drawing.Point(5, 59)
        Me.spcTodo.Name = "spcTodo"
        Me.spcTodo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcTodo.Panel1
        '
        Me.spcTodo.Panel1.Controls.Add(Me.gbxDisponibles)
        '
        'spcTodo.Panel2
        '
        Me.spcTodo.Panel2.Controls.Add(Me.spcLiquidar)
        Me.spcTodo.Size = New System.Drawing.Size(826, 561)
        Me.spcTodo.SplitterDistance = 204
        Me.spcTodo.TabIndex = 168
        '
        'gbxDisponibles
        '
        Me.gbxDisponibles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDisponibles.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gbxDisponibles.Controls.Add(Me.cbxLote)
        Me.gbxDisponibles.Controls.Add(Me.Label3)
        Me.gbxDisponibles.Controls.Add(Me.lblBuscadorDisp)
        Me.gbxDisponibles.Controls.Add(Me.pnlBuscarDisp)
        Me.gbxDisponibles.Controls.Add(Me.dgvNoConciliados)
        Me.gbxDisponibles.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxDisponibles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxDisponibles.Location = New System.Drawing.Point(5, 3)
        Me.gbxDisponibles.Name = "gbxDisponibles"
        Me.gbxDisponibles.Size = New System.Drawing.Size(812, 197)
        Me.gbxDisponibles.TabIndex = 170
        Me.gbxDisponibles.TabStop = False
        Me.gbxDisponibles.Text = "Cupones disponibles"
        '
        'cbxLote
        '
        Me.cbxLote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLote.FormattingEnabled = True
        Me.cbxLote.Location = New System.Drawing.Point(61, 19)
        Me.cbxLote.Name = "cbxLote"
        Me.cbxLote.Size = New System.Drawing.Size(99, 21)
        Me.cbxLote.TabIndex = 46
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(25, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Lote:"
        '
        'lblBuscadorDisp
        '
        Me.lblBuscadorDisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.lblBuscadorDisp.ForeColor = System.Drawing.Color.Red
        Me.lblBuscadorDisp.Location = New System.Drawing.Point(17, 104)
        Me.lblBuscadorDisp.Name = "lblBuscadorDisp"
        Me.lblBuscadorDisp.Size = New System.Drawing.Size(188, 13)
        Me.lblBuscadorDisp.TabIndex = 44
        Me.lblBuscadorDisp.Text = "  No se encontraron resultados."
        Me.lblBuscadorDisp.Visible = False
        '
        'pnlBuscarDisp
        '
        Me.pnlBuscarDisp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlBuscarDisp.Controls.Add(Me.txtBuscarDisp)
        Me.pnlBuscarDisp.Location = New System.Drawing.Point(12, 61)
        Me.pnlBuscarDisp.Name = "pnlBuscarDisp"
        Me.pnlBuscarDisp.Size = New System.Drawing.Size(98, 40)
        Me.pnlBuscarDisp.TabIndex = 43
        Me.pnlBuscarDisp.Visible = False
        '
        'txtBuscarDisp
        '
        Me.txtBuscarDisp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscarDisp.Location = New System.Drawing.Point(11, 10)
        Me.txtBuscarDisp.Name = "txtBuscarDisp"
        Me.txtBuscarDisp.Size = New System.Drawing.Size(76, 21)
        Me.txtBuscarDisp.TabIndex = 1
        '
        'dgvNoConciliados
        '
        Me.dgvNoConciliados.AllowUserToAddRows = False
        Me.dgvNoConciliados.AllowUserToDeleteRows = False
        Me.dgvNoConciliados.AllowUserToOrderColumns = True
        Me.dgvNoConciliados.AllowUserToResizeRows = False
        Me.dgvNoConciliados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNoConciliados.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvNoConciliados.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvNoConciliados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDisponiblesId, Me.fecha, Me.cupon, Me.tarjeta, Me.lote, Me.cuotas, Me.plan, Me.Importe, Me.Promocion, Me.colDispImporteDesc, Me.conciliado, Me.colNetodgvNoConciliados})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNoConciliados.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNoConciliados.Location = New System.Drawing.Point(3, 46)
        Me.dgvNoConciliados.Name = "dgvNoConciliados"
        Me.dgvNoConciliados.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNoConciliados.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvNoConciliados.RowHeadersVisible = False
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dgvNoConciliados.RowsDefaultCellStyle = DataGridViewCellStyle24
        Me.dgvNoConciliados.RowTemplate.Height = 24
        Me.dgvNoConciliados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNoConciliados.Size = New System.Drawing.Size(803, 145)
        Me.dgvNoConciliados.TabIndex = 42
        '
        'colDisponiblesId
        '
        Me.colDisponiblesId.DataPropertyName = "id"
        Me.colDisponiblesId.HeaderText = "id"
        Me.colDisponiblesId.Name = "colDisponiblesId"
        Me.colDisponiblesId.ReadOnly = True
        Me.colDisponiblesId.Visible = False
        '
        'fecha
        '
        Me.fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.fecha.DataPropertyName = "fecha"
        Me.fecha.HeaderText = "Fecha"
        Me.fecha.Name = "fecha"
        Me.fecha.ReadOnly = True
        Me.fecha.Width = 65
        '
        'cupon
        '
        Me.cupon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cupon.DataPropertyName = "cupon"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cupon.DefaultCellStyle = DataGridViewCellStyle15
        Me.cupon.HeaderText = "Cupon"
        Me.cupon.Name = "cupon"
        Me.cupon.ReadOnly = True
        Me.cupon.Width = 69
        '
        'tarjeta
        '
        Me.tarjeta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.tarjeta.DataPropertyName = "v_TarjetaNombre"
        Me.tarjeta.HeaderText = "Tarjeta"
        Me.tarjeta.Name = "tarjeta"
        Me.tarjeta.ReadOnly = True
        Me.tarjeta.Width = 110
        '
        'lote
        '
        Me.lote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.lote.DataPropertyName = "lote"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.lote.DefaultCellStyle = DataGridViewCellStyle16
        Me.lote.HeaderText = "Lote"
        Me.lote.Name = "lote"
        Me.lote.ReadOnly = True
        Me.lote.Width = 56
        '
        'cuotas
        '
        Me.cuotas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cuotas.DataPropertyName = "cuotas"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cuotas.DefaultCellStyle = DataGridViewCellStyle17
        Me.cuotas.HeaderText = "Cuotas"
        Me.cuotas.Name = "cuotas"
        Me.cuotas.ReadOnly = True
        Me.cuotas.Width = 72
        '
        'plan
        '
        Me.plan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.plan.DataPropertyName = "v_plan"
        Me.plan.HeaderText = "Plan"
        Me.plan.Name = "plan"
        Me.plan.ReadOnly = True
        Me.plan.Width = 80
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Importe.DataPropertyName = "importe"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Importe.DefaultCellStyle = DataGridViewCellStyle3
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 78
        '
        'Promocion
        '
        Me.Promocion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Promocion.DataPropertyName = "v_porcentajes"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Promocion.DefaultCellStyle = DataGridViewCellStyle8
        Me.Promocion.HeaderText = "% Promoción"
        Me.Promocion.Name = "Promocion"
        Me.Promocion.ReadOnly = True
        Me.Promocion.Width = 108
        '
        'colDispImporteDesc
        '
        Me.colDispImporteDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colDispImporteDesc.DataPropertyName = "v_importe_descontado"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "C2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.colDispImporteDesc.DefaultCellStyle = DataGridViewCellStyle12
        Me.colDispImporteDesc.HeaderText = "Importe Desc"
        Me.colDispImporteDesc.Name = "colDispImporteDesc"
        Me.colDispImporteDesc.ReadOnly = True
        Me.colDispImporteDesc.Visible = False
        '
        'conciliado
        '
        Me.conciliado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.conciliado.DataPropertyName = "conciliado"
        Me.conciliado.HeaderText = "Conciliado"
        Me.conciliado.Name = "conciliado"
        Me.conciliado.ReadOnly = True
        Me.conciliado.Visible = False
        '
        'colNetodgvNoConciliados
        '
        Me.colNetodgvNoConciliados.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colNetodgvNoConciliados.DataPropertyName = "v_importe_neto"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "C2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.colNetodgvNoConciliados.DefaultCellStyle = DataGridViewCellStyle13
        Me.colNetodgvNoConciliados.HeaderText = "Total Neto"
        Me.colNetodgvNoConciliados.Name = "colNetodgvNoConciliados"
        Me.colNetodgvNoConciliados.ReadOnly = True
        Me.colNetodgvNoConciliados.Width = 120
        '
        'spcLiquidar
        '
        Me.spcLiquidar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcLiquidar.Location = New System.Drawing.Point(0, 0)
        Me.spcLiquidar.Name = "spcLiquidar"
        Me.spcLiquidar.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcLiquidar.Panel1
        '
        Me.spcLiquidar.Panel1.Controls.Add(Me.Label11)
        Me.spcLiquidar.Panel1.Controls.Add(Me.Label12)
        Me.spcLiquidar.Panel1.Controls.Add(Me.btnExcel)
        Me.spcLiquidar.Panel1.Controls.Add(Me.ToolStrip1)
        Me.spcLiquidar.Panel1.Controls.Add(Me.gbxALiquidar)
        '
        'spcLiquidar.Panel2
        '
        Me.spcLiquidar.Panel2.Controls.Add(Me.SplitContainer1)
        Me.spcLiquidar.Size = New System.Drawing.Size(826, 353)
        Me.spcLiquidar.SplitterDistance = 217
        Me.spcLiquidar.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(163, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 175
        Me.Label11.Text = "F9 = Quitar"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(238, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 174
        Me.Label12.Text = "F12 = Agregar"
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnExcel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.ForeColor = System.Drawing.Color.Black
        Me.btnExcel.Location = New System.Drawing.Point(738, 3)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(72, 23)
        Me.btnExcel.TabIndex = 173
        Me.btnExcel.Text = "Excel"
        Me.btnExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAgregarCupones, Me.btnEliminarCupones})
        Me.ToolStrip1.Location = New System.Drawing.Point(4, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(141, 25)
        Me.ToolStrip1.TabIndex = 171
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnAgregarCupones
        '
        Me.btnAgregarCupones.ForeColor = System.Drawing.Color.Black
        Me.btnAgregarCupones.Image = Global.modTarjeta.My.Resources.Resources.add
        Me.btnAgregarCupones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAgregarCupones.Name = "btnAgregarCupones"
        Me.btnAgregarCupones.Size = New System.Drawing.Size(69, 22)
        Me.btnAgregarCupones.Text = "&Agregar"
        '
        'btnEliminarCupones
        '
        Me.btnEliminarCupones.ForeColor = System.Drawing.Color.Black
        Me.btnEliminarCupones.Image = Global.modTarjeta.My.Resources.Resources.cross
        Me.btnEliminarCupones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEliminarCupones.Name = "btnEliminarCupones"
        Me.btnEliminarCupones.Size = New System.Drawing.Size(60, 22)
        Me.btnEliminarCupones.Text = "&Quitar"
        '
        'gbxALiquidar
        '
        Me.gbxALiquidar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxALiquidar.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gbxALiquidar.Controls.Add(Me.dtpFechaPago)
        Me.gbxALiquidar.Controls.Add(Me.dtpFechaLiq)
        Me.gbxALiquidar.Controls.Add(Me.dgvAConciliar)
        Me.gbxALiquidar.Controls.Add(Me.txtNroLiq)
        Me.gbxALiquidar.Controls.Add(Me.Label4)
        Me.gbxALiquidar.Controls.Add(Me.Label1)
        Me.gbxALiquidar.Controls.Add(Me.Label2)
        Me.gbxALiquidar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxALiquidar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxALiquidar.Location = New System.Drawing.Point(5, 28)
        Me.gbxALiquidar.Name = "gbxALiquidar"
        Me.gbxALiquidar.Size = New System.Drawing.Size(812, 185)
        Me.gbxALiquidar.TabIndex = 172
        Me.gbxALiquidar.TabStop = False
        Me.gbxALiquidar.Text = "Cupones a liquidar"
        '
        'dtpFechaPago
        '
        Me.dtpFechaPago.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaPago.Location = New System.Drawing.Point(482, 20)
        Me.dtpFechaPago.Name = "dtpFechaPago"
        Me.dtpFechaPago.Size = New System.Drawing.Size(104, 21)
        Me.dtpFechaPago.TabIndex = 172
        '
        'dtpFechaLiq
        '
        Me.dtpFechaLiq.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaLiq.Location = New System.Drawing.Point(315, 20)
        Me.dtpFechaLiq.Name = "dtpFechaLiq"
        Me.dtpFechaLiq.Size = New System.Drawing.Size(104, 21)
        Me.dtpFechaLiq.TabIndex = 172
        '
        'dgvAConciliar
        '
        Me.dgvAConciliar.AllowUserToAddRows = False
        Me.dgvAConciliar.AllowUserToDeleteRows = False
        Me.dgvAConciliar.AllowUserToOrderColumns = True
        Me.dgvAConciliar.AllowUserToResizeRows = False
        Me.dgvAConciliar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAConciliar.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvAConciliar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvAConciliar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.colAliquidarId, Me.DataGridViewTextBoxColumn1, Me.tarjetaALiq, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.planALiq, Me.Column1, Me.colPromocion, Me.colImporteDesc, Me.DataGridViewTextBoxColumn4, Me.colNetodgvAConciliar})
        Me.dgvAConciliar.ContextMenuStrip = Me.cmsALiquidar
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAConciliar.DefaultCellStyle = DataGridViewCellStyle43
        Me.dgvAConciliar.Location = New System.Drawing.Point(3, 51)
        Me.dgvAConciliar.Name = "dgvAConciliar"
        Me.dgvAConciliar.ReadOnly = True
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAConciliar.RowHeadersDefaultCellStyle = DataGridViewCellStyle47
        Me.dgvAConciliar.RowHeadersVisible = False
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dgvAConciliar.RowsDefaultCellStyle = DataGridViewCellStyle48
        Me.dgvAConciliar.RowTemplate.Height = 24
        Me.dgvAConciliar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAConciliar.Size = New System.Drawing.Size(804, 130)
        Me.dgvAConciliar.TabIndex = 42
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "fecha"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 65
        '
        'colAliquidarId
        '
        Me.colAliquidarId.DataPropertyName = "id"
        Me.colAliquidarId.HeaderText = "id"
        Me.colAliquidarId.Name = "colAliquidarId"
        Me.colAliquidarId.ReadOnly = True
        Me.colAliquidarId.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cupon"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle53
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cupon"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 69
        '
        'tarjetaALiq
        '
        Me.tarjetaALiq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.tarjetaALiq.DataPropertyName = "v_TarjetaNombre"
        Me.tarjetaALiq.HeaderText = "Tarjeta"
        Me.tarjetaALiq.Name = "tarjetaALiq"
        Me.tarjetaALiq.ReadOnly = True
        Me.tarjetaALiq.Width = 110
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "lote"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle54
        Me.DataGridViewTextBoxColumn2.HeaderText = "Lote"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 56
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "cuotas"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle55
        Me.DataGridViewTextBoxColumn3.HeaderText = "Cuotas"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 72
        '
        'planALiq
        '
        Me.planALiq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.planALiq.DataPropertyName = "v_plan"
        Me.planALiq.HeaderText = "Plan"
        Me.planALiq.Name = "planALiq"
        Me.planALiq.ReadOnly = True
        Me.planALiq.Width = 80
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column1.DataPropertyName = "importe"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Format = "C2"
        DataGridViewCellStyle59.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle59
        Me.Column1.HeaderText = "Importe"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 78
        '
        'colPromocion
        '
        Me.colPromocion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colPromocion.DataPropertyName = "v_porcentajes"
        Me.colPromocion.HeaderText = "% Promoción"
        Me.colPromocion.Name = "colPromocion"
        Me.colPromocion.ReadOnly = True
        Me.colPromocion.Width = 108
        '
        'colImporteDesc
        '
        Me.colImporteDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colImporteDesc.DataPropertyName = "v_importe_descontado"
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.Format = "C2"
        DataGridViewCellStyle60.NullValue = Nothing
        Me.colImporteDesc.DefaultCellStyle = DataGridViewCellStyle60
        Me.colImporteDesc.HeaderText = "Importe Desc"
        Me.colImporteDesc.Name = "colImporteDesc"
        Me.colImporteDesc.ReadOnly = True
        Me.colImporteDesc.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "conciliado"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Conciliado"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'colNetodgvAConciliar
        '
        Me.colNetodgvAConciliar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colNetodgvAConciliar.DataPropertyName = "v_importe_neto"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Format = "C2"
        DataGridViewCellStyle65.NullValue = Nothing
        Me.colNetodgvAConciliar.DefaultCellStyle = DataGridViewCellStyle65
        Me.colNetodgvAConciliar.HeaderText = "Total Neto"
        Me.colNetodgvAConciliar.Name = "colNetodgvAConciliar"
        Me.colNetodgvAConciliar.ReadOnly = True
        Me.colNetodgvAConciliar.Width = 120
        '
        'txtNroLiq
        '
        Me.txtNroLiq.Location = New System.Drawing.Point(116, 20)
        Me.txtNroLiq.Name = "txtNroLiq"
        Me.txtNroLiq.Size = New System.Drawing.Size(67, 21)
        Me.txtNroLiq.TabIndex = 171
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(433, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 167
        Me.Label4.Text = "Pago:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(189, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 13)
        Me.Label1.TabIndex = 167
        Me.Label1.Text = "Fecha de Resúmen:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(11, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 167
        Me.Label2.Text = "Nro Liquidación:"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbxGastos)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlPago)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlPagos)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnGuardar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCancelar)
        Me.SplitContainer1.Size = New System.Drawing.Size(826, 132)
        Me.SplitContainer1.SplitterDistance = 337
        Me.SplitContainer1.TabIndex = 174
        '
        'gbxGastos
        '
        Me.gbxGastos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxGastos.Controls.Add(Me.dgvGastos)
        Me.gbxGastos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxGastos.Location = New System.Drawing.Point(1, 6)
        Me.gbxGastos.Name = "gbxGastos"
        Me.gbxGastos.Size = New System.Drawing.Size(330, 126)
        Me.gbxGastos.TabIndex = 0
        Me.gbxGastos.TabStop = False
        Me.gbxGastos.Text = "Descuentos y/o Acreditaciones"
        '
        'dgvGastos
        '
        Me.dgvGastos.AllowUserToAddRows = False
        Me.dgvGastos.AllowUserToDeleteRows = False
        Me.dgvGastos.AllowUserToResizeRows = False
        Me.dgvGastos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvGastos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGastos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGastos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGastoPercepcion, Me.colGastoImporte, Me.colIngresoDGV})
        Me.dgvGastos.ContextMenuStrip = Me.cmsGastosLiq
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle68.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle68.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle68.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle68.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle68.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGastos.DefaultCellStyle = DataGridViewCellStyle68
        Me.dgvGastos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGastos.Location = New System.Drawing.Point(3, 17)
        Me.dgvGastos.MultiSelect = False
        Me.dgvGastos.Name = "dgvGastos"
        Me.dgvGastos.ReadOnly = True
        Me.dgvGastos.RowHeadersVisible = False
        Me.dgvGastos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGastos.Size = New System.Drawing.Size(324, 106)
        Me.dgvGastos.TabIndex = 0
        '
        'colGastoPercepcion
        '
        Me.colGastoPercepcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colGastoPercepcion.DataPropertyName = "descripcion"
        Me.colGastoPercepcion.HeaderText = "Percepción"
        Me.colGastoPercepcion.Name = "colGastoPercepcion"
        Me.colGastoPercepcion.ReadOnly = True
        '
        'colGastoImporte
        '
        Me.colGastoImporte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colGastoImporte.DataPropertyName = "egreso"
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle73.Format = "C2"
        DataGridViewCellStyle73.NullValue = Nothing
        Me.colGastoImporte.DefaultCellStyle = DataGridViewCellStyle73
        Me.colGastoImporte.HeaderText = "Egreso"
        Me.colGastoImporte.Name = "colGastoImporte"
        Me.colGastoImporte.ReadOnly = True
        Me.colGastoImporte.Width = 90
        '
        'colIngresoDGV
        '
        Me.colIngresoDGV.DataPropertyName = "ingreso"
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle76.Format = "C2"
        DataGridViewCellStyle76.NullValue = Nothing
        Me.colIngresoDGV.DefaultCellStyle = DataGridViewCellStyle76
        Me.colIngresoDGV.HeaderText = "Ingreso"
        Me.colIngresoDGV.Name = "colIngresoDGV"
        Me.colIngresoDGV.ReadOnly = True
        Me.colIngresoDGV.Width = 90
        '
        'cmsGastosLiq
        '
        Me.cmsGastosLiq.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAgregarGastoExtra, Me.AgregarAcreditacionesToolStripMenuItem, Me.btnModificarGastoLiq})
        Me.cmsGastosLiq.Name = "cmsGastosLiq"
        Me.cmsGastosLiq.Size = New System.Drawing.Size(198, 70)
        '
        'btnAgregarGastoExtra
        '
        Me.btnAgregarGastoExtra.Image = Global.modTarjeta.My.Resources.Resources.add
        Me.btnAgregarGastoExtra.Name = "btnAgregarGastoExtra"
        Me.btnAgregarGastoExtra.Size = New System.Drawing.Size(197, 22)
        Me.btnAgregarGastoExtra.Text = "Agregar Gasto Extra"
        '
        'AgregarAcreditacionesToolStripMenuItem
        '
        Me.AgregarAcreditacionesToolStripMenuItem.Image = Global.modTarjeta.My.Resources.Resources.add
        Me.AgregarAcreditacionesToolStripMenuItem.Name = "AgregarAcreditacionesToolStripMenuItem"
        Me.AgregarAcreditacionesToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.AgregarAcreditacionesToolStripMenuItem.Text = "Agregar Acreditaciones"
        '
        'btnModificarGastoLiq
        '
        Me.btnModificarGastoLiq.Image = Global.modTarjeta.My.Resources.Resources.modif
        Me.btnModificarGastoLiq.Name = "btnModificarGastoLiq"
        Me.btnModificarGastoLiq.Size = New System.Drawing.Size(197, 22)
        Me.btnModificarGastoLiq.Text = "Modificar"
        '
        'pnlPago
        '
        Me.pnlPago.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pnlPago.Controls.Add(Me.rbtEfectivo)
        Me.pnlPago.Controls.Add(Me.btnCheque)
        Me.pnlPago.Controls.Add(Me.rbtCheque)
        Me.pnlPago.Controls.Add(Me.rbtCuentaBancaria)
        Me.pnlPago.Location = New System.Drawing.Point(75, 8)
        Me.pnlPago.Name = "pnlPago"
        Me.pnlPago.Size = New System.Drawing.Size(196, 89)
        Me.pnlPago.TabIndex = 168
        Me.pnlPago.Visible = False
        '
        'btnCheque
        '
        Me.btnCheque.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCheque.Image = Global.modTarjeta.My.Resources.Resources.add
        Me.btnCheque.Location = New System.Drawing.Point(162, 33)
        Me.btnCheque.Name = "btnCheque"
        Me.btnCheque.Size = New System.Drawing.Size(26, 23)
        Me.btnCheque.TabIndex = 1
        Me.btnCheque.UseVisualStyleBackColor = True
        '
        'rbtCuentaBancaria
        '
        Me.rbtCuentaBancaria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtCuentaBancaria.AutoEllipsis = True
        Me.rbtCuentaBancaria.Checked = True
        Me.rbtCuentaBancaria.Location = New System.Drawing.Point(10, 9)
        Me.rbtCuentaBancaria.Name = "rbtCuentaBancaria"
        Me.rbtCuentaBancaria.Size = New System.Drawing.Size(172, 17)
        Me.rbtCuentaBancaria.TabIndex = 0
        Me.rbtCuentaBancaria.TabStop = True
        Me.rbtCuentaBancaria.Text = "Depósito"
        Me.rbtCuentaBancaria.UseVisualStyleBackColor = True
        '
        'pnlPagos
        '
        Me.pnlPagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPagos.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pnlPagos.Controls.Add(Me.Label10)
        Me.pnlPagos.Controls.Add(Me.btnAgregarPago)
        Me.pnlPagos.Controls.Add(Me.dgvPagos)
        Me.pnlPagos.Location = New System.Drawing.Point(278, 6)
        Me.pnlPagos.Name = "pnlPagos"
        Me.pnlPagos.Size = New System.Drawing.Size(198, 95)
        Me.pnlPagos.TabIndex = 174
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Formas de Pago"
        '
        'btnAgregarPago
        '
        Me.btnAgregarPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.erpAdvertencia.SetIconAlignment(Me.btnAgregarPago, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.btnAgregarPago.Image = CType(resources.GetObject("btnAgregarPago.Image"), System.Drawing.Image)
        Me.btnAgregarPago.Location = New System.Drawing.Point(169, 1)
        Me.btnAgregarPago.Name = "btnAgregarPago"
        Me.btnAgregarPago.Size = New System.Drawing.Size(26, 26)
        Me.btnAgregarPago.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnAgregarPago, "Agrgar Pago")
        Me.btnAgregarPago.UseVisualStyleBackColor = True
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToResizeRows = False
        Me.dgvPagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPagos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagos.ColumnHeadersVisible = False
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPagoImporte, Me.colPagoFormaPago})
        Me.dgvPagos.ContextMenuStrip = Me.cmsPagos
        Me.dgvPagos.Location = New System.Drawing.Point(3, 26)
        Me.dgvPagos.MultiSelect = False
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.ReadOnly = True
        Me.dgvPagos.RowHeadersVisible = False
        Me.dgvPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagos.Size = New System.Drawing.Size(192, 66)
        Me.dgvPagos.TabIndex = 0
        '
        'colPagoImporte
        '
        Me.colPagoImporte.DataPropertyName = "importe"
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle70.Format = "N2"
        DataGridViewCellStyle70.NullValue = Nothing
        Me.colPagoImporte.DefaultCellStyle = DataGridViewCellStyle70
        Me.colPagoImporte.HeaderText = "Importe"
        Me.colPagoImporte.Name = "colPagoImporte"
        Me.colPagoImporte.ReadOnly = True
        Me.colPagoImporte.Width = 5
        '
        'colPagoFormaPago
        '
        Me.colPagoFormaPago.DataPropertyName = "vFormaPago"
        Me.colPagoFormaPago.HeaderText = "Forma Pago"
        Me.colPagoFormaPago.Name = "colPagoFormaPago"
        Me.colPagoFormaPago.ReadOnly = True
        Me.colPagoFormaPago.Width = 5
        '
        'cmsPagos
        '
        Me.cmsPagos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnModificarPago, Me.btnQuitarPago})
        Me.cmsPagos.Name = "cmsPagos"
        Me.cmsPagos.Size = New System.Drawing.Size(126, 48)
        '
        'btnModificarPago
        '
        Me.btnModificarPago.Image = CType(resources.GetObject("btnModificarPago.Image"), System.Drawing.Image)
        Me.btnModificarPago.Name = "btnModificarPago"
        Me.btnModificarPago.Size = New System.Drawing.Size(125, 22)
        Me.btnModificarPago.Text = "Modificar"
        '
        'btnQuitarPago
        '
        Me.btnQuitarPago.Image = CType(resources.GetObject("btnQuitarPago.Image"), System.Drawing.Image)
        Me.btnQuitarPago.Name = "btnQuitarPago"
        Me.btnQuitarPago.Size = New System.Drawing.Size(125, 22)
        Me.btnQuitarPago.Text = "Quitar"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabTotales)
        Me.TabControl1.Controls.Add(Me.tabvResumen)
        Me.TabControl1.Location = New System.Drawing.Point(1, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(271, 129)
        Me.TabControl1.TabIndex = 173
        '
        'tabTotales
        '
        Me.tabTotales.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tabTotales.Controls.Add(Me.Label8)
        Me.tabTotales.Controls.Add(Me.lblSubtotal)
        Me.tabTotales.Controls.Add(Me.lblTotal)
        Me.tabTotales.Controls.Add(Me.lblDeducciones)
        Me.tabTotales.Location = New System.Drawing.Point(4, 22)
        Me.tabTotales.Name = "tabTotales"
        Me.tabTotales.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTotales.Size = New System.Drawing.Size(263, 103)
        Me.tabTotales.TabIndex = 0
        Me.tabTotales.Text = "Totales"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 13)
        Me.Label8.TabIndex = 169
        Me.Label8.Text = "Acreditaciones: $"
        '
        'tabvResumen
        '
        Me.tabvResumen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tabvResumen.Controls.Add(Me.dgvResumenLote)
        Me.tabvResumen.Location = New System.Drawing.Point(4, 22)
        Me.tabvResumen.Name = "tabvResumen"
        Me.tabvResumen.Padding = New System.Windows.Forms.Padding(3)
        Me.tabvResumen.Size = New System.Drawing.Size(263, 103)
        Me.tabvResumen.TabIndex = 1
        Me.tabvResumen.Text = "Resumen x Lote"
        '
        'dgvResumenLote
        '
        Me.dgvResumenLote.AllowUserToAddRows = False
        Me.dgvResumenLote.AllowUserToDeleteRows = False
        Me.dgvResumenLote.AllowUserToOrderColumns = True
        Me.dgvResumenLote.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvResumenLote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResumenLote.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLoteResumen, Me.colImporteResumen})
        Me.dgvResumenLote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResumenLote.Location = New System.Drawing.Point(3, 3)
        Me.dgvResumenLote.Name = "dgvResumenLote"
        Me.dgvResumenLote.ReadOnly = True
        Me.dgvResumenLote.RowHeadersVisible = False
        Me.dgvResumenLote.Size = New System.Drawing.Size(257, 97)
        Me.dgvResumenLote.TabIndex = 0
        '
        'colLoteResumen
        '
        Me.colLoteResumen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colLoteResumen.DataPropertyName = "nro_lote"
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colLoteResumen.DefaultCellStyle = DataGridViewCellStyle77
        Me.colLoteResumen.HeaderText = "Lote"
        Me.colLoteResumen.Name = "colLoteResumen"
        Me.colLoteResumen.ReadOnly = True
        Me.colLoteResumen.Width = 56
        '
        'colImporteResumen
        '
        Me.colImporteResumen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colImporteResumen.DataPropertyName = "importe"
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle78.Format = "C2"
        DataGridViewCellStyle78.NullValue = Nothing
        Me.colImporteResumen.DefaultCellStyle = DataGridViewCellStyle78
        Me.colImporteResumen.HeaderText = "Subtotal"
        Me.colImporteResumen.Name = "colImporteResumen"
        Me.colImporteResumen.ReadOnly = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.ForeColor = System.Drawing.Color.Black
        Me.btnGuardar.Image = Global.modTarjeta.My.Resources.Resources.disk
        Me.btnGuardar.Location = New System.Drawing.Point(309, 106)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(80, 23)
        Me.btnGuardar.TabIndex = 163
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Black
        Me.btnCancelar.Image = Global.modTarjeta.My.Resources.Resources.cross
        Me.btnCancelar.Location = New System.Drawing.Point(395, 106)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 23)
        Me.btnCancelar.TabIndex = 164
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'tmrBuscador
        '
        Me.tmrBuscador.Interval = 5000
        '
        'erpAdvertencia
        '
        Me.erpAdvertencia.ContainerControl = Me
        Me.erpAdvertencia.Icon = CType(resources.GetObject("erpAdvertencia.Icon"), System.Drawing.Icon)
        '
        'FrmConciliacionTarjetas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(834, 621)
        Me.Controls.Add(Me.spcTodo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(658, 529)
        Me.Name = "FrmConciliacionTarjetas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Liquidacion Cupones"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmsALiquidar.ResumeLayout(False)
        Me.spcTodo.Panel1.ResumeLayout(False)
        Me.spcTodo.Panel2.ResumeLayout(False)
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.ResumeLayout(False)
        Me.gbxDisponibles.ResumeLayout(False)
        Me.gbxDisponibles.PerformLayout()
        Me.pnlBuscarDisp.ResumeLayout(False)
        Me.pnlBuscarDisp.PerformLayout()
        CType(Me.dgvNoConciliados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcLiquidar.Panel1.ResumeLayout(False)
        Me.spcLiquidar.Panel1.PerformLayout()
        Me.spcLiquidar.Panel2.ResumeLayout(False)
        CType(Me.spcLiquidar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcLiquidar.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbxALiquidar.ResumeLayout(False)
        Me.gbxALiquidar.PerformLayout()
        CType(Me.dgvAConciliar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbxGastos.ResumeLayout(False)
        CType(Me.dgvGastos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGastosLiq.ResumeLayout(False)
        Me.pnlPago.ResumeLayout(False)
        Me.pnlPagos.ResumeLayout(False)
        Me.pnlPagos.PerformLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPagos.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabTotales.ResumeLayout(False)
        Me.tabTotales.PerformLayout()
        Me.tabvResumen.ResumeLayout(False)
        CType(Me.dgvResumenLote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.erpAdvertencia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
