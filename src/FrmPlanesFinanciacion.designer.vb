<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPlanesFinanciacion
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPlanesFinanciacion))
        Me.dgvPlanesFinanciacion = New System.Windows.Forms.DataGridView()
        Me.colCombinaciones = New System.Windows.Forms.DataGridViewImageColumn()
        Me.nro_posnet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTipoVencimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVencFijo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmsPlanes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnVerCombinaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAdministrarCombinaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBuscar = New System.Windows.Forms.ToolStrip()
        Me.txtDescripcionBuscar = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.pnlPlanesF = New System.Windows.Forms.Panel()
        Me.btnQuitarCuenta = New System.Windows.Forms.Button()
        Me.btnBuscarCuenta = New System.Windows.Forms.Button()
        Me.lblCuenta = New System.Windows.Forms.Label()
        Me.LabelCuenta = New System.Windows.Forms.Label()
        Me.chkVencFijo = New System.Windows.Forms.CheckBox()
        Me.nudDias = New System.Windows.Forms.NumericUpDown()
        Me.cbxVencimiento = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbxFormaPago = New System.Windows.Forms.ComboBox()
        Me.NUDCuotas = New System.Windows.Forms.NumericUpDown()
        Me.txtInteres = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDias = New System.Windows.Forms.Label()
        Me.lblDetalleVencimiento = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnModificar = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.spcTodo = New System.Windows.Forms.SplitContainer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dgvPlanesFinanciacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPlanes.SuspendLayout()
        Me.tsBuscar.SuspendLayout()
        Me.pnlPlanesF.SuspendLayout()
        CType(Me.nudDias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCuotas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTodo.Panel1.SuspendLayout()
        Me.spcTodo.Panel2.SuspendLayout()
        Me.spcTodo.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvPlanesFinanciacion
        '
        Me.dgvPlanesFinanciacion.AllowUserToAddRows = False
        Me.dgvPlanesFinanciacion.AllowUserToDeleteRows = False
        Me.dgvPlanesFinanciacion.AllowUserToResizeRows = False
        Me.dgvPlanesFinanciacion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPlanesFinanciacion.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPlanesFinanciacion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPlanesFinanciacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlanesFinanciacion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCombinaciones, Me.nro_posnet, Me.Descripcion, Me.colFormaPago, Me.colTipoVencimiento, Me.colDia, Me.colVencFijo})
        Me.dgvPlanesFinanciacion.ContextMenuStrip = Me.cmsPlanes
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPlanesFinanciacion.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPlanesFinanciacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPlanesFinanciacion.Location = New System.Drawing.Point(0, 0)
        Me.dgvPlanesFinanciacion.MultiSelect = False
        Me.dgvPlanesFinanciacion.Name = "dgvPlanesFinanciacion"
        Me.dgvPlanesFinanciacion.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPlanesFinanciacion.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPlanesFinanciacion.RowHeadersVisible = False
        Me.dgvPlanesFinanciacion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPlanesFinanciacion.Size = New System.Drawing.Size(763, 227)
        Me.dgvPlanesFinanciacion.TabIndex = 0
        '
        'colCombinaciones
        '
        Me.colCombinaciones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colCombinaciones.HeaderText = ""
        Me.colCombinaciones.Name = "colCombinaciones"
        Me.colCombinaciones.ReadOnly = True
        Me.colCombinaciones.ToolTipText = "Combinaciones"
        Me.colCombinaciones.Width = 20
        '
        'nro_posnet
        '
        Me.nro_posnet.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nro_posnet.DataPropertyName = "cuota"
        Me.nro_posnet.HeaderText = "Cuota"
        Me.nro_posnet.Name = "nro_posnet"
        Me.nro_posnet.ReadOnly = True
        Me.nro_posnet.Width = 60
        '
        'Descripcion
        '
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Descripcion.DataPropertyName = "interes"
        Me.Descripcion.HeaderText = "Interes"
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 64
        '
        'colFormaPago
        '
        Me.colFormaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colFormaPago.DataPropertyName = "vFormaPago"
        Me.colFormaPago.HeaderText = "Forma de Pago"
        Me.colFormaPago.Name = "colFormaPago"
        Me.colFormaPago.ReadOnly = True
        Me.colFormaPago.Width = 104
        '
        'colTipoVencimiento
        '
        Me.colTipoVencimiento.DataPropertyName = "vTipoVencimiento"
        Me.colTipoVencimiento.HeaderText = "Vencimiento"
        Me.colTipoVencimiento.Name = "colTipoVencimiento"
        Me.colTipoVencimiento.ReadOnly = True
        Me.colTipoVencimiento.Width = 90
        '
        'colDia
        '
        Me.colDia.DataPropertyName = "dias_vencimiento"
        Me.colDia.HeaderText = "Días"
        Me.colDia.Name = "colDia"
        Me.colDia.ReadOnly = True
        Me.colDia.Width = 55
        '
        'colVencFijo
        '
        Me.colVencFijo.DataPropertyName = "vVencimientoFijo"
        Me.colVencFijo.HeaderText = "Vencimiento Fijo"
        Me.colVencFijo.Name = "colVencFijo"
        Me.colVencFijo.ReadOnly = True
        Me.colVencFijo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colVencFijo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colVencFijo.Width = 109
        '
        'cmsPlanes
        '
        Me.cmsPlanes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnVerCombinaciones, Me.btnAdministrarCombinaciones})
        Me.cmsPlanes.Name = "cmsPlanes"
        Me.cmsPlanes.Size = New System.Drawing.Size(223, 48)
        '
        'btnVerCombinaciones
        '
        Me.btnVerCombinaciones.Name = "btnVerCombinaciones"
        Me.btnVerCombinaciones.Size = New System.Drawing.Size(222, 22)
        Me.btnVerCombinaciones.Text = "Ver Combinaciones"
        '
        'btnAdministrarCombinaciones
        '
        Me.btnAdministrarCombinaciones.Name = "btnAdministrarCombinaciones"
        Me.btnAdministrarCombinaciones.Size = New System.Drawing.Size(222, 22)
        Me.btnAdministrarCombinaciones.Text = "Administrar Combinaciones"
        '
        'tsBuscar
        '
        Me.tsBuscar.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.tsBuscar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsBuscar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDescripcionBuscar, Me.btnBuscar})
        Me.tsBuscar.Location = New System.Drawing.Point(0, 0)
        Me.tsBuscar.Name = "tsBuscar"
        Me.tsBuscar.Size = New System.Drawing.Size(763, 27)
        Me.tsBuscar.TabIndex = 0
        Me.tsBuscar.Text = "ToolStrip2"
        '
        'txtDescripcionBuscar
        '
        Me.txtDescripcionBuscar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtDescripcionBuscar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescripcionBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescripcionBuscar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtDescripcionBuscar.ForeColor = System.Drawing.Color.Black
        Me.txtDescripcionBuscar.MaxLength = 50
        Me.txtDescripcionBuscar.Name = "txtDescripcionBuscar"
        Me.txtDescripcionBuscar.Size = New System.Drawing.Size(200, 27)
        '
        'btnBuscar
        '
        Me.btnBuscar.ForeColor = System.Drawing.Color.White
        Me.btnBuscar.Image = My.Resources.Resources.buscar
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(66, 24)
        Me.btnBuscar.Text = "Buscar"
        '
        'pnlPlanesF
        '
        Me.pnlPlanesF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlPlanesF.Controls.Add(Me.btnQuitarCuenta)
        Me.pnlPlanesF.Controls.Add(Me.btnBuscarCuenta)
        Me.pnlPlanesF.Controls.Add(Me.lblCuenta)
        Me.pnlPlanesF.Controls.Add(Me.LabelCuenta)
        Me.pnlPlanesF.Controls.Add(Me.chkVencFijo)
        Me.pnlPlanesF.Controls.Add(Me.nudDias)
        Me.pnlPlanesF.Controls.Add(Me.cbxVencimiento)
        Me.pnlPlanesF.Controls.Add(Me.Label19)
        Me.pnlPlanesF.Controls.Add(Me.cbxFormaPago)
        Me.pnlPlanesF.Controls.Add(Me.NUDCuotas)
        Me.pnlPlanesF.Controls.Add(Me.txtInteres)
        Me.pnlPlanesF.Controls.Add(Me.Label2)
        Me.pnlPlanesF.Controls.Add(Me.lblDias)
        Me.pnlPlanesF.Controls.Add(Me.lblDetalleVencimiento)
        Me.pnlPlanesF.Controls.Add(Me.Label4)
        Me.pnlPlanesF.Controls.Add(Me.Label3)
        Me.pnlPlanesF.Controls.Add(Me.Label1)
        Me.pnlPlanesF.Location = New System.Drawing.Point(3, 28)
        Me.pnlPlanesF.Name = "pnlPlanesF"
        Me.pnlPlanesF.Size = New System.Drawing.Size(757, 105)
        Me.pnlPlanesF.TabIndex = 1
        '
        'btnQuitarCuenta
        '
        Me.btnQuitarCuenta.Location = New System.Drawing.Point(325, 58)
        Me.btnQuitarCuenta.Name = "btnQuitarCuenta"
        Me.btnQuitarCuenta.Size = New System.Drawing.Size(25, 25)
        Me.btnQuitarCuenta.TabIndex = 22
        Me.btnQuitarCuenta.UseVisualStyleBackColor = True
        '
        'btnBuscarCuenta
        '
        Me.btnBuscarCuenta.Location = New System.Drawing.Point(299, 58)
        Me.btnBuscarCuenta.Name = "btnBuscarCuenta"
        Me.btnBuscarCuenta.Size = New System.Drawing.Size(25, 25)
        Me.btnBuscarCuenta.TabIndex = 21
        Me.btnBuscarCuenta.UseVisualStyleBackColor = True
        '
        'lblCuenta
        '
        Me.lblCuenta.AutoEllipsis = True
        Me.lblCuenta.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCuenta.ForeColor = System.Drawing.Color.White
        Me.lblCuenta.Location = New System.Drawing.Point(133, 62)
        Me.lblCuenta.Name = "lblCuenta"
        Me.lblCuenta.Size = New System.Drawing.Size(160, 15)
        Me.lblCuenta.TabIndex = 20
        '
        'LabelCuenta
        '
        Me.LabelCuenta.AutoSize = True
        Me.LabelCuenta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCuenta.ForeColor = System.Drawing.Color.White
        Me.LabelCuenta.Location = New System.Drawing.Point(8, 64)
        Me.LabelCuenta.Name = "LabelCuenta"
        Me.LabelCuenta.Size = New System.Drawing.Size(120, 13)
        Me.LabelCuenta.TabIndex = 19
        Me.LabelCuenta.Text = "Cuenta de Interés: "
        '
        'chkVencFijo
        '
        Me.chkVencFijo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkVencFijo.AutoSize = True
        Me.chkVencFijo.Location = New System.Drawing.Point(537, 40)
        Me.chkVencFijo.Name = "chkVencFijo"
        Me.chkVencFijo.Size = New System.Drawing.Size(103, 17)
        Me.chkVencFijo.TabIndex = 11
        Me.chkVencFijo.Tag = "vencimiento_fijo"
        Me.chkVencFijo.Text = "Vencimiento Fijo"
        Me.ToolTip1.SetToolTip(Me.chkVencFijo, "Impide al usuario modificar el vencimiento")
        Me.chkVencFijo.UseVisualStyleBackColor = True
        '
        'nudDias
        '
        Me.nudDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudDias.Location = New System.Drawing.Point(443, 37)
        Me.nudDias.Name = "nudDias"
        Me.nudDias.Size = New System.Drawing.Size(56, 20)
        Me.nudDias.TabIndex = 10
        '
        'cbxVencimiento
        '
        Me.cbxVencimiento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxVencimiento.FormattingEnabled = True
        Me.cbxVencimiento.Location = New System.Drawing.Point(134, 34)
        Me.cbxVencimiento.Name = "cbxVencimiento"
        Me.cbxVencimiento.Size = New System.Drawing.Size(215, 21)
        Me.cbxVencimiento.TabIndex = 8
        Me.cbxVencimiento.Tag = "tipo_vencimiento"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(244, 9)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Interés:"
        '
        'cbxFormaPago
        '
        Me.cbxFormaPago.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxFormaPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFormaPago.FormattingEnabled = True
        Me.cbxFormaPago.Location = New System.Drawing.Point(444, 7)
        Me.cbxFormaPago.Name = "cbxFormaPago"
        Me.cbxFormaPago.Size = New System.Drawing.Size(309, 21)
        Me.cbxFormaPago.TabIndex = 6
        '
        'NUDCuotas
        '
        Me.NUDCuotas.Location = New System.Drawing.Point(134, 7)
        Me.NUDCuotas.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NUDCuotas.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCuotas.Name = "NUDCuotas"
        Me.NUDCuotas.Size = New System.Drawing.Size(50, 20)
        Me.NUDCuotas.TabIndex = 1
        Me.NUDCuotas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtInteres
        '
        Me.txtInteres.Location = New System.Drawing.Point(293, 7)
        Me.txtInteres.Name = "txtInteres"
        Me.txtInteres.Size = New System.Drawing.Size(56, 20)
        Me.txtInteres.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(185, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "cuotas"
        '
        'lblDias
        '
        Me.lblDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDias.AutoEllipsis = True
        Me.lblDias.Location = New System.Drawing.Point(358, 40)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(79, 13)
        Me.lblDias.TabIndex = 9
        Me.lblDias.Text = "Días:"
        Me.lblDias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDetalleVencimiento
        '
        Me.lblDetalleVencimiento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDetalleVencimiento.AutoEllipsis = True
        Me.lblDetalleVencimiento.Location = New System.Drawing.Point(147, 86)
        Me.lblDetalleVencimiento.Name = "lblDetalleVencimiento"
        Me.lblDetalleVencimiento.Size = New System.Drawing.Size(602, 13)
        Me.lblDetalleVencimiento.TabIndex = 7
        Me.lblDetalleVencimiento.Text = "(Detalle del vencimiento)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(55, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Vencimiento:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(356, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Forma de Pago:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(85, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Hasta:"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnModificar, Me.btnEliminar, Me.btnGuardar, Me.btnCancelar})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(763, 25)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'btnNuevo
        '
        Me.btnNuevo.ForeColor = System.Drawing.Color.Black
        Me.btnNuevo.Image = My.Resources.Resources.add
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(66, 22)
        Me.btnNuevo.Text = "Nuevo"
        '
        'btnModificar
        '
        Me.btnModificar.ForeColor = System.Drawing.Color.Black
        Me.btnModificar.Image = My.Resources.Resources.modif
        Me.btnModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(82, 22)
        Me.btnModificar.Text = "Modificar"
        '
        'btnEliminar
        '
        Me.btnEliminar.ForeColor = System.Drawing.Color.Black
        Me.btnEliminar.Image = My.Resources.Resources.borrar
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(74, 22)
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGuardar
        '
        Me.btnGuardar.ForeColor = System.Drawing.Color.Black
        Me.btnGuardar.Image = My.Resources.Resources.disk
        Me.btnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(73, 22)
        Me.btnGuardar.Text = "Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.ForeColor = System.Drawing.Color.Black
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(77, 22)
        Me.btnCancelar.Text = "Cancelar"
        '
        'spcTodo
        '
        Me.spcTodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTodo.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spcTodo.Location = New System.Drawing.Point(0, 27)
        Me.spcTodo.Name = "spcTodo"
        Me.spcTodo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcTodo.Panel1
        '
        Me.spcTodo.Panel1.Controls.Add(Me.dgvPlanesFinanciacion)
        '
        'spcTodo.Panel2
        '
        Me.spcTodo.Panel2.Controls.Add(Me.ToolStrip3)
        Me.spcTodo.Panel2.Controls.Add(Me.pnlPlanesF)
        Me.spcTodo.Size = New System.Drawing.Size(763, 367)
        Me.spcTodo.SplitterDistance = 227
        Me.spcTodo.TabIndex = 8
        '
        'FrmPlanesFinanciacion
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(763, 394)
        Me.Controls.Add(Me.spcTodo)
        Me.Controls.Add(Me.tsBuscar)
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmPlanesFinanciacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Planes de Financiacion"
        CType(Me.dgvPlanesFinanciacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPlanes.ResumeLayout(False)
        Me.tsBuscar.ResumeLayout(False)
        Me.tsBuscar.PerformLayout()
        Me.pnlPlanesF.ResumeLayout(False)
        Me.pnlPlanesF.PerformLayout()
        CType(Me.nudDias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCuotas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.spcTodo.Panel1.ResumeLayout(False)
        Me.spcTodo.Panel2.ResumeLayout(False)
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvPlanesFinanciacion As System.Windows.Forms.DataGridView
    Friend WithEvents tsBuscar As System.Windows.Forms.ToolStrip
    Friend WithEvents txtDescripcionBuscar As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlPlanesF As System.Windows.Forms.Panel
    Friend WithEvents NUDCuotas As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtInteres As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbxFormaPago As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents spcTodo As System.Windows.Forms.SplitContainer
    Friend WithEvents nudDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbxVencimiento As System.Windows.Forms.ComboBox
    Friend WithEvents lblDias As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkVencFijo As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblDetalleVencimiento As System.Windows.Forms.Label
    Friend WithEvents btnBuscarCuenta As System.Windows.Forms.Button
    Friend WithEvents lblCuenta As System.Windows.Forms.Label
    Friend WithEvents LabelCuenta As System.Windows.Forms.Label
    Friend WithEvents btnQuitarCuenta As System.Windows.Forms.Button
    Friend WithEvents colCombinaciones As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents nro_posnet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTipoVencimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVencFijo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cmsPlanes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnVerCombinaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAdministrarCombinaciones As System.Windows.Forms.ToolStripMenuItem
End Class
