<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgControlCupon
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgControlCupon))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcTodo = New System.Windows.Forms.SplitContainer()
        Me.chkLiquidados = New System.Windows.Forms.CheckBox()
        Me.chkControlados = New System.Windows.Forms.CheckBox()
        Me.dtpHastaBuscar = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesdeBuscar = New System.Windows.Forms.DateTimePicker()
        Me.gbxLote = New System.Windows.Forms.GroupBox()
        Me.dgvLotes = New System.Windows.Forms.DataGridView()
        Me.Posnet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nro_lote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaApertura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaCierre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCantCupones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colImporteTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtBusLote = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.txtBusCupon = New System.Windows.Forms.ToolStripTextBox()
        Me.gbxPagosTarjeta = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnIniciar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtBuscarCupon = New System.Windows.Forms.ToolStripTextBox()
        Me.dgvPagosTarj = New System.Windows.Forms.DataGridView()
        Me.cmtCupon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModificarCuponToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.controladoDataGridView = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colLiquidado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Cupon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tarjeta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetodgvPagosTarj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTodo.Panel1.SuspendLayout()
        Me.spcTodo.Panel2.SuspendLayout()
        Me.spcTodo.SuspendLayout()
        Me.gbxLote.SuspendLayout()
        CType(Me.dgvLotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.gbxPagosTarjeta.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvPagosTarj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmtCupon.SuspendLayout()
        Me.SuspendLayout()
        '
        'spcTodo
        '
        Me.spcTodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTodo.Location = New System.Drawing.Point(0, 0)
        Me.spcTodo.Name = "spcTodo"
        Me.spcTodo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcTodo.Panel1
        '
        Me.spcTodo.Panel1.Controls.Add(Me.chkLiquidados)
        Me.spcTodo.Panel1.Controls.Add(Me.chkControlados)
        Me.spcTodo.Panel1.Controls.Add(Me.dtpHastaBuscar)
        Me.spcTodo.Panel1.Controls.Add(Me.dtpDesdeBuscar)
        Me.spcTodo.Panel1.Controls.Add(Me.gbxLote)
        Me.spcTodo.Panel1.Controls.Add(Me.ToolStrip2)
        '
        'spcTodo.Panel2
        '
        Me.spcTodo.Panel2.Controls.Add(Me.gbxPagosTarjeta)
        Me.spcTodo.Size = New System.Drawing.Size(730, 502)
        Me.spcTodo.SplitterDistance = 185
        Me.spcTodo.SplitterWidth = 8
        Me.spcTodo.TabIndex = 0
        '
        'chkLiquidados
        '
        Me.chkLiquidados.AutoSize = True
        Me.chkLiquidados.BackColor = System.Drawing.Color.Silver
        Me.chkLiquidados.Location = New System.Drawing.Point(643, 8)
        Me.chkLiquidados.Name = "chkLiquidados"
        Me.chkLiquidados.Size = New System.Drawing.Size(86, 17)
        Me.chkLiquidados.TabIndex = 20
        Me.chkLiquidados.Text = "Liquidados"
        Me.chkLiquidados.UseVisualStyleBackColor = False
        '
        'chkControlados
        '
        Me.chkControlados.AutoSize = True
        Me.chkControlados.BackColor = System.Drawing.Color.Silver
        Me.chkControlados.Location = New System.Drawing.Point(549, 8)
        Me.chkControlados.Name = "chkControlados"
        Me.chkControlados.Size = New System.Drawing.Size(95, 17)
        Me.chkControlados.TabIndex = 20
        Me.chkControlados.Text = "Controlados"
        Me.chkControlados.UseVisualStyleBackColor = False
        '
        'dtpHastaBuscar
        '
        Me.dtpHastaBuscar.CalendarForeColor = System.Drawing.Color.White
        Me.dtpHastaBuscar.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaBuscar.Location = New System.Drawing.Point(192, 3)
        Me.dtpHastaBuscar.Name = "dtpHastaBuscar"
        Me.dtpHastaBuscar.Size = New System.Drawing.Size(94, 21)
        Me.dtpHastaBuscar.TabIndex = 17
        '
        'dtpDesdeBuscar
        '
        Me.dtpDesdeBuscar.CalendarForeColor = System.Drawing.Color.White
        Me.dtpDesdeBuscar.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeBuscar.Location = New System.Drawing.Point(52, 3)
        Me.dtpDesdeBuscar.Name = "dtpDesdeBuscar"
        Me.dtpDesdeBuscar.Size = New System.Drawing.Size(94, 21)
        Me.dtpDesdeBuscar.TabIndex = 18
        '
        'gbxLote
        '
        Me.gbxLote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxLote.Controls.Add(Me.dgvLotes)
        Me.gbxLote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxLote.Location = New System.Drawing.Point(12, 31)
        Me.gbxLote.Name = "gbxLote"
        Me.gbxLote.Size = New System.Drawing.Size(706, 151)
        Me.gbxLote.TabIndex = 19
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
        Me.dgvLotes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Posnet, Me.nro_lote, Me.fechaApertura, Me.Total, Me.fechaCierre, Me.colCantCupones, Me.colImporteTotal, Me.Usuario})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLotes.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvLotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLotes.Location = New System.Drawing.Point(3, 17)
        Me.dgvLotes.MultiSelect = False
        Me.dgvLotes.Name = "dgvLotes"
        Me.dgvLotes.ReadOnly = True
        Me.dgvLotes.RowHeadersVisible = False
        Me.dgvLotes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLotes.Size = New System.Drawing.Size(700, 131)
        Me.dgvLotes.TabIndex = 12
        '
        'Posnet
        '
        Me.Posnet.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Posnet.DataPropertyName = "v_Posnet_Nro_Descripcion"
        Me.Posnet.HeaderText = "Posnet"
        Me.Posnet.Name = "Posnet"
        Me.Posnet.ReadOnly = True
        Me.Posnet.Width = 140
        '
        'nro_lote
        '
        Me.nro_lote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nro_lote.DataPropertyName = "nro_lote"
        Me.nro_lote.HeaderText = "Nro. Lote"
        Me.nro_lote.Name = "nro_lote"
        Me.nro_lote.ReadOnly = True
        Me.nro_lote.Width = 84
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Total.DefaultCellStyle = DataGridViewCellStyle8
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
        'colCantCupones
        '
        Me.colCantCupones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colCantCupones.DataPropertyName = "v_cantCupones"
        Me.colCantCupones.HeaderText = "# Cupones"
        Me.colCantCupones.Name = "colCantCupones"
        Me.colCantCupones.ReadOnly = True
        Me.colCantCupones.Width = 95
        '
        'colImporteTotal
        '
        Me.colImporteTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colImporteTotal.DataPropertyName = "v_Total"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.colImporteTotal.DefaultCellStyle = DataGridViewCellStyle9
        Me.colImporteTotal.HeaderText = "Total"
        Me.colImporteTotal.Name = "colImporteTotal"
        Me.colImporteTotal.ReadOnly = True
        Me.colImporteTotal.Width = 59
        '
        'Usuario
        '
        Me.Usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Usuario.DataPropertyName = "v_Usuario_AyN"
        Me.Usuario.HeaderText = "Usuario"
        Me.Usuario.Name = "Usuario"
        Me.Usuario.ReadOnly = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.ToolStripLabel4, Me.btnBuscar, Me.ToolStripSeparator2, Me.ToolStripLabel2, Me.txtBusLote, Me.ToolStripLabel5, Me.txtBusCupon})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0, 5, 1, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(730, 28)
        Me.ToolStrip2.TabIndex = 16
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(42, 20)
        Me.ToolStripLabel3.Text = "Desde:"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Margin = New System.Windows.Forms.Padding(100, 1, 0, 2)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(40, 20)
        Me.ToolStripLabel4.Text = "Hasta:"
        '
        'btnBuscar
        '
        Me.btnBuscar.ForeColor = System.Drawing.Color.White
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Margin = New System.Windows.Forms.Padding(100, 1, 0, 2)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(62, 20)
        Me.btnBuscar.Text = "Buscar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(33, 20)
        Me.ToolStripLabel2.Text = "Lote:"
        '
        'txtBusLote
        '
        Me.txtBusLote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtBusLote.Name = "txtBusLote"
        Me.txtBusLote.Size = New System.Drawing.Size(50, 23)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(46, 20)
        Me.ToolStripLabel5.Text = "Cupón:"
        '
        'txtBusCupon
        '
        Me.txtBusCupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtBusCupon.Margin = New System.Windows.Forms.Padding(1, 0, 100, 0)
        Me.txtBusCupon.Name = "txtBusCupon"
        Me.txtBusCupon.Size = New System.Drawing.Size(50, 23)
        '
        'gbxPagosTarjeta
        '
        Me.gbxPagosTarjeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxPagosTarjeta.Controls.Add(Me.ToolStrip1)
        Me.gbxPagosTarjeta.Controls.Add(Me.dgvPagosTarj)
        Me.gbxPagosTarjeta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxPagosTarjeta.Location = New System.Drawing.Point(12, 3)
        Me.gbxPagosTarjeta.Name = "gbxPagosTarjeta"
        Me.gbxPagosTarjeta.Size = New System.Drawing.Size(706, 270)
        Me.gbxPagosTarjeta.TabIndex = 21
        Me.gbxPagosTarjeta.TabStop = False
        Me.gbxPagosTarjeta.Text = "Cupones"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnIniciar, Me.btnGuardar, Me.btnCancelar, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.txtBuscarCupon})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 17)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(700, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnIniciar
        '
        Me.btnIniciar.ForeColor = System.Drawing.Color.Black
        Me.btnIniciar.Image = Global.modTarjeta.My.Resources.Resources.predeterminado
        Me.btnIniciar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnIniciar.Name = "btnIniciar"
        Me.btnIniciar.Size = New System.Drawing.Size(102, 22)
        Me.btnIniciar.Text = "&Iniciar Control"
        '
        'btnGuardar
        '
        Me.btnGuardar.ForeColor = System.Drawing.Color.Black
        Me.btnGuardar.Image = Global.modTarjeta.My.Resources.Resources.disk
        Me.btnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardar.Text = "&Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.ForeColor = System.Drawing.Color.Black
        Me.btnCancelar.Image = Global.modTarjeta.My.Resources.Resources.cross
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(73, 22)
        Me.btnCancelar.Text = "&Cancelar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(93, 22)
        Me.ToolStripLabel1.Text = "Buscar x Cupon:"
        '
        'txtBuscarCupon
        '
        Me.txtBuscarCupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtBuscarCupon.Name = "txtBuscarCupon"
        Me.txtBuscarCupon.Size = New System.Drawing.Size(100, 25)
        '
        'dgvPagosTarj
        '
        Me.dgvPagosTarj.AllowUserToAddRows = False
        Me.dgvPagosTarj.AllowUserToDeleteRows = False
        Me.dgvPagosTarj.AllowUserToResizeRows = False
        Me.dgvPagosTarj.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPagosTarj.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.dgvPagosTarj.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagosTarj.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.controladoDataGridView, Me.colLiquidado, Me.Cupon, Me.Tarjeta, Me.colPlan, Me.Cuotas, Me.Importe, Me.Comprobante, Me.Fecha, Me.colNetodgvPagosTarj, Me.colId})
        Me.dgvPagosTarj.ContextMenuStrip = Me.cmtCupon
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPagosTarj.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPagosTarj.Location = New System.Drawing.Point(3, 44)
        Me.dgvPagosTarj.MultiSelect = False
        Me.dgvPagosTarj.Name = "dgvPagosTarj"
        Me.dgvPagosTarj.RowHeadersVisible = False
        Me.dgvPagosTarj.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagosTarj.Size = New System.Drawing.Size(700, 223)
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
        Me.ModificarCuponToolStripMenuItem.Image = Global.modTarjeta.My.Resources.Resources.modif
        Me.ModificarCuponToolStripMenuItem.Name = "ModificarCuponToolStripMenuItem"
        Me.ModificarCuponToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ModificarCuponToolStripMenuItem.Text = "Modificar Cupon"
        '
        'controladoDataGridView
        '
        Me.controladoDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.controladoDataGridView.DataPropertyName = "v_controlado"
        Me.controladoDataGridView.HeaderText = "Control"
        Me.controladoDataGridView.Name = "controladoDataGridView"
        Me.controladoDataGridView.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.controladoDataGridView.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.controladoDataGridView.Width = 74
        '
        'colLiquidado
        '
        Me.colLiquidado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colLiquidado.DataPropertyName = "conciliado"
        Me.colLiquidado.HeaderText = "Liq"
        Me.colLiquidado.Name = "colLiquidado"
        Me.colLiquidado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colLiquidado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colLiquidado.Width = 48
        '
        'Cupon
        '
        Me.Cupon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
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
        Me.Cuotas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cuotas.DataPropertyName = "cuotas"
        Me.Cuotas.HeaderText = "Cuotas"
        Me.Cuotas.Name = "Cuotas"
        Me.Cuotas.ReadOnly = True
        Me.Cuotas.Width = 72
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Importe.DataPropertyName = "importe"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Importe.DefaultCellStyle = DataGridViewCellStyle2
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 78
        '
        'Comprobante
        '
        Me.Comprobante.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Comprobante.DataPropertyName = "v_Comprobante"
        Me.Comprobante.HeaderText = "Comprobante"
        Me.Comprobante.Name = "Comprobante"
        Me.Comprobante.ReadOnly = True
        Me.Comprobante.Width = 110
        '
        'Fecha
        '
        Me.Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Fecha.DataPropertyName = "fecha"
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 65
        '
        'colNetodgvPagosTarj
        '
        Me.colNetodgvPagosTarj.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colNetodgvPagosTarj.DataPropertyName = "v_importe_neto"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colNetodgvPagosTarj.DefaultCellStyle = DataGridViewCellStyle3
        Me.colNetodgvPagosTarj.HeaderText = "Total Neto"
        Me.colNetodgvPagosTarj.Name = "colNetodgvPagosTarj"
        Me.colNetodgvPagosTarj.Width = 89
        '
        'colId
        '
        Me.colId.DataPropertyName = "id"
        Me.colId.HeaderText = ""
        Me.colId.Name = "colId"
        Me.colId.Visible = False
        '
        'DlgControlCupon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(730, 502)
        Me.Controls.Add(Me.spcTodo)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgControlCupon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrar Lotes"
        Me.spcTodo.Panel1.ResumeLayout(False)
        Me.spcTodo.Panel1.PerformLayout()
        Me.spcTodo.Panel2.ResumeLayout(False)
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.ResumeLayout(False)
        Me.gbxLote.ResumeLayout(False)
        CType(Me.dgvLotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.gbxPagosTarjeta.ResumeLayout(False)
        Me.gbxPagosTarjeta.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvPagosTarj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmtCupon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcTodo As System.Windows.Forms.SplitContainer
    Friend WithEvents dtpHastaBuscar As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesdeBuscar As System.Windows.Forms.DateTimePicker
    Friend WithEvents gbxLote As System.Windows.Forms.GroupBox
    Friend WithEvents dgvLotes As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbxPagosTarjeta As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnIniciar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtBuscarCupon As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents dgvPagosTarj As System.Windows.Forms.DataGridView
    Friend WithEvents cmtCupon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModificarCuponToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtBusLote As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtBusCupon As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents chkLiquidados As System.Windows.Forms.CheckBox
    Friend WithEvents chkControlados As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Posnet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nro_lote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaApertura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaCierre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCantCupones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colImporteTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents controladoDataGridView As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colLiquidado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Cupon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tarjeta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cuotas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetodgvPagosTarj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
