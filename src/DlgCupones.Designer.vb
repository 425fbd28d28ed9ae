<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgCupones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgCupones))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.lblPosnet = New System.Windows.Forms.ToolStripLabel()
        Me.cbxPosnetBuscar = New System.Windows.Forms.ToolStripComboBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.dgvPagosTarj = New System.Windows.Forms.DataGridView()
        Me.dtpDesdeBuscar = New System.Windows.Forms.DateTimePicker()
        Me.dtpHastaBuscar = New System.Windows.Forms.DateTimePicker()
        Me.lblNoControlados = New System.Windows.Forms.Label()
        Me.pbxNoControlados = New System.Windows.Forms.PictureBox()
        Me.colImagen = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colLiquidado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Cupon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tarjeta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetodgvPagosTarj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvPagosTarj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxNoControlados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.ToolStripLabel4, Me.lblPosnet, Me.cbxPosnetBuscar, Me.btnBuscar})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(751, 25)
        Me.ToolStrip2.TabIndex = 11
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel3.Text = "Desde:"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Margin = New System.Windows.Forms.Padding(100, 1, 100, 2)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(40, 22)
        Me.ToolStripLabel4.Text = "Hasta:"
        '
        'lblPosnet
        '
        Me.lblPosnet.Name = "lblPosnet"
        Me.lblPosnet.Size = New System.Drawing.Size(46, 22)
        Me.lblPosnet.Text = "Posnet:"
        '
        'cbxPosnetBuscar
        '
        Me.cbxPosnetBuscar.Name = "cbxPosnetBuscar"
        Me.cbxPosnetBuscar.Size = New System.Drawing.Size(121, 25)
        '
        'btnBuscar
        '
        Me.btnBuscar.ForeColor = System.Drawing.Color.White
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(62, 22)
        Me.btnBuscar.Text = "Buscar"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnAceptar, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancelar, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(541, 301)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(198, 29)
        Me.TableLayoutPanel1.TabIndex = 20
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(4, 3)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(91, 23)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancelar.Location = New System.Drawing.Point(103, 3)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(91, 23)
        Me.btnCancelar.TabIndex = 1
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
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
        Me.dgvPagosTarj.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colImagen, Me.colLiquidado, Me.Cupon, Me.Tarjeta, Me.colPlan, Me.Cuotas, Me.Importe, Me.Comprobante, Me.Fecha, Me.colNetodgvPagosTarj})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPagosTarj.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPagosTarj.Location = New System.Drawing.Point(0, 28)
        Me.dgvPagosTarj.Name = "dgvPagosTarj"
        Me.dgvPagosTarj.ReadOnly = True
        Me.dgvPagosTarj.RowHeadersVisible = False
        Me.dgvPagosTarj.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagosTarj.Size = New System.Drawing.Size(751, 267)
        Me.dgvPagosTarj.TabIndex = 21
        '
        'dtpDesdeBuscar
        '
        Me.dtpDesdeBuscar.CalendarForeColor = System.Drawing.Color.White
        Me.dtpDesdeBuscar.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeBuscar.Location = New System.Drawing.Point(53, 1)
        Me.dtpDesdeBuscar.Name = "dtpDesdeBuscar"
        Me.dtpDesdeBuscar.Size = New System.Drawing.Size(94, 21)
        Me.dtpDesdeBuscar.TabIndex = 23
        '
        'dtpHastaBuscar
        '
        Me.dtpHastaBuscar.CalendarForeColor = System.Drawing.Color.White
        Me.dtpHastaBuscar.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaBuscar.Location = New System.Drawing.Point(194, 1)
        Me.dtpHastaBuscar.Name = "dtpHastaBuscar"
        Me.dtpHastaBuscar.Size = New System.Drawing.Size(94, 21)
        Me.dtpHastaBuscar.TabIndex = 22
        '
        'lblNoControlados
        '
        Me.lblNoControlados.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNoControlados.AutoSize = True
        Me.lblNoControlados.Location = New System.Drawing.Point(38, 304)
        Me.lblNoControlados.Name = "lblNoControlados"
        Me.lblNoControlados.Size = New System.Drawing.Size(296, 13)
        Me.lblNoControlados.TabIndex = 24
        Me.lblNoControlados.Text = "No se pueden seleccionar cupones no controlados."
        '
        'pbxNoControlados
        '
        Me.pbxNoControlados.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbxNoControlados.Location = New System.Drawing.Point(12, 301)
        Me.pbxNoControlados.Name = "pbxNoControlados"
        Me.pbxNoControlados.Size = New System.Drawing.Size(20, 20)
        Me.pbxNoControlados.TabIndex = 25
        Me.pbxNoControlados.TabStop = False
        '
        'colImagen
        '
        Me.colImagen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colImagen.HeaderText = ""
        Me.colImagen.Name = "colImagen"
        Me.colImagen.ReadOnly = True
        Me.colImagen.Width = 5
        '
        'colLiquidado
        '
        Me.colLiquidado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colLiquidado.DataPropertyName = "conciliado"
        Me.colLiquidado.HeaderText = "Liquidado"
        Me.colLiquidado.Name = "colLiquidado"
        Me.colLiquidado.ReadOnly = True
        Me.colLiquidado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colLiquidado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colLiquidado.Width = 20
        '
        'Cupon
        '
        Me.Cupon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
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
        Me.Cuotas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Cuotas.DataPropertyName = "cuotas"
        Me.Cuotas.HeaderText = "Cuotas"
        Me.Cuotas.Name = "Cuotas"
        Me.Cuotas.ReadOnly = True
        Me.Cuotas.Width = 72
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Importe.DataPropertyName = "importe"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "C2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Importe.DefaultCellStyle = DataGridViewCellStyle2
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 80
        '
        'Comprobante
        '
        Me.Comprobante.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Comprobante.DataPropertyName = "v_comprobante"
        Me.Comprobante.HeaderText = "Comprobante"
        Me.Comprobante.Name = "Comprobante"
        Me.Comprobante.ReadOnly = True
        Me.Comprobante.Width = 60
        '
        'Fecha
        '
        Me.Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Fecha.DataPropertyName = "fecha"
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 80
        '
        'colNetodgvPagosTarj
        '
        Me.colNetodgvPagosTarj.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colNetodgvPagosTarj.DataPropertyName = "v_importe_neto"
        Me.colNetodgvPagosTarj.HeaderText = "Total Neto"
        Me.colNetodgvPagosTarj.Name = "colNetodgvPagosTarj"
        Me.colNetodgvPagosTarj.ReadOnly = True
        '
        'DlgCupones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(751, 342)
        Me.Controls.Add(Me.pbxNoControlados)
        Me.Controls.Add(Me.lblNoControlados)
        Me.Controls.Add(Me.dtpDesdeBuscar)
        Me.Controls.Add(Me.dtpHastaBuscar)
        Me.Controls.Add(Me.dgvPagosTarj)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgCupones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Cupones"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvPagosTarj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxNoControlados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblPosnet As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbxPosnetBuscar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents dgvPagosTarj As System.Windows.Forms.DataGridView
    Friend WithEvents dtpDesdeBuscar As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpHastaBuscar As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNoControlados As System.Windows.Forms.Label
    Friend WithEvents pbxNoControlados As System.Windows.Forms.PictureBox
    Friend WithEvents colImagen As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colLiquidado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Cupon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tarjeta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cuotas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetodgvPagosTarj As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
