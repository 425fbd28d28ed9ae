<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCupones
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCupones))
        Me.gbxLote = New System.Windows.Forms.GroupBox()
        Me.dtpCierre = New System.Windows.Forms.DateTimePicker()
        Me.dtpApertura = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxTarjeta = New System.Windows.Forms.ComboBox()
        Me.cbxPosnet = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNroLote = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbxPagosTarjeta = New System.Windows.Forms.GroupBox()
        Me.dgvPagosTarj = New System.Windows.Forms.DataGridView()
        Me.Cupon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsCupon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnModificarCupon = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnQuitarCupon = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbxCupon = New System.Windows.Forms.GroupBox()
        Me.cbxPlan = New System.Windows.Forms.ComboBox()
        Me.btnCancelarCupon = New System.Windows.Forms.Button()
        Me.dtpFechaCupon = New System.Windows.Forms.DateTimePicker()
        Me.btnAgregarCupon = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNroCupon = New System.Windows.Forms.TextBox()
        Me.nudCuotas = New System.Windows.Forms.NumericUpDown()
        Me.lblCupon = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblCant = New System.Windows.Forms.Label()
        Me.gbxLote.SuspendLayout()
        Me.gbxPagosTarjeta.SuspendLayout()
        CType(Me.dgvPagosTarj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsCupon.SuspendLayout()
        Me.gbxCupon.SuspendLayout()
        CType(Me.nudCuotas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxLote
        '
        Me.gbxLote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxLote.Controls.Add(Me.dtpCierre)
        Me.gbxLote.Controls.Add(Me.dtpApertura)
        Me.gbxLote.Controls.Add(Me.Label4)
        Me.gbxLote.Controls.Add(Me.Label3)
        Me.gbxLote.Controls.Add(Me.cbxTarjeta)
        Me.gbxLote.Controls.Add(Me.cbxPosnet)
        Me.gbxLote.Controls.Add(Me.Label5)
        Me.gbxLote.Controls.Add(Me.txtNroLote)
        Me.gbxLote.Controls.Add(Me.Label2)
        Me.gbxLote.Controls.Add(Me.Label1)
        Me.gbxLote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxLote.Location = New System.Drawing.Point(10, 13)
        Me.gbxLote.Name = "gbxLote"
        Me.gbxLote.Size = New System.Drawing.Size(465, 106)
        Me.gbxLote.TabIndex = 0
        Me.gbxLote.TabStop = False
        Me.gbxLote.Text = "Nuevo Lote"
        '
        'dtpCierre
        '
        Me.dtpCierre.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpCierre.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCierre.Location = New System.Drawing.Point(298, 47)
        Me.dtpCierre.Name = "dtpCierre"
        Me.dtpCierre.Size = New System.Drawing.Size(145, 21)
        Me.dtpCierre.TabIndex = 4
        Me.dtpCierre.Value = New Date(2012, 6, 15, 21, 1, 0, 0)
        '
        'dtpApertura
        '
        Me.dtpApertura.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpApertura.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpApertura.Location = New System.Drawing.Point(93, 47)
        Me.dtpApertura.Name = "dtpApertura"
        Me.dtpApertura.Size = New System.Drawing.Size(147, 21)
        Me.dtpApertura.TabIndex = 3
        Me.dtpApertura.Value = New Date(2012, 6, 15, 21, 1, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(246, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Cierre:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(25, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Apertura:"
        '
        'cbxTarjeta
        '
        Me.cbxTarjeta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTarjeta.DropDownWidth = 200
        Me.cbxTarjeta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTarjeta.FormattingEnabled = True
        Me.cbxTarjeta.Location = New System.Drawing.Point(93, 74)
        Me.cbxTarjeta.Name = "cbxTarjeta"
        Me.cbxTarjeta.Size = New System.Drawing.Size(201, 21)
        Me.cbxTarjeta.TabIndex = 5
        '
        'cbxPosnet
        '
        Me.cbxPosnet.FormattingEnabled = True
        Me.cbxPosnet.Location = New System.Drawing.Point(298, 20)
        Me.cbxPosnet.Name = "cbxPosnet"
        Me.cbxPosnet.Size = New System.Drawing.Size(145, 21)
        Me.cbxPosnet.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(34, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Tarjeta:"
        '
        'txtNroLote
        '
        Me.txtNroLote.Location = New System.Drawing.Point(93, 20)
        Me.txtNroLote.Name = "txtNroLote"
        Me.txtNroLote.Size = New System.Drawing.Size(64, 21)
        Me.txtNroLote.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(244, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Posnet:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(23, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nro. Lote:"
        '
        'gbxPagosTarjeta
        '
        Me.gbxPagosTarjeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxPagosTarjeta.Controls.Add(Me.dgvPagosTarj)
        Me.gbxPagosTarjeta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxPagosTarjeta.Location = New System.Drawing.Point(9, 228)
        Me.gbxPagosTarjeta.Name = "gbxPagosTarjeta"
        Me.gbxPagosTarjeta.Size = New System.Drawing.Size(466, 312)
        Me.gbxPagosTarjeta.TabIndex = 16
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
        Me.dgvPagosTarj.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cupon, Me.colPlan, Me.Cuotas, Me.Importe, Me.Comprobante, Me.Fecha})
        Me.dgvPagosTarj.ContextMenuStrip = Me.cmsCupon
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPagosTarj.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPagosTarj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPagosTarj.Location = New System.Drawing.Point(3, 17)
        Me.dgvPagosTarj.MultiSelect = False
        Me.dgvPagosTarj.Name = "dgvPagosTarj"
        Me.dgvPagosTarj.ReadOnly = True
        Me.dgvPagosTarj.RowHeadersVisible = False
        Me.dgvPagosTarj.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagosTarj.Size = New System.Drawing.Size(460, 292)
        Me.dgvPagosTarj.TabIndex = 0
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
        Me.Comprobante.Visible = False
        '
        'Fecha
        '
        Me.Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Fecha.DataPropertyName = "v_fecha"
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 65
        '
        'cmsCupon
        '
        Me.cmsCupon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnModificarCupon, Me.btnQuitarCupon})
        Me.cmsCupon.Name = "cmsCupon"
        Me.cmsCupon.Size = New System.Drawing.Size(126, 48)
        '
        'btnModificarCupon
        '
        Me.btnModificarCupon.Image = Global.modTarjeta.My.Resources.Resources.modif
        Me.btnModificarCupon.Name = "btnModificarCupon"
        Me.btnModificarCupon.Size = New System.Drawing.Size(125, 22)
        Me.btnModificarCupon.Text = "Modificar"
        '
        'btnQuitarCupon
        '
        Me.btnQuitarCupon.Image = Global.modTarjeta.My.Resources.Resources.borrar
        Me.btnQuitarCupon.Name = "btnQuitarCupon"
        Me.btnQuitarCupon.Size = New System.Drawing.Size(125, 22)
        Me.btnQuitarCupon.Text = "Quitar"
        '
        'gbxCupon
        '
        Me.gbxCupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCupon.Controls.Add(Me.cbxPlan)
        Me.gbxCupon.Controls.Add(Me.btnCancelarCupon)
        Me.gbxCupon.Controls.Add(Me.dtpFechaCupon)
        Me.gbxCupon.Controls.Add(Me.btnAgregarCupon)
        Me.gbxCupon.Controls.Add(Me.Label10)
        Me.gbxCupon.Controls.Add(Me.Label9)
        Me.gbxCupon.Controls.Add(Me.Label7)
        Me.gbxCupon.Controls.Add(Me.txtImporte)
        Me.gbxCupon.Controls.Add(Me.Label6)
        Me.gbxCupon.Controls.Add(Me.txtNroCupon)
        Me.gbxCupon.Controls.Add(Me.nudCuotas)
        Me.gbxCupon.Controls.Add(Me.lblCupon)
        Me.gbxCupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxCupon.Location = New System.Drawing.Point(9, 125)
        Me.gbxCupon.Name = "gbxCupon"
        Me.gbxCupon.Size = New System.Drawing.Size(466, 97)
        Me.gbxCupon.TabIndex = 18
        Me.gbxCupon.TabStop = False
        Me.gbxCupon.Text = "Agregar Cupón"
        '
        'cbxPlan
        '
        Me.cbxPlan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPlan.FormattingEnabled = True
        Me.cbxPlan.Location = New System.Drawing.Point(55, 59)
        Me.cbxPlan.Name = "cbxPlan"
        Me.cbxPlan.Size = New System.Drawing.Size(199, 21)
        Me.cbxPlan.TabIndex = 3
        '
        'btnCancelarCupon
        '
        Me.btnCancelarCupon.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelarCupon.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarCupon.Image = Global.modTarjeta.My.Resources.Resources.cross
        Me.btnCancelarCupon.Location = New System.Drawing.Point(413, 56)
        Me.btnCancelarCupon.Name = "btnCancelarCupon"
        Me.btnCancelarCupon.Size = New System.Drawing.Size(42, 28)
        Me.btnCancelarCupon.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnCancelarCupon, "Cancelar")
        Me.btnCancelarCupon.UseVisualStyleBackColor = True
        '
        'dtpFechaCupon
        '
        Me.dtpFechaCupon.CustomFormat = ""
        Me.dtpFechaCupon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaCupon.Location = New System.Drawing.Point(55, 27)
        Me.dtpFechaCupon.Name = "dtpFechaCupon"
        Me.dtpFechaCupon.Size = New System.Drawing.Size(102, 21)
        Me.dtpFechaCupon.TabIndex = 0
        Me.dtpFechaCupon.Value = New Date(2012, 6, 15, 21, 1, 0, 0)
        '
        'btnAgregarCupon
        '
        Me.btnAgregarCupon.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregarCupon.ForeColor = System.Drawing.Color.Black
        Me.btnAgregarCupon.Image = Global.modTarjeta.My.Resources.Resources.add
        Me.btnAgregarCupon.Location = New System.Drawing.Point(413, 24)
        Me.btnAgregarCupon.Name = "btnAgregarCupon"
        Me.btnAgregarCupon.Size = New System.Drawing.Size(42, 28)
        Me.btnAgregarCupon.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnAgregarCupon, "Agregar")
        Me.btnAgregarCupon.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(13, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Plan:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(6, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Fecha:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(260, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Importe:"
        '
        'txtImporte
        '
        Me.txtImporte.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte.Location = New System.Drawing.Point(324, 27)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(76, 21)
        Me.txtImporte.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(266, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Cuotas:"
        '
        'txtNroCupon
        '
        Me.txtNroCupon.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroCupon.Location = New System.Drawing.Point(212, 27)
        Me.txtNroCupon.Name = "txtNroCupon"
        Me.txtNroCupon.Size = New System.Drawing.Size(42, 21)
        Me.txtNroCupon.TabIndex = 1
        '
        'nudCuotas
        '
        Me.nudCuotas.Location = New System.Drawing.Point(324, 60)
        Me.nudCuotas.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCuotas.Name = "nudCuotas"
        Me.nudCuotas.Size = New System.Drawing.Size(43, 21)
        Me.nudCuotas.TabIndex = 4
        Me.nudCuotas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblCupon
        '
        Me.lblCupon.AutoSize = True
        Me.lblCupon.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCupon.ForeColor = System.Drawing.Color.White
        Me.lblCupon.Location = New System.Drawing.Point(160, 30)
        Me.lblCupon.Name = "lblCupon"
        Me.lblCupon.Size = New System.Drawing.Size(49, 13)
        Me.lblCupon.TabIndex = 25
        Me.lblCupon.Text = "Cupón:"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(314, 546)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(78, 23)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = "Confirmar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(398, 546)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cancelar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(9, 548)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 16)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Total:"
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTotal.Location = New System.Drawing.Point(67, 546)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(106, 18)
        Me.lblTotal.TabIndex = 23
        Me.lblTotal.Text = "$ 10000,50"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblCant
        '
        Me.lblCant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCant.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCant.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCant.Location = New System.Drawing.Point(231, 549)
        Me.lblCant.Name = "lblCant"
        Me.lblCant.Size = New System.Drawing.Size(79, 18)
        Me.lblCant.TabIndex = 23
        Me.lblCant.Text = "# 23"
        Me.lblCant.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FrmCupones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(485, 581)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.gbxPagosTarjeta)
        Me.Controls.Add(Me.gbxLote)
        Me.Controls.Add(Me.lblCant)
        Me.Controls.Add(Me.gbxCupon)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCupones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cargar Cupones"
        Me.gbxLote.ResumeLayout(False)
        Me.gbxLote.PerformLayout()
        Me.gbxPagosTarjeta.ResumeLayout(False)
        CType(Me.dgvPagosTarj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsCupon.ResumeLayout(False)
        Me.gbxCupon.ResumeLayout(False)
        Me.gbxCupon.PerformLayout()
        CType(Me.nudCuotas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxLote As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbxPagosTarjeta As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPagosTarj As System.Windows.Forms.DataGridView
    Friend WithEvents txtNroLote As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxPosnet As System.Windows.Forms.ComboBox
    Friend WithEvents gbxCupon As System.Windows.Forms.GroupBox
    Friend WithEvents dtpCierre As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpApertura As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxTarjeta As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNroCupon As System.Windows.Forms.TextBox
    Friend WithEvents nudCuotas As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCupon As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Protected WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents btnAgregarCupon As System.Windows.Forms.Button
    Friend WithEvents cmsCupon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnModificarCupon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnQuitarCupon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCancelarCupon As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents dtpFechaCupon As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCant As System.Windows.Forms.Label
    Friend WithEvents cbxPlan As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Cupon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cuotas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
