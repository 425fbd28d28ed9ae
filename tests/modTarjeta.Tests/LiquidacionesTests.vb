Imports modEntities
Imports modReportes
Imports modTarjeta
Imports Xunit

''' <summary>The settlements list (FrmLiquidaciones) and what it opens.</summary>
Public Class LiquidacionesTests
    ''' <summary>
    ''' Session connection shared by every insert and lookup in these tests; each insert passes
    ''' Nothing as its second argument.
    ''' </summary>
    Private ReadOnly conn As MySql.Data.MySqlClient.MySqlConnection

    ''' <summary>A card with its plan, posnet, merchant and batch, as the card screens leave them.</summary>
    Private Class Comercio
        ''' <summary>
        ''' Cupon starts at 100 and Liquidar raises it before use, so a merchant's first coupon is
        ''' 101, its second 102, and each coupon number stays unique within one Comercio.
        ''' </summary>
        Public Tarjeta As tarjeta, Plan As tarjeta_cobro, TarjetaComercio As tarjeta_comercio, Lote As lote, Cupon As Integer = 100
    End Class

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test connects and takes the session's
    ''' connection again before any helper runs.
    ''' </summary>
    Public Sub New()
        Sesion.Conectar()
        conn = ClsVariablesSesion.Instancia.getConn
    End Sub

    ''' <summary>
    ''' Builds the chain the settlement screens need, in dependency order: card, plan, terminal,
    ''' merchant number, merchant-to-terminal link, then batch 5 on that terminal. The card name is
    ''' made unique, so searching by this card's id only finds this test's settlements.
    ''' </summary>
    Private Function NuevoComercio() As Comercio
        Dim c As New Comercio With {.Tarjeta = New tarjeta With {.nombre = Unico("LIQ"), .cuit = "20-12345678-6", .activo = True, .cuenta_id = 3, .tipo = "CREDITO"}}
        c.Tarjeta.Insert(conn, Nothing)
        ' The plan's validity runs from a year ago to fifty years ahead, so Today always falls
        ' inside it.
        c.Plan = New tarjeta_cobro With {.tarjeta_id = c.Tarjeta.id, .plan = "CONTADO", .cuota = 1, .activo = True, .tipo = "DIAS", .pago_dias = 10, .desde = Today.AddYears(-1), .hasta = Today.AddYears(50)}
        c.Plan.Insert(conn, Nothing)
        Dim pos As New posnet With {.descripcion = c.Tarjeta.nombre, .sucursal_id = 1, .localidad_id = 1, .nro_posnet = 1}
        pos.Insert(conn, Nothing)
        ' The merchant number comes from the card id (card 42 gives "C42"), and Liquidar reuses it
        ' as the settlement's nro_establecimiento.
        c.TarjetaComercio = New tarjeta_comercio With {.tarjeta_id = c.Tarjeta.id, .nro_comercio = "C" & c.Tarjeta.id, .banco_sucursal_cuenta_id = 1}
        c.TarjetaComercio.Insert(conn, Nothing)
        Call New tarjeta_comercio_posnet With {.tarjeta_comercio_id = c.TarjetaComercio.id, .posnet_id = pos.id}.Insert(conn, Nothing)
        ' Batch number 5 matches the "5/" prefix of each coupon's receipt and the lote = 5 that
        ' Liquidar puts on each pago_tarjeta.
        c.Lote = New lote With {.posnet_id = pos.id, .nro_lote = 5, .fecha_apertura = Today, .usuario_id = 1}
        c.Lote.Insert(conn, Nothing)
        Return c
    End Function

    ''' <summary>
    ''' A settlement of one 1000 coupon (with its sale's ledger line) less a 30 extra cost, saved as
    ''' FrmConciliacionTarjetas saves one; conPago adds the 970 transfer that pays it.
    ''' </summary>
    Private Function Liquidar(c As Comercio, tipoPago As String, conPago As Boolean) As tarjeta_liquidacion
        ' Raised before use, so the first call makes coupon 101, with receipt "5/101".
        c.Cupon += 1
        Dim venta As New proceso("CUPON TARJETA", "5/" & c.Cupon, Nothing)
        venta.Insert(conn, Nothing)
        Dim p As New pago With {.forma_pago_id = 2, .importe = 1000, .proceso_id = venta.id}
        p.Insert(conn, Nothing)
        ' The sale's 1000 line on account 3 (the card's cuenta_id) falls due 10 days out, the same
        ' as the plan's pago_dias.
        Call New libro_diario(3, 1000, 0, True, Today.AddDays(10), venta.id, 1, 1, True, "5/" & c.Cupon).Insert(conn, Nothing)
        Dim cupon As New pago_tarjeta With {.pago_id = p.id, .tarjeta_cobro_id = c.Plan.id, .lote_id = c.Lote.id, .lote = 5, .cupon = c.Cupon, .fecha = Today, .cuotas = 1}
        cupon.Insert(conn, Nothing)

        ' The steps run in a fixed order: load the card's child lists, add the coupon, add the 30
        ' cost, then save inside one transaction. The net is 1000 - 30 = 970, which is why the
        ' optional transfer is 970.
        Dim cls As New ClsTarjeta With {.Tarjeta = c.Tarjeta}
        cls.TarjetaLiquidacion = New tarjeta_liquidacion With {.tarjeta_id = c.Tarjeta.id, .TarjetaComercio = c.TarjetaComercio, .tipo_pago = tipoPago,
            .nro_liquidacion = Unico("L"), .fecha = Today, .fechapago = Today, .nro_establecimiento = c.TarjetaComercio.nro_comercio}
        cls.CargarTarjetasHijas()
        cls.AddCuponALiquidar(cupon)
        cls.TarjetaLiquidacion.lst_TarjetaLiquidacionGastosExtra.Add(New tarjeta_liquidacion_gastos_extra With {.gasto_tipo_id = 1, .importe = 30})
        ' Without this payment a "CHEQUE TERCERO" settlement has nothing paying it, which is the
        ' case the list paints Firebrick.
        If conPago Then cls.TarjetaLiquidacion.lstPago.Add(New pago With {.forma_pago_id = 5, .importe = 970, .PagoCuenta = New pago_cuenta With {.banco_sucursal_cuenta_id = 1, .fechahora = Today}})
        cls.IniciarTrn()
        cls.PreservarLiquidacion()
        cls.gettrn.Commit()
        ' Read back by id, so callers see the saved lines, payments and proceso_id rather than the
        ' in-memory object.
        Return tarjeta_liquidacion.FillById(cls.TarjetaLiquidacion.id, conn)
    End Function

    ''' <summary>FrmLiquidaciones as Form1 opens it, with the card chosen (which runs the search).</summary>
    Private Function Abrir(tarjetaId As Integer) As FrmLiquidaciones
        ' Clears the cached card list so the card this test just inserted appears in cbxTarjeta.
        ClsEnumerados.Instancia.lst_tarjeta = Nothing
        Dim frm As New FrmLiquidaciones()
        frm.Show()
        ' Esperar lets pending form events run, first after Show and then after the card change
        ' that triggers the search.
        Esperar()
        frm.cbxTarjeta.SelectedValue = tarjetaId
        Esperar()
        Return frm
    End Function

    Private Function Fila(frm As FrmLiquidaciones, liq As tarjeta_liquidacion) As DataGridViewRow
        ' First throws if the settlement is not listed. Making the row current selects it, and the
        ' tests read the detail grids right after this.
        Dim r = frm.dgvLiquidaciones.Rows.Cast(Of DataGridViewRow).First(Function(x) CType(x.DataBoundItem, tarjeta_liquidacion).id = liq.id)
        frm.dgvLiquidaciones.CurrentCell = r.Cells(frm.colLiqNro.Index)
        Esperar()
        Return r
    End Function

    ''' <summary>Opens the settlements' context menu (its Opening sets the items up) and clicks item.</summary>
    Private Sub Menu(frm As FrmLiquidaciones, item As ToolStripMenuItem)
        ' Shown at 5,5 over the grid so the menu's Opening handler runs and sets each item's
        ' Enabled before the click.
        frm.cmsLiquidaciones.Show(frm.dgvLiquidaciones, New Point(5, 5))
        Esperar(100)
        item.PerformClick()
        frm.cmsLiquidaciones.Close()
        Esperar()
    End Sub

    ''' <summary>
    ''' Searches nested controls too; indexing (0) throws when no control has that name.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return DirectCast(f.Controls.Find(nombre, True)(0), T)
    End Function

    Private Shared Function Reporte() As DataGridView
        ' Takes the newest FrmConsultaReports, so after a second print it returns the later
        ' report, not the first one.
        Dim f = Application.OpenForms.OfType(Of FrmConsultaReports).Last()
        Return f.ReportViewer1.Controls.OfType(Of DataGridView).First()
    End Function

    <Fact>
    Public Sub BuscaYMuestraCuponesGastosYPagos()
        Dim c = NuevoComercio()
        Dim liq = Liquidar(c, "DEPOSITO", True)
        ' A cheque settlement with no payment, which the list marks in Firebrick.
        Dim sinCheque = Liquidar(c, "CHEQUE TERCERO", False)
        Dim frm = Abrir(c.Tarjeta.id)
        ' Only this card's two settlements are listed because the card is new for this test.
        Assert.Equal(2, frm.dgvLiquidaciones.Rows.Count)
        Assert.Equal("2 Liquidaciones", frm.lblCantLiquidaciones.Text)
        Assert.Equal(Color.Firebrick, Fila(frm, sinCheque).DefaultCellStyle.BackColor)

        ' Searching by number narrows the list to this one settlement.
        frm.txtNroLiq.Text = liq.nro_liquidacion
        frm.btnBuscar.PerformClick()
        Esperar()
        Assert.Equal(1, frm.dgvLiquidaciones.Rows.Count)
        Assert.Equal(liq.nro_liquidacion, Fila(frm, liq).Cells(frm.colLiqNro.Index).Value)
        Assert.Equal(2, frm.dgvLineas.Rows.Count) ' the coupon and the totals row
        ' After two settlements c.Cupon is 102, so the first settlement's coupon is "5/101".
        Assert.Equal("5/" & (c.Cupon - 1), frm.dgvLineas.Rows(0).Cells(frm.DataGridViewTextBoxColumn1.Index).Value)
        Assert.Equal("GASTOS BANCARIOS", frm.dgvGastos.Rows(0).Cells(frm.colGastoPercepcion.Index).Value)
        Assert.Equal(30D, CDec(frm.dgvGastos.Rows(0).Cells(frm.colGastoEgreso.Index).Value))
        Assert.Equal(970D, CDec(frm.dgvPagos.Rows(0).Cells(frm.colPagoImporte.Index).Value))
        Assert.False(frm.spcAbajo.Panel2Collapsed)

        ' A range from tomorrow to the day after excludes settlements dated today, so nothing is
        ' listed.
        frm.dtpDesde.Value = Today.AddDays(1)
        frm.dtpHasta.Value = Today.AddDays(2)
        frm.btnBuscar.PerformClick()
        Esperar()
        Assert.Equal(0, frm.dgvLiquidaciones.Rows.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub CargaChequeALaLiquidacionSinPago()
        Dim c = NuevoComercio()
        Dim liq = Liquidar(c, "CHEQUE TERCERO", False)
        Dim frm = Abrir(c.Tarjeta.id)
        Fila(frm, liq)
        Dim nro = Unico("CH")
        ' Fills the cheque dialog. The amount typed is 1, yet the saved cheque ends up at 970, the
        ' amount taken from the ledger line.
        Dim llenar = Sub(f As Form)
                         Ctl(Of ComboBox)(f, "cbxBanco").Text = "BANCO NACION"
                         Ctl(Of TextBox)(f, "txtNroCheque").Text = nro
                         Ctl(Of TextBox)(f, "txtImporte").Text = "1"
                         Ctl(Of Button)(f, "btnAceptar").PerformClick()
                     End Sub
        ' Without a ledger line on the cheque account the cheque is not kept.
        Respuestas.Enqueue(llenar)
        ' First attempt: the settlement's proceso has no line on account 15, so no cheque is
        ' saved.
        Menu(frm, frm.btnCargarCheque)
        Assert.Contains("No se encontró el asiento contable del cheque.", UltimoMensaje())
        Assert.Empty(cheque.FillList("nro_cheque = @p0", conn, nro))

        ' The line the settlement's entry has on the cheque account.
        Dim d As New libro_diario(15, 970, 0, True, Today, liq.proceso_id, 1, 1, True, liq.nro_liquidacion)
        d.Insert(conn, Nothing)
        Respuestas.Enqueue(llenar)
        Menu(frm, frm.btnCargarCheque)
        ' Single proves exactly one cheque was kept, the one from the second attempt.
        Dim chq = cheque.FillList("nro_cheque = @p0", conn, nro).Single()
        Assert.Equal(970D, chq.importe)
        Dim mov = cheque_movimiento.FillList("cheque_id = @p0", conn, chq.id).Single()
        ' The cheque movement links both the settlement and the ledger line just inserted.
        Assert.Equal(liq.id, mov.tarjeta_liquidacion_id)
        Assert.Equal(d.id, mov.libro_diario_id)
        ' Once it has its cheque, the settlement loses the Firebrick mark.
        Assert.NotEqual(Color.Firebrick, Fila(frm, liq).DefaultCellStyle.BackColor)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ImprimeResumenYAsiento()
        Dim c = NuevoComercio()
        Dim liq = Liquidar(c, "DEPOSITO", True)
        ' A second settlement, so the summary lists two rows and the test picks one out by number.
        Liquidar(c, "DEPOSITO", True)
        Dim frm = Abrir(c.Tarjeta.id)
        Fila(frm, liq)
        Menu(frm, frm.btnImprmirResumen)
        Dim resumen = Reporte()
        Assert.Equal(2, resumen.Rows.Count)
        Dim r = resumen.Rows.Cast(Of DataGridViewRow).Single(Function(x) CStr(x.Cells("Liquidacion").Value) = liq.nro_liquidacion)
        ' Neto is the 1000 coupon less the 30 cost.
        Assert.Equal(970D, CDec(r.Cells("Neto").Value))

        frm.dgvLiquidaciones.Focus()
        ' OnKeyDown is protected, so reflection delivers F12 to the grid, and that opens the
        ' current settlement's accounting entry report.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.dgvLiquidaciones, {New KeyEventArgs(Keys.F12)})
        Esperar()
        Dim asiento = Reporte()
        ' The report shows one row per ledger line of the settlement's proceso, and its credits
        ' total 1000.
        Assert.Equal(libro_diario.FillListByProceso(liq.proceso_id, conn).Count, asiento.Rows.Count)
        Assert.Equal(1000D, asiento.Rows.Cast(Of DataGridViewRow).Sum(Function(x) CDec(x.Cells("haber").Value)))
        ' ToList copies the open report forms first, because closing a form while looping over
        ' OpenForms would change the collection.
        For Each f In Application.OpenForms.OfType(Of FrmConsultaReports).ToList
            f.Close()
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub AjusteDelPeriodo()
        Dim c = NuevoComercio()
        Liquidar(c, "DEPOSITO", True)
        Dim frm = Abrir(c.Tarjeta.id)
        ' The adjustment button is enabled once the card has a settlement.
        Assert.True(frm.btnAjuste.Enabled)
        Respuestas.Enqueue(Sub(f) Ctl(Of Button)(f, "btnAceptar").PerformClick())
        frm.btnAjuste.PerformClick()
        Esperar()
        Assert.Contains("se ha guardado con éxito", UltimoMensaje())
        ' The adjustment is saved as a settlement of this card numbered 'AJUSTE'; Single proves
        ' only one was made.
        Dim ajuste = tarjeta_liquidacion.FillList("tarjeta_id = @p0 AND nro_liquidacion = 'AJUSTE'", conn, c.Tarjeta.id).Single()
        ' The card's lines netted per account: card 1000 credit, bank 970 and costs 30 debit.
        Dim lineas = libro_diario.FillListByProceso(ajuste.proceso_id, conn)
        ' Sorting makes the check ignore line order: credit 1000 gives -1000, debits give 30 and
        ' 970.
        Assert.Equal({-1000D, 30D, 970D}, lineas.Select(Function(l) l.debe - l.haber).OrderBy(Function(x) x).ToArray())
        ' The list now holds the original settlement and the adjustment.
        Assert.Equal(2, frm.dgvLiquidaciones.Rows.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ModificaNumeroYFechaDePago()
        Dim c = NuevoComercio()
        Dim liq = Liquidar(c, "DEPOSITO", True)
        ' A cost on the coupon gives the coupons grid a column of its own.
        Dim perc As New tarjeta_percepcion With {.descripcion = Unico("SELLOS"), .fx_name = "[sellos]", .tipo = "CUPON", .cuenta_id = 4}
        perc.Insert(conn, Nothing)
        Call New tarjeta_cupon_gastos With {.pago_tarjeta_id = liq.lst_TarjetaLiquidacionLinea.Single().pago_tarjeta_id, .tarjeta_percepcion_id = perc.id, .importe = 5}.Insert(conn, Nothing)
        Dim frm = Abrir(c.Tarjeta.id)
        Fila(frm, liq)
        Dim nuevo = Unico("L")
        Dim pago As Date = Today.AddDays(3)
        Dim enBlanco As String = Nothing
        Respuestas.Enqueue(Sub(f)
                               Dim dlg = DirectCast(f, FrmModificarLiquidacion)
                               ' Blank spaces are refused and the error text is kept, then a valid
                               ' number and date are filled in.
                               dlg.txtNroLiqNuevo.Text = "  "
                               dlg.btnAceptar.PerformClick()
                               enBlanco = dlg.ErrorProvider1.GetError(dlg.txtNroLiqNuevo)
                               dlg.txtNroLiqNuevo.Text = nuevo
                               dlg.dtpNuevaFechaVto.Value = pago
                               ' Posted, so its message boxes open once this answer has returned.
                               dlg.BeginInvoke(New Action(AddressOf dlg.btnAceptar.PerformClick))
                           End Sub)
        Menu(frm, frm.btnModificarLiquidacion)
        Assert.Equal("Ingrese el Nro. de Liquidación", enBlanco)
        Assert.Equal("La Liquidación se ha Actualizado Correctamente", UltimoMensaje())

        ' The new number and due date must reach the settlement, every ledger line of its proceso,
        ' the coupon's sale line, and the proceso's comprobante.
        Dim leida = tarjeta_liquidacion.FillById(liq.id, conn)
        Assert.Equal(nuevo, leida.nro_liquidacion)
        Assert.Equal(pago, leida.fechapago.Date)
        Assert.All(libro_diario.FillListByProceso(liq.proceso_id, conn), Sub(d)
                                                                            Assert.Equal(nuevo, d.comprobante)
                                                                            Assert.Equal(pago, d.vencimiento.Date)
                                                                        End Sub)
        Dim cupon = liq.lst_TarjetaLiquidacionLinea.Single().Pago_tarjeta
        Assert.Equal(pago, libro_diario.FillListByProceso(cupon.Pago.proceso_id, conn).Single().vencimiento.Date)
        ' The proceso's comprobante is "LTarj " plus the number, so "L7" gives "LTarj L7".
        Assert.Equal("LTarj " & nuevo, proceso.FillById(liq.proceso_id, conn).comprobante)
        frm.Close()
        ' The form was shown modeless, so Close disposes it.
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub EliminaLiquidacionYLiberaCupones()
        Dim c = NuevoComercio()
        Dim liq = Liquidar(c, "DEPOSITO", True)
        Dim cupon = liq.lst_TarjetaLiquidacionLinea.Single().Pago_tarjeta
        ' Settling the coupon marks it conciliado; deleting the settlement must clear that mark.
        Assert.True(cupon.conciliado)
        Dim frm = Abrir(c.Tarjeta.id)
        Fila(frm, liq)
        Menu(frm, frm.EliminarLiquidacionToolStripMenuItem)
        Assert.Equal("Se ha eliminado la liquidacion.", UltimoMensaje())
        ' FillById returns an entity with id 0 when no row is found.
        Assert.Equal(0, tarjeta_liquidacion.FillById(liq.id, conn).id)
        Assert.False(pago_tarjeta.FillById(cupon.id, conn).conciliado)
        Assert.Empty(tarjeta_liquidacion_linea.FillList("tarjeta_liquidacion_id = @p0", conn, liq.id))
        Assert.Empty(pago.FillList("tarjeta_liquidacion_id = @p0", conn, liq.id))
        Assert.Empty(libro_diario.FillListByProceso(liq.proceso_id, conn))
        Assert.Equal(0, frm.dgvLiquidaciones.Rows.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub LiquidacionConciliadaEnElBanco_NoSeModificaNiSeElimina()
        Dim c = NuevoComercio()
        Dim liq = Liquidar(c, "DEPOSITO", True)
        ' The settlement's line on account 2 is the one this test treats as the transfer.
        Dim transferencia = libro_diario.FillListByProceso(liq.proceso_id, conn).Single(Function(d) d.cuenta_id = 2)
        ' Reconciling that line in the bank blocks both editing and deleting the settlement.
        Call New banco_conciliacion With {.libro_diario_id = transferencia.id}.Insert(conn, Nothing)
        Dim frm = Abrir(c.Tarjeta.id)
        Fila(frm, liq)
        Menu(frm, frm.EliminarLiquidacionToolStripMenuItem)
        Assert.False(frm.btnModificarLiquidacion.Enabled)
        Assert.Equal("No se puede eliminar la transferencia esta conciliada en el banco", UltimoMensaje())
        Assert.Equal(liq.id, tarjeta_liquidacion.FillById(liq.id, conn).id)
        Assert.True(liq.lst_TarjetaLiquidacionLinea.Single().Pago_tarjeta.conciliado)
        ' The settlement's 4 ledger lines are all still there after the refused delete.
        Assert.Equal(4, libro_diario.FillListByProceso(liq.proceso_id, conn).Count)
        frm.Close()
    End Sub
End Class
