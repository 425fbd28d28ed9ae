<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPosnet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPosnet))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.txtDescripcionBuscar = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.dgvPosnets = New System.Windows.Forms.DataGridView()
        Me.nro_posnet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvColBaja = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvColProvincia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvColLocalidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnModificar = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.pnlPosnet = New System.Windows.Forms.Panel()
        Me.chkBaja = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CbxLocalidad = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cbxSucursal = New System.Windows.Forms.ComboBox()
        Me.CbxProvincia = New System.Windows.Forms.ComboBox()
        Me.Cbxpais = New System.Windows.Forms.ComboBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.txtNro = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dgvPosnets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.pnlPosnet.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDescripcionBuscar, Me.btnBuscar})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(381, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'txtDescripcionBuscar
        '
        Me.txtDescripcionBuscar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtDescripcionBuscar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescripcionBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescripcionBuscar.ForeColor = System.Drawing.Color.Black
        Me.txtDescripcionBuscar.MaxLength = 50
        Me.txtDescripcionBuscar.Name = "txtDescripcionBuscar"
        Me.txtDescripcionBuscar.Size = New System.Drawing.Size(200, 25)
        '
        'btnBuscar
        '
        Me.btnBuscar.ForeColor = System.Drawing.Color.White
        Me.btnBuscar.Image = My.Resources.Resources.buscar
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(62, 22)
        Me.btnBuscar.Text = "Buscar"
        '
        'dgvPosnets
        '
        Me.dgvPosnets.AllowUserToAddRows = False
        Me.dgvPosnets.AllowUserToDeleteRows = False
        Me.dgvPosnets.AllowUserToResizeRows = False
        Me.dgvPosnets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPosnets.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.dgvPosnets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPosnets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nro_posnet, Me.Descripcion, Me.dgvColBaja, Me.dgvColSucursal, Me.dgvColProvincia, Me.dgvColLocalidad})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPosnets.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPosnets.Location = New System.Drawing.Point(0, 29)
        Me.dgvPosnets.MultiSelect = False
        Me.dgvPosnets.Name = "dgvPosnets"
        Me.dgvPosnets.ReadOnly = True
        Me.dgvPosnets.RowHeadersVisible = False
        Me.dgvPosnets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPosnets.Size = New System.Drawing.Size(381, 200)
        Me.dgvPosnets.TabIndex = 1
        '
        'nro_posnet
        '
        Me.nro_posnet.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.nro_posnet.DataPropertyName = "nro_posnet"
        Me.nro_posnet.HeaderText = "Nro. Posnet"
        Me.nro_posnet.Name = "nro_posnet"
        Me.nro_posnet.ReadOnly = True
        Me.nro_posnet.Width = 98
        '
        'Descripcion
        '
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Descripcion.DataPropertyName = "descripcion"
        Me.Descripcion.HeaderText = "Descripción"
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 98
        '
        'dgvColBaja
        '
        Me.dgvColBaja.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvColBaja.DataPropertyName = "baja"
        Me.dgvColBaja.HeaderText = "Baja"
        Me.dgvColBaja.Name = "dgvColBaja"
        Me.dgvColBaja.ReadOnly = True
        Me.dgvColBaja.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvColBaja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvColBaja.Width = 58
        '
        'dgvColSucursal
        '
        Me.dgvColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvColSucursal.DataPropertyName = "vSucursal"
        Me.dgvColSucursal.HeaderText = "Sucursal"
        Me.dgvColSucursal.Name = "dgvColSucursal"
        Me.dgvColSucursal.ReadOnly = True
        Me.dgvColSucursal.Width = 81
        '
        'dgvColProvincia
        '
        Me.dgvColProvincia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvColProvincia.DataPropertyName = "vProvincia"
        Me.dgvColProvincia.HeaderText = "Provincia"
        Me.dgvColProvincia.Name = "dgvColProvincia"
        Me.dgvColProvincia.ReadOnly = True
        Me.dgvColProvincia.Width = 84
        '
        'dgvColLocalidad
        '
        Me.dgvColLocalidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvColLocalidad.DataPropertyName = "vLocalidad"
        Me.dgvColLocalidad.HeaderText = "Localidad"
        Me.dgvColLocalidad.Name = "dgvColLocalidad"
        Me.dgvColLocalidad.ReadOnly = True
        Me.dgvColLocalidad.Width = 85
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnModificar, Me.btnEliminar, Me.btnGuardar, Me.btnCancelar})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 231)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(381, 25)
        Me.ToolStrip3.TabIndex = 2
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'btnNuevo
        '
        Me.btnNuevo.ForeColor = System.Drawing.Color.Black
        Me.btnNuevo.Image = My.Resources.Resources.add
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 22)
        Me.btnNuevo.Text = "Nuevo"
        '
        'btnModificar
        '
        Me.btnModificar.ForeColor = System.Drawing.Color.Black
        Me.btnModificar.Image = My.Resources.Resources.modif
        Me.btnModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(78, 22)
        Me.btnModificar.Text = "Modificar"
        '
        'btnEliminar
        '
        Me.btnEliminar.ForeColor = System.Drawing.Color.Black
        Me.btnEliminar.Image = My.Resources.Resources.borrar
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(70, 22)
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGuardar
        '
        Me.btnGuardar.ForeColor = System.Drawing.Color.Black
        Me.btnGuardar.Image = My.Resources.Resources.disk
        Me.btnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardar.Text = "Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.ForeColor = System.Drawing.Color.Black
        Me.btnCancelar.Image = My.Resources.Resources.cross
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(73, 22)
        Me.btnCancelar.Text = "Cancelar"
        '
        'pnlPosnet
        '
        Me.pnlPosnet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPosnet.Controls.Add(Me.chkBaja)
        Me.pnlPosnet.Controls.Add(Me.Label3)
        Me.pnlPosnet.Controls.Add(Me.Label20)
        Me.pnlPosnet.Controls.Add(Me.Label19)
        Me.pnlPosnet.Controls.Add(Me.CbxLocalidad)
        Me.pnlPosnet.Controls.Add(Me.Label18)
        Me.pnlPosnet.Controls.Add(Me.cbxSucursal)
        Me.pnlPosnet.Controls.Add(Me.CbxProvincia)
        Me.pnlPosnet.Controls.Add(Me.Cbxpais)
        Me.pnlPosnet.Controls.Add(Me.txtDescripcion)
        Me.pnlPosnet.Controls.Add(Me.txtNro)
        Me.pnlPosnet.Controls.Add(Me.Label2)
        Me.pnlPosnet.Controls.Add(Me.Label1)
        Me.pnlPosnet.Location = New System.Drawing.Point(0, 260)
        Me.pnlPosnet.Name = "pnlPosnet"
        Me.pnlPosnet.Size = New System.Drawing.Size(381, 153)
        Me.pnlPosnet.TabIndex = 3
        '
        'chkBaja
        '
        Me.chkBaja.AutoSize = True
        Me.chkBaja.Location = New System.Drawing.Point(82, 131)
        Me.chkBaja.Name = "chkBaja"
        Me.chkBaja.Size = New System.Drawing.Size(111, 17)
        Me.chkBaja.TabIndex = 6
        Me.chkBaja.Text = "Posnet de baja"
        Me.chkBaja.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(9, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Sucursal:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(9, 77)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "Localidad:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(145, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Provincia:"
        '
        'CbxLocalidad
        '
        Me.CbxLocalidad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbxLocalidad.DropDownWidth = 200
        Me.CbxLocalidad.FormattingEnabled = True
        Me.CbxLocalidad.Location = New System.Drawing.Point(82, 74)
        Me.CbxLocalidad.Name = "CbxLocalidad"
        Me.CbxLocalidad.Size = New System.Drawing.Size(291, 21)
        Me.CbxLocalidad.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(9, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Pais:"
        '
        'cbxSucursal
        '
        Me.cbxSucursal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSucursal.DropDownWidth = 200
        Me.cbxSucursal.FormattingEnabled = True
        Me.cbxSucursal.Location = New System.Drawing.Point(82, 104)
        Me.cbxSucursal.Name = "cbxSucursal"
        Me.cbxSucursal.Size = New System.Drawing.Size(291, 21)
        Me.cbxSucursal.TabIndex = 5
        '
        'CbxProvincia
        '
        Me.CbxProvincia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbxProvincia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxProvincia.DropDownWidth = 200
        Me.CbxProvincia.FormattingEnabled = True
        Me.CbxProvincia.Location = New System.Drawing.Point(224, 41)
        Me.CbxProvincia.Name = "CbxProvincia"
        Me.CbxProvincia.Size = New System.Drawing.Size(149, 21)
        Me.CbxProvincia.TabIndex = 3
        '
        'Cbxpais
        '
        Me.Cbxpais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbxpais.DropDownWidth = 200
        Me.Cbxpais.FormattingEnabled = True
        Me.Cbxpais.Location = New System.Drawing.Point(53, 41)
        Me.Cbxpais.Name = "Cbxpais"
        Me.Cbxpais.Size = New System.Drawing.Size(86, 21)
        Me.Cbxpais.TabIndex = 2
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion.Location = New System.Drawing.Point(224, 14)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(149, 21)
        Me.txtDescripcion.TabIndex = 1
        '
        'txtNro
        '
        Me.txtNro.Location = New System.Drawing.Point(94, 14)
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(45, 21)
        Me.txtNro.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(145, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Descripción:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Nro. Posnet:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FrmPosnet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(381, 414)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.dgvPosnets)
        Me.Controls.Add(Me.pnlPosnet)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmPosnet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrar Posnets"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dgvPosnets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.pnlPosnet.ResumeLayout(False)
        Me.pnlPosnet.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtDescripcionBuscar As ToolStripTextBox
    Friend WithEvents btnBuscar As ToolStripButton
    Friend WithEvents dgvPosnets As DataGridView
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents btnNuevo As ToolStripButton
    Friend WithEvents btnModificar As ToolStripButton
    Friend WithEvents btnEliminar As ToolStripButton
    Friend WithEvents btnGuardar As ToolStripButton
    Friend WithEvents btnCancelar As ToolStripButton
    Friend WithEvents pnlPosnet As Panel
    Friend WithEvents txtDescripcion As TextBox
    Friend WithEvents txtNro As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents CbxLocalidad As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents CbxProvincia As ComboBox
    Friend WithEvents Cbxpais As ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents chkBaja As CheckBox
    Friend WithEvents nro_posnet As DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvColBaja As DataGridViewCheckBoxColumn
    Friend WithEvents dgvColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents dgvColProvincia As DataGridViewTextBoxColumn
    Friend WithEvents dgvColLocalidad As DataGridViewTextBoxColumn
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
