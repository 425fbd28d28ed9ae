Imports modEntities
Imports modTarjeta
Imports Xunit

''' <summary>Making a card settlement in FrmConciliacionTarjetas and its dialogs.</summary>
Public Class LiquidacionTests
    ''' <summary>
    ''' The session's connection, passed to every insert and query in this class.
    ''' </summary>
    Private ReadOnly conn As MySql.Data.MySqlClient.MySqlConnection

    ''' <summary>
    ''' A card whose plan charges a 2% ARANCEL per coupon and whose settlement charges 1% of the total,
    ''' a merchant with its posnet, two promotions for the plan (one only for another bank), and four
    ''' controlled coupons of a closed batch entered as the sale screens enter them.
    ''' </summary>
    Private Class Datos
        ''' <summary>
        ''' What the tests need back from NuevosDatos; the plan, posnet and concepts stay local.
        ''' </summary>
        Public Tarjeta As tarjeta, Comercio As tarjeta_comercio, Promo As tarjeta_promocion, Cupones As List(Of pago_tarjeta)
    End Class

    Public Sub New()
        Sesion.Conectar()
        ' Read after Sesion.Conectar, so it is the connection that call opened.
        conn = ClsVariablesSesion.Instancia.getConn
    End Sub

    Private Function NuevosDatos() As Datos
        Dim d As New Datos With {.Tarjeta = New tarjeta With {.nombre = Unico("CONC"), .cuit = "20-12345678-6", .activo = True, .cuenta_id = 3, .tipo = "CREDITO"}}
        d.Tarjeta.Insert(conn, Nothing)
        Dim plan As New tarjeta_cobro With {.tarjeta_id = d.Tarjeta.id, .plan = "CONTADO", .cuota = 1, .activo = True, .tipo = "DIAS", .pago_dias = 10, .desde = Today.AddYears(-1), .hasta = Today.AddYears(50)}
        plan.Insert(conn, Nothing)
        ' ARANCEL is a per-coupon concept (tipo "CUPON") with the fixed token [arancel], which
        ' CambiaPromocionGastosYAcreditaciones uses to find its text box.
        Dim arancel As New tarjeta_percepcion With {.descripcion = Unico("ARANCEL"), .fx_name = "[arancel]", .tipo = "CUPON", .cuenta_id = 4}
        arancel.Insert(conn, Nothing)
        ' SERVICIO is a settlement concept (tipo "LIQUIDACION"); its row comes first in the costs
        ' grid, as the "Modificar SERVICIO" title shows.
        Dim gastoLiq As New tarjeta_percepcion With {.descripcion = Unico("SERVICIO"), .fx_name = "[servicio]", .tipo = "LIQUIDACION", .cuenta_id = 4, .centro_costo_id = 31}
        gastoLiq.Insert(conn, Nothing)
        ' 2% of each coupon, set on the plan.
        Call New tarjeta_cuenta With {.tarjeta_cobro_id = plan.id, .tarjeta_percepcion_id = arancel.id, .formula = "[importe_cupon]*0.02", .orden = 1, .desde = Today.AddYears(-1), .hasta = #1/1/1900#}.Insert(conn, Nothing)
        ' 1% of the coupons' total, set on the card: for coupons 1000 and 300, 1300 × 0.01 = 13.
        Call New tarjeta_cuenta With {.tarjeta_id = d.Tarjeta.id, .tarjeta_percepcion_id = gastoLiq.id, .formula = "[@importe_cupon]*0.01", .orden = 1, .desde = Today.AddYears(-1), .hasta = #1/1/1900#}.Insert(conn, Nothing)
        Dim pos As New posnet With {.descripcion = d.Tarjeta.nombre, .sucursal_id = 1, .localidad_id = 1, .nro_posnet = 1}
        pos.Insert(conn, Nothing)
        d.Comercio = New tarjeta_comercio With {.tarjeta_id = d.Tarjeta.id, .nro_comercio = Unico("C"), .banco_sucursal_cuenta_id = 1}
        d.Comercio.Insert(conn, Nothing)
        Call New tarjeta_comercio_posnet With {.tarjeta_comercio_id = d.Comercio.id, .posnet_id = pos.id}.Insert(conn, Nothing)
        Dim banco As New tarjeta_banco With {.tarjeta_id = d.Tarjeta.id, .banco_id = 2}
        ' Coupons are entered on the bank 2 link; the bank 3 link exists only to carry the other
        ' promotion.
        banco.Insert(conn, Nothing)
        Dim otroBanco As New tarjeta_banco With {.tarjeta_id = d.Tarjeta.id, .banco_id = 3}
        otroBanco.Insert(conn, Nothing)
        d.Promo = New tarjeta_promocion With {.nombre = Unico("PROMO"), .desde = Today.AddDays(-30), .hasta = Today.AddDays(30), .porcentaje_comercio = 10}
        d.Promo.Insert(conn, Nothing)
        Call New tarjeta_promocion_plan With {.tarjeta_cobro_id = plan.id, .tarjeta_promocion_id = d.Promo.id}.Insert(conn, Nothing)
        ' The 20% promotion sits on the same plan but is tied to the bank 3 link, so it is not
        ' offered for these coupons.
        Dim ajena As New tarjeta_promocion With {.nombre = Unico("AJENA"), .desde = Today.AddDays(-30), .hasta = Today.AddDays(30), .porcentaje_comercio = 20}
        ajena.Insert(conn, Nothing)
        Call New tarjeta_promocion_plan With {.tarjeta_cobro_id = plan.id, .tarjeta_promocion_id = ajena.id}.Insert(conn, Nothing)
        Call New tarjeta_banco_promocion With {.tarjeta_banco_id = otroBanco.id, .tarjeta_promocion_id = ajena.id}.Insert(conn, Nothing)

        ' Entered out of date order, so the date-sorted grids differ from the lists.
        Dim cls As New ClsPago_Tarjeta With {.Lote = New lote With {.posnet_id = pos.id, .nro_lote = 7, .fecha_apertura = Today.AddDays(-5), .fecha_cierre = Today, .EstadoFila = "N"}}
        ' Each tuple is coupon number, amount and day offset: 1 (1000, −1), 2 (500, −3), 3 (300,
        ' −2), 4 (200, −4). By date they sort 4, 2, 3, 1.
        For Each c In {Tuple.Create(1, 1000D, -1), Tuple.Create(2, 500D, -3), Tuple.Create(3, 300D, -2), Tuple.Create(4, 200D, -4)}
            ' Each coupon starts with an empty v_Promocion and is marked controlled today.
            cls.lstPagoTarjeta.Add(New pago_tarjeta With {.Pago = New pago With {.forma_pago_id = 2, .importe = c.Item2}, .Tarjeta_Cobro = plan, .tarjeta_banco_id = banco.id,
                                   .cupon = c.Item1, .cuotas = 1, .fecha = Today.AddDays(c.Item3), .controlado = Today, .v_Promocion = New tarjeta_promocion})
        Next
        cls.IniciarTrn()
        cls.PersistirCupones()
        cls.gettrn.Commit()
        ' Kept in entry order 1 to 4, which the conciliado check in PagaGuardaYExporta relies on.
        d.Cupones = cls.lstPagoTarjeta
        ' The shared ClsEnumerados instance is dropped after the inserts, so the screen opened
        ' next builds its lists afresh.
        ClsEnumerados.Instancia = Nothing
        Return d
    End Function

    ''' <summary>The screen as Form1 opens it, with card and merchant chosen and the pending coupons found.</summary>
    Private Function Abrir(d As Datos) As FrmConciliacionTarjetas
        Dim frm As New FrmConciliacionTarjetas()
        frm.Show()
        Esperar()
        frm.cbxTarjeta.SelectedValue = d.Tarjeta.id
        frm.cbxNroComercio.SelectedValue = d.Comercio.id
        ' Ten days back covers every coupon, the oldest being four days old.
        frm.dtpFechaDesde.Value = Today.AddDays(-10)
        frm.dtpFechaHasta.Value = Today
        frm.btnBuscar.PerformClick()
        Esperar()
        Return frm
    End Function

    ''' <summary>The coupon numbers the grid shows, in its order (the totals row left out).</summary>
    Private Shared Function Cupones(g As DataGridView) As List(Of Integer)
        ' The coupon column is found by its bound property, not by its position.
        Dim col = g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "cupon").Index
        ' DBNull cells become 0 and are filtered out along with every non-positive value, which
        ' removes the totals row.
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(IsDBNull(r.Cells(col).Value), 0, CInt(r.Cells(col).Value))).Where(Function(c) c > 0).ToList()
    End Function

    Private Shared Function Fila(g As DataGridView, cupon As Integer) As DataGridViewRow
        ' The coupon's position in that filtered list is used as the grid row index.
        Return g.Rows(Cupones(g).IndexOf(cupon))
    End Function

    Private Shared Sub Seleccionar(g As DataGridView, ParamArray cupones() As Integer)
        ' The current cell must be a visible one, so the first visible column is used.
        ' ClearSelection then drops what moving it selected, before the given rows are selected.
        g.CurrentCell = Fila(g, cupones(0)).Cells(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        g.ClearSelection()
        For Each c In cupones
            Fila(g, c).Selected = True
        Next
    End Sub

    ''' <summary>Adds coupons 1, 2 and 3, then removes 2: coupons 1000 and 300 are left.</summary>
    Private Shared Sub ElegirCupones(frm As FrmConciliacionTarjetas)
        Seleccionar(frm.dgvNoConciliados, 1, 2, 3)
        frm.btnAgregarCupones.PerformClick()
        Esperar()
        Seleccionar(frm.dgvAConciliar, 2)
        frm.btnEliminarCupones.PerformClick()
        Esperar()
    End Sub

    ''' <summary>Opens the coupon grid's menu on that coupon (its Opening picks the line) and clicks item.</summary>
    Private Shared Sub MenuCupon(frm As FrmConciliacionTarjetas, cupon As Integer, item As ToolStripMenuItem)
        Seleccionar(frm.dgvAConciliar, cupon)
        ' The menu is shown over the grid so its Opening runs with the selected coupon; the 100 ms
        ' wait comes before the item is clicked.
        frm.cmsALiquidar.Show(frm.dgvAConciliar, New Point(5, 5))
        Esperar(100)
        item.PerformClick()
        frm.cmsALiquidar.Close()
        Esperar()
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        ' Searches child controls at every depth and takes the first match; with no match, the (0)
        ' index throws.
        Return DirectCast(f.Controls.Find(nombre, True)(0), T)
    End Function

    Private Shared Sub Pagar(frm As FrmConciliacionTarjetas, formaPagoId As Integer, importe As Decimal)
        ' The handler is queued before the button that opens FrmPagoLiquidacion is clicked, and it
        ' receives that dialog as f.
        Respuestas.Enqueue(Sub(f)
                               Dim p = DirectCast(f, FrmPagoLiquidacion)
                               ' The short wait lets the dialog react to the chosen payment type
                               ' before its fields are filled.
                               p.cbxFormaPago.SelectedValue = formaPagoId : Esperar(100)
                               Ctl(Of TextBox)(p, "txtImporte").Text = importe.ToString()
                               ' Type 4 takes a bank, cheque number and due date, and a
                               ' cheque_movimiento row follows later; other types take only a
                               ' reference.
                               If formaPagoId = 4 Then
                                   p.txtBanco.Text = "BANCO NACION"
                                   ' Substring(3) drops the first three characters of Unico's
                                   ' result.
                                   p.txtNroCheque.Text = Unico("CH").Substring(3)
                                   p.dtpVencimiento.Value = Today.AddDays(20)
                               Else
                                   p.txtNroReferencia.Text = "TRF"
                               End If
                               p.btnAceptar.PerformClick()
                           End Sub)
        frm.btnAgregarPago.PerformClick()
        Esperar()
    End Sub

    <Fact>
    Public Sub EligeCuponesYCalculaGastos()
        Dim d = NuevosDatos()
        Dim frm = Abrir(d)
        Assert.Equal(5, frm.dgvNoConciliados.Rows.Count) ' four coupons and the totals row
        ElegirCupones(frm)
        ' By date, 3 (two days ago) comes before 1 (yesterday); of those left behind, 4 (four days
        ' ago) comes before 2 (three days ago).
        Assert.Equal({3, 1}, Cupones(frm.dgvAConciliar).ToArray()) ' by date
        Assert.Equal({4, 2}, Cupones(frm.dgvNoConciliados).ToArray())
        Assert.Equal("2 Cupones a liquidar", frm.gbxALiquidar.Text)
        ' Coupon costs: 2% of 1000 and 300; settlement cost: 1% of 1300.
        Assert.Equal(13D, CDec(frm.dgvGastos.Rows(0).Cells(frm.colGastoImporte.Index).Value))
        ' Amounts are compared using the current culture's currency format, {0:c}.
        Assert.Equal(String.Format("SubTotal: {0:c}", 1300D), frm.lblSubtotal.Text)
        ' Coupon costs of 20 + 6 = 26 plus the settlement cost of 13 make 39; 1300 − 39 = 1261.
        Assert.Equal(String.Format("Deducciones: {0:c}", 39D), frm.lblDeducciones.Text)
        Assert.Equal(String.Format("Total: {0:c}", 1261D), frm.lblTotal.Text)
        ' The batch summary totals the coupons to settle: 1000 + 300.
        Assert.Equal(1300D, CDec(frm.dgvResumenLote.Rows(0).Cells(frm.colImporteResumen.Index).Value))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub CambiaPromocionGastosYAcreditaciones()
        Dim d = NuevosDatos()
        Dim frm = Abrir(d)
        ElegirCupones(frm)
        ' Only the promotion valid for the coupon's bank is offered, after "(Sin promoción)".
        Dim ofrecidas As New List(Of String)
        ' Records every promotion the dialog lists, then picks row 1, the one after "(Sin
        ' promoción)".
        Respuestas.Enqueue(Sub(f)
                               Dim p = DirectCast(f, FrmCuponPromocion)
                               ofrecidas.AddRange(p.dgvPromociones.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, tarjeta_promocion).nombre))
                               p.dgvPromociones.CurrentCell = p.dgvPromociones.Rows(1).Cells(0)
                               p.btnAceptar.PerformClick()
                           End Sub)
        MenuCupon(frm, 3, frm.btnModificarPromocion)
        Assert.Equal({"(Sin promoción)", d.Promo.nombre}, ofrecidas.ToArray())
        ' The 10% discount on the 300 coupon joins its costs.
        Assert.Equal(String.Format("Deducciones: {0:c}", 69D), frm.lblDeducciones.Text)

        Respuestas.Enqueue(Sub(f)
                               ' Finds the text box whose Tag is the coupon's [arancel] cost line.
                               Dim txt = CType(f, FrmCuponGastos).spcTodo.Panel2.Controls.OfType(Of TextBox).First(Function(t) t.Tag IsNot Nothing AndAlso CType(t.Tag, tarjeta_cupon_gastos).Tarjeta_Percepcion.fx_name = "[arancel]")
                               txt.Text = "25"
                               ' OnLeave is raised through reflection, because setting Text does
                               ' not raise Leave; the value is then handled as if focus had left
                               ' the box.
                               GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txt, {EventArgs.Empty})
                               CType(f, FrmCuponGastos).btnAceptar.PerformClick()
                           End Sub)
        MenuCupon(frm, 1, frm.btnModificarPercepcion)
        ' Coupon 1's arancel goes from 20 to 25: 69 + 5 = 74.
        Assert.Equal(String.Format("Deducciones: {0:c}", 74D), frm.lblDeducciones.Text)

        Respuestas.Enqueue(Sub(f)
                               Dim g = DirectCast(f, FrmTarjetaLiquidacionGastoExtra)
                               ' Cost type 2 for 16; editing that row later shows the title
                               ' "Modificar SELLADOS".
                               g.cbxTipoGasto.SelectedValue = 2
                               g.txtImporte.Text = "16"
                               g.btnAceptar.PerformClick()
                           End Sub)
        frm.btnAgregarGastoExtra.PerformClick()
        Respuestas.Enqueue(Sub(f)
                               Dim a = DirectCast(f, FrmTarjetaLiquidacionAcreditacion)
                               ' Credit type 2 for 10; editing it later shows the title "Modificar
                               ' INTERESES".
                               a.cbxIngresoTipo.SelectedValue = 2
                               a.txtImporte.Text = "10"
                               a.btnAceptar.PerformClick()
                           End Sub)
        frm.AgregarAcreditacionesToolStripMenuItem.PerformClick()
        Esperar()
        ' Deductions reach 74 + 16 = 90, while the credit shows separately in Label8.
        Assert.Equal(String.Format("Deducciones: {0:c}", 90D), frm.lblDeducciones.Text)
        Assert.Equal(String.Format("Acreditaciones: {0:c}", 10D), frm.Label8.Text)

        ' Editing each row of the costs grid opens the dialog of its kind.
        Dim titulo As String = ""
        Respuestas.Enqueue(Sub(f)
                               Dim g = DirectCast(f, FrmTarjetaLiquidacionGastos)
                               titulo = g.gbxPercepciones.Text
                               ' The settlement cost dialog has a single text box, here changed
                               ' from 13 to 20.
                               g.spcTodo.Panel2.Controls.OfType(Of TextBox).Single().Text = "20"
                               g.btnAceptar.PerformClick()
                           End Sub)
        frm.dgvGastos.CurrentCell = frm.dgvGastos.Rows(0).Cells(frm.colGastoPercepcion.Index)
        frm.btnModificarGastoLiq.PerformClick()
        Esperar()
        Assert.StartsWith("Modificar SERVICIO", titulo)
        ' Deductions become 90 − 13 + 20 = 97; the total is 1300 − 97 + the 10 credit = 1213.
        Assert.Equal(String.Format("Total: {0:c}", 1300D - 97D + 10D), frm.lblTotal.Text)
        Respuestas.Enqueue(Sub(f)
                               titulo = DirectCast(f, FrmTarjetaLiquidacionGastoExtra).gbxGasto.Text
                               ' Cancel leaves the extra cost unchanged.
                               DirectCast(f, FrmTarjetaLiquidacionGastoExtra).btnCancelar.PerformClick()
                           End Sub)
        frm.dgvGastos.CurrentCell = frm.dgvGastos.Rows(1).Cells(frm.colGastoPercepcion.Index)
        frm.btnModificarGastoLiq.PerformClick()
        Esperar()
        Assert.Equal("Modificar SELLADOS", titulo)
        ' Enter in the emptied amount box keeps the entry at 0.
        Respuestas.Enqueue(Sub(f)
                               Dim g = DirectCast(f, FrmTarjetaLiquidacionGastoExtra)
                               g.txtImporte.Focus()
                               g.txtImporte.Text = ""
                               ' KeyPress with Enter is raised on the dialog itself through
                               ' reflection, right after the box is emptied.
                               GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New KeyPressEventArgs(ChrW(Keys.Enter))})
                           End Sub)
        frm.dgvGastos.CurrentCell = frm.dgvGastos.Rows(1).Cells(frm.colGastoPercepcion.Index)
        frm.btnModificarGastoLiq.PerformClick()
        Esperar()
        ' The extra cost drops from 16 to 0: 97 − 16 = 81, and the total is 1300 − 81 + 10 = 1229.
        Assert.Equal(String.Format("Total: {0:c}", 1300D - 81D + 10D), frm.lblTotal.Text)
        Respuestas.Enqueue(Sub(f)
                               Dim a = DirectCast(f, FrmTarjetaLiquidacionAcreditacion)
                               titulo = a.gbxAcreditacion.Text
                               a.txtImporte.Text = "12"
                               a.btnAceptar.PerformClick()
                           End Sub)
        frm.dgvGastos.CurrentCell = frm.dgvGastos.Rows(2).Cells(frm.colGastoPercepcion.Index)
        frm.btnModificarGastoLiq.PerformClick()
        Esperar()
        Assert.Equal("Modificar INTERESES", titulo)
        ' The edited credit of 12 replaces the earlier 10.
        Assert.Equal(String.Format("Acreditaciones: {0:c}", 12D), frm.Label8.Text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub PagaGuardaYExporta()
        Dim d = NuevosDatos()
        Dim frm = Abrir(d)
        ElegirCupones(frm)
        frm.txtNroLiq.Text = Unico("L")
        ' Net 1261: a 1000 cheque alone does not cover it and nothing is saved.
        Pagar(frm, 4, 1000)
        frm.btnGuardar.PerformClick()
        Esperar()
        ' The error names the uncovered total; commas become dots so the check holds whichever
        ' thousands separator the culture uses.
        Assert.Contains("1.261", frm.ErrorProvider1.GetError(frm.btnAgregarPago).Replace(",", "."))
        Assert.Empty(tarjeta_liquidacion.FillList("nro_liquidacion = @p0", conn, frm.txtNroLiq.Text))

        ' A 261 transfer (type 5) plus the 1000 cheque makes 1261, exactly the net.
        Pagar(frm, 5, 261)
        Dim nro = frm.txtNroLiq.Text
        frm.btnGuardar.PerformClick()
        Esperar()
        Assert.Equal("Se han guardado los datos con éxito.", UltimoMensaje())
        Dim liq = tarjeta_liquidacion.FillList("nro_liquidacion = @p0", conn, nro).Single()
        Assert.Equal(d.Comercio.nro_comercio, liq.nro_establecimiento)
        Assert.Equal({1, 3}, liq.lst_TarjetaLiquidacionLinea.Select(Function(l) l.Pago_tarjeta.cupon).OrderBy(Function(x) x).ToArray())
        ' d.Cupones is in entry order 1 to 4: coupons 1 and 3 are settled, 2 and 4 are not.
        Assert.Equal({True, False, True, False}, d.Cupones.Select(Function(c) pago_tarjeta.FillById(c.id, conn).conciliado).ToArray())
        Assert.Equal(13D, liq.lst_TarjetaLiquidacionGastos.Single().importe)
        ' Both payments are kept, sorted here to 261 then 1000.
        Assert.Equal({261D, 1000D}, liq.lstPago.Select(Function(p) p.importe).OrderBy(Function(x) x).ToArray())
        Dim chq = cheque_movimiento.FillList("tarjeta_liquidacion_id = @p0", conn, liq.id).Single()
        ' The cheque movement points at a journal line.
        Assert.True(chq.libro_diario_id > 0)
        Dim asiento = libro_diario.FillListByProceso(liq.proceso_id, conn)
        Assert.Equal(asiento.Sum(Function(l) l.debe), asiento.Sum(Function(l) l.haber))
        ' Card account 3 is credited the gross 1300; the cheque's 1000 is debited to account 15.
        Assert.Equal(1300D, asiento.Where(Function(l) l.cuenta_id = 3).Sum(Function(l) l.haber))
        Assert.Equal(1000D, asiento.Where(Function(l) l.cuenta_id = 15).Sum(Function(l) l.debe))
        Assert.Equal(0, frm.dgvAConciliar.RowCount) ' cleared for the next settlement

        ' Export: the settlement's grids go to one workbook.
        frm.btnBuscar.PerformClick()
        Esperar()
        Assert.Equal({4, 2}, Cupones(frm.dgvNoConciliados).ToArray())
        Seleccionar(frm.dgvNoConciliados, 4, 2)
        frm.btnAgregarCupones.PerformClick()
        Esperar()
        frm.btnExcel.PerformClick()
        Esperar()
        ' Takes the newest Excel_*.xls in the temp folder by write time and reads it as plain
        ' text.
        Dim archivo = New IO.DirectoryInfo(IO.Path.GetTempPath()).GetFiles("Excel_*.xls").OrderBy(Function(f) f.LastWriteTime).Last()
        Dim texto = IO.File.ReadAllText(archivo.FullName)
        Assert.Contains("Tarjeta: " & d.Tarjeta.nombre, texto)
        ' The settlement cost concept appears in the workbook too.
        Assert.Contains("SERVICIO", texto)
        frm.Dispose()
    End Sub
End Class
