' Drives the payment and saving side of the card reconciliation form, working on the shared Cls
' object and its TarjetaLiquidacion. A search box jumps to a coupon in whichever grid hosts the
' search panel, and a timer hides and clears that box. Payments are added, edited or removed in
' TarjetaLiquidacion.lstPago through FrmPagoLiquidacion, and Cls.Pago always tracks the selected
' payment row. The grid's validation requires the payments to add up to the net total. Saving runs
' ValidateChildren first, copies the header fields, then persists inside a transaction that is
' committed or rolled back before the form is cleared.
Imports modCuentas
Imports System.ComponentModel
Imports modEntidad.clsEntidad
Imports modEntidad.clsEntidad.Estados
Imports modEstilos.clsEstilos
Imports modEntities
Imports modFunciones

Imports modPermisos.ClsPermisos

Partial Public Class FrmConciliacionTarjetas
    Inherits System.Windows.Forms.Form

#Region "Lista cupones a conciliar y disponibles"
    ''' <summary>
    ''' The search panel's current parent decides which grid is searched, the available slips or the
    ''' ones to settle; an empty box does nothing. Typing "12" matches coupon 1234 but not 3124.
    ''' </summary>
    Private Sub txtBuscarDisp_TextChanged(sender As Object, e As EventArgs) Handles txtBuscarDisp.TextChanged
        If txtBuscarDisp.TextLength > 0 Then
            Dim resultado As IEnumerable(Of pago_tarjeta)
            If pnlBuscarDisp.Parent Is dgvNoConciliados Then
                ' Like treats ? and # in the typed text as pattern characters ([ is matched as itself),
                ' so the match is a prefix pattern rather than a literal prefix.
                resultado = Cls.lstCuponesDisponibles.Where(Function(c) c.cupon.ToString Like txtBuscarDisp.Text.Replace("[", "[[]") & "*")
                ' On no match the grid selection is cleared and the text selected, so the next
                ' keystroke replaces it.
                If resultado.Count = 0 Then
                    bgsDisponibles.Position = -1
                    dgvNoConciliados.CurrentCell = Nothing
                    Me.txtBuscarDisp.SelectAll()
                    Me.lblBuscadorDisp.Visible = True
                Else
                    ' The position is that of the row with the coupon's id (the grid is sorted by
                    ' date). Only the first matching slip is selected.
                    bgsDisponibles.Position = bgsDisponibles.List.Cast(Of DataRowView).ToList.FindIndex(Function(r) r("id").Equals(resultado.First.id))
                    ' Pushes the new position to the bound grid.
                    bgsDisponibles.ResetCurrentItem()
                    Me.lblBuscadorDisp.Visible = False
                End If
            Else
                resultado = Cls.lstCuponesALiquidar.Where(Function(c) c.cupon.ToString Like txtBuscarDisp.Text.Replace("[", "[[]") & "*")
                If resultado.Count = 0 Then
                    bgsALiquidar.Position = -1
                    dgvAConciliar.CurrentCell = Nothing
                    Me.txtBuscarDisp.SelectAll()
                    Me.lblBuscadorDisp.Visible = True
                Else
                    bgsALiquidar.Position = bgsALiquidar.List.Cast(Of DataRowView).ToList.FindIndex(Function(r) r("id").Equals(resultado.First.id))
                    bgsALiquidar.ResetCurrentItem()
                    Me.lblBuscadorDisp.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops itself only when the panel was visible. Clearing the text fires TextChanged with
    ''' length 0, which searches nothing.
    ''' </summary>
    Private Sub tmrBuscador_Tick(sender As Object, e As EventArgs) Handles tmrBuscador.Tick
        If Me.pnlBuscarDisp.Visible Then
            Me.pnlBuscarDisp.Visible = False
            Me.lblBuscadorDisp.Visible = False
            Me.txtBuscarDisp.Text = ""
            Me.tmrBuscador.Stop()
        End If
    End Sub
#End Region


    ''' <summary>
    ''' The dialog starts from the current cheque; on OK its Tag replaces Cls.Cheque and the radio
    ''' label shows number, bank and holder. Cancel leaves everything unchanged.
    ''' </summary>
    Private Sub btnCheque_Click(sender As Object, e As EventArgs) Handles btnCheque.Click
        Dim cheque As New FrmCheque(Cls.Cheque)
        If cheque.ShowDialog = DialogResult.OK Then
            Cls.Cheque = cheque.Tag
            With Me.Cls.Cheque
                Me.rbtCheque.Text = "Cheque Nro " & .nro_cheque & " " & .banco & " (Tit: " & .titular_cuenta & ")"
            End With
            Me.btnCheque.Image = My.Resources.modif
            Me.ErrorProvider1.SetError(Me.rbtCheque, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The cheque can only be edited while its payment option is chosen.
    ''' </summary>
    Private Sub rbtCheque_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCheque.CheckedChanged
        Me.btnCheque.Enabled = Me.rbtCheque.Checked
    End Sub

    Private Sub btnCheque_Validating(sender As Object, e As CancelEventArgs) Handles btnCheque.Validating

    End Sub

    ''' <summary>
    ''' On OK the dialog's Tag is added to lstPago and becomes the current payment; the grid is then
    ''' rebound from the list.
    ''' </summary>
    Private Sub btnAgregarPago_Click(sender As Object, e As EventArgs) Handles btnAgregarPago.Click
        Dim Pagos As Form = loadForm(New FrmPagoLiquidacion(Cls.TarjetaLiquidacion.v_TotalNeto, Cls.TarjetaLiquidacion), True)
        If Pagos.ShowDialog = DialogResult.OK Then
            Cls.Pago = Pagos.Tag
            Cls.TarjetaLiquidacion.lstPago.Add(Cls.Pago)
            bgsPagos.ResetBindings(False)
        End If
    End Sub

    ''' <summary>
    ''' The modify and remove handlers act on Cls.Pago, not on the grid row directly.
    ''' </summary>
    Private Sub dgvPagos_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPagos.SelectionChanged
        If dgvPagos.CurrentRow IsNot Nothing Then
            Cls.Pago = dgvPagos.CurrentRow.DataBoundItem
        Else
            Cls.Pago = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The dialog receives Cls.Pago itself. On any result other than OK, the edited object is
    ''' swapped for the clone taken beforehand, at the same index, undoing the edits.
    ''' </summary>
    Private Sub btnModificarPago_Click(sender As Object, e As EventArgs) Handles btnModificarPago.Click
        If dgvPagos.CurrentRow IsNot Nothing Then
            Dim pagoClone As pago = Cls.Pago.Clone
            If loadForm(New FrmPagoLiquidacion(Cls.Pago, Cls.TarjetaLiquidacion), True).ShowDialog <> DialogResult.OK Then
                Dim _x As Integer = Cls.TarjetaLiquidacion.lstPago.IndexOf(Cls.Pago)
                Cls.TarjetaLiquidacion.lstPago.Remove(Cls.Pago)
                Cls.TarjetaLiquidacion.lstPago.Insert(_x, pagoClone)
            End If
            bgsPagos.ResetBindings(False)
        End If
    End Sub

    ''' <summary>
    ''' Removes by reference, the object Cls.Pago holds.
    ''' </summary>
    Private Sub btnQuitarPago_Click(sender As Object, e As EventArgs) Handles btnQuitarPago.Click
        If dgvPagos.CurrentRow IsNot Nothing Then
            Cls.TarjetaLiquidacion.lstPago.Remove(Cls.Pago)
            bgsPagos.ResetBindings(False)
        End If
    End Sub

    ''' <summary>
    ''' Without a selected payment the menu does not open at all.
    ''' </summary>
    Private Sub cmsPagos_Opening(sender As Object, e As CancelEventArgs) Handles cmsPagos.Opening
        If dgvPagos.CurrentRow Is Nothing Then
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Both sides are rounded to cents away from zero: payments summing 100.005 give 100.01 and
    ''' match a total of 100.01, while 99.994 gives 99.99 and fails. Cancelling here also makes
    ''' ValidateChildren return False, which blocks saving.
    ''' </summary>
    Private Sub dgvPagos_Validating(sender As Object, e As CancelEventArgs) Handles dgvPagos.Validating
        If Math.Round(Me.Cls.TarjetaLiquidacion.lstPago.Sum(Function(x) x.ImportePesos), 2, MidpointRounding.AwayFromZero) <> Math.Round(Me.Cls.TarjetaLiquidacion.v_TotalNeto, 2, MidpointRounding.AwayFromZero) Then
            Me.ErrorProvider1.SetError(Me.btnAgregarPago, "Indique los pagos por el total: " & String.Format("{0:c}", Me.Cls.TarjetaLiquidacion.v_TotalNeto))
            e.Cancel = True
        Else
            Me.ErrorProvider1.SetError(Me.btnAgregarPago, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Nothing is written unless every control validates, including the payments total, and the
    ''' user confirms; No is the default button.
    ''' </summary>
    Private Sub btnGuardarClick(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If Me.ValidateChildren AndAlso
            (MessageBox.Show("¿Confirma la liquidación por un total de $" & Math.Round(total, 2) & "?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then

            With Me.Cls.TarjetaLiquidacion
                .nro_liquidacion = Me.txtNroLiq.Text
                .fecha = Me.dtpFechaLiq.Value
                .fechapago = Me.dtpFechaPago.Value
                ' The establishment number is taken from the liquidation's merchant, not from a
                ' form field.
                .nro_establecimiento = .TarjetaComercio.nro_comercio
            End With

            ' Limpiar runs only after a successful commit, so on failure the entered data stays on
            ' screen for another try.
            Dim finished As Boolean = False
            ' PreservarLiquidacion runs inside the transaction opened here. Any exception,
            ' including one from Commit, rolls it back and shows the message.
            Me.Cls.IniciarTrn()
            Try
                Me.Cls.PreservarLiquidacion()

                Me.Cls.gettrn.Commit()
                MessageBox.Show("Se han guardado los datos con éxito.", "Éxito")
                finished = True
            Catch ex As Exception
                Me.Cls.gettrn.Rollback()
                MessageBox.Show("Se produjo un error" & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK)
            End Try

            If finished Then
                Me.Limpiar()
            End If

        End If
    End Sub


    ''' <summary>
    ''' Unlike the payments menu, this one still opens with no row; only the modify item is
    ''' disabled.
    ''' </summary>
    Private Sub cmsGastosLiq_Opening(sender As Object, e As CancelEventArgs) Handles cmsGastosLiq.Opening
        If Me.dgvGastos.CurrentRow Is Nothing Then
            Me.btnModificarGastoLiq.Enabled = False
        Else
            Me.btnModificarGastoLiq.Enabled = True
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        If MessageBox.Show("¿Desea descartar los cambios?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Me.Limpiar()
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs)

        If MessageBox.Show("¿Está seguro de que desea salir?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Only taxes whose tipo is "CREDITO" are offered, with id as the value and v_nombre as the
    ''' text.
    ''' </summary>
    Private Sub AgregarImpuestoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim txtBoxPregunta As String = "Seleccione el impuesto"
        Dim txtBoxTitulo As String = "Impuesto"


        'Ingresar Gasto Extra


        Dim frm As New FrmIngresar(txtBoxPregunta, txtBoxTitulo, ClsEnumerados.Instancia.lst_impuesto.Where(Function(i) i.tipo = "CREDITO").ToList, "id", "v_nombre", "")
        If frm.ShowDialog = DialogResult.OK Then 'CARGAR EL NUEVO IMPUESTO FINAL A LA LISTA 
            ' The dialog's Tag is flagged with row state 'N' before being added, the same as in
            ' the accreditation handler.
            CType(frm.Tag, tarjeta_liquidacion_gastos_extra).EstadoFila = "N"c
            Me.Cls.TarjetaLiquidacion.lst_TarjetaLiquidacionGastosExtra.Add(frm.Tag)
            ' The grid's source is rebuilt through Cls.getGastosLiquidacion after each addition,
            ' both here and for accreditations.
            bgsGastos.DataSource = Cls.getGastosLiquidacion()
            bgsGastos.ResetBindings(False)
        End If
    End Sub

    Private Sub AgregarAcreditacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarAcreditacionesToolStripMenuItem.Click
        'Ingresar acreditacion

        Dim frm As New FrmTarjetaLiquidacionAcreditacion()
        If frm.ShowDialog = DialogResult.OK Then
            CType(frm.Tag, tarjeta_liquidacion_acreditacion).EstadoFila = "N"c
            Me.Cls.TarjetaLiquidacion.lst_TarjetaLiquidacionAcreditacion.Add(frm.Tag)
            bgsGastos.DataSource = Cls.getGastosLiquidacion()
            bgsGastos.ResetBindings(False)
        End If
    End Sub

    Private Sub FrmConciliacionTarjetas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' As in FrmCupones: Mono validates every box on Close, and an empty box would cancel it.
        e.Cancel = False
    End Sub

End Class
