' The form keeps the merchant numbers of one card. One grid lists the card's merchant records. A
' second grid lists the current branch's posnets, with a tick on those linked to the selected
' record. Selecting a row loads it into the edit fields. New, Modify and Delete mark the record
' with a row state of "N", "U" or "D", and Save writes it inside a transaction through cls.
' Ticking posnets adds, revives or marks links with the same state letters instead of deleting
' them at once, and rows tied to discontinued posnets are painted red after each binding.
Imports System.ComponentModel
Imports modEntities
Imports modEstilos
Imports modFunciones

Public Class FrmTarjetaComercio

    ''' <summary>
    ''' Holds the card, the selected merchant record and the posnet link being edited; every handler
    ''' works on these, so its TarjetaComercio must follow the grid's current row.
    ''' </summary>
    Private cls As New ClsTarjeta
    ''' <summary>
    ''' Sits between dgvComercios and the card's merchant list; its Position is -1 when no row is
    ''' selected, which Modify and Delete test.
    ''' </summary>
    Private bgsComercios As New BindingSource

    ''' <summary>
    ''' The card is stored before Load runs, because Load reads its name and merchant list.
    ''' </summary>
    Public Sub New(tarjeta As tarjeta)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        cls.Tarjeta = tarjeta

    End Sub

    Private Sub FrmTarjetaComercio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        Me.Text = "Números de Comercio de " & cls.Tarjeta.nombre

        With cbxBancoSucCta
            .DisplayMember = "v_Descripcion"
            .ValueMember = "id"
            ' The data source is assigned after DisplayMember and ValueMember, so the combo binds
            ' with those members from the start.
            .DataSource = cls.getCuentasBancariasEmpresa
        End With

        FuncUtiles.cbxAjustaAncho(cbxBancoSucCta)

        ' Columns come from the designer; turning off auto generation stops every bound property
        ' from adding its own column.
        dgvComercios.AutoGenerateColumns = False
        dgvPosnets.AutoGenerateColumns = False

        dgvComercios.DataSource = bgsComercios
        bgsComercios.DataSource = cls.Tarjeta.lst_TarjetaComercio

        lblPosnets.Text = "Posnets sucursal " & ClsVariablesSesion.Instancia.Sucursal.nombre & ":"

        ' Starts in browse mode, with the edit controls off and the grid and its buttons on.
        Habilitar(False)

        Pintar()
    End Sub

    ''' <summary>
    ''' A merchant row turns red, with error text, when any of its posnet links points to a
    ''' discontinued posnet. Otherwise the row gets the grid's default colours back, which a row
    ''' painted red earlier needs. Posnet rows follow the same rule on their own flag. An exception
    ''' stops the painting without a message.
    ''' </summary>
    Private Sub Pintar()
        Try
            For Each row As DataGridViewRow In dgvComercios.Rows
                If row.DataBoundItem IsNot Nothing Then
                    Dim elementos = CType(row.DataBoundItem, tarjeta_comercio).lst_TarjetacomercioPosnet
                    If elementos.Find(Function(x) x.Posnet.baja) IsNot Nothing Then
                        row.DefaultCellStyle.BackColor = Color.Red
                        row.DefaultCellStyle.SelectionBackColor = Color.Red
                        row.ErrorText = "Este numero de comercio tiene asignado un posnet que fue dado de baja"
                    Else
                        row.DefaultCellStyle.BackColor = dgvComercios.RowsDefaultCellStyle.BackColor
                        row.DefaultCellStyle.SelectionBackColor = dgvComercios.RowsDefaultCellStyle.SelectionBackColor
                        row.ErrorText = ""
                    End If
                End If
            Next

            For Each row As DataGridViewRow In dgvPosnets.Rows
                If row.DataBoundItem IsNot Nothing Then
                    If CType(row.DataBoundItem, posnet).baja Then
                        row.DefaultCellStyle.BackColor = Color.Red
                        row.DefaultCellStyle.SelectionBackColor = Color.Red
                    Else
                        row.DefaultCellStyle.BackColor = dgvComercios.RowsDefaultCellStyle.BackColor
                        row.DefaultCellStyle.SelectionBackColor = dgvComercios.RowsDefaultCellStyle.SelectionBackColor
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For each active branch posnet, the tick flag is set to whether the record has a link with
    ''' that posnet id. For example, links to posnets 3 and 7 tick those two and untick active
    ''' posnet 5. Discontinued posnets keep their flag.
    ''' </summary>
    Private Sub CargarComercio()
        With cls.TarjetaComercio
            txtNroComercio.Text = .nro_comercio
            cbxBancoSucCta.SelectedValue = .banco_sucursal_cuenta_id

            For Each p In ClsEnumerados.Instancia.lst_PosnetSucursal.FindAll(Function(x) x.baja = False)
                Dim a = .lst_TarjetacomercioPosnet.Find(Function(x) x.posnet_id = p.id)  'puede llegar a haber un id de una tarjeta comercio posnet que ya no esta activa, pero que debido a las condiciones del delete solo se modifica la fila a 'D'
                p.v_seleccionado = (a IsNot Nothing)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Clears the selected record, the fields and every tick, then rebinds the posnet grid.
    ''' </summary>
    Private Sub LimpiarComercio()
        cls.TarjetaComercio = Nothing
        txtNroComercio.Text = ""
        cbxBancoSucCta.SelectedValue = 0

        For Each p In ClsEnumerados.Instancia.lst_PosnetSucursal
            p.v_seleccionado = False
        Next

        ' Keeps a branch posnet when no merchant of the card links to it, or when the current
        ' record links to it with a posnet that is not discontinued. For example, posnet 4 linked
        ' by merchant A shows while A is selected but is hidden for merchant B.
        dgvPosnets.DataSource = ClsEnumerados.Instancia.lst_PosnetSucursal.Where(Function(p) cls.Tarjeta.lst_TarjetaComercio.Find(Function(tc) tc.lst_TarjetacomercioPosnet.Find(Function(y) y.posnet_id = p.id) IsNot Nothing) Is Nothing Or cls.TarjetaComercio.lst_TarjetacomercioPosnet.Find(Function(tcp) Not tcp.Posnet.baja And tcp.posnet_id = p.id) IsNot Nothing).ToList
    End Sub

    ''' <summary>
    ''' True means edit mode; the merchant grid is disabled so the selection, and with it
    ''' cls.TarjetaComercio, cannot change in the middle of an edit.
    ''' </summary>
    Private Sub Habilitar(valor As Boolean)
        gbxComercio.Enabled = valor
        btnGuardar.Enabled = valor
        btnCancelar.Enabled = valor

        dgvComercios.Enabled = Not valor
        btnNuevo.Enabled = Not valor
        btnModificar.Enabled = Not valor
        btnEliminar.Enabled = Not valor
    End Sub

    Private Sub dgvComercios_SelectionChanged(sender As Object, e As EventArgs) Handles dgvComercios.SelectionChanged
        If dgvComercios.CurrentRow IsNot Nothing Then
            cls.TarjetaComercio = dgvComercios.CurrentRow.DataBoundItem
            ' Same filter as LimpiarComercio, but every link of the current record counts, so
            ' discontinued linked posnets stay visible and are painted red. The ticks are set by
            ' CargarComercio after the rebinding.
            dgvPosnets.DataSource = ClsEnumerados.Instancia.lst_PosnetSucursal.Where(Function(p) cls.Tarjeta.lst_TarjetaComercio.Find(Function(tc) tc.lst_TarjetacomercioPosnet.Find(Function(y) y.posnet_id = p.id) IsNot Nothing) Is Nothing Or cls.TarjetaComercio.lst_TarjetacomercioPosnet.Find(Function(tcp) tcp.posnet_id = p.id) IsNot Nothing).ToList
            CargarComercio()
        Else
            cls.TarjetaComercio = Nothing
            LimpiarComercio()
        End If
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        cls.TarjetaComercio.EstadoFila = "N"
        LimpiarComercio()
        Habilitar(True)
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If bgsComercios.Position > -1 Then
            cls.TarjetaComercio.EstadoFila = "U"
            Habilitar(True)
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If bgsComercios.Position > -1 Then

            ' Deletion is refused while promotions still reference the merchant.
            Dim cantPromociones As Integer = cls.TarjetaComercio.lst_TarjetaPromocionComercio.Count
            If cantPromociones > 0 Then
                MessageBox.Show("No puede eliminarse el comerio porque existen " & cantPromociones.ToString & " promociones asociadas.")
                Return
            End If

            If MessageBox.Show("¿Confirma que desea eliminar el comercio " & cls.TarjetaComercio.nro_comercio & "?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' Delete is saved at once through the Save handler. The number and posnet
                ' validators test gbxComercio.Enabled, so in browse mode they do not block the
                ' save.
                cls.TarjetaComercio.EstadoFila = "D"
                btnGuardar_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub dgvPosnets_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPosnets.CellClick
        ' Clicks in the check column toggle the flag by hand; header clicks arrive with row index
        ' -1 and are ignored.
        If e.ColumnIndex = colPosnetCheck.Index AndAlso e.RowIndex >= 0 Then

            Dim pos As posnet = dgvPosnets.CurrentRow.DataBoundItem
            pos.v_seleccionado = Not pos.v_seleccionado

            If pos.v_seleccionado Then
                If Not pos.baja Then
                    cls.TarjetaComercioPosnet = cls.TarjetaComercio.lst_TarjetacomercioPosnet.Find(Function(x) x.posnet_id = pos.id)
                    ' A link already marked "D" is revived by clearing its state, so no second
                    ' link to the same posnet is added.
                    If cls.TarjetaComercioPosnet.EstadoFila = "D" Then
                        cls.TarjetaComercioPosnet.EstadoFila = Nothing
                    Else
                        cls.TarjetaComercioPosnet.posnet_id = pos.id
                        cls.TarjetaComercioPosnet.EstadoFila = "N"

                        cls.TarjetaComercio.lst_TarjetacomercioPosnet.Add(cls.TarjetaComercioPosnet)
                    End If
                Else
                    ' A discontinued posnet cannot be linked, so the toggle is undone.
                    pos.v_seleccionado = False
                    MessageBox.Show("No puede seleccionar un posnet que esta dado de baja", "Atencion", MessageBoxButtons.OK)
                End If
            Else
                cls.TarjetaComercioPosnet = cls.TarjetaComercio.lst_TarjetacomercioPosnet.Find(Function(x) x.posnet_id = pos.id)
                ' A link added in this edit ("N") was never stored, so it is simply removed; a
                ' stored link is marked "D" for the save to delete.
                If cls.TarjetaComercioPosnet.EstadoFila = "N" Then
                    cls.TarjetaComercio.lst_TarjetacomercioPosnet.Remove(cls.TarjetaComercioPosnet)
                Else
                    cls.TarjetaComercioPosnet.EstadoFila = "D"
                End If
            End If

        End If
    End Sub

    Private Sub txtNroComercio_Validating(sender As Object, e As CancelEventArgs) Handles txtNroComercio.Validating
        ' Checked only in edit mode: empty text or "0" is rejected, and e.Cancel makes
        ' ValidateChildren return False.
        If gbxComercio.Enabled And (txtNroComercio.TextLength = 0 Or txtNroComercio.Text = "0") Then
            Me.ErrorProvider1.SetError(txtNroComercio, "Indique el número de comercio")
            e.Cancel = True
        Else
            Me.ErrorProvider1.SetError(txtNroComercio, Nothing)
        End If
    End Sub

    Private Sub dgvPosnets_Validating(sender As Object, e As CancelEventArgs) Handles dgvPosnets.Validating
        ' Links marked "D" are not counted, so at least one live link is required.
        If gbxComercio.Enabled And cls.TarjetaComercio.lst_TarjetacomercioPosnet.FindAll(Function(x) x.EstadoFila <> "D").Count = 0 Then
            Me.ErrorProvider1.SetError(dgvPosnets, "Indique por lo menos un posnet")
            e.Cancel = True
        Else
            Me.ErrorProvider1.SetError(dgvPosnets, Nothing)
        End If
    End Sub

    Private Sub cbxBancoSucCta_Validating(sender As Object, e As CancelEventArgs) Handles cbxBancoSucCta.Validating
        ' 0 is the value LimpiarComercio sets when no account is chosen.
        If cbxBancoSucCta.SelectedValue = 0 And cbxBancoSucCta.Enabled Then
            Me.ErrorProvider1.SetError(cbxBancoSucCta, "Debe indicar la cuenta bancaria")
            e.Cancel = True
        Else
            Me.ErrorProvider1.SetError(cbxBancoSucCta, Nothing)
        End If
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Runs the three Validating handlers; any one that cancels stops the save.
        If Me.ValidateChildren Then

            With cls.TarjetaComercio
                .tarjeta_id = cls.Tarjeta.id
                .nro_comercio = txtNroComercio.Text
                .banco_sucursal_cuenta_id = cbxBancoSucCta.SelectedValue
                .BancoSucursalCuenta = Nothing
            End With

            Dim resultado As Boolean = False

            ' resultado becomes True only after the commit; any exception rolls back and shows the
            ' message instead.
            cls.IniciarTrn()
            Try
                cls.PersistirTarjetaComercio()
                cls.gettrn.Commit()
                resultado = True
            Catch ex As Exception
                cls.gettrn.Rollback()

                MessageBox.Show(My.Resources.Resources.ERROR_GUARDAR & vbCrLf & ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            If resultado Then
                MessageBox.Show("Los datos se han guardado con éxito.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' ResetBindings(False) refreshes the row values without rebuilding the columns.
                bgsComercios.DataSource = cls.Tarjeta.lst_TarjetaComercio
                bgsComercios.ResetBindings(False)

                ' Cancel is reused to return to browse mode and reload the selected row.
                btnCancelar_Click(Nothing, Nothing)
            End If

        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Posnet links ticked or unticked while editing are read again as they are stored.
        cls.TarjetaComercio.lst_TarjetacomercioPosnet = Nothing
        Habilitar(False)
        LimpiarComercio()
        ' Called directly because toggling Enabled does not raise SelectionChanged; this reloads
        ' the current row, or clears when there is none.
        dgvComercios_SelectionChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Rebinding creates rows with default styles, so painting has to run after every binding.
    ''' </summary>
    Private Sub dgvPosnets_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvPosnets.DataBindingComplete
        Pintar()
    End Sub

End Class
