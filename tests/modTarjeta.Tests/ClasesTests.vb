Imports modEntities
Imports modTarjeta
Imports Xunit

''' <summary>
''' The module's classes as the screens call them (FrmTarjeta, FrmPlanesFinanciacion, DlgLotes,
''' FrmPosnet, FrmConciliacionTarjetas, FrmLiquidaciones, FrmCupones), and ClsCalculos's formulas.
''' </summary>
Public Class ClasesTests
    ''' <summary>
    ''' xUnit builds a new ClasesTests for every Fact, so Conectar runs before each test. The
    ''' helpers below then pass Nothing for connection and transaction.
    ''' </summary>
    Public Sub New()
        Conectar()
    End Sub

    ''' <summary>
    ''' Inserts any table entity and hands the same instance back, so a row can be created inside an
    ''' expression. Callers read its id right after, as NuevoPlan does with t.id.
    ''' </summary>
    Private Shared Function Nuevo(Of T As {ClsTabla(Of T), New})(o As T) As T
        o.Insert(Nothing, Nothing)
        Return o
    End Function

    Private Shared Function Percepcion() As tarjeta_percepcion
        ' The description is Unico's result with spaces turned into underscores and lowercased.
        ' Wrapped in brackets, it becomes the concept's token that other formulas name, as
        ' com.fx_name does in GastosCuponEnOrdenConRestriccionYError.
        Dim n = Unico("com").Replace(" ", "_").ToLower()
        Return Nuevo(New tarjeta_percepcion With {.descripcion = n, .fx_name = "[" & n & "]", .cuenta_id = 4, .tipo = "PORCENTAJE"})
    End Function

    ''' <summary>
    ''' Ties a concept to a formula at position orden, either on a plan (planId) or on a whole card
    ''' (tarjetaId). Whichever parameter is not given stays 0.
    ''' </summary>
    Private Shared Function Formula(perc As tarjeta_percepcion, fx As String, orden As Integer, Optional planId As Integer = 0, Optional tarjetaId As Integer = 0) As tarjeta_cuenta
        Return Nuevo(New tarjeta_cuenta With {.tarjeta_cobro_id = planId, .tarjeta_id = tarjetaId, .tarjeta_percepcion_id = perc.id, .formula = fx, .orden = orden, .desde = #1/1/2000#, .hasta = #1/1/1900#})
    End Function

    ''' <summary>A card on account 3 with a plan paid after 10 days.</summary>
    Private Shared Function NuevoPlan() As tarjeta_cobro
        ' Account 3 is the card's account: the journal checks in CerrarLote and
        ' LiquidacionSeGuardaYSeElimina look for lines on cuenta_id 3.
        Dim t = Nuevo(New tarjeta With {.nombre = Unico("VISA"), .cuit = "20-12345678-6", .cuenta_id = 3, .tipo = "CREDITO", .activo = True})
        ' The plan is valid from a year ago to fifty years ahead, so coupons dated today fall
        ' inside its range.
        Return Nuevo(New tarjeta_cobro With {.tarjeta_id = t.id, .plan = "1 CUOTA", .cuota = 1, .tipo = "DIAS", .pago_dias = 10, .activo = True, .desde = Today.AddYears(-1), .hasta = Today.AddYears(50)})
    End Function

    ''' <summary>Saves the coupons of a new open batch as FrmCupones does (ClsPago_Tarjeta.PersistirCupones).</summary>
    Private Shared Function Cupones(plan As tarjeta_cobro, pos As posnet, ParamArray importes() As Decimal) As lote
        Dim c As New ClsPago_Tarjeta
        ' "N" marks the batch as new. PlanFinanciacionPorEstadoFila shows the same marks driving
        ' create ("N"), update ("U") and delete ("D").
        c.Lote.EstadoFila = "N"
        ' Random.Next(1, 99999) gives 1 to 99998, because the upper bound is exclusive.
        c.Lote.nro_lote = New Random().Next(1, 99999)
        c.Lote.posnet_id = pos.id
        c.Lote.fecha_apertura = ClsMain.FechaHora
        For i = 0 To importes.Length - 1
            ' Coupons are numbered from 1 in the order the amounts are passed. So Cupones(plan,
            ' pos, 100D, 250D) yields coupon 1 for 100 and coupon 2 for 250.
            Dim pt As New pago_tarjeta With {.tarjeta_cobro_id = plan.id, .cupon = i + 1, .cuotas = 1, .fecha = ClsMain.FechaHoy, .EstadoFila = "N"}
            pt.Pago.importe = importes(i)
            pt.Pago.forma_pago_id = 2
            c.lstPagoTarjeta.Add(pt)
        Next
        ' The transaction is opened before PersistirCupones and committed through gettrn after it.
        ' Every persisting call in this class follows this same three-step order.
        c.IniciarTrn()
        c.PersistirCupones()
        c.gettrn.Commit()
        Return c.Lote
    End Function

    Private Shared Function NuevoPosnet() As posnet
        Return Nuevo(New posnet With {.descripcion = Unico("POS"), .nro_posnet = New Random().Next(1, 99999), .sucursal_id = 1, .localidad_id = 1})
    End Function

    <Fact>
    Public Sub TarjetaConBancos()
        Dim cls As New ClsTarjeta
        ' Setting Tarjeta to Nothing must leave a fresh tarjeta behind, since the next line writes
        ' to it without creating one.
        cls.Tarjeta = Nothing
        cls.Tarjeta.EstadoFila = "N"
        cls.Tarjeta.nombre = Unico("MASTER")
        cls.Tarjeta.cuit = "20-12345678-6"
        cls.Tarjeta.tipo = "CREDITO"
        cls.Tarjeta.activo = True
        ' Two bank links are added in memory and saved together with the card by PersistirTarjeta.
        cls.Tarjeta.lst_TarjetaBanco.Add(New tarjeta_banco With {.banco_id = 1})
        cls.Tarjeta.lst_TarjetaBanco.Add(New tarjeta_banco With {.banco_id = 2})
        cls.IniciarTrn()
        cls.PersistirTarjeta()
        cls.gettrn.Commit()
        ' Reloads from the database so the asserts see what was stored, not the in-memory object.
        Dim t = tarjeta.FillById(cls.Tarjeta.id, Nothing)
        Assert.Equal(cls.Tarjeta.nombre, t.nombre)
        ' The links are sorted because their load order is not what is checked.
        Assert.Equal({1, 2}, t.lst_TarjetaBanco.Select(Function(b) b.banco_id).OrderBy(Function(b) b))

        ' FrmTarjetaBancos marks the unticked link "D": it keeps its row, with baja set.
        cls.Tarjeta = t
        t.EstadoFila = "U"
        t.lst_TarjetaBanco.Find(Function(b) b.banco_id = 2).EstadoFila = "D"
        cls.IniciarTrn()
        cls.PersistirTarjeta()
        cls.gettrn.Commit()
        ' The reloaded card's list leaves out the link marked "D", although its row still exists,
        ' as the next query shows.
        Assert.Equal({1}, tarjeta.FillById(t.id, Nothing).lst_TarjetaBanco.Select(Function(b) b.banco_id))
        Dim baja = tarjeta_banco.FillList("tarjeta_id = @p0 AND banco_id = 2", Nothing, t.id).Single()
        ' baja holds FechaHoy, the day the link was dropped.
        Assert.Equal(ClsMain.FechaHoy, baja.baja)
    End Sub

    <Fact>
    Public Sub PlanFinanciacionPorEstadoFila()
        Dim cls As New ClsPlanesFinanciacion
        ' Each save sets the row mark and runs the same start, preserve and commit sequence. Only
        ' the mark changes between create, update and delete.
        Dim guardar = Sub(estado As String)
                          cls.PlanesFinanciacion.EstadoFila = estado
                          cls.IniciarTrn()
                          cls.PreservarPlanesFinanciacion()
                          cls.gettrn.Commit()
                      End Sub
        ' As with Tarjeta, Nothing resets the plan to a fresh object, which the With block then
        ' fills.
        cls.PlanesFinanciacion = Nothing
        With cls.PlanesFinanciacion
            .cuota = 3 : .interes = 12.5D : .forma_pago_id = 6 : .empresa_id = 1 : .dias_vencimiento = 30
            ' The expiry type goes through setAdicional and is read back as vTipoVencimiento in
            ' the assert below.
            .setAdicional("tipo_vencimiento", "DIAS")
        End With
        guardar("N")
        Dim id = cls.PlanesFinanciacion.id
        ' The shared list in ClsEnumerados already holds the new plan right after the commit,
        ' without the test reloading anything.
        Assert.Contains(ClsEnumerados.Instancia.lst_PlanesFinanciacion, Function(p) p.id = id AndAlso p.cuota = 3 AndAlso p.vTipoVencimiento = "DIAS")

        cls.PlanesFinanciacion.cuota = 6
        guardar("U")
        Assert.Equal(6, planes_financiacion.FillById(id, Nothing).cuota)
        guardar("D")
        ' After "D", FillById yields an object with id 0 rather than Nothing, and that is how a
        ' missing row is detected here.
        Assert.Equal(0, planes_financiacion.FillById(id, Nothing).id)
        Assert.DoesNotContain(ClsEnumerados.Instancia.lst_PlanesFinanciacion, Function(p) p.id = id)
    End Sub

    <Fact>
    Public Sub CerrarLote()
        Dim plan = NuevoPlan()
        Dim l = Cupones(plan, NuevoPosnet(), 100D, 250D)
        ' The plan now pays after 30 days: closing the batch moves the due dates.
        plan.pago_dias = 30
        ' The change is saved before closing, so CerrarLote has to use the plan's current 30 days,
        ' not the 10 in force when the coupons were saved.
        plan.Update(Nothing, Nothing)

        Dim cls As New ClsLote
        cls.Lote = lote.FillById(l.id, Nothing)
        cls.Lote.fecha_cierre = ClsMain.FechaHora
        cls.Lote.Usuario = ClsVariablesSesion.Instancia.Usuario
        cls.IniciarTrn()
        ' CerrarLote returns True on success and runs inside the open transaction, which is
        ' committed only afterwards.
        Assert.True(cls.CerrarLote())
        cls.gettrn.Commit()

        Dim cerrado = lote.FillById(l.id, Nothing)
        Assert.NotEqual("", cerrado.v_Fecha_Cierre)
        Assert.Equal(2, cerrado.lst_PagosTarjeta.Count)
        For Each pt In cerrado.lst_PagosTarjeta
            ' Each coupon's due date is today plus the new 30 days: a coupon from January 1 falls
            ' due on January 31.
            Assert.Equal(ClsMain.FechaHoy.AddDays(30), pt.vencimiento)
            ' The journal lines of the coupon's payment process are narrowed to those whose
            ' comprobante is the coupon's v_cuponLote.
            Dim ld = libro_diario.FillListByProceso(pt.Pago.proceso_id, Nothing).Where(Function(d) d.comprobante = pt.v_cuponLote).ToList()
            ' Only the card-account line (cuenta_id 3) takes the moved date; the other line keeps
            ' today's date.
            Assert.Equal(ClsMain.FechaHoy.AddDays(30), ld.Single(Function(d) d.cuenta_id = 3).vencimiento)
            Assert.Equal(ClsMain.FechaHoy, ld.Single(Function(d) d.cuenta_id <> 3).vencimiento)
        Next
    End Sub

    <Fact>
    Public Sub PosnetConOperacionesNoSeElimina()
        Dim conCupones = NuevoPosnet()
        Cupones(NuevoPlan(), conCupones, 100D)
        Dim cls As New ClsPosnet With {.posnet = conCupones}
        ' Declared As Object and passed in, msg comes back holding the reason, which the asserts
        ' read.
        Dim msg As Object = ""
        Assert.True(cls.PosnetTieneOperaciones(msg))
        Assert.Equal("Existen cupones registrados", msg)

        cls.posnet = NuevoPosnet()
        ' A batch with no coupons at all is enough to block the posnet, with its own message.
        Nuevo(New lote With {.posnet_id = cls.posnet.id, .nro_lote = 1, .fecha_apertura = ClsMain.FechaHora})
        Assert.True(cls.PosnetTieneOperaciones(msg))
        Assert.Equal("Existen lotes registrados", msg)

        cls.posnet = NuevoPosnet()
        msg = ""
        Assert.False(cls.PosnetTieneOperaciones(msg))
        cls.posnet.EstadoFila = "D"
        ' Deleting with "D" goes through PersistirPosnet alone, with no IniciarTrn or commit
        ' around it, and returns True.
        Assert.True(cls.PersistirPosnet())
        Assert.Equal(0, posnet.FillById(cls.posnet.id, Nothing).id)
    End Sub

    <Fact>
    Public Sub LiquidacionSeGuardaYSeElimina()
        Dim plan = NuevoPlan()
        Dim com = Percepcion()
        ' Plan formula: 2% of each coupon's amount.
        Formula(com, "[importe_cupon] * 0.02", 1, planId:=plan.id)
        ' Card formula that reads [@name] of the first concept, summed over the settlement's
        ' coupons: (1000 × 0.02 + 500 × 0.02) × 0.5 = 30 × 0.5 = 15.
        Formula(Percepcion(), "[@" & com.fx_name.Trim("["c, "]"c) & "] * 0.5", 1, tarjetaId:=plan.tarjeta_id)
        Dim pos = NuevoPosnet()
        Dim l = Cupones(plan, pos, 1000D, 500D)
        Dim comercio = Nuevo(New tarjeta_comercio With {.tarjeta_id = plan.tarjeta_id, .nro_comercio = Unico("C"), .banco_sucursal_cuenta_id = 1})
        ' The merchant is linked to the posnet the coupons were entered on.
        Nuevo(New tarjeta_comercio_posnet With {.tarjeta_comercio_id = comercio.id, .posnet_id = pos.id})

        ' As FrmConciliacionTarjetas: card, merchant, search, coupons to settle, a payment for the net.
        Dim cls As New ClsTarjeta
        cls.Tarjeta = tarjeta.FillById(plan.tarjeta_id, Nothing)
        cls.TarjetaLiquidacion.tarjeta_id = plan.tarjeta_id
        cls.CargarTarjetasHijas()
        cls.TarjetaComercio = comercio
        cls.TarjetaLiquidacion.TarjetaComercio = comercio
        cls.BuscarCuponesDisponibles(ClsMain.FechaHoy, ClsMain.FechaHoy, False, True)
        Assert.Equal(2, cls.lstCuponesDisponibles.Count)
        ' A copy is iterated, so the loop stays valid even if AddCuponALiquidar changes
        ' lstCuponesDisponibles.
        For Each pt In cls.lstCuponesDisponibles.ToList()
            cls.AddCuponALiquidar(pt)
        Next
        Dim liq = cls.TarjetaLiquidacion
        Assert.Equal(15D, liq.lst_TarjetaLiquidacionGastos.Single().importe)
        ' Gross 1500, less coupon costs of 20 + 10 = 30, less the settlement cost of 15, gives a
        ' net of 1455.
        Assert.Equal(1500D - 30D - 15D, liq.v_TotalNeto)
        ' A single payment of exactly the net, forma_pago_id 5, into bank account 1.
        Dim pagoLiq As New pago With {.forma_pago_id = 5, .importe = liq.v_TotalNeto}
        pagoLiq.PagoCuenta.banco_sucursal_cuenta_id = 1
        pagoLiq.PagoCuenta.fechahora = ClsMain.FechaHoy
        liq.lstPago.Add(pagoLiq)
        liq.nro_liquidacion = Unico("L")
        liq.fecha = ClsMain.FechaHoy
        liq.fechapago = ClsMain.FechaHoy.AddDays(5)
        liq.nro_establecimiento = comercio.nro_comercio
        cls.IniciarTrn()
        ' The reload below shows that lines, costs, payment and journal entry were all stored
        ' under this one transaction.
        cls.PreservarLiquidacion()
        cls.gettrn.Commit()

        Dim g = tarjeta_liquidacion.FillById(liq.id, Nothing)
        Assert.Equal(2, g.lst_TarjetaLiquidacionLinea.Count)
        Assert.Equal(15D, g.lst_TarjetaLiquidacionGastos.Single().importe)
        Assert.Equal(1455D, g.lstPago.Single().importe)
        Assert.True(g.lst_TarjetaLiquidacionLinea.All(Function(x) pago_tarjeta.FillById(x.pago_tarjeta_id, Nothing).conciliado))
        Dim asiento = libro_diario.FillListByProceso(g.proceso_id, Nothing)
        ' The entry balances: 1500 credited on account 3 against debits of 45 on account 4 (30
        ' plus 15) and 1455 on account 2.
        Assert.Equal(asiento.Sum(Function(d) d.debe), asiento.Sum(Function(d) d.haber))
        Assert.Equal(1500D, asiento.Where(Function(d) d.cuenta_id = 3).Sum(Function(d) d.haber))
        Assert.Equal(45D, asiento.Where(Function(d) d.cuenta_id = 4).Sum(Function(d) d.debe))
        Assert.Equal(1455D, asiento.Where(Function(d) d.cuenta_id = 2).Sum(Function(d) d.debe))

        ' As FrmLiquidaciones: the settlement read back is removed and its coupons are pending again.
        Dim idsCupones = g.lst_TarjetaLiquidacionLinea.Select(Function(x) x.pago_tarjeta_id).ToList()
        ' Using a fresh ClsTarjeta shows that EliminarLiquidacion needs only the settlement it is
        ' given.
        cls = New ClsTarjeta
        cls.IniciarTrn()
        cls.EliminarLiquidacion(g)
        cls.gettrn.Commit()
        Assert.Equal(0, tarjeta_liquidacion.FillById(g.id, Nothing).id)
        Assert.Empty(tarjeta_liquidacion_linea.FillList("tarjeta_liquidacion_id = @p0", Nothing, g.id))
        Assert.Empty(tarjeta_liquidacion_gastos.FillList("tarjeta_liquidacion_id = @p0", Nothing, g.id))
        Assert.Empty(modEntities.pago.FillList("tarjeta_liquidacion_id = @p0", Nothing, g.id))
        Assert.Empty(libro_diario.FillListByProceso(g.proceso_id, Nothing))
        ' Deleting returns every coupon to not conciliado, so each can be settled again.
        Assert.True(idsCupones.All(Function(id) Not pago_tarjeta.FillById(id, Nothing).conciliado))
    End Sub

    ''' <summary>A coupon with importe on the plan, on no batch.</summary>
    Private Shared Function Cupon(plan As tarjeta_cobro, importe As Decimal) As pago_tarjeta
        ' The coupon is not inserted and has no batch; CalcularGastosCupon works on it in memory.
        Dim pt As New pago_tarjeta With {.tarjeta_cobro_id = plan.id, .cupon = 1, .fecha = ClsMain.FechaHoy}
        pt.Pago.importe = importe
        Return pt
    End Function

    <Fact>
    Public Sub GastosCuponEnOrdenConRestriccionYError()
        Dim plan = NuevoPlan()
        Dim com = Percepcion()
        ' Stored out of order: the later formula reads the earlier concept's amount.
        Dim iva = Formula(Percepcion(), com.fx_name & " * 0.21", 2, planId:=plan.id)
        ' Upper-case IMPORTE_CUPON still yields 1000 × 0.02 = 20, so field names match regardless
        ' of case.
        Formula(com, "[IMPORTE_CUPON] * 0.02", 1, planId:=plan.id)
        Dim sellado = Formula(Percepcion(), "[importe_cupon] * 0.01", 3, planId:=plan.id)
        ' The restriction compares the computed stamp duty, not the coupon. On 1000 the duty is
        ' 10, not over 50, so it is dropped even though 1000 itself exceeds 50.
        Nuevo(New tarjeta_restriccion With {.tarjeta_cuenta_id = sellado.id, .condicion = "MAYOR", .valor = 50})
        ' An "@" reference in a plan's coupon formula is refused: the message is returned in
        ' errores and no amount is added.
        Formula(Percepcion(), "[@" & com.fx_name.Trim("["c, "]"c) & "] * 2", 4, planId:=plan.id)

        Dim pt = Cupon(plan, 1000D)
        Dim errores = New ClsCalculos().CalcularGastosCupon(pt)
        ' Results follow orden, not storage order: 20 from com, then 4.2 = 20 × 0.21.
        Assert.Equal({20D, 4.2D}, pt.lst_TarjetaCuponGastos.Select(Function(g) g.importe))
        Assert.Equal({com.id, iva.tarjeta_percepcion_id}, pt.lst_TarjetaCuponGastos.Select(Function(g) g.tarjeta_percepcion_id))
        Assert.Contains("sólo se puede utilizar en el cálculo de un Total", errores)

        ' Above the restriction's 50 the stamp duty stays.
        pt = Cupon(plan, 6000D)
        Call New ClsCalculos().CalcularGastosCupon(pt)
        ' At 6000: 6000 × 0.02 = 120, then 120 × 0.21 = 25.2, and 6000 × 0.01 = 60, which passes
        ' MAYOR 50.
        Assert.Equal({120D, 25.2D, 60D}, pt.lst_TarjetaCuponGastos.Select(Function(g) g.importe))
    End Sub

    <Fact>
    Public Sub GastosLiquidacionSumanLosCupones()
        Dim plan = NuevoPlan()
        Dim com = Percepcion()
        Formula(com, "[importe_cupon] * 0.02", 1, planId:=plan.id)
        ' Card-level formula: 21% of com summed over the settlement's coupons.
        Dim iva = Formula(Percepcion(), "[@" & com.fx_name.Trim("["c, "]"c) & "] * 0.21", 1, tarjetaId:=plan.tarjeta_id)
        Dim calc As New ClsCalculos With {.Tarjeta = tarjeta.FillById(plan.tarjeta_id, Nothing)}
        ' The card is set before CargarTarjetasHijas, and the settlement date before any
        ' calculation.
        calc.CargarTarjetasHijas()
        calc.TarjetaLiquidacion.fecha = ClsMain.FechaHoy
        For Each importe In {1000D, 500D}
            Dim pt = Cupon(plan, importe)
            ' Each coupon gets its own costs first; the settlement formula then reads them through
            ' its lines.
            calc.CalcularGastosCupon(pt)
            calc.TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Add(New tarjeta_liquidacion_linea With {.Pago_tarjeta = pt})
        Next
        calc.CalcularGastosLiquidacion(1)
        Dim g = calc.TarjetaLiquidacion.lst_TarjetaLiquidacionGastos.Single()
        Assert.Equal(iva.tarjeta_percepcion_id, g.tarjeta_percepcion_id)
        ' (1000 × 0.02 + 500 × 0.02) × 0.21 = 30 × 0.21 = 6.3.
        Assert.Equal(6.3D, g.importe)
    End Sub
End Class
