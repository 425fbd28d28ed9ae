' Coupon and expense handling for a card settlement: coupons move between an available list and a
' to-settle list kept by Cls, and expenses, perceptions, promotions and accreditations are edited
' on the settlement. After each change the binding sources are rebuilt from Cls and
' ActualizarGrillas or CalcularTotales refreshes the grids and labels. Edits happen in modal
' dialogs that return their object in Tag; new objects are marked EstadoFila "N" and modified ones
' "U". The context menu's Opening handler sets Cls.TarjetaLiquidacionLinea, which the perception
' and promotion handlers read, so that selection must happen before they run. A floating search
' box and the F9, F12 and Enter keys drive the same add and remove actions as the buttons.
Imports modPermisos.ClsPermisos
Imports modEntities
Imports modFunciones.FuncUtiles
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports MySql.Data

Partial Public Class FrmConciliacionTarjetas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the to-settle grid and, when asked, the available grid's totals. It then rebinds
    ''' expenses and rebuilds the per-lot summary before recalculating labels. The summary groups
    ''' coupons by lote_id and sums importe, taking nro_lote from the first coupon of each group.
    ''' For example, two coupons of lot 7 with importes 100 and 50 give one row with importe 150.
    ''' </summary>
    Private Sub ActualizarGrillas(grillaNoConciliados As Boolean)
        PintarCuponesALiquidar()
        If grillaNoConciliados Then Cls.ActualizarTotalesGrilla(Cls.lstCuponesDisponibles, Me.dgvNoConciliados)
        Cls.ActualizarTotalesGrilla(Cls.lstCuponesALiquidar, Me.dgvAConciliar)
        bgsGastos.DataSource = Cls.getGastosLiquidacion
        bgsGastos.ResetBindings(False)
        bgsResumenLote.DataSource = (From c In Cls.lstCuponesALiquidar
                                     Group By c.lote_id Into Group = Group,
                                     importe = Sum(c.importe)
                                     Select New With {Key .importe = importe,
                                                      Key .nro_lote = Group.First.Lote_.nro_lote}).ToList
        bgsResumenLote.ResetBindings(False)
        CalcularTotales()
    End Sub

    ''' <summary>
    ''' Removes every selected coupon from the to-settle list and rebinds both grids. Any exception
    ''' is shown in a message box and is not rethrown.
    ''' </summary>
    Private Sub btnEliminarCuponesClick(sender As Object, e As EventArgs) Handles btnEliminarCupones.Click
        If dgvAConciliar.CurrentRow IsNot Nothing Then

            ' The last row is not treated as a coupon here, nor in CalcularTotales or
            ' cmsALiquidar_Opening, so the whole removal is skipped when the current cell is on
            ' it.
            If dgvAConciliar.CurrentCell.RowIndex >= dgvAConciliar.RowCount - 1 Then Exit Sub

            Try
                For Each d As DataGridViewRow In dgvAConciliar.SelectedRows
                    ' Each selected row is matched to its coupon by the id in colAliquidarId
                    ' before it is handed to RemoveCuponAliquidar.
                    Cls.RemoveCuponAliquidar(Cls.lstCuponesALiquidar.Find(Function(x) x.id = CInt(d.Cells(colAliquidarId.Name).Value)))
                Next
                ' Re-runs the lot filter over the available coupons after the removal.
                cbxLote_SelectedIndexChanged(Nothing, Nothing)
                bgsDisponibles.DataSource = Cls.CuponesSource(Cls.lstCuponesDisponibles, dgvNoConciliados)
                bgsALiquidar.DataSource = Cls.CuponesSource(Cls.lstCuponesALiquidar, dgvAConciliar)
                ActualizarGrillas(True)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub dgvNoConciliados_DoubleClick(sender As Object, e As EventArgs) Handles dgvNoConciliados.DoubleClick
        ' Si estoy en la grilla de disponible, agrego
        btnAgregarCuponesClick(Nothing, Nothing)
    End Sub

    Private Sub dgvAConciliar_DoubleClick(sender As Object, e As EventArgs) Handles dgvAConciliar.DoubleClick
        ' Si estoy en la de aliquidar elimino
        btnEliminarCuponesClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The card combo stays locked while the to-settle grid has any row, so the card cannot change
    ''' under loaded coupons. Total is subtotal minus deductions plus accreditations; for example
    ''' 1000 - 30 + 5 gives 975. The amounts use the current culture's currency format.
    ''' </summary>
    Private Sub CalcularTotales()
        If dgvAConciliar.Rows.Count > 0 Then
            cbxTarjeta.Enabled = False
        Else
            cbxTarjeta.Enabled = True
        End If
        Dim tot As Decimal = Cls.TarjetaLiquidacion.v_Total
        Dim ded As Decimal = Cls.TarjetaLiquidacion.v_TotalGastos
        Dim ing As Decimal = Cls.TarjetaLiquidacion.v_TotalAcreditaciones
        total = tot - ded + ing

        lblSubtotal.Text = String.Format("SubTotal: {0:c}", tot)
        lblDeducciones.Text = String.Format("Deducciones: {0:c}", ded)
        Label8.Text = String.Format("Acreditaciones: {0:c}", ing)
        lblTotal.Text = String.Format("Total: {0:c}", total)
        ' Both counts subtract the last row, so 11 bound rows show "10 Cupones disponibles", and
        ' an empty source shows 0 instead of -1.
        gbxDisponibles.Text = CStr(IIf(bgsDisponibles.Count > 0, bgsDisponibles.Count - 1, 0) & " Cupones disponibles")
        gbxALiquidar.Text = CStr(IIf(bgsALiquidar.Count > 0, bgsALiquidar.Count - 1, 0) & " Cupones a liquidar")
    End Sub

    ''' <summary>
    ''' Click handler attached by CrearMenuPercepciones to each perception item. The sender is late
    ''' bound, and its Tag is the tarjeta_cupon_gastos that the item edits.
    ''' </summary>
    Private Sub ModificarPercepcion(ByVal sender As Object, ByVal e As EventArgs)
        If sender.tag IsNot Nothing Then
            Dim percepcion As tarjeta_cupon_gastos = CType(sender.tag, tarjeta_cupon_gastos)
            Dim frmCuponGasto As New FrmTarjetaCuponGasto(Cls.TarjetaLiquidacionLinea.Pago_tarjeta, CType(sender.tag, tarjeta_cupon_gastos))
            If frmCuponGasto.ShowDialog = DialogResult.OK Then
                ' Flags the perception as modified only when the dialog returns OK; on cancel the
                ' row state is left as it was.
                percepcion.EstadoFila = "U"c
                bgsALiquidar.DataSource = Cls.CuponesSource(Cls.lstCuponesALiquidar, dgvAConciliar)
                PintarCuponesALiquidar()
            End If
            percepcion = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Also used as the click handler of the "Agregar Percepción" menu item. The dialog returns the
    ''' new perception in Tag.
    ''' </summary>
    Private Sub NuevaPercepcion(ByVal sender As Object, ByVal e As EventArgs)
        Dim frmCuponGasto As New FrmTarjetaCuponGasto(Cls.TarjetaLiquidacionLinea.Pago_tarjeta, Nothing)
        If frmCuponGasto.ShowDialog = DialogResult.OK Then
            CType(frmCuponGasto.Tag, tarjeta_cupon_gastos).EstadoFila = "N"c
            Cls.TarjetaLiquidacionLinea.Pago_tarjeta.lst_TarjetaCuponGastos.Add(CType(frmCuponGasto.Tag, tarjeta_cupon_gastos))
            ' This overwrites the list entry of the line's coupon (the grid is sorted by date).
            Cls.lstCuponesALiquidar(Cls.lstCuponesALiquidar.FindIndex(Function(x) x.id = Cls.TarjetaLiquidacionLinea.pago_tarjeta_id)) = Cls.TarjetaLiquidacionLinea.Pago_tarjeta
            bgsALiquidar.DataSource = Cls.CuponesSource(Cls.lstCuponesALiquidar, dgvAConciliar)
            PintarCuponesALiquidar()
        End If
    End Sub

    ''' <summary>
    ''' Delegates to NuevaPercepcion with the same sender and arguments.
    ''' </summary>
    Private Sub btnAgregarPercepcion_Click(sender As Object, e As EventArgs)
        NuevaPercepcion(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the coupon expenses dialog for the current line's payment. On OK it rebinds the
    ''' to-settle grid and refreshes everything except the available totals.
    ''' </summary>
    Private Sub btnModificarPercepcion_Click(sender As Object, e As EventArgs) Handles btnModificarPercepcion.Click
        Dim frmCuponGasto As New FrmCuponGastos(Cls.TarjetaLiquidacionLinea.Pago_tarjeta, Nothing)
        If frmCuponGasto.ShowDialog = DialogResult.OK Then
            bgsALiquidar.DataSource = Cls.CuponesSource(Cls.lstCuponesALiquidar, dgvAConciliar)
            ActualizarGrillas(False)
        End If
    End Sub

    ''' <summary>
    ''' Depends on Cls.TarjetaLiquidacionLinea, which cmsALiquidar_Opening sets from the current
    ''' row.
    ''' </summary>
    Private Sub btnModificarPromocion_Click(sender As Object, e As EventArgs) Handles btnModificarPromocion.Click
        Dim frmCuponPromocion As New FrmCuponPromocion(Cls.TarjetaLiquidacionLinea.Pago_tarjeta, Nothing)
        If frmCuponPromocion.ShowDialog = DialogResult.OK Then
            ' The promotion form returns the edited payment in its Tag. That payment replaces the
            ' line's payment before ActualizarPromocion runs, and is then written back into the
            ' list in place of the line's coupon.
            Cls.TarjetaLiquidacionLinea.Pago_tarjeta = CType(frmCuponPromocion.Tag, pago_tarjeta)
            Cls.ActualizarPromocion()
            Cls.lstCuponesALiquidar(Cls.lstCuponesALiquidar.FindIndex(Function(x) x.id = Cls.TarjetaLiquidacionLinea.pago_tarjeta_id)) = Cls.TarjetaLiquidacionLinea.Pago_tarjeta
            bgsALiquidar.DataSource = Cls.CuponesSource(Cls.lstCuponesALiquidar, dgvAConciliar)
            ActualizarGrillas(False)
        End If

    End Sub

    ''' <summary>
    ''' Adds a new extra expense to the settlement and marks it "N". Only the expenses grid is
    ''' rebound here; its DataBindingComplete handler then recalculates the totals.
    ''' </summary>
    Private Sub btnAgregarGastoExtra_Click(sender As Object, e As EventArgs) Handles btnAgregarGastoExtra.Click
        Dim frmTarjetaGastos As New FrmTarjetaLiquidacionGastoExtra(Nothing, Cls.TarjetaLiquidacion, Nothing)
        If frmTarjetaGastos.ShowDialog = DialogResult.OK Then
            CType(frmTarjetaGastos.Tag, tarjeta_liquidacion_gastos_extra).EstadoFila = "N"c
            Cls.TarjetaLiquidacion.lst_TarjetaLiquidacionGastosExtra.Add(CType(frmTarjetaGastos.Tag, tarjeta_liquidacion_gastos_extra))
            bgsGastos.DataSource = Cls.getGastosLiquidacion
            bgsGastos.ResetBindings(False)
        End If
    End Sub

    Private Sub btnModificarGastoLiq_Click(sender As Object, e As EventArgs) Handles btnModificarGastoLiq.Click
        If dgvGastos.CurrentRow Is Nothing Then Exit Sub
        Dim tarjetaGasto As Object = dgvGastos.CurrentRow.DataBoundItem
        ' The row is late bound. The first positive id among percepcionId, gastoTipoId, ImpuestoID
        ' and ingresoTipoId decides which list is searched and which form opens, so the order of
        ' these tests matters.
        If tarjetaGasto.percepcionId > 0 Then
            Dim gasto_liq As tarjeta_liquidacion_gastos = Cls.TarjetaLiquidacion.lst_TarjetaLiquidacionGastos.Find(Function(c) c.tarjeta_percepcion_id = CType(tarjetaGasto.percepcionId, Integer))
            If gasto_liq IsNot Nothing Then

                ' The perception dialog receives the perception linked to the settlement expense,
                ' not the expense row itself.
                Dim frmTarjetaGastos As New FrmTarjetaLiquidacionGastos(Cls.TarjetaLiquidacion, gasto_liq.Tarjeta_percepcion, Nothing)
                If frmTarjetaGastos.ShowDialog = DialogResult.OK Then
                    bgsGastos.DataSource = Cls.getGastosLiquidacion
                    bgsGastos.ResetBindings(False)
                End If
            End If
        ElseIf tarjetaGasto.gastoTipoId > 0 Then
            Dim gasto_liq As tarjeta_liquidacion_gastos_extra = Cls.TarjetaLiquidacion.lst_TarjetaLiquidacionGastosExtra.Find(Function(c) c.gasto_tipo_id = CType(tarjetaGasto.gastoTipoId, Integer))
            If gasto_liq IsNot Nothing Then
                Dim frmTarjetaGastos As New FrmTarjetaLiquidacionGastoExtra(Nothing, Cls.TarjetaLiquidacion, gasto_liq)
                If frmTarjetaGastos.ShowDialog = DialogResult.OK Then
                    bgsGastos.DataSource = Cls.getGastosLiquidacion
                    bgsGastos.ResetBindings(False)
                End If
            End If

        ElseIf tarjetaGasto.ImpuestoID > 0 Then
            Dim gasto_liq As tarjeta_liquidacion_gastos_extra = Cls.TarjetaLiquidacion.lst_TarjetaLiquidacionGastosExtra.Find(Function(c) c.impuesto_id = CType(tarjetaGasto.ImpuestoID, Integer))
            If gasto_liq IsNot Nothing Then
                Dim frmTarjetaGastos As New FrmTarjetaLiquidacionGastoExtra(Nothing, Cls.TarjetaLiquidacion, gasto_liq)
                If frmTarjetaGastos.ShowDialog = DialogResult.OK Then
                    bgsGastos.DataSource = Cls.getGastosLiquidacion
                    bgsGastos.ResetBindings(False)
                End If
            End If
        ElseIf tarjetaGasto.ingresoTipoId > 0 Then
            ' This branch has no Nothing check: the dialog receives whatever Find returned, which
            ' is Nothing when no accreditation has that ingreso_tipo_id.
            Dim ingreso_liq As tarjeta_liquidacion_acreditacion = Cls.TarjetaLiquidacion.lst_TarjetaLiquidacionAcreditacion.Find(Function(c) c.ingreso_tipo_id = CType(tarjetaGasto.ingresoTipoId, Integer))
            Dim frmTarjetaGastos As New FrmTarjetaLiquidacionAcreditacion(ingreso_liq)
            If frmTarjetaGastos.ShowDialog = DialogResult.OK Then
                ' Marks the object the dialog returns in Tag as "N", whether or not it came from
                ' the list.
                CType(frmTarjetaGastos.Tag, tarjeta_liquidacion_acreditacion).EstadoFila = "N"c
                bgsGastos.DataSource = Cls.getGastosLiquidacion
                bgsGastos.ResetBindings(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads the available coupons for the date range, using the configured "in portfolio"
    ''' setting. It rebinds that grid unfiltered, recalculates the totals and reloads the lot combo.
    ''' It then clears the stale-search warning.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim liquidarEnCartera As Boolean = cfg_Configuracion.Param_CUPON_EN_CARTERA
        Cls.BuscarCuponesDisponibles(dtpFechaDesde.Value, dtpFechaHasta.Value, liquidarEnCartera, True, True, True)
        bgsDisponibles.DataSource = Cls.CuponesSource(Cls.lstCuponesDisponibles, dgvNoConciliados)
        Cls.ActualizarTotalesGrilla(Cls.lstCuponesDisponibles, Me.dgvNoConciliados)
        CalcularTotales()
        CargarCbxLotes()
        erpAdvertencia.SetError(btnBuscar, Nothing)
    End Sub

    ''' <summary>
    ''' Changing either date only flags the search as stale; the coupons are reloaded when Buscar is
    ''' pressed.
    ''' </summary>
    Private Sub dtpFechas_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaHasta.ValueChanged, dtpFechaDesde.ValueChanged
        erpAdvertencia.SetError(btnBuscar, "Actualizar la búsqueda")
    End Sub

    ''' <summary>
    ''' The settlement date follows the picker immediately, with no validation.
    ''' </summary>
    Private Sub dtpFechaLiq_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaLiq.ValueChanged
        Cls.TarjetaLiquidacion.fecha = dtpFechaLiq.Value
    End Sub

    ''' <summary>
    ''' Exports the to-settle and expenses grids together after a confirmation whose default answer
    ''' is No. The title combines the card name and the establishment number.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If dgvAConciliar.RowCount > 0 Then
            If MessageBox.Show("¿Desea enviar a Excel?", "Excel", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                DataGridView2Excel("Tarjeta: " & Cls.TarjetaLiquidacion.Tarjeta.nombre & " Nro: " & Cls.TarjetaLiquidacion.nro_establecimiento, dgvAConciliar, dgvGastos, "", "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the child cards before the commerce list is fetched. Binding cbxNroComercio raises its
    ''' SelectedIndexChanged, which copies the first commerce into the settlement and flags the
    ''' search as stale. With no selection, the card is cleared and tarjeta_id is set to 0.
    ''' </summary>
    Private Sub cbxTarjeta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTarjeta.SelectedIndexChanged
        If cbxTarjeta.SelectedItem IsNot Nothing Then
            Cls.Tarjeta = CType(cbxTarjeta.SelectedItem, tarjeta)
            Cls.TarjetaLiquidacion.tarjeta_id = CInt(CType(cbxTarjeta.SelectedItem, tarjeta).id)
            Cls.CargarTarjetasHijas()
            ' Members are set before DataSource so the first binding already uses them.
            With cbxNroComercio
                .DisplayMember = "nro_comercio"
                .ValueMember = "id"
                .DataSource = Cls.getComercios
            End With
            rbtCuentaBancaria.Text = "Depósito en " & Cls.Tarjeta.v_CuentaBancaria_Empresa.v_Descripcion
        Else
            Cls.Tarjeta = Nothing
            Cls.TarjetaLiquidacion.tarjeta_id = 0
            cbxNroComercio.DataSource = Nothing
            rbtCuentaBancaria.Text = "Depósito"
        End If

    End Sub

    ''' <summary>
    ''' Keeps Cls and the settlement pointing at the same commerce object and its id. A new commerce
    ''' means the loaded coupons may not apply, so the search is marked stale.
    ''' </summary>
    Private Sub cbxNroComercio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxNroComercio.SelectedIndexChanged
        If cbxNroComercio.SelectedItem IsNot Nothing Then
            Cls.TarjetaComercio = CType(cbxNroComercio.SelectedItem, tarjeta_comercio)
            Cls.TarjetaLiquidacion.TarjetaComercio = CType(cbxNroComercio.SelectedItem, tarjeta_comercio)
            Cls.TarjetaLiquidacion.tarjeta_comercio_id = CInt(cbxNroComercio.SelectedValue)

            erpAdvertencia.SetError(btnBuscar, "Actualizar la búsqueda")
        End If
    End Sub

    Private Sub CargarCbxLotes()
        With cbxLote
            .ValueMember = "id"
            .DisplayMember = "v_nroLote"
            .DataSource = Cls.getLotes
        End With
    End Sub

    ''' <summary>
    ''' A selected value of 0 shows all available coupons; any other value shows only coupons with
    ''' that lote_id, so 12 keeps only lot 12. SelectedValue is compared late bound.
    ''' </summary>
    Private Sub cbxLote_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxLote.SelectedIndexChanged
        If cbxLote.SelectedValue = 0 Then
            bgsDisponibles.DataSource = Cls.CuponesSource(Cls.lstCuponesDisponibles, dgvNoConciliados)
        Else
            bgsDisponibles.DataSource = Cls.CuponesSource(Cls.lstCuponesDisponibles.Where(Function(c) c.lote_id = cbxLote.SelectedValue).ToList, dgvNoConciliados)
        End If
    End Sub

    ''' <summary>
    ''' The current item is cast to DataRowView, so this handler only works while the to-settle
    ''' source yields data rows with an "id" column. Cls.TarjetaLiquidacionLinea becomes Nothing
    ''' when no line has that pago_tarjeta_id.
    ''' </summary>
    Private Sub cmsALiquidar_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsALiquidar.Opening
        ' The menu is enabled only when the position is before the last row. The settlement line
        ' is the one of the current row's coupon id.
        If bgsALiquidar.Position < bgsALiquidar.Count - 1 Then
            Cls.TarjetaLiquidacionLinea = Cls.TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Find(Function(l) l.pago_tarjeta_id = CInt(CType(bgsALiquidar.Current, DataRowView)("id")))
            cmsALiquidar.Enabled = True
        Else
            cmsALiquidar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the perception submenu from scratch: one item per coupon expense with the expense
    ''' in Tag, then a separator only if any exist, then the add item. For example, a description of
    ''' "Ret Ganancias" gives Name "btnRetGanancias" and Text "Modificar RET GANANCIAS".
    ''' </summary>
    Private Sub CrearMenuPercepciones()
        btnModificarPercepcion.DropDownItems.Clear()

        For Each gasto As tarjeta_cupon_gastos In Cls.TarjetaLiquidacionLinea.Pago_tarjeta.lst_TarjetaCuponGastos
            Dim button As New ToolStripMenuItem
            button.Name = "btn" & gasto.Tarjeta_Percepcion.descripcion.Replace(" ", "")
            button.Text = "Modificar " & gasto.Tarjeta_Percepcion.descripcion.ToUpper
            button.Tag = gasto
            AddHandler button.Click, AddressOf ModificarPercepcion
            btnModificarPercepcion.DropDownItems.Add(button)
        Next

        Dim separador As New ToolStripSeparator
        separador.Name = "separador"
        If Cls.TarjetaLiquidacionLinea.Pago_tarjeta.lst_TarjetaCuponGastos.Count > 0 Then
            btnModificarPercepcion.DropDownItems.Add(separador)
        End If

        Dim btnPercepcion As New ToolStripMenuItem
        btnPercepcion.Name = "btnAgregarPercepcion"
        btnPercepcion.Text = "Agregar Percepción"
        btnPercepcion.Tag = Cls.TarjetaLiquidacionLinea
        AddHandler btnPercepcion.Click, AddressOf NuevaPercepcion
        btnModificarPercepcion.DropDownItems.Add(btnPercepcion)
    End Sub

    ''' <summary>
    ''' Any rebinding of either grid recalculates the labels, so handlers that only reset a
    ''' DataSource still update the totals.
    ''' </summary>
    Private Sub dgvAConciliar_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvAConciliar.DataBindingComplete
        CalcularTotales()
    End Sub

    Private Sub dgvGastos_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvGastos.DataBindingComplete
        CalcularTotales()
    End Sub

    ''' <summary>
    ''' Rejects an empty number or exactly "0", and cancelling keeps the focus on the box. A value
    ''' such as "00" passes.
    ''' </summary>
    Private Sub txtNroLiq_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtNroLiq.Validating
        If txtNroLiq.TextLength = 0 Or txtNroLiq.Text = "0" Then
            ErrorProvider1.SetError(txtNroLiq, "Indique el nro de liquidación")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(txtNroLiq, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Hides the search panel when focus enters the grid that does not host it.
    ''' </summary>
    Private Sub dgv_Enter(sender As Object, e As EventArgs) Handles dgvNoConciliados.Enter, dgvAConciliar.Enter
        If pnlBuscarDisp.Parent IsNot sender Then
            pnlBuscarDisp.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The first typed key moves the search panel and its label into the grid that received the
    ''' key. The panel sits 10 pixels above the grid's bottom, with the label just above it. The key
    ''' goes through txtBuscarDisp_KeyPress before it becomes the box text, and the caret is placed
    ''' at the end.
    ''' </summary>
    Private Sub dgvNoConciliados_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvNoConciliados.KeyPress, dgvAConciliar.KeyPress
        pnlBuscarDisp.Parent = CType(sender, Control)
        lblBuscadorDisp.Parent = CType(sender, Control)
        pnlBuscarDisp.Top = pnlBuscarDisp.Parent.Height - 10 - pnlBuscarDisp.Height
        lblBuscadorDisp.Top = pnlBuscarDisp.Top - lblBuscadorDisp.Height
        pnlBuscarDisp.BringToFront()
        lblBuscadorDisp.BringToFront()
        If Not pnlBuscarDisp.Visible Then
            pnlBuscarDisp.Visible = True
            txtBuscarDisp_KeyPress(txtBuscarDisp, e)
            txtBuscarDisp.Text = e.KeyChar.ToString
            Me.ActiveControl = txtBuscarDisp
            txtBuscarDisp.Focus()
            txtBuscarDisp.Select(txtBuscarDisp.TextLength, 0)
        End If
    End Sub

    ''' <summary>
    ''' Enter acts on the grid that hosts the search panel: it adds from the available grid and
    ''' removes from the other. F9 always removes and F12 always adds, whichever grid has focus.
    ''' </summary>
    Private Sub dgvNoConciliados_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvNoConciliados.KeyDown, dgvAConciliar.KeyDown
        If e.KeyCode = Keys.Enter And txtBuscarDisp.Visible Then
            If pnlBuscarDisp.Parent Is dgvNoConciliados Then
                btnAgregarCuponesClick(Nothing, Nothing)
            Else
                btnEliminarCuponesClick(Nothing, Nothing)
            End If
            txtBuscarDisp.Text = ""
            lblBuscadorDisp.Visible = False
        ElseIf e.KeyCode = Keys.F9 Then
            btnEliminarCuponesClick(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F12 Then
            btnAgregarCuponesClick(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Each key stops and restarts tmrBuscador, so its interval counts from the last key. Enter
    ''' runs the add or remove action of the host grid. Other keys are passed to contDecimal with
    ''' True and 2, and the returned character replaces the typed one.
    ''' </summary>
    Private Sub txtBuscarDisp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscarDisp.KeyPress
        pnlBuscarDisp.Visible = True
        tmrBuscador.Stop()
        tmrBuscador.Start()
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            If pnlBuscarDisp.Parent Is dgvNoConciliados Then
                btnAgregarCuponesClick(Nothing, Nothing)
            Else
                btnEliminarCuponesClick(Nothing, Nothing)
            End If
            txtBuscarDisp.Text = ""
            lblBuscadorDisp.Visible = False
        Else
            e.KeyChar = contDecimal(txtBuscarDisp, e.KeyChar, True, 2)
        End If
    End Sub

End Class
