' Lets the user search card settlements by date range, card and settlement number, and shows the
' chosen one's coupon lines, expenses and payments. One ClsTarjeta instance holds the shared
' state: the combo handler stores the selected card in it, the search fills its settlement list,
' and the grid's SelectionChanged handler stores the current settlement that every button, menu
' item and report then reads. Changing the card always reruns the search, and the search rebinds
' the grid, so the current settlement follows the new result set. Rows are coloured and given
' payment tooltips after each rebinding.
Imports modTarjeta.ClsTarjeta
Imports System.Data.SqlClient
Imports modReportes
Imports modEntities.ClsVariablesSesion
Imports modCuentas
Imports modEstilos
Imports modPermisos
Imports modEntities
Imports modReportes.ClsReportes
Public Class FrmLiquidaciones


    ''' <summary>
    ''' Shared with every handler below; its Tarjeta and TarjetaLiquidacion properties carry the
    ''' selection between events.
    ''' </summary>
    Dim Cls As New ClsTarjeta

    ''' <summary>
    ''' These binding sources are created once and kept, so each search or selection only swaps
    ''' their DataSource.
    ''' </summary>
    Dim bgsLiquidaciones As New BindingSource
    Dim bgsLineas As New BindingSource
    Dim bgsGastos As New BindingSource

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Instancia is used for styling, permission checks and reports; the parameterless constructor
    ''' does not set it.
    ''' </summary>
    Public Sub New(ByVal clsVarSes As ClsVariablesSesion)
        InitializeComponent()
        Instancia = clsVarSes
    End Sub

    Private Sub FrmLiquidaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, Instancia)
        '-------grillas------'
        dgvLiquidaciones.AutoGenerateColumns = False
        dgvLineas.AutoGenerateColumns = False
        dgvGastos.AutoGenerateColumns = False

        ' Columns are defined in the designer, so AutoGenerateColumns is turned off before
        ' binding.
        dgvLiquidaciones.DataSource = bgsLiquidaciones
        dgvLineas.DataSource = bgsLineas
        dgvGastos.DataSource = bgsGastos

        dtpDesde.Value = Cls.FirstDay(Date.MinValue)
        dtpHasta.Value = Cls.LastDay(Date.MinValue)

        With cbxTarjeta
            .DisplayMember = "nombre"
            .ValueMember = "id"
            ' DataSource is set after DisplayMember and ValueMember so the combo binds with both
            ' already in place.
            .DataSource = Cls.getTarjetas
        End With


    End Sub


    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Cls.CargarLiquidaciones(dtpDesde.Value, dtpHasta.Value, cbxTarjeta.SelectedItem, txtNroLiq.Text)
        ' Mono keeps the old Position when the list is replaced and moves the grid to it, past the end of a shorter list.
        bgsLiquidaciones.Position = 0
        bgsLiquidaciones.DataSource = Cls.lstTarjetaLiquidacion
        ' Mono maps the columns, and raises DataBindingComplete, only when the grid's own DataSource is set.
        dgvLiquidaciones.DataSource = Nothing
        dgvLiquidaciones.DataSource = bgsLiquidaciones

        'habilita o deshabilita el botón de ajustes
        If Cls.Tarjeta.id <> 0 And bgsLiquidaciones.Count > 0 Then
            btnAjuste.Enabled = True
        Else
            btnAjuste.Enabled = False
        End If
    End Sub

    Private Sub cbxTarjeta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTarjeta.SelectedIndexChanged
        ' A value of 0 or less clears the card filter; any other value also loads the card's child
        ' cards. Either way the search reruns, so the grid always matches the combo.
        If cbxTarjeta.SelectedValue > 0 Then
            Cls.Tarjeta = cbxTarjeta.SelectedItem
            Cls.TarjetaLiquidacion.tarjeta_id = CType(cbxTarjeta.SelectedItem, tarjeta).id
            Cls.CargarTarjetasHijas()
        Else
            Cls.Tarjeta = Nothing
            Cls.TarjetaLiquidacion.tarjeta_id = 0
        End If
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    Private Sub dgvLiquidaciones_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLiquidaciones.SelectionChanged
        ' Mono raises SelectionChanged while the closing form disposes its grids.
        If Disposing Then Exit Sub

        ' Position is -1 when the list is empty or nothing is selected.
        ' Under Mono the grid removes its rows before the BindingSource moves Position into the new list.
        If bgsLiquidaciones.Position > -1 AndAlso bgsLiquidaciones.Position < bgsLiquidaciones.Count Then

            ' The current settlement's lines are reduced to their Pago_tarjeta coupons, and that
            ' list is both the source and the basis for the totals of the lines grid.
            Cls.TarjetaLiquidacion = bgsLiquidaciones.Item(bgsLiquidaciones.Position)
            Cls.lstCuponesDisponibles = Cls.TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Select(Function(l) l.Pago_tarjeta).ToList
            bgsLineas.DataSource = Cls.CuponesSource(Cls.lstCuponesDisponibles, dgvLineas)
            Cls.ActualizarTotalesGrilla(Cls.lstCuponesDisponibles, dgvLineas)
            ' Only bgsLineas changed, not the grid's own DataSource, so the count label is
            ' refreshed by calling the handler directly.
            dgvLineas_DataBindingComplete(Nothing, Nothing)
            bgsGastos.DataSource = Cls.getGastosLiquidacion
            ' Reassigned for the same reason as the liquidaciones grid in the search.
            dgvGastos.DataSource = Nothing
            dgvGastos.DataSource = bgsGastos

        Else

            Cls.TarjetaLiquidacion = Nothing
            Cls.lstCuponesDisponibles = Nothing
            bgsLineas.DataSource = Nothing
            bgsGastos.DataSource = Nothing

        End If
        dgvPagos.DataSource = Cls.TarjetaLiquidacion.lstPago
        ' The payments panel is hidden when the settlement has no payments.
        spcAbajo.Panel2Collapsed = Cls.TarjetaLiquidacion.lstPago.Count = 0
    End Sub

    Private Sub dgvLineas_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvLineas.DataBindingComplete
        ' Ignores its arguments, so it can be called with Nothing.
        lblCantCupones.Text = bgsLineas.Count.ToString & " Cupones"

    End Sub

    Private Sub dgvLiquidaciones_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvLiquidaciones.DataBindingComplete
        'Mostrar Cantidad de liquidaciones
        lblCantLiquidaciones.Text = bgsLiquidaciones.Count.ToString & " Liquidaciones"
        ' Styles are set per row, so they are reapplied after every rebinding.
        PintarLiquidaciones()
    End Sub


    Private Sub cmsLiquidaciones_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsLiquidaciones.Opening
        If dgvLiquidaciones.CurrentRow Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        ' Reads the settlement stored by SelectionChanged, not the row under the mouse.
        Dim liq As tarjeta_liquidacion = Cls.TarjetaLiquidacion


        'el boton de cargar cheque esta visible si no hay un cheque asociado a la liquidacion'
        btnCargarCheque.Visible = liq.lstPago.Count = 0 AndAlso (liq.tipo_pago = "CHEQUE TERCERO" AndAlso liq.ChequeMovimiento.Cheque.id = 0)
        ' Only a saved settlement (id above 0) adds its card and payment date to the caption.
        btnImprmirResumen.Text = "Imprimir Resumen " & IIf(liq.id > 0, liq.v_Tarjeta & " Fecha de pago: " & liq.fechapago, "")
        ' A reconciled settlement cannot be modified.
        btnModificarLiquidacion.Enabled = Not liq.vEstaConciliada
        liq = Nothing


    End Sub

    ''' <summary>
    ''' Each row is first reset to the dark base style with an empty tooltip, so a row that gains a
    ''' cheque loses its red colour on the next call. Then exactly one case applies: payments give
    ''' the payments tooltip, a cheque settlement without cheque turns red, one with a cheque shows
    ''' its number, bank and holder, and any other pay type shows the company deposit account.
    ''' </summary>
    Private Sub PintarLiquidaciones()
        'Pintar Grilla'
        'Pintar de color rojo las filas a las que no se les haya asignado cheque'
        For Each fila As DataGridViewRow In dgvLiquidaciones.Rows
            With fila
                .DefaultCellStyle.ForeColor = Color.White
                .DefaultCellStyle.SelectionForeColor = ColorTranslator.FromOle(RGB(240, 204, 0))
                .DefaultCellStyle.BackColor = ColorTranslator.FromOle(RGB(64, 64, 64))
                .DefaultCellStyle.SelectionBackColor = ColorTranslator.FromOle(RGB(84, 84, 84))
                .Cells(colLiqTipoPago.Index).ToolTipText = ""
                Dim liq As tarjeta_liquidacion = .DataBoundItem
                If liq.lstPago.Count > 0 Then
                    'tiene pago asociado
                    .Cells(colLiqTipoPago.Index).ToolTipText = liq.vPagos
                ElseIf liq.tipo_pago = "CHEQUE TERCERO" Then
                    'no tiene pago asociado
                    If liq.ChequeMovimiento.Cheque.id = 0 Then
                        'no tiene cheque asociado
                        .DefaultCellStyle.BackColor = Color.Firebrick
                        .DefaultCellStyle.SelectionBackColor = Color.Firebrick
                    Else
                        'tiene un cheque asociado
                        .Cells(colLiqTipoPago.Index).ToolTipText = "Cheque Nro " & liq.ChequeMovimiento.Cheque.nro_cheque & " " & liq.ChequeMovimiento.Cheque.banco & " (Tit: " & liq.ChequeMovimiento.Cheque.titular_cuenta & ")"
                    End If
                Else
                    'tiene deposito asociado
                    .Cells(colLiqTipoPago.Index).ToolTipText = "Depósito en " & liq.Tarjeta.v_CuentaBancaria_Empresa.v_Descripcion
                End If
                liq = Nothing
            End With
        Next
    End Sub

    Private Sub btnCargarCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCargarCheque.Click
        Dim frmChq As New FrmCheque(Nothing)
        If frmChq.ShowDialog() = DialogResult.OK Then
            ' The dialog returns the new cheque in its Tag; its amount is forced to the
            ' settlement's net total.
            Cls.Cheque = frmChq.Tag
            Cls.Cheque.importe = Cls.TarjetaLiquidacion.v_TotalNeto

            ' Rows are repainted only when the cheque was saved.
            If Cls.PersistirCheque() Then PintarLiquidaciones()
        End If
    End Sub

    Private Sub btnImprmirResumen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprmirResumen.Click
        Dim frmReportes As New FrmConsultaReports
        Dim Report As New rptResumenLiquidaciones(Instancia)
        ' The payment date is both ends of the range, so the report covers that one day for the
        ' settlement's card.
        Report.CargarDatos(Cls.TarjetaLiquidacion.fechapago, Cls.TarjetaLiquidacion.fechapago, Cls.TarjetaLiquidacion.Tarjeta)
        frmReportes.ReportViewer1.Report = Report
        frmReportes.ReportViewer1.RefreshReport()
        frmReportes.Show()
    End Sub

    Private Sub btnAjuste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjuste.Click
        If MessageBox.Show("¿Desdea cargar una liquidación de ajuste para la tarjeta " & Cls.Tarjeta.nombre & " para el período de " & dtpDesde.Value & " a " & dtpHasta.Value & "?", "Agregar Ajuste", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Uses the pickers' current range, which may differ from the last search; on success
            ' the search reruns so the adjustment appears.
            If Cls.Ajuste(dtpDesde.Value, dtpHasta.Value) Then btnBuscar_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub btnModificarLiquidacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarLiquidacion.Click
        If Not ClsPermisos.EstaAutorizadoPara(Instancia.Usuario, "MODIFICAR LIQUIDACION", True, "", "Creado dinamicamente, agregar descripcion") Then Exit Sub
        Dim frmModificar As New FrmModificarLiquidacion(Instancia, Cls.TarjetaLiquidacion)
        ' The list is reloaded only when the edit dialog reports OK.
        If frmModificar.ShowDialog = DialogResult.OK Then btnBuscar_Click(Nothing, Nothing)
    End Sub

    Private Sub EliminarLiquidacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarLiquidacionToolStripMenuItem.Click
        If Not ClsPermisos.EstaAutorizadoPara(Instancia.Usuario, "ELIMINAR_LIQUIDACION", False, "", "Creado dinamicamente, agregar descripcion") Then
            MessageBox.Show("Ud. No esta autorizado para la operacion que desea realizar", "Cancelado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("¿Está seguro de que desea eliminar la liquidacion?", "Atención!", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim eliminada As Boolean = False
        ' Deletion runs in a transaction opened here and reached through gettrn: committed on
        ' success, rolled back on any exception.
        Cls.IniciarTrn()
        Try
            Cls.EliminarLiquidacion(dgvLiquidaciones.CurrentRow.DataBoundItem)
            Cls.gettrn.Commit()
            eliminada = True

        Catch ex As Exception
            Cls.gettrn.Rollback()
            MessageBox.Show(ex.Message)
        End Try
        ' The message and the reload stay outside the Try, so an error while reloading is never
        ' followed by a rollback of an already committed transaction.
        If eliminada Then
            MessageBox.Show("Se ha eliminado la liquidacion.")
            btnBuscar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Handles only the liquidaciones grid; F12 opens the internal operation report for the current
    ''' settlement when the user is authorized, and other keys are ignored.
    ''' </summary>
    Private Sub dgvGrillas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvLiquidaciones.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                If Not usuario_autorizado.EstaAutorizado("REPORTE ASIENTO CONTABLE", 0) Then Exit Sub
                If sender Is dgvLiquidaciones Then
                    If Not dgvLiquidaciones.CurrentRow Is Nothing Then reporteOperacionInterna(Cls.TarjetaLiquidacion, Instancia)
                End If
            Case Else
        End Select
    End Sub
End Class
