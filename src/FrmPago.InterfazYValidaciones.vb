' Keeps the payment form's controls in step as the user edits them and checks each field before
' focus can leave it. Change handlers recompute labels, lot lists, financing plans and the
' remaining current-account credit from the typed amount and the chosen plan or posnet. Validating
' handlers flag missing or inconsistent input on an error provider and set e.Cancel. State is
' shared through Cls (current payment, posnet, lots, client) and through form flags such as
' modifCupon and PreFactura, which switch branches between editing an existing coupon, a
' pre-invoice and normal entry. Typing an amount triggers a chain: financing plans reload,
' CtaCorriente recomputes credit and selects the default installment row, then the voucher
' installment value is refreshed.
Imports System.ComponentModel
Imports modEntities
Imports modFunciones
Imports modPermisos

Partial Public Class FrmPago
    Inherits Form

#Region "CAMBIOS DE INTERFAZ"

    ''' <summary>
    ''' The installment count always comes from the chosen plan, so the spinner is disabled and only
    ''' displays it; the surcharge label is rebuilt from scratch on every selection.
    ''' </summary>
    Private Sub cbxPlan_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbxPlan.SelectedIndexChanged
        NUDCuotas.Enabled = False
        If cbxPlan.SelectedItem IsNot Nothing Then
            Dim plan As tarjeta_cobro = CType(cbxPlan.SelectedItem, tarjeta_cobro)
            NUDCuotas.Value = plan.cuota
            lblRecargo.Text = ""
            Dim sinInteres As Boolean = False
            ' Interest is waived only when the plan has a best promotion (id above zero) that
            ' grants extra installments without interest. In that case the label shows 0% and the
            ' amounts are computed with Not sinInteres, meaning without surcharge.
            If plan.v_mejor_promocion.id > 0 AndAlso plan.v_mejor_promocion.vAdicSinInteres Then
                sinInteres = True
            End If

            ' When an existing coupon is being edited, the label shows the stored payment's
            ' surcharge and total rather than recomputing them from the typed amount.
            If modifCupon Then
                'Revisa si modificar el lblRecargo
                lblRecargo.Text = "(" & Cls.Pago.recargo & "%) " & vbCrLf & _
                    "Total " & Math.Round(Cls.Pago.v_total, 2, MidpointRounding.AwayFromZero)
                lblRecargo.TextAlign = ContentAlignment.MiddleCenter
                lblRecargo.Font = New Font(lblRecargo.Font, FontStyle.Bold)
            ElseIf IsNumeric(txtImporte.Text) Then
                ' Amounts are rounded to two decimals away from zero, so a computed 10.005 is
                ' shown as 10.01.
                lblRecargo.Text = "(" & IIf(sinInteres, 0, plan.recargo) & "%) " & plan.cuota & " cuotas de $" & Math.Round(plan.vImporteCuota(txtImporte.Text, Not sinInteres), 2, MidpointRounding.AwayFromZero) &
                    vbCrLf & "Total: " & Math.Round(plan.vImporteTotal(txtImporte.Text, Not sinInteres), 2, MidpointRounding.AwayFromZero)
                lblRecargo.TextAlign = ContentAlignment.MiddleCenter
                lblRecargo.Font = New Font(lblRecargo.Font, FontStyle.Bold)
            End If
            plan = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Per-installment voucher value is the amount divided by the installment count; for example,
    ''' 1000 over 3 shows 333.33. A count of zero is skipped so there is no division by zero.
    ''' </summary>
    Private Sub NUDValeCuotas_ValueChanged(sender As Object, e As System.EventArgs) Handles NUDValeCuotas.ValueChanged
        If IsNumeric(txtImporte.Text) AndAlso NUDValeCuotas.Value <> 0 Then
            Dim cuota = CDec(txtImporte.Text) / NUDValeCuotas.Value
            lblValeImporteCuo.Text = Math.Round(cuota, 2)
        End If
    End Sub

    ''' <summary>
    ''' Switching posnet reloads its open lots into the lot combo and reloads the plans. For card
    ''' payments in normal entry, it also preselects a lot already used by another card payment on
    ''' the same posnet.
    ''' </summary>
    Private Sub cbxPosnet_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbxPosnet.SelectedIndexChanged
        If cbxPosnet.SelectedItem IsNot Nothing Then
            ' The comparison must run before the next line replaces Cls.Posnet, because it checks
            ' the new selection against the previous posnet.
            If cbxPosnet.SelectedValue <> Cls.Posnet.id Then Cls.lstLotes = CType(cbxPosnet.SelectedItem, posnet).LotesAbierto
            Cls.Posnet = CType(cbxPosnet.SelectedItem, posnet)
            If Cls.Posnet.id > 0 Then Cls.lstLotes = Cls.Posnet.LotesAbierto
            With cbxLote
                .DisplayMember = "nro_lote"
                .ValueMember = "id"
                .DataSource = Cls.lstLotes
            End With
            FuncUtiles.cbxAjustaAncho(cbxLote)
            ' When editing a coupon, the typed lot number is cleared, so a lot valid for the new
            ' posnet has to be entered again.
            If modifCupon Then
                txtLote.Text = ""
            End If
            CargarPlanes()
            If cbxFormaPago.Text.ToUpper = "TARJETA" And Not PreFactura And Not modifCupon Then
                cbxLote.DataSource = Cls.lstLotes
                ' Takes the first card payment whose lot has a real number and belongs to this
                ' posnet, so several card payments end up in the same lot.
                Dim pagoT = lst_pagosTarj.Find(Function(x) x.Lote_.nro_lote > 0 And x.Lote_.Posnet.id = Cls.Posnet.id)
                If pagoT IsNot Nothing Then
                    Cls.Lote = pagoT.Lote_
                    cbxLote.SelectedValue = Cls.Lote.id
                End If
            End If
        End If

    End Sub

    Private Sub txtCupon_TextChanged(sender As Object, e As System.EventArgs) Handles txtCupon.TextChanged
        ' Works only on a positive numeric coupon. A "repetido" error is cleared only once
        ' CuponInvalido reports the coupon as valid; any other error on the field is cleared
        ' directly.
        If IsNumeric(txtCupon.Text) AndAlso txtCupon.Text > 0 Then
            If erpError.GetError(txtCupon).Contains("repetido") Then
                If Not CuponInvalido() Then erpError.Dispose()
            ElseIf erpError.GetError(txtCupon) <> "" Then
                erpError.Dispose()
            End If
        End If
    End Sub

    Private Sub txtImporte_TextChanged(sender As Object, e As System.EventArgs) Handles txtImporte.TextChanged
        ' The order matters: plans must be loaded into the grid before CtaCorriente looks for the
        ' default installment row, and the voucher value is recomputed last.
        If txtImporte.Text <> "" And txtImporte.Text <> "0" And erpError.GetError(txtImporte) <> "" Then erpError.Dispose()
        lklBilletes.Visible = MostrarBilletes()
        lblImporteRetenido.Text = txtImporte.Text
        If IsNumeric(txtImporte.Text) Then
            dgvPlanesFinanciacion.DataSource = Cls.PlanesFinanciacion(txtImporte.Text, cbxFormaPago.SelectedItem)
        End If
        CtaCorriente()
        ' The handler is called with Nothing because it ignores its arguments and reads only the
        ' controls.
        NUDValeCuotas_ValueChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' For current-account forms of payment, available credit is cupo minus Saldo minus other
    ''' payments in lstPagos with the same form of payment; the current Cls.Pago is excluded by
    ''' reference. Example: cupo 5000, saldo 1200 and another such payment of 800 give 3000.
    ''' </summary>
    Private Sub CtaCorriente()
        If IsNumeric(txtImporte.Text) AndAlso cbxFormaPago.SelectedItem IsNot Nothing AndAlso CType(cbxFormaPago.SelectedItem, forma_pago).tipo.Contains("CTA CTE") Then
            If CType(Cls.Cliente, entidad).id > 0 Then
                Dim saldoFinal As Decimal = Cls.Cliente.cupo - Cls.Cliente.Saldo
                Dim tot = Cls.lstPagos.FindAll(Function(x) x IsNot Cls.Pago And x.forma_pago_id = CType(cbxFormaPago.SelectedItem, forma_pago).id).Sum(Function(x) x.importe)
                saldoFinal -= tot
                ' Only when this form property is configured is the amount converted through the
                ' currency's Cotizar and compared with the credit. Accept is disabled when the
                ' amount exceeds it, and visualizarMensajeCtaCte records that state.
                If modEntities.ClsEnumerados.Instancia.tienePropiedadFormulario("FrmPago", "controlar_seleccion_cta_cte_prefactura") Then
                    Dim result = CType(cbxFormaPago.SelectedItem, forma_pago).Moneda.Cotizar(CDec(txtImporte.Text))
                    If (saldoFinal < result) Then
                        btnAceptar.Enabled = False
                        visualizarMensajeCtaCte = True
                    Else
                        visualizarMensajeCtaCte = False
                        btnAceptar.Enabled = True
                    End If
                End If
                lblSaldo.Text = String.Format("Saldo Cupo {0:c}", saldoFinal)
                ' The Tag keeps the raw decimal so txtImporte_Validating can compare against it
                ' without parsing the formatted text.
                lblSaldo.Tag = saldoFinal
            End If
            ' A payment with no installment count takes cuotasCCxDef. The grid row whose bound
            ' planes_financiacion has that count is then selected, and the due date is locked.
            If Cls.Pago.PagoCtaCte.cuotas = 0 Then Cls.Pago.PagoCtaCte.cuotas = cuotasCCxDef
            If dgvPlanesFinanciacion.RowCount >= Cls.Pago.PagoCtaCte.cuotas Then
                Dim listPlanesFinanciacion As List(Of DataGridViewRow) = dgvPlanesFinanciacion.Rows.Cast(Of Object).Select(Function(r) CType(r, DataGridViewRow)).Where(Function(r) CType(r.DataBoundItem, planes_financiacion).cuota = Cls.Pago.PagoCtaCte.cuotas).ToList
                If listPlanesFinanciacion.Count > 0 Then
                    dgvPlanesFinanciacion.Rows(listPlanesFinanciacion.First().Index).Selected = True
                    dgvPlanesFinanciacion.CurrentCell = dgvPlanesFinanciacion.Rows(listPlanesFinanciacion.First().Index).Cells(0)
                    BloquearVencimientoCtaCte()
                End If
            End If
        End If
    End Sub

    Private Sub txtNroCheque_TextChanged(sender As Object, e As System.EventArgs) Handles txtNroCheque.TextChanged
        If txtNroCheque.Text <> "" And erpError.GetError(txtNroCheque) <> "" Then erpError.Dispose()
    End Sub

    Private Sub txtBanco_TextChanged(sender As Object, e As System.EventArgs) Handles txtBanco.TextChanged
        If txtBanco.Text <> "" And erpError.GetError(txtBanco) <> "" Then erpError.Dispose()
    End Sub

    Private Sub dtpFechaCheque_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpFechaEmision.ValueChanged, dtpVencimiento.ValueChanged
        ' The error is cleared only when emission is strictly before the due date, while the
        ' Validating handler also accepts equal dates.
        If dtpFechaEmision.Value < dtpVencimiento.Value And erpError.GetError(dtpFechaEmision) <> "" Then erpError.Dispose()
    End Sub

    Private Sub btoNuevoLote_Click(sender As System.Object, e As System.EventArgs) Handles btoNuevoLote.Click
        ' FrmLote returns the created lot in its Tag. If the lot belongs to another posnet,
        ' selecting that posnet runs cbxPosnet_SelectedIndexChanged, which reloads Cls.lstLotes
        ' before the new lot is appended to it.
        Dim frmNuevoLote As Form = New FrmLote(ClsVariablesSesion.Instancia, Cls.Posnet)
        If frmNuevoLote.ShowDialog = DialogResult.OK Then
            Cls.Lote = frmNuevoLote.Tag
            If Cls.Lote.posnet_id <> Cls.Posnet.id Then
                cbxPosnet.SelectedValue = Cls.Lote.posnet_id
            End If
            Cls.lstLotes.Add(Cls.Lote)
            With cbxLote
                ' Setting DataSource to Nothing first forces the combo to rebind, so the lot just
                ' added to the same list object appears.
                .DataSource = Nothing
                .DisplayMember = "nro_lote"
                .ValueMember = "id"
                .DataSource = Cls.lstLotes
            End With
            cbxLote.SelectedItem = Cls.Lote
            txtLote.Text = Cls.Lote.nro_lote
            ' The lot is also added to the posnet's own lot list, so it is known there without
            ' reloading.
            Cls.Posnet.lst_Lote.Add(Cls.Lote)
        End If
        frmNuevoLote.Dispose()
    End Sub

#End Region

#Region "Billetes"

    Private Sub lklBilletes_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklBilletes.LinkClicked
        ' Copies the current form of payment and amount into Cls.Pago before opening the banknote
        ' dialog. The fourth constructor argument follows .vuelto, which marks a change payment.
        With Cls.Pago
            .Forma_pago = cbxFormaPago.SelectedItem
            .forma_pago_id = cbxFormaPago.SelectedValue
            .importe = txtImporte.Text
            Dim formBilletes As Form
            If .vuelto Then
                formBilletes = New DlgBilletes(Cls.Pago.Forma_pago.Moneda, .importe, Cls.Pago.v_lst_Billete, True, Nothing, False)
            Else
                formBilletes = New DlgBilletes(Cls.Pago.Forma_pago.Moneda, .importe, Cls.Pago.v_lst_Billete, False, Nothing, False)

            End If
            If formBilletes.ShowDialog = DialogResult.OK Then
                ' The dialog returns the banknote breakdown in its Tag; accepting it removes any
                ' error shown on the link.
                Cls.Pago.v_lst_Billete = formBilletes.Tag
                erpError.SetError(lklBilletes, Nothing)
            End If
            formBilletes.Dispose()
        End With
    End Sub

    Private Function ValidarCombinacionesPagos() As Boolean
        Dim mensaje As String = ""
        ' TienePagosCombinables fills mensaje by reference when the payments on the invoice cannot
        ' be combined, and that text is shown to the user.
        If Not forma_pago_combinacion.TienePagosCombinables(Cls.Factura, mensaje) Then
            MessageBox.Show(mensaje, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#Region "Validaciones"

    Private Sub txtImporte_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtImporte.Validating
        ' As in the handlers below, only visible controls are checked, and e.Cancel = True keeps
        ' focus on the field until it is corrected.
        If sender.visible Then
            Dim autorizadoABonificar As Boolean = ClsPermisos.EstaAutorizadoPara(ClsVariablesSesion.Instancia.Usuario, "BONIFICAR_FACTURA_100%", False, "", "Creado dinamicamente, agregar descripcion")
            ' An amount of zero is accepted only from users holding the BONIFICAR_FACTURA_100%
            ' permission.
            If (Not IsNumeric(txtImporte.Text)) OrElse (txtImporte.Text = 0 And Not autorizadoABonificar) Then
                erpError.SetError(txtImporte, "Ingrese el importe")
                e.Cancel = True
            Else
                ' The balance limit applies to any non-CTA CTE form of payment. For CTA CTE it
                ' applies only when the BLOQUEA CTACTE SIN CUPO parameter is "1".
                If CType(cbxFormaPago.SelectedItem, forma_pago).tipo <> "CTA CTE" OrElse parametro.GetValor("BLOQUEA CTACTE SIN CUPO", "0", "Indica si el sistema solo permite facturar en Cta Cte hasta el cupo establecido", ClsEnumerados.Acceso.PRIVADO, "SISTEMA") = "1" Then
                    Dim formaPago As forma_pago = CType(cbxFormaPago.SelectedItem, forma_pago)
                    ' Applies only to FACTURA, NOTA DE DEBITO and COBRANZA with the balance label
                    ' visible. Example: a Tag of 3000.004 rounds to 3000.00, so 3000.01 is
                    ' rejected and 3000 passes.
                    If ((ComprobanteFormaPago = "FACTURA" Or ComprobanteFormaPago = "NOTA DE DEBITO" Or ComprobanteFormaPago = "COBRANZA") AndAlso lblSaldo.Visible AndAlso IsNumeric(lblSaldo.Tag) AndAlso IsNumeric(txtImporte.Text)) AndAlso Math.Round(CDec(lblSaldo.Tag), 2) < txtImporte.Text Then
                        erpError.SetError(txtImporte, "El importe no puede ser superior al saldo de " & formaPago.nombre.ToLower)
                        e.Cancel = True
                        Exit Sub
                    Else
                        erpError.SetError(txtImporte, Nothing)
                    End If
                    formaPago = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub cbxPosnet_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxPosnet.Validating
        ' The error is cleared first, so a hidden or filled combo always ends without an error.
        erpError.SetError(sender, Nothing)
        If cbxPosnet.Visible AndAlso cbxPosnet.SelectedItem Is Nothing Then
            erpError.SetError(sender, "Indique el posnet")
            e.Cancel = True
        End If
    End Sub

    Private Sub cbxPlan_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxPlan.Validating
        If sender.visible Then
            ' A plan counts as chosen only when its id is positive.
            If cbxPlan.SelectedValue > 0 Then
                erpError.SetError(cbxPlan, Nothing)
            Else
                erpError.SetError(cbxPlan, "Indique el plan")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by both date pickers; it compares dates only, ignoring time, and puts the error on
    ''' whichever picker is being validated.
    ''' </summary>
    Private Sub dtpFechaEmision_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtpFechaEmision.Validating, dtpVencimiento.Validating
        If sender.visible Then
            If dtpFechaEmision.Value.Date > dtpVencimiento.Value.Date Then
                erpError.SetError(sender, "La emisión debe ser anterior o igual al vencimiento")
                e.Cancel = True
            Else
                erpError.SetError(sender, Nothing)
            End If
        End If
    End Sub

    Private Sub txtBanco_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtBanco.Validating
        If sender.visible Then
            If txtBanco.Text = "" Then
                erpError.SetError(txtBanco, "Indique el banco")
                e.Cancel = True
            Else
                erpError.SetError(txtBanco, Nothing)
            End If
        Else
            ' A hidden bank field has its error cleared, so a stale error does not stay once the
            ' cheque group is hidden.
            erpError.SetError(txtBanco, Nothing)
        End If
    End Sub

    Private Sub txtNroCheque_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtNroCheque.Validating
        If sender.visible Then
            If txtNroCheque.Text.Trim.Length = 0 Then
                erpError.SetError(txtNroCheque, "Indique el número de cheque")
                e.Cancel = True
            Else
                erpError.SetError(txtNroCheque, Nothing)
            End If
        End If
    End Sub

    Private Sub txtLote_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtLote.Validating
        ' Pre-invoices skip the check. Otherwise the lot must be non-empty, not "0", and exist for
        ' the current posnet according to ExisteNroLote.
        If sender.visible AndAlso Not PreFactura Then
            If txtLote.TextLength = 0 Or txtLote.Text = "0" Then
                erpError.SetError(txtLote, "Indique el nro de lote")
                e.Cancel = True
            ElseIf Cls.Posnet.ExisteNroLote(txtLote.Text) Then
                erpError.SetError(txtLote, Nothing)
            Else
                erpError.SetError(txtLote, "El lote indicado no existe.")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub cbxBanco_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxBanco.Validating
        erpError.SetError(cbxBanco, Nothing)
        ' A bank is required only when the selected card has associated banks and no bank is
        ' chosen (value 0).
        If cbxBanco.Visible AndAlso cbxTarjeta.SelectedItem IsNot Nothing AndAlso CType(cbxTarjeta.SelectedItem, tarjeta).lst_TarjetaBanco.Count > 0 AndAlso cbxBanco.Visible AndAlso cbxBanco.SelectedValue = 0 Then
            erpError.SetError(cbxBanco, "Indique el banco")
            e.Cancel = True
        End If
    End Sub

    Private Sub txtImporteNeto_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtImporteNeto.Validating
        If sender.visible Then
            With CType(sender, TextBox)
                If .Text.Trim.Length = 0 Then
                    ' A blank entry becomes 0, which then fails the positive-amount check unless
                    ' this is a pre-invoice. Every passing path, including a hidden field, ends by
                    ' clearing the error.
                    .Text = 0
                End If
                If (Not IsNumeric(.Text) OrElse CDbl(.Text) <= 0) And Not PreFactura Then
                    erpError.SetError(sender, "Indique el importe")
                    e.Cancel = True
                    Exit Sub
                End If
            End With
        End If
        erpError.SetError(sender, Nothing)
    End Sub


    Private Sub cbxRetencion_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxRetencion.Validating
        If sender.visible AndAlso (cbxRetencion.SelectedItem Is Nothing And Not PreFactura) Then
            erpError.SetError(cbxRetencion, "Indique la retención")
            e.Cancel = True
        Else
            erpError.SetError(sender, Nothing)
        End If
    End Sub

    Private Sub txtNroRetencion_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtNroRetencion.Validating
        If sender.visible AndAlso (txtNroRetencion.Text.Trim.Length = 0 And Not PreFactura) Then
            erpError.SetError(sender, "Indique el nro de retención")
            e.Cancel = True
        Else
            erpError.SetError(sender, Nothing)
        End If
    End Sub

    Private Sub txtValeComprobante_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtValeComprobante.Validating
        ' Errors for this field go on ErrorProvider1 rather than erpError, so clearing one
        ' provider leaves the other's marks untouched.
        If (txtValeComprobante.Visible AndAlso txtValeComprobante.Text.Trim.Length = 0) And Not PreFactura Then
            ErrorProvider1.SetError(sender, "Indique el comprobante")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(sender, Nothing)
        End If
    End Sub

    Private Sub cbxBancoSucursalCuenta_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cbxBancoSucursalCuenta.Validating
        If cbxBancoSucursalCuenta.Visible AndAlso cbxBancoSucursalCuenta.SelectedItem Is Nothing Then
            erpError.SetError(sender, "Indique la cuenta bancaria")
            e.Cancel = True
        Else
            erpError.SetError(sender, Nothing)
        End If
    End Sub

    Private Sub txtNroCheque_Leave(sender As Object, e As System.EventArgs) Handles txtNroCheque.Leave
        If txtNroCheque.Text.Length > 0 Then
            ' Leaving a non-empty cheque number runs the duplicate-cheque check for this client's
            ' entity.
            Cls.ChequeRepetido(txtNroCheque.Text, Cls.Cliente.entidad_id)
        End If
    End Sub

    Private Sub dgvPlanesFinanciacion_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvPlanesFinanciacion.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the plans grid runs Accept. The key is suppressed so the grid does not also
            ' move to the next row.
            btnAceptar_Click(Nothing, Nothing)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Function CamposTranferenciaCruzadaValidos() As Boolean
        erpError.SetError(lblNonbreProvDestinatario, Nothing)
        ' A destination provider is required only while the cross-transfer group is visible; an id
        ' of 0 means none has been picked.
        If GBTranferenciaCruzada.Visible AndAlso Cls.ProveedorDestinatario.id = 0 Then
            erpError.SetError(lblNonbreProvDestinatario, "Seleccione un proveedor")
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Gift Card"

    Private Sub btnConsultarGiftCard_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultarGiftCard.Click
        ConsultarGiftCard()
    End Sub

    Private Sub txtCodigoGiftCard_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoGiftCard.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ConsultarGiftCard()
        End If
    End Sub

    Private Sub ConsultarGiftCard()
        ' Each lookup starts by forgetting the previous card. An empty code only resets the
        ' balance label.
        giftCardConsultada = Nothing
        Dim codigo As String = txtCodigoGiftCard.Text.Trim.ToUpper()
        If codigo.Length = 0 Then
            MostrarGiftCardConsultada()
            Exit Sub
        End If
        Dim giftCard As New gift_card
        giftCard.FillByCodigo(codigo, ClsVariablesSesion.Instancia.getConn)
        If giftCard.vPuedeUsarse Then
            giftCardConsultada = giftCard
            ' The amount becomes the smaller of the card balance and the typed amount, or the
            ' balance when nothing numeric was typed. Example: balance 500 with 800 typed gives
            ' 500, and with 300 typed gives 300.
            Dim importeDisponible As Decimal = Math.Min(giftCard.saldo, If(IsNumeric(txtImporte.Text), CDec(txtImporte.Text), giftCard.saldo))
            ' Setting the text runs txtImporte_TextChanged, so plans and credit are recalculated
            ' for the new amount.
            If importeDisponible > 0 Then txtImporte.Text = importeDisponible
        Else
            MessageBox.Show(Me, giftCard.vMotivoNoUsable, "Gift Card", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        MostrarGiftCardConsultada()
    End Sub

    Private Sub MostrarGiftCardConsultada()
        ' With no usable card consulted, a hint in gray is shown; otherwise the balance is shown
        ' as currency in green.
        If giftCardConsultada Is Nothing Then
            lblSaldoGiftCard.Text = "Ingresá el código y presioná Consultar."
            lblSaldoGiftCard.ForeColor = Color.Gainsboro
        Else
            lblSaldoGiftCard.Text = String.Format("Saldo disponible: {0}", String.Format("{0:C2}", giftCardConsultada.saldo))
            lblSaldoGiftCard.ForeColor = Color.LightGreen
        End If
    End Sub

#End Region

#Region "Funciones"
    ''' <summary>
    ''' Shows only the group box passed in, compared by reference, and hides the others. The deposit
    ''' checkbox is never shown for change payments.
    ''' </summary>
    Private Sub Activar(ByRef gbx As Object, ByVal mostrarCheckDeposito As Boolean)
        GBCheque.Visible = (GBCheque Is gbx)
        GBCuentaCte.Visible = (GBCuentaCte Is gbx)
        GBTarjeta.Visible = (GBTarjeta Is gbx)
        GBDeposito.Visible = (GBDeposito Is gbx)
        GBRetencion.Visible = (GBRetencion Is gbx)
        GBVale.Visible = (GBVale Is gbx)
        GBGiftCard.Visible = (GBGiftCard Is gbx)
        GBCuentaDigital.Visible = (GBCuentaDigital Is gbx)
        GBTranferenciaCruzada.Visible = (GBTranferenciaCruzada Is gbx)

        If Cls.Pago.vuelto Then
            chkDeposito.Visible = False
        Else
            chkDeposito.Visible = mostrarCheckDeposito
        End If
        ' After switching groups, voucher entry for current-account payments is enabled or
        ' disabled to match.
        HabilitarCargaDeComprobanteParaCtaCte()
    End Sub

#End Region


End Class
