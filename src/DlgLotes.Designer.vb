<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgLotes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgLotes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmsLote = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnImprimirLote = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCerrarLote = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNuevoLote = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCargarCupones = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbxPosnetBuscar = New System.Windows.Forms.ToolStripComboBox()
        Me.lblLotes = New System.Windows.Forms.ToolStripLabel()
        Me.cbxMostrar = New System.Windows.Forms.ToolStripComboBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.dtpHastaBuscar = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesdeBuscar = New System.Windows.Forms.DateTimePicker()
        Me.spcTodo = New System.Windows.Forms.SplitContainer()
        Me.gbxLote = New System.Windows.Forms.GroupBox()
        Me.dgvLotes = New System.Windows.Forms.DataGridView()
        Me.gbxPagosTarjeta = New System.Windows.Forms.GroupBox()
        Me.dgvPagosTarj = New System.Windows.Forms.DataGridView()
        Me.cmtCupon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModificarCuponToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.colLiquidado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Cupon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tarjeta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetodgvPagosTarj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Posnet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nro_lote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTarjetaLote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaApertura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaCierre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsLote.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTodo.Panel1.SuspendLayout()
        Me.spcTodo.Panel2.SuspendLayout()
        Me.spcTodo.SuspendLayout()
        Me.gbxLote.SuspendLayout()
        CType(Me.dgvLotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxPagosTarjeta.SuspendLayout()
        CType(Me.dgvPagosTarj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmtCupon.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsLote
        '
        Me.cmsLote.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnImprimirLote, Me.btnCerrarLote, Me.btnNuevoLote, Me.btnCargarCupones})
        Me.cmsLote.Name = "cmsLote"
        Me.cmsLote.Size = New System.Drawing.Size(205, 92)
        '
        'btnImprimirLote
        '
        Me.btnImprimirLote.Name = "btnImprimirLote"
        Me.btnImprimirLote.Size = New System.Drawing.Size(204, 22)
        Me.btnImprimirLote.Text = "Imprimir"
        Me.btnImprimirLote.Visible = False
        '
        'btnCerrarLote
        '
        Me.btnCerrarLote.Name = "btnCerrarLote"
        Me.btnCerrarLote.Size = New System.Drawing.Size(204, 22)
        Me.btnCerrarLote.Text = "Cerrar Lote"
        '
        'btnNuevoLote
        '
        Me.btnNuevoLote.Name = "btnNuevoLote"
        Me.btnNuevoLote.Size = New System.Drawing.Size(204, 22)
        Me.btnNuevoLote.Text = "Cupones de Nuevo Lote"
        '
        'btnCargarCupones
        '
        Me.btnCargarCupones.Name = "btnCargarCupones"
        Me.btnCargarCupones.Size = New System.Drawing.Size(204, 22)
        Me.btnCargarCupones.Text = "Agregar Cupones al Lote"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.ToolStripLabel4, Me.ToolStripLabel1, Me.cbxPosnetBuscar, Me.lblLotes, Me.cbxMostrar, Me.btnBuscar})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(687, 25)
        Me.ToolStrip2.TabIndex = 10
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel3.Text = "Desde:"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Margin = New System.Windows.Forms.Padding(100, 1, 0, 2)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(40, 22)
        Me.ToolStripLabel4.Text = "Hasta:"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(100, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(46, 22)
        Me.ToolStripLabel1.Text = "Posnet:"
        '
        'cbxPosnetBuscar
        '
        Me.cbxPosnetBuscar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPosnetBuscar.Name = "cbxPosnetBuscar"
        Me.cbxPosnetBuscar.Size = New System.Drawing.Size(121, 25)
        '
        'lblLotes
        '
        Me.lblLotes.Name = "lblLotes"
        Me.lblLotes.Size = New System.Drawing.Size(38, 22)
        Me.lblLotes.Text = "Lotes:"
        '
        'cbxMostrar
        '
        Me.cbxMostrar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxMostrar.Items.AddRange(New Object() {"Todos", "Abiertos", "Cerrados"})
        Me.cbxMostrar.Name = "cbxMostrar"
        Me.cbxMostrar.Size = New System.Drawing.Size(100, 25)
        '
        'btnBuscar
        '
        Me.btnBuscar.ForeColor = System.Drawing.Color.White
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(62, 22)
        Me.btnBuscar.Text = "Buscar"
        '
        'dtpHastaBuscar
        '
        Me.dtpHastaBuscar.CalendarForeColor = System.Drawing.Color.White
        Me.dtpHastaBuscar.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaBuscar.Location = New System.Drawing.Point(194, 1)
        Me.dtpHastaBuscar.Name = "dtpHastaBuscar"
        Me.dtpHastaBuscar.Size = New System.Drawing.Size(94, 21)
        Me.dtpHastaBuscar.TabIndex = 12
        '
        'dtpDesdeBuscar
        '
        Me.dtpDesdeBuscar.CalendarForeColor = System.Drawing.Color.White
        Me.dtpDesdeBuscar.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeBuscar.Location = New System.Drawing.Point(53, 1)
        Me.dtpDesdeBuscar.Name = "dtpDesdeBuscar"
        Me.dtpDesdeBuscar.Size = New System.Drawing.Size(94, 21)
        Me.dtpDesdeBuscar.TabIndex = 13
        '
        'spcTodo
        '
        Me.spcTodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTodo.Location = New System.Drawing.Point(0, 25)
        Me.spcTodo.Name = "spcTodo"
        Me.spcTodo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcTodo.Panel1
        '
        Me.spcTodo.Panel1.Controls.Add(Me.gbxLote)
        '
        'spcTodo.Panel2
        '
        Me.spcTodo.Panel2.Controls.Add(Me.gbxPagosTarjeta)
        Me.spcTodo.Size = New System.Drawing.Size(687, 477)
        Me.spcTodo.SplitterDistance = 183
        Me.spcTodo.TabIndex = 14
        '
        'gbxLote
        '
        Me.gbxLote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxLote.Controls.Add(Me.dgvLotes)
        Me.gbxLote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxLote.Location = New System.Drawing.Point(12, 3)
        Me.gbxLote.Name = "gbxLote"
        Me.gbxLote.Size = New System.Drawing.Size(663, 177)
        Me.gbxLote.TabIndex = 16
        Me.gbxLote.TabStop = False
        Me.gbxLote.Text = "Lotes"
        '
        'dgvLotes
        '
        Me.dgvLotes.AllowUserToAddRows = False
        Me.dgvLotes.AllowUserToDeleteRows = False
        Me.dgvLotes.AllowUserToResizeRows = False
        Me.dgvLotes.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.dgvLotes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLotes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Posnet, Me.nro_lote, Me.colTarjetaLote, Me.fechaApertura, Me.Total, Me.fechaCierre, Me.Usuario})
        Me.dgvLotes.ContextMenuStrip = Me.cmsLote
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLotes.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLotes.Location = New System.Drawing.Point(3, 17)
        Me.dgvLotes.MultiSelect = False
        Me.dgvLotes.Name = "dgvLotes"
        Me.dgvLotes.ReadOnly = True
        Me.dgvLotes.RowHeadersVisible = False
        Me.dgvLotes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLotes.Size = New System.Drawing.Size(657, 157)
        Me.dgvLotes.TabIndex = 12
        '
        'gbxPagosTarjeta
        '
        Me.gbxPagosTarjeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxPagosTarjeta.Controls.Add(Me.dgvPagosTarj)
        Me.gbxPagosTarjeta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxPagosTarjeta.Location = New System.Drawing.Point(12, 3)
        Me.gbxPagosTarjeta.Name = "gbxPagosTarjeta"
        Me.gbxPagosTarjeta.Size = New System.Drawing.Size(663, 275)
        Me.gbxPagosTarjeta.TabIndex = 18
        Me.gbxPagosTarjeta.TabStop = False
        Me.gbxPagosTarjeta.Text = "Cupones"
        '
        'dgvPagosTarj
        '
        Me.dgvPagosTarj.AllowUserToAddRows = False
        Me.dgvPagosTarj.AllowUserToDeleteRows = False
        Me.dgvPagosTarj.AllowUserToResizeRows = False
        Me.dgvPagosTarj.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.dgvPagosTarj.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagosTarj.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLiquidado, Me.Cupon, Me.Tarjeta, Me.colPlan, Me.Cuotas, Me.Importe, Me.Comprobante, Me.Fecha, Me.colNetodgvPagosTarj})
        Me.dgvPagosTarj.ContextMenuStrip = Me.cmtCupon
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPagosTarj.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPagosTarj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPagosTarj.Location = New System.Drawing.Point(3, 17)
        Me.dgvPagosTarj.MultiSelect = False
        Me.dgvPagosTarj.Name = "dgvPagosTarj"
        Me.dgvPagosTarj.ReadOnly = True
        Me.dgvPagosTarj.RowHeadersVisible = False
        Me.dgvPagosTarj.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagosTarj.Size = New System.Drawing.Size(657, 255)
        Me.dgvPagosTarj.TabIndex = 0
        '
        'cmtCupon
        '
        Me.cmtCupon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificarCuponToolStripMenuItem})
        Me.cmtCupon.Name = "cmtCupon"
        Me.cmtCupon.Size = New System.Drawing.Size(165, 26)
        '
        'ModificarCuponToolStripMenuItem
        '
        Me.ModificarCuponToolStripMenuItem.Image = My.Resources.Resources.modif
        Me.ModificarCuponToolStripMenuItem.Name = "ModificarCuponToolStripMenuItem"
        Me.ModificarCuponToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ModificarCuponToolStripMenuItem.Text = "Modificar Cupon"
        '
        'colLiquidado
        '
        Me.colLiquidado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colLiquidado.DataPropertyName = "conciliado"
        Me.colLiquidado.HeaderText = "Liquidado"
        Me.colLiquidado.Name = "colLiquidado"
        Me.colLiquidado.ReadOnly = True
        Me.colLiquidado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colLiquidado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colLiquidado.Width = 20
        '
        'Cupon
        '
        Me.Cupon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Cupon.DataPropertyName = "cupon"
        Me.Cupon.HeaderText = "Cupon"
        Me.Cupon.Name = "Cupon"
        Me.Cupon.ReadOnly = True
        Me.Cupon.Width = 69
        '
        'Tarjeta
        '
        Me.Tarjeta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Tarjeta.DataPropertyName = "v_TarjetaNombre"
        Me.Tarjeta.HeaderText = "Tarjeta"
        Me.Tarjeta.Name = "Tarjeta"
        Me.Tarjeta.ReadOnly = True
        Me.Tarjeta.Width = 130
        '
        'colPlan
        '
        Me.colPlan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colPlan.DataPropertyName = "v_plan"
        Me.colPlan.HeaderText = "Plan"
        Me.colPlan.Name = "colPlan"
        Me.colPlan.ReadOnly = True
        Me.colPlan.Width = 130
        '
        'Cuotas
        '
        Me.Cuotas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Cuotas.DataPropertyName = "cuotas"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Cuotas.DefaultCellStyle = DataGridViewCellStyle3
        Me.Cuotas.HeaderText = "Cuotas"
        Me.Cuotas.Name = "Cuotas"
        Me.Cuotas.ReadOnly = True
        Me.Cuotas.Width = 72
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Importe.DataPropertyName = "importe"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "C2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Importe.DefaultCellStyle = DataGridViewCellStyle4
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 80
        '
        'Comprobante
        '
        Me.Comprobante.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Comprobante.DataPropertyName = "v_comprobante"
        Me.Comprobante.HeaderText = "Comprobante"
        Me.Comprobante.Name = "Comprobante"
        Me.Comprobante.ReadOnly = True
        Me.Comprobante.Width = 60
        '
        'Fecha
        '
        Me.Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Fecha.DataPropertyName = "fecha"
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 80
        '
        'colNetodgvPagosTarj
        '
        Me.colNetodgvPagosTarj.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colNetodgvPagosTarj.DataPropertyName = "v_importe_neto"
        Me.colNetodgvPagosTarj.HeaderText = "Total Neto"
        Me.colNetodgvPagosTarj.Name = "colNetodgvPagosTarj"
        Me.colNetodgvPagosTarj.ReadOnly = True
        '
        'Posnet
        '
        Me.Posnet.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Posnet.DataPropertyName = "v_Posnet_Nro_Descripcion"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Posnet.DefaultCellStyle = DataGridViewCellStyle5
        Me.Posnet.HeaderText = "Posnet"
        Me.Posnet.Name = "Posnet"
        Me.Posnet.ReadOnly = True
        Me.Posnet.Width = 140
        '
        'nro_lote
        '
        Me.nro_lote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nro_lote.DataPropertyName = "nro_lote"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nro_lote.DefaultCellStyle = DataGridViewCellStyle6
        Me.nro_lote.HeaderText = "Nro. Lote"
        Me.nro_lote.Name = "nro_lote"
        Me.nro_lote.ReadOnly = True
        Me.nro_lote.Width = 84
        '
        'colTarjetaLote
        '
        Me.colTarjetaLote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colTarjetaLote.DataPropertyName = "v_tarjetas"
        Me.colTarjetaLote.HeaderText = "Tarjeta"
        Me.colTarjetaLote.Name = "colTarjetaLote"
        Me.colTarjetaLote.ReadOnly = True
        '
        'fechaApertura
        '
        Me.fechaApertura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.fechaApertura.DataPropertyName = "fecha_apertura"
        Me.fechaApertura.HeaderText = "Apertura"
        Me.fechaApertura.Name = "fechaApertura"
        Me.fechaApertura.ReadOnly = True
        Me.fechaApertura.Width = 82
        '
        'Total
        '
        Me.Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Total.DataPropertyName = "v_Total"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "C2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Total.DefaultCellStyle = DataGridViewCellStyle7
        Me.Total.HeaderText = "Total"
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Width = 59
        '
        'fechaCierre
        '
        Me.fechaCierre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.fechaCierre.DataPropertyName = "v_Fecha_Cierre"
        Me.fechaCierre.HeaderText = "Cierre"
        Me.fechaCierre.Name = "fechaCierre"
        Me.fechaCierre.ReadOnly = True
        Me.fechaCierre.Width = 68
        '
        'Usuario
        '
        Me.Usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Usuario.DataPropertyName = "v_Usuario_AyN"
        Me.Usuario.HeaderText = "Usuario"
        Me.Usuario.Name = "Usuario"
        Me.Usuario.ReadOnly = True
        '
        'DlgLotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(687, 502)
        Me.Controls.Add(Me.spcTodo)
        Me.Controls.Add(Me.dtpDesdeBuscar)
        Me.Controls.Add(Me.dtpHastaBuscar)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgLotes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrar Lotes"
        Me.cmsLote.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.spcTodo.Panel1.ResumeLayout(False)
        Me.spcTodo.Panel2.ResumeLayout(False)
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.ResumeLayout(False)
        Me.gbxLote.ResumeLayout(False)
        CType(Me.dgvLotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxPagosTarjeta.ResumeLayout(False)
        CType(Me.dgvPagosTarj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmtCupon.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmsLote As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnImprimirLote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbxPosnetBuscar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnCerrarLote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dtpHastaBuscar As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesdeBuscar As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblLotes As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbxMostrar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnNuevoLote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCargarCupones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spcTodo As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxLote As System.Windows.Forms.GroupBox
    Friend WithEvents dgvLotes As System.Windows.Forms.DataGridView
    Friend WithEvents gbxPagosTarjeta As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPagosTarj As System.Windows.Forms.DataGridView
    Friend WithEvents cmtCupon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModificarCuponToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Posnet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nro_lote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTarjetaLote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaApertura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaCierre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiquidado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Cupon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tarjeta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cuotas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetodgvPagosTarj As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
