<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPagoTarjeta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPagoTarjeta))
        Me.GBPago = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.cbxFormaPago = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GBTarjeta = New System.Windows.Forms.GroupBox()
        Me.lblLoteNro = New System.Windows.Forms.Label()
        Me.cbxBanco = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbxPlan = New System.Windows.Forms.ComboBox()
        Me.btnBuscarLote = New System.Windows.Forms.Button()
        Me.btoNuevoLote = New System.Windows.Forms.Button()
        Me.cbxLote = New System.Windows.Forms.ComboBox()
        Me.cbxPosnet = New System.Windows.Forms.ComboBox()
        Me.cbxTarjeta = New System.Windows.Forms.ComboBox()
        Me.lblPosnet = New System.Windows.Forms.Label()
        Me.lblLote = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCupon = New System.Windows.Forms.TextBox()
        Me.NUDCuotas = New System.Windows.Forms.NumericUpDown()
        Me.lblCupon = New System.Windows.Forms.Label()
        Me.erpError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblRecargo = New System.Windows.Forms.Label()
        Me.GBPago.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GBTarjeta.SuspendLayout()
        CType(Me.NUDCuotas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.erpError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GBPago
        '
        Me.GBPago.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GBPago.Controls.Add(Me.Label7)
        Me.GBPago.Controls.Add(Me.txtImporte)
        Me.GBPago.Controls.Add(Me.cbxFormaPago)
        Me.GBPago.Controls.Add(Me.Label1)
        Me.GBPago.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBPago.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GBPago.Location = New System.Drawing.Point(9, 12)
        Me.GBPago.Name = "GBPago"
        Me.GBPago.Size = New System.Drawing.Size(292, 103)
        Me.GBPago.TabIndex = 51
        Me.GBPago.TabStop = False
        Me.GBPago.Text = "Pago"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(57, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Importe:"
        '
        'txtImporte
        '
        Me.txtImporte.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte.Location = New System.Drawing.Point(129, 57)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(87, 21)
        Me.txtImporte.TabIndex = 12
        '
        'cbxFormaPago
        '
        Me.cbxFormaPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFormaPago.DropDownWidth = 200
        Me.cbxFormaPago.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxFormaPago.FormattingEnabled = True
        Me.cbxFormaPago.Location = New System.Drawing.Point(129, 30)
        Me.cbxFormaPago.Name = "cbxFormaPago"
        Me.cbxFormaPago.Size = New System.Drawing.Size(144, 21)
        Me.cbxFormaPago.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(17, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Forma de Pago:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancelar, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAceptar, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(136, 378)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(170, 29)
        Me.TableLayoutPanel1.TabIndex = 53
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancelar.Location = New System.Drawing.Point(90, 3)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 52
        Me.btnCancelar.Text = "Cerrar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(5, 3)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 51
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'GBTarjeta
        '
        Me.GBTarjeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBTarjeta.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GBTarjeta.Controls.Add(Me.lblRecargo)
        Me.GBTarjeta.Controls.Add(Me.lblLoteNro)
        Me.GBTarjeta.Controls.Add(Me.cbxBanco)
        Me.GBTarjeta.Controls.Add(Me.Label13)
        Me.GBTarjeta.Controls.Add(Me.cbxPlan)
        Me.GBTarjeta.Controls.Add(Me.btnBuscarLote)
        Me.GBTarjeta.Controls.Add(Me.btoNuevoLote)
        Me.GBTarjeta.Controls.Add(Me.cbxLote)
        Me.GBTarjeta.Controls.Add(Me.cbxPosnet)
        Me.GBTarjeta.Controls.Add(Me.cbxTarjeta)
        Me.GBTarjeta.Controls.Add(Me.lblPosnet)
        Me.GBTarjeta.Controls.Add(Me.lblLote)
        Me.GBTarjeta.Controls.Add(Me.Label11)
        Me.GBTarjeta.Controls.Add(Me.Label4)
        Me.GBTarjeta.Controls.Add(Me.Label5)
        Me.GBTarjeta.Controls.Add(Me.txtCupon)
        Me.GBTarjeta.Controls.Add(Me.NUDCuotas)
        Me.GBTarjeta.Controls.Add(Me.lblCupon)
        Me.GBTarjeta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBTarjeta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GBTarjeta.Location = New System.Drawing.Point(9, 124)
        Me.GBTarjeta.Name = "GBTarjeta"
        Me.GBTarjeta.Size = New System.Drawing.Size(292, 244)
        Me.GBTarjeta.TabIndex = 52
        Me.GBTarjeta.TabStop = False
        Me.GBTarjeta.Text = "Pago Tarjeta"
        '
        'lblLoteNro
        '
        Me.lblLoteNro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLoteNro.AutoEllipsis = True
        Me.lblLoteNro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoteNro.ForeColor = System.Drawing.Color.White
        Me.lblLoteNro.Location = New System.Drawing.Point(80, 188)
        Me.lblLoteNro.Name = "lblLoteNro"
        Me.lblLoteNro.Size = New System.Drawing.Size(59, 13)
        Me.lblLoteNro.TabIndex = 5
        Me.lblLoteNro.Text = "Nro"
        Me.lblLoteNro.Visible = False
        '
        'cbxBanco
        '
        Me.cbxBanco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxBanco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBanco.FormattingEnabled = True
        Me.cbxBanco.Items.AddRange(New Object() {"(Sin Especificar)"})
        Me.cbxBanco.Location = New System.Drawing.Point(80, 83)
        Me.cbxBanco.Name = "cbxBanco"
        Me.cbxBanco.Size = New System.Drawing.Size(193, 21)
        Me.cbxBanco.TabIndex = 31
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(22, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Banco:"
        '
        'cbxPlan
        '
        Me.cbxPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxPlan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPlan.FormattingEnabled = True
        Me.cbxPlan.Location = New System.Drawing.Point(80, 113)
        Me.cbxPlan.Name = "cbxPlan"
        Me.cbxPlan.Size = New System.Drawing.Size(193, 21)
        Me.cbxPlan.TabIndex = 27
        '
        'btnBuscarLote
        '
        Me.btnBuscarLote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBuscarLote.ForeColor = System.Drawing.Color.Black
        Me.btnBuscarLote.Image = My.Resources.Resources.buscar
        Me.btnBuscarLote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarLote.Location = New System.Drawing.Point(246, 182)
        Me.btnBuscarLote.Name = "btnBuscarLote"
        Me.btnBuscarLote.Size = New System.Drawing.Size(28, 28)
        Me.btnBuscarLote.TabIndex = 26
        Me.btnBuscarLote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnBuscarLote, "Buscar Lote")
        Me.btnBuscarLote.UseVisualStyleBackColor = True
        Me.btnBuscarLote.Visible = False
        '
        'btoNuevoLote
        '
        Me.btoNuevoLote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btoNuevoLote.ForeColor = System.Drawing.Color.Black
        Me.btoNuevoLote.Image = My.Resources.Resources.add
        Me.btoNuevoLote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btoNuevoLote.Location = New System.Drawing.Point(145, 182)
        Me.btoNuevoLote.Name = "btoNuevoLote"
        Me.btoNuevoLote.Size = New System.Drawing.Size(95, 28)
        Me.btoNuevoLote.TabIndex = 26
        Me.btoNuevoLote.Text = "Nuevo Lote"
        Me.btoNuevoLote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btoNuevoLote.UseVisualStyleBackColor = True
        '
        'cbxLote
        '
        Me.cbxLote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbxLote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLote.FormattingEnabled = True
        Me.cbxLote.Location = New System.Drawing.Point(80, 185)
        Me.cbxLote.Name = "cbxLote"
        Me.cbxLote.Size = New System.Drawing.Size(59, 21)
        Me.cbxLote.TabIndex = 25
        '
        'cbxPosnet
        '
        Me.cbxPosnet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxPosnet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPosnet.FormattingEnabled = True
        Me.cbxPosnet.Location = New System.Drawing.Point(81, 20)
        Me.cbxPosnet.Name = "cbxPosnet"
        Me.cbxPosnet.Size = New System.Drawing.Size(193, 21)
        Me.cbxPosnet.TabIndex = 23
        '
        'cbxTarjeta
        '
        Me.cbxTarjeta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTarjeta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTarjeta.DropDownWidth = 200
        Me.cbxTarjeta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTarjeta.FormattingEnabled = True
        Me.cbxTarjeta.Location = New System.Drawing.Point(81, 53)
        Me.cbxTarjeta.Name = "cbxTarjeta"
        Me.cbxTarjeta.Size = New System.Drawing.Size(192, 21)
        Me.cbxTarjeta.TabIndex = 21
        '
        'lblPosnet
        '
        Me.lblPosnet.AutoSize = True
        Me.lblPosnet.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosnet.ForeColor = System.Drawing.Color.White
        Me.lblPosnet.Location = New System.Drawing.Point(20, 23)
        Me.lblPosnet.Name = "lblPosnet"
        Me.lblPosnet.Size = New System.Drawing.Size(50, 13)
        Me.lblPosnet.TabIndex = 5
        Me.lblPosnet.Text = "Posnet:"
        '
        'lblLote
        '
        Me.lblLote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLote.AutoSize = True
        Me.lblLote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLote.ForeColor = System.Drawing.Color.White
        Me.lblLote.Location = New System.Drawing.Point(33, 188)
        Me.lblLote.Name = "lblLote"
        Me.lblLote.Size = New System.Drawing.Size(36, 13)
        Me.lblLote.TabIndex = 5
        Me.lblLote.Text = "Lote:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(33, 114)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Plan:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(16, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Tarjeta:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(17, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Cuotas:"
        '
        'txtCupon
        '
        Me.txtCupon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCupon.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCupon.Location = New System.Drawing.Point(80, 215)
        Me.txtCupon.Name = "txtCupon"
        Me.txtCupon.Size = New System.Drawing.Size(93, 21)
        Me.txtCupon.TabIndex = 24
        '
        'NUDCuotas
        '
        Me.NUDCuotas.Location = New System.Drawing.Point(81, 143)
        Me.NUDCuotas.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDCuotas.Name = "NUDCuotas"
        Me.NUDCuotas.Size = New System.Drawing.Size(58, 21)
        Me.NUDCuotas.TabIndex = 22
        Me.NUDCuotas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblCupon
        '
        Me.lblCupon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCupon.AutoSize = True
        Me.lblCupon.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCupon.ForeColor = System.Drawing.Color.White
        Me.lblCupon.Location = New System.Drawing.Point(20, 218)
        Me.lblCupon.Name = "lblCupon"
        Me.lblCupon.Size = New System.Drawing.Size(49, 13)
        Me.lblCupon.TabIndex = 7
        Me.lblCupon.Text = "Cupon:"
        '
        'erpError
        '
        Me.erpError.ContainerControl = Me
        '
        'lblRecargo
        '
        Me.lblRecargo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRecargo.AutoEllipsis = True
        Me.lblRecargo.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.lblRecargo.Location = New System.Drawing.Point(143, 143)
        Me.lblRecargo.Name = "lblRecargo"
        Me.lblRecargo.Size = New System.Drawing.Size(143, 36)
        Me.lblRecargo.TabIndex = 32
        Me.lblRecargo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmPagoTarjeta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(311, 412)
        Me.Controls.Add(Me.GBPago)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GBTarjeta)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmPagoTarjeta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrar Pago"
        Me.GBPago.ResumeLayout(False)
        Me.GBPago.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GBTarjeta.ResumeLayout(False)
        Me.GBTarjeta.PerformLayout()
        CType(Me.NUDCuotas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.erpError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBPago As GroupBox
    Friend WithEvents Label7 As Label
    Protected WithEvents txtImporte As TextBox
    Friend WithEvents cbxFormaPago As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents GBTarjeta As GroupBox
    Friend WithEvents cbxBanco As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents cbxPlan As ComboBox
    Friend WithEvents btoNuevoLote As System.Windows.Forms.Button
    Friend WithEvents cbxLote As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPosnet As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTarjeta As System.Windows.Forms.ComboBox
    Friend WithEvents lblPosnet As System.Windows.Forms.Label
    Friend WithEvents lblLote As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCupon As System.Windows.Forms.TextBox
    Friend WithEvents NUDCuotas As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCupon As System.Windows.Forms.Label
    Friend WithEvents erpError As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblLoteNro As System.Windows.Forms.Label
    Friend WithEvents btnBuscarLote As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblRecargo As System.Windows.Forms.Label
End Class
