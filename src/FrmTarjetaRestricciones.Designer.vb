<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTarjetaRestricciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTarjetaRestricciones))
        Me.dgvRestriccion = New System.Windows.Forms.DataGridView()
        Me.nombreDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.condicionDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.logicoDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.formulaDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnModificar = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkActivarRecursivo = New System.Windows.Forms.CheckBox()
        Me.grpRecursivo = New System.Windows.Forms.GroupBox()
        Me.radLogicoOR = New System.Windows.Forms.RadioButton()
        Me.radLogicoAND = New System.Windows.Forms.RadioButton()
        Me.cbxRestriccion = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxCondicion = New System.Windows.Forms.ComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.dgvRestriccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpRecursivo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvRestriccion
        '
        Me.dgvRestriccion.AllowUserToAddRows = False
        Me.dgvRestriccion.AllowUserToDeleteRows = False
        Me.dgvRestriccion.AllowUserToOrderColumns = True
        Me.dgvRestriccion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRestriccion.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvRestriccion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nombreDataGridView, Me.condicionDataGridView, Me.valorDataGridView, Me.logicoDataGridView, Me.formulaDataGridView})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRestriccion.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRestriccion.Location = New System.Drawing.Point(2, 3)
        Me.dgvRestriccion.Name = "dgvRestriccion"
        Me.dgvRestriccion.ReadOnly = True
        Me.dgvRestriccion.RowHeadersVisible = False
        Me.dgvRestriccion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRestriccion.Size = New System.Drawing.Size(459, 153)
        Me.dgvRestriccion.TabIndex = 0
        '
        'nombreDataGridView
        '
        Me.nombreDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.nombreDataGridView.DataPropertyName = "nombre"
        Me.nombreDataGridView.HeaderText = "Nombre"
        Me.nombreDataGridView.Name = "nombreDataGridView"
        Me.nombreDataGridView.ReadOnly = True
        Me.nombreDataGridView.Width = 77
        '
        'condicionDataGridView
        '
        Me.condicionDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.condicionDataGridView.DataPropertyName = "condicion"
        Me.condicionDataGridView.HeaderText = "Condicion"
        Me.condicionDataGridView.Name = "condicionDataGridView"
        Me.condicionDataGridView.ReadOnly = True
        Me.condicionDataGridView.Width = 88
        '
        'valorDataGridView
        '
        Me.valorDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.valorDataGridView.DataPropertyName = "valor"
        Me.valorDataGridView.HeaderText = "Valor"
        Me.valorDataGridView.Name = "valorDataGridView"
        Me.valorDataGridView.ReadOnly = True
        Me.valorDataGridView.Width = 62
        '
        'logicoDataGridView
        '
        Me.logicoDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.logicoDataGridView.DataPropertyName = "logico"
        Me.logicoDataGridView.HeaderText = "Logico"
        Me.logicoDataGridView.Name = "logicoDataGridView"
        Me.logicoDataGridView.ReadOnly = True
        Me.logicoDataGridView.Width = 68
        '
        'formulaDataGridView
        '
        Me.formulaDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.formulaDataGridView.DataPropertyName = "v_formula"
        Me.formulaDataGridView.HeaderText = "Formula"
        Me.formulaDataGridView.Name = "formulaDataGridView"
        Me.formulaDataGridView.ReadOnly = True
        Me.formulaDataGridView.Width = 78
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(2, 162)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(459, 142)
        Me.Panel1.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnModificar, Me.btnEliminar, Me.btnGuardar, Me.btnCancelar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(459, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnNuevo
        '
        Me.btnNuevo.Image = My.Resources.Resources.add
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 22)
        Me.btnNuevo.Text = "Nuevo"
        '
        'btnModificar
        '
        Me.btnModificar.Image = My.Resources.Resources.modif
        Me.btnModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(78, 22)
        Me.btnModificar.Text = "Modificar"
        '
        'btnEliminar
        '
        Me.btnEliminar.Image = My.Resources.Resources.borrar
        Me.btnEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(70, 22)
        Me.btnEliminar.Text = "Eliminar"
        '
        'btnGuardar
        '
        Me.btnGuardar.Image = My.Resources.Resources.disk
        Me.btnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardar.Text = "Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = My.Resources.Resources.cross
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(73, 22)
        Me.btnCancelar.Text = "Cancelar"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.chkActivarRecursivo)
        Me.Panel2.Controls.Add(Me.grpRecursivo)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Location = New System.Drawing.Point(3, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(453, 111)
        Me.Panel2.TabIndex = 0
        '
        'chkActivarRecursivo
        '
        Me.chkActivarRecursivo.AutoSize = True
        Me.chkActivarRecursivo.Location = New System.Drawing.Point(229, 6)
        Me.chkActivarRecursivo.Name = "chkActivarRecursivo"
        Me.chkActivarRecursivo.Size = New System.Drawing.Size(192, 17)
        Me.chkActivarRecursivo.TabIndex = 8
        Me.chkActivarRecursivo.Text = "Activar Restriccion Recursiva"
        Me.chkActivarRecursivo.UseVisualStyleBackColor = True
        '
        'grpRecursivo
        '
        Me.grpRecursivo.Controls.Add(Me.radLogicoOR)
        Me.grpRecursivo.Controls.Add(Me.radLogicoAND)
        Me.grpRecursivo.Controls.Add(Me.cbxRestriccion)
        Me.grpRecursivo.Controls.Add(Me.Label4)
        Me.grpRecursivo.Controls.Add(Me.Label2)
        Me.grpRecursivo.Enabled = False
        Me.grpRecursivo.ForeColor = System.Drawing.Color.White
        Me.grpRecursivo.Location = New System.Drawing.Point(220, 29)
        Me.grpRecursivo.Name = "grpRecursivo"
        Me.grpRecursivo.Size = New System.Drawing.Size(227, 75)
        Me.grpRecursivo.TabIndex = 7
        Me.grpRecursivo.TabStop = False
        Me.grpRecursivo.Text = "Recursivo"
        '
        'radLogicoOR
        '
        Me.radLogicoOR.AutoSize = True
        Me.radLogicoOR.Location = New System.Drawing.Point(169, 17)
        Me.radLogicoOR.Name = "radLogicoOR"
        Me.radLogicoOR.Size = New System.Drawing.Size(34, 17)
        Me.radLogicoOR.TabIndex = 7
        Me.radLogicoOR.TabStop = True
        Me.radLogicoOR.Text = "O"
        Me.radLogicoOR.UseVisualStyleBackColor = True
        '
        'radLogicoAND
        '
        Me.radLogicoAND.AutoSize = True
        Me.radLogicoAND.Location = New System.Drawing.Point(99, 17)
        Me.radLogicoAND.Name = "radLogicoAND"
        Me.radLogicoAND.Size = New System.Drawing.Size(32, 17)
        Me.radLogicoAND.TabIndex = 6
        Me.radLogicoAND.TabStop = True
        Me.radLogicoAND.Text = "Y"
        Me.radLogicoAND.UseVisualStyleBackColor = True
        '
        'cbxRestriccion
        '
        Me.cbxRestriccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRestriccion.FormattingEnabled = True
        Me.cbxRestriccion.Location = New System.Drawing.Point(81, 43)
        Me.cbxRestriccion.Name = "cbxRestriccion"
        Me.cbxRestriccion.Size = New System.Drawing.Size(140, 21)
        Me.cbxRestriccion.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Restriccion"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Logico:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtValor)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cbxCondicion)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(211, 101)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Restriccion que se debe cumplir"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(84, 15)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(121, 21)
        Me.txtNombre.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Nombre:"
        '
        'txtValor
        '
        Me.txtValor.Location = New System.Drawing.Point(84, 69)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(121, 21)
        Me.txtValor.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Condicion:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Valor:"
        '
        'cbxCondicion
        '
        Me.cbxCondicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCondicion.FormattingEnabled = True
        Me.cbxCondicion.Items.AddRange(New Object() {"MAYOR", "MAYOR O IGUAL", "MENOR", "MENOR O IGUAL", "IGUAL"})
        Me.cbxCondicion.Location = New System.Drawing.Point(84, 42)
        Me.cbxCondicion.Name = "cbxCondicion"
        Me.cbxCondicion.Size = New System.Drawing.Size(121, 21)
        Me.cbxCondicion.TabIndex = 1
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FrmTarjetaRestricciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(464, 306)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgvRestriccion)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTarjetaRestricciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestionar Restricciones"
        CType(Me.dgvRestriccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grpRecursivo.ResumeLayout(False)
        Me.grpRecursivo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvRestriccion As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxCondicion As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpRecursivo As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbxRestriccion As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkActivarRecursivo As System.Windows.Forms.CheckBox
    Friend WithEvents radLogicoOR As System.Windows.Forms.RadioButton
    Friend WithEvents radLogicoAND As System.Windows.Forms.RadioButton
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents nombreDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents condicionDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents logicoDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents formulaDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
