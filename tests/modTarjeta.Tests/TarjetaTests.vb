Imports modEntities
Imports modTarjeta
Imports Xunit

''' <summary>
''' Each test starts with Conectar and then drives real screens through PerformClick. Any modal
''' window a click opens is answered by the Sesion timer, which takes answers from the head of
''' Respuestas, so each Enqueue must come before the click that opens its dialog. Rows are named
''' with Unico so repeated runs never collide, and results are read back from the database.
''' </summary>
Public Class TarjetaTests

    Private Function AbrirTarjeta() As FrmTarjeta
        ' Clearing the cached card list makes the new screen reload it, so cards inserted earlier
        ' in the same test appear.
        ClsEnumerados.Instancia.lst_tarjeta = Nothing
        Dim f As New FrmTarjeta
        ' Show is non-modal, so Esperar is needed to let the Load handlers and the first fill run
        ' before the test touches any control.
        f.Show()
        Esperar()
        Return f
    End Function

    ''' <summary>Creates a card through FrmTarjeta (type, parent, CUIT, ledger account, banks) and returns it as saved.</summary>
    Private Function CrearTarjeta(f As FrmTarjeta, nombre As String, padreId As Integer, ParamArray bancos() As String) As tarjeta
        ' The steps follow the screen's order: New first, then fields, then the account and bank
        ' dialogs, then Save. Each dialog's answer is queued just before the click that opens it,
        ' because that click blocks in ShowDialog until the timer answers.
        f.btnNuevaTarjeta.PerformClick()
        f.txtNombre.Text = nombre
        f.cbxTipo.SelectedItem = "CREDITO"
        ' Callers pass 0 for a card with no parent; the first card of a pair is created this way
        ' and its saved id becomes the second card's padreId.
        f.cbxTarjetaPadre.SelectedValue = padreId
        ' The digits are typed unformatted; the saved CUIT comes back formatted as 20-12345678-6.
        f.txtCuit.Text = "20123456786"
        Respuestas.Enqueue(AddressOf ElegirCuenta)
        f.btnBuscarCuenta.PerformClick()
        ' The bank names are captured in the lambda, which runs later on the message loop when the
        ' banks dialog is already shown.
        Respuestas.Enqueue(Sub(d) Tildar(DirectCast(d, FrmTarjetaBancos), bancos))
        f.btnBuscarBancos.PerformClick()
        f.btnGuardarTarjeta.PerformClick()
        Esperar()
        ' Single fails if the save did not happen or if the name matched more than one row; Unico
        ' keeps names unique.
        Return tarjeta.FillList("nombre = @p0", Nothing, nombre).Single()
    End Function

    ''' <summary>Answers modCuentas.DlgCuenta with account 3, TARJETAS A COBRAR.</summary>
    Private Sub ElegirCuenta(d As Form)
        ' The ControlCollection string indexer looks only at direct children, so this depends on
        ' txtBuscar sitting directly on the dialog; a nested box gives Nothing and a
        ' NullReferenceException.
        d.Controls("txtBuscar").Text = "TARJETAS A COBRAR"
        d.AcceptButton.PerformClick()
    End Sub

    Private Sub Tildar(d As FrmTarjetaBancos, bancos() As String)
        ' Column 0 is the tick and column 1 the bank name. Every row is set, not only the listed
        ' ones, so a bank left out of bancos is unticked; that is how the modify step drops a
        ' bank.
        For Each r As DataGridViewRow In d.dgvBancos.Rows
            r.Cells(0).Value = bancos.Contains(r.Cells(1).Value.ToString())
        Next
        ' Accepting closes the dialog, which ends the ShowDialog that btnBuscarBancos is blocked
        ' in.
        d.btnAceptar.PerformClick()
    End Sub

    ''' <summary>Clicks a grid cell as the mouse would: makes it current and raises CellClick.</summary>
    Private Sub Clic(g As DataGridView, columna As Integer, fila As Integer)
        ' The current cell is set first so that handlers reading CurrentRow or CurrentCell see the
        ' clicked row.
        g.CurrentCell = g.Rows(fila).Cells(columna)
        ' OnCellClick is protected and DataGridView has no public way to raise CellClick, so it is
        ' invoked by reflection. An exception from a handler arrives wrapped in
        ' TargetInvocationException.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(columna, fila)})
    End Sub

    Private Function Fila(g As DataGridView, condicion As Func(Of Object, Boolean)) As Integer
        ' Rows are matched on DataBoundItem, so the grid must be data-bound. First throws
        ' InvalidOperationException when no row matches, which turns a missing row into a failure.
        Return g.Rows.Cast(Of DataGridViewRow).First(Function(r) condicion(r.DataBoundItem)).Index
    End Function

    <Fact>
    Public Sub CrearBuscarYModificarTarjetaConBancos()
        Conectar()
        Dim f = AbrirTarjeta()
        ' This checks the layout of the search box as the screen opens.
        Assert.Equal(174, f.txtBuscar.Bounds.Width)
        ' The parent is saved first with padreId 0 and one bank, so that the second card can name
        ' it.
        Dim padre = CrearTarjeta(f, Unico("PADRE"), 0, "BANCO NACION")
        Dim nombre = Unico("VISA")
        Dim t = CrearTarjeta(f, nombre, padre.id, "BANCO NACION", "BANCO GALICIA")
        ' The last message box is the one from the second card's save, caught by the Sesion timer.
        Assert.Contains("registrada con éxito", UltimoMensaje())
        Assert.Equal(padre.id, t.padre_id)
        Assert.Equal("CREDITO", t.tipo)
        Assert.Equal("20-12345678-6", t.cuit)
        Assert.True(t.activo)
        Assert.Equal(3, t.cuenta_id)
        ' The names are sorted so the check does not depend on the order in which the links were
        ' loaded.
        Assert.Equal("BANCO GALICIA, BANCO NACION", String.Join(", ", t.lst_TarjetaBanco.Select(Function(b) b.Banco.nombre).OrderBy(Function(n) n)))

        ' The search ignores case, and the grid shows the card's banks.
        f.txtBuscar.Text = nombre
        ' The grid filters on text change, so the events must run before its rows are counted.
        Esperar()
        Assert.Equal(1, f.dgvTarjeta.RowCount)
        Assert.Equal(t.v_bancos, f.dgvTarjeta.Rows(0).Cells("banco").FormattedValue)
        Assert.Equal("TARJETAS A COBRAR", f.dgvTarjeta.Rows(0).Cells("cuenta").FormattedValue)

        ' Modify: rename and drop one bank; the dropped link keeps its row with a baja date.
        f.btnModificarTarjeta.PerformClick()
        f.txtNombre.Text = nombre & " MOD"
        Respuestas.Enqueue(Sub(d) Tildar(DirectCast(d, FrmTarjetaBancos), {"BANCO GALICIA"}))
        f.btnBuscarBancos.PerformClick()
        ' The label is already updated here because PerformClick returned only after the banks
        ' dialog closed.
        Assert.Equal("BANCO GALICIA", f.lblBancos.Text)
        f.btnGuardarTarjeta.PerformClick()
        Esperar()
        ' The card is reloaded from the database, so the asserts see what was saved, not the
        ' screen's copy.
        t = tarjeta.FillById(t.id, Nothing)
        Assert.Equal(nombre & " MOD", t.nombre)
        Assert.Equal("BANCO GALICIA", t.v_bancos)
        ' Only BANCO NACION was dropped, so exactly one link row has a baja date.
        Assert.Equal(1, tarjeta_banco.FillList("tarjeta_id = @p0 AND baja IS NOT NULL", Nothing, t.id).Count)
        f.Close()
    End Sub

    ''' <summary>Answers an InputBox: types the text and presses its default button.</summary>
    Private Sub Contestar(d As Form, texto As String)
        ' Walks the whole control tree depth-first with a stack, because an InputBox's text box
        ' and buttons may sit inside panels rather than directly on the form.
        Dim cajas As New List(Of Control)
        Dim pendientes As New Stack(Of Control)({d})
        While pendientes.Count > 0
            Dim c = pendientes.Pop()
            cajas.Add(c)
            For Each h As Control In c.Controls
                pendientes.Push(h)
            Next
        End While
        ' First throws if the dialog has no TextBox.
        cajas.OfType(Of TextBox).First().Text = texto
        ' When the form has no AcceptButton, a button whose text contains OK or Aceptar is clicked
        ' instead, covering either button language.
        If d.AcceptButton IsNot Nothing Then d.AcceptButton.PerformClick() Else cajas.OfType(Of Button).First(Function(b) b.Text.Contains("OK") OrElse b.Text.Contains("Aceptar")).PerformClick()
    End Sub

    Private Sub Enlace(l As LinkLabel)
        ' OnLinkClicked is protected, so reflection raises LinkClicked for the first link as a
        ' click would. The label must have at least one link.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
    End Sub

    Private Function Percepcion(tipo As String) As tarjeta_percepcion
        ' This gives a short lowercase name with no space; for example Unico("x") = "x 3FA9C1"
        ' becomes "x3fa9c1", and fx_name becomes "[x3fa9c1]".
        Dim n = Unico("x").Replace(" ", "").ToLower()
        Dim p As New tarjeta_percepcion With {.fx_name = "[" & n & "]", .descripcion = "CONCEPTO " & n, .tipo = tipo, .cuenta_id = 4}
        ' The concept is inserted directly rather than through FrmPercepciones. Callers then clear
        ' lst_tarjeta_percepcion so that the screen's combo reloads it.
        p.Insert(Nothing, Nothing)
        Return p
    End Function

    Private Sub NuevaFormula(f As FrmTarjeta, p As tarjeta_percepcion, orden As Integer, operando As Integer, resto As String)
        ' operando indexes the cmtOperadores menu. The asserts show that item 0 writes the amount
        ' variable ([importe_cupon] for plan formulas, [@importe_cupon] for settlement formulas),
        ' and that item 2 wrote the first concept's name.
        f.btnNuevaFormula.PerformClick()
        f.cbxPercepcion.SelectedValue = p.id
        f.NUDOrden.Value = orden
        f.cmtOperadores.Items(operando).PerformClick()
        ' resto is appended with &= so it follows whatever the menu item wrote.
        f.txtFormula.Text &= resto
        f.btnGuardarFormula.PerformClick()
        ' The wait lets the save's message box be answered and the grids refresh before the caller
        ' asserts.
        Esperar()
    End Sub

    Private Function NuevoPlan(f As FrmTarjeta, cuota As Integer, nombre As String, Optional recargo As String = "") As tarjeta_cobro
        ' Every plan uses DIAS with 10 days to pay. With a surcharge, service 1 is chosen; without
        ' one, the locality dialog is opened and accepted, which the tests read back as
        ' localidad_id 1.
        f.btnNuevoPlan.PerformClick()
        f.NUDCuota.Value = cuota
        f.txtPlan.Text = nombre
        f.cbxTipoCuota.Text = "DIAS"
        f.txtPago_Dias.Text = "10"
        If recargo <> "" Then
            f.chkRecargo.Checked = True
            f.txtRecargo.Text = recargo
            f.cbxRecargoServicio.SelectedValue = 1
        Else
            ' The answer is queued before the link is raised, since the link opens the locality
            ' dialog modally and Enlace blocks until it closes. Find with True also searches
            ' nested controls.
            Respuestas.Enqueue(Sub(d) CType(d.Controls.Find("btnAceptar", True)(0), Button).PerformClick())
            Enlace(f.lklLocalidadPlan)
        End If
        f.btnGuardarPlan.PerformClick()
        Esperar()
        ' The plan is looked up by its unique name; Single fails if the save did not happen.
        Return tarjeta_cobro.FillList("plan = @p0", Nothing, nombre).Single()
    End Function

    Private Sub Elegir(g As DataGridView, condicion As Func(Of Object, Boolean))
        ' The first visible column is used because setting CurrentCell to a hidden column throws.
        ' Unlike Clic, this selects the row without raising CellClick.
        g.CurrentCell = g.Rows(Fila(g, condicion)).Cells(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
    End Sub

    <Fact>
    Public Sub PlanesFormulasRestriccionYPruebas()
        Conectar()
        ' Two coupon concepts and two settlement concepts are created. The cache is cleared
        ' afterwards so that the screen's concept combo lists them.
        Dim com = Percepcion("CUPON"), iva = Percepcion("CUPON"), liq = Percepcion("LIQUIDACION"), liq2 = Percepcion("LIQUIDACION")
        ClsEnumerados.Instancia.lst_tarjeta_percepcion = Nothing
        Dim f = AbrirTarjeta()
        Dim t = CrearTarjeta(f, Unico("CABAL"), 0, "BANCO NACION")
        f.txtBuscar.Text = t.nombre
        Esperar()

        ' A plan with a locality, one with a surcharge; the one with nothing attached, on the last row, is deleted.
        Dim plan1 = NuevoPlan(f, 6, Unico("6 CUOTAS"))
        Assert.Equal(1, plan1.localidad_id)
        ' The surcharge is typed as "10" and read back as 10D, along with service 1 and 10 days to
        ' pay.
        Dim plan3 = NuevoPlan(f, 9, Unico("9 CUOTAS"), "10")
        Assert.Equal(10D, plan3.recargo)
        Assert.Equal(1, plan3.servicio_id)
        Assert.Equal(10, plan3.pago_dias)
        Elegir(f.dgvTarjetaCobro, Function(x) CType(x, tarjeta_cobro).id = plan3.id)
        ' plan3 has no formulas and is the last row, so it is deleted outright; plan1 is
        ' deactivated instead at the end of the test.
        f.btnBorrarPlan.PerformClick()
        Assert.Empty(tarjeta_cobro.FillList("id = @p0", Nothing, plan3.id))

        ' Coupon formulas through the operand menu; the second uses the first concept.
        Elegir(f.dgvTarjetaCobro, Function(x) CType(x, tarjeta_cobro).id = plan1.id)
        ' Order 1 with operand 0 and "*2/100" gives [importe_cupon]*2/100.
        NuevaFormula(f, com, 1, 0, "*2/100")
        Assert.Contains("registrada con éxito", UltimoMensaje())
        ' Order 2 lets this formula use the value from order 1, so operand 2 inserts com's name.
        NuevaFormula(f, iva, 2, 2, "*21/100")
        ' ORDER BY orden keeps the list in the same order as the expected array.
        Dim formulas = tarjeta_cuenta.FillList("tarjeta_cobro_id = @p0 ORDER BY orden", Nothing, plan1.id)
        Assert.Equal({"[importe_cupon]*2/100", com.fx_name & "*21/100"}, formulas.Select(Function(x) x.formula))

        ' A restriction on the second formula.
        Elegir(f.dgvTarjetaCuenta, Function(x) CType(x, tarjeta_cuenta).id = formulas(1).id)
        ' The restriction window is answered and then closed by the lambda itself, since the test
        ' holds no reference to it.
        Respuestas.Enqueue(Sub(d)
                               Dim r = DirectCast(d, FrmTarjetaRestricciones)
                               r.btnNuevo.PerformClick()
                               r.txtNombre.Text = "MINIMO"
                               r.cbxCondicion.Text = "MAYOR"
                               r.txtValor.Text = "1"
                               r.btnGuardar.PerformClick()
                               r.Close()
                           End Sub)
        Enlace(f.lklAgregarRestriccion)
        Dim res = tarjeta_restriccion.FillList("tarjeta_cuenta_id = @p0", Nothing, formulas(1).id).Single()
        Assert.Equal("MAYOR", res.condicion)

        ' The plan's test lists each computed cost.
        Respuestas.Enqueue(Sub(d) Contestar(d, "1000"))
        f.EjecutarTestDelPlanToolStripMenuItem.PerformClick()
        Esperar()
        ' UltimoMensaje is passed as the failure text, so a failing run shows the whole message.
        Assert.True(UltimoMensaje().Contains(com.descripcion & " se calculo un importe de 20"), UltimoMensaje())
        Assert.True(UltimoMensaje().Contains(iva.descripcion & " se calculo un importe de 4"), UltimoMensaje())

        ' The formula on the last row is deleted.
        Elegir(f.dgvTarjetaCuenta, Function(x) CType(x, tarjeta_cuenta).id = formulas(1).id)
        f.btnBorrarFormula.PerformClick()
        ' Only the first formula remains for the plan after the delete.
        Assert.Equal({formulas(0).id}, tarjeta_cuenta.FillList("tarjeta_cobro_id = @p0", Nothing, plan1.id).Select(Function(x) x.id))

        ' A settlement formula of the card, then the card's test.
        Enlace(f.lklFormulasLiquidacion)
        NuevaFormula(f, liq, 1, 0, "*1/100")
        Assert.Equal("[@importe_cupon]*1/100", tarjeta_cuenta.FillList("tarjeta_id = @p0", Nothing, t.id).Single().formula)
        Respuestas.Enqueue(Sub(d) Contestar(d, "1000"))
        f.btnTestTarjeta.PerformClick()
        Esperar()
        Assert.StartsWith("La liquidación es por un total de 1000", UltimoMensaje())
        ' 1000*1/100 = 10. The trailing vbNewLine makes sure 10 is the whole value and not the
        ' start of a longer number such as 100.
        Assert.Contains(liq.descripcion & " se calculo un importe de 10" & vbNewLine, UltimoMensaje())
        NuevaFormula(f, liq2, 2, 0, "*1/100")
        ' The settlement formula at order 2 is found by its concept, since its id was never read.
        Elegir(f.dgvTarjetaCuenta, Function(x) CType(x, tarjeta_cuenta).tarjeta_percepcion_id = liq2.id)
        f.btnBorrarFormula.PerformClick()
        Assert.Single(tarjeta_cuenta.FillList("tarjeta_id = @p0", Nothing, t.id))

        ' A plan with formulas is deactivated instead of deleted.
        Enlace(f.lklFormulasCupon)
        ' The plan's formula, saved without an end date, is still listed.
        Assert.Equal({formulas(0).id}, f.dgvTarjetaCuenta.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, tarjeta_cuenta).id))
        ' plan1 must be current before Modify so that the vigencia fields load its data.
        Elegir(f.dgvTarjetaCobro, Function(x) CType(x, tarjeta_cobro).id = plan1.id)
        ' The card's test also runs when no plan is in force today.
        f.btnModificarPlan.PerformClick()
        ' Running from ten days ago to yesterday leaves plan1 out of force today, which is the
        ' case the card's test is checked against.
        f.dtpDesdeVigencia.Value = Today.AddDays(-10)
        f.dtpHastaVigencia.Value = Today.AddDays(-1)
        f.btnGuardarPlan.PerformClick()
        Respuestas.Enqueue(Sub(d) Contestar(d, "1000"))
        f.btnTestTarjeta.PerformClick()
        Esperar()
        Assert.StartsWith("La liquidación es por un total de 1000", UltimoMensaje())
        f.chkPlanesValidos.Checked = True
        ' The row is chosen again after the tick; Fila throws if plan1 is no longer listed.
        Elegir(f.dgvTarjetaCobro, Function(x) CType(x, tarjeta_cobro).id = plan1.id)
        f.btnBorrarPlan.PerformClick()
        ' plan1 still has a formula, so deleting only sets activo to False and the row survives
        ' for FillById.
        Assert.False(tarjeta_cobro.FillById(plan1.id, Nothing).activo)
        f.Close()
    End Sub

    <Fact>
    Public Sub NumeroDeComercioConDosTerminales()
        Conectar()
        ' The terminals get numbers 100 and 101. ToList runs the inserts once; a lazy Select would
        ' insert new terminals each time posnets was enumerated.
        Dim posnets = Enumerable.Range(0, 2).Select(Function(i)
                                                        Dim p As New posnet With {.descripcion = Unico("POS"), .sucursal_id = 1, .localidad_id = 1, .nro_posnet = 100 + i}
                                                        p.Insert(Nothing, Nothing)
                                                        Return p.id
                                                    End Function).ToList()
        ' Clearing the cached terminal list makes the comercio screen load the two new terminals.
        ClsEnumerados.Instancia.lst_PosnetSucursal = Nothing
        Dim f = AbrirTarjeta()
        Dim t = CrearTarjeta(f, Unico("MASTER"), 0, "BANCO NACION")
        f.txtBuscar.Text = t.nombre
        Esperar()
        ' Substring(2) drops the "C " prefix; for example "C 3FA9C1" gives "3FA9C1".
        Dim nro = Unico("C").Substring(2), visto As Object = Nothing
        Respuestas.Enqueue(Sub(d)
                               Dim c = DirectCast(d, FrmTarjetaComercio)
                               c.btnNuevo.PerformClick()
                               c.txtNroComercio.Text = nro
                               c.cbxBancoSucCta.SelectedValue = 3
                               For Each id In posnets
                                   ' Clic raises CellClick, which the screen uses to toggle a
                                   ' terminal's tick; setting the cell value alone would not run
                                   ' that handler.
                                   Clic(c.dgvPosnets, c.colPosnetCheck.Index, Fila(c.dgvPosnets, Function(p) CType(p, posnet).id = id))
                               Next
                               c.btnGuardar.PerformClick()
                               ' A terminal unticked while modifying, then cancelled, keeps its link on the next save.
                               c.btnModificar.PerformClick()
                               ' Terminal 100 is unticked and then cancelled. The next Modify and
                               ' Save must still keep both links, which the final assertion
                               ' checks.
                               Clic(c.dgvPosnets, c.colPosnetCheck.Index, Fila(c.dgvPosnets, Function(p) CType(p, posnet).id = posnets(0)))
                               c.btnCancelar.PerformClick()
                               c.btnModificar.PerformClick()
                               c.btnGuardar.PerformClick()
                               ' The grid value is read before Close, because the form is gone
                               ' once the test resumes.
                               visto = c.dgvComercios.Rows(0).Cells(c.colNroComercio.Index).Value
                               c.Close()
                           End Sub)
        ' Modify is needed first, or the comercio button would not act on the card.
        f.btnModificarTarjeta.PerformClick()
        f.btnBuscarComercios.PerformClick()
        Assert.Equal("Los datos se han guardado con éxito.", UltimoMensaje())
        Assert.Equal(nro, f.lblNrosComercio.Text)
        Assert.Equal(nro, visto)
        Dim tc = tarjeta_comercio.FillList("tarjeta_id = @p0", Nothing, t.id).Single()
        Assert.Equal(3, tc.banco_sucursal_cuenta_id)
        ' Both terminal ids must be linked; the sorted ids are compared with posnets in insertion
        ' order.
        Assert.Equal(posnets, tc.lst_TarjetacomercioPosnet.Select(Function(x) x.posnet_id).OrderBy(Function(x) x))
        f.Close()
    End Sub

    <Fact>
    Public Sub PercepcionConNombreEntreCorchetes()
        Conectar()
        Dim f As New FrmPercepciones
        f.Show()
        Esperar()
        ' The space becomes an underscore, so the name is one word, for example "iva_3FA9C1".
        Dim nombre = Unico("iva").Replace(" ", "_")
        f.btnAgregar.PerformClick()
        f.txtNombre.Text = nombre
        f.txtDescripcion.Text = "IVA " & nombre
        f.cbxTipo.Text = "CUPON"
        ' The assertions pair combo index 2 with the second cost centre when sorted by name.
        f.cbxCentroCostos.SelectedIndex = 2
        Respuestas.Enqueue(AddressOf ElegirCuenta)
        f.btnSelCuenta.PerformClick()
        f.btnGuardar.PerformClick()
        Esperar()
        Assert.Contains("Alta exitosa", UltimoMensaje())
        Dim p = tarjeta_percepcion.FillList("descripcion = @p0", Nothing, "IVA " & nombre).Single()
        ' The screen wraps the typed name in brackets to form fx_name.
        Assert.Equal("[" & nombre & "]", p.fx_name)
        Assert.Equal("CUPON", p.tipo)
        Assert.Equal(3, p.cuenta_id)
        Assert.Equal(ClsEnumerados.Instancia.lstCentroCostos.OrderBy(Function(c) c.nombre)(1).entidad_id, p.centro_costo_id)
        Assert.Equal(ClsEnumerados.Instancia.lstCentroCostos.OrderBy(Function(c) c.nombre)(1).nombre, f.dgvPercepciones.Rows(Fila(f.dgvPercepciones, Function(x) CType(x, tarjeta_percepcion).id = p.id)).Cells(f.colCentroCosto.Index).Value)

        ' Modify: the new type is saved on the same row.
        f.dgvPercepciones.CurrentCell = f.dgvPercepciones.Rows(Fila(f.dgvPercepciones, Function(x) CType(x, tarjeta_percepcion).id = p.id)).Cells(0)
        ' The row is made current with CurrentCell so that Modify loads this concept.
        f.btnModificar.PerformClick()
        f.cbxTipo.Text = "LIQUIDACION"
        f.btnGuardar.PerformClick()
        ' Reading by id shows the change went to the same row and did not insert a new one.
        Assert.Equal("LIQUIDACION", tarjeta_percepcion.FillById(p.id, Nothing).tipo)
        f.Close()
    End Sub

    ''' <summary>Ticks a rubro in modCuentas.FrmFormaPagoCombinacion and saves.</summary>
    Private Sub Combinar(d As Form, rubro As String)
        ' Find with True searches nested controls; index 0 throws if the control does not exist.
        d.Controls.Find("txtRubro", True)(0).Text = rubro
        CType(d.Controls.Find("btnAgregar", True)(0), Button).PerformClick()
        CType(d.Controls.Find("btnGuardar", True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Opens the card's promotions from FrmTarjeta, as its link does, and works them with accion.</summary>
    Private Sub Promociones(f As FrmTarjeta, t As tarjeta, accion As Action(Of FrmTarjetaPromocion))
        ' The grid is filtered to the card so that the promotions link opens that card's
        ' promotions.
        f.txtBuscar.Text = t.nombre
        Esperar()
        ' The action runs through BeginInvoke on the message loop, where an exception would never
        ' reach the test. It is therefore caught, the dialog is always closed so the link returns,
        ' and the error is rethrown here.
        Dim fallo As Exception = Nothing
        Respuestas.Enqueue(Sub(d)
                               Try
                                   accion(DirectCast(d, FrmTarjetaPromocion))
                               Catch ex As Exception
                                   fallo = ex
                               End Try
                               d.Close()
                           End Sub)
        Enlace(f.lklPromociones)
        Esperar()
        ' The rethrow wraps the original exception, so its message and stack stay visible in the
        ' failure.
        If fallo IsNot Nothing Then Throw New Exception("FrmTarjetaPromocion", fallo)
    End Sub

    <Fact>
    Public Sub PromocionConBancoPlanExentoYComercio_CopiarYPegar()
        Conectar()
        Dim iva = Percepcion("CUPON")
        ClsEnumerados.Instancia.lst_tarjeta_percepcion = Nothing
        Dim f = AbrirTarjeta()
        Dim t = CrearTarjeta(f, Unico("NARANJA"), 0, "BANCO NACION")
        ' The terminal, the comercio and their link are inserted directly. The card cache is then
        ' cleared so the screen reloads the card with its comercio.
        Dim pos As New posnet With {.descripcion = Unico("POS"), .sucursal_id = 1, .localidad_id = 1, .nro_posnet = 200}
        pos.Insert(Nothing, Nothing)
        Dim com As New tarjeta_comercio With {.tarjeta_id = t.id, .nro_comercio = Unico("C").Substring(2), .banco_sucursal_cuenta_id = 3}
        com.Insert(Nothing, Nothing)
        Call New tarjeta_comercio_posnet With {.tarjeta_comercio_id = com.id, .posnet_id = pos.id}.Insert(Nothing, Nothing)
        ClsEnumerados.Instancia.lst_tarjeta = Nothing
        f.txtBuscar.Text = t.nombre
        Esperar()
        ' The plan and its formula give the promotion a plan and a concept to choose from.
        Dim plan = NuevoPlan(f, 3, Unico("3 CUOTAS"))
        NuevaFormula(f, iva, 1, 0, "*2/100")
        Dim nombre = Unico("PROMO"), concepto As Object = Nothing
        Promociones(f, t, Sub(p)
                              p.btnNuevo.PerformClick()
                              p.txtNombre.Text = nombre
                              p.chkLunes.Checked = True
                              p.chkViernes.Checked = True
                              ' Bank 10 and card 5 are saved as a total of 15.
                              p.txtPorcentajeBanco.Text = "10"
                              p.txtPorcentajeTarjeta.Text = "5"
                              p.txtTopeCliente.Text = "500"
                              p.txtTopeComercio.Text = "1000"
                              ' This answer is queued from inside the promotions lambda after its
                              ' own answer was dequeued, so it becomes the head for the concepts
                              ' dialog.
                              Respuestas.Enqueue(Sub(d)
                                                     Dim g = DirectCast(d, FrmPromocionPercepciones)
                                                     Clic(g.dgvPercepciones, 0, Fila(g.dgvPercepciones, Function(x) CType(x, tarjeta_percepcion).id = iva.id))
                                                     concepto = g.dgvPercepciones.CurrentRow.Cells(g.colNombre.Index).Value
                                                     g.btnAceptar.PerformClick()
                                                 End Sub)
                              p.btnBuscarPercepciones.PerformClick()
                              ' The card has a single bank, so row 0 is that bank.
                              Clic(p.dgvBancos, p.colBancoCheck.Index, 0)
                              Dim i = Fila(p.dgvPlanes, Function(x) CType(x, tarjeta_cobro).id = plan.id)
                              Clic(p.dgvPlanes, p.colPlanCheck.Index, i)
                              ' The same plan row also gets its no-concept tick, which is read
                              ' back as sin_percepcion.
                              Clic(p.dgvPlanes, p.colPlanSinPercepcion.Index, i)
                              Clic(p.dgvComercios, p.colComCheck.Index, 0)
                              p.btnGuardar.PerformClick()
                              ' cbxVigentes index 0 is set before searching, and the new promotion
                              ' must be listed under it.
                              p.cbxVigentes.SelectedIndex = 0
                              Elegir(p.dgvPromociones, Function(x) CType(x, tarjeta_promocion).nombre = nombre)
                              ' "Tope" shows the customer's cap.
                              Assert.Equal(500D, CDec(p.dgvPromociones.CurrentRow.Cells(p.colTope.Index).Value))
                              Respuestas.Enqueue(Sub(d) Combinar(d, "CALZADO"))
                              p.btnAdministrarCombinaciones.PerformClick()
                              ' The later paste happens in a new promotions dialog, so what Copiar
                              ' keeps must outlive this one.
                              p.btnCopiar.PerformClick()
                          End Sub)
        ' Contains searches all messages, because later windows may have shown their own messages
        ' after the save.
        Assert.Contains("Los datos se han guardado con éxito.", Mensajes)
        Assert.Equal(iva.descripcion, concepto)
        Dim promo = tarjeta_promocion.FillList("nombre = @p0", Nothing, nombre).Single()
        Assert.Equal("LUNES,VIERNES", promo.dias)
        Assert.Equal(15D, promo.v_porcentaje_total)
        Assert.Equal(t.lst_TarjetaBanco.Single().id, promo.lst_TarjetaBancoPromocion.Single().tarjeta_banco_id)
        Dim pp = promo.lst_TarjetaPromocionPlan.Single()
        Assert.Equal(plan.id, pp.tarjeta_cobro_id)
        Assert.True(pp.sin_percepcion)
        Assert.Equal(iva.id, promo.lst_TarjetaPromocionPercepcion.Single().tarjeta_percepcion_id)
        Assert.Equal(com.id, promo.lst_TarjetaPromocionComercio.Single().tarjeta_comercio_id)
        Assert.Equal("CALZADO", promo.lstFormaPagoCombinacion.Single().rubro)

        ' Pasted into another card: its bank and its plan with as many instalments.
        Dim t2 = CrearTarjeta(f, Unico("NARANJA"), 0, "BANCO NACION")
        f.txtBuscar.Text = t2.nombre
        Esperar()
        ' The new plan has 3 instalments like the copied one, and the pasted plan link points to
        ' it.
        Dim plan2 = NuevoPlan(f, 3, Unico("3 CUOTAS"))
        ' With no promotion yet, the screen closes with its close box.
        Promociones(f, t2, Sub(p)
                               p.Close()
                               ' If Close did not hide the form, the screen is hidden before
                               ' throwing, so the test fails instead of leaving a window open.
                               If p.Visible Then p.Hide() : Throw New Exception("FrmTarjetaPromocion no se cerro")
                           End Sub)
        Promociones(f, t2, Sub(p)
                               p.btnPegar.PerformClick()
                               p.btnGuardar.PerformClick()
                               p.cbxVigentes.SelectedIndex = 0
                           End Sub)
        ' The copy has the same name, so it is told apart from the original by id.
        Dim copia = tarjeta_promocion.FillList("nombre = @p0 AND id <> @p1", Nothing, nombre, promo.id).Single()
        Assert.Equal("LUNES,VIERNES", copia.dias)
        Assert.Equal(t2.lst_TarjetaBanco.Single().id, copia.lst_TarjetaBancoPromocion.Single().tarjeta_banco_id)
        Assert.Equal(plan2.id, copia.lst_TarjetaPromocionPlan.Single().tarjeta_cobro_id)
        f.Close()
    End Sub

    <Fact>
    Public Sub PlanDeFinanciacion()
        Conectar()
        Dim f As New FrmPlanesFinanciacion()
        f.Show()
        Esperar()
        Assert.Equal(200, f.txtDescripcionBuscar.Bounds.Width)
        ' Next's upper bound is exclusive, so cuota is from 100 to 249, which makes a clash with
        ' earlier rows unlikely.
        Dim cuota = New Random().Next(100, 250)
        f.btnNuevo.PerformClick()
        f.NUDCuotas.Value = cuota
        ' ToString uses the current culture's decimal separator, which matches how the screen
        ' parses the text.
        f.txtInteres.Text = 12.5D.ToString()
        f.cbxFormaPago.SelectedValue = 6
        f.cbxVencimiento.Text = "DIA CIERRE"
        f.nudDias.Value = 15
        f.chkVencFijo.Checked = True
        Respuestas.Enqueue(AddressOf ElegirCuenta)
        f.btnBuscarCuenta.PerformClick()
        f.btnGuardar.PerformClick()
        Esperar()
        ' Newest first, so a plan left by an earlier run with the same cuota is not picked.
        Dim nuevo = planes_financiacion.FillList("cuota = @p0 AND empresa_id = 1 ORDER BY id DESC", Nothing, cuota).First()
        Assert.Equal(12.5D, nuevo.interes)
        Assert.Equal(6, nuevo.forma_pago_id)
        Assert.Equal("DIA CIERRE", nuevo.vTipoVencimiento)
        Assert.Equal(15, nuevo.dias_vencimiento)
        Assert.True(nuevo.vVencimientoFijo)
        Assert.Equal(3, nuevo.cuenta_interes_id)

        ' The search matches instalments and payment form.
        f.txtDescripcionBuscar.Text = cuota & " corriente"
        ' The search text combines the instalments and part of the payment form's name.
        f.btnBuscar.PerformClick()
        Dim filas = f.dgvPlanesFinanciacion.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, planes_financiacion)).ToList()
        Assert.Contains(nuevo.id, filas.Select(Function(p) p.id))
        ' Every row returned has the searched number of instalments.
        Assert.All(filas, Sub(p) Assert.Equal(cuota, p.cuota))

        ' Modify, then combinations, then delete.
        Elegir(f.dgvPlanesFinanciacion, Function(x) CType(x, planes_financiacion).id = nuevo.id)
        f.btnModificar.PerformClick()
        f.txtInteres.Text = "8"
        f.cbxVencimiento.Text = "ULTIMO DIA MES"
        f.btnGuardar.PerformClick()
        Dim modificado = planes_financiacion.FillById(nuevo.id, Nothing)
        Assert.Equal(8D, modificado.interes)
        ' With ULTIMO DIA MES the days are saved as 0, even though 15 was set before.
        Assert.Equal(0, modificado.dias_vencimiento)
        Assert.Equal("ULTIMO DIA MES", modificado.vTipoVencimiento)
        Elegir(f.dgvPlanesFinanciacion, Function(x) CType(x, planes_financiacion).id = nuevo.id)
        Respuestas.Enqueue(Sub(d) Combinar(d, "FARMACIA"))
        f.btnAdministrarCombinaciones.PerformClick()
        ' The combination is saved against this financing plan.
        Assert.Equal("FARMACIA", forma_pago_combinacion.FillList("planes_financiacion_id = @p0", Nothing, nuevo.id).Single().rubro)
        Elegir(f.dgvPlanesFinanciacion, Function(x) CType(x, planes_financiacion).id = nuevo.id)
        f.btnEliminar.PerformClick()
        ' The plan was deleted, not deactivated.
        Assert.Empty(planes_financiacion.FillList("id = @p0", Nothing, nuevo.id))
        f.Close()
    End Sub

    <Fact>
    Public Sub FormulaConOperandoDesconocidoNoSeGuarda()
        Conectar()
        Dim iva = Percepcion("CUPON")
        ClsEnumerados.Instancia.lst_tarjeta_percepcion = Nothing
        Dim f = AbrirTarjeta()
        Dim t = CrearTarjeta(f, Unico("DINERS"), 0, "BANCO NACION")
        f.txtBuscar.Text = t.nombre
        Esperar()
        Dim plan = NuevoPlan(f, 1, Unico("1 CUOTA"))
        ' "*[nada]" refers to a variable that no concept defines, so the save is refused.
        NuevaFormula(f, iva, 1, 0, "*[nada]")
        Assert.Equal("No se encontró la variable [nada], verifique el orden de las fórmulas y las fechas de vigencia.", UltimoMensaje())
        ' The refused formula left no row for the plan.
        Assert.Empty(tarjeta_cuenta.FillList("tarjeta_cobro_id = @p0", Nothing, plan.id))
        f.Close()
    End Sub
End Class
