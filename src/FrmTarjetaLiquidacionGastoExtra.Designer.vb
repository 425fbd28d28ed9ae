<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTarjetaLiquidacionGastoExtra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTarjetaLiquidacionGastoExtra))
        Me.gbxGasto = New System.Windows.Forms.GroupBox()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.cbxTipoGasto = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTipogasto = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.radGasto = New System.Windows.Forms.RadioButton()
        Me.radImpuesto = New System.Windows.Forms.RadioButton()
        Me.gbxGasto.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxGasto
        '
        Me.gbxGasto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxGasto.Controls.Add(Me.radImpuesto)
        Me.gbxGasto.Controls.Add(Me.radGasto)
        Me.gbxGasto.Controls.Add(Me.txtImporte)
        Me.gbxGasto.Controls.Add(Me.cbxTipoGasto)
        Me.gbxGasto.Controls.Add(Me.Label2)
        Me.gbxGasto.Controls.Add(Me.lblTipogasto)
        Me.gbxGasto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxGasto.Location = New System.Drawing.Point(12, 12)
        Me.gbxGasto.Name = "gbxGasto"
        Me.gbxGasto.Size = New System.Drawing.Size(350, 111)
        Me.gbxGasto.TabIndex = 74
        Me.gbxGasto.TabStop = False
        Me.gbxGasto.Text = "Gasto Extra"
        '
        'txtImporte
        '
        Me.txtImporte.Location = New System.Drawing.Point(108, 76)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(100, 21)
        Me.txtImporte.TabIndex = 73
        '
        'cbxTipoGasto
        '
        Me.cbxTipoGasto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTipoGasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipoGasto.FormattingEnabled = True
        Me.cbxTipoGasto.Location = New System.Drawing.Point(108, 47)
        Me.cbxTipoGasto.Name = "cbxTipoGasto"
        Me.cbxTipoGasto.Size = New System.Drawing.Size(222, 21)
        Me.cbxTipoGasto.TabIndex = 72
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(44, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "Importe:"
        '
        'lblTipogasto
        '
        Me.lblTipogasto.AutoSize = True
        Me.lblTipogasto.ForeColor = System.Drawing.Color.White
        Me.lblTipogasto.Location = New System.Drawing.Point(11, 50)
        Me.lblTipogasto.Name = "lblTipogasto"
        Me.lblTipogasto.Size = New System.Drawing.Size(91, 13)
        Me.lblTipogasto.TabIndex = 71
        Me.lblTipogasto.Text = "Tipo de Gasto:"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(206, 137)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 73
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancelar.Location = New System.Drawing.Point(287, 137)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 72
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'radGasto
        '
        Me.radGasto.AutoSize = True
        Me.radGasto.Checked = True
        Me.radGasto.Location = New System.Drawing.Point(108, 21)
        Me.radGasto.Name = "radGasto"
        Me.radGasto.Size = New System.Drawing.Size(58, 17)
        Me.radGasto.TabIndex = 74
        Me.radGasto.TabStop = True
        Me.radGasto.Text = "Gasto"
        Me.radGasto.UseVisualStyleBackColor = True
        '
        'radImpuesto
        '
        Me.radImpuesto.AutoSize = True
        Me.radImpuesto.Location = New System.Drawing.Point(251, 21)
        Me.radImpuesto.Name = "radImpuesto"
        Me.radImpuesto.Size = New System.Drawing.Size(79, 17)
        Me.radImpuesto.TabIndex = 75
        Me.radImpuesto.Text = "Impuesto"
        Me.radImpuesto.UseVisualStyleBackColor = True
        '
        'FrmTarjetaLiquidacionGastoExtra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(375, 173)
        Me.Controls.Add(Me.gbxGasto)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmTarjetaLiquidacionGastoExtra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gastos Extras de Liquidación"
        Me.gbxGasto.ResumeLayout(False)
        Me.gbxGasto.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxGasto As System.Windows.Forms.GroupBox
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents cbxTipoGasto As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTipogasto As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents radImpuesto As RadioButton
    Friend WithEvents radGasto As RadioButton
End Class
