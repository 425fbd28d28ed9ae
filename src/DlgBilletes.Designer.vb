<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DlgBilletes
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgBilletes))
        Me.dgvBilletes = New System.Windows.Forms.DataGridView()
        Me.NroSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Denominación = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSimbolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblSerie = New System.Windows.Forms.ToolStripLabel()
        Me.txtNSerie = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTot = New System.Windows.Forms.Label()
        CType(Me.dgvBilletes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvBilletes
        '
        Me.dgvBilletes.AllowUserToAddRows = False
        Me.dgvBilletes.AllowUserToDeleteRows = False
        Me.dgvBilletes.AllowUserToResizeRows = False
        Me.dgvBilletes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBilletes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBilletes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NroSerie, Me.Denominación, Me.ColSimbolo})
        Me.dgvBilletes.Location = New System.Drawing.Point(12, 28)
        Me.dgvBilletes.Name = "dgvBilletes"
        Me.dgvBilletes.ReadOnly = True
        Me.dgvBilletes.RowHeadersVisible = False
        Me.dgvBilletes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBilletes.Size = New System.Drawing.Size(479, 233)
        Me.dgvBilletes.TabIndex = 0
        '
        'NroSerie
        '
        Me.NroSerie.DataPropertyName = "nro_serie"
        Me.NroSerie.HeaderText = "Nro Serie"
        Me.NroSerie.Name = "NroSerie"
        Me.NroSerie.ReadOnly = True
        '
        'Denominación
        '
        Me.Denominación.DataPropertyName = "denominacion"
        Me.Denominación.HeaderText = "Denominación"
        Me.Denominación.Name = "Denominación"
        Me.Denominación.ReadOnly = True
        '
        'ColSimbolo
        '
        Me.ColSimbolo.DataPropertyName = "v_monedaBaseSimbolo"
        Me.ColSimbolo.HeaderText = "tipo"
        Me.ColSimbolo.Name = "ColSimbolo"
        Me.ColSimbolo.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSerie, Me.txtNSerie, Me.btnBuscar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(503, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lblSerie
        '
        Me.lblSerie.Name = "lblSerie"
        Me.lblSerie.Size = New System.Drawing.Size(95, 22)
        Me.lblSerie.Text = "Número de Serie"
        '
        'txtNSerie
        '
        Me.txtNSerie.Name = "txtNSerie"
        Me.txtNSerie.Size = New System.Drawing.Size(200, 25)
        '
        'btnBuscar
        '
        Me.btnBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(46, 22)
        Me.btnBuscar.Text = "Buscar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Location = New System.Drawing.Point(416, 269)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Location = New System.Drawing.Point(335, 268)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(12, 272)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(50, 17)
        Me.lblTotal.TabIndex = 4
        Me.lblTotal.Text = "Total:"
        '
        'lblTot
        '
        Me.lblTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTot.AutoSize = True
        Me.lblTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTot.Location = New System.Drawing.Point(68, 272)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(17, 17)
        Me.lblTot.TabIndex = 5
        Me.lblTot.Text = "0"
        '
        'DlgBilletes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(503, 302)
        Me.Controls.Add(Me.lblTot)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.dgvBilletes)
        Me.Name = "DlgBilletes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Billetes"
        CType(Me.dgvBilletes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvBilletes As DataGridView
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents lblSerie As ToolStripLabel
    Friend WithEvents txtNSerie As ToolStripTextBox
    Friend WithEvents btnBuscar As ToolStripButton
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents NroSerie As DataGridViewTextBoxColumn
    Friend WithEvents Denominación As DataGridViewTextBoxColumn
    Friend WithEvents ColSimbolo As DataGridViewTextBoxColumn
    Friend WithEvents lblTotal As Label
    Friend WithEvents lblTot As Label
End Class
