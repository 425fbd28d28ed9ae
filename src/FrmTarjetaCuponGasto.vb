' A dialog for adding or editing one percepción charge on a card payment. The constructor keeps
' the payment and the charge record in a ClsTarjeta helper and looks up the payment's card. Load
' fills the percepción combo and, when the record already has a percepción, locks the combo to it.
' Aceptar validates, writes the inputs back into the same record and returns it through Tag with
' DialogResult OK.
Imports System.ComponentModel
Imports modEntities
Imports modFunciones
Public Class FrmTarjetaCuponGasto

    Dim cls As New ClsTarjeta
    Sub New(pagoTarjeta As pago_tarjeta, Optional tarjetaCuponGasto As tarjeta_cupon_gastos = Nothing)
        InitializeComponent()

        cls.PagoTarjeta = pagoTarjeta
        cls.TarjetaCuponGasto = tarjetaCuponGasto
        ' First throws if no card in lst_tarjeta matches the payment's tarjeta_id.
        cls.Tarjeta = ClsEnumerados.Instancia.lst_tarjeta.Where(Function(t) t.id = cls.PagoTarjeta.Tarjeta_Cobro.tarjeta_id).First
    End Sub
    Private Sub FrmTarjetaLiquidacionGasto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Icon = ClsVariablesSesion.Instancia.Sucursal.pic_icon.Bytes2Icon
        With cbxPercepcion
            .DisplayMember = "descripcion"
            .ValueMember = "id"
        End With

        cls.CargarPercepcionesTarjeta()
        ' Only percepciones not yet used by another charge on this payment are offered. For
        ' example, if the payment already has charges for ids 3 and 5, those two are left out.
        cbxPercepcion.DataSource = cls.lstTarjetaPercepcion.Where(Function(p) Not cls.PagoTarjeta.lst_TarjetaCuponGastos.Exists(Function(x) x.tarjeta_percepcion_id = p.id)).ToList

        With cls.TarjetaCuponGasto
            ' An id above zero means an existing charge. The full list is bound so that its own,
            ' already used percepción can still be shown, and the combo is disabled so it cannot
            ' change.
            If .tarjeta_percepcion_id > 0 Then
                cbxPercepcion.DataSource = ClsEnumerados.Instancia.lst_tarjeta_percepcion
                cbxPercepcion.SelectedValue = .tarjeta_percepcion_id
                cbxPercepcion.Enabled = False
                txtImporte.Text = .importe
                gbxGasto.Text = "Modificar " + .Tarjeta_Percepcion.descripcion

            Else
                gbxGasto.Text = "Agregar Percepción"
            End If
        End With

        txtImporte.Focus()
    End Sub

    Private Sub cbxPercepcion_Validating(sender As Object, e As CancelEventArgs) Handles cbxPercepcion.Validating
        If cbxPercepcion.SelectedValue > 0 Then
            ErrorProvider1.SetError(cbxPercepcion, Nothing)
        Else
            ErrorProvider1.SetError(cbxPercepcion, "Indique la percepción")
            ' Cancelling keeps focus here and makes ValidateChildren in btnAceptar_Click return
            ' False.
            e.Cancel = True
        End If

    End Sub

    Private Sub txtImporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter submits at once. The keystroke is then filtered by contDecimal, whose result
            ' replaces the typed character.
            btnAceptar_Click(Nothing, Nothing)
        End If
        e.KeyChar = contDecimal(txtImporte, e.KeyChar, False, 2)
    End Sub

    Private Sub txtImporte_Validating(sender As Object, e As CancelEventArgs) Handles txtImporte.Validating
        If txtImporte.TextLength > 0 And txtImporte.Text <> "0" Then
            ErrorProvider1.SetError(txtImporte, Nothing)
        Else
            ' When editing, an empty or "0" amount is accepted, and an empty box becomes "0". A
            ' new charge needs a non-zero amount.
            If cls.TarjetaCuponGasto.tarjeta_percepcion_id > 0 Then
                If txtImporte.TextLength = 0 Then txtImporte.Text = "0"
                ErrorProvider1.SetError(txtImporte, Nothing)
            Else
                ErrorProvider1.SetError(txtImporte, "Indique el importe")
                e.Cancel = True
            End If

        End If

    End Sub


    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If ValidateChildren Then

            ' The record passed to the constructor is updated in place, and that same object is
            ' returned in Tag.
            With cls.TarjetaCuponGasto
                .tarjeta_percepcion_id = cbxPercepcion.SelectedValue
                .importe = txtImporte.Text
                .pago_tarjeta_id = cls.PagoTarjeta.id
            End With

            Tag = cls.TarjetaCuponGasto
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub FrmTarjetaLiquidacionGasto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes the dialog without setting DialogResult. Enter goes through the same
        ' validation as Aceptar.
        If e.KeyChar = Chr(Keys.Escape) Then
            btnCancelar_Click(Nothing, Nothing)
        End If
        If e.KeyChar = Chr(Keys.Enter) Then btnAceptar_Click(Nothing, Nothing)
    End Sub

    Private Sub FrmTarjetaCuponGasto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' As in FrmCupones: Mono validates every box on Close, and an empty box would cancel it.
        e.Cancel = False
    End Sub

End Class
