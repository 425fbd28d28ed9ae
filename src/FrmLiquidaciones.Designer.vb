<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLiquidaciones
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
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLiquidaciones))
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbxBuscar = New System.Windows.Forms.GroupBox()
        Me.cbxTarjeta = New System.Windows.Forms.ComboBox()
        Me.txtNroLiq = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.spcTodo = New System.Windows.Forms.SplitContainer()
        Me.btnAjuste = New System.Windows.Forms.Button()
        Me.dgvLiquidaciones = New System.Windows.Forms.DataGridView()
        Me.colLiqTarjeta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiqNro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiqNroEstablecimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiqResumenq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiqTipoPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiqPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiqTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiqSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsLiquidaciones = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnCargarCheque = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImprmirResumen = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarLiquidacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnModificarLiquidacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblCantLiquidaciones = New System.Windows.Forms.Label()
        Me.spcDerecha = New System.Windows.Forms.SplitContainer()
        Me.dgvLineas = New System.Windows.Forms.DataGridView()
        Me.colLinFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAliquidarId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tarjetaALiq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.planALiq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPromocion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colImporteDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetodgvLineas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCantCupones = New System.Windows.Forms.Label()
        Me.spcAbajo = New System.Windows.Forms.SplitContainer()
        Me.dgvGastos = New System.Windows.Forms.DataGridView()
        Me.colGastoPercepcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGastoIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGastoEgreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotalGastos = New System.Windows.Forms.Label()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.colPagoImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPagoFormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbxBuscar.SuspendLayout()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTodo.Panel1.SuspendLayout()
        Me.spcTodo.Panel2.SuspendLayout()
        Me.spcTodo.SuspendLayout()
        CType(Me.dgvLiquidaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsLiquidaciones.SuspendLayout()
        CType(Me.spcDerecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDerecha.Panel1.SuspendLayout()
        Me.spcDerecha.Panel2.SuspendLayout()
        Me.spcDerecha.SuspendLayout()
        CType(Me.dgvLineas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcAbajo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcAbajo.Panel1.SuspendLayout()
        Me.spcAbajo.Panel2.SuspendLayout()
        Me.spcAbajo.SuspendLayout()
        CType(Me.dgvGastos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxBuscar
        '
        Me.gbxBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxBuscar.Controls.Add(Me.cbxTarjeta)
        Me.gbxBuscar.Controls.Add(Me.txtNroLiq)
        Me.gbxBuscar.Controls.Add(Me.btnBuscar)
        Me.gbxBuscar.Controls.Add(Me.dtpHasta)
        Me.gbxBuscar.Controls.Add(Me.dtpDesde)
        Me.gbxBuscar.Controls.Add(Me.Label4)
        Me.gbxBuscar.Controls.Add(Me.Label3)
        Me.gbxBuscar.Controls.Add(Me.Label2)
        Me.gbxBuscar.Controls.Add(Me.Label1)
        Me.gbxBuscar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxBuscar.Location = New System.Drawing.Point(13, 13)
        Me.gbxBuscar.Name = "gbxBuscar"
        Me.gbxBuscar.Size = New System.Drawing.Size(759, 53)
        Me.gbxBuscar.TabIndex = 0
        Me.gbxBuscar.TabStop = False
        Me.gbxBuscar.Text = "Buscar"
        '
        'cbxTarjeta
        '
        Me.cbxTarjeta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTarjeta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTarjeta.FormattingEnabled = True
        Me.cbxTarjeta.Location = New System.Drawing.Point(524, 19)
        Me.cbxTarjeta.Name = "cbxTarjeta"
        Me.cbxTarjeta.Size = New System.Drawing.Size(144, 21)
        Me.cbxTarjeta.TabIndex = 174
        '
        'txtNroLiq
        '
        Me.txtNroLiq.Location = New System.Drawing.Point(381, 19)
        Me.txtNroLiq.Name = "txtNroLiq"
        Me.txtNroLiq.Size = New System.Drawing.Size(78, 21)
        Me.txtNroLiq.TabIndex = 173
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.ForeColor = System.Drawing.Color.Black
        Me.btnBuscar.Image = My.Resources.Resources.buscar
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(674, 18)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(72, 23)
        Me.btnBuscar.TabIndex = 172
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'dtpHasta
        '
        Me.dtpHasta.CalendarFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpHasta.CustomFormat = "dd/MM/yyyy hh:mm:ss tt"
        Me.dtpHasta.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(216, 20)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(101, 18)
        Me.dtpHasta.TabIndex = 171
        '
        'dtpDesde
        '
        Me.dtpDesde.CalendarFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDesde.CustomFormat = "dd/MM/yyyy hh:mm:ss tt"
        Me.dtpDesde.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(60, 20)
        Me.dtpDesde.MinDate = New Date(2011, 1, 1, 0, 0, 0, 0)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(101, 18)
        Me.dtpDesde.TabIndex = 170
        Me.dtpDesde.Value = New Date(2011, 7, 20, 10, 27, 6, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(465, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Tarjeta:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(323, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Nro Liq:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(167, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Desde:"
        '
        'spcTodo
        '
        Me.spcTodo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcTodo.Location = New System.Drawing.Point(13, 72)
        Me.spcTodo.Name = "spcTodo"
        '
        'spcTodo.Panel1
        '
        Me.spcTodo.Panel1.Controls.Add(Me.btnAjuste)
        Me.spcTodo.Panel1.Controls.Add(Me.dgvLiquidaciones)
        Me.spcTodo.Panel1.Controls.Add(Me.lblCantLiquidaciones)
        '
        'spcTodo.Panel2
        '
        Me.spcTodo.Panel2.Controls.Add(Me.spcDerecha)
        Me.spcTodo.Size = New System.Drawing.Size(759, 478)
        Me.spcTodo.SplitterDistance = 355
        Me.spcTodo.SplitterWidth = 8
        Me.spcTodo.TabIndex = 1
        '
        'btnAjuste
        '
        Me.btnAjuste.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAjuste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAjuste.Location = New System.Drawing.Point(245, 3)
        Me.btnAjuste.Name = "btnAjuste"
        Me.btnAjuste.Size = New System.Drawing.Size(107, 23)
        Me.btnAjuste.TabIndex = 1
        Me.btnAjuste.Text = "Agregar Ajuste"
        Me.btnAjuste.UseVisualStyleBackColor = True
        '
        'dgvLiquidaciones
        '
        Me.dgvLiquidaciones.AllowUserToAddRows = False
        Me.dgvLiquidaciones.AllowUserToDeleteRows = False
        Me.dgvLiquidaciones.AllowUserToResizeRows = False
        Me.dgvLiquidaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLiquidaciones.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvLiquidaciones.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLiquidaciones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvLiquidaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLiquidaciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLiqTarjeta, Me.colLiqNro, Me.colLiqNroEstablecimiento, Me.colLiqResumenq, Me.colLiqTipoPago, Me.colLiqPago, Me.colLiqTotal, Me.colLiqSucursal})
        Me.dgvLiquidaciones.ContextMenuStrip = Me.cmsLiquidaciones
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLiquidaciones.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgvLiquidaciones.Location = New System.Drawing.Point(0, 32)
        Me.dgvLiquidaciones.MultiSelect = False
        Me.dgvLiquidaciones.Name = "dgvLiquidaciones"
        Me.dgvLiquidaciones.ReadOnly = True
        Me.dgvLiquidaciones.RowHeadersVisible = False
        Me.dgvLiquidaciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLiquidaciones.Size = New System.Drawing.Size(355, 446)
        Me.dgvLiquidaciones.TabIndex = 0
        '
        'colLiqTarjeta
        '
        Me.colLiqTarjeta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colLiqTarjeta.DataPropertyName = "v_Tarjeta"
        Me.colLiqTarjeta.HeaderText = "Tarjeta"
        Me.colLiqTarjeta.Name = "colLiqTarjeta"
        Me.colLiqTarjeta.ReadOnly = True
        Me.colLiqTarjeta.Width = 130
        '
        'colLiqNro
        '
        Me.colLiqNro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colLiqNro.DataPropertyName = "nro_liquidacion"
        Me.colLiqNro.HeaderText = "Nro Liq"
        Me.colLiqNro.Name = "colLiqNro"
        Me.colLiqNro.ReadOnly = True
        Me.colLiqNro.Width = 72
        '
        'colLiqNroEstablecimiento
        '
        Me.colLiqNroEstablecimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colLiqNroEstablecimiento.DataPropertyName = "nro_establecimiento"
        Me.colLiqNroEstablecimiento.HeaderText = "Nro Comercio"
        Me.colLiqNroEstablecimiento.Name = "colLiqNroEstablecimiento"
        Me.colLiqNroEstablecimiento.ReadOnly = True
        Me.colLiqNroEstablecimiento.Width = 111
        '
        'colLiqResumenq
        '
        Me.colLiqResumenq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colLiqResumenq.DataPropertyName = "fecha"
        Me.colLiqResumenq.HeaderText = "Resumen"
        Me.colLiqResumenq.Name = "colLiqResumenq"
        Me.colLiqResumenq.ReadOnly = True
        Me.colLiqResumenq.Width = 85
        '
        'colLiqTipoPago
        '
        Me.colLiqTipoPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colLiqTipoPago.DataPropertyName = "tipo_pago"
        Me.colLiqTipoPago.HeaderText = "Foma Pago"
        Me.colLiqTipoPago.Name = "colLiqTipoPago"
        Me.colLiqTipoPago.ReadOnly = True
        Me.colLiqTipoPago.Width = 95
        '
        'colLiqPago
        '
        Me.colLiqPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colLiqPago.DataPropertyName = "fechapago"
        Me.colLiqPago.HeaderText = "Pago"
        Me.colLiqPago.Name = "colLiqPago"
        Me.colLiqPago.ReadOnly = True
        Me.colLiqPago.Width = 60
        '
        'colLiqTotal
        '
        Me.colLiqTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colLiqTotal.DataPropertyName = "v_TotalNeto"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = Nothing
        Me.colLiqTotal.DefaultCellStyle = DataGridViewCellStyle24
        Me.colLiqTotal.HeaderText = "Total"
        Me.colLiqTotal.Name = "colLiqTotal"
        Me.colLiqTotal.ReadOnly = True
        Me.colLiqTotal.Width = 59
        '
        'colLiqSucursal
        '
        Me.colLiqSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colLiqSucursal.DataPropertyName = "v_Sucursal"
        Me.colLiqSucursal.HeaderText = "Sucursal"
        Me.colLiqSucursal.Name = "colLiqSucursal"
        Me.colLiqSucursal.ReadOnly = True
        Me.colLiqSucursal.Width = 81
        '
        'cmsLiquidaciones
        '
        Me.cmsLiquidaciones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCargarCheque, Me.btnImprmirResumen, Me.EliminarLiquidacionToolStripMenuItem, Me.btnModificarLiquidacion})
        Me.cmsLiquidaciones.Name = "cmsLiquidaciones"
        Me.cmsLiquidaciones.Size = New System.Drawing.Size(191, 114)
        '
        'btnCargarCheque
        '
        Me.btnCargarCheque.Name = "btnCargarCheque"
        Me.btnCargarCheque.Size = New System.Drawing.Size(190, 22)
        Me.btnCargarCheque.Text = "Cargar Cheque"
        '
        'btnImprmirResumen
        '
        Me.btnImprmirResumen.Name = "btnImprmirResumen"
        Me.btnImprmirResumen.Size = New System.Drawing.Size(190, 22)
        Me.btnImprmirResumen.Text = "Imprimir Resumen"
        '
        'EliminarLiquidacionToolStripMenuItem
        '
        Me.EliminarLiquidacionToolStripMenuItem.Name = "EliminarLiquidacionToolStripMenuItem"
        Me.EliminarLiquidacionToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.EliminarLiquidacionToolStripMenuItem.Text = "Eliminar Liquidacion"
        '
        'btnModificarLiquidacion
        '
        Me.btnModificarLiquidacion.Image = CType(resources.GetObject("btnModificarLiquidacion.Image"), System.Drawing.Image)
        Me.btnModificarLiquidacion.Name = "btnModificarLiquidacion"
        Me.btnModificarLiquidacion.Size = New System.Drawing.Size(190, 22)
        Me.btnModificarLiquidacion.Text = "Modificar Liquidación"
        '
        'lblCantLiquidaciones
        '
        Me.lblCantLiquidaciones.AutoSize = True
        Me.lblCantLiquidaciones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCantLiquidaciones.Location = New System.Drawing.Point(3, 16)
        Me.lblCantLiquidaciones.Name = "lblCantLiquidaciones"
        Me.lblCantLiquidaciones.Size = New System.Drawing.Size(94, 13)
        Me.lblCantLiquidaciones.TabIndex = 0
        Me.lblCantLiquidaciones.Text = "0 Liquidaciones"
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
        Me.spcDerecha.Panel1.Controls.Add(Me.dgvLineas)
        Me.spcDerecha.Panel1.Controls.Add(Me.lblCantCupones)
        '
        'spcDerecha.Panel2
        '
        Me.spcDerecha.Panel2.Controls.Add(Me.spcAbajo)
        Me.spcDerecha.Size = New System.Drawing.Size(396, 478)
        Me.spcDerecha.SplitterDistance = 296
        Me.spcDerecha.SplitterWidth = 8
        Me.spcDerecha.TabIndex = 2
        '
        'dgvLineas
        '
        Me.dgvLineas.AllowUserToAddRows = False
        Me.dgvLineas.AllowUserToDeleteRows = False
        Me.dgvLineas.AllowUserToOrderColumns = True
        Me.dgvLineas.AllowUserToResizeRows = False
        Me.dgvLineas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLineas.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvLineas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvLineas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLinFecha, Me.colAliquidarId, Me.DataGridViewTextBoxColumn1, Me.tarjetaALiq, Me.DataGridViewTextBoxColumn3, Me.planALiq, Me.Column1, Me.colPromocion, Me.colImporteDesc, Me.DataGridViewTextBoxColumn4, Me.colNetodgvLineas})
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLineas.DefaultCellStyle = DataGridViewCellStyle25
        Me.dgvLineas.Location = New System.Drawing.Point(0, 32)
        Me.dgvLineas.MultiSelect = False
        Me.dgvLineas.Name = "dgvLineas"
        Me.dgvLineas.ReadOnly = True
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLineas.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.dgvLineas.RowHeadersVisible = False
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dgvLineas.RowsDefaultCellStyle = DataGridViewCellStyle27
        Me.dgvLineas.RowTemplate.Height = 24
        Me.dgvLineas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLineas.Size = New System.Drawing.Size(396, 261)
        Me.dgvLineas.TabIndex = 43
        '
        'colLinFecha
        '
        Me.colLinFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colLinFecha.DataPropertyName = "fecha"
        Me.colLinFecha.HeaderText = "Fecha"
        Me.colLinFecha.Name = "colLinFecha"
        Me.colLinFecha.ReadOnly = True
        Me.colLinFecha.Width = 65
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
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "v_cuponLote"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cupón"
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
        Me.tarjetaALiq.Width = 130
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "cuotas"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle29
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
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle30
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
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.colImporteDesc.DefaultCellStyle = DataGridViewCellStyle31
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
        'colNetodgvLineas
        '
        Me.colNetodgvLineas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colNetodgvLineas.DataPropertyName = "v_importe_neto"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = Nothing
        Me.colNetodgvLineas.DefaultCellStyle = DataGridViewCellStyle32
        Me.colNetodgvLineas.HeaderText = "Total Neto"
        Me.colNetodgvLineas.Name = "colNetodgvLineas"
        Me.colNetodgvLineas.ReadOnly = True
        Me.colNetodgvLineas.Width = 120
        '
        'lblCantCupones
        '
        Me.lblCantCupones.AutoSize = True
        Me.lblCantCupones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCantCupones.Location = New System.Drawing.Point(3, 16)
        Me.lblCantCupones.Name = "lblCantCupones"
        Me.lblCantCupones.Size = New System.Drawing.Size(68, 13)
        Me.lblCantCupones.TabIndex = 0
        Me.lblCantCupones.Text = "0 Cupones"
        '
        'spcAbajo
        '
        Me.spcAbajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcAbajo.Location = New System.Drawing.Point(0, 0)
        Me.spcAbajo.Name = "spcAbajo"
        '
        'spcAbajo.Panel1
        '
        Me.spcAbajo.Panel1.Controls.Add(Me.dgvGastos)
        Me.spcAbajo.Panel1.Controls.Add(Me.lblTotalGastos)
        '
        'spcAbajo.Panel2
        '
        Me.spcAbajo.Panel2.Controls.Add(Me.dgvPagos)
        Me.spcAbajo.Panel2.Controls.Add(Me.Label5)
        Me.spcAbajo.Size = New System.Drawing.Size(396, 174)
        Me.spcAbajo.SplitterDistance = 209
        Me.spcAbajo.SplitterWidth = 8
        Me.spcAbajo.TabIndex = 2
        '
        'dgvGastos
        '
        Me.dgvGastos.AllowUserToAddRows = False
        Me.dgvGastos.AllowUserToDeleteRows = False
        Me.dgvGastos.AllowUserToResizeRows = False
        Me.dgvGastos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGastos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvGastos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGastos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGastos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGastoPercepcion, Me.colGastoIngreso, Me.colGastoEgreso})
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGastos.DefaultCellStyle = DataGridViewCellStyle33
        Me.dgvGastos.Location = New System.Drawing.Point(3, 26)
        Me.dgvGastos.MultiSelect = False
        Me.dgvGastos.Name = "dgvGastos"
        Me.dgvGastos.ReadOnly = True
        Me.dgvGastos.RowHeadersVisible = False
        Me.dgvGastos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGastos.Size = New System.Drawing.Size(203, 145)
        Me.dgvGastos.TabIndex = 1
        '
        'colGastoPercepcion
        '
        Me.colGastoPercepcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colGastoPercepcion.DataPropertyName = "descripcion"
        Me.colGastoPercepcion.HeaderText = "Percepción"
        Me.colGastoPercepcion.Name = "colGastoPercepcion"
        Me.colGastoPercepcion.ReadOnly = True
        Me.colGastoPercepcion.Width = 240
        '
        'colGastoIngreso
        '
        Me.colGastoIngreso.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colGastoIngreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N2"
        DataGridViewCellStyle34.NullValue = Nothing
        Me.colGastoIngreso.DefaultCellStyle = DataGridViewCellStyle34
        Me.colGastoIngreso.HeaderText = "Ingreso"
        Me.colGastoIngreso.Name = "colGastoIngreso"
        Me.colGastoIngreso.ReadOnly = True
        Me.colGastoIngreso.Width = 76
        '
        'colGastoEgreso
        '
        Me.colGastoEgreso.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colGastoEgreso.DataPropertyName = "egreso"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "N2"
        DataGridViewCellStyle35.NullValue = Nothing
        Me.colGastoEgreso.DefaultCellStyle = DataGridViewCellStyle35
        Me.colGastoEgreso.HeaderText = "Egreso"
        Me.colGastoEgreso.Name = "colGastoEgreso"
        Me.colGastoEgreso.ReadOnly = True
        Me.colGastoEgreso.Width = 71
        '
        'lblTotalGastos
        '
        Me.lblTotalGastos.AutoSize = True
        Me.lblTotalGastos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTotalGastos.Location = New System.Drawing.Point(3, 10)
        Me.lblTotalGastos.Name = "lblTotalGastos"
        Me.lblTotalGastos.Size = New System.Drawing.Size(131, 13)
        Me.lblTotalGastos.TabIndex = 0
        Me.lblTotalGastos.Text = "Gastos de Liquidación"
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
        Me.dgvPagos.Location = New System.Drawing.Point(6, 26)
        Me.dgvPagos.MultiSelect = False
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.ReadOnly = True
        Me.dgvPagos.RowHeadersVisible = False
        Me.dgvPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagos.Size = New System.Drawing.Size(161, 145)
        Me.dgvPagos.TabIndex = 1
        '
        'colPagoImporte
        '
        Me.colPagoImporte.DataPropertyName = "importe"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "N2"
        DataGridViewCellStyle36.NullValue = Nothing
        Me.colPagoImporte.DefaultCellStyle = DataGridViewCellStyle36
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Formas de Pago"
        '
        'FrmLiquidaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.spcTodo)
        Me.Controls.Add(Me.gbxBuscar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmLiquidaciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ver Liquidaciones"
        Me.gbxBuscar.ResumeLayout(False)
        Me.gbxBuscar.PerformLayout()
        Me.spcTodo.Panel1.ResumeLayout(False)
        Me.spcTodo.Panel1.PerformLayout()
        Me.spcTodo.Panel2.ResumeLayout(False)
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.ResumeLayout(False)
        CType(Me.dgvLiquidaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsLiquidaciones.ResumeLayout(False)
        Me.spcDerecha.Panel1.ResumeLayout(False)
        Me.spcDerecha.Panel1.PerformLayout()
        Me.spcDerecha.Panel2.ResumeLayout(False)
        CType(Me.spcDerecha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDerecha.ResumeLayout(False)
        CType(Me.dgvLineas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcAbajo.Panel1.ResumeLayout(False)
        Me.spcAbajo.Panel1.PerformLayout()
        Me.spcAbajo.Panel2.ResumeLayout(False)
        Me.spcAbajo.Panel2.PerformLayout()
        CType(Me.spcAbajo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcAbajo.ResumeLayout(False)
        CType(Me.dgvGastos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxBuscar As System.Windows.Forms.GroupBox
    Friend WithEvents spcTodo As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvLiquidaciones As System.Windows.Forms.DataGridView
    Friend WithEvents spcDerecha As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvLineas As System.Windows.Forms.DataGridView
    Friend WithEvents dgvGastos As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCantCupones As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNroLiq As System.Windows.Forms.TextBox
    Friend WithEvents cbxTarjeta As System.Windows.Forms.ComboBox
    Friend WithEvents lblTotalGastos As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCantLiquidaciones As System.Windows.Forms.Label
    Friend WithEvents cmsLiquidaciones As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnCargarCheque As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImprmirResumen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAjuste As System.Windows.Forms.Button
    Friend WithEvents EliminarLiquidacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spcAbajo As System.Windows.Forms.SplitContainer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dgvPagos As System.Windows.Forms.DataGridView
    Friend WithEvents colPagoImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPagoFormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiqTarjeta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiqNro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiqNroEstablecimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiqResumenq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiqTipoPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiqPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiqTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiqSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLinFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAliquidarId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tarjetaALiq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents planALiq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPromocion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colImporteDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetodgvLineas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGastoPercepcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGastoIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGastoEgreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnModificarLiquidacion As System.Windows.Forms.ToolStripMenuItem
End Class
