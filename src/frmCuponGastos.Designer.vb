<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCuponGastos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCuponGastos))
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.gbxPercepciones = New System.Windows.Forms.GroupBox()
        Me.lblOtrasPercepciones = New System.Windows.Forms.Label()
        Me.spcTodo = New System.Windows.Forms.SplitContainer()
        Me.lblTitTotal = New System.Windows.Forms.Label()
        Me.cbxFormula = New System.Windows.Forms.ComboBox()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.chkRecalcular = New System.Windows.Forms.CheckBox()
        Me.lblImporteTotal = New System.Windows.Forms.Label()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.txtNuevo = New System.Windows.Forms.TextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxPercepciones.SuspendLayout()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTodo.Panel1.SuspendLayout()
        Me.spcTodo.Panel2.SuspendLayout()
        Me.spcTodo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(239, 111)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 75
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'gbxPercepciones
        '
        Me.gbxPercepciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxPercepciones.Controls.Add(Me.lblOtrasPercepciones)
        Me.gbxPercepciones.Controls.Add(Me.spcTodo)
        Me.gbxPercepciones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxPercepciones.Location = New System.Drawing.Point(12, 12)
        Me.gbxPercepciones.Name = "gbxPercepciones"
        Me.gbxPercepciones.Size = New System.Drawing.Size(383, 93)
        Me.gbxPercepciones.TabIndex = 73
        Me.gbxPercepciones.TabStop = False
        Me.gbxPercepciones.Text = "Percepción"
        '
        'lblOtrasPercepciones
        '
        Me.lblOtrasPercepciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOtrasPercepciones.AutoSize = True
        Me.lblOtrasPercepciones.ForeColor = System.Drawing.Color.White
        Me.lblOtrasPercepciones.Location = New System.Drawing.Point(41, 77)
        Me.lblOtrasPercepciones.Name = "lblOtrasPercepciones"
        Me.lblOtrasPercepciones.Size = New System.Drawing.Size(267, 13)
        Me.lblOtrasPercepciones.TabIndex = 76
        Me.lblOtrasPercepciones.Text = "* Otras percepciones (no serán recalculadas)"
        Me.lblOtrasPercepciones.Visible = False
        '
        'spcTodo
        '
        Me.spcTodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTodo.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spcTodo.Location = New System.Drawing.Point(3, 16)
        Me.spcTodo.Name = "spcTodo"
        '
        'spcTodo.Panel1
        '
        Me.spcTodo.Panel1.Controls.Add(Me.lblTitTotal)
        Me.spcTodo.Panel1.Controls.Add(Me.cbxFormula)
        Me.spcTodo.Panel1.Controls.Add(Me.btnNuevo)
        '
        'spcTodo.Panel2
        '
        Me.spcTodo.Panel2.Controls.Add(Me.chkRecalcular)
        Me.spcTodo.Panel2.Controls.Add(Me.lblImporteTotal)
        Me.spcTodo.Panel2.Controls.Add(Me.btnAgregar)
        Me.spcTodo.Panel2.Controls.Add(Me.txtNuevo)
        Me.spcTodo.Size = New System.Drawing.Size(377, 74)
        Me.spcTodo.SplitterDistance = 161
        Me.spcTodo.SplitterWidth = 10
        Me.spcTodo.TabIndex = 0
        '
        'lblTitTotal
        '
        Me.lblTitTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitTotal.AutoSize = True
        Me.lblTitTotal.Location = New System.Drawing.Point(37, 17)
        Me.lblTitTotal.Name = "lblTitTotal"
        Me.lblTitTotal.Size = New System.Drawing.Size(124, 13)
        Me.lblTitTotal.TabIndex = 74
        Me.lblTitTotal.Text = "Total Gastos Cupón:"
        '
        'cbxFormula
        '
        Me.cbxFormula.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxFormula.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFormula.DropDownWidth = 200
        Me.cbxFormula.FormattingEnabled = True
        Me.cbxFormula.Location = New System.Drawing.Point(39, 36)
        Me.cbxFormula.Name = "cbxFormula"
        Me.cbxFormula.Size = New System.Drawing.Size(119, 21)
        Me.cbxFormula.TabIndex = 73
        Me.cbxFormula.Visible = False
        '
        'btnNuevo
        '
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.Image = My.Resources.Resources.add
        Me.btnNuevo.Location = New System.Drawing.Point(4, 35)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(29, 23)
        Me.btnNuevo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btnNuevo, "Nuevo Gasto")
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'chkRecalcular
        '
        Me.chkRecalcular.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRecalcular.AutoSize = True
        Me.chkRecalcular.ForeColor = System.Drawing.Color.White
        Me.chkRecalcular.Location = New System.Drawing.Point(28, 1)
        Me.chkRecalcular.Name = "chkRecalcular"
        Me.chkRecalcular.Size = New System.Drawing.Size(139, 17)
        Me.chkRecalcular.TabIndex = 75
        Me.chkRecalcular.Text = "Recalcular importes"
        Me.chkRecalcular.UseVisualStyleBackColor = True
        '
        'lblImporteTotal
        '
        Me.lblImporteTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImporteTotal.AutoSize = True
        Me.lblImporteTotal.Location = New System.Drawing.Point(0, 17)
        Me.lblImporteTotal.Name = "lblImporteTotal"
        Me.lblImporteTotal.Size = New System.Drawing.Size(94, 13)
        Me.lblImporteTotal.TabIndex = 74
        Me.lblImporteTotal.Text = "$...................."
        '
        'btnAgregar
        '
        Me.btnAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAgregar.Image = My.Resources.Resources.predeterminado
        Me.btnAgregar.Location = New System.Drawing.Point(109, 35)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(29, 23)
        Me.btnAgregar.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnAgregar, "Agregar")
        Me.btnAgregar.UseVisualStyleBackColor = True
        Me.btnAgregar.Visible = False
        '
        'txtNuevo
        '
        Me.txtNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNuevo.Location = New System.Drawing.Point(3, 36)
        Me.txtNuevo.Name = "txtNuevo"
        Me.txtNuevo.Size = New System.Drawing.Size(100, 21)
        Me.txtNuevo.TabIndex = 0
        Me.txtNuevo.Visible = False
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancelar.Location = New System.Drawing.Point(320, 111)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 74
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'FrmCuponGastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(408, 146)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.gbxPercepciones)
        Me.Controls.Add(Me.btnCancelar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmCuponGastos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Percepciones de Cupón"
        Me.gbxPercepciones.ResumeLayout(False)
        Me.gbxPercepciones.PerformLayout()
        Me.spcTodo.Panel1.ResumeLayout(False)
        Me.spcTodo.Panel1.PerformLayout()
        Me.spcTodo.Panel2.ResumeLayout(False)
        Me.spcTodo.Panel2.PerformLayout()
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents gbxPercepciones As System.Windows.Forms.GroupBox
    Friend WithEvents spcTodo As SplitContainer
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnNuevo As Button
    Friend WithEvents txtNuevo As TextBox
    Friend WithEvents btnAgregar As Button
    Friend WithEvents lblTitTotal As Label
    Friend WithEvents lblImporteTotal As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents chkRecalcular As System.Windows.Forms.CheckBox
    Friend WithEvents cbxFormula As System.Windows.Forms.ComboBox
    Friend WithEvents lblOtrasPercepciones As Label
End Class
