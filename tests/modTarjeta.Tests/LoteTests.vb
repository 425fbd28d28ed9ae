Imports System.Reflection
Imports modEntities
Imports modTarjeta
Imports Xunit

''' <summary>Batches (DlgLotes), coupons entered by hand (FrmCupones) and coupon control (DlgControlCupon).</summary>
Public Class LoteTests
    ''' <summary>
    ''' Shared by all tests; supplies the batch and coupon numbers.
    ''' </summary>
    Private Shared ReadOnly azar As New Random()

    ''' <summary>
    ''' Unlike the settlement tests, inserts here pass Nothing for the connection, so they rely on
    ''' the session opened here.
    ''' </summary>
    Public Sub New()
        Sesion.Conectar()
    End Sub

    ''' <summary>A card (ledger account cuenta) with two plans, the first costing 2% by formula, and a terminal of branch 1 (FrmPosnet) linked to its merchant number.</summary>
    Private Class Datos
        ''' <summary>
        ''' planes(0) is the 1-installment plan and planes(1) the 3-installment plan.
        ''' </summary>
        Public t As tarjeta, planes As New List(Of tarjeta_cobro), pos As posnet
    End Class

    ''' <summary>
    ''' The plans pay at 10 and 30 days. Only the first plan has the 2% formula, so a 1000 coupon on
    ''' it costs 20 and coupons on the second plan cost nothing.
    ''' </summary>
    Private Shared Function CrearTarjeta(cuenta As Integer) As Datos
        Dim d As New Datos With {.t = New tarjeta With {.nombre = Unico("LOTE"), .cuit = "20-12345678-6", .activo = True, .tipo = "CREDITO", .cuenta_id = cuenta}}
        d.t.Insert(Nothing, Nothing)
        For Each c In {1, 3}
            Dim plan As New tarjeta_cobro With {.tarjeta_id = d.t.id, .activo = True, .cuota = c, .plan = c & " CUOTAS", .tipo = "DIAS", .pago_dias = 10 * c, .desde = Today.AddYears(-1), .hasta = Today.AddYears(50)}
            plan.Insert(Nothing, Nothing)
            d.planes.Add(plan)
        Next
        ' The formula name includes the card id, so each card gets a name of its own.
        Dim perc As New tarjeta_percepcion With {.descripcion = Unico("COMISION"), .fx_name = "[com" & d.t.id & "]", .tipo = "TARJETA", .cuenta_id = 4}
        perc.Insert(Nothing, Nothing)
        Call New tarjeta_cuenta With {.tarjeta_cobro_id = d.planes(0).id, .tarjeta_id = d.t.id, .tarjeta_percepcion_id = perc.id, .formula = "[importe_cupon] * 0.02", .orden = 1, .desde = Today.AddYears(-1), .hasta = #1/1/1900#}.Insert(Nothing, Nothing)
        d.pos = PosnetTests.CrearPosnet(1)
        Dim com As New tarjeta_comercio With {.tarjeta_id = d.t.id, .nro_comercio = Unico("C"), .banco_sucursal_cuenta_id = 1}
        com.Insert(Nothing, Nothing)
        Call New tarjeta_comercio_posnet With {.tarjeta_comercio_id = com.id, .posnet_id = d.pos.id}.Insert(Nothing, Nothing)
        ' Drops the cached lists so the forms reload and offer this new card and terminal.
        ClsEnumerados.Instancia = Nothing
        ClsVariablesSesion.Instancia.Sucursal.lst_Posnet = Nothing
        Return d
    End Function

    ''' <summary>Fills FrmCupones' coupon boxes with a plan of the card and clicks Agregar.</summary>
    Private Shared Sub Cupon(f As FrmCupones, d As Datos, plan As Integer, importe As Integer, nro As Integer)
        f.cbxTarjeta.SelectedValue = d.t.id
        f.cbxPlan.SelectedValue = d.planes(plan).id
        f.Controls.Find("txtImporte", True)(0).Text = importe.ToString()
        f.txtNroCupon.Text = nro.ToString()
        f.btnAgregarCupon.PerformClick()
    End Sub

    ''' <summary>Answers the FrmCupones a button opens: adds the coupons and confirms.</summary>
    Private Shared Sub ResponderCupones(nroLote As Integer, pos As posnet, cargar As Action(Of FrmCupones))
        Respuestas.Enqueue(Sub(x)
                               Dim f = DirectCast(x, FrmCupones)
                               ' The batch number and terminal are filled only while txtNroLote is
                               ' enabled, which happens for a new batch. For an existing batch
                               ' they are never used, so callers pass 0 and Nothing.
                               If f.txtNroLote.Enabled Then
                                   f.txtNroLote.Text = nroLote.ToString()
                                   f.cbxPosnet.SelectedValue = pos.id
                               End If
                               cargar(f)
                               f.btnAceptar.PerformClick()
                           End Sub)
    End Sub

    ''' <summary>DlgLotes as Form1 opens it, searching the terminal's batches in the given state.</summary>
    Private Shared Function AbrirLotes(pos As posnet, mostrar As String) As DlgLotes
        Dim dlg As New DlgLotes("T", Nothing, False, False)
        dlg.Show() : Esperar()
        ' cbxPosnetBuscar is a ToolStripComboBox, so the value is set on its inner ComboBox.
        dlg.cbxPosnetBuscar.ComboBox.SelectedValue = pos.id
        dlg.cbxMostrar.SelectedItem = mostrar
        dlg.btnBuscar.PerformClick() : Esperar()
        Return dlg
    End Function

    Private Shared Sub Elegir(dgv As DataGridView, r As DataGridViewRow)
        ' Points at the first visible cell, because a hidden cell can't be made current.
        dgv.CurrentCell = r.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Esperar(100)
    End Sub

    Private Shared Function FilaCupon(dgv As DataGridView, nro As Integer) As DataGridViewRow
        Return dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Cupon").Value.ToString() = nro.ToString())
    End Function

    Private Shared Function Cupones(l As lote) As List(Of pago_tarjeta)
        ' Sorted by coupon number, so the indexes follow entry order: c, c+1, c+2.
        Return pago_tarjeta.FillList("lote_id = @p0 ORDER BY cupon", Nothing, l.id)
    End Function

    ''' <summary>
    ''' Coupons of a new batch and then of that batch entered from DlgLotes (a repeated number
    ''' is refused), and a coupon moved to another card with "Modificar Cupon".
    ''' </summary>
    <Fact>
    Public Sub CuponesDeNuevoLoteYModificarCupon()
        ' Card a posts to account 3 and card b to account 12; moving a coupon from a to b changes
        ' the account its debit is posted to.
        Dim a = CrearTarjeta(3), b = CrearTarjeta(12)
        Dim nroLote = azar.Next(1, 99999), c = azar.Next(10000, 900000)
        Dim dlg = AbrirLotes(a.pos, "Cerrados")
        Dim repetido As String = Nothing
        ' Coupons c and c+1 are added. A third coupon reuses c, is refused with an error, and its
        ' entry is cancelled, so only two coupons are saved.
        ResponderCupones(nroLote, a.pos, Sub(f)
                                             Cupon(f, a, 0, 1000, c)
                                             Cupon(f, a, 1, 500, c + 1)
                                             Cupon(f, a, 1, 300, c)
                                             repetido = f.ErrorProvider1.GetError(f.txtNroCupon)
                                             f.btnCancelarCupon.PerformClick()
                                         End Sub)
        dlg.btnNuevoLote.PerformClick() : Esperar()
        Assert.Equal("Cupón repetido", repetido)
        Dim l = lote.FillList("posnet_id = @p0 AND nro_lote = @p1", Nothing, a.pos.id, nroLote).Single()
        Elegir(dlg.dgvLotes, dlg.dgvLotes.Rows.Cast(Of DataGridViewRow).Single(Function(r) CType(r.DataBoundItem, lote).id = l.id))
        ' Loads into the chosen, existing batch, so ResponderCupones leaves the batch number and
        ' terminal alone.
        ResponderCupones(0, Nothing, Sub(f) Cupon(f, b, 1, 200, c + 2))
        dlg.btnCargarCupones.PerformClick() : Esperar()

        Dim pts = Cupones(l)
        Assert.Equal({1000D, 500D, 200D}, pts.Select(Function(p) p.importe).ToArray())
        Assert.Equal({a.planes(0).id, a.planes(1).id, b.planes(1).id}, pts.Select(Function(p) p.tarjeta_cobro_id).ToArray())
        ' The second coupon uses the 3-installment plan, so its due date is 30 days out.
        Assert.Equal(Today.AddDays(30), pts(1).vencimiento)
        Assert.True(pts.TrueForAll(Function(p) p.lst_MovimientoComprobante.Count = 1 AndAlso p.lote = nroLote))
        ' Only the 1000 coupon on the first plan carries a cost: 1000 * 0.02 = 20.
        Assert.Equal({20D}, pts.SelectMany(Function(p) p.lst_TarjetaCuponGastos).Select(Function(g) g.importe).ToArray())
        ' The coupon's debit line has receipt "batch/coupon", for example "17/10001", and is 500
        ' on account 3.
        Dim debe = libro_diario.FillListByProceso(pts(1).Pago.proceso_id, Nothing).Single(Function(x) x.comprobante = nroLote & "/" & (c + 1) AndAlso x.debe > 0)
        Assert.Equal({3, 500D}, {debe.cuenta_id, debe.debe})

        ' The grid lists the batch's coupons by date; the one chosen is the one FrmPago gets.
        Assert.Equal(4, dlg.dgvPagosTarj.RowCount)
        Elegir(dlg.dgvPagosTarj, FilaCupon(dlg.dgvPagosTarj, c + 1))
        ' FrmPago shows the coupon's terminal (its batch's) and offers the new card's terminals: the
        ' coupon goes to that terminal's batch of the same number.
        Dim lb As New lote With {.posnet_id = b.pos.id, .nro_lote = nroLote, .fecha_apertura = Today}
        lb.Insert(Nothing, Nothing)
        Dim posnetMostrado As Object = Nothing
        Respuestas.Enqueue(Sub(x)
                               Dim f = DirectCast(x, FrmPago)
                               posnetMostrado = f.cbxPosnet.SelectedValue
                               ' Each wait lets the combo's change handlers run before the next
                               ' box is set.
                               f.cbxTarjeta.SelectedValue = b.t.id : Esperar(100)
                               f.cbxPlan.SelectedValue = b.planes(0).id : Esperar(100)
                               f.cbxPosnet.SelectedValue = b.pos.id : Esperar(100)
                               f.txtLote.Text = nroLote.ToString()
                               f.btnAceptar.PerformClick()
                               ' If the form stays open after Aceptar, Cancelar closes it so the
                               ' answer returns.
                               If f.Visible Then f.btnCancelar.PerformClick()
                           End Sub)
        dlg.ModificarCuponToolStripMenuItem.PerformClick() : Esperar()
        Assert.Equal(a.pos.id, posnetMostrado)
        Assert.Equal("El cupón se ha modificado correctamente.", UltimoMensaje())
        Dim movido = pago_tarjeta.FillById(pts(1).id, Nothing)
        ' The coupon now carries b's plan and batch, and its debit line moved to b's account 12.
        Assert.Equal({b.planes(0).id, lb.id}, {movido.tarjeta_cobro_id, movido.lote_id})
        Assert.Equal(12, libro_diario.FillById(debe.id, Nothing).cuenta_id)
        ' The change is logged exactly once against the coupon's row.
        Assert.Single(log.FillList("tabla_nombre = 'pago_tarjeta' AND registro_id = @p0", Nothing, pts(1).id))
        dlg.Close()
        Assert.True(dlg.IsDisposed)
    End Sub

    ''' <summary>An open batch gets a coupon from DlgLotes and is closed: closing date, user and due dates.</summary>
    <Fact>
    Public Sub CerrarLote()
        Dim a = CrearTarjeta(3)
        ' Opened by FrmLote, which hands the batch to its caller (FrmPago) to save.
        Dim fl As New FrmLote(a.pos)
        fl.Show() : Esperar()
        fl.txtNroLote.Text = azar.Next(1, 99999).ToString()
        fl.btnAceptar.PerformClick() : Esperar()
        ' FrmLote only builds the batch and leaves it in Tag; the test saves it itself.
        Dim l = CType(fl.Tag, lote)
        l.Insert(Nothing, Nothing)
        Dim dlg = AbrirLotes(a.pos, "Abiertos")
        Elegir(dlg.dgvLotes, dlg.dgvLotes.Rows.Cast(Of DataGridViewRow).Single(Function(r) CType(r.DataBoundItem, lote).id = l.id))
        ResponderCupones(0, Nothing, Sub(f) Cupon(f, a, 1, 700, 1))
        dlg.btnCargarCupones.PerformClick() : Esperar()
        Assert.Equal(1, Cupones(l).Count)

        ' The batch is chosen again before closing it.
        Elegir(dlg.dgvLotes, dlg.dgvLotes.Rows.Cast(Of DataGridViewRow).Single(Function(r) CType(r.DataBoundItem, lote).id = l.id))
        dlg.btnCerrarLote.PerformClick() : Esperar()
        Assert.StartsWith("Lote cerrado.", UltimoMensaje())
        l = lote.FillById(l.id, Nothing)
        ' Closing stamps today's date and the session user on the batch.
        Assert.Equal(Today, l.fecha_cierre.Date)
        Assert.Equal(ClsVariablesSesion.Instancia.Usuario.entidad_id, l.usuario_id)
        Dim pt = Cupones(l).Single()
        ' After closing, the coupon's due date and its ledger line on account 3 both equal
        ' FechadeCobro.
        Assert.Equal(pt.FechadeCobro, pt.vencimiento)
        Assert.Equal(pt.FechadeCobro, libro_diario.FillListByProceso(pt.Pago.proceso_id, Nothing).Single(Function(x) x.cuenta_id = 3).vencimiento)
        dlg.Close()
    End Sub

    ''' <summary>DlgControlCupon as Form1 opens it, with the batch found by its number.</summary>
    Private Shared Function AbrirControl(l As lote) As DlgControlCupon
        Dim dlg As New DlgControlCupon()
        dlg.Show() : Esperar()
        ' Typing the batch number moves the current row to that batch, which the assert checks
        ' before returning.
        dlg.txtBusLote.Text = l.nro_lote.ToString() : Esperar(100)
        Assert.Equal(l.id, CType(dlg.dgvLotes.CurrentRow.DataBoundItem, lote).id)
        Return dlg
    End Function

    Private Shared Sub Tildar(dlg As DlgControlCupon, nro As Integer)
        Dim r = FilaCupon(dlg.dgvPagosTarj, nro)
        ' Makes the controlado cell current, then calls the protected OnCellClick through
        ' reflection to toggle the mark as a click would.
        dlg.dgvPagosTarj.CurrentCell = r.Cells(dlg.controladoDataGridView.Index) : Esperar(100)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg.dgvPagosTarj, {New DataGridViewCellEventArgs(dlg.controladoDataGridView.Index, r.Index)})
    End Sub

    ''' <summary>Two coupons marked and one unmarked, a coupon found by number, saved; the marks stay after reopening.</summary>
    <Fact>
    Public Sub ControlDeCupones()
        Dim a = CrearTarjeta(3)
        Dim nroLote = azar.Next(100000, 999999), c = azar.Next(10000, 900000)
        Dim f As New FrmCupones()
        f.Show() : Esperar()
        f.txtNroLote.Text = nroLote.ToString()
        f.cbxPosnet.SelectedValue = a.pos.id
        ' Three coupons: plans 0, 1 and 0, amounts 100, 200 and 300, numbers c, c+1 and c+2.
        For i = 0 To 2
            Cupon(f, a, i Mod 2, 100 * (i + 1), c + i)
        Next
        f.btnAceptar.PerformClick() : Esperar()
        Assert.Equal("Los datos se han guardado con correctamente.", UltimoMensaje())
        Dim l = lote.FillList("posnet_id = @p0 AND nro_lote = @p1", Nothing, a.pos.id, nroLote).Single()

        Dim dlg = AbrirControl(l)
        ' The totals row has no coupon: choosing it must not fail.
        Elegir(dlg.dgvPagosTarj, dlg.dgvPagosTarj.Rows(dlg.dgvPagosTarj.RowCount - 1))
        ' Control starts here, before any coupon is marked.
        dlg.btnIniciar.PerformClick()
        ' Coupon c+1 is toggled twice, so it ends unmarked while c and c+2 stay marked.
        Tildar(dlg, c) : Tildar(dlg, c + 2) : Tildar(dlg, c + 1) : Tildar(dlg, c + 1)
        ' "Modificar Cupon" hands the chosen coupon to FrmPago; its new plan is saved with the marks.
        Elegir(dlg.dgvPagosTarj, FilaCupon(dlg.dgvPagosTarj, c + 1))
        Respuestas.Enqueue(Sub(x)
                               Dim p = DirectCast(x, FrmPago)
                               p.cbxPlan.SelectedValue = a.planes(0).id : Esperar(100)
                               p.cbxPosnet.SelectedValue = a.pos.id : Esperar(100)
                               p.txtLote.Text = nroLote.ToString()
                               p.btnAceptar.PerformClick()
                               If p.Visible Then p.btnCancelar.PerformClick()
                           End Sub)
        dlg.ModificarCuponToolStripMenuItem.PerformClick() : Esperar()
        ' Typing a coupon number moves the current row to that coupon.
        dlg.txtBusCupon.Text = (c + 2).ToString() : Esperar(100)
        Assert.Equal((c + 2).ToString(), dlg.dgvPagosTarj.CurrentRow.Cells("Cupon").Value.ToString())
        dlg.btnGuardar.PerformClick() : Esperar()
        dlg.Close()
        ' In coupon order the saved marks are c marked, c+1 unmarked, c+2 marked.
        Assert.Equal({True, False, True}, Cupones(l).Select(Function(p) p.v_controlado).ToArray())
        Assert.Equal(a.planes(0).id, Cupones(l)(1).tarjeta_cobro_id)

        dlg = AbrirControl(l)
        ' On reopening, marked coupons show Green and unmarked ones Firebrick.
        Assert.Equal(Color.Green, FilaCupon(dlg.dgvPagosTarj, c + 2).DefaultCellStyle.BackColor)
        Assert.Equal(Color.Firebrick, FilaCupon(dlg.dgvPagosTarj, c + 1).DefaultCellStyle.BackColor)
        Assert.Equal({50, 50, 100}, {dlg.txtBusLote.Bounds.Width, dlg.txtBusCupon.Bounds.Width, dlg.txtBuscarCupon.Bounds.Width})
        dlg.Close()
    End Sub

    ''' <summary>
    ''' FrmCupones' Modificar then Cancelar keeps the coupon; in FrmCuponGastos a charge added and then
    ''' edited keeps the edited amount.
    ''' </summary>
    <Fact>
    Public Sub CancelarModificacionYGastoNuevo()
        Dim a = CrearTarjeta(3)
        Dim f As New FrmCupones()
        f.Show() : Esperar()
        f.txtNroLote.Text = "7"
        Cupon(f, a, 0, 100, 1)
        ' Modificar followed by Cancelar must leave the single coupon as entered.
        f.btnModificarCupon.PerformClick()
        f.btnCancelarCupon.PerformClick()
        Assert.Equal(1, f.dgvPagosTarj.RowCount)
        Assert.Equal(1, CInt(f.dgvPagosTarj.Rows(0).Cells(f.Cupon.Index).Value))
        f.Close()

        ' fx_name also names the charge's text box ("txt" plus fx_name), which the test looks up
        ' below.
        Dim perc As New tarjeta_percepcion With {.descripcion = Unico("SELLADO"), .fx_name = Unico("[sel").Replace(" ", "") & "]", .tipo = "CUPON", .cuenta_id = 4}
        perc.Insert(Nothing, Nothing)
        ' Drops the cached lists so the formula combo includes the new charge.
        ClsEnumerados.Instancia = Nothing
        ' An unsaved coupon; the charges are kept in its in-memory list.
        Dim pt As New pago_tarjeta With {.tarjeta_cobro_id = a.planes(1).id, .fecha = Today}
        Dim g As New FrmCuponGastos(pt)
        g.Show() : Esperar()
        g.btnNuevo.PerformClick()
        g.cbxFormula.SelectedItem = CType(g.cbxFormula.DataSource, List(Of tarjeta_cuenta)).Single(Function(x) x.tarjeta_percepcion_id = perc.id)
        g.txtNuevo.Text = "15"
        g.btnAgregar.PerformClick()
        Dim txt = g.spcTodo.Panel2.Controls.OfType(Of TextBox).Single(Function(x) x.Name = "txt" & perc.fx_name)
        txt.Text = "25"
        ' OnLeave, called through reflection, commits the edit, so 25 replaces the 15 entered
        ' first.
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(txt, {EventArgs.Empty})
        g.btnAceptar.PerformClick()
        Assert.Equal(25D, pt.lst_TarjetaCuponGastos.Single().importe)
        ' Enter pressed in a charge's box keeps the amount typed there.
        g = New FrmCuponGastos(pt)
        g.Show() : Esperar()
        txt = g.spcTodo.Panel2.Controls.OfType(Of TextBox).Single(Function(x) x.Name = "txt" & perc.fx_name)
        txt.Focus()
        txt.Text = "30"
        ' The key goes to the form's OnKeyPress and the amount is applied without pressing
        ' Aceptar.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New KeyPressEventArgs(ChrW(Keys.Enter))})
        Assert.Equal(30D, pt.lst_TarjetaCuponGastos.Single().importe)
    End Sub
End Class
