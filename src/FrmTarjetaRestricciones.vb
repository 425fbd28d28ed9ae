' Lists the restrictions of one card account in a grid and edits them in Panel2. The constructor
' stores the account in a ClsTarjeta instance, and Load binds the grid to that account's
' restriction list and locks the editor. Selecting a row copies the bound restriction into the
' editor. Nuevo and Modificar unlock the editor and lock the grid. Guardar validates, writes the
' fields back onto Cls.TarjetaRestriccion and persists inside a transaction, while Eliminar flags
' the row with "D" and persists the same way. Every handler shares Cls.TarjetaRestriccion as the
' current item.
Imports System.ComponentModel
Imports modEntities
Imports modEstilos
Imports modFunciones.FuncUtiles

Public Class FrmTarjetaRestricciones

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        ' Each typed character is replaced by what contDecimal returns, so that call decides which
        ' keys reach the box.
        e.KeyChar = contDecimal(sender, e.KeyChar, False, 2)
    End Sub

    Private Sub chkActivarRecursivo_CheckedChanged(sender As Object, e As EventArgs) Handles chkActivarRecursivo.CheckedChanged
        ' The AND/OR choice and the parent combo are usable only while the recursive box is
        ' checked, including when SelectionChanged sets the box.
        grpRecursivo.Enabled = chkActivarRecursivo.Checked
    End Sub

    ''' <summary>
    ''' Holds the account and the current restriction for every handler on the form.
    ''' </summary>
    Private Cls As New ClsTarjeta
    Public Sub New(ByVal TC As tarjeta_cuenta)
        InitializeComponent()
        ' With auto-generation off, the grid shows only columns defined in the designer.
        dgvRestriccion.AutoGenerateColumns = False
        ' The account must be set here, because Load reads its restriction list.
        Cls.TarjetaCuenta = TC
    End Sub

    Private Sub FrmTarjetaRestricciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        With cbxRestriccion
            .DisplayMember = "nombre"
            .ValueMember = "id"
        End With
        ' The grid is bound to the account's own list, so a row's DataBoundItem is the restriction
        ' object held in that list.
        dgvRestriccion.DataSource = Cls.TarjetaCuenta.lst_TarjetaRestriccion

        ' The form opens in view mode, with the editor locked and the grid active.
        CerrarTodo()
    End Sub

    Private Sub dgvRestriccion_SelectionChanged(sender As Object, e As EventArgs) Handles dgvRestriccion.SelectionChanged
        If dgvRestriccion.CurrentRow IsNot Nothing Then
            ' The row's object becomes the current restriction, so Guardar writes straight into
            ' it.
            Cls.TarjetaRestriccion = dgvRestriccion.CurrentRow.DataBoundItem

            With Cls.TarjetaRestriccion
                txtNombre.Text = .nombre
                txtValor.Text = .valor
                cbxCondicion.Text = .condicion

                ' A parent id of 0 means no parent, so id 0 unchecks the box and id 5 checks it
                ' and preselects restriction 5.
                If .tarjeta_restriccion_padre_id = 0 Then
                    chkActivarRecursivo.Checked = False
                Else
                    chkActivarRecursivo.Checked = True

                    ' Any logico other than "AND" or "OR" leaves both radio buttons as they were.
                    If .logico = "AND" Then
                        radLogicoAND.Checked = True
                    ElseIf .logico = "OR" Then
                        radLogicoOR.Checked = True
                    End If

                    'obtener el nombre 
                    cbxRestriccion.DataSource = (From a In Cls.TarjetaCuenta.lst_TarjetaRestriccion Select a).ToList
                    ' The value is matched against the id ValueMember set in Load.
                    cbxRestriccion.SelectedValue = .tarjeta_restriccion_padre_id
                End If
            End With

        End If
    End Sub

    Private Sub CerrarTodo()
        ' View mode locks the editor and Save, and frees the grid.
        Panel2.Enabled = False
        btnGuardar.Enabled = False
        dgvRestriccion.Enabled = True
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        CerrarTodo()
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        Panel2.Enabled = True
        dgvRestriccion.Enabled = False
        btnGuardar.Enabled = True

        ' Clears the current item and every editor field before a new entry.
        Cls.TarjetaRestriccion = Nothing
        txtNombre.Text = ""
        txtValor.Text = ""
        cbxCondicion.Text = ""
        chkActivarRecursivo.Checked = False
        radLogicoAND.Checked = False
        radLogicoOR.Checked = False

        cbxRestriccion.DataSource = Cls.TarjetaCuenta.lst_TarjetaRestriccion
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Panel2.Enabled = True
        dgvRestriccion.Enabled = False
        btnGuardar.Enabled = True
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' ValidateChildren runs the Validating handlers below, and any cancel stops the save.
        If Me.ValidateChildren Then
            With Cls.TarjetaRestriccion
                .tarjeta_cuenta_id = Cls.TarjetaCuenta.id
                .nombre = txtNombre.Text
                .valor = txtValor.Text
                .condicion = cbxCondicion.Text

                ' When unchecked, logico becomes empty and the parent becomes 0, which
                ' SelectionChanged reads as no parent.
                If chkActivarRecursivo.Checked = True Then
                    If radLogicoAND.Checked Then
                        .logico = "AND"
                    ElseIf radLogicoOR.Checked Then
                        .logico = "OR"
                    End If
                    .tarjeta_restriccion_padre_id = cbxRestriccion.SelectedValue

                Else
                    .logico = ""
                    .tarjeta_restriccion_padre_id = 0
                End If
            End With

            Dim s As Boolean
            ' Opens the transaction first, so both Commit and Rollback go through gettrn.
            Cls.IniciarTrn()
            Try
                Cls.PersistirTarjetaRestriccion()
                Cls.gettrn.Commit()
                ' s stays False after an exception, so the editor stays open for correction.
                s = True
            Catch ex As Exception
                Cls.gettrn.Rollback()
                MessageBox.Show(ex.Message)
            End Try
            If s Then
                CerrarTodo()
                ' Rebinds the grid after a successful save.
                dgvRestriccion.DataSource = Cls.TarjetaCuenta.lst_TarjetaRestriccion
                MessageBox.Show("La operacion se ejecuto con exito", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub txtNombre_Validating(sender As Object, e As CancelEventArgs) Handles txtNombre.Validating
        If txtNombre.Text.Length = 0 Then
            ErrorProvider1.SetError(txtNombre, "Ingrese algun nombre para la restriccion")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(txtNombre, Nothing)
        End If
    End Sub

    Private Sub txtValor_Validating(sender As Object, e As CancelEventArgs) Handles txtValor.Validating
        ' Empty or non-numeric text fails here, and ErrorProvider marks the box.
        If Not IsNumeric(txtValor.Text) Then
            ErrorProvider1.SetError(txtValor, "Ingrese un valor")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(txtValor, Nothing)
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If MessageBox.Show("Esta seguro que desea eliminar", "Eliminar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The user confirms before the code checks whether a row is selected.
            If dgvRestriccion.CurrentRow IsNot Nothing Then
                Cls.TarjetaRestriccion = dgvRestriccion.CurrentRow.DataBoundItem
                Dim s As Boolean
                Cls.IniciarTrn()
                Try
                    ' Marks the row with state "D" before the same persist call that Guardar uses.
                    Cls.TarjetaRestriccion.EstadoFila = "D"c
                    Cls.PersistirTarjetaRestriccion()
                    Cls.gettrn.Commit()
                    s = True
                Catch ex As Exception
                    Cls.gettrn.Rollback()
                    MessageBox.Show(ex.Message)
                End Try
                If s Then
                    CerrarTodo()
                    dgvRestriccion.DataSource = Cls.TarjetaCuenta.lst_TarjetaRestriccion
                    MessageBox.Show("La operacion se ejecuto con exito", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If
        End If
    End Sub

    Private Sub FrmTarjetaRestricciones_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' As in FrmCupones: Mono validates every box on Close, and an empty box would cancel it.
        e.Cancel = False
    End Sub

End Class
