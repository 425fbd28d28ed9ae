' Prepares the payment entry form when it opens. It keeps a clone of the incoming payment, then
' fills every combo from the session-wide catalogues in ClsEnumerados and narrows the payment-form
' list by direction, branch, client, parameters and the payments already on the invoice. If the
' payment already has an amount, it copies that payment's stored details back into the controls
' for its payment type. Finally it clears noActualizar and, when a bank cut-off day is configured,
' proposes the month of the first due date.
Imports modFunciones
Imports System.Windows.Forms
Imports System.Threading
Imports modEntities.ClsEnumerados
Imports modEntities.ClsMain
Imports modEstilos.ClsEstilo
Imports modPermisos.ClsPermisos
Imports modFunciones.FuncUtiles
Imports modEntities

Partial Public Class FrmPago
    Inherits System.Windows.Forms.Form


#Region "Metodos Formularios"

#Region "FrmLoad"

    Public Sub FrmPago_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'guardo el pago enviado para poder restaurarlo en caso de cancelar
        If Cls.Pago IsNot Nothing Then
            pagoBackup = Cls.Pago.CloneAll()
        End If

        AplicarEstilo(Me, modEntities.ClsVariablesSesion.Instancia)

        SetearEstiloGrilla()

        ' The parameter is created with default "0" when missing. A non-numeric value falls back
        ' to 0, so the earliest allowed first due date is today. For example, "3" makes the
        ' earliest date today plus three days.
        Dim cantidad_dias As String = modEntities.parametro.GetValor("MINIMO PRIMER VENCIMIENTO CTACTE", "0", "Minimo de dias para el primer vencimiento en pagos de cuenta corriente")
        If Not IsNumeric(cantidad_dias) Then cantidad_dias = 0
        dtpPrimerVencimiento.MinDate = ClsMain.FechaHoy.AddDays(cantidad_dias)

        ' inhabilitarImporte must be set by the caller before the form loads, because it is read
        ' only here.
        txtImporte.Enabled = Not inhabilitarImporte

        ' The two roles swap with the direction of the payment. When paying, the client is the
        ' payee, the company is the account holder and the source is chosen from the company's own
        ' accounts. When collecting, the company is the payee, the client is the holder and the
        ' bank is typed as free text.
        If PagoAlCliente = True Then
            txtPagueseA.Text = Me.Cls.Cliente.AyN
            txtTitularCuenta.Text = ClsVariablesSesion.Instancia.Empresa.razonsocial
            txtTitularCuenta.Enabled = False
            cbxBancoSucursalCuenta.Visible = True
            txtBanco.Visible = False
            With cbxBancoSucursalCuenta
                .ValueMember = "id"
                .DisplayMember = "vCuentaBancoCorto"
                ' Accounts of type "CUENTA TARJETA" are left out of the source-account list. The
                ' same filter is used for the destination-account combo below.
                .DataSource = ClsEnumerados.Instancia.lstBancoSucursalCuentaActivas.Where(Function(c) c.tipo <> "CUENTA TARJETA").ToList
            End With
            lblCuentaDestino.Text = "Cuenta Origen:"
            cbxAjustaAncho(cbxBancoSucursalCuenta)
            lblTitBanco.Text = "Cuenta Bancaria:"
        Else
            txtPagueseA.Text = ClsVariablesSesion.Instancia.Empresa.razonsocial
            txtTitularCuenta.Text = Me.Cls.Cliente.AyN
            cbxBancoSucursalCuenta.Visible = False
            txtBanco.Visible = True
            lblTitBanco.Text = "Banco:"
        End If

        With cbxTarjeta
            .DisplayMember = "nombre"
            .ValueMember = "id"
            ' Offers active cards with an empty lst_Tarjeta. When the current payment form names a
            ' card type, only cards of that type match, compared without case and without
            ' surrounding spaces.
            .DataSource = ClsEnumerados.Instancia.lst_tarjeta.FindAll(Function(x) x.activo = True _
                               AndAlso x.lst_Tarjeta.Count = 0 _
                               AndAlso (
                                           String.IsNullOrWhiteSpace(Cls.Pago.Forma_pago.vTarjetaTipo) _
                                           OrElse (Cls.Pago.Forma_pago.vTarjetaTipo.Trim.ToUpper = x.tipo.Trim.ToUpper)
                                       )
                            )
        End With

        cbxAjustaAncho(cbxTarjeta)
        Dim cantTarjetas As Integer = cbxTarjeta.Items.Count

        With cbxCuentaDestino
            .DisplayMember = "v_Descripcion"
            .ValueMember = "id"
            .DataSource = ClsEnumerados.Instancia.lstBancoSucursalCuentaActivas.Where(Function(c) c.tipo <> "CUENTA TARJETA").ToList
        End With

        cbxAjustaAncho(cbxCuentaDestino)

        With cbxFormaPago
            .DisplayMember = "nombre"
            .ValueMember = "id"
            Dim formas As New List(Of forma_pago)
            ' Both branches keep only forms enabled for the session's branch. Paying keeps those
            ' whose aplicable text contains "proveedor", collecting keeps those containing
            ' "cliente", and both sort by orden.
            If PagoAlCliente Then
                'PAGO LO GENERAL DE LAS EMPRESAS A FAC DE PROV
                formas = ClsEnumerados.Instancia.Formas_Pago.Where(Function(f) f.lst_forma_pago_sucursal.Exists(Function(x) x.sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id) _
                                           And f.aplicable.ToLower.Contains("proveedor")) _
                        .OrderBy(Function(f) f.orden).ToList
            Else
                'COBRO LO GENERAL DE LAS EMPRESAS A FAC DE CLIENTE
                formas = ClsEnumerados.Instancia.Formas_Pago.Where(Function(f) f.lst_forma_pago_sucursal.Exists(Function(x) x.sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id) _
                                             And f.aplicable.ToLower.Contains("cliente")).OrderBy(Function(f) f.orden).ToList

                If Cls.Cliente IsNot Nothing And Cls.Cliente.lst_ClienteClienteCat.Count Then
                    If Cls.Cliente.vLstFormasPagoCategoria.Count > 0 Then
                        ' A non-empty category list replaces the branch-filtered list outright
                        ' rather than narrowing it. Every filter below then works on the category
                        ' list.
                        formas = Cls.Cliente.vLstFormasPagoCategoria
                    End If
                End If

                If Me.Cls.Cliente.id > 0 Then
                    'Si el cliente tiene la opcion "con tarjeta" entonces elimino la opciones no tarjeta de credito o debito
                    If ClsEnumerados.Instancia.lstCaracteristicaActivas.Exists(Function(x) x.tipo = "CLIENTE.OPERA CON") Then
                        ' This runs for any saved client (id > 0) whenever any active
                        ' characteristic has type "CLIENTE.OPERA CON". It keeps only the forms
                        ' accepted by ClsFormasPago.Tarjeta.
                        formas = formas.FindAll(AddressOf ClsFormasPago.Tarjeta)
                    End If
                End If
            End If

            'Si no tiene activada la giftcard entonces elimio las formas de pagos tipo giftcard
            If Not ClsGiftCard.Activo Then
                formas = formas.FindAll(Function(x) x.tipo.Trim.ToUpper <> "GIFT CARD")
            End If

            If Me.ComprobanteFormaPago.Trim.Length > 0 Then
                ' When a comprobante is given, only forms for which hasAdicional reports that
                ' comprobante value stay available.
                formas = formas.FindAll(Function(x) x.hasAdicional("comprobante", Me.ComprobanteFormaPago))
            End If
            If Me.Conciliado.HasValue Then
                ' operacion_conciliada "SI" passes only when Conciliado is True, "NO" only when it
                ' is False, and "AMBOS" (any case) always passes. When Conciliado has no value,
                ' this filter is skipped.
                formas = formas.FindAll(Function(x) (If(x.operacion_conciliada = "SI", Me.Conciliado, False) = True _
                                                     OrElse (x.operacion_conciliada.ToUpper = "AMBOS") = True _
                                                     OrElse (If(x.operacion_conciliada = "NO", Not Me.Conciliado, False) = True)))
            End If

            ' The parameter text "0" or "1" is converted implicitly to Boolean.
            Dim permitirVariosPagosCtaCte As Boolean = parametro.GetValor("PERMITIR VARIOS PAGOS CTA CTE", "0", "1=Permite cargar varios pagos de tipo Cta Cte en factura de cliente. 0=Permite un solo pago Cta Cte.")

            ' Counts the current account payments already on the operation, ignoring rows whose
            ' EstadoFila is "D".
            Dim cantPagosCtaCte As Integer = Cls.lstPagos.FindAll(Function(x) x.Forma_pago.tipo.Trim.ToUpper = "CTA CTE" _
                                                              And x.EstadoFila <> "D").Count

            ' With a single current account payment allowed, the option survives only when the one
            ' existing current account payment is the payment being edited. For example, one
            ' existing current account payment while editing a cash payment sets CuentaCte False,
            ' and the option is removed below.
            If Not permitirVariosPagosCtaCte AndAlso cantPagosCtaCte > 0 Then
                If Not (cantPagosCtaCte = 1 AndAlso Cls.Pago.Forma_pago.tipo.Trim.ToUpper = "CTA CTE") Then
                    CuentaCte = False
                End If
            End If

            ' CuentaCte is also read as it came in, so a caller can remove the option even when no
            ' payment blocks it.
            If Not CuentaCte Then
                formas.RemoveAll(Function(x) x.tipo = "CTA CTE")
            End If

            'Los pagos en efectivo que son vuelto no aceptan formas_pago que no tenga el ajuste de vuelto
            If Cls.Pago.vuelto Then
                formas.RemoveAll(Function(x) x.vAdicVuelto = False)
            End If


            ' Each remaining form is tested on its own, as a one-payment list, against the invoice
            ' lines. The result is stored in npCombinable before the list is bound. The display
            ' switches to vNombreCombinacion and the cuotas column to vCuotaCombinacion, and the
            ' error text is discarded.
            If forma_pago_combinacion.ControlarCombinaciones Then
                .DisplayMember = "vNombreCombinacion"
                colPFcuotas.DataPropertyName = "vCuotaCombinacion"
                For Each fp In formas
                    Dim lstPago As New List(Of pago)
                    lstPago.Add(New pago With {.forma_pago_id = fp.id})
                    Dim err As String = ""
                    fp.npCombinable = forma_pago_combinacion.TienePagosCombinables(Cls.Factura.lst_FacturaLinea, lstPago, err)
                Next
            End If

            'Si es el cliente consumidor final, que no se vea Cta Cte.
            If Cls.Cliente.id <> 0 Then
                ' Only the configured consumer-final client is affected; forms flagged
                ' vExcluirConsumidorFinal are hidden for it.
                If Cls.Cliente.id = cfg_Configuracion.Param_ID_CLIENTE_CONSUMIDOR_FINAL Then
                    formas = formas.FindAll(Function(x) x.vExcluirConsumidorFinal = False)
                End If
            End If

            ' The list is bound only here, after every filter, so the combo never shows a form
            ' that a later rule removes.
            .DataSource = formas
            cbxAjustaAncho(cbxFormaPago)
        End With

        ' The digital-account combo is filled only when the full catalogue, not the filtered list,
        ' has a form whose type contains "cuenta digital". The retention and voucher combos below
        ' use the same test.
        If ClsEnumerados.Instancia.Formas_Pago.Find(Function(x) x.tipo.ToLower.Contains("cuenta digital")) IsNot Nothing Then
            With cbxCuentaDigital
                .DisplayMember = "v_Descripcion"
                .ValueMember = "id"
                .DataSource = ClsEnumerados.Instancia.lst_cuenta_digital
            End With
            cbxAjustaAncho(cbxCuentaDigital)
        End If

        dtpFechahoraPagoCuenta.Value = ClsMain.FechaHora
        dtpFechaTransCruzada.Value = ClsMain.FechaHora

        dtpFechaRetencion.Value = ClsMain.FechaHoy
        ' A retention can be dated today at the latest, never in the future.
        dtpFechaRetencion.MaxDate = ClsMain.FechaHoy

        'Pone la lista de comprobantes retencion activos al tipo SUFRIDA
        If ClsEnumerados.Instancia.Formas_Pago.Find(Function(x) x.tipo.ToLower.Contains("retencion")) IsNot Nothing Then
            With cbxRetencion
                .DisplayMember = "nombre"
                .ValueMember = "id"
                .DataSource = ClsEnumerados.Instancia.lstRetencion.Where(Function(r) r.tipo = "SUFRIDA").ToList
            End With
            cbxAjustaAncho(cbxRetencion)
        End If

        If ClsEnumerados.Instancia.Formas_Pago.Find(Function(x) x.tipo.ToLower.Contains("vale")) IsNot Nothing Then
            With cbxConvenio
                .DisplayMember = "nombre"
                .ValueMember = "entidad_id"
                ' Only agreements accepted by EstaAutorizadoEmpresa are offered. Their value is
                ' entidad_id rather than id.
                Dim LstConvenios As List(Of Convenio) = ClsEnumerados.Instancia.lstConvenios.FindAll(AddressOf Me.EstaAutorizadoEmpresa)

                'La lista de convenios no la puedo asignar al combo, por que sino todos los combos que asigne van a tomar una referencia a esta lista
                If forma_pago_combinacion.ControlarCombinaciones Then
                    .DisplayMember = "vNombreCombinacion"
                    For Each c In LstConvenios
                        Dim lstPago As New List(Of pago)
                        ' Builds a throwaway VALE payment for the agreement's entity, so the
                        ' combination check sees the same shape as a real voucher payment.
                        Dim fp As New forma_pago With {.tipo = "VALE"}
                        Dim fx As New pago_vale With {.entidad_id = c.entidad_id}
                        lstPago.Add(New pago With {.Forma_pago = fp, .PagoVale = fx})
                        Dim err As String = ""
                        c.npCombinable = forma_pago_combinacion.TienePagosCombinables(Cls.Factura.lst_FacturaLinea, lstPago, err)
                    Next
                End If

                .DataSource = LstConvenios
                cbxAjustaAncho(cbxConvenio)
            End With
        End If

        ' A payment with zero amount is treated as new, and the controls keep the defaults set
        ' above.
        If Cls.Pago.importe <> 0 Then

            With Cls.Pago
                ' The stored amount is copied only when the box does not already hold a number, so
                ' a value placed before loading wins.
                If IsNumeric(txtImporte.Text) = False Then txtImporte.Text = .importe
                If .forma_pago_id > 0 Then cbxFormaPago.SelectedValue = .forma_pago_id
                chkDeposito.Checked = .deposito

                ' A linked bank account takes precedence over every type check below. Such a
                ' payment restores only the reference, date and destination account.
                If .PagoCuenta.banco_sucursal_cuenta_id > 0 Then

                    txtNroReferencia.Text = .PagoCuenta.nro_referencia
                    dtpFechahoraPagoCuenta.Value = .PagoCuenta.fechahora
                    cbxCuentaDestino.SelectedValue = .PagoCuenta.banco_sucursal_cuenta_id

                ElseIf (.Forma_pago.tipo.ToUpper = "TRANSFERENCIA CRUZADA") Then

                    txtNroReferenciaTransCruzada.Text = .PagoCuenta.nro_referencia
                    dtpFechaTransCruzada.Value = .PagoCuenta.fechahora
                    Cls.ProveedorDestinatario = .PagoCuenta.npProveedorDestinatario
                    lblNonbreProvDestinatario.Text = .PagoCuenta.npProveedorDestinatario.v_ProveedorAyN

                ElseIf (.Forma_pago.tipo.ToUpper = "RETENCION") Then

                    With .PagoRetencion
                        ' A stored date equal to 1/1/1900 is treated as unset and shown as today.
                        If .fecha = CDate("#1/1/1900 12:00:00 AM#") Then
                            dtpFechaRetencion.Value = ClsVariablesSesion.Instancia.FechaHoy
                        Else
                            dtpFechaRetencion.Value = .fecha
                        End If
                        txtNroRetencion.Text = .nro_retencion
                        cbxRetencion.SelectedValue = .retencion_id
                        txtImporteNeto.Text = .importe_neto
                    End With

                ElseIf (.Forma_pago.tipo.ToUpper = "CHEQUE TERCERO") OrElse (.Forma_pago.tipo.ToUpper = "E-CHEQ CHEQUE TERCERO") Then
                    dtpFechaEmision.Value = .ChequeMovimiento.Cheque.fecha_emision
                    dtpVencimiento.Value = .ChequeMovimiento.Cheque.vencimiento
                    txtNroCheque.Text = .ChequeMovimiento.Cheque.nro_cheque
                    If .ChequeMovimiento.Cheque.titular_cuenta <> "" Then txtTitularCuenta.Text = .ChequeMovimiento.Cheque.titular_cuenta
                    If .ChequeMovimiento.Cheque.paguese_a <> "" Then txtPagueseA.Text = .ChequeMovimiento.Cheque.paguese_a
                    txtBanco.Text = .ChequeMovimiento.Cheque.banco

                ElseIf (.Forma_pago.tipo.ToUpper = "CTA CTE") Then
                    ' The first grid row accepted by EsPlanDelPago becomes the current row. When
                    ' no row matches, the current row is left unchanged.
                    Dim seleccionadas = dgvPlanesFinanciacion.Rows.Cast(Of DataGridViewRow).Where(AddressOf EsPlanDelPago)

                    If seleccionadas.Count > 0 Then
                        Me.dgvPlanesFinanciacion.CurrentCell = seleccionadas.First.Cells(0)
                    End If

                    ' MaxDate is raised first so a stored date beyond it can be shown. The value
                    ' is applied only when it is strictly later than MinDate; otherwise the picker
                    ' keeps its default.
                    If .v_PrimerVencimiento > dtpPrimerVencimiento.MaxDate Then dtpPrimerVencimiento.MaxDate = .v_PrimerVencimiento
                    If .v_PrimerVencimiento > dtpPrimerVencimiento.MinDate Then dtpPrimerVencimiento.Value = .v_PrimerVencimiento

                ElseIf (.Forma_pago.tipo.ToUpper() = "VALE") Then
                    ' A voucher is restored only when it has an entity and at least one line. The
                    ' first line gives the voucher number, and the earliest line due date gives
                    ' the due date.
                    If .PagoVale.entidad_id > 0 And .PagoVale.lstPagoValeLinea.Count > 0 Then
                        cbxConvenio.SelectedValue = .PagoVale.entidad_id
                        txtValeComprobante.Text = .PagoVale.lstPagoValeLinea.First.nro_comprobante
                        NUDValeCuotas.Value = .PagoVale.cuotas
                        dtpValeVencimiento.Value = .PagoVale.lstPagoValeLinea.Min(Function(x) x.vencimiento)
                    End If
                End If

                ' This check uses the displayed form name containing "tarjeta" in any case. It
                ' runs in addition to whichever type branch above was taken.
                If cbxFormaPago.Text.ToLower.Contains("tarjeta") Then

                    cbxTarjeta.SelectedItem = .PagoTarjeta.Tarjeta_Cobro.Tarjeta
                    cbxTarjeta.SelectedValue = .PagoTarjeta.Tarjeta_Cobro.Tarjeta.id
                    CuotaSeleccionado = .PagoTarjeta.cuotas

                    If .PagoTarjeta.tarjeta_banco_id > 0 Then cbxBanco.SelectedValue = .PagoTarjeta.tarjeta_banco_id
                    BancoIdSeleccionado = .PagoTarjeta.Tarjeta_Banco.banco_id

                    cbxPosnet.SelectedValue = .PagoTarjeta.vAdicPosnetId
                    PosnetIdSeleccionado = .PagoTarjeta.vAdicPosnetId

                    cbxPlan.SelectedValue = .PagoTarjeta.tarjeta_cobro_id

                    ' Zero or negative installments are shown as 1.
                    NUDCuotas.Value = If(.PagoTarjeta.cuotas > 0, .PagoTarjeta.cuotas, 1)

                    txtCupon.Text = .PagoTarjeta.cupon
                    ' With modifCupon the batch is typed as free text. Otherwise it is selected by
                    ' id, or, when the id is 0, by the first combo item with the same batch
                    ' number.
                    If .PagoTarjeta.Lote_.nro_lote > 0 Then
                        If modifCupon Then
                            txtLote.Text = .PagoTarjeta.Lote_.nro_lote
                            txtLote.Visible = True
                            cbxLote.Visible = False
                        Else
                            If .PagoTarjeta.Lote_.id <> 0 Then
                                cbxLote.SelectedValue = .PagoTarjeta.Lote_.id
                            Else
                                For Each l In cbxLote.Items()
                                    If CType(l, lote).nro_lote = .PagoTarjeta.Lote_.nro_lote Then
                                        cbxLote.SelectedIndex = cbxLote.Items.IndexOf(l)
                                        Exit For
                                    End If
                                Next
                            End If
                            txtLote.Text = .PagoTarjeta.Lote_.nro_lote
                        End If
                    End If
                End If

            End With


        End If

        ' noActualizar is cleared only after every combo is bound and the stored payment is copied
        ' into the controls.
        noActualizar = False

        ' "00" turns off the suggestion, and the month list is loaded only when a cut-off day is
        ' set.
        If parametro.GetValor("CORTE_BANCARIO", "00", "Dia del corte bancario.Sugiere la fecha de vto., si la fecha actual es <= al corte, entonces el vto. es el ultimo dia del mes en curso, sino si es > el vto. es el ultimo dia del mes siguiente. Si es 00 no sugiere vto.") <> "00" Then
            cbxMesPrimerVencimiento.DataSource = ClsPago.ArmarListaMeses()
            Dim mes As String
            Dim anio As String
            With Thread.CurrentThread.CurrentCulture.DateTimeFormat
                ' Both sides are two-character strings, so the text comparison follows day order.
                ' With cut-off "15", day 7 gives "07" <= "15" and proposes the current month,
                ' while day 20 gives "20" and proposes the next month, rolling into the next year
                ' after December.
                If FuncUtiles.CerosAIzq(ClsMain.FechaHoy.Day, 2).ToString <= parametro.GetValor("CORTE_BANCARIO", "00", "Determina el dia del corte bancario.Sirve para sugerir la fecha de vencimiento, si la fecha acutal es menor al corte, entonces el vencimiento es el ultimo dia del mes en curso, sino si es mayor entonces el vencimiento es el ultimo dia del mes siguiente. Si es 00 no se sugiere vencimiento.") Then
                    mes = .GetMonthName(ClsMain.FechaHoy.Month).ToUpper
                    anio = ClsMain.FechaHoy.Year
                    cbxMesPrimerVencimiento.SelectedItem = mes & " " & anio
                Else
                    mes = .GetMonthName(ClsMain.FechaHoy.AddMonths(1).Month).ToUpper
                    anio = ClsMain.FechaHoy.AddMonths(1).Year
                    cbxMesPrimerVencimiento.SelectedItem = mes & " " & anio
                End If
                If Cls.Pago.v_PrimerVencimiento > cbxMesPrimerVencimiento.SelectedItem Then
                    cbxMesPrimerVencimiento.SelectedItem = .GetMonthName(Cls.Pago.v_PrimerVencimiento.Month).ToUpper & " " & Cls.Pago.v_PrimerVencimiento.Year.ToString.ToUpper
                End If
            End With
        End If

    End Sub

#End Region

#End Region

End Class
