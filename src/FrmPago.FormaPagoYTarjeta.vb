' Adapts the payment form to the chosen payment method and loads the card, bank, posnet and
' installment lists. cbxFormaPago_SelectedIndexChanged converts the typed amount to the new
' method's currency and stores the method in Cls.Pago.Forma_pago. It then branches on the method's
' tipo text to resize the form and enable one group box. For card methods it calls
' cbxTarjeta_SelectedIndexChanged, which rebuilds the bank and posnet lists; the bank change in
' turn runs CargarPlanes to fill the installment plans. The handlers share state through fields
' such as Cls, PreFactura, modifCupon, visualizarMensajeCtaCte and the remembered
' PosnetIdSeleccionado, BancoIdSeleccionado and CuotaSeleccionado.
Imports modFunciones
Imports modEntities
Imports MySql.Data.MySqlClient

Partial Public Class FrmPago
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the financing-plan grid a dark background with white text. The selection background
    ''' equals the normal background, so a selected row differs only by its yellow text.
    ''' </summary>
    Private Sub SetearEstiloGrilla()
        Dim dgvCellStyle As New DataGridViewCellStyle

        dgvCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvCellStyle.BackColor = Color.FromArgb(84, 84, 84)
        ' 8.25! is a Single literal for the point size, and the last argument is the GDI character
        ' set.
        dgvCellStyle.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgvCellStyle.ForeColor = Color.White
        dgvCellStyle.SelectionBackColor = Color.FromArgb(84, 84, 84)
        dgvCellStyle.SelectionForeColor = Color.FromArgb(240, 204, 0)
        dgvCellStyle.WrapMode = DataGridViewTriState.[False]

        dgvPlanesFinanciacion.DefaultCellStyle = dgvCellStyle
    End Sub

    Private Sub FrmPago_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    ''' <summary>
    ''' Both amount boxes share one key filter. contDecimal returns the character to keep, and
    ''' assigning it back to e.KeyChar is how the filter takes effect.
    ''' </summary>
    Private Sub txtDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress, txtImporteNeto.KeyPress
        e.KeyChar = contDecimal(sender, e.KeyChar, False, 2)
    End Sub
    ''' <summary>
    ''' The coupon box uses the same filter as the amount boxes, but passes True as the third
    ''' argument instead of False.
    ''' </summary>
    Private Sub txtEntero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCupon.KeyPress
        e.KeyChar = contDecimal(sender, e.KeyChar, True, 2)
    End Sub

    Private Sub FrmPago_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub cbxFormaPago_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFormaPago.SelectedIndexChanged
        ' The balance label and the cta-cte warning flag are reset on every change, so only the
        ' branch taken now can turn them on again. The flag is read at the very end of this
        ' handler.
        lblSaldo.Visible = False
        visualizarMensajeCtaCte = False
        If cbxFormaPago.Text.Length > 0 Then

            ' A non-numeric amount is replaced by 0 so that the currency conversion below always
            ' gets a number.
            If Not IsNumeric(txtImporte.Text) Then
                txtImporte.Text = 0
            End If

            Dim fp As forma_pago = CType(cbxFormaPago.SelectedItem, forma_pago)

            ' The amount is converted only when no method had been chosen yet (id 0) or the base
            ' currency changes. It is read in the previous method's currency (peso when there was
            ' none), turned into pesos with Cotizar, then into the new currency with
            ' CotizarDePeso, and rounded to 2 decimals.
            If Cls.Pago.Forma_pago.id = 0 OrElse fp.Moneda.v_Base_o_Moneda.id <> Cls.Pago.Forma_pago.Moneda.v_Base_o_Moneda.id Then
                Dim monedaTXT As New moneda(1) 'moneda PESO
                If Cls.Pago.Forma_pago.id > 0 Then
                    monedaTXT = Cls.Pago.Forma_pago.Moneda
                End If
                Me.txtImporte.Text = Math.Round(fp.Moneda.CotizarDePeso(monedaTXT.Cotizar(Me.txtImporte.Text)), 2)
            End If

            ' This is stored after the conversion because the test above compares against the
            ' method stored on the previous change.
            Cls.Pago.Forma_pago = CType(cbxFormaPago.SelectedItem, forma_pago)

            ' Most branches match substrings of the upper-cased tipo, so their order matters.
            ' "TRANSFERENCIA CRUZADA" must be tested before "TRANSFERENCIA", or cross transfers
            ' would take the plain transfer branch. "GIFT CARD" and "ANTICIPO" require exact
            ' equality.
            If fp.tipo.ToUpper.Contains("TARJETA") Then
                ' The posnet check is skipped while editing a coupon (modifCupon). Otherwise a
                ' card method is refused when the branch has no posnet registered.
                If Not modifCupon And modEntities.ClsEnumerados.Instancia.lst_PosnetSucursal.Count = 0 Then
                    MessageBox.Show("No existe un posnet registrado en el sistema.", "Error")
                    ' When this changes the index, SelectedIndexChanged is raised again and the
                    ' handler runs for the first method before this line returns.
                    cbxFormaPago.SelectedIndex = 0
                Else
                    ' Called directly with Nothing arguments to rebuild the bank, posnet and plan
                    ' lists for the card currently shown, before the card group is enabled.
                    cbxTarjeta_SelectedIndexChanged(Nothing, Nothing)
                    Activar(Me.GBTarjeta, False)
                    Me.Width = 400
                    Me.Height = 450
                    If PreFactura Then
                        ' The parameter defaults to 0. For a prefactura, any value other than 1
                        ' hides the lot and coupon controls and shortens the form.
                        If 1 <> modEntities.parametro.GetValor("PREFACTURA PAGOS DATOS COMPLETOS", 0, "Cuando el comprobante es prefactura y la forma de pago es por ejemplo tarjeta, va a aparecer las opciones de lote y cupón pero no obligatorio") Then
                            Me.Height = 380
                            Me.lblLote.Visible = False
                            Me.cbxLote.Visible = False
                            Me.lblCupon.Visible = False
                            Me.txtCupon.Visible = False
                            Me.btoNuevoLote.Visible = False
                        End If
                    Else
                        ' Outside prefactura the posnet handler is rerun, and then the posnet of
                        ' the session's Cls.Posnet is selected.
                        Me.cbxPosnet_SelectedIndexChanged(Nothing, Nothing)
                        Me.cbxPosnet.SelectedValue = Cls.Posnet.id
                    End If
                End If

            ElseIf fp.tipo.ToUpper.Contains("CHEQUE") Then
                Me.Width = 327
                Activar(Me.GBCheque, False)
                If Not PreFactura Then
                    Me.Height = 400
                Else
                    Me.GBCheque.Visible = False
                    ' With the cheque group hidden, the height is GBPago's height plus a 100-pixel
                    ' margin. The same rule is used for retention in prefactura.
                    Me.Height = GBPago.Height + 100
                End If
            ElseIf fp.tipo.ToUpper.Contains("CTA CTE") Then
                ' When this form property is set, choosing cta cte requires permission. OrElse
                ' means the dialog opens only for users not already authorized. A refusal closes
                ' the whole form.
                If ClsEnumerados.Instancia.tienePropiedadFormulario("FrmPago", "controlar_seleccion_cta_cte_prefactura") Then
                    Dim autorizar As New modPermisos.FrmAutorizar(modEntities.ClsVariablesSesion.Instancia, "SELECCIONAR CTA CTE EN PREFACTURA-FACTURA", "")
                    If modEntities.usuario_autorizado.EstaAutorizado("SELECCIONAR CTA CTE EN PREFACTURA-FACTURA", 0) OrElse autorizar.ShowDialog() = DialogResult.OK Then
                        controlarCtaCte(CType(cbxFormaPago.SelectedItem, forma_pago))
                    Else
                        Me.Close()
                    End If
                Else
                    controlarCtaCte(CType(cbxFormaPago.SelectedItem, forma_pago))
                End If

            ElseIf fp.tipo.ToUpper.Contains("TRANSFERENCIA CRUZADA") Then
                Activar(Me.GBTranferenciaCruzada, False)
                Me.Width = 400
                Me.Height = 320
            ElseIf fp.tipo.ToUpper.Contains("TRANSFERENCIA") Then
                ' Without bank accounts, Exit Sub also skips the focus, the TextChanged refresh
                ' and the message at the end of the handler.
                If Me.cbxCuentaDestino.Items.Count = 0 Then
                    MessageBox.Show("No tiene cargada ninguna cuenta bancaria para esta empresa" + vbNewLine +
                        "Por favor, cargue al menos una y vuelva a intentar", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Me.Width = 400
                If PreFactura Then
                    Me.Height = 200
                    Me.GBDeposito.Visible = False
                Else
                    Me.Height = 330
                    Activar(Me.GBDeposito, False)
                    Me.GBDeposito.Text = "Transferencia"
                End If
            ElseIf fp.tipo.ToUpper.Contains("RETENCION") Then
                If Not PreFactura Then
                    Me.Height = 400
                    Me.Width = 327
                    Activar(Me.GBRetencion, False)
                Else
                    Me.Height = GBPago.Height + 100
                End If
            ElseIf fp.tipo.ToUpper.Contains("VALE") Then
                Me.Width = 327
                Me.Height = 400
                Activar(Me.GBVale, False)
                Me.NUDValeCuotas_ValueChanged(Nothing, Nothing)

            ElseIf fp.tipo.ToUpper = "GIFT CARD" Then
                Me.Width = 327
                Me.Height = 320
                Activar(Me.GBGiftCard, False)
                Me.MostrarGiftCardConsultada()

            ElseIf fp.tipo.ToUpper = "ANTICIPO" Then
                Activar(Nothing, False)
                Me.lblSaldo.Visible = True
                ' Both values start at 0, so a payment without a client (id 0) shows a zero
                ' balance.
                Dim saldo As Decimal = 0, pagos As Decimal = 0
                If Cls.Cliente.id > 0 Then
                    ' Available advance = the account's advance balance minus the payments already
                    ' listed in Cls.lstPagos for the same account. Example: a balance of 1000 with
                    ' listed payments of 300 and 200 shows 500, formatted as currency.
                    saldo = Cls.getSaldoAnticipo(fp.Cuenta, Me.Conciliado)

                    'Salo la diferencia de los pagos y los creditos, es decir lo que todavia no tiene imputaciones
                    pagos = Cls.lstPagos.FindAll(Function(x As pago) x.forma_pago.Cuenta.id = fp.Cuenta.id).Sum(Function(x As pago) x.importe)
                    saldo -= pagos
                End If
                Me.lblSaldo.Text = String.Format("Saldo {0:c}", saldo)
                ' Tag keeps the unformatted Decimal beside the formatted label text.
                Me.lblSaldo.Tag = saldo
                Me.Width = 327
                Me.Height = 200

            ElseIf fp.tipo.ToUpper.Contains("CUENTA DIGITAL") Then
                Activar(Me.GBCuentaDigital, False)
                ' Places the digital-account group right below GBPago, separated by its top
                ' margin. The form height is the sum of both groups plus 100.
                Me.GBCuentaDigital.Location = New System.Drawing.Point(Me.GBPago.Location.X, Me.GBPago.Location.Y + Me.GBPago.Height + GBCuentaDigital.Margin.Top)
                Me.Height = Me.GBPago.Height + Me.GBCuentaDigital.Height + 100
            Else
                Me.Width = 327
                Me.Height = 200
                Me.GBDeposito.Text = "Depósito"
                ' For cash and any other method, the deposit checkbox decides whether the deposit
                ' group or the plain payment group is enabled.
                If Me.chkDeposito.Checked Then
                    chkDeposito_CheckedChanged(Nothing, Nothing)
                Else
                    Activar(Me.GBPago, True)
                End If
                Me.lklBilletes.Visible = MostrarBilletes()
            End If
        End If
        ' Common tail: focus the amount and rerun txtImporte_TextChanged so dependent values
        ' follow the new method. The cta-cte warning is shown last, after the layout is final.
        Me.txtImporte.Focus()
        Me.txtImporte.SelectionLength = Me.txtImporte.Text.Length
        txtImporte_TextChanged(Nothing, Nothing)
        If visualizarMensajeCtaCte Then
            MessageBox.Show("El saldo de la cuenta corriente del cliente es insuficiente para realizar esta operación",
                        "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only outside prefactura, for an "EFECTIVO" method whose moneda_id is not 1,
    ''' with a non-empty amount. Returns False when no method is selected.
    ''' </summary>
    Private Function MostrarBilletes() As Boolean
        If Me.cbxFormaPago.SelectedItem IsNot Nothing Then
            Dim formaPago As forma_pago = CType(Me.cbxFormaPago().SelectedItem, forma_pago)
            Return Not PreFactura And formaPago.tipo.ToUpper = "EFECTIVO" And formaPago.moneda_id <> 1 And Me.txtImporte.TextLength > 0
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Without any financing plan it warns and exits before resizing or enabling the cta-cte group.
    ''' Otherwise it shows the client's remaining credit and, when the form property is set, blocks
    ''' Aceptar when that credit is too small.
    ''' </summary>
    Private Sub controlarCtaCte(ByVal fp As forma_pago)
        If modEntities.ClsEnumerados.Instancia.lst_PlanesFinanciacion.Count = 0 Then
            MessageBox.Show("No tiene cargado ningun plan de financiacion para esta empresa" + vbNewLine +
                "Por favor, cargue al menos una y vuelva a intentar", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.Width = 327
        txtImporte_TextChanged(Nothing, Nothing)
        BloquearVencimientoCtaCte()
        If Cls.Cliente.id > 0 Then
            Me.lblSaldo.Visible = True
            ' Remaining credit = cupo - Saldo, minus the listed payments in the same base
            ' currency. Example: cupo 5000, Saldo 3000 and existing payments of 500 give 1500.
            Dim saldo As Decimal = Cls.Cliente.cupo - Cls.Cliente.Saldo
            Dim pagos As Decimal = Cls.lstPagos.FindAll(Function(x As pago) x.forma_pago.Moneda.v_Base_o_Moneda.id = fp.Moneda.v_Base_o_Moneda.id).Sum(Function(x As pago) x.importe)
            saldo -= pagos

            If modEntities.ClsEnumerados.Instancia.tienePropiedadFormulario("FrmPago", "controlar_seleccion_cta_cte_prefactura") Then
                ' CDec relies on the caller having already forced txtImporte to be numeric. The
                ' amount is passed through Cotizar before the comparison.
                Dim importeIngresado As Decimal = fp.Moneda.Cotizar(CDec(txtImporte.Text))
                If saldo < importeIngresado Then
                    ' Only the flag is set here; the caller shows the warning after the form has
                    ' been laid out.
                    btnAceptar.Enabled = False
                    visualizarMensajeCtaCte = True
                Else
                    btnAceptar.Enabled = True
                    visualizarMensajeCtaCte = False
                End If
            End If

            Me.lblSaldo.Text = String.Format("Saldo Cupo {0:c}", saldo)
            Me.lblSaldo.Tag = saldo
        End If
        Activar(Me.GBCuentaCte, False)
        Me.Height = GBPago.Height + GBCuentaCte.Height + 100
    End Sub

    ''' <summary>
    ''' Turning the deposit on needs at least one bank account. Turning it off goes back to the
    ''' small payment layout.
    ''' </summary>
    Private Sub chkDeposito_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDeposito.CheckedChanged
        If Me.chkDeposito.Checked Then
            If Me.cbxCuentaDestino.Items.Count = 0 Then
                MessageBox.Show("No tiene cargada ninguna cuenta bancaria para esta empresa" + vbNewLine +
                    "Por favor, cargue al menos una y vuelva a intentar", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Unchecking raises CheckedChanged again, so the Else branch restores the payment
                ' group before Exit Sub runs.
                Me.chkDeposito.Checked = False
                Exit Sub
            End If
            Me.Width = 400
            Me.Height = 330
            Me.GBDeposito.Text = "Depósito"
            Activar(Me.GBDeposito, True)
        Else
            Me.Width = 327
            Me.Height = 200
            Activar(Me.GBPago, True)
        End If
    End Sub

    Private Sub cbxTarjeta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTarjeta.SelectedIndexChanged
        ' While the payment has no amount yet, the current posnet, bank and installment count are
        ' remembered, so they can be reselected after the lists below are rebuilt.
        If Cls.Pago.importe = 0 Then
            PosnetIdSeleccionado = Me.cbxPosnet.SelectedValue
            If Me.cbxBanco.SelectedItem IsNot Nothing Then
                BancoIdSeleccionado = CType(Me.cbxBanco.SelectedItem, tarjeta_banco).banco_id
            End If
            If Me.cbxPlan.SelectedItem IsNot Nothing Then
                CuotaSeleccionado = CType(Me.cbxPlan.SelectedItem, tarjeta_cobro).cuota
            End If
        End If

        If Me.cbxTarjeta.SelectedItem IsNot Nothing Then
            ' Prepends a placeholder bank with banco_id 0, "(Sin Especificar)", followed by the
            ' card's banks ordered by Banco.orden.
            Dim tarjetaBanco1 As New tarjeta_banco
            tarjetaBanco1.Banco.nombre = "(Sin Especificar)"
            tarjetaBanco1.banco_id = 0
            Dim lstTarjetasBanco As New List(Of tarjeta_banco)
            lstTarjetasBanco.Add(tarjetaBanco1)

            lstTarjetasBanco.AddRange(CType(Me.cbxTarjeta.SelectedItem, tarjeta).lst_TarjetaBanco.OrderBy(Function(x) x.Banco.orden))

            With Me.cbxBanco
                .DisplayMember = "v_banco"
                .ValueMember = "id"
                .DataSource = lstTarjetasBanco
            End With

            ' Uses the payment's coupon date unless it still holds the type's default value, in
            ' which case today is used. The chosen date is copied to every collection entry of the
            ' card.
            Dim fecha As Date = IIf(Cls.Pago.PagoTarjeta.fecha = dbCOLUMNS.getDefaultValue(Cls.Pago.PagoTarjeta.fecha.GetType), ClsMain.FechaHoy, Cls.Pago.PagoTarjeta.fecha)
            For Each tc In CType(Me.cbxTarjeta.SelectedItem, modEntities.tarjeta).lst_TarjetaCobro
                tc.v_fecha_cupon = fecha
            Next
        End If

        'CARGO EL CBX POSNET
        With Me.cbxPosnet
            .DisplayMember = "v_Nro_Descripcion"
            .ValueMember = "id"
            Dim lstPosnet As New Collections.Generic.List(Of posnet)
            Dim combo_elegido As Integer = Me.cbxTarjeta.SelectedValue
            ' The parameter defaults to "1". agregarPosnet is True only when its value is exactly
            ' "1".
            Dim agregarPosnet As Boolean = String.Equals("1", modEntities.parametro.GetValor("CONTROL DE CUPONES POR SUCURSAL", "1", """1"" Indica que el control de cupones se realiza en cada sucursal  y 0 en administracion se controla todo", ClsEnumerados.Acceso.CAJA, "CAJA"))

            ' The card's posnets are those linked to its merchant numbers (FrmTarjetaComercio).
            Dim posnetsTarjeta = ClsEnumerados.Instancia.lst_tarjeta_comercio.Where(Function(tc) tc.tarjeta_id = combo_elegido).SelectMany(Function(tc) tc.lst_TarjetacomercioPosnet).Select(Function(tcp) tcp.posnet_id).ToList
            ' Editing a coupon while the parameter is not "1" offers the company's posnets;
            ' otherwise the branch's posnets are offered. In both cases only posnets linked to
            ' this card, plus the current Cls.Posnet, are kept.
            If modifCupon And Not agregarPosnet Then
                lstPosnet = modEntities.ClsEnumerados.Instancia.lst_PosnetEmpresa.FindAll(Function(x) posnetsTarjeta.Contains(x.id) OrElse x.id = Cls.Posnet.id)
            Else
                lstPosnet = modEntities.ClsEnumerados.Instancia.lst_PosnetSucursal.FindAll(Function(x) posnetsTarjeta.Contains(x.id) OrElse x.id = Cls.Posnet.id)
            End If
            Dim posVacio As New posnet
            posVacio.descripcion = "(Seleccionar...)"
            lstPosnet.Insert(0, posVacio)
            Me.cbxPosnet.DataSource = lstPosnet

            ' Preselection order: first the posnet of the payment's lot, then the saved setting,
            ' but only if that posnet is in the list.
            If Cls.Pago.PagoTarjeta.Lote_.posnet_id > 0 Then
                .SelectedValue = Cls.Pago.PagoTarjeta.Lote_.posnet_id

            ElseIf My.Settings.idPosnet > 0 AndAlso lstPosnet.Exists(Function(x) x.id = My.Settings.idPosnet) Then
                .SelectedValue = My.Settings.idPosnet

            End If

            ' With several real posnets the user chooses. With exactly one, it is forced and the
            ' combo is locked. With none, Enabled is left as it was.
            If lstPosnet.FindAll(Function(x) x.id <> 0).Count > 1 Then
                .Enabled = True
            ElseIf lstPosnet.FindAll(Function(x) x.id <> 0).Count > 0 Then
                .SelectedValue = lstPosnet.FindAll(Function(x) x.id <> 0)(0).id
                .Enabled = False
            End If
            cbxAjustaAncho(cbxPosnet)
        End With

        ' Restores the selections remembered at the start, but only when they exist in the rebuilt
        ' lists. Plans are matched by cuota, not by id.
        If PosnetIdSeleccionado > 0 Then
            Dim posnetRtn = cbxPosnet.Items.Cast(Of Object).Select(Function(i) CType(i, posnet)).Where(Function(i) i.id = PosnetIdSeleccionado)
            If posnetRtn.Any Then
                cbxPosnet.SelectedIndex = cbxPosnet.Items.IndexOf(posnetRtn.First)
            End If
        End If

        If BancoIdSeleccionado > 0 Then
            Dim bancoRtn = cbxBanco.Items.Cast(Of Object).Select(Function(i) CType(i, tarjeta_banco)).Where(Function(i) i.banco_id = BancoIdSeleccionado)
            If bancoRtn.Any Then
                cbxBanco.SelectedIndex = cbxBanco.Items.IndexOf(bancoRtn.First)
            End If
        End If

        If CuotaSeleccionado > 0 Then
            Dim bancoRtn = cbxPlan.Items.Cast(Of Object).Select(Function(i) CType(i, tarjeta_cobro)).Where(Function(i) i.cuota = CuotaSeleccionado)
            If bancoRtn.Any Then
                cbxPlan.SelectedIndex = cbxPlan.Items.IndexOf(bancoRtn.First)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A change of cbxTarjeta's DataSource at the start of cbxTarjeta_SelectedIndexChanged also
    ''' raises this event. Plans are reloaded only when a card with a positive value is selected.
    ''' </summary>
    Private Sub cbxBanco_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxBanco.SelectedValueChanged
        If cbxTarjeta.SelectedValue > 0 Then
            CargarPlanes()
        End If
    End Sub

    Private Sub CargarPlanes()

        ' Remembers the plan so it can be reselected if it is still offered after the reload.
        Dim promSeleccionada As Object = Me.cbxPlan.SelectedValue

        If Me.cbxTarjeta().SelectedItem IsNot Nothing Then
            ' When combination control applies, each plan is tested against the invoice lines and
            ' shown with the vPlanPromoCombinacion display member.
            Dim b As Boolean = modEntities.forma_pago_combinacion.ControlarCombinaciones()

            'SETEO CADA TARJETA DE COBRO CON LA TARJETA BANCO PARA QUE CUANDO SE CALCULE LA MEJOR PROMOCION, LO TENGA EN CUENTA.
            For Each tc As tarjeta_cobro In CType(Me.cbxTarjeta().SelectedItem, tarjeta).lst_TarjetaCobro
                If tc.activo Then
                    tc.v_tarjeta_banco = Me.cbxBanco.SelectedItem

                    ' A merchant record is attached only when exactly one record for this card is
                    ' linked to the session's posnet. With zero or several matches the plan gets
                    ' Nothing.
                    Dim ltc = modEntities.ClsEnumerados.Instancia.lst_tarjeta_comercio.FindAll(Function(x) x.tarjeta_id = CType(Me.cbxTarjeta.SelectedItem, tarjeta).id And
                                                                                                               x.lst_TarjetacomercioPosnet.Find(Function(y) y.posnet_id = Cls.Posnet.id) IsNot Nothing)
                    If ltc IsNot Nothing AndAlso ltc.Count = 1 Then tc.v_tarjeta_comercio = ltc.First Else tc.v_tarjeta_comercio = Nothing
                    tc.CargarMejorPromocion()
                    If b Then
                        Dim lst As New List(Of pago)
                        ' Builds a one-payment list that represents this plan with its best
                        ' promotion, to check it against the invoice lines. The returned message
                        ' is discarded.
                        Dim pagot As New pago_tarjeta With {.tarjeta_cobro_id = tc.id, .Tarjeta_Cobro = tc, .tarjeta_promocion_id = tc.v_mejor_promocion.id}
                        lst.Add(New pago With {.forma_pago_id = Me.cbxFormaPago().SelectedValue, .PagoTarjeta = pagot})
                        Dim msg As String = ""
                        tc.npCombinable = forma_pago_combinacion.TienePagosCombinables(Cls.Factura.lst_FacturaLinea, lst, msg)
                    End If
                End If
            Next

            With Me.cbxPlan
                .DisplayMember = "v_plan_promocion"
                If b Then .DisplayMember = "vPlanPromoCombinacion"
                .ValueMember = "id"
                ' Only active plans are listed, ordered by installment count.
                .DataSource = (From tc As tarjeta_cobro In CType(Me.cbxTarjeta().SelectedItem, tarjeta).lst_TarjetaCobro
                                Where tc.activo Order By tc.cuota).ToList()
                cbxAjustaAncho(cbxPlan)

                ' The previous plan is reselected only if its id is still in the new list;
                ' otherwise the binding's default selection stays.
                If promSeleccionada <> 0 AndAlso CType(.DataSource, List(Of tarjeta_cobro)).Exists(Function(x) x.id = promSeleccionada) Then
                    .SelectedValue = promSeleccionada
                End If
            End With
        End If
    End Sub

End Class
