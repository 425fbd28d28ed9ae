<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCheque
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblBanco = New System.Windows.Forms.Label()
        Me.cbxBanco = New System.Windows.Forms.ComboBox()
        Me.lblNroCheque = New System.Windows.Forms.Label()
        Me.txtNroCheque = New System.Windows.Forms.TextBox()
        Me.lblTitular = New System.Windows.Forms.Label()
        Me.txtTitular = New System.Windows.Forms.TextBox()
        Me.lblPagueseA = New System.Windows.Forms.Label()
        Me.txtPagueseA = New System.Windows.Forms.TextBox()
        Me.lblEmision = New System.Windows.Forms.Label()
        Me.dtpEmision = New System.Windows.Forms.DateTimePicker()
        Me.lblVencimiento = New System.Windows.Forms.Label()
        Me.dtpVencimiento = New System.Windows.Forms.DateTimePicker()
        Me.lblImporte = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.chkECheq = New System.Windows.Forms.CheckBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblBanco
        '
        Me.lblBanco.AutoSize = True
        Me.lblBanco.Location = New System.Drawing.Point(12, 18)
        Me.lblBanco.Name = "lblBanco"
        Me.lblBanco.TabIndex = 0
        Me.lblBanco.Text = "Banco"
        '
        'cbxBanco
        '
        Me.cbxBanco.Location = New System.Drawing.Point(100, 15)
        Me.cbxBanco.Name = "cbxBanco"
        Me.cbxBanco.Size = New System.Drawing.Size(230, 20)
        Me.cbxBanco.TabIndex = 1
        '
        'lblNroCheque
        '
        Me.lblNroCheque.AutoSize = True
        Me.lblNroCheque.Location = New System.Drawing.Point(12, 46)
        Me.lblNroCheque.Name = "lblNroCheque"
        Me.lblNroCheque.TabIndex = 2
        Me.lblNroCheque.Text = "Nº Cheque"
        '
        'txtNroCheque
        '
        Me.txtNroCheque.Location = New System.Drawing.Point(100, 43)
        Me.txtNroCheque.Name = "txtNroCheque"
        Me.txtNroCheque.Size = New System.Drawing.Size(230, 20)
        Me.txtNroCheque.TabIndex = 3
        '
        'lblTitular
        '
        Me.lblTitular.AutoSize = True
        Me.lblTitular.Location = New System.Drawing.Point(12, 74)
        Me.lblTitular.Name = "lblTitular"
        Me.lblTitular.TabIndex = 4
        Me.lblTitular.Text = "Titular"
        '
        'txtTitular
        '
        Me.txtTitular.Location = New System.Drawing.Point(100, 71)
        Me.txtTitular.Name = "txtTitular"
        Me.txtTitular.Size = New System.Drawing.Size(230, 20)
        Me.txtTitular.TabIndex = 5
        '
        'lblPagueseA
        '
        Me.lblPagueseA.AutoSize = True
        Me.lblPagueseA.Location = New System.Drawing.Point(12, 102)
        Me.lblPagueseA.Name = "lblPagueseA"
        Me.lblPagueseA.TabIndex = 6
        Me.lblPagueseA.Text = "Páguese a"
        '
        'txtPagueseA
        '
        Me.txtPagueseA.Location = New System.Drawing.Point(100, 99)
        Me.txtPagueseA.Name = "txtPagueseA"
        Me.txtPagueseA.Size = New System.Drawing.Size(230, 20)
        Me.txtPagueseA.TabIndex = 7
        '
        'lblEmision
        '
        Me.lblEmision.AutoSize = True
        Me.lblEmision.Location = New System.Drawing.Point(12, 130)
        Me.lblEmision.Name = "lblEmision"
        Me.lblEmision.TabIndex = 8
        Me.lblEmision.Text = "Emisión"
        '
        'dtpEmision
        '
        Me.dtpEmision.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpEmision.Location = New System.Drawing.Point(100, 127)
        Me.dtpEmision.Name = "dtpEmision"
        Me.dtpEmision.Size = New System.Drawing.Size(110, 20)
        Me.dtpEmision.TabIndex = 9
        '
        'lblVencimiento
        '
        Me.lblVencimiento.AutoSize = True
        Me.lblVencimiento.Location = New System.Drawing.Point(12, 158)
        Me.lblVencimiento.Name = "lblVencimiento"
        Me.lblVencimiento.TabIndex = 10
        Me.lblVencimiento.Text = "Vencimiento"
        '
        'dtpVencimiento
        '
        Me.dtpVencimiento.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpVencimiento.Location = New System.Drawing.Point(100, 155)
        Me.dtpVencimiento.Name = "dtpVencimiento"
        Me.dtpVencimiento.Size = New System.Drawing.Size(110, 20)
        Me.dtpVencimiento.TabIndex = 11
        '
        'lblImporte
        '
        Me.lblImporte.AutoSize = True
        Me.lblImporte.Location = New System.Drawing.Point(12, 186)
        Me.lblImporte.Name = "lblImporte"
        Me.lblImporte.TabIndex = 12
        Me.lblImporte.Text = "Importe"
        '
        'txtImporte
        '
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtImporte.Location = New System.Drawing.Point(100, 183)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(110, 20)
        Me.txtImporte.TabIndex = 13
        '
        'chkECheq
        '
        Me.chkECheq.AutoSize = True
        Me.chkECheq.Location = New System.Drawing.Point(100, 211)
        Me.chkECheq.Name = "chkECheq"
        Me.chkECheq.TabIndex = 14
        Me.chkECheq.Text = "E-cheq"
        Me.chkECheq.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(174, 241)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 15
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(255, 241)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 16
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FrmCheque
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(350, 276)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.chkECheq)
        Me.Controls.Add(Me.txtImporte)
        Me.Controls.Add(Me.lblImporte)
        Me.Controls.Add(Me.dtpVencimiento)
        Me.Controls.Add(Me.lblVencimiento)
        Me.Controls.Add(Me.dtpEmision)
        Me.Controls.Add(Me.lblEmision)
        Me.Controls.Add(Me.txtPagueseA)
        Me.Controls.Add(Me.lblPagueseA)
        Me.Controls.Add(Me.txtTitular)
        Me.Controls.Add(Me.lblTitular)
        Me.Controls.Add(Me.txtNroCheque)
        Me.Controls.Add(Me.lblNroCheque)
        Me.Controls.Add(Me.cbxBanco)
        Me.Controls.Add(Me.lblBanco)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCheque"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cheque"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblBanco As System.Windows.Forms.Label
    Friend WithEvents cbxBanco As System.Windows.Forms.ComboBox
    Friend WithEvents lblNroCheque As System.Windows.Forms.Label
    Friend WithEvents txtNroCheque As System.Windows.Forms.TextBox
    Friend WithEvents lblTitular As System.Windows.Forms.Label
    Friend WithEvents txtTitular As System.Windows.Forms.TextBox
    Friend WithEvents lblPagueseA As System.Windows.Forms.Label
    Friend WithEvents txtPagueseA As System.Windows.Forms.TextBox
    Friend WithEvents lblEmision As System.Windows.Forms.Label
    Friend WithEvents dtpEmision As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblVencimiento As System.Windows.Forms.Label
    Friend WithEvents dtpVencimiento As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblImporte As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents chkECheq As System.Windows.Forms.CheckBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
