Imports modEntities
Imports modTarjeta
Imports Xunit

''' <summary>The payment dialogs: FrmPago (each payment kind), FrmPagoLiquidacion and FrmPagoTarjeta.</summary>
Public Class PagoTests
    ''' <summary>
    ''' One shared Random supplies the terminal, batch and convenio numbers, so these values differ
    ''' from run to run and from test to test.
    ''' </summary>
    Private Shared ReadOnly azar As New Random()

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Sesion.Conectar runs before every
    ''' test in this class.
    ''' </summary>
    Public Sub New()
        Sesion.Conectar()
    End Sub

    ''' <summary>A card with a 3-instalment plan, a bank with a promotion, a merchant and a terminal of branch 1.</summary>
    Private Class DatosTarjeta
        Public t As tarjeta, plan As tarjeta_cobro, pos As posnet, tb As tarjeta_banco, promo As tarjeta_promocion
    End Class

    ''' <summary>
    ''' The rows are inserted in dependency order: card, plan, terminal, bank link, merchant,
    ''' merchant–terminal link, promotion, then the promotion's links to plan and bank. Each later
    ''' row reads the id left on an earlier object by its Insert.
    ''' </summary>
    Private Shared Function CrearTarjeta() As DatosTarjeta
        Dim d As New DatosTarjeta
        d.t = New tarjeta With {.nombre = Unico("VISA"), .cuit = "20-12345678-6", .activo = True, .tipo = "CREDITO"}
        d.t.Insert(Nothing, Nothing)
        ' The plan is in force from a year back to fifty years ahead, so today always falls inside
        ' it. Its recargo of 10 is the surcharge PagoConTarjeta expects on the payment.
        d.plan = New tarjeta_cobro With {.tarjeta_id = d.t.id, .activo = True, .cuota = 3, .plan = "3 CUOTAS", .tipo = "DIAS", .pago_dias = 10, .recargo = 10, .desde = Today.AddYears(-1), .hasta = Today.AddYears(50)}
        d.plan.Insert(Nothing, Nothing)
        ' The terminal belongs to branch 1 and locality 1. PagoConFrmPagoTarjeta later moves it to
        ' locality 4.
        d.pos = New posnet With {.sucursal_id = 1, .localidad_id = 1, .nro_posnet = azar.Next(1, 99999), .descripcion = Unico("POS")}
        d.pos.Insert(Nothing, Nothing)
        d.tb = New tarjeta_banco With {.tarjeta_id = d.t.id, .banco_id = 2}
        d.tb.Insert(Nothing, Nothing)
        ' The merchant's banco_sucursal_cuenta_id of 1 is the only destination account
        ' PagoDeLiquidacion expects FrmPagoLiquidacion to offer.
        Dim com As New tarjeta_comercio With {.tarjeta_id = d.t.id, .nro_comercio = Unico("C"), .banco_sucursal_cuenta_id = 1}
        com.Insert(Nothing, Nothing)
        Call New tarjeta_comercio_posnet With {.tarjeta_comercio_id = com.id, .posnet_id = d.pos.id}.Insert(Nothing, Nothing)
        ' The promotion runs from yesterday to 30 days on, so it covers today. porcentaje_banco 5
        ' and tope_cliente 500 are the values the tests read back from the payment.
        d.promo = New tarjeta_promocion With {.nombre = Unico("PROMO"), .desde = Today.AddDays(-1), .hasta = Today.AddDays(30), .porcentaje_banco = 5, .porcentaje_comercio = 3, .porcentaje_tarjeta = 2, .tope_cliente = 500}
        d.promo.Insert(Nothing, Nothing)
        ' The link is marked predeterminada. PagoConTarjeta expects this promotion on the payment
        ' without ever picking one.
        Call New tarjeta_promocion_plan With {.tarjeta_cobro_id = d.plan.id, .tarjeta_promocion_id = d.promo.id, .predeterminada = True}.Insert(Nothing, Nothing)
        Call New tarjeta_banco_promocion With {.tarjeta_banco_id = d.tb.id, .tarjeta_promocion_id = d.promo.id}.Insert(Nothing, Nothing)
        ' ClsEnumerados.Instancia is reset after the inserts, as the other tests here do after
        ' adding rows that a screen must then list.
        ClsEnumerados.Instancia = Nothing
        Return d
    End Function

    ''' <summary>Opens FrmPago for a new payment of that amount, as a sale does, and chooses the payment form.</summary>
    Private Shared Function Abrir(formaPagoId As Integer, importe As Decimal, Optional p As pago = Nothing) As FrmPago
        ' The payment form is chosen after Show, and the amount is typed only after that choice.
        ' Changing the form can rewrite the amount box, as the peso-to-dollar case in
        ' PagoConGiftCardYBilletes shows.
        Dim f As New FrmPago(ClsVariablesSesion.Instancia, If(p, New pago), False, importe)
        f.Show() : Esperar()
        f.cbxFormaPago.SelectedValue = formaPagoId : Esperar(100)
        PagoTests.Importe(f).Text = importe.ToString()
        Return f
    End Function

    ''' <summary>Answers the FrmLote the screen opens with a new batch of that number.</summary>
    Private Shared Sub ResponderLote(nro As Integer)
        ' The handler is queued before the click that opens FrmLote, as every caller here does. It
        ' fills in the batch number and accepts.
        Respuestas.Enqueue(Sub(l)
                               DirectCast(l, FrmLote).txtNroLote.Text = nro.ToString()
                               DirectCast(l, FrmLote).btnAceptar.PerformClick()
                           End Sub)
    End Sub

    ''' <summary>
    ''' The search with searchAllChildren True also looks inside nested containers. Indexing (0)
    ''' throws if neither form has a control named txtImporte.
    ''' </summary>
    Private Shared Function Importe(f As Form) As TextBox
        Return f.Controls.Find("txtImporte", True)(0)
    End Function

    ''' <summary>
    ''' The accepted pago comes back in the form's Tag. It is returned only after asserting
    ''' DialogResult.OK, so a refused accept fails the test here.
    ''' </summary>
    Private Shared Function Aceptar(f As Form, boton As Button) As pago
        boton.PerformClick() : Esperar()
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Return f.Tag
    End Function

    <Fact>
    Public Sub PagoConTarjeta()
        Dim d = CrearTarjeta()
        Dim nroLote = azar.Next(1, 99999)
        Dim f = Abrir(2, 1000)
        f.cbxTarjeta.SelectedValue = d.t.id : Esperar(100)
        f.cbxPosnet.SelectedValue = d.pos.id : Esperar(100)
        f.cbxBanco.SelectedValue = d.tb.id : Esperar(100)
        f.cbxPlan.SelectedValue = d.plan.id : Esperar(100)
        ResponderLote(nroLote)
        ' The queued answer fills FrmLote with nroLote. That number is then expected in .lote, and
        ' the batch's posnet_id is expected to be the chosen terminal.
        f.btoNuevoLote.PerformClick() : Esperar()
        f.txtCupon.Text = "4711"
        Dim p = Aceptar(f, f.btnAceptar)
        With p.PagoTarjeta
            Assert.Equal(1000D, p.importe)
            ' The surcharge of 10 is the plan's recargo, set in CrearTarjeta.
            Assert.Equal(10D, p.recargo)
            Assert.Equal(d.plan.id, .tarjeta_cobro_id)
            Assert.Equal(3, .cuotas)
            Assert.Equal(d.promo.id, .tarjeta_promocion_id)
            Assert.Equal(5D, .porcentaje_banco)
            ' vAdicPosnetId is converted with CInt before it is compared with the terminal id.
            Assert.Equal(d.pos.id, CInt(.vAdicPosnetId))
            Assert.Equal(nroLote, .lote)
            Assert.Equal(d.pos.id, .Lote_.posnet_id)
            Assert.Equal(4711, .cupon)
        End With
    End Sub

    ''' <summary>
    ''' DlgLotes' "Modificar Cupon": a coupon number another payment of the batch already has is refused
    ''' and the dialog stays open; Cancel then gives the payment back as it was.
    ''' </summary>
    <Fact>
    Public Sub CuponRepetidoYCancelar()
        Dim d = CrearTarjeta()
        ' The batch is inserted directly, holding two card payments with coupons 101 and 102. The
        ' second payment is the one edited.
        Dim l As New lote With {.posnet_id = d.pos.id, .nro_lote = azar.Next(1, 99999), .fecha_apertura = Now}
        l.Insert(Nothing, Nothing)
        Dim pagos As New List(Of pago)
        For Each cupon In {101, 102}
            Dim p As New pago With {.forma_pago_id = 2, .importe = 500}
            p.Insert(Nothing, Nothing)
            Dim pt As New pago_tarjeta With {.pago_id = p.id, .lote_id = l.id, .lote = l.nro_lote, .cupon = cupon, .cuotas = 3, .tarjeta_cobro_id = d.plan.id, .tarjeta_banco_id = d.tb.id, .fecha = Today}
            ' The terminal id is stored under the name pago_tarjeta.vNombreAdicPosnetId.
            ' PagoConTarjeta reads it back as vAdicPosnetId.
            pt.setAdicional(pago_tarjeta.vNombreAdicPosnetId, d.pos.id)
            pt.Insert(Nothing, Nothing)
            pagos.Add(p)
        Next
        ' The payment is reloaded with FillById, so the form opens on the stored values. The same
        ' argument list is used again to reopen it.
        Dim pg = pago.FillById(pagos(1).id, Nothing)
        Dim f As New FrmPago(ClsVariablesSesion.Instancia, pg, False, 0, Nothing, False, True, Nothing, True, Nothing, False, Nothing)
        f.Show() : Esperar()
        Assert.Equal(l.nro_lote.ToString(), f.txtLote.Text)
        Assert.Equal("102", f.txtCupon.Text)
        f.txtCupon.Text = "101"
        f.btnAceptar.PerformClick() : Esperar()
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
        Assert.Contains("repetido", f.erpError.GetError(f.txtCupon))
        f.btnCancelar.PerformClick() : Esperar()
        ' After Cancel, the object passed in still holds coupon 102 and amount 500: the refused
        ' edit never reached it.
        Assert.Equal(102, pg.PagoTarjeta.cupon)
        Assert.Equal(500D, pg.importe)
        ' A free number is taken.
        f = New FrmPago(ClsVariablesSesion.Instancia, pg, False, 0, Nothing, False, True, Nothing, True, Nothing, False, Nothing)
        f.Show() : Esperar()
        ' 103 is not used by any payment of the batch, so this accept must succeed.
        f.txtCupon.Text = "103"
        Assert.Equal(103, Aceptar(f, f.btnAceptar).PagoTarjeta.cupon)
    End Sub

    <Fact>
    Public Sub PagoConChequeTransferenciaYCuentaDigital()
        Dim f = Abrir(4, 300)
        f.txtBanco.Text = "BANCO NACION"
        f.txtNroCheque.Text = "998877"
        f.dtpFechaEmision.Value = Today
        f.dtpVencimiento.Value = Today.AddDays(30)
        ' The cheque's pertenece of TERCERO is set by the form, not by the test.
        Dim c = Aceptar(f, f.btnAceptar).ChequeMovimiento.Cheque
        Assert.Equal("998877", c.nro_cheque)
        Assert.Equal("TERCERO", c.pertenece)
        Assert.Equal(300D, c.importe)
        ' Only the date part is compared, so any time stored with the due date does not matter.
        Assert.Equal(Today.AddDays(30), c.vencimiento.Date)

        f = Abrir(5, 400)
        f.cbxCuentaDestino.SelectedValue = 2
        f.txtNroReferencia.Text = "REF-1"
        Dim t = Aceptar(f, f.btnAceptar)
        Assert.Equal(2, t.PagoCuenta.banco_sucursal_cuenta_id)
        Assert.Equal("REF-1", t.PagoCuenta.nro_referencia)

        f = Abrir(10, 250)
        f.cbxCuentaDigital.SelectedValue = 2
        f.txtNroCupon.Text = "MP-77"
        Dim dig = Aceptar(f, f.btnAceptar).PagoDigital
        Assert.Equal(2, dig.cuenta_digital_id)
        Assert.Equal("MP-77", dig.nro_cupon)
    End Sub

    <Fact>
    Public Sub PagoEnCuentaCorrienteConPlan()
        ' The plan has 6 instalments and interest 7. The test expects the interest as the
        ' payment's recargo, and the cuota count as PagoCtaCte.cuotas.
        Dim pf As New planes_financiacion With {.empresa_id = 1, .forma_pago_id = 6, .cuota = 6, .interes = 7, .dias_vencimiento = 30, .adicional = "tipo_vencimiento=DIAS"}
        pf.Insert(Nothing, Nothing)
        ClsEnumerados.Instancia = Nothing
        Dim f = Abrir(6, 1000)
        ' The row is found through the late-bound id of its bound item. First throws if the screen
        ' does not list the new plan.
        Dim fila = f.dgvPlanesFinanciacion.Rows.Cast(Of DataGridViewRow).First(Function(r) r.DataBoundItem.id = pf.id)
        ' Setting CurrentCell makes this row the grid's current row, which is how the plan is
        ' chosen.
        f.dgvPlanesFinanciacion.CurrentCell = fila.Cells(0) : Esperar(100)
        Dim p = Aceptar(f, f.btnAceptar)
        Assert.Equal(pf.cuota, p.PagoCtaCte.cuotas)
        Assert.Equal(7D, p.recargo)
        Assert.Equal(f.dtpPrimerVencimiento.Value.Date, p.PagoCtaCte.vencimiento.Date)
        ' Reopened, the payment's plan is the current row again.
        f = New FrmPago(ClsVariablesSesion.Instancia, p, False, 0)
        f.Show() : Esperar()
        Assert.Equal(6, CType(f.dgvPlanesFinanciacion.CurrentRow.DataBoundItem, planes_financiacion).cuota)
    End Sub

    <Fact>
    Public Sub PagoConRetencionYVale()
        Dim f = Abrir(7, 120)
        f.cbxRetencion.SelectedValue = 2
        f.txtNroRetencion.Text = "R-55"
        ' The amount of 120 typed through Abrir is expected as importe_retenido, while the net
        ' amount of 1200 comes from its own box.
        f.txtImporteNeto.Text = "1200"
        Dim r = Aceptar(f, f.btnAceptar).PagoRetencion
        Assert.Equal(2, r.retencion_id)
        Assert.Equal("R-55", r.nro_retencion)
        Assert.Equal(120D, r.importe_retenido)
        Assert.Equal(1200D, r.importe_neto)

        ' entidad_id is random because it is the value the convenio combo selects by.
        Dim conv As New Convenio With {.entidad_id = azar.Next(1000, 99999), .empresa_id = 1, .nombre = Unico("MUTUAL"), .tipo_comprobante = "VALE"}
        conv.Insert(Nothing, Nothing)
        ClsEnumerados.Instancia = Nothing
        f = Abrir(8, 300)
        f.cbxConvenio.SelectedValue = conv.entidad_id
        f.txtValeComprobante.Text = "500"
        ' Three instalments starting at voucher 500 are expected to give vouchers 500, 501 and
        ' 502.
        f.NUDValeCuotas.Value = 3
        f.dtpValeVencimiento.Value = Today.AddDays(10)
        Dim v = Aceptar(f, f.btnAceptar).PagoVale
        Assert.Equal(conv.entidad_id, v.entidad_id)
        Assert.Equal({"500", "501", "502"}, v.lstPagoValeLinea.Select(Function(x) CStr(x.nro_comprobante)).ToArray())
        ' The third line's expected date is the chosen date moved back one month and then forward
        ' three. Near a month's end this can differ from AddMonths(2): a chosen 31 March gives 28
        ' February, then 28 May.
        Assert.Equal(Today.AddDays(10).AddMonths(-1).AddMonths(3), v.lstPagoValeLinea(2).vencimiento.Date)
    End Sub

    <Fact>
    Public Sub PagoConGiftCardYBilletes()
        ' Spaces are removed from the unique code before it is saved and typed into the lookup
        ' box.
        Dim g As New gift_card With {.codigo = Unico("GC").Replace(" ", ""), .saldo = 800, .vencimiento = Today.AddYears(1)}
        g.Insert(Nothing, Nothing)
        Dim f = Abrir(9, 1000)
        f.txtCodigoGiftCard.Text = g.codigo
        f.btnConsultarGiftCard.PerformClick() : Esperar(100)
        ' The amount is cut down to the card's balance.
        Assert.Equal(800D, CDec(Importe(f).Text))
        Assert.Equal(g.id, Aceptar(f, f.btnAceptar).PagoGiftCard.gift_card_id)

        ' Cash in dollars: the notes chosen in DlgBilletes must add up to the amount.
        f = Abrir(11, 100)
        Assert.True(f.lklBilletes.Visible)
        ' Accepting in dollars before choosing any notes is refused.
        f.btnAceptar.PerformClick() : Esperar()
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
        Respuestas.Enqueue(Sub(b)
                               Dim dlg = DirectCast(b, DlgBilletes)
                               dlg.dgvBilletes.ClearSelection()
                               ' Only the row whose bound id is 6 is left selected in DlgBilletes.
                               dlg.dgvBilletes.Rows.Cast(Of DataGridViewRow).First(Function(r) r.DataBoundItem.id = 6).Selected = True
                               dlg.btnAceptar.PerformClick()
                           End Sub)
        ' LinkLabel has no public click method, so its protected OnLinkClicked is invoked by
        ' reflection. This raises the form's LinkClicked handler with a null link.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lklBilletes, {New LinkLabelLinkClickedEventArgs(Nothing)})
        Esperar()
        Dim p = Aceptar(f, f.btnAceptar)
        Assert.Equal({6}, p.v_lst_Billete.Select(Function(b) b.id).ToArray())

        ' From pesos to dollars the amount is converted at the dollar's rate (1000).
        f = Abrir(1, 500)
        ' 500 pesos switched to form 11 at a rate of 1000 gives 500 / 1000 = 0.5.
        f.cbxFormaPago.SelectedValue = 11 : Esperar(100)
        Assert.Equal(0.5D, CDec(Importe(f).Text))
    End Sub

    <Fact>
    Public Sub PagoDeLiquidacion()
        Dim d = CrearTarjeta()
        ' The settlement points at the merchant CrearTarjeta inserted, reached through the card's
        ' lst_TarjetaComercio.
        Dim liq As New tarjeta_liquidacion With {.tarjeta_id = d.t.id, .tarjeta_comercio_id = d.t.lst_TarjetaComercio.First.id, .nro_liquidacion = Unico("L"), .fecha = Today}
        liq.Insert(Nothing, Nothing)
        Dim f As New FrmPagoLiquidacion(900, liq)
        f.Show() : Esperar()
        ' Only the forms meant for card settlements are offered.
        Dim formas = CType(f.cbxFormaPago.DataSource, List(Of forma_pago)).Select(Function(x) x.id).ToList()
        ' Form 2 is the card form used in PagoConTarjeta, and the settlement screen must not offer
        ' it.
        Assert.True(formas.Contains(4) AndAlso formas.Contains(5) AndAlso Not formas.Contains(2))
        f.cbxFormaPago.SelectedValue = 5 : Esperar(100)
        Assert.Equal({1}, CType(f.cbxCuentaDestino.DataSource, IList).Cast(Of banco_sucursal_cuenta).Select(Function(x) x.id).ToArray())
        f.txtNroReferencia.Text = "LIQ-1"
        Dim p = Aceptar(f, f.btnAceptar)
        Assert.Equal(900D, p.importe)
        Assert.Equal(1, p.PagoCuenta.banco_sucursal_cuenta_id)

        ' This second constructor takes a pago instead of an amount, so the amount is typed after
        ' choosing the cheque form.
        f = New FrmPagoLiquidacion(New pago, liq)
        f.Show() : Esperar()
        f.cbxFormaPago.SelectedValue = 4 : Esperar(100)
        Importe(f).Text = "150"
        f.txtBanco.Text = "BANCO GALICIA"
        f.txtNroCheque.Text = "1234"
        ' The account holder is expected to be filled with the card's name, without the test
        ' typing it.
        Assert.Equal(d.t.nombre, f.txtTitularCuenta.Text)
        Dim c = Aceptar(f, f.btnAceptar).ChequeMovimiento.Cheque
        Assert.Equal("1234", c.nro_cheque)
        Assert.Equal(d.t.nombre, c.titular_cuenta)
    End Sub

    <Fact>
    Public Sub PagoConFrmPagoTarjeta()
        Dim d = CrearTarjeta()
        ' The plan and the terminal are of another locality than the other terminals.
        d.pos.localidad_id = 4 : d.pos.Update(Nothing, Nothing)
        d.plan.localidad_id = 4 : d.plan.Update(Nothing, Nothing)
        Dim nroLote = azar.Next(1, 99999)
        Dim otro As New pago
        Dim p As New pago
        ' The payment comes in an open batch of another terminal, which the screen shows first.
        Dim previo As New lote With {.posnet_id = PosnetTests.CrearPosnet(1).id, .nro_lote = nroLote + 1, .fecha_apertura = Now}
        previo.Insert(Nothing, Nothing)
        p.PagoTarjeta.Lote_ = previo
        ClsEnumerados.Instancia = Nothing
        Dim llamado = p
        Dim f As New FrmPagoTarjeta(ClsVariablesSesion.Instancia, p, False, 2000, New List(Of pago) From {otro})
        ' The caller's payment is left as it was given.
        Assert.Same(llamado, p)
        f.Show() : Esperar()
        f.cbxTarjeta.SelectedValue = d.t.id : Esperar(100)
        f.cbxFormaPago.SelectedValue = 2 : Esperar()
        ' The terminal chosen has no open batch: FrmLote is cancelled, and the other's batch is gone.
        Respuestas.Enqueue(Sub(l) l.Close())
        f.cbxPosnet.SelectedValue = d.pos.id : Esperar(100)
        Assert.Equal(0, f.cbxLote.Items.Count)
        ' With no bank, the plans offered are those valid at the terminal's locality.
        Assert.Equal({d.plan.id}, CType(f.cbxPlan.DataSource, List(Of tarjeta_cobro)).Select(Function(x) x.id).ToArray())
        ResponderLote(nroLote)
        f.btoNuevoLote.PerformClick() : Esperar()
        f.cbxBanco.SelectedValue = d.tb.id : Esperar(100)
        f.cbxPlan.SelectedValue = d.plan.id : Esperar(100)
        ' Two instalments override the plan's three, and .cuotas is expected to be 2.
        f.NUDCuotas.Value = 2
        f.txtCupon.Text = "321"
        Dim r = Aceptar(f, f.btnAceptar)
        With r.PagoTarjeta
            Assert.Equal(2000D, r.importe)
            Assert.Equal(d.plan.id, .tarjeta_cobro_id)
            Assert.Equal(d.tb.id, .tarjeta_banco_id)
            Assert.Equal(d.promo.id, .tarjeta_promocion_id)
            ' The client cap of 500 comes from the promotion, not from anything typed on the
            ' screen.
            Assert.Equal(500D, .tope_cliente)
            Assert.Equal(2, .cuotas)
            Assert.Equal(nroLote, .lote)
            Assert.Equal(321, .cupon)
        End With
    End Sub
End Class
