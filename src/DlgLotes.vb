' Lists the branch's card batches for a date range and posnet in dgvLotes and shows the vouchers
' of the selected batch in dgvPagosTarj, where the user can close a batch, edit a voucher or load
' vouchers. BuscarLotes fills the batch grid. Its SelectionChanged handler then sets Cls.Lote and
' builds a sorted voucher list in clsTarj, and the voucher grid's SelectionChanged picks
' Cls.PagoTarjeta from that list by binding position. Every write runs in a transaction begun by
' Cls.IniciarTrn and committed or rolled back through Cls.gettrn, then the batches are reloaded.
' When the form is modal, a double-click returns the batch in Tag.
Imports System.ComponentModel
Imports modEntities
Imports modFunciones
Imports System.Drawing

Public Class DlgLotes
    ''' <summary>
    ''' Filter code passed to Cls.BuscarLotes; only "T" leaves the filter selector visible, and
    ''' cbxMostrar_SelectedIndexChanged overwrites it with the first character of the chosen item.
    ''' </summary>
    Private mostrar As String

    ''' <summary>
    ''' Binds the sorted voucher list to dgvPagosTarj; its Position is used as an index into
    ''' clsTarj.lstCuponesDisponibles, so the grid must keep the list's order.
    ''' </summary>
    Private bgsCupones As New BindingSource
    Private Cls As New ClsLote
    Private clsTarj As New ClsTarjeta

    Private esCierreCaja As Boolean = False
    Private bloqTotales As Boolean = False

    ''' <summary>
    ''' cierreCaja keeps the voucher panel expanded on load, and bloquearTotales hides the amount
    ''' columns.
    ''' </summary>
    Public Sub New(Optional ByVal mostrarLotes As String = "T", Optional ByVal posnet As modEntities.posnet = Nothing,
                   Optional ByVal cierreCaja As Boolean = False,
                   Optional ByVal bloquearTotales As Boolean = False)
        InitializeComponent()
        bloqTotales = bloquearTotales

        esCierreCaja = cierreCaja
        mostrar = mostrarLotes
        ' Any code other than "T" fixes the filter, so the selector and its label are hidden.
        If mostrar <> "T" Then
            cbxMostrar.Visible = False
            lblLotes.Visible = False
        End If
        ' Columns come from the designer; turning off auto generation stops the bound entity
        ' properties from adding extra columns.
        dgvLotes.AutoGenerateColumns = False
        dgvPagosTarj.AutoGenerateColumns = False
        Cls.Posnet = posnet

    End Sub

    ''' <summary>
    ''' Replaces the shared session instance before the controls are built; this path leaves
    ''' bloqTotales and esCierreCaja False.
    ''' </summary>
    Public Sub New(ByVal clsVarSession As ClsVariablesSesion, Optional ByVal mostrarLotes As String = "T", Optional ByVal posnet As modEntities.posnet = Nothing)
        ClsVariablesSesion.Instancia = clsVarSession
        InitializeComponent()

        mostrar = mostrarLotes
        If mostrar <> "T" Then
            cbxMostrar.Visible = False
            lblLotes.Visible = False
        End If
        dgvLotes.AutoGenerateColumns = False
        dgvPagosTarj.AutoGenerateColumns = False
        Cls.Posnet = posnet
    End Sub

    Private Sub DlgLotes_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call modEstilos.ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        Me.Text += ": " + ClsVariablesSesion.Instancia.Sucursal.nombre.ToUpper


        dtpDesdeBuscar.Value = Cls.FirstDay
        dtpHastaBuscar.Value = Cls.LastDay

        If Not bloqTotales Then
            Total.Visible = True
            Importe.Visible = True
            colNetodgvPagosTarj.Visible = True
        Else
            Total.Visible = False
            Importe.Visible = False
            colNetodgvPagosTarj.Visible = False
        End If

        With cbxPosnetBuscar.ComboBox
            .DisplayMember = "v_Nro_Descripcion"
            .ValueMember = "id"
            ' Starts with the branch's posnets that are not marked baja.
            .DataSource = ClsVariablesSesion.Instancia.Sucursal.lst_Posnet.FindAll(Function(x) Not x.baja)

            ' A posnet given to the constructor pins the combo: the source switches to the
            ' company-wide active list, that id is selected and the combo is disabled.
            If Cls.Posnet.id > 0 Then
                .DataSource = modEntities.ClsEnumerados.Instancia.lst_PosnetEmpresa.FindAll(Function(x) Not x.baja)
                .SelectedValue = Cls.Posnet.id
                .Enabled = False
            Else
                ' Otherwise the posnet saved in settings is selected only if it is still an active
                ' posnet of this branch; GoTo resto skips the fallback to the first item.
                If My.Settings.idPosnet > 0 Then
                    If ClsVariablesSesion.Instancia.Sucursal.lst_Posnet.Find(Function(x) Not x.baja And x.id = My.Settings.idPosnet) IsNot Nothing Then
                        .SelectedValue = My.Settings.idPosnet
                        GoTo resto
                    End If
                End If
                If ClsVariablesSesion.Instancia.Sucursal.lst_Posnet.FindAll(Function(x) Not x.baja).Count > 0 Then .SelectedIndex = 0
            End If
resto:
        End With

        ' Picks the item whose text starts with the filter code; if several match, the last one
        ' wins.
        For Each obj As Object In cbxMostrar.Items
            If obj.ToString.StartsWith(mostrar) Then
                cbxMostrar.SelectedItem = obj
            End If
        Next

        BuscarLotes()

        ' When opened for cash closing the second panel always stays expanded; otherwise it is
        ' collapsed whenever the form is modal.
        If esCierreCaja Then
            spcTodo.Panel2Collapsed = False
        Else
            spcTodo.Panel2Collapsed = Me.Modal
        End If
    End Sub

    Private Sub DlgLotes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Totals are computed only once the form is shown, from the voucher list built for the
        ' current batch.
        clsTarj.ActualizarTotalesGrilla(clsTarj.lstCuponesDisponibles, dgvPagosTarj)
        PintarGrilla()
    End Sub

    Private Sub BuscarLotes(sender As Object, e As EventArgs) Handles btnBuscar.Click
        BuscarLotes()
    End Sub

    Private Sub BuscarLotes(Optional forzarBusqueda As Boolean = False)
        ' The dates are widened to the start and the end of their days, and the combo's
        ' SelectedValue supplies the posnet id.
        dgvLotes.DataSource = Cls.BuscarLotes(FuncUtiles.FechaHoraDesdeInicio(dtpDesdeBuscar.Value),
                                              FuncUtiles.FechaHoraHastaFin(dtpHastaBuscar.Value),
                                              cbxPosnetBuscar.ComboBox.SelectedValue,
                                              mostrar,
                                              forzarBusqueda)
        ' Refreshes Cls.Lote and the voucher grid for whichever row is current after rebinding.
        dgvLotes_SelectionChanged(Nothing, Nothing)
        PintarGrilla()
    End Sub

    Private Sub cmsLote_Opening(sender As Object, e As CancelEventArgs) Handles cmsLote.Opening
        ' Printing is disabled here in every case.
        btnImprimirLote.Enabled = False
        If dgvLotes.CurrentRow IsNot Nothing Then
            btnCargarCupones.Enabled = True
            ' Only a batch whose v_Fecha_Cierre is empty can be closed.
            If DirectCast(dgvLotes.CurrentRow.DataBoundItem, modEntities.lote).v_Fecha_Cierre = "" Then
                btnCerrarLote.Enabled = True
            Else
                btnCerrarLote.Enabled = False
            End If
        Else
            btnCerrarLote.Enabled = False
            btnCargarCupones.Enabled = False
        End If
    End Sub

    Private Sub PintarGrilla()
        For Each dgvr As DataGridViewRow In dgvLotes.Rows
            With dgvr
                ' RGB yields an OLE color integer, which FromOle converts: dark grey rows with
                ' yellow text when selected.
                .DefaultCellStyle.BackColor = ColorTranslator.FromOle(RGB(68, 68, 68))
                .DefaultCellStyle.SelectionBackColor = ColorTranslator.FromOle(RGB(84, 84, 84))
                .DefaultCellStyle.ForeColor = Color.White
                .DefaultCellStyle.SelectionForeColor = ColorTranslator.FromOle(RGB(240, 204, 0))
            End With
        Next

        For Each dgvr As DataGridViewRow In dgvPagosTarj.Rows
            With dgvr
                .DefaultCellStyle.ForeColor = Color.White
            End With
        Next
    End Sub

    Private Sub btnCerrarLote_Click(sender As Object, e As EventArgs) Handles btnCerrarLote.Click
        ' Button2 makes No the default, so pressing Enter does not close the batch.
        If MessageBox.Show("¿Confirma el cierre del lote " + dgvLotes.CurrentRow.DataBoundItem.nro_lote.ToString + "?",
                           "Confirmación",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Warning,
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            ' The closing date and user are set on the bound batch object before the transaction
            ' starts. On failure the transaction is rolled back, the previous values are restored
            ' and the error is shown.
            Cls.Lote = dgvLotes.CurrentRow.DataBoundItem
            Dim fechaCierreAnt = Cls.Lote.fecha_cierre
            Dim usuarioAnt = Cls.Lote.Usuario
            Dim usuarioIdAnt = Cls.Lote.usuario_id
            Cls.Lote.fecha_cierre = ClsMain.FechaHora
            Cls.Lote.Usuario = ClsVariablesSesion.Instancia.Usuario
            Cls.Lote.usuario_id = ClsVariablesSesion.Instancia.Usuario.entidad_id
            Cls.IniciarTrn()
            Try
                Cls.CerrarLote()
                Cls.gettrn.Commit()
            Catch ex As Exception
                Cls.gettrn.Rollback()
                Cls.Lote.fecha_cierre = fechaCierreAnt
                Cls.Lote.Usuario = usuarioAnt
                Cls.Lote.usuario_id = usuarioIdAnt
                MessageBox.Show(ex.Message)
                ' Leaving here skips the success message and the reload, and the row keeps its
                ' restored values.
                Exit Sub
            End Try
            MessageBox.Show("Lote cerrado. Se actualizó la fecha de cobro de las tarjetas.")
            BuscarLotes()
        End If
    End Sub

    Private Sub dgvLotes_SelectionChanged(sender As Object, e As EventArgs) Handles dgvLotes.SelectionChanged
        ' Mono raises SelectionChanged while the closing form disposes its grids.
        If Disposing Then Exit Sub
        If dgvLotes.CurrentRow IsNot Nothing Then
            Cls.Lote = dgvLotes.CurrentRow.DataBoundItem
            ' Vouchers are sorted by date (as CuponesSource sorts the grid), card name and voucher
            ' number. dgvPagosTarj_SelectionChanged indexes into this same sorted list.
            clsTarj.lstCuponesDisponibles = CType(dgvLotes.CurrentRow.DataBoundItem, modEntities.lote).lst_PagosTarjeta.OrderBy(Function(pt) pt.fecha).ThenBy(Function(pt) pt.v_TarjetaNombre).ThenBy(Function(pt) pt.cupon).ToList
            bgsCupones.DataSource = clsTarj.CuponesSource(clsTarj.lstCuponesDisponibles, dgvPagosTarj)
            dgvPagosTarj.DataSource = bgsCupones
        Else
            ' With no current row, both the batch and the voucher grid are cleared.
            Cls.Lote = Nothing
            dgvPagosTarj.DataSource = Nothing
        End If
    End Sub

    Private Sub cbxMostrar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxMostrar.SelectedIndexChanged
        ' Only the first character is kept, e.g. an item beginning with "T" gives "T"; it takes
        ' effect at the next search.
        mostrar = cbxMostrar.Text.Substring(0, 1)
    End Sub

    Private Sub ModificarCuponToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarCuponToolStripMenuItem.Click
        ' Requires a current voucher row and the MODIFICAR_CUPON permission.
        If dgvPagosTarj.CurrentRow IsNot Nothing AndAlso
                modPermisos.ClsPermisos.EstaAutorizadoPara(ClsVariablesSesion.Instancia.Usuario, "MODIFICAR_CUPON", True, "", "Creado dinamicamente, agregar descripcion") Then

            With Cls.PagoTarjeta
                ' Opens the payment of the selected voucher; the edited payment comes back in
                ' pform.Tag.
                Dim pform = New FrmPago(ClsVariablesSesion.Instancia, .Pago, False, 0, Nothing, False, True, Nothing, True, Nothing, False, Nothing)
                If pform.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' IndexOf searches the batch's own list, not the sorted copy the selection
                    ' came from.
                    Dim ind As Integer = Cls.Lote.lst_PagosTarjeta.IndexOf(Cls.PagoTarjeta)
                    ' Carries the original account id and log description over from the old
                    ' voucher to its replacement.
                    CType(pform.Tag, modEntities.pago).PagoTarjeta.v_cuentaIdOriginal = Cls.PagoTarjeta.v_cuentaIdOriginal
                    CType(pform.Tag, modEntities.pago).PagoTarjeta.v_descripcionLog = Cls.PagoTarjeta.v_descripcionLog
                    Cls.Lote.lst_PagosTarjeta(ind) = CType(pform.Tag, modEntities.pago).PagoTarjeta
                    Cls.Lote.lst_PagosTarjeta(ind).Pago = CType(pform.Tag, modEntities.pago)
                    ' "U" flags the replaced voucher so that PersistirControl saves it as an
                    ' update.
                    Cls.Lote.lst_PagosTarjeta(ind).EstadoFila = "U"

                    Dim err As Boolean = False
                    Cls.IniciarTrn()
                    Try
                        Cls.PersistirControl()
                        Cls.gettrn.Commit()
                        ' err ends True only after a successful commit, so the message and the
                        ' forced reload happen only then.
                        err = True
                    Catch ex As Exception
                        Cls.gettrn.Rollback()
                        MessageBox.Show("Ha ocurrido un error." + vbCrLf + ex.Message)
                    End Try
                    If err Then
                        MessageBox.Show("El cupón se ha modificado correctamente.", "Éxito")
                        BuscarLotes(True)
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub dgvPagosTarj_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPagosTarj.SelectionChanged
        ' The position must lie inside the list; for example, Position 3 with 3 vouchers clears
        ' Cls.PagoTarjeta.
        If bgsCupones.Position > -1 And
                clsTarj.lstCuponesDisponibles.Count > 0 And
                bgsCupones.Position < clsTarj.lstCuponesDisponibles.Count Then

            Cls.PagoTarjeta = clsTarj.lstCuponesDisponibles(bgsCupones.Position)
        Else
            Cls.PagoTarjeta = Nothing
        End If
    End Sub

    Private Sub cmtCupon_Opening(sender As Object, e As CancelEventArgs) Handles cmtCupon.Opening
        ' The voucher menu opens only for a selected voucher whose id is not 0.
        If (dgvPagosTarj.CurrentRow Is Nothing) OrElse
                (Cls.PagoTarjeta Is Nothing) OrElse
                (Cls.PagoTarjeta.id = 0) Then

            e.Cancel = True
        End If
    End Sub

    Private Sub btnNuevoLote_Click(sender As Object, e As EventArgs) Handles btnNuevoLote.Click, btnCargarCupones.Click
        ' Handles both buttons: a new batch opens FrmCupones empty, while loading vouchers passes
        ' the current batch; both then force a reload.
        If sender Is btnNuevoLote Then Call New FrmCupones().ShowDialog() Else Call New FrmCupones(Cls.Lote).ShowDialog()
        BuscarLotes(True)
    End Sub

    Private Sub dgvLotes_DoubleClick(sender As Object, e As EventArgs) Handles dgvLotes.DoubleClick
        ' The chosen batch is returned only when the form was opened modally.
        If Me.Modal AndAlso dgvLotes.CurrentRow IsNot Nothing Then
            Me.Tag = dgvLotes.CurrentRow.DataBoundItem
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
