<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTarjetaComercio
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTarjetaComercio))
        Me.gbxComercio = New System.Windows.Forms.GroupBox()
        Me.cbxBancoSucCta = New System.Windows.Forms.ComboBox()
        Me.dgvPosnets = New System.Windows.Forms.DataGridView()
        Me.colPosnetCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colPosnetDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblPosnets = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNroComercio = New System.Windows.Forms.TextBox()
        Me.dgvComercios = New System.Windows.Forms.DataGridView()
        Me.tsComercio = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnModificar = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.colNroComercio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPosnets = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBancoSucCta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxComercio.SuspendLayout()
        CType(Me.dgvPosnets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvComercios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsComercio.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxComercio
        '
        Me.gbxComercio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxComercio.Controls.Add(Me.cbxBancoSucCta)
        Me.gbxComercio.Controls.Add(Me.dgvPosnets)
        Me.gbxComercio.Controls.Add(Me.lblPosnets)
        Me.gbxComercio.Controls.Add(Me.Label3)
        Me.gbxComercio.Controls.Add(Me.Label1)
        Me.gbxComercio.Controls.Add(Me.txtNroComercio)
        Me.gbxComercio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxComercio.Location = New System.Drawing.Point(12, 225)
        Me.gbxComercio.Name = "gbxComercio"
        Me.gbxComercio.Size = New System.Drawing.Size(481, 146)
        Me.gbxComercio.TabIndex = 0
        Me.gbxComercio.TabStop = False
        Me.gbxComercio.Text = "Comercio"
        '
        'cbxBancoSucCta
        '
        Me.cbxBancoSucCta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBancoSucCta.FormattingEnabled = True
        Me.cbxBancoSucCta.Location = New System.Drawing.Point(11, 78)
        Me.cbxBancoSucCta.Name = "cbxBancoSucCta"
        Me.cbxBancoSucCta.Size = New System.Drawing.Size(212, 21)
        Me.cbxBancoSucCta.TabIndex = 17
        '
        'dgvPosnets
        '
        Me.dgvPosnets.AllowUserToAddRows = False
        Me.dgvPosnets.AllowUserToDeleteRows = False
        Me.dgvPosnets.AllowUserToResizeRows = False
        Me.dgvPosnets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPosnets.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvPosnets.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPosnets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPosnets.ColumnHeadersVisible = False
        Me.dgvPosnets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPosnetCheck, Me.colPosnetDescripcion})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPosnets.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPosnets.Location = New System.Drawing.Point(234, 37)
        Me.dgvPosnets.MultiSelect = False
        Me.dgvPosnets.Name = "dgvPosnets"
        Me.dgvPosnets.ReadOnly = True
        Me.dgvPosnets.RowHeadersVisible = False
        Me.dgvPosnets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPosnets.Size = New System.Drawing.Size(235, 98)
        Me.dgvPosnets.TabIndex = 16
        '
        'colPosnetCheck
        '
        Me.colPosnetCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colPosnetCheck.DataPropertyName = "v_seleccionado"
        Me.colPosnetCheck.HeaderText = ""
        Me.colPosnetCheck.Name = "colPosnetCheck"
        Me.colPosnetCheck.ReadOnly = True
        Me.colPosnetCheck.Width = 20
        '
        'colPosnetDescripcion
        '
        Me.colPosnetDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colPosnetDescripcion.DataPropertyName = "descripcion"
        Me.colPosnetDescripcion.HeaderText = "Posnet"
        Me.colPosnetDescripcion.Name = "colPosnetDescripcion"
        Me.colPosnetDescripcion.ReadOnly = True
        '
        'lblPosnets
        '
        Me.lblPosnets.AutoSize = True
        Me.lblPosnets.ForeColor = System.Drawing.Color.White
        Me.lblPosnets.Location = New System.Drawing.Point(231, 17)
        Me.lblPosnets.Name = "lblPosnets"
        Me.lblPosnets.Size = New System.Drawing.Size(139, 13)
        Me.lblPosnets.TabIndex = 1
        Me.lblPosnets.Text = "Posnets de la sucursal:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(8, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Cuenta Bancaria:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nro Comercio:"
        '
        'txtNroComercio
        '
        Me.txtNroComercio.Location = New System.Drawing.Point(105, 20)
        Me.txtNroComercio.Name = "txtNroComercio"
        Me.txtNroComercio.Size = New System.Drawing.Size(118, 21)
        Me.txtNroComercio.TabIndex = 0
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvComercios.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvComercios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComercios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNroComercio, Me.colPosnets, Me.colBancoSucCta})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvComercios.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvComercios.Location = New System.Drawing.Point(12, 12)
        Me.dgvComercios.Name = "dgvComercios"
        Me.dgvComercios.ReadOnly = True
        Me.dgvComercios.RowHeadersVisible = False
        Me.dgvComercios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvComercios.Size = New System.Drawing.Size(481, 180)
        Me.dgvComercios.TabIndex = 1
        '
        'tsComercio
        '
        Me.tsComercio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsComercio.AutoSize = False
        Me.tsComercio.Dock = System.Windows.Forms.DockStyle.None
        Me.tsComercio.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsComercio.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnModificar, Me.btnEliminar, Me.btnGuardar, Me.btnCancelar})
        Me.tsComercio.Location = New System.Drawing.Point(12, 197)
        Me.tsComercio.Name = "tsComercio"
        Me.tsComercio.Size = New System.Drawing.Size(481, 25)
        Me.tsComercio.TabIndex = 2
        Me.tsComercio.Text = "ToolStrip1"
        '
        'btnNuevo
        '
        Me.btnNuevo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNuevo.Image = My.Resources.Resources.add
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 22)
        Me.btnNuevo.Text = "Nuevo"
        '
        'btnModificar
        '
        Me.btnModificar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnModificar.Image = My.Resources.Resources.modif
        Me.btnModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(78, 22)
        Me.btnModificar.Text = "Modificar"
        '
        'btnEliminar
        '
        Me.btnEliminar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminar.Image = My.Resources.Resources.borrar
        Me.btnEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(70, 22)
        Me.btnEliminar.Text = "Eliminar"
        '
        'btnGuardar
        '
        Me.btnGuardar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGuardar.Image = My.Resources.Resources.disk
        Me.btnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardar.Text = "Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancelar.Image = My.Resources.Resources.cross
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(73, 22)
        Me.btnCancelar.Text = "Cancelar"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'colNroComercio
        '
        Me.colNroComercio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colNroComercio.DataPropertyName = "nro_comercio"
        Me.colNroComercio.HeaderText = "Nro Comercio"
        Me.colNroComercio.MinimumWidth = 110
        Me.colNroComercio.Name = "colNroComercio"
        Me.colNroComercio.ReadOnly = True
        Me.colNroComercio.Width = 111
        '
        'colPosnets
        '
        Me.colPosnets.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colPosnets.DataPropertyName = "v_Posnets"
        Me.colPosnets.HeaderText = "Posnets"
        Me.colPosnets.Name = "colPosnets"
        Me.colPosnets.ReadOnly = True
        Me.colPosnets.Width = 76
        '
        'colBancoSucCta
        '
        Me.colBancoSucCta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colBancoSucCta.DataPropertyName = "vBancoSucursalCuenta"
        Me.colBancoSucCta.HeaderText = "Cuenta Bancaria"
        Me.colBancoSucCta.Name = "colBancoSucCta"
        Me.colBancoSucCta.ReadOnly = True
        Me.colBancoSucCta.Width = 127
        '
        'FrmTarjetaComercio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(505, 383)
        Me.Controls.Add(Me.tsComercio)
        Me.Controls.Add(Me.dgvComercios)
        Me.Controls.Add(Me.gbxComercio)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTarjetaComercio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Números de Comercio"
        Me.gbxComercio.ResumeLayout(False)
        Me.gbxComercio.PerformLayout()
        CType(Me.dgvPosnets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvComercios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsComercio.ResumeLayout(False)
        Me.tsComercio.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gbxComercio As GroupBox
    Friend WithEvents lblPosnets As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtNroComercio As TextBox
    Friend WithEvents dgvPosnets As DataGridView
    Friend WithEvents dgvComercios As DataGridView
    Friend WithEvents tsComercio As ToolStrip
    Friend WithEvents btnNuevo As ToolStripButton
    Friend WithEvents btnModificar As ToolStripButton
    Friend WithEvents btnEliminar As ToolStripButton
    Friend WithEvents btnGuardar As ToolStripButton
    Friend WithEvents btnCancelar As ToolStripButton
    Friend WithEvents colPosnetCheck As DataGridViewCheckBoxColumn
    Friend WithEvents colPosnetDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cbxBancoSucCta As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents colNroComercio As DataGridViewTextBoxColumn
    Friend WithEvents colPosnets As DataGridViewTextBoxColumn
    Friend WithEvents colBancoSucCta As DataGridViewTextBoxColumn
End Class
