' A Windows Forms dialog for checking the card coupons of payment batches, one by one, against the
' batches listed for a date range. Batches are loaded through the ClsLote instance, filtered by
' the two checkboxes and bound to the batch grid. Selecting a batch builds the list of coupons
' present in the branch; the coupon grid, its colours and the coupon search all index into that
' list. Editing runs in a mode that Iniciar opens and that Guardar or Cancelar closes. Guardar
' saves the batch inside a transaction. Three search boxes move the selection among matching rows
' with Enter.
Imports modEstilos.ClsEstilo
Imports modEntities.ClsVariablesSesion
Imports modEntities
Imports modEntities.ClsMain
Imports modCuentas
Public Class DlgControlCupon

    ''' <summary>
    ''' Holds the batch list, the selected batch, the selected coupon and the save transaction that
    ''' every handler here works through.
    ''' </summary>
    Private Cls As New ClsLote
    Private clsTarj As New ClsTarjeta
    Private bgsCupones As New BindingSource

    ''' <summary>
    ''' lista de filas que resultaron de la búsqueda realizada por textbox.
    ''' Para facilitar la navegación en el data grid con el enter
    ''' </summary>
    Private lstFilasCupones As New List(Of DataGridViewRow)
    ''' <summary>
    ''' Batch rows that match the batch-number search and have not yet been visited with Enter.
    ''' </summary>
    Private lstFilasL As New List(Of DataGridViewRow)
    ''' <summary>
    ''' Batch rows that hold a coupon matching the cross-batch coupon search and have not yet been
    ''' visited with Enter.
    ''' </summary>
    Private lstFilasC As New List(Of DataGridViewRow)

    Public Sub New()
        InitializeComponent()
        ' Turning off column generation keeps only the columns set up in the designer.
        dgvLotes.AutoGenerateColumns = False
        dgvPagosTarj.AutoGenerateColumns = False
    End Sub

    Public Sub New(ByVal clsVarSession As modEntities.ClsVariablesSesion)
        ' The session is stored before the form is built, because Load reads the branch and the
        ' style from Instancia.
        Instancia = clsVarSession
        InitializeComponent()
        dgvLotes.AutoGenerateColumns = False
        dgvPagosTarj.AutoGenerateColumns = False
    End Sub

    ''' <summary>
    ''' Order matters here: style and title come first, then the default date range from Cls, then
    ''' the search, the totals, and last the read-only view mode.
    ''' </summary>
    Private Sub DlgControlCupon_Load(sender As Object, e As EventArgs) Handles Me.Load
        AplicarEstilo(Me, Instancia)
        Me.Text = "Administrar Lotes: " & Instancia.Sucursal.nombre.ToUpper
        dtpDesdeBuscar.Value = Cls.get_FirstDay()
        dtpHastaBuscar.Value = Cls.get_LastDay()
        BuscarLotes(Nothing, Nothing)
        clsTarj.ActualizarTotalesGrilla(clsTarj.lstCuponesDisponibles, dgvPagosTarj)
        CerrarTodo()
    End Sub

    ''' <summary>
    ''' Puts the dialog in view mode: coupons can't be edited and batches can be selected.
    ''' btnIniciar_Click is the only way out of this mode.
    ''' </summary>
    Private Sub CerrarTodo()
        dgvPagosTarj.ReadOnly = True
        cmtCupon.Enabled = False
        dgvLotes.Enabled = True
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
        btnIniciar.Enabled = True
    End Sub

    Private Sub BuscarLotes(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' The parameter defaults to "0". Only the value "1" limits the search to the session's
        ' branch; any other value searches every branch.
        If parametro.GetValor("CONTROL DE CUPONES POR SUCURSAL", "0", "Indica se el control de cupones se realiza en cada sucursal o en administracion se controla todo", ClsEnumerados.Acceso.Administrador) = "1" Then
            Me.Cls.BuscarLotes(Me.dtpDesdeBuscar.Value, Me.dtpHastaBuscar.Value, Instancia.Sucursal)
        Else
            Me.Cls.BuscarLotes(Me.dtpDesdeBuscar.Value, Me.dtpHastaBuscar.Value)
        End If

        ' Applies the checkbox filter again so the grid shows the batches that were just loaded.
        chk_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chkLiquidados.CheckedChanged, chkControlados.CheckedChanged
        ' A batch is shown when (Liquidados is checked or it has an unreconciled coupon) and
        ' (Controlados is checked or it has a coupon whose controlado holds the 1900-01-01 value).
        ' With both boxes unchecked, a batch needs one of each kind of coupon, though they need
        ' not be the same coupon.
        Me.dgvLotes.DataSource = Me.Cls.lstLote.Where(Function(l)
                                                          Return (Me.chkLiquidados.Checked Or l.lst_PagosTarjeta.Exists(Function(x) Not x.conciliado)) And
                                                                    (Me.chkControlados.Checked Or l.lst_PagosTarjeta.Exists(Function(x) x.controlado = "1900-01-01 00:00:00"))
                                                      End Function).ToList
    End Sub

    ''' <summary>
    ''' Runs after every coupon rebind. Batch rows get a dark grey background and all text turns
    ''' white, while Pintar sets the coupon backgrounds.
    ''' </summary>
    Private Sub PintarGrilla()
        For Each r As DataGridViewRow In Me.dgvLotes.Rows
            r.DefaultCellStyle.BackColor = ColorTranslator.FromOle(RGB(68, 68, 68))
            r.DefaultCellStyle.SelectionBackColor = ColorTranslator.FromOle(RGB(84, 84, 84))
            r.DefaultCellStyle.ForeColor = Color.White
        Next
        For Each cupon As DataGridViewRow In Me.dgvPagosTarj.Rows
            cupon.DefaultCellStyle.ForeColor = Color.White
        Next
    End Sub

    Private Sub Pintar()
        For Each c As DataGridViewRow In Me.dgvPagosTarj.Rows
            ' Grid rows past the end of the list are left without colour.
            If c.Index < Me.clsTarj.lstCuponesDisponibles.Count Then
                If Me.clsTarj.lstCuponesDisponibles(c.Index).v_controlado Then
                    c.DefaultCellStyle.BackColor = Color.Green
                    c.DefaultCellStyle.SelectionBackColor = Color.DarkGreen
                Else
                    c.DefaultCellStyle.BackColor = Color.Firebrick
                    c.DefaultCellStyle.SelectionBackColor = Color.DarkRed
                End If
            End If
        Next
    End Sub

    Private Sub dgvLotes_SelectionChanged(sender As Object, e As EventArgs) Handles dgvLotes.SelectionChanged
        If Me.dgvLotes.CurrentRow IsNot Nothing Then
            Me.Cls.Lote = Me.dgvLotes.CurrentRow.DataBoundItem
            ' Only coupons with v_EnSucursal are shown, ordered by date (as CuponesSource sorts the
            ' grid), card name and coupon number. Colouring and coupon search both index into this same list.
            Me.clsTarj.lstCuponesDisponibles = Me.Cls.Lote.lst_PagosTarjeta.Where(Function(pt) pt.v_EnSucursal).OrderBy(Function(pt) pt.fecha).ThenBy(Function(pt) pt.v_TarjetaNombre).ThenBy(Function(pt) pt.cupon).ToList

            Me.bgsCupones.DataSource = Me.clsTarj.CuponesSource(Me.clsTarj.lstCuponesDisponibles, dgvPagosTarj)
            Me.dgvPagosTarj.DataSource = bgsCupones
            Me.Pintar()
        Else
            Me.dgvPagosTarj.DataSource = Nothing
        End If

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        CerrarTodo()
        ' The coupon list of the current batch is cleared after the controls are reset. The
        ' selection handler then rebinds the coupon grid.
        Me.Cls.Lote.lst_PagosTarjeta = Nothing
        dgvLotes_SelectionChanged(sender, e)
    End Sub

    Private Sub btnIniciar_Click(sender As Object, e As EventArgs) Handles btnIniciar.Click
        ' A batch that is already fully checked enters edit mode only after the user confirms. The
        ' batch grid is disabled so the selection can't change while coupons are being edited.
        If Not Me.Cls.Lote.isControlado OrElse MessageBox.Show("El lote ya esta controlado en forma completa. ¿Desea modificarlo?", "Lote Controlado", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Me.dgvLotes.Enabled = False
            Me.cmtCupon.Enabled = True
            Me.btnIniciar.Enabled = False
            Me.btnGuardar.Enabled = True
            Me.btnCancelar.Enabled = True
            Me.dgvPagosTarj.ReadOnly = False
            Me.Pintar()
        End If
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If MessageBox.Show("¿Desea guardar los cambios?", "Atencion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Saving runs in one transaction. On success the screen returns to read-only and
            ' batches are searched again. On any exception while saving the transaction is rolled
            ' back and edit mode stays open, so the changes can be retried.
            Me.Cls.IniciarTrn()
            Try
                Me.Cls.PersistirControl()
                Me.Cls.gettrn.Commit()
            Catch ex As Exception
                Me.Cls.gettrn.Rollback()
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            CerrarTodo()
            BuscarLotes(Nothing, Nothing)
        End If
    End Sub

    Private Sub dgvPagosTarj_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPagosTarj.CellClick
        ' A click toggles a coupon only in edit mode, only on the controlado column and only on a
        ' data row (RowIndex -1 is the header). It acts on the coupon that
        ' dgvPagosTarj_SelectionChanged stored.
        If Me.dgvPagosTarj.CurrentRow IsNot Nothing AndAlso Me.cmtCupon.Enabled AndAlso e.ColumnIndex = Me.controladoDataGridView.Index AndAlso e.RowIndex >= 0 Then
            With Me.Cls.PagoTarjeta
                ' Reconciled coupons can't be toggled. Unchecking writes back the same 1900-01-01
                ' value that the batch filter treats as not checked.
                If Not .conciliado Then
                    If .v_controlado Then
                        .controlado = "1900-01-01 00:00:00"
                    Else
                        .controlado = FechaHora
                    End If
                End If
            End With
            Pintar()
        End If
    End Sub

    Private Sub ModificarCuponToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarCuponToolStripMenuItem.Click
        If Me.dgvPagosTarj.CurrentRow IsNot Nothing Then
            With Me.Cls.PagoTarjeta
                ' Opens the payment editor for the selected coupon. On OK, the edited payment
                ' comes back in the form's Tag.
                Dim editarPago As New FrmPago(Instancia, .Pago, False, 0D, Nothing, False, True, Date.MinValue, True, Nothing, False, Nothing)
                If editarPago.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The account id and log text of the old coupon are copied onto the new one
                    ' before it replaces the old entry. The replacement keeps the same list
                    ' position and is marked "U" for update.
                    DirectCast(editarPago.Tag, pago).PagoTarjeta.v_cuentaIdOriginal = Me.Cls.PagoTarjeta.v_cuentaIdOriginal
                    DirectCast(editarPago.Tag, pago).PagoTarjeta.v_descripcionLog = Me.Cls.PagoTarjeta.v_descripcionLog
                    Dim index As Integer = Me.Cls.Lote.lst_PagosTarjeta.IndexOf(Me.Cls.PagoTarjeta)
                    Me.Cls.Lote.lst_PagosTarjeta(index) = DirectCast(editarPago.Tag, pago).PagoTarjeta
                    Me.Cls.Lote.lst_PagosTarjeta(index).Pago = editarPago.Tag
                    Me.Cls.Lote.lst_PagosTarjeta(index).EstadoFila = "U"
                End If
                ' The coupon grid is rebuilt whether the dialog was accepted or not.
                dgvLotes_SelectionChanged(Nothing, Nothing)
            End With
        End If
    End Sub

    Private Sub dgvPagosTarj_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvPagosTarj.DataBindingComplete
        PintarGrilla()
        ' When the grid has rows, one is taken off the count. For example, 6 rows give "5
        ' Cupones".
        Me.gbxPagosTarjeta.Text = IIf(Me.dgvPagosTarj.RowCount > 0, Me.dgvPagosTarj.RowCount - 1, Me.dgvPagosTarj.RowCount).ToString & " Cupones"
    End Sub

    Private Sub dgvLotes_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvLotes.DataBindingComplete
        Me.gbxLote.Text = Me.dgvLotes.RowCount.ToString & " Lotes"
    End Sub

    Private Sub dgvPagosTarj_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPagosTarj.SelectionChanged
        If Me.dgvPagosTarj.CurrentRow IsNot Nothing Then
            Dim id As Integer = 0
            ' If several rows are selected, the last one with a non-null id wins. With no id
            ' found, id stays 0 and Find yields Nothing unless some coupon has id 0.
            For Each r As DataGridViewRow In dgvPagosTarj.SelectedRows
                If Not IsDBNull(r.Cells(Me.colId.Name).Value) Then id = CInt(r.Cells(Me.colId.Name).Value)
            Next
            ' The lookup searches every coupon of the batch, not just the ones the grid shows.
            Me.Cls.PagoTarjeta = Me.Cls.Lote.lst_PagosTarjeta.Find(Function(x) x.id = id)
        Else
            Me.Cls.PagoTarjeta = Nothing
        End If
    End Sub

    Private Sub txtBuscarCupon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscarCupon.KeyPress
        ' Enter drops the current row from the matches and jumps to the next one. Once all are
        ' used up, the search runs again and starts over. With matches in rows 2, 5 and 9,
        ' repeated Enter visits 5, then 9, then 2 again.
        If e.KeyChar = Chr(13) And lstFilasCupones.Count > 0 Then
            If txtBuscarCupon.Text.Trim <> "" AndAlso lstFilasCupones.Count > 0 Then
                lstFilasCupones.Remove(dgvPagosTarj.CurrentRow)
                If lstFilasCupones.Count > 0 Then
                    dgvPagosTarj.CurrentCell = lstFilasCupones.First.Cells(0)
                Else
                    txtBuscarCupon_TextChanged(Nothing, Nothing)
                End If
            End If
            txtBuscarCupon.Select()
        End If
    End Sub

    Private Sub txtBuscarCupon_TextChanged(sender As Object, e As EventArgs) Handles txtBuscarCupon.TextChanged
        If txtBuscarCupon.Text.Trim <> "" Then
            ' The match is a plain substring test on the coupon number, read from the list entry
            ' at the row's index. Empty text leaves the earlier matches in place.
            Dim filasCupones = From r As DataGridViewRow In dgvPagosTarj.Rows
                        Where r.Index < clsTarj.lstCuponesDisponibles.Count AndAlso clsTarj.lstCuponesDisponibles(r.Index).cupon.ToString.Contains(txtBuscarCupon.Text.ToLower)
            If filasCupones.Count > 0 Then
                lstFilasCupones = filasCupones.ToList
                dgvPagosTarj.CurrentCell = lstFilasCupones.First.Cells(0)
            Else
                lstFilasCupones = New List(Of DataGridViewRow)
            End If
        End If
    End Sub

    Private Sub txtBusLote_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusLote.KeyPress
        ' Works like coupon navigation, but it also calls the batch selection handler so the
        ' coupon grid follows the batch that was jumped to.
        If e.KeyChar = Chr(13) And lstFilasL.Count > 0 Then
            If txtBusLote.Text.Trim <> "" AndAlso lstFilasL.Count > 0 Then
                lstFilasL.Remove(dgvLotes.CurrentRow)
                If lstFilasL.Count > 0 Then
                    dgvLotes.CurrentCell = lstFilasL.First.Cells(0)
                    dgvLotes_SelectionChanged(Nothing, Nothing)
                Else
                    txtBusLote_TextChanged(Nothing, Nothing)
                End If
            End If
            txtBusLote.Select()
        End If
    End Sub

    Private Sub txtBusLote_TextChanged(sender As Object, e As EventArgs) Handles txtBusLote.TextChanged
        If txtBusLote.Text.Trim <> "" Then
            Dim filasL = From r As DataGridViewRow In dgvLotes.Rows
                            Where CType(r.DataBoundItem, lote).nro_lote.ToString Like txtBusLote.Text.ToLower.Replace("[", "[[]")
            If filasL.Count > 0 Then
                lstFilasL = filasL.ToList
                dgvLotes.CurrentCell = lstFilasL.First.Cells(0)
                dgvLotes_SelectionChanged(Nothing, Nothing)
            Else
                lstFilasL = New List(Of DataGridViewRow)
            End If
        End If
    End Sub

    Private Sub txtBusCupon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusCupon.KeyPress
        ' Cycles through the matching batches. In each one it runs the coupon search again so the
        ' matching coupon is selected.
        If e.KeyChar = Chr(13) And lstFilasC.Count > 0 Then
            If txtBusCupon.Text.Trim <> "" AndAlso lstFilasC.Count > 0 Then
                lstFilasC.Remove(dgvLotes.CurrentRow)
                If lstFilasC.Count > 0 Then
                    dgvLotes.CurrentCell = lstFilasC.First.Cells(0)
                    dgvLotes_SelectionChanged(Nothing, Nothing)
                    txtBuscarCupon_TextChanged(Nothing, Nothing)
                Else
                    txtBusCupon_TextChanged(Nothing, Nothing)
                End If
            End If
            txtBusCupon.Select()
        End If
    End Sub

    Private Sub txtBusCupon_TextChanged(sender As Object, e As EventArgs) Handles txtBusCupon.TextChanged
        If txtBusCupon.Text.Trim <> "" Then
            ' A batch matches when any of its coupons matches the pattern, including coupons
            ' hidden from the grid because they are not in the branch.
            Dim filasC = From r As DataGridViewRow In dgvLotes.Rows
                            Where CType(r.DataBoundItem, lote).lst_PagosTarjeta.Exists(Function(x) x.cupon.ToString Like txtBusCupon.Text.ToLower.Replace("[", "[[]"))
            If filasC.Count > 0 Then
                lstFilasC = filasC.ToList
                dgvLotes.CurrentCell = lstFilasC.First.Cells(0)
                dgvLotes_SelectionChanged(Nothing, Nothing)
                ' Copying the text into the coupon box selects the coupon inside the batch. The
                ' explicit call still runs that search when the text was already the same and no
                ' change event fires.
                txtBuscarCupon.Text = txtBusCupon.Text
                txtBuscarCupon_TextChanged(Nothing, Nothing)
            Else
                lstFilasC = New List(Of DataGridViewRow)
            End If
        End If
    End Sub
End Class
