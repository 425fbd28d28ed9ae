Imports modEntities
Imports modTarjeta
Imports Xunit

''' <summary>Terminals (FrmPosnet), new batch (FrmLote), coupon picker (DlgCupones) and bank notes (DlgBilletes).</summary>
Public Class PosnetTests
    ''' <summary>
    ''' The Random supplies terminal numbers and the dates of DiaUnico.
    ''' </summary>
    Private Shared ReadOnly azar As New Random()

    Public Sub New()
        Sesion.Conectar()
    End Sub

    ''' <summary>Makes a terminal through FrmPosnet in the locality given, with a unique description.</summary>
    Friend Shared Function CrearPosnet(localidadId As Integer) As posnet
        ' The locality is loaded first so that its country and province can be chosen before it.
        ' Each combo is set in the order country, province, locality.
        Dim loc = localidad.FillById(localidadId, Nothing)
        Dim desc = Unico("POS")
        Using f As New FrmPosnet
            f.Show() : Esperar()
            f.btnNuevo.PerformClick()
            f.txtNro.Text = azar.Next(1, 99999).ToString()
            f.txtDescripcion.Text = desc
            f.Cbxpais.SelectedValue = loc.Provincia.pais_id
            f.CbxProvincia.SelectedValue = loc.provincia_id
            f.CbxLocalidad.SelectedValue = localidadId
            f.btnGuardar.PerformClick() : Esperar()
        End Using
        ' The terminal is read back by its unique description. Single throws on no match or on
        ' more than one.
        Return posnet.FillList("descripcion = @p0", Nothing, desc).Single()
    End Function

    Private Shared Sub Seleccionar(grilla As DataGridView, id As Integer)
        ' The row is found through the late-bound id of its bound item and made current through
        ' its first cell. First throws if the grid does not show that id.
        grilla.CurrentCell = grilla.Rows.Cast(Of DataGridViewRow).First(Function(r) r.DataBoundItem.id = id).Cells(0)
        Esperar(100)
    End Sub

    ''' <summary>Opens a batch through FrmLote for the terminal and saves it as its callers do.</summary>
    Private Function AbrirLote(p As posnet, nro As String) As FrmLote
        ' FrmLote hands its batch back in Tag. The tests insert that batch themselves when it must
        ' exist in the database.
        Dim f As New FrmLote(p)
        f.Show() : Esperar()
        f.txtNroLote.Text = nro
        f.btnAceptar.PerformClick() : Esperar()
        Return f
    End Function

    <Fact>
    Public Sub AdministrarPosnets()
        Dim a = CrearPosnet(1), b = CrearPosnet(3)
        Assert.Equal(1, a.localidad_id)
        Assert.Equal(3, b.localidad_id)
        Assert.Equal(1, a.sucursal_id)
        Using f As New FrmPosnet
            f.Show() : Esperar()
            ' The search box's width is part of what is checked.
            Assert.Equal(200, f.txtDescripcionBuscar.Bounds.Width)
            Seleccionar(f.dgvPosnets, a.id)
            f.btnModificar.PerformClick()
            f.txtDescripcion.Text = a.descripcion & " MOD"
            f.btnGuardar.PerformClick() : Esperar()
            Assert.Equal(a.descripcion & " MOD", posnet.FillById(a.id, Nothing).descripcion)
            Seleccionar(f.dgvPosnets, b.id)
            f.btnEliminar.PerformClick() : Esperar()
        End Using
        ' FillById gives an object with id 0 when the row no longer exists, which is how the
        ' deletion is confirmed.
        Assert.Equal(0, posnet.FillById(b.id, Nothing).id)
        ' The last message recorded is still the one from the save in the same session.
        Assert.Equal("Se ha guardado el posnet.", UltimoMensaje())
    End Sub

    <Fact>
    Public Sub PosnetReglas()
        Dim a = CrearPosnet(2), b = CrearPosnet(4)
        ' A terminal that has a batch is not deleted.
        Dim nuevo As lote = AbrirLote(b, "7").Tag
        nuevo.Insert(Nothing, Nothing)
        Assert.Equal(b.id, nuevo.posnet_id)
        Using f As New FrmPosnet
            f.Show() : Esperar()
            Seleccionar(f.dgvPosnets, b.id)
            f.btnEliminar.PerformClick() : Esperar()
            Assert.Contains("Existen lotes registrados", UltimoMensaje())
            Assert.Equal(b.id, posnet.FillById(b.id, Nothing).id)
            ' Number 0 is refused and nothing is saved.
            f.btnNuevo.PerformClick()
            f.txtNro.Text = "0"
            f.txtDescripcion.Text = Unico("CERO")
            f.btnGuardar.PerformClick() : Esperar()
            Assert.Equal("Debe indicar el número", f.ErrorProvider1.GetError(f.txtNro))
            ' The description typed for the refused terminal must match no saved row.
            Assert.Empty(posnet.FillList("descripcion = @p0", Nothing, f.txtDescripcion.Text))
            ' Cancel after New leaves the selected terminal to Modify, not the blank one.
            f.btnCancelar.PerformClick()
            Seleccionar(f.dgvPosnets, a.id)
            f.btnNuevo.PerformClick()
            f.btnCancelar.PerformClick()
            f.btnModificar.PerformClick()
            f.txtDescripcion.Text = a.descripcion & " BIS"
            f.btnGuardar.PerformClick() : Esperar()
        End Using
        Assert.Equal(a.descripcion & " BIS", posnet.FillById(a.id, Nothing).descripcion)
        ' An unknown row state saves nothing and closes the transaction it began, so the next save works.
        Dim cls As New ClsPosnet With {.posnet = a}
        Assert.False(cls.PersistirPosnet())
        a.EstadoFila = "U"
        a.descripcion &= " TER"
        Assert.True(cls.PersistirPosnet())
        Assert.Equal(a.descripcion, posnet.FillById(a.id, Nothing).descripcion)
    End Sub

    <Fact>
    Public Sub AbrirLoteDelPosnet1()
        ' FillById returning id 0 means terminal 1 does not exist yet, so one is made through
        ' FrmPosnet.
        If posnet.FillById(1, Nothing).id = 0 Then CrearPosnet(1)
        Dim posnet1 As New posnet
        posnet1.FillByposnet(1, ClsVariablesSesion.Instancia.getConn)
        Dim f = AbrirLote(posnet1, "123")
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Dim l As lote = f.Tag
        Assert.Equal(123, l.nro_lote)
        Assert.Equal(1, l.posnet_id)
        Assert.Equal("N", l.EstadoFila)
        ' A blank or zero number keeps the dialog open with an error.
        For Each nro In {"", "0"}
            f = AbrirLote(posnet1, nro)
            Assert.Null(f.Tag)
            Assert.True(f.Visible)
            Assert.Equal("Debe indicar el número de lote.", f.erpError.GetError(f.txtNroLote))
            f.Close()
        Next
    End Sub

    ''' <summary>Coupons on a day of their own (so that the date range finds only them), on a new batch of the terminal.</summary>
    Private Function CrearCupones(p As posnet, dia As Date, ParamArray controlados() As Boolean) As List(Of pago_tarjeta)
        Dim t As New tarjeta With {.nombre = Unico("TARJ"), .cuit = "20-12345678-6", .activo = True}
        t.Insert(Nothing, Nothing)
        Dim tc As New tarjeta_cobro With {.tarjeta_id = t.id, .plan = "1 PAGO", .cuota = 1, .tipo = "DIAS", .pago_dias = 10, .activo = True, .desde = Today.AddYears(-1), .hasta = Today.AddYears(50)}
        tc.Insert(Nothing, Nothing)
        ' The batch's opening date is the coupons' own day, and every coupon carries lote number
        ' 1.
        Dim l As New lote With {.nro_lote = 1, .posnet_id = p.id, .fecha_apertura = dia}
        l.Insert(Nothing, Nothing)
        Dim lista As New List(Of pago_tarjeta)
        For i = 0 To controlados.Length - 1
            ' Amounts go 100, 200, 300 by index, so the second coupon's net of 200 is checked in
            ' CuponesReglas.
            Dim pg As New pago With {.forma_pago_id = 2, .importe = 100 * (i + 1)}
            pg.Insert(Nothing, Nothing)
            Dim pt As New pago_tarjeta With {.pago_id = pg.id, .tarjeta_cobro_id = tc.id, .lote_id = l.id, .lote = 1, .cupon = i + 1, .cuotas = 1, .fecha = dia}
            ' Only the coupons flagged True get a controlado date, which is the day itself.
            If controlados(i) Then pt.controlado = dia
            pt.Insert(Nothing, Nothing)
            lista.Add(pt)
        Next
        Return lista
    End Function

    ''' <summary>The session needs an open cash box of today to list coupons in cartera.</summary>
    Private Shared Sub CajaDelDia()
        ' When the session's cash box was not opened today, a new operation is inserted and the
        ' session's CajaOperacion is cleared.
        If ClsVariablesSesion.Instancia.CajaOperacion.fecha_apertura.Date <> Date.Today Then
            Dim op As New caja_operacion With {.caja_id = 1, .fecha_apertura = Date.Now, .usuario_id = 1}
            op.Insert(Nothing, Nothing)
            ClsVariablesSesion.Instancia.CajaOperacion = Nothing
        End If
    End Sub

    Private Shared Function AbrirCupones(dia As Date, filtroPorPosnet As Boolean) As DlgCupones
        ' filtroPorPosnet is passed straight through. Only the True case is used with
        ' cbxPosnetBuscar.
        Dim f As New DlgCupones(filtroPorPosnet, Nothing, True, False, False)
        f.Show() : Esperar()
        f.dtpDesdeBuscar.Value = dia
        f.dtpHastaBuscar.Value = dia
        Return f
    End Function

    Private Shared Function DiaUnico() As Date
        ' Random.Next excludes its upper bound, so the year is 1990–2019, the month 1–12 and the
        ' day 1–28. Day 28 is valid in every month, so no date throws.
        Return New Date(1990 + azar.Next(0, 30), azar.Next(1, 13), azar.Next(1, 29))
    End Function

    <Fact>
    Public Sub SeleccionarCupon()
        CajaDelDia()
        Dim dia = DiaUnico()
        Dim p As New posnet With {.nro_posnet = 1, .descripcion = Unico("POS"), .sucursal_id = 1, .localidad_id = 1}
        p.Insert(Nothing, Nothing)
        ' Both coupons are verified, so the single one picked must be accepted.
        Dim cupones = CrearCupones(p, dia, True, True)
        Dim f = AbrirCupones(dia, False)
        f.btnBuscar.PerformClick() : Esperar()
        Assert.Equal(2, f.dgvPagosTarj.Rows.Count)
        Seleccionar(f.dgvPagosTarj, cupones(1).id)
        f.btnAceptar.PerformClick() : Esperar()
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal(cupones(1).id, DirectCast(f.Tag, pago_tarjeta).id)
    End Sub

    <Fact>
    Public Sub CuponesReglas()
        CajaDelDia()
        Dim dia = DiaUnico()
        Dim p1 As New posnet With {.nro_posnet = 1, .descripcion = Unico("POS"), .sucursal_id = 1, .localidad_id = 1}
        p1.Insert(Nothing, Nothing)
        Dim p2 As New posnet With {.nro_posnet = 2, .descripcion = Unico("POS"), .sucursal_id = 1, .localidad_id = 1}
        p2.Insert(Nothing, Nothing)
        ' Terminal p1 gets three coupons (verified, unverified, verified) and p2 gets one verified
        ' coupon, so the day's search shows 4 rows.
        Dim cupones = CrearCupones(p1, dia, True, False, True)
        Dim otro = CrearCupones(p2, dia, True)
        ' The branch's terminal list is cleared so that p1 and p2, both just inserted, can be in
        ' the filter combo.
        ClsVariablesSesion.Instancia.Sucursal.lst_Posnet = Nothing
        ' Unverified coupons are flagged and can't be taken alone; of several, only the verified ones are taken.
        Dim f = AbrirCupones(dia, False)
        f.btnBuscar.PerformClick() : Esperar()
        Assert.Equal(4, f.dgvPagosTarj.Rows.Count)
        Dim fila = f.dgvPagosTarj.Rows.Cast(Of DataGridViewRow).First(Function(r) r.DataBoundItem.id = cupones(1).id)
        Assert.Equal("El cupón no ha sido controlado", fila.Cells(f.colImagen.Index).ToolTipText)
        Assert.Equal(200D, CDec(fila.Cells(f.colNetodgvPagosTarj.Index).Value))
        Seleccionar(f.dgvPagosTarj, cupones(1).id)
        f.btnAceptar.PerformClick() : Esperar()
        Assert.Contains("no ha sido controlado", UltimoMensaje())
        Assert.Null(f.Tag)
        For Each r As DataGridViewRow In f.dgvPagosTarj.Rows
            ' All three of p1's coupons are selected, including the unverified one.
            r.Selected = cupones.Exists(Function(c) c.id = r.DataBoundItem.id)
        Next
        f.btnAceptar.PerformClick() : Esperar()
        Assert.Contains("De los 3 cupones seleccionados, sólo 2", UltimoMensaje())
        ' The ids are sorted before comparing, so the order the dialog returns them in does not
        ' matter.
        Assert.Equal({cupones(0).id, cupones(2).id}, DirectCast(f.Tag, List(Of pago_tarjeta)).Select(Function(c) c.id).OrderBy(Function(x) x))
        ' The terminal filter keeps only that terminal's coupons.
        f = AbrirCupones(dia, True)
        f.cbxPosnetBuscar.ComboBox.SelectedValue = p2.id
        f.btnBuscar.PerformClick() : Esperar()
        Assert.Equal({otro(0).id}, f.dgvPagosTarj.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.DataBoundItem.id)))
        f.Close()
    End Sub

    ''' <summary>Two notes of 100 and one of 500 of a serial of their own, in the currency of payment form 3.</summary>
    Private Shared Function AbrirBilletes(ByRef serie As String) As DlgBilletes
        ' The serial comes back through ByRef so that callers can filter by it.
        serie = Unico("S")
        Dim fp = forma_pago.FillById(3, Nothing)
        For Each d In {100D, 100D, 500D}
            ' The serial is the shared prefix, the denomination and a random number: a 500 note's
            ' serial begins with serie & "500", which no 100 note's does.
            Dim b As New billete With {.denominacion = d, .nro_serie = serie & d & azar.Next(), .moneda_id = fp.moneda_id, .sucursal_id = 1}
            b.Insert(Nothing, Nothing)
        Next
        ' 300 is the cap the dialog enforces, in the currency of payment form 3.
        Dim f As New DlgBilletes(ClsVariablesSesion.Instancia, 300, fp.Moneda)
        f.Show() : Esperar()
        ' Typing the serial leaves only the three notes just inserted on the grid.
        f.txtNSerie.Text = serie : Esperar()
        Return f
    End Function

    <Fact>
    Public Sub SeleccionarBilletes()
        Dim serie As String = Nothing
        Dim f = AbrirBilletes(serie)
        Assert.Equal(200, f.txtNSerie.Bounds.Width)
        Assert.Equal(3, f.dgvBilletes.Rows.Count)
        f.dgvBilletes.ClearSelection()
        For Each r As DataGridViewRow In f.dgvBilletes.Rows
            r.Selected = r.DataBoundItem.denominacion = 100
        Next
        ' The two 100 notes total 200. The comma is replaced so the check holds whatever decimal
        ' separator the culture uses.
        Assert.Equal("200.00", f.lblTot.Text.Replace(",", "."))
        f.btnAceptar.PerformClick() : Esperar()
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal({100D, 100D}, DirectCast(f.Tag, List(Of billete)).Select(Function(b) b.denominacion))
    End Sub

    <Fact>
    Public Sub BilletesReglas()
        Dim serie As String = Nothing
        Dim f = AbrirBilletes(serie)
        ' Over the limit is refused.
        f.dgvBilletes.ClearSelection()
        For Each r As DataGridViewRow In f.dgvBilletes.Rows
            r.Selected = True
        Next
        f.btnAceptar.PerformClick() : Esperar()
        ' All three notes total 700, which is over the 300 cap.
        Assert.Equal("El total no puede ser superior a: 300", UltimoMensaje())
        Assert.Null(f.Tag)
        ' After filtering, the selected note is the one on the grid.
        f.txtNSerie.Text = serie & "500" : Esperar()
        Assert.Equal(1, f.dgvBilletes.Rows.Count)
        Assert.Equal(500D, CDec(f.dgvBilletes.Rows(0).Cells(f.Denominación.Index).Value))
        ' billeteseleccionado is expected to give the note on the filtered grid, not one selected
        ' before filtering.
        Assert.Equal(500D, f.billeteseleccionado().denominacion)
        f.btnCancelar.PerformClick() : Esperar()
        Assert.Equal(DialogResult.Cancel, f.DialogResult)
        Assert.False(f.Visible)
    End Sub
End Class
