<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnVerLiquidaciones = New System.Windows.Forms.Button()
        Me.btnDlgCupon = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.btnBilletes = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDb = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.nudSuc = New System.Windows.Forms.NumericUpDown()
        Me.nudUsr = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudSuc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUsr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(16, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(169, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Dialogo Lotes"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(16, 48)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(169, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Administrar Lote"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnVerLiquidaciones)
        Me.GroupBox1.Controls.Add(Me.btnDlgCupon)
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Controls.Add(Me.btnBilletes)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(12, 146)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(393, 458)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'btnVerLiquidaciones
        '
        Me.btnVerLiquidaciones.Location = New System.Drawing.Point(16, 395)
        Me.btnVerLiquidaciones.Name = "btnVerLiquidaciones"
        Me.btnVerLiquidaciones.Size = New System.Drawing.Size(169, 23)
        Me.btnVerLiquidaciones.TabIndex = 10
        Me.btnVerLiquidaciones.Text = "Ver Liquidaciones"
        Me.btnVerLiquidaciones.UseVisualStyleBackColor = True
        '
        'btnDlgCupon
        '
        Me.btnDlgCupon.Location = New System.Drawing.Point(16, 366)
        Me.btnDlgCupon.Name = "btnDlgCupon"
        Me.btnDlgCupon.Size = New System.Drawing.Size(169, 23)
        Me.btnDlgCupon.TabIndex = 10
        Me.btnDlgCupon.Text = "Seleccionar Cupón"
        Me.btnDlgCupon.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(16, 337)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(169, 23)
        Me.Button13.TabIndex = 10
        Me.Button13.Text = "Planes de Financiacion"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'btnBilletes
        '
        Me.btnBilletes.Location = New System.Drawing.Point(16, 308)
        Me.btnBilletes.Name = "btnBilletes"
        Me.btnBilletes.Size = New System.Drawing.Size(169, 23)
        Me.btnBilletes.TabIndex = 9
        Me.btnBilletes.Text = "Billetes"
        Me.btnBilletes.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(16, 279)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(169, 23)
        Me.Button12.TabIndex = 9
        Me.Button12.Text = "Percepciones"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(16, 250)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(169, 23)
        Me.Button11.TabIndex = 8
        Me.Button11.Text = "Prueba Calculo de Gastos Cupon"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(16, 221)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(169, 23)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Pagos"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(16, 192)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(169, 23)
        Me.Button9.TabIndex = 6
        Me.Button9.Text = "Control de Cupones"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(16, 163)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(169, 23)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "Restriccion Tarjeta"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(16, 135)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(169, 23)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "Liquidacion Tarjeta"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(16, 106)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(169, 23)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Administrar Tarjeta"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(16, 77)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(169, 23)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Administrar Posnet"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtHost
        '
        Me.txtHost.Location = New System.Drawing.Point(79, 13)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(133, 20)
        Me.txtHost.TabIndex = 3
        Me.txtHost.Text = "192.168.0.1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Host"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Location = New System.Drawing.Point(59, 117)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(61, 23)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "CONECT"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Database"
        '
        'txtDb
        '
        Me.txtDb.Location = New System.Drawing.Point(79, 39)
        Me.txtDb.Name = "txtDb"
        Me.txtDb.Size = New System.Drawing.Size(133, 20)
        Me.txtDb.TabIndex = 6
        Me.txtDb.Text = "garsania"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "User"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(79, 65)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(133, 20)
        Me.txtUser.TabIndex = 8
        Me.txtUser.Text = "antuansis"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Password"
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(79, 91)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.Size = New System.Drawing.Size(133, 20)
        Me.txtPass.TabIndex = 10
        Me.txtPass.Text = "PASSWORD_PLACEHOLDER"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(126, 117)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(86, 23)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "DESCONECT"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'nudSuc
        '
        Me.nudSuc.Location = New System.Drawing.Point(334, 14)
        Me.nudSuc.Name = "nudSuc"
        Me.nudSuc.Size = New System.Drawing.Size(48, 20)
        Me.nudSuc.TabIndex = 13
        '
        'nudUsr
        '
        Me.nudUsr.Location = New System.Drawing.Point(334, 40)
        Me.nudUsr.Name = "nudUsr"
        Me.nudUsr.Size = New System.Drawing.Size(48, 20)
        Me.nudUsr.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(259, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Usuario"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(259, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Sucursal"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(415, 616)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudUsr)
        Me.Controls.Add(Me.nudSuc)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDb)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudSuc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUsr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDb As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents btnBilletes As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents btnDlgCupon As System.Windows.Forms.Button
    Friend WithEvents btnVerLiquidaciones As System.Windows.Forms.Button
    Friend WithEvents nudSuc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUsr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
