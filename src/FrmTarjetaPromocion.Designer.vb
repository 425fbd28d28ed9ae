<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTarjetaPromocion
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTarjetaPromocion))
        Me.gbxPromocion = New System.Windows.Forms.GroupBox()
        Me.spcDias = New System.Windows.Forms.SplitContainer()
        Me.spcDiasIzq = New System.Windows.Forms.SplitContainer()
        Me.chkViernes = New System.Windows.Forms.CheckBox()
        Me.chkLunes = New System.Windows.Forms.CheckBox()
        Me.chkSabado = New System.Windows.Forms.CheckBox()
        Me.chkMartes = New System.Windows.Forms.CheckBox()
        Me.dpcDiasDcha = New System.Windows.Forms.SplitContainer()
        Me.chkDomingo = New System.Windows.Forms.CheckBox()
        Me.chkMiercoles = New System.Windows.Forms.CheckBox()
        Me.chkJueves = New System.Windows.Forms.CheckBox()
        Me.spcBcoPlanDetall = New System.Windows.Forms.SplitContainer()
        Me.spcBancoPlan = New System.Windows.Forms.SplitContainer()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvBancos = New System.Windows.Forms.DataGridView()
        Me.colBancoCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colBancoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spcPlanSuc = New System.Windows.Forms.SplitContainer()
        Me.dgvPlanes = New System.Windows.Forms.DataGridView()
        Me.colPlanCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colPlanNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlanSinPercepcion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colPlanPredeterminada = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgvComercios = New System.Windows.Forms.DataGridView()
        Me.colComCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colComNro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtDetalle = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gbxDescuentos = New System.Windows.Forms.GroupBox()
        Me.lblPercepciones = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.spcDescuentos = New System.Windows.Forms.SplitContainer()
        Me.chkSinInteres = New System.Windows.Forms.CheckBox()
        Me.txtPorcentajeTarjeta = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblPorcentajeTotal = New System.Windows.Forms.Label()
        Me.spcDescuentosDcha = New System.Windows.Forms.SplitContainer()
        Me.txtTopeCliente = New System.Windows.Forms.TextBox()
        Me.txtPorcentajeBanco = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTopeComercio = New System.Windows.Forms.TextBox()
        Me.btnBuscarPercepciones = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPorcentajeComercio = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblInfoNombre = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tsPromociones = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnModificar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.spcTodo = New System.Windows.Forms.SplitContainer()
        Me.cbxVigentes = New System.Windows.Forms.ComboBox()
        Me.dgvPromociones = New System.Windows.Forms.DataGridView()
        Me.cmsPromociones = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnCopiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPegar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSeparadorCombinaciones = New System.Windows.Forms.ToolStripSeparator()
        Me.btnVerCombinaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAdministrarCombinaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.colCombinaciones = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDesde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTope = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSinInteres = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxPromocion.SuspendLayout()
        CType(Me.spcDias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDias.Panel1.SuspendLayout()
        Me.spcDias.Panel2.SuspendLayout()
        Me.spcDias.SuspendLayout()
        CType(Me.spcDiasIzq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDiasIzq.Panel1.SuspendLayout()
        Me.spcDiasIzq.Panel2.SuspendLayout()
        Me.spcDiasIzq.SuspendLayout()
        CType(Me.dpcDiasDcha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dpcDiasDcha.Panel1.SuspendLayout()
        Me.dpcDiasDcha.Panel2.SuspendLayout()
        Me.dpcDiasDcha.SuspendLayout()
        CType(Me.spcBcoPlanDetall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcBcoPlanDetall.Panel1.SuspendLayout()
        Me.spcBcoPlanDetall.Panel2.SuspendLayout()
        Me.spcBcoPlanDetall.SuspendLayout()
        CType(Me.spcBancoPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcBancoPlan.Panel1.SuspendLayout()
        Me.spcBancoPlan.Panel2.SuspendLayout()
        Me.spcBancoPlan.SuspendLayout()
        CType(Me.dgvBancos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcPlanSuc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcPlanSuc.Panel1.SuspendLayout()
        Me.spcPlanSuc.Panel2.SuspendLayout()
        Me.spcPlanSuc.SuspendLayout()
        CType(Me.dgvPlanes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvComercios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxDescuentos.SuspendLayout()
        CType(Me.spcDescuentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDescuentos.Panel1.SuspendLayout()
        Me.spcDescuentos.Panel2.SuspendLayout()
        Me.spcDescuentos.SuspendLayout()
        CType(Me.spcDescuentosDcha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDescuentosDcha.Panel1.SuspendLayout()
        Me.spcDescuentosDcha.Panel2.SuspendLayout()
        Me.spcDescuentosDcha.SuspendLayout()
        Me.tsPromociones.SuspendLayout()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTodo.Panel1.SuspendLayout()
        Me.spcTodo.Panel2.SuspendLayout()
        Me.spcTodo.SuspendLayout()
        CType(Me.dgvPromociones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPromociones.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxPromocion
        '
        Me.gbxPromocion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxPromocion.Controls.Add(Me.spcDias)
        Me.gbxPromocion.Controls.Add(Me.spcBcoPlanDetall)
        Me.gbxPromocion.Controls.Add(Me.gbxDescuentos)
        Me.gbxPromocion.Controls.Add(Me.dtpHasta)
        Me.gbxPromocion.Controls.Add(Me.dtpDesde)
        Me.gbxPromocion.Controls.Add(Me.txtNombre)
        Me.gbxPromocion.Controls.Add(Me.Label4)
        Me.gbxPromocion.Controls.Add(Me.Label5)
        Me.gbxPromocion.Controls.Add(Me.Label3)
        Me.gbxPromocion.Controls.Add(Me.lblInfoNombre)
        Me.gbxPromocion.Controls.Add(Me.Label1)
        Me.gbxPromocion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxPromocion.Location = New System.Drawing.Point(4, 28)
        Me.gbxPromocion.Margin = New System.Windows.Forms.Padding(0)
        Me.gbxPromocion.Name = "gbxPromocion"
        Me.gbxPromocion.Size = New System.Drawing.Size(652, 348)
        Me.gbxPromocion.TabIndex = 1
        Me.gbxPromocion.TabStop = False
        Me.gbxPromocion.Text = "Promoción"
        '
        'spcDias
        '
        Me.spcDias.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcDias.IsSplitterFixed = True
        Me.spcDias.Location = New System.Drawing.Point(74, 81)
        Me.spcDias.Name = "spcDias"
        '
        'spcDias.Panel1
        '
        Me.spcDias.Panel1.Controls.Add(Me.spcDiasIzq)
        '
        'spcDias.Panel2
        '
        Me.spcDias.Panel2.Controls.Add(Me.dpcDiasDcha)
        Me.spcDias.Size = New System.Drawing.Size(565, 41)
        Me.spcDias.SplitterDistance = 268
        Me.spcDias.TabIndex = 8
        '
        'spcDiasIzq
        '
        Me.spcDiasIzq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcDiasIzq.IsSplitterFixed = True
        Me.spcDiasIzq.Location = New System.Drawing.Point(0, 0)
        Me.spcDiasIzq.Name = "spcDiasIzq"
        '
        'spcDiasIzq.Panel1
        '
        Me.spcDiasIzq.Panel1.Controls.Add(Me.chkViernes)
        Me.spcDiasIzq.Panel1.Controls.Add(Me.chkLunes)
        '
        'spcDiasIzq.Panel2
        '
        Me.spcDiasIzq.Panel2.Controls.Add(Me.chkSabado)
        Me.spcDiasIzq.Panel2.Controls.Add(Me.chkMartes)
        Me.spcDiasIzq.Size = New System.Drawing.Size(268, 41)
        Me.spcDiasIzq.SplitterDistance = 126
        Me.spcDiasIzq.TabIndex = 0
        '
        'chkViernes
        '
        Me.chkViernes.AutoSize = True
        Me.chkViernes.ForeColor = System.Drawing.Color.White
        Me.chkViernes.Location = New System.Drawing.Point(3, 24)
        Me.chkViernes.Name = "chkViernes"
        Me.chkViernes.Size = New System.Drawing.Size(69, 17)
        Me.chkViernes.TabIndex = 11
        Me.chkViernes.Text = "Viernes"
        Me.chkViernes.UseVisualStyleBackColor = True
        '
        'chkLunes
        '
        Me.chkLunes.AutoSize = True
        Me.chkLunes.ForeColor = System.Drawing.Color.White
        Me.chkLunes.Location = New System.Drawing.Point(3, 1)
        Me.chkLunes.Name = "chkLunes"
        Me.chkLunes.Size = New System.Drawing.Size(59, 17)
        Me.chkLunes.TabIndex = 7
        Me.chkLunes.Text = "Lunes"
        Me.chkLunes.UseVisualStyleBackColor = True
        '
        'chkSabado
        '
        Me.chkSabado.AutoSize = True
        Me.chkSabado.ForeColor = System.Drawing.Color.White
        Me.chkSabado.Location = New System.Drawing.Point(4, 24)
        Me.chkSabado.Name = "chkSabado"
        Me.chkSabado.Size = New System.Drawing.Size(69, 17)
        Me.chkSabado.TabIndex = 12
        Me.chkSabado.Text = "Sábado"
        Me.chkSabado.UseVisualStyleBackColor = True
        '
        'chkMartes
        '
        Me.chkMartes.AutoSize = True
        Me.chkMartes.ForeColor = System.Drawing.Color.White
        Me.chkMartes.Location = New System.Drawing.Point(4, 2)
        Me.chkMartes.Name = "chkMartes"
        Me.chkMartes.Size = New System.Drawing.Size(64, 17)
        Me.chkMartes.TabIndex = 8
        Me.chkMartes.Text = "Martes"
        Me.chkMartes.UseVisualStyleBackColor = True
        '
        'dpcDiasDcha
        '
        Me.dpcDiasDcha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dpcDiasDcha.IsSplitterFixed = True
        Me.dpcDiasDcha.Location = New System.Drawing.Point(3, 0)
        Me.dpcDiasDcha.Name = "dpcDiasDcha"
        '
        'dpcDiasDcha.Panel1
        '
        Me.dpcDiasDcha.Panel1.Controls.Add(Me.chkDomingo)
        Me.dpcDiasDcha.Panel1.Controls.Add(Me.chkMiercoles)
        '
        'dpcDiasDcha.Panel2
        '
        Me.dpcDiasDcha.Panel2.Controls.Add(Me.chkJueves)
        Me.dpcDiasDcha.Size = New System.Drawing.Size(288, 41)
        Me.dpcDiasDcha.SplitterDistance = 147
        Me.dpcDiasDcha.TabIndex = 1
        '
        'chkDomingo
        '
        Me.chkDomingo.AutoSize = True
        Me.chkDomingo.ForeColor = System.Drawing.Color.White
        Me.chkDomingo.Location = New System.Drawing.Point(3, 24)
        Me.chkDomingo.Name = "chkDomingo"
        Me.chkDomingo.Size = New System.Drawing.Size(77, 17)
        Me.chkDomingo.TabIndex = 13
        Me.chkDomingo.Text = "Domingo"
        Me.chkDomingo.UseVisualStyleBackColor = True
        '
        'chkMiercoles
        '
        Me.chkMiercoles.AutoSize = True
        Me.chkMiercoles.ForeColor = System.Drawing.Color.White
        Me.chkMiercoles.Location = New System.Drawing.Point(3, 1)
        Me.chkMiercoles.Name = "chkMiercoles"
        Me.chkMiercoles.Size = New System.Drawing.Size(79, 17)
        Me.chkMiercoles.TabIndex = 9
        Me.chkMiercoles.Text = "Miércoles"
        Me.chkMiercoles.UseVisualStyleBackColor = True
        '
        'chkJueves
        '
        Me.chkJueves.AutoSize = True
        Me.chkJueves.ForeColor = System.Drawing.Color.White
        Me.chkJueves.Location = New System.Drawing.Point(3, 2)
        Me.chkJueves.Name = "chkJueves"
        Me.chkJueves.Size = New System.Drawing.Size(65, 17)
        Me.chkJueves.TabIndex = 10
        Me.chkJueves.Text = "Jueves"
        Me.chkJueves.UseVisualStyleBackColor = True
        '
        'spcBcoPlanDetall
        '
        Me.spcBcoPlanDetall.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcBcoPlanDetall.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spcBcoPlanDetall.Location = New System.Drawing.Point(13, 256)
        Me.spcBcoPlanDetall.Margin = New System.Windows.Forms.Padding(0)
        Me.spcBcoPlanDetall.Name = "spcBcoPlanDetall"
        Me.spcBcoPlanDetall.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcBcoPlanDetall.Panel1
        '
        Me.spcBcoPlanDetall.Panel1.Controls.Add(Me.spcBancoPlan)
        '
        'spcBcoPlanDetall.Panel2
        '
        Me.spcBcoPlanDetall.Panel2.Controls.Add(Me.txtDetalle)
        Me.spcBcoPlanDetall.Panel2.Controls.Add(Me.Label7)
        Me.spcBcoPlanDetall.Size = New System.Drawing.Size(626, 89)
        Me.spcBcoPlanDetall.SplitterDistance = 53
        Me.spcBcoPlanDetall.TabIndex = 7
        '
        'spcBancoPlan
        '
        Me.spcBancoPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcBancoPlan.Location = New System.Drawing.Point(0, 0)
        Me.spcBancoPlan.Name = "spcBancoPlan"
        '
        'spcBancoPlan.Panel1
        '
        Me.spcBancoPlan.Panel1.Controls.Add(Me.Label2)
        Me.spcBancoPlan.Panel1.Controls.Add(Me.dgvBancos)
        '
        'spcBancoPlan.Panel2
        '
        Me.spcBancoPlan.Panel2.Controls.Add(Me.spcPlanSuc)
        Me.spcBancoPlan.Size = New System.Drawing.Size(626, 53)
        Me.spcBancoPlan.SplitterDistance = 210
        Me.spcBancoPlan.SplitterWidth = 8
        Me.spcBancoPlan.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(-5, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 31)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Entidades Emisoras:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgvBancos
        '
        Me.dgvBancos.AllowUserToAddRows = False
        Me.dgvBancos.AllowUserToDeleteRows = False
        Me.dgvBancos.AllowUserToResizeRows = False
        Me.dgvBancos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBancos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvBancos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvBancos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBancos.ColumnHeadersVisible = False
        Me.dgvBancos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBancoCheck, Me.colBancoNombre})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBancos.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBancos.Location = New System.Drawing.Point(62, 3)
        Me.dgvBancos.MultiSelect = False
        Me.dgvBancos.Name = "dgvBancos"
        Me.dgvBancos.ReadOnly = True
        Me.dgvBancos.RowHeadersVisible = False
        Me.dgvBancos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBancos.Size = New System.Drawing.Size(145, 47)
        Me.dgvBancos.TabIndex = 15
        '
        'colBancoCheck
        '
        Me.colBancoCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colBancoCheck.DataPropertyName = "v_seleccionado"
        Me.colBancoCheck.HeaderText = ""
        Me.colBancoCheck.Name = "colBancoCheck"
        Me.colBancoCheck.ReadOnly = True
        Me.colBancoCheck.Width = 20
        '
        'colBancoNombre
        '
        Me.colBancoNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colBancoNombre.DataPropertyName = "v_banco"
        Me.colBancoNombre.HeaderText = "Plan"
        Me.colBancoNombre.Name = "colBancoNombre"
        Me.colBancoNombre.ReadOnly = True
        '
        'spcPlanSuc
        '
        Me.spcPlanSuc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcPlanSuc.Location = New System.Drawing.Point(0, 0)
        Me.spcPlanSuc.Name = "spcPlanSuc"
        '
        'spcPlanSuc.Panel1
        '
        Me.spcPlanSuc.Panel1.Controls.Add(Me.dgvPlanes)
        Me.spcPlanSuc.Panel1.Controls.Add(Me.Label8)
        '
        'spcPlanSuc.Panel2
        '
        Me.spcPlanSuc.Panel2.Controls.Add(Me.dgvComercios)
        Me.spcPlanSuc.Panel2.Controls.Add(Me.Label16)
        Me.spcPlanSuc.Size = New System.Drawing.Size(408, 53)
        Me.spcPlanSuc.SplitterDistance = 199
        Me.spcPlanSuc.SplitterWidth = 8
        Me.spcPlanSuc.TabIndex = 0
        '
        'dgvPlanes
        '
        Me.dgvPlanes.AllowUserToAddRows = False
        Me.dgvPlanes.AllowUserToDeleteRows = False
        Me.dgvPlanes.AllowUserToResizeRows = False
        Me.dgvPlanes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPlanes.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvPlanes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPlanes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlanes.ColumnHeadersVisible = False
        Me.dgvPlanes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPlanCheck, Me.colPlanNombre, Me.colPlanSinPercepcion, Me.colPlanPredeterminada})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPlanes.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPlanes.Location = New System.Drawing.Point(50, 3)
        Me.dgvPlanes.MultiSelect = False
        Me.dgvPlanes.Name = "dgvPlanes"
        Me.dgvPlanes.ReadOnly = True
        Me.dgvPlanes.RowHeadersVisible = False
        Me.dgvPlanes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPlanes.Size = New System.Drawing.Size(146, 47)
        Me.dgvPlanes.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.dgvPlanes, "Sin Interés")
        '
        'colPlanCheck
        '
        Me.colPlanCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colPlanCheck.DataPropertyName = "v_seleccionado"
        Me.colPlanCheck.HeaderText = ""
        Me.colPlanCheck.Name = "colPlanCheck"
        Me.colPlanCheck.ReadOnly = True
        Me.colPlanCheck.Width = 20
        '
        'colPlanNombre
        '
        Me.colPlanNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colPlanNombre.DataPropertyName = "plan"
        Me.colPlanNombre.HeaderText = "Plan"
        Me.colPlanNombre.Name = "colPlanNombre"
        Me.colPlanNombre.ReadOnly = True
        '
        'colPlanSinPercepcion
        '
        Me.colPlanSinPercepcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colPlanSinPercepcion.DataPropertyName = "v_sin_percepcion"
        Me.colPlanSinPercepcion.HeaderText = "Sin Interés"
        Me.colPlanSinPercepcion.Name = "colPlanSinPercepcion"
        Me.colPlanSinPercepcion.ReadOnly = True
        Me.colPlanSinPercepcion.ToolTipText = "Sin Interés"
        Me.colPlanSinPercepcion.Width = 20
        '
        'colPlanPredeterminada
        '
        Me.colPlanPredeterminada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colPlanPredeterminada.HeaderText = ""
        Me.colPlanPredeterminada.Name = "colPlanPredeterminada"
        Me.colPlanPredeterminada.ReadOnly = True
        Me.colPlanPredeterminada.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPlanPredeterminada.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colPlanPredeterminada.ToolTipText = "Promoción Predeterminada para este plan"
        Me.colPlanPredeterminada.Visible = False
        Me.colPlanPredeterminada.Width = 25
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(0, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Planes:"
        '
        'dgvComercios
        '
        Me.dgvComercios.AllowUserToAddRows = False
        Me.dgvComercios.AllowUserToDeleteRows = False
        Me.dgvComercios.AllowUserToResizeRows = False
        Me.dgvComercios.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvComercios.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvComercios.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvComercios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComercios.ColumnHeadersVisible = False
        Me.dgvComercios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colComCheck, Me.colComNro})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvComercios.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvComercios.Location = New System.Drawing.Point(69, 3)
        Me.dgvComercios.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvComercios.MultiSelect = False
        Me.dgvComercios.Name = "dgvComercios"
        Me.dgvComercios.ReadOnly = True
        Me.dgvComercios.RowHeadersVisible = False
        Me.dgvComercios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvComercios.Size = New System.Drawing.Size(117, 47)
        Me.dgvComercios.TabIndex = 16
        '
        'colComCheck
        '
        Me.colComCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colComCheck.DataPropertyName = "v_seleccionado"
        Me.colComCheck.HeaderText = ""
        Me.colComCheck.Name = "colComCheck"
        Me.colComCheck.ReadOnly = True
        Me.colComCheck.Width = 20
        '
        'colComNro
        '
        Me.colComNro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colComNro.DataPropertyName = "nro_comercio"
        Me.colComNro.HeaderText = "Nro Comercio"
        Me.colComNro.Name = "colComNro"
        Me.colComNro.ReadOnly = True
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(1, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 31)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Nro Comercio:"
        '
        'txtDetalle
        '
        Me.txtDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetalle.Location = New System.Drawing.Point(61, 4)
        Me.txtDetalle.Margin = New System.Windows.Forms.Padding(0)
        Me.txtDetalle.Multiline = True
        Me.txtDetalle.Name = "txtDetalle"
        Me.txtDetalle.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetalle.Size = New System.Drawing.Size(565, 33)
        Me.txtDetalle.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(6, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Detalle:"
        '
        'gbxDescuentos
        '
        Me.gbxDescuentos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDescuentos.Controls.Add(Me.lblPercepciones)
        Me.gbxDescuentos.Controls.Add(Me.Label18)
        Me.gbxDescuentos.Controls.Add(Me.spcDescuentos)
        Me.gbxDescuentos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbxDescuentos.ForeColor = System.Drawing.Color.White
        Me.gbxDescuentos.Location = New System.Drawing.Point(13, 127)
        Me.gbxDescuentos.Name = "gbxDescuentos"
        Me.gbxDescuentos.Size = New System.Drawing.Size(626, 118)
        Me.gbxDescuentos.TabIndex = 14
        Me.gbxDescuentos.TabStop = False
        Me.gbxDescuentos.Text = "Descuentos"
        '
        'lblPercepciones
        '
        Me.lblPercepciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPercepciones.AutoEllipsis = True
        Me.lblPercepciones.Location = New System.Drawing.Point(217, 73)
        Me.lblPercepciones.Name = "lblPercepciones"
        Me.lblPercepciones.Size = New System.Drawing.Size(368, 31)
        Me.lblPercepciones.TabIndex = 166
        Me.lblPercepciones.Text = "(Buscar percepciones)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 73)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(203, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Percepciones que no se aplicarán:"
        '
        'spcDescuentos
        '
        Me.spcDescuentos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcDescuentos.IsSplitterFixed = True
        Me.spcDescuentos.Location = New System.Drawing.Point(3, 17)
        Me.spcDescuentos.Name = "spcDescuentos"
        '
        'spcDescuentos.Panel1
        '
        Me.spcDescuentos.Panel1.Controls.Add(Me.chkSinInteres)
        Me.spcDescuentos.Panel1.Controls.Add(Me.txtPorcentajeTarjeta)
        Me.spcDescuentos.Panel1.Controls.Add(Me.Label10)
        Me.spcDescuentos.Panel1.Controls.Add(Me.Label13)
        Me.spcDescuentos.Panel1.Controls.Add(Me.Label9)
        Me.spcDescuentos.Panel1.Controls.Add(Me.lblPorcentajeTotal)
        '
        'spcDescuentos.Panel2
        '
        Me.spcDescuentos.Panel2.Controls.Add(Me.spcDescuentosDcha)
        Me.spcDescuentos.Size = New System.Drawing.Size(620, 98)
        Me.spcDescuentos.SplitterDistance = 207
        Me.spcDescuentos.TabIndex = 0
        '
        'chkSinInteres
        '
        Me.chkSinInteres.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSinInteres.AutoSize = True
        Me.chkSinInteres.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSinInteres.Location = New System.Drawing.Point(12, 78)
        Me.chkSinInteres.Name = "chkSinInteres"
        Me.chkSinInteres.Size = New System.Drawing.Size(98, 17)
        Me.chkSinInteres.TabIndex = 5
        Me.chkSinInteres.Text = "Sin Interés"
        Me.chkSinInteres.UseVisualStyleBackColor = True
        '
        'txtPorcentajeTarjeta
        '
        Me.txtPorcentajeTarjeta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorcentajeTarjeta.Location = New System.Drawing.Point(71, 3)
        Me.txtPorcentajeTarjeta.Name = "txtPorcentajeTarjeta"
        Me.txtPorcentajeTarjeta.Size = New System.Drawing.Size(114, 21)
        Me.txtPorcentajeTarjeta.TabIndex = 1
        Me.txtPorcentajeTarjeta.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(9, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Tarjeta:"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(189, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(22, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Total:"
        '
        'lblPorcentajeTotal
        '
        Me.lblPorcentajeTotal.AutoSize = True
        Me.lblPorcentajeTotal.ForeColor = System.Drawing.Color.White
        Me.lblPorcentajeTotal.Location = New System.Drawing.Point(63, 31)
        Me.lblPorcentajeTotal.Name = "lblPorcentajeTotal"
        Me.lblPorcentajeTotal.Size = New System.Drawing.Size(33, 13)
        Me.lblPorcentajeTotal.TabIndex = 4
        Me.lblPorcentajeTotal.Text = "20%"
        '
        'spcDescuentosDcha
        '
        Me.spcDescuentosDcha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcDescuentosDcha.IsSplitterFixed = True
        Me.spcDescuentosDcha.Location = New System.Drawing.Point(0, 0)
        Me.spcDescuentosDcha.Name = "spcDescuentosDcha"
        '
        'spcDescuentosDcha.Panel1
        '
        Me.spcDescuentosDcha.Panel1.Controls.Add(Me.txtTopeCliente)
        Me.spcDescuentosDcha.Panel1.Controls.Add(Me.txtPorcentajeBanco)
        Me.spcDescuentosDcha.Panel1.Controls.Add(Me.Label11)
        Me.spcDescuentosDcha.Panel1.Controls.Add(Me.Label15)
        Me.spcDescuentosDcha.Panel1.Controls.Add(Me.Label6)
        '
        'spcDescuentosDcha.Panel2
        '
        Me.spcDescuentosDcha.Panel2.Controls.Add(Me.txtTopeComercio)
        Me.spcDescuentosDcha.Panel2.Controls.Add(Me.btnBuscarPercepciones)
        Me.spcDescuentosDcha.Panel2.Controls.Add(Me.Label14)
        Me.spcDescuentosDcha.Panel2.Controls.Add(Me.txtPorcentajeComercio)
        Me.spcDescuentosDcha.Panel2.Controls.Add(Me.Label12)
        Me.spcDescuentosDcha.Panel2.Controls.Add(Me.Label17)
        Me.spcDescuentosDcha.Size = New System.Drawing.Size(409, 98)
        Me.spcDescuentosDcha.SplitterDistance = 189
        Me.spcDescuentosDcha.TabIndex = 0
        '
        'txtTopeCliente
        '
        Me.txtTopeCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTopeCliente.Location = New System.Drawing.Point(61, 28)
        Me.txtTopeCliente.Name = "txtTopeCliente"
        Me.txtTopeCliente.Size = New System.Drawing.Size(124, 21)
        Me.txtTopeCliente.TabIndex = 2
        Me.txtTopeCliente.Text = "0"
        '
        'txtPorcentajeBanco
        '
        Me.txtPorcentajeBanco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorcentajeBanco.Location = New System.Drawing.Point(61, 3)
        Me.txtPorcentajeBanco.Name = "txtPorcentajeBanco"
        Me.txtPorcentajeBanco.Size = New System.Drawing.Size(110, 21)
        Me.txtPorcentajeBanco.TabIndex = 0
        Me.txtPorcentajeBanco.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(13, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Banco:"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(171, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "%"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(-2, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 34)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Tope Cliente: $"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtTopeComercio
        '
        Me.txtTopeComercio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTopeComercio.Location = New System.Drawing.Point(75, 29)
        Me.txtTopeComercio.Name = "txtTopeComercio"
        Me.txtTopeComercio.Size = New System.Drawing.Size(136, 21)
        Me.txtTopeComercio.TabIndex = 2
        Me.txtTopeComercio.Text = "0"
        '
        'btnBuscarPercepciones
        '
        Me.btnBuscarPercepciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscarPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarPercepciones.ForeColor = System.Drawing.Color.Black
        Me.btnBuscarPercepciones.Image = My.Resources.Resources.buscar
        Me.btnBuscarPercepciones.Location = New System.Drawing.Point(183, 56)
        Me.btnBuscarPercepciones.Name = "btnBuscarPercepciones"
        Me.btnBuscarPercepciones.Size = New System.Drawing.Size(28, 24)
        Me.btnBuscarPercepciones.TabIndex = 165
        Me.btnBuscarPercepciones.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(197, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "%"
        '
        'txtPorcentajeComercio
        '
        Me.txtPorcentajeComercio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorcentajeComercio.Location = New System.Drawing.Point(75, 3)
        Me.txtPorcentajeComercio.Name = "txtPorcentajeComercio"
        Me.txtPorcentajeComercio.Size = New System.Drawing.Size(122, 21)
        Me.txtPorcentajeComercio.TabIndex = 0
        Me.txtPorcentajeComercio.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(9, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Comercio:"
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(-2, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 34)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Tope Comercio: $"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dtpHasta
        '
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(256, 53)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(109, 21)
        Me.dtpHasta.TabIndex = 5
        '
        'dtpDesde
        '
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(74, 53)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(109, 21)
        Me.dtpDesde.TabIndex = 3
        '
        'txtNombre
        '
        Me.txtNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombre.Location = New System.Drawing.Point(74, 25)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(565, 21)
        Me.txtNombre.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(206, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Hasta:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(31, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Días:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(20, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Desde:"
        '
        'lblInfoNombre
        '
        Me.lblInfoNombre.AutoSize = True
        Me.lblInfoNombre.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoNombre.ForeColor = System.Drawing.Color.White
        Me.lblInfoNombre.Location = New System.Drawing.Point(72, 10)
        Me.lblInfoNombre.Name = "lblInfoNombre"
        Me.lblInfoNombre.Size = New System.Drawing.Size(406, 12)
        Me.lblInfoNombre.TabIndex = 0
        Me.lblInfoNombre.Text = "Este dato se mostrará al momento de elegir el plan al cargar un cupón "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(18, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre:"
        '
        'tsPromociones
        '
        Me.tsPromociones.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsPromociones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnModificar, Me.btnGuardar, Me.btnCancelar})
        Me.tsPromociones.Location = New System.Drawing.Point(0, 0)
        Me.tsPromociones.Name = "tsPromociones"
        Me.tsPromociones.Size = New System.Drawing.Size(659, 25)
        Me.tsPromociones.TabIndex = 0
        Me.tsPromociones.Text = "ToolStrip1"
        '
        'btnNuevo
        '
        Me.btnNuevo.ForeColor = System.Drawing.Color.Black
        Me.btnNuevo.Image = My.Resources.Resources.add
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 22)
        Me.btnNuevo.Text = "&Nuevo"
        '
        'btnModificar
        '
        Me.btnModificar.ForeColor = System.Drawing.Color.Black
        Me.btnModificar.Image = My.Resources.Resources.page_edit
        Me.btnModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(78, 22)
        Me.btnModificar.Text = "&Modificar"
        '
        'btnGuardar
        '
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.ForeColor = System.Drawing.Color.Black
        Me.btnGuardar.Image = My.Resources.Resources.disk
        Me.btnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardar.Text = "&Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Enabled = False
        Me.btnCancelar.ForeColor = System.Drawing.Color.Black
        Me.btnCancelar.Image = My.Resources.Resources.cross
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(73, 22)
        Me.btnCancelar.Text = "&Cancelar"
        '
        'spcTodo
        '
        Me.spcTodo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcTodo.Location = New System.Drawing.Point(13, 7)
        Me.spcTodo.Name = "spcTodo"
        Me.spcTodo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcTodo.Panel1
        '
        Me.spcTodo.Panel1.Controls.Add(Me.cbxVigentes)
        Me.spcTodo.Panel1.Controls.Add(Me.dgvPromociones)
        '
        'spcTodo.Panel2
        '
        Me.spcTodo.Panel2.Controls.Add(Me.tsPromociones)
        Me.spcTodo.Panel2.Controls.Add(Me.gbxPromocion)
        Me.spcTodo.Size = New System.Drawing.Size(659, 550)
        Me.spcTodo.SplitterDistance = 149
        Me.spcTodo.SplitterWidth = 8
        Me.spcTodo.TabIndex = 164
        '
        'cbxVigentes
        '
        Me.cbxVigentes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxVigentes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxVigentes.FormattingEnabled = True
        Me.cbxVigentes.Location = New System.Drawing.Point(502, 3)
        Me.cbxVigentes.Name = "cbxVigentes"
        Me.cbxVigentes.Size = New System.Drawing.Size(154, 21)
        Me.cbxVigentes.TabIndex = 1
        '
        'dgvPromociones
        '
        Me.dgvPromociones.AllowUserToAddRows = False
        Me.dgvPromociones.AllowUserToDeleteRows = False
        Me.dgvPromociones.AllowUserToResizeRows = False
        Me.dgvPromociones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPromociones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPromociones.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvPromociones.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPromociones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPromociones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCombinaciones, Me.colNombre, Me.colBanco, Me.colDesde, Me.colHasta, Me.colDias, Me.colTope, Me.colSinInteres, Me.colDetalle})
        Me.dgvPromociones.ContextMenuStrip = Me.cmsPromociones
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPromociones.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPromociones.Location = New System.Drawing.Point(4, 29)
        Me.dgvPromociones.MultiSelect = False
        Me.dgvPromociones.Name = "dgvPromociones"
        Me.dgvPromociones.ReadOnly = True
        Me.dgvPromociones.RowHeadersVisible = False
        Me.dgvPromociones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPromociones.Size = New System.Drawing.Size(652, 117)
        Me.dgvPromociones.TabIndex = 0
        '
        'cmsPromociones
        '
        Me.cmsPromociones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCopiar, Me.btnPegar, Me.tsSeparadorCombinaciones, Me.btnVerCombinaciones, Me.btnAdministrarCombinaciones})
        Me.cmsPromociones.Name = "cmsPromociones"
        Me.cmsPromociones.Size = New System.Drawing.Size(223, 98)
        '
        'btnCopiar
        '
        Me.btnCopiar.Image = CType(resources.GetObject("btnCopiar.Image"), System.Drawing.Image)
        Me.btnCopiar.Name = "btnCopiar"
        Me.btnCopiar.Size = New System.Drawing.Size(222, 22)
        Me.btnCopiar.Text = "Copiar"
        '
        'btnPegar
        '
        Me.btnPegar.Image = CType(resources.GetObject("btnPegar.Image"), System.Drawing.Image)
        Me.btnPegar.Name = "btnPegar"
        Me.btnPegar.Size = New System.Drawing.Size(222, 22)
        Me.btnPegar.Text = "Pegar"
        '
        'tsSeparadorCombinaciones
        '
        Me.tsSeparadorCombinaciones.Name = "tsSeparadorCombinaciones"
        Me.tsSeparadorCombinaciones.Size = New System.Drawing.Size(219, 6)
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
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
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
        'colNombre
        '
        Me.colNombre.DataPropertyName = "nombre"
        Me.colNombre.HeaderText = "Nombre"
        Me.colNombre.Name = "colNombre"
        Me.colNombre.ReadOnly = True
        Me.colNombre.Width = 77
        '
        'colBanco
        '
        Me.colBanco.DataPropertyName = "v_bancos"
        Me.colBanco.HeaderText = "Banco"
        Me.colBanco.Name = "colBanco"
        Me.colBanco.ReadOnly = True
        Me.colBanco.Width = 67
        '
        'colDesde
        '
        Me.colDesde.DataPropertyName = "desde"
        Me.colDesde.HeaderText = "Desde"
        Me.colDesde.Name = "colDesde"
        Me.colDesde.ReadOnly = True
        Me.colDesde.Width = 68
        '
        'colHasta
        '
        Me.colHasta.DataPropertyName = "hasta"
        Me.colHasta.HeaderText = "Hasta"
        Me.colHasta.Name = "colHasta"
        Me.colHasta.ReadOnly = True
        Me.colHasta.Width = 64
        '
        'colDias
        '
        Me.colDias.DataPropertyName = "dias"
        Me.colDias.HeaderText = "Días"
        Me.colDias.Name = "colDias"
        Me.colDias.ReadOnly = True
        Me.colDias.Width = 57
        '
        'colTope
        '
        Me.colTope.DataPropertyName = "tope"
        Me.colTope.HeaderText = "Tope"
        Me.colTope.Name = "colTope"
        Me.colTope.ReadOnly = True
        Me.colTope.Width = 59
        '
        'colSinInteres
        '
        Me.colSinInteres.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colSinInteres.DataPropertyName = "vAdicSinInteres"
        Me.colSinInteres.HeaderText = "Sin Interés"
        Me.colSinInteres.Name = "colSinInteres"
        Me.colSinInteres.ReadOnly = True
        Me.colSinInteres.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSinInteres.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSinInteres.Width = 95
        '
        'colDetalle
        '
        Me.colDetalle.DataPropertyName = "detalle"
        Me.colDetalle.HeaderText = "Detalle"
        Me.colDetalle.Name = "colDetalle"
        Me.colDetalle.ReadOnly = True
        Me.colDetalle.Width = 72
        '
        'FrmTarjetaPromocion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(684, 561)
        Me.Controls.Add(Me.spcTodo)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmTarjetaPromocion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Promociones"
        Me.gbxPromocion.ResumeLayout(False)
        Me.gbxPromocion.PerformLayout()
        Me.spcDias.Panel1.ResumeLayout(False)
        Me.spcDias.Panel2.ResumeLayout(False)
        CType(Me.spcDias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDias.ResumeLayout(False)
        Me.spcDiasIzq.Panel1.ResumeLayout(False)
        Me.spcDiasIzq.Panel1.PerformLayout()
        Me.spcDiasIzq.Panel2.ResumeLayout(False)
        Me.spcDiasIzq.Panel2.PerformLayout()
        CType(Me.spcDiasIzq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDiasIzq.ResumeLayout(False)
        Me.dpcDiasDcha.Panel1.ResumeLayout(False)
        Me.dpcDiasDcha.Panel1.PerformLayout()
        Me.dpcDiasDcha.Panel2.ResumeLayout(False)
        Me.dpcDiasDcha.Panel2.PerformLayout()
        CType(Me.dpcDiasDcha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dpcDiasDcha.ResumeLayout(False)
        Me.spcBcoPlanDetall.Panel1.ResumeLayout(False)
        Me.spcBcoPlanDetall.Panel2.ResumeLayout(False)
        Me.spcBcoPlanDetall.Panel2.PerformLayout()
        CType(Me.spcBcoPlanDetall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcBcoPlanDetall.ResumeLayout(False)
        Me.spcBancoPlan.Panel1.ResumeLayout(False)
        Me.spcBancoPlan.Panel2.ResumeLayout(False)
        CType(Me.spcBancoPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcBancoPlan.ResumeLayout(False)
        CType(Me.dgvBancos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcPlanSuc.Panel1.ResumeLayout(False)
        Me.spcPlanSuc.Panel1.PerformLayout()
        Me.spcPlanSuc.Panel2.ResumeLayout(False)
        CType(Me.spcPlanSuc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcPlanSuc.ResumeLayout(False)
        CType(Me.dgvPlanes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvComercios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDescuentos.ResumeLayout(False)
        Me.gbxDescuentos.PerformLayout()
        Me.spcDescuentos.Panel1.ResumeLayout(False)
        Me.spcDescuentos.Panel1.PerformLayout()
        Me.spcDescuentos.Panel2.ResumeLayout(False)
        CType(Me.spcDescuentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDescuentos.ResumeLayout(False)
        Me.spcDescuentosDcha.Panel1.ResumeLayout(False)
        Me.spcDescuentosDcha.Panel1.PerformLayout()
        Me.spcDescuentosDcha.Panel2.ResumeLayout(False)
        Me.spcDescuentosDcha.Panel2.PerformLayout()
        CType(Me.spcDescuentosDcha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDescuentosDcha.ResumeLayout(False)
        Me.tsPromociones.ResumeLayout(False)
        Me.tsPromociones.PerformLayout()
        Me.spcTodo.Panel1.ResumeLayout(False)
        Me.spcTodo.Panel2.ResumeLayout(False)
        Me.spcTodo.Panel2.PerformLayout()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.ResumeLayout(False)
        CType(Me.dgvPromociones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPromociones.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxPromocion As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tsPromociones As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents spcTodo As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvPromociones As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbxDescuentos As System.Windows.Forms.GroupBox
    Friend WithEvents spcBcoPlanDetall As System.Windows.Forms.SplitContainer
    Friend WithEvents spcBancoPlan As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvBancos As System.Windows.Forms.DataGridView
    Friend WithEvents txtDetalle As System.Windows.Forms.TextBox
    Friend WithEvents colBancoCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colBancoNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spcDias As System.Windows.Forms.SplitContainer
    Friend WithEvents spcDiasIzq As System.Windows.Forms.SplitContainer
    Friend WithEvents chkViernes As System.Windows.Forms.CheckBox
    Friend WithEvents chkLunes As System.Windows.Forms.CheckBox
    Friend WithEvents chkSabado As System.Windows.Forms.CheckBox
    Friend WithEvents chkMartes As System.Windows.Forms.CheckBox
    Friend WithEvents dpcDiasDcha As System.Windows.Forms.SplitContainer
    Friend WithEvents chkDomingo As System.Windows.Forms.CheckBox
    Friend WithEvents chkMiercoles As System.Windows.Forms.CheckBox
    Friend WithEvents chkJueves As System.Windows.Forms.CheckBox
    Friend WithEvents spcDescuentos As System.Windows.Forms.SplitContainer
    Friend WithEvents txtPorcentajeTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblPorcentajeTotal As System.Windows.Forms.Label
    Friend WithEvents spcDescuentosDcha As System.Windows.Forms.SplitContainer
    Friend WithEvents txtTopeCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtPorcentajeBanco As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentajeComercio As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents dgvComercios As System.Windows.Forms.DataGridView
    Friend WithEvents spcPlanSuc As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvPlanes As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTopeComercio As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmsPromociones As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPegar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnBuscarPercepciones As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents colComCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colComNro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblPercepciones As System.Windows.Forms.Label
    Friend WithEvents chkSinInteres As System.Windows.Forms.CheckBox
    Friend WithEvents cbxVigentes As System.Windows.Forms.ComboBox
    Friend WithEvents colPlanCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colPlanNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlanSinPercepcion As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colPlanPredeterminada As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents lblInfoNombre As System.Windows.Forms.Label
    Friend WithEvents tsSeparadorCombinaciones As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnVerCombinaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAdministrarCombinaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colCombinaciones As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBanco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTope As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSinInteres As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colDetalle As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
