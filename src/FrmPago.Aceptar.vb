' Gathers what the user entered on the payment form, checks it, and writes it into Cls.Pago and
' its per-type detail records (cheque, cuenta corriente, card, retention, voucher, gift card,
' digital account, bank account). btnAceptar_Click drives the process: ValidateChildren runs the
' Validating handlers, then the branch chosen by the forma_pago tipo fills the matching detail.
' The card branch calls CuponInvalido, and CargarPagoCuenta fills the bank-account detail. The
' cuenta corriente due-date picker is capped by BloquearVencimientoCtaCte, and
' pbxAutorizVencCtaCte can lift that cap after authorization. Closing without OK restores Cls.Pago
' from pagoBackup.
Imports modEntidad
Imports modEntities
Imports modPermisos

Partial Public Class FrmPago
    Inherits Form

    Private Sub HabilitarCargaDeComprobanteParaCtaCte()
        ' Does nothing while the cuenta corriente group is hidden. The comprobante parameter
        ' defaults to NO, so the comprobante field stays off unless the parameter is set to SI.
        If GBCuentaCte.Visible Then
            If parametro.GetValor("NECESITA COMPROBANTE CTA CTE", "NO", "Habilita la carga de comprobante para los pagos en Cta Cte") = "SI" Then
                lblComprobanteCtaCte.Enabled = True
                lblComprobanteCtaCte.Visible = True
                txtComprobanteCtaCte.Enabled = True
                txtComprobanteCtaCte.Visible = True
            Else
                ' With no comprobante row, the due-date label, the picker and the plans grid move
                ' up into the freed space. Moving the picker fires
                ' dtpPrimerVencimiento_LocationChanged, which keeps the lock icon beside it.
                Dim p As Point
                p.X = 23
                p.Y = 23
                lblPrimerVencCtaCte.Location = p
                dtpPrimerVencimiento.Left = lblPrimerVencCtaCte.Right + dtpPrimerVencimiento.Margin.Left
                dtpPrimerVencimiento.Top = 17
                p.X = 26
                p.Y = 44
                dgvPlanesFinanciacion.Location = p

                Dim s As Size
                s.Height = 195
                ' The grid gives up the legend's height when the legend shows. For example, a
                ' 20-pixel legend leaves the grid 175 pixels tall instead of 195.
                If lblLeyendaCC.Visible Then
                    s.Height = s.Height - lblLeyendaCC.Height
                End If
                s.Width = 247
                dgvPlanesFinanciacion.Size = s
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True after setting an error on txtCupon when the coupon clashes with another
    ''' payment. Returns False otherwise, and always returns False for a prefactura.
    ''' </summary>
    Private Function CuponInvalido() As Boolean
        If Not PreFactura Then
            Dim p As pago = New pago
            ' The stored-coupon lookup needs a lote; without one, the fresh pago instance is
            ' checked instead.
            If Cls.Lote.id > 0 Then
                p = Cls.CuponRepetido(Cls.Lote.id, txtCupon.Text)
            End If

            If p.id > 0 Then
                ' A coupon already tied to a recibo counts as repeated even when it belongs to
                ' this same pago. A coupon on a factura or on a bare pago counts only if it
                ' belongs to a different pago.
                If p.recibo_id > 0 Then
                    erpError.SetError(txtCupon, "Cupón repetido (usado en recibo nro " & p.Recibo.nro_recibo & ")")
                ElseIf p.factura_id > 0 And p.id <> Cls.Pago.id Then
                    erpError.SetError(txtCupon, "Cupón repetido (usado en factura nro " & p.Factura.nro_factura & ")")
                ElseIf p.id <> Cls.Pago.id Then
                    erpError.SetError(txtCupon, "Cupón repetido")
                Else
                    Return False
                End If
                Return True
            Else
                ' Also checks the card payments already in memory for this form (lst_pagosTarj):
                ' same posnet, same lote number and same coupon, but a different object than the
                ' one being edited. Find returns Nothing when no element matches.
                If lst_pagosTarj.Find(
                    Function(x) x.Lote_.posnet_id = Cls.Posnet.id And
                                x.Lote_.nro_lote = Cls.Pago.PagoTarjeta.Lote_.nro_lote And
                                x.cupon = txtCupon.Text And
                                x IsNot Cls.Pago.PagoTarjeta) IsNot Nothing Then
                    erpError.SetError(txtCupon, "Cupón repetido en esta factura")
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    Private Sub PlanesFinanciacion()
        If IsNumeric(txtImporte.Text) Then
        End If
    End Sub

    ''' <summary>
    ''' Required only while the deposit group shows. Setting e.Cancel keeps focus in the box and
    ''' makes ValidateChildren in btnAceptar_Click return False. Clearing the error in the other
    ''' cases removes a stale icon once the group is hidden.
    ''' </summary>
    Private Sub txtNroReferencia_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtNroReferencia.Validating
        If GBDeposito.Visible Then
            If txtNroReferencia.TextLength = 0 Then
                erpError.SetError(txtNroReferencia, "Indique el número de referencia")
                e.Cancel = True
            Else
                erpError.SetError(txtNroReferencia, Nothing)
            End If
        Else
            erpError.SetError(txtNroReferencia, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the deposit reference, applied to the cross-transfer reference while that group
    ''' is visible.
    ''' </summary>
    Private Sub txtNroReferenciaTransCruzada_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtNroReferenciaTransCruzada.Validating
        If GBTranferenciaCruzada.Visible Then
            If txtNroReferenciaTransCruzada.TextLength = 0 Then
                erpError.SetError(txtNroReferenciaTransCruzada, "Indique el número de referencia")
                e.Cancel = True
            Else
                erpError.SetError(txtNroReferenciaTransCruzada, Nothing)
            End If
        Else
            erpError.SetError(txtNroReferenciaTransCruzada, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' A SelectedValue of 0 means no bank account was chosen, so acceptance is blocked while the
    ''' deposit group is visible.
    ''' </summary>
    Private Sub cbxCuentaDestino_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles cbxCuentaDestino.Validating
        If GBDeposito.Visible Then
            If cbxCuentaDestino.SelectedValue = 0 Then
                erpError.SetError(cbxCuentaDestino, "Indique la cuenta bancaria.")
                e.Cancel = True
            Else
                erpError.SetError(cbxCuentaDestino, Nothing)
            End If
        Else
            erpError.SetError(cbxCuentaDestino, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The DateTimePicker.Value setter throws when the date falls outside MinDate and MaxDate. An
    ''' out-of-range date therefore only shows a message, and the picker keeps its previous value.
    ''' </summary>
    Private Sub setDateTimePicker(dtp As DateTimePicker, Valor As Date)
        If Valor > dtp.MaxDate Then
            MessageBox.Show("Atención, esta intentando seleccionar una fecha mayor a la permitida", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Valor < dtp.MinDate Then
            MessageBox.Show("Atención, esta intentando seleccionar una fecha menor a la permitida", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            dtp.Value = Valor
        End If
    End Sub

    ''' <summary>
    ''' Reacts only when a row is current and the chosen payment type is exactly CTA CTE.
    ''' </summary>
    Private Sub dgvPlanesFinanciacion_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPlanesFinanciacion.SelectionChanged
        If dgvPlanesFinanciacion.CurrentRow IsNot Nothing Then
            If cbxFormaPago.SelectedItem IsNot Nothing Then
                If CType(cbxFormaPago.SelectedItem, forma_pago).tipo = "CTA CTE" Then
                    Dim pl As planes_financiacion = dgvPlanesFinanciacion.CurrentRow.DataBoundItem
                    ' Recomputes the first due date when the plan or its cuota count differs from
                    ' the stored cuenta corriente data, or when no due date has been stored yet
                    ' (its type's default value).
                    If pl.id <> Cls.Pago.PagoCtaCte.plan_financiacion_id Or pl.cuota <> Cls.Pago.PagoCtaCte.cuotas Or Cls.Pago.PagoCtaCte.vencimiento = dbCOLUMNS.getDefaultValue(Cls.Pago.PagoCtaCte.vencimiento.GetType()) Then
                        Dim ven As Date = pl.CalcularVencimiento(Date.MinValue)
                        ' A stored due date is kept; only an unset one takes the plan's
                        ' calculation. The picker always shows the calculated date, as long as it
                        ' fits the picker's range.
                        If Cls.Pago.PagoCtaCte.vencimiento = dbCOLUMNS.getDefaultValue(Cls.Pago.PagoCtaCte.vencimiento.GetType()) Then
                            Cls.Pago.PagoCtaCte.vencimiento = ven
                        End If
                        setDateTimePicker(dtpPrimerVencimiento, ven)
                        Cls.Pago.PagoCtaCte.plan_financiacion_id = pl.id
                    End If
                    ' Plans whose tipo_vencimiento is MES pick a month from the combo instead of a
                    ' date. With vVencimientoFijo, whichever control shows is disabled.
                    If pl.getAdicional("tipo_vencimiento") = "MES" Then
                        cbxMesPrimerVencimiento.Visible = True
                        cbxMesPrimerVencimiento.Enabled = Not pl.vVencimientoFijo
                        dtpPrimerVencimiento.Visible = False
                    Else
                        cbxMesPrimerVencimiento.Visible = False
                        dtpPrimerVencimiento.Visible = True
                        dtpPrimerVencimiento.Enabled = Not pl.vVencimientoFijo
                    End If
                    ' Each plan change re-locks the due date to that plan's limit.
                    BloquearVencimientoCtaCte()
                End If
            End If
        End If
    End Sub

    Private Sub pbxAutorizVencCtaCte_Click(sender As Object, e As EventArgs) Handles pbxAutorizVencCtaCte.Click
        ' The Tag acts as the lock state and switches between BLOQUEADO and DESBLOQUEADO.
        If pbxAutorizVencCtaCte.Tag = "BLOQUEADO" Then
            Dim f As FrmAutorizar = New FrmAutorizar(ClsVariablesSesion.Instancia, "VENCIMIENTO CTA CTE SUPERIOR AL TOPE", "")
            ' A user already authorized for this permission skips the dialog and jumps straight to
            ' the unlock steps. Other users must pass FrmAutorizar.
            If usuario_autorizado.EstaAutorizado("VENCIMIENTO CTA CTE SUPERIOR AL TOPE", "Autoriza vencimientos superiores al tope", 0) Then
                GoTo DesbloquarCtacte
            ElseIf f.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
DesbloquarCtacte:
                ' Unlocking removes the cap, so any date up to the control's largest supported
                ' date is allowed.
                dtpPrimerVencimiento.MaxDate = DateTimePicker.MaximumDateTime
                ToolTip1.SetToolTip(pbxAutorizVencCtaCte, "Bloquear vencimientos superiores al tope")
                pbxAutorizVencCtaCte.Image = My.Resources.Resources.lock_open
                pbxAutorizVencCtaCte.Tag = "DESBLOQUEADO"
            End If
            f.Dispose()
        Else
            BloquearVencimientoCtaCte()
        End If
    End Sub

    ''' <summary>
    ''' The limits are read per payment method name. The defaults are 24 months for the first due
    ''' date and 36 for the last.
    ''' </summary>
    Private Sub BloquearVencimientoCtaCte()
        Dim fp As forma_pago = cbxFormaPago.SelectedItem
        Dim tfvtope As String = parametro.GetValor("PRIMER VENCIMIENTO TOPE " & fp.nombre.ToUpper.Trim, 24, "Cantidad máxima de meses para el primer vencimiento de una venta con pago: " & fp.nombre.Trim)
        Dim tlvtope As String = parametro.GetValor("ULTIMO VENCIMIENTO TOPE " & fp.nombre.ToUpper.Trim, 36, "Cantidad máxima de meses para el último vencimiento de una venta con pago: " & fp.nombre.Trim)
        Dim cuota As Integer = 0
        If dgvPlanesFinanciacion.CurrentRow IsNot Nothing Then cuota = CType(dgvPlanesFinanciacion.CurrentRow.DataBoundItem, planes_financiacion).cuota
        ' Leaves room for the cuotas after the first one. For example, with caps 24 and 36: 12
        ' cuotas gives 36 − 12 = 24 months; 6 cuotas gives 30, which is then capped to 24; 24
        ' cuotas gives 12.
        Dim cuotasResto As Double = tlvtope - cuota
        If cuotasResto > tfvtope Then
            cuotasResto = tfvtope
        End If
        ' When the stored due date, for the same cuota count, already lies past the limit, the cap
        ' moves out to that date so the existing value stays selectable.
        If cuota = Cls.Pago.PagoCtaCte.cuotas And Cls.Pago.PagoCtaCte.vencimiento > ClsMain.FechaHoy.AddMonths(cuotasResto) Then
            dtpPrimerVencimiento.MaxDate = Cls.Pago.PagoCtaCte.vencimiento
        Else
            dtpPrimerVencimiento.MaxDate = ClsMain.FechaHoy.AddMonths(cuotasResto)
        End If
        pbxAutorizVencCtaCte.Tag = "BLOQUEADO"
        pbxAutorizVencCtaCte.Image = My.Resources.Resources.lock
        ToolTip1.SetToolTip(pbxAutorizVencCtaCte, "Autorizar vencimientos superiores al tope")
    End Sub

    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        Dim fcp As DlgProveedor = New DlgProveedor
        ' The dialog returns the chosen provider through its Tag. Nothing changes unless that
        ' provider has an id above 0.
        If fcp.ShowDialog = DialogResult.OK Then
            Cls.ProveedorDestinatario = fcp.Tag
            If Cls.ProveedorDestinatario.id > 0 Then
                Cls.Pago.PagoCuenta.npProveedorDestinatario_id = Cls.ProveedorDestinatario.id
                ' Picking a destination provider clears any linked orden de pago.
                Cls.Pago.PagoCuenta.orden_pago_id = 0
                lblNonbreProvDestinatario.Text = Cls.ProveedorDestinatario.v_ProveedorAyN
            End If
        End If
    End Sub

    Private Sub dtpPrimerVencimiento_VisibleChanged(sender As Object, e As EventArgs) Handles dtpPrimerVencimiento.VisibleChanged
        ' The lock icon and legend follow the picker, so they hide while the month combo is used.
        ' The legend's visibility also affects the grid height set in
        ' HabilitarCargaDeComprobanteParaCtaCte.
        pbxAutorizVencCtaCte.Visible = dtpPrimerVencimiento.Visible
        lblLeyendaCC.Visible = dtpPrimerVencimiento.Visible
    End Sub

    Private Sub dtpPrimerVencimiento_LocationChanged(sender As Object, e As EventArgs) Handles dtpPrimerVencimiento.LocationChanged
        ' Keeps the lock icon just to the right of the picker, with the icon's left margin as the
        ' gap.
        pbxAutorizVencCtaCte.Left = dtpPrimerVencimiento.Right + pbxAutorizVencCtaCte.Margin.Left
        pbxAutorizVencCtaCte.Top = dtpPrimerVencimiento.Top
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Cross-transfer fields get their extra check only when that group is visible.
        If ValidateChildren() AndAlso
            (Not GBTranferenciaCruzada.Visible OrElse CamposTranferenciaCruzadaValidos) Then
            With Cls.Pago
                ' When only the coupon is being edited (modifCupon), the stored importe and
                ' recargo stay as they were. Otherwise importe comes from the text box and recargo
                ' is reset before a branch may set it.
                If Not modifCupon Then
                    .importe = txtImporte.Text
                    .recargo = 0
                End If
                .Forma_pago = cbxFormaPago.SelectedItem
                .forma_pago_id = .Forma_pago.id
                ' Cleared up front; only the CTA CTE branch below fills it again.
                .PagoCtaCte = Nothing
                If .Forma_pago.tipo.ToUpper = "GIFT CARD" Then
                    ' A gift card must have been queried and usable, and the importe may not
                    ' exceed its balance. Either failure leaves the form open with focus on the
                    ' field to correct.
                    If giftCardConsultada Is Nothing OrElse
                   Not giftCardConsultada.vPuedeUsarse Then
                        MessageBox.Show(Me, "Consultá una gift card válida antes de aceptar el pago.", "Gift Card", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtCodigoGiftCard.Focus()
                        Exit Sub
                    ElseIf CDec(txtImporte.Text) > giftCardConsultada.saldo Then
                        MessageBox.Show(Me, "El importe supera el saldo de la gift card (" & String.Format("{0:C2}", giftCardConsultada.saldo) & ")." &
                      vbCrLf & vbCrLf & "Cargá como máximo ese importe y cobrá la diferencia con otra forma de pago.",
                      "Gift Card", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtImporte.Focus()
                        Exit Sub
                    End If
                    .PagoGiftCard.GiftCard = giftCardConsultada
                    .PagoGiftCard.gift_card_id = giftCardConsultada.id
                End If
                ' The branches below are tested in order, and the first match decides. They use
                ' upper-cased Contains, so a tipo holding both CHEQUE and another keyword is
                ' handled only as a cheque.
                If .Forma_pago.tipo.ToUpper.Contains("CHEQUE") Then
                    .ChequeMovimiento.Pago = Cls.Pago
                    With .ChequeMovimiento.Cheque
                        .Pago = Cls.Pago
                        ' Paying the client uses an own cheque from the chosen company bank
                        ' account, with the company as holder. Otherwise the cheque belongs to a
                        ' third party and its bank and holder are typed in.
                        If PagoAlCliente Then
                            .banco = CType(cbxBancoSucursalCuenta.SelectedItem, banco_sucursal_cuenta).Banco_sucursal.Banco.nombre
                            .banco_sucursal_cuenta_id = CType(cbxBancoSucursalCuenta.SelectedItem, banco_sucursal_cuenta).id
                            .pertenece = "PROPIO"
                            .titular_cuenta = ClsVariablesSesion.Instancia.Empresa.razonsocial
                            .importe = CDec(txtImporte.Text)
                            .e_cheq = Cls.Pago.Forma_pago.tipo = "E-CHEQ CHEQUE PROPIO"
                        Else
                            .banco = txtBanco.Text
                            .titular_cuenta = txtTitularCuenta.Text
                            .pertenece = "TERCERO"
                            .e_cheq = Cls.Pago.Forma_pago.tipo = "E-CHEQ CHEQUE TERCERO"
                        End If
                        .paguese_a = txtPagueseA.Text
                        .fecha_emision = dtpFechaEmision.Value
                        .importe = CDec(txtImporte.Text)
                        .nro_cheque = txtNroCheque.Text
                        .vencimiento = dtpVencimiento.Value
                    End With
                ElseIf .Forma_pago.tipo.ToUpper.Contains("CTA CTE") Then
                    ' Without any financing plans, the cuenta corriente detail is left unfilled.
                    If ClsEnumerados.Instancia.lst_PlanesFinanciacion.Count > 0 Then
                        Dim pf As planes_financiacion
                        pf = dgvPlanesFinanciacion.CurrentRow.DataBoundItem
                        If pf IsNot Nothing Then
                            ' The plan's interest becomes the recargo unless only the coupon is
                            ' being edited.
                            If Not modifCupon Then .recargo = pf.interes
                            With .PagoCtaCte
                                .Pago = Cls.Pago
                                .cuotas = pf.cuota
                                .vencimiento = dtpPrimerVencimiento.Value
                                ' With a month-based plan, the month combo's date replaces the
                                ' picker's value.
                                If cbxMesPrimerVencimiento.Visible Then
                                    .vencimiento = Cls.SeleccionarFecha(cbxMesPrimerVencimiento)
                                End If
                                .comprobante = txtComprobanteCtaCte.Text
                            End With
                        End If
                    End If
                ElseIf .Forma_pago.tipo.ToUpper.Contains("TARJETA") Then
                    .PagoTarjeta = Nothing
                    With .PagoTarjeta
                        .Pago = Cls.Pago
                        .fecha = If(modifCupon, Cls.Pago.PagoTarjeta.fecha, ClsMain.FechaHoy)
                        .Tarjeta_Cobro = CType(cbxPlan.SelectedItem, tarjeta_cobro)
                        .tarjeta_cobro_id = CInt(cbxPlan.SelectedValue)
                        ' With a bank chosen, the card's best promotion is recorded together with
                        ' its bank, merchant and card percentages and the client cap. Without a
                        ' bank, every promotion field is zeroed.
                        If cbxBanco.SelectedValue > 0 Then
                            .Tarjeta_Banco = CType(cbxBanco.SelectedItem, tarjeta_banco)
                            .tarjeta_banco_id = .Tarjeta_Banco.id
                            .v_Promocion = .Tarjeta_Cobro.v_mejor_promocion
                            .Tarjeta_Promocion = .Tarjeta_Cobro.v_mejor_promocion
                            .tarjeta_promocion_id = .Tarjeta_Promocion.id
                            .porcentaje_banco = .Tarjeta_Promocion.porcentaje_banco
                            .porcentaje_comercio = .Tarjeta_Promocion.porcentaje_comercio
                            .porcentaje_tarjeta = .Tarjeta_Promocion.porcentaje_tarjeta
                            .tope_cliente = .Tarjeta_Promocion.tope_cliente
                        Else
                            .tarjeta_banco_id = 0
                            .v_Promocion = Nothing
                            .Tarjeta_Banco = Nothing
                            .tarjeta_promocion_id = 0
                            .Tarjeta_Promocion = Nothing
                            .porcentaje_banco = 0
                            .porcentaje_comercio = 0
                            .porcentaje_tarjeta = 0
                            .tope_cliente = 0
                        End If
                        .setAdicional(pago_tarjeta.vNombreAdicPosnetId, cbxPosnet.SelectedValue)
                        .cuotas = NUDCuotas.Value
                        If lblRecargo.Visible AndAlso Not modifCupon Then
                            ' The card's recargo applies only when there is no best promotion or
                            ' that promotion is not interest-free.
                            If .Tarjeta_Cobro.v_mejor_promocion.id = 0 OrElse Not .Tarjeta_Cobro.v_mejor_promocion.vAdicSinInteres Then
                                Cls.Pago.recargo = .Tarjeta_Cobro.recargo
                            End If
                        End If
                        ' Lote and coupon are recorded for every non-prefactura. For a prefactura
                        ' they are recorded only when the PREFACTURA PAGOS DATOS COMPLETOS
                        ' parameter equals 1.
                        If Not PreFactura Or 1 = parametro.GetValor("PREFACTURA PAGOS DATOS COMPLETOS", 0, "Cuando el comprobante es prefactura y la forma de pago es por ejemplo tarjeta, va a aparecer las opciones de lote y cupón pero no obligatorio") Then
                            If modifCupon Then
                                ' When editing the coupon, the lote is looked up by the typed
                                ' number, and Cls.Lote is set so that CuponInvalido checks against
                                ' it. If no lote is found, lote and coupon stay unchanged.
                                Dim l As lote = Cls.Posnet.GetLote(txtLote.Text)
                                If l IsNot Nothing Then
                                    .Lote_ = l
                                    .lote_id = .Lote_.id
                                    .lote = .Lote_.nro_lote
                                    Cls.Lote = l
                                    ' A non-numeric coupon is neither checked nor stored. A
                                    ' repeated coupon aborts acceptance, and the form stays open
                                    ' showing the error.
                                    If IsNumeric(txtCupon.Text) Then
                                        If CuponInvalido() Then
                                            Exit Sub
                                        Else
                                            .cupon = txtCupon.Text
                                        End If
                                    End If
                                End If
                            Else
                                ' For a new payment, the lote comes from the combo. CuponInvalido
                                ' then uses whatever Cls.Lote currently holds.
                                If cbxLote.SelectedItem IsNot Nothing Then
                                    .Lote_ = cbxLote.SelectedItem
                                    .lote_id = .Lote_.id
                                    .lote = .Lote_.nro_lote
                                    If IsNumeric(txtCupon.Text) Then
                                        If CuponInvalido() Then
                                            Exit Sub
                                        Else
                                            .cupon = txtCupon.Text
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End With 'pago_tarjeta
                ElseIf .Forma_pago.tipo.ToUpper.Contains("RETENCION") Then
                    If Not PreFactura Then
                        With .PagoRetencion
                            .Pago = Cls.Pago
                            .fecha = dtpFechaRetencion.Value
                            .nro_retencion = txtNroRetencion.Text
                            .Retencion = cbxRetencion.SelectedItem
                            .retencion_id = cbxRetencion.SelectedValue
                            ' The whole payment importe counts as the retained amount. The net
                            ' amount is stored only when the text is numeric.
                            .importe_retenido = Cls.Pago.importe
                            If IsNumeric(txtImporteNeto.Text) Then .importe_neto = CDec(txtImporteNeto.Text)
                        End With

                    End If
                ElseIf .Forma_pago.tipo.ToUpper.Contains("VALE") Then
                    With .PagoVale
                        .Pago = Cls.Pago
                        .Convenio = cbxConvenio.SelectedItem
                        .entidad_id = .Convenio.entidad_id
                        .cuotas = CInt(NUDValeCuotas.Value)

                        ' Starts one month before the chosen due date, so cuota i falls i months
                        ' later and the first cuota lands on the chosen date.
                        Dim f As Date = dtpValeVencimiento.Value.AddMonths(-1)
                        .lstPagoValeLinea.Clear()
                        For i As Integer = 1 To .cuotas
                            Dim l As pago_vale_linea = New pago_vale_linea
                            ' UNICO convenios repeat one comprobante number. Otherwise, VB's +
                            ' turns the numeric text into a number and adds the offset: text 1000
                            ' with 3 cuotas gives 1000, 1001 and 1002.
                            If .Convenio.tipo_comprobante = "UNICO" Then
                                l.nro_comprobante = txtValeComprobante.Text
                            Else
                                l.nro_comprobante = txtValeComprobante.Text + (i - 1)
                            End If

                            l.cuota = i
                            ' The first line takes PrimerCuota. Each later line takes importe
                            ' divided by cuotas, so 900 over 3 cuotas gives 300 for each later
                            ' line.
                            If i = 1 Then
                                l.importe = Cls.Pago.PrimerCuota
                            Else
                                l.importe = Cls.Pago.importe / .cuotas
                            End If
                            l.vencimiento = f.AddMonths(i)
                            .lstPagoValeLinea.Add(l)
                        Next

                    End With 'pago_vale


                Else
                    ' When banknotes are tracked, their denominations must add up exactly to the
                    ' importe.
                    If MostrarBilletes() Then
                        If .importe <> .v_lst_Billete.Sum(Function(y) y.denominacion) Then
                            erpError.SetError(lklBilletes, "El total de billetes debe coincidir con el importe.")
                            Exit Sub
                        End If
                    End If
                    .deposito = chkDeposito.Checked
                End If
                ' Sits outside the If/ElseIf chain, so the digital-account detail is filled in
                ' addition to whichever branch above ran.
                If .Forma_pago.tipo.ToUpper.Contains("CUENTA DIGITAL") Then
                    With .PagoDigital
                        .Pago = Cls.Pago
                        .nro_cupon = txtNroCupon.Text
                        .cuenta_digital_id = cbxCuentaDigital.SelectedValue
                    End With
                End If
                ' The bank-account detail is kept only while the deposit or cross-transfer group
                ' shows; otherwise it is cleared.
                If GBDeposito.Visible OrElse GBTranferenciaCruzada.Visible Then
                    CargarPagoCuenta()
                Else
                    .PagoCuenta = Nothing
                End If
            End With
            ' The caller reads the result from Tag. Setting DialogResult to OK before Close keeps
            ' FormClosing from restoring the backup.
            Me.Tag = Cls.Pago
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub CargarPagoCuenta()
        With Cls.Pago
            .PagoCuenta.Pago = Cls.Pago
            ' The deposit group wins when both groups are visible. A deposit records the
            ' destination account by id and leaves the account object empty.
            If GBDeposito.Visible Then

                .PagoCuenta.nro_referencia = txtNroReferencia.Text
                .PagoCuenta.fechahora = dtpFechahoraPagoCuenta.Value
                .PagoCuenta.banco_sucursal_cuenta_id = cbxCuentaDestino.SelectedValue
                .PagoCuenta.Banco_sucursal_cuenta = Nothing
            Else
                .PagoCuenta.nro_referencia = txtNroReferenciaTransCruzada.Text
                .PagoCuenta.fechahora = dtpFechaTransCruzada.Value
                .PagoCuenta.banco_sucursal_cuenta_id = 0
                .PagoCuenta.Banco_sucursal_cuenta = Nothing
                ' The cross-transfer provider comes from Cls.ProveedorDestinatario, which
                ' btnBuscarProveedor_Click sets.
                .PagoCuenta.npProveedorDestinatario_id = Cls.ProveedorDestinatario.id
                .PagoCuenta.npProveedorDestinatario = Cls.ProveedorDestinatario

            End If
        End With
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmPago_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close without OK, whether Cancel, the window's close button or an aborted accept,
        ' rolls Cls.Pago back to the backup taken earlier, if one exists.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then
            If pagoBackup IsNot Nothing Then
                Cls.Pago.RestaurarDesde(pagoBackup)
            End If
        End If
    End Sub

End Class
