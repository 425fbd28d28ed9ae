' Edits one pago in a dialog. The user sets an importe and a forma de pago. When the forma de pago
' text contains "tarjeta", the user also picks a tarjeta, banco, plan, cuotas, posnet, lote and
' cupón. The combos cascade through their SelectedValueChanged handlers: tarjeta fills the bancos,
' banco fills the plans for the posnet's localidad, plan sets the cuotas, and posnet reloads the
' open lotes. Cls holds the state these handlers share. On Aceptar the validated controls are
' written into Cls.Pago, which is returned through Tag with DialogResult.OK.
Imports MySql.Data.MySqlClient
Imports modEntities
Imports modEstilos
Imports modFunciones.FuncUtiles
Public Class FrmPagoTarjeta

    ''' <summary>
    ''' Holds the pago being edited plus the chosen Posnet, Lote and list of lotes. Every handler
    ''' reads and updates it, so it is the form's shared state.
    ''' </summary>
    Private Cls As New ClsPago
    ''' <summary>
    ''' When True, the posnet, lote and cupón controls are hidden and the cupón duplicate check is
    ''' skipped. The saved tarjeta pago then gets no lote or cupón.
    ''' </summary>
    Private PreFactura As Boolean
    ''' <summary>
    ''' Card payments taken from the other pagos passed in. They let a lote be reused for the same
    ''' posnet and a cupón repeated among them be rejected.
    ''' </summary>
    Private lst_pagosTarj As New List(Of pago_tarjeta)
    Private BSCheque As BindingSource
    Private BSPagoTarjeta As BindingSource

    ''' <summary>
    ''' Set by the soloModificarCupon option. Importe and forma de pago are locked, posnets come
    ''' from the whole empresa, and the lote is picked through btnBuscarLote instead of cbxLote.
    ''' </summary>
    Private modifCupon As Boolean = False
    Private soloLotesAbiertos As Boolean = False

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates the dialog for a new pago, so Cls keeps its own fresh ClsPago. An omitted Importe
    ''' arrives as 0 and a negative one is shown as 0. The session instance is set before
    ''' InitializeComponent so the designer code already sees it.
    ''' </summary>
    Public Sub New(ClsVarSession As ClsVariablesSesion, PreFc As Boolean, Optional Importe As Decimal = Nothing, Optional lst_Pago As List(Of pago) = Nothing)

        ' Llamada necesaria para el diseñador.
        ClsVariablesSesion.Instancia = ClsVarSession
        InitializeComponent()
        PreFactura = PreFc
        If Importe < 0 Then
            txtImporte.Text = 0
        Else
            txtImporte.Text = Importe
        End If

        If lst_Pago IsNot Nothing Then
            For Each P In lst_Pago
                If P.PagoTarjeta IsNot Nothing Then
                    lst_pagosTarj.Add(P.PagoTarjeta)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Opens the dialog on an existing pago P, which becomes Cls.Pago so that Aceptar writes into
    ''' it. Unlike the other constructor, a negative importe is shown as given; Load overwrites
    ''' txtImporte with P.importe when that is not zero.
    ''' </summary>
    Public Sub New(ClsVarSession As ClsVariablesSesion, ByRef P As pago,
                   Optional PreFc As Boolean = False, Optional Importe As Decimal = Nothing, Optional lst_Pago As List(Of pago) = Nothing,
                   Optional soloLectura As Boolean = False, Optional soloModificarCupon As Boolean = False, Optional soloLotesAbiertos As Boolean = False)

        ' Llamada necesaria para el diseñador.
        ClsVariablesSesion.Instancia = ClsVarSession
        InitializeComponent()
        PreFactura = PreFc
        Cls.Pago = P
        txtImporte.Text = Importe

        If lst_Pago IsNot Nothing Then

            For Each Pag In lst_Pago
                If Pag.PagoTarjeta IsNot Nothing Then
                    lst_pagosTarj.Add(Pag.PagoTarjeta)
                End If
            Next

        End If

        ' Read-only mode: with both group boxes and Aceptar disabled, the pago can be viewed but
        ' never saved.
        If soloLectura Then
            GBPago.Enabled = False
            GBTarjeta.Enabled = False
            btnAceptar.Enabled = False
        End If

        If soloModificarCupon Then
            modifCupon = True
            txtImporte.Enabled = False
            cbxFormaPago.Enabled = False
        End If

        ' Me is required here because the parameter has the same name as the field.
        Me.soloLotesAbiertos = soloLotesAbiertos

    End Sub
    ''' <summary>
    ''' Fills the combos in dependency order: formas de pago, tarjetas, posnets, lotes. It compacts
    ''' the layout when there is at most one posnet, then selects the values of an existing pago.
    ''' Each selection fires the cascading handlers below.
    ''' </summary>
    Private Sub FrmPagoTarjeta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        With cbxFormaPago
            .DisplayMember = "nombre"
            .ValueMember = "id"
            ' Only formas de pago whose aplicable text contains "cliente" are offered, sorted by
            ' orden.
            .DataSource = (From f In ClsEnumerados.Instancia.Formas_Pago Where f.aplicable.ToLower.Contains("cliente") Order By f.orden).ToList
        End With

        With cbxTarjeta
            .DisplayMember = "nombre"
            .ValueMember = "id"
            ' A tarjeta is offered only when it is active, its lst_Tarjeta is empty, and some
            ' tarjeta_comercio for it has a posnet not dado de baja in the session's empresa.
            ' Grouping by id keeps one entry per tarjeta even when several comercios match.
            .DataSource = (From t In ClsEnumerados.Instancia.lst_tarjeta
                           Join tc In ClsEnumerados.Instancia.lst_tarjeta_comercio
                           On t.id Equals tc.tarjeta_id
                           Select t, tc
                           Where tc.lst_TarjetacomercioPosnet.Find(Function(x) x.Posnet.baja = False And x.Posnet.Sucursal.Empresa.id = ClsVariablesSesion.Instancia.Empresa.id) IsNot Nothing And t.activo = True And t.lst_Tarjeta.Count = 0
                           Group By t.id Into Group
                           Select Group.First.t).ToList
        End With

        With cbxPosnet
            .DisplayMember = "v_Nro_Descripcion"
            .ValueMember = "id"
            ' In cupón-only mode the posnets of the whole empresa are listed, otherwise only those
            ' of the sucursal; both lists exclude baja.
            If modifCupon Then
                .DataSource = ClsEnumerados.Instancia.lst_PosnetEmpresa.FindAll(Function(x) x.baja = False)
            Else
                .DataSource = ClsEnumerados.Instancia.lst_PosnetSucursal.FindAll(Function(x) x.baja = False)
            End If

            ' The posnet of the pago's own lote takes priority over the posnet stored in the
            ' application settings.
            If Cls.Pago.PagoTarjeta.Lote_.posnet_id > 0 Then
                .SelectedValue = Cls.Pago.PagoTarjeta.Lote_.posnet_id
            ElseIf My.Settings.idPosnet > 0 Then
                .SelectedValue = My.Settings.idPosnet
            End If

            If Cls.Posnet.id > 0 Then Cls.lstLotes = Cls.Posnet.LotesAbierto          'carga todos los lotes abiertos para ese posnet
        End With
        With cbxLote
            .DisplayMember = "nro_lote"
            .ValueMember = "id"
            .DataSource = Cls.lstLotes
        End With

        If cbxPosnet.Items.Count <= 1 Then                                          'si solo hay un posnet, no se muestra el combo Posnet
            cbxPosnet.Visible = False
            lblPosnet.Visible = False
            ' Every control below the posnet row moves up 29 pixels and the form shrinks by the
            ' same amount, closing the gap left by the hidden combo.
            lblLote.Top -= 29
            btnBuscarLote.Top -= 29
            cbxLote.Top -= 29
            lblLoteNro.Top -= 29
            btoNuevoLote.Top -= 29
            lblCupon.Top -= 29
            txtCupon.Top -= 29
            Height -= 29
        End If

        '--------CARGAR DATOS-------------

        If Cls.Pago.importe <> 0 Then

            ' Setting forma de pago, tarjeta, banco and plan in this order lets each
            ' SelectedValueChanged handler fill the next combo before its value is assigned.
            With Cls.Pago
                txtImporte.Text = .importe
                cbxFormaPago.SelectedValue = .forma_pago_id
                If cbxFormaPago.Text.ToLower.Contains("tarjeta") Then

                    Cls.Lote = .PagoTarjeta.Lote_
                    ' SelectedItem only matches an item equal to the stored object, so the tarjeta
                    ' id is also applied through SelectedValue.
                    cbxTarjeta.SelectedItem = .PagoTarjeta.Tarjeta_Cobro.Tarjeta
                    cbxTarjeta.SelectedValue = .PagoTarjeta.Tarjeta_Cobro.Tarjeta.id
                    cbxBanco.SelectedValue = .PagoTarjeta.tarjeta_banco_id
                    cbxPlan.SelectedValue = .PagoTarjeta.tarjeta_cobro_id
                    ' The cuotas must be set after the plan, because cbxPlan's handler overwrites
                    ' NUDCuotas with the plan's cuota.
                    NUDCuotas.Value = .PagoTarjeta.cuotas
                    txtCupon.Text = .PagoTarjeta.cupon


                    ' In cupón-only mode the lote number is shown in a label beside the search
                    ' button instead of the combo, which only lists open lotes.
                    If .PagoTarjeta.Lote_.nro_lote > 0 Then
                        If modifCupon Then
                            lblLoteNro.Text = .PagoTarjeta.Lote_.nro_lote
                            lblLoteNro.Visible = True
                            btnBuscarLote.Visible = True
                            cbxLote.Visible = False
                        Else
                            cbxLote.SelectedItem = .PagoTarjeta.Lote_
                        End If


                    End If

                End If
            End With

        End If

    End Sub
    Private Sub txtDecimal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        e.KeyChar = contDecimal(sender, e.KeyChar, False, 2)
    End Sub

    ''' <summary>
    ''' Both key handlers filter keystrokes through contDecimal; the cupón passes True where the
    ''' importe passes False.
    ''' </summary>
    Private Sub txtEntero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCupon.KeyPress
        e.KeyChar = contDecimal(sender, e.KeyChar, True, 2)
    End Sub
    Private Sub FrmPago_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Close()

    End Sub

    ''' <summary>
    ''' Reacts to a forma de pago change. It converts the importe into the new currency. For a card
    ''' forma de pago it also checks that tarjetas and posnets exist and resizes the form to show
    ''' the card fields.
    ''' </summary>
    Private Sub cbxFormaPago_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxFormaPago.SelectedValueChanged

        If cbxFormaPago.Text.Length > 0 Then

            ' On the first selection Cls.Pago has no forma de pago yet, so the chosen one is
            ' adopted without converting the importe.
            If Cls.Pago.Forma_pago.id = 0 Then Cls.Pago.Forma_pago = cbxFormaPago.SelectedItem

            If CType(cbxFormaPago.SelectedItem, forma_pago).id <> Cls.Pago.Forma_pago.id Then
                ' The importe goes through the old currency's Cotizar and then the new currency's
                ' CotizarDePeso, and is rounded to 2 places.
                txtImporte.Text = Math.Round(CType(cbxFormaPago.SelectedItem, forma_pago).Moneda.CotizarDePeso(Cls.Pago.Forma_pago.Moneda.Cotizar(txtImporte.Text)), 2)
                Cls.Pago.Forma_pago = cbxFormaPago.SelectedItem
            End If


            ' Card detection tests whether the display text contains "tarjeta", ignoring case.
            ' Load and btnAceptar use the same test, while seleccionarPosnet requires the whole
            ' text to be "TARJETA".
            If cbxFormaPago.Text.ToLower.Contains("tarjeta") Then       'tarjeta de credito

                If ClsEnumerados.Instancia.lst_tarjeta.Count = 0 Then        'si no hay tarjetas, no se puede usar la forma de pago
                    MessageBox.Show("No existen tarjetas en el sistema.", "Error")
                    cbxFormaPago.SelectedIndex = 0
                End If
                If Not modifCupon And ClsEnumerados.Instancia.lst_PosnetSucursal.Count = 0 Then        'si no hay posnet, no se puede usar la forma de pago
                    MessageBox.Show("No existe un posnet registrado en el sistema.", "Error")
                    cbxFormaPago.SelectedIndex = 0
                Else
                    If cbxFormaPago.SelectedValue <> Cls.Pago.Forma_pago.id Then
                        txtImporte.Text = CType(cbxFormaPago.SelectedItem, forma_pago).Moneda.CotizarDePeso(Cls.Pago.Forma_pago.Moneda.Cotizar(txtImporte.Text))
                        Cls.Pago.Forma_pago = cbxFormaPago.SelectedItem
                    End If

                    ' The form is 370 high in PreFactura mode, without posnet, lote and cupón. It
                    ' is 440 when the posnet combo is shown and 411 when Load hid it, the 29-pixel
                    ' difference applied there.
                    Width = 400
                    If PreFactura Then
                        Height = 370
                        lblPosnet.Visible = False
                        cbxPosnet.Visible = False
                        lblLote.Visible = False
                        cbxLote.Visible = False
                        lblCupon.Visible = False
                        txtCupon.Visible = False
                        btoNuevoLote.Visible = False
                    Else
                        ' Called directly so that lotes, Cls.Posnet and the plan list are
                        ' refreshed for the current posnet; this may open FrmLote when the posnet
                        ' has no open lote.
                        seleccionarPosnet(Nothing, Nothing)
                        cbxPosnet.SelectedValue = Cls.Posnet.id

                        If cbxPosnet.Items.Count > 1 Then
                            Height = 440
                        Else                                'si Posnet no fue agregado al form
                            Height = 411
                        End If
                    End If

                End If

            End If

        End If

        ' Focus returns to the importe so the converted value can be reviewed or retyped.
        txtImporte.Focus()
        txtImporte.SelectionLength = txtImporte.Text.Length
    End Sub
    ''' <summary>
    ''' Rebuilds the banco list for the chosen tarjeta. A "(Sin Especificar)" entry with banco_id 0
    ''' comes first, followed by the tarjeta's bancos sorted by the banco orden.
    ''' </summary>
    Private Sub cbxTarjeta_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxTarjeta.SelectedValueChanged
        If cbxTarjeta.SelectedItem IsNot Nothing Then

            Dim bancoVacio As New tarjeta_banco
            bancoVacio.Banco.nombre = "(Sin Especificar)"
            bancoVacio.banco_id = 0
            Dim lsttbanco As New List(Of tarjeta_banco)
            lsttbanco.Add(bancoVacio)
            lsttbanco.AddRange(CType(cbxTarjeta.SelectedItem, tarjeta).lst_TarjetaBanco.OrderBy(Function(x) x.Banco.orden))

            With cbxBanco
                .DisplayMember = "v_banco"
                .ValueMember = "id"
                .DataSource = lsttbanco
            End With

        End If
    End Sub
    ''' <summary>
    ''' Fills cbxPlan with the tarjeta's cobro plans that are valid at the current posnet's
    ''' localidad, ordered by cuota. With a banco chosen, each plan is first linked to the banco and
    ''' the posnet's tarjeta_comercio and given its best promotion, and the list then shows
    ''' v_plan_promocion.
    ''' </summary>
    Private Sub cbxBanco_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxBanco.SelectedValueChanged
        If cbxTarjeta.SelectedValue > 0 Then

            With cbxPlan

                If cbxBanco.SelectedValue = 0 Then      'banco sin especificar

                    .DisplayMember = "plan"
                    .ValueMember = "id"

                    .DataSource = (From tc In CType(cbxTarjeta.SelectedItem, tarjeta).lst_TarjetaCobro
                                   Select tc
                                   Where tc.v_valido(Cls.Posnet.localidad_id)
                                   Order By tc.cuota).ToList

                Else

                    For Each tc In CType(cbxTarjeta.SelectedItem, tarjeta).lst_TarjetaCobro
                        tc.v_tarjeta_banco = cbxBanco.SelectedItem
                        ' Looks for the tarjeta_comercio of this tarjeta that includes the current
                        ' posnet. When none matches, the plan keeps whatever v_tarjeta_comercio it
                        ' already had.
                        Dim tc_co = ClsEnumerados.Instancia.lst_tarjeta_comercio.Find(Function(x) x.tarjeta_id = CType(cbxTarjeta.SelectedItem, tarjeta).id And x.lst_TarjetacomercioPosnet.Find(Function(y) y.posnet_id = Cls.Posnet.id) IsNot Nothing)
                        If tc_co IsNot Nothing Then tc.v_tarjeta_comercio = tc_co
                        tc.CargarMejorPromocion()
                    Next

                    .DisplayMember = "v_plan_promocion"
                    .ValueMember = "id"

                    .DataSource = (From tc In CType(cbxTarjeta.SelectedItem, tarjeta).lst_TarjetaCobro
                                   Select tc
                                   Where tc.v_valido(Cls.Posnet.localidad_id)
                                   Order By tc.cuota).ToList

                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' A new plan resets the cuotas to the plan's cuota; the user may still change NUDCuotas
    ''' afterwards.
    ''' </summary>
    Private Sub cbxPlan_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxPlan.SelectedValueChanged
        If cbxPlan.SelectedItem IsNot Nothing Then
            NUDCuotas.Value = CType(cbxPlan.SelectedItem, tarjeta_cobro).cuota
        End If
    End Sub
    ''' <summary>
    ''' Runs on posnet changes and when called from the forma de pago handler. It reloads lotes only
    ''' when the posnet differs from Cls.Posnet, then updates Cls.Posnet and the plans. For a normal
    ''' card pago it makes sure a lote exists: first an open lote, then another pago's lote on the
    ''' same posnet, then a new one from FrmLote.
    ''' </summary>
    Private Sub seleccionarPosnet(sender As Object, e As EventArgs) Handles cbxPosnet.SelectedValueChanged
        If cbxPosnet.SelectedItem IsNot Nothing Then

            ' The open batches offered are those of the posnet chosen.
            If cbxPosnet.SelectedValue <> Cls.Posnet.id Then Cls.lstLotes = CType(cbxPosnet.SelectedItem, posnet).LotesAbierto
            cbxLote.DataSource = Cls.lstLotes
            Cls.Posnet = cbxPosnet.SelectedItem
            ' The plans offered are those valid at this posnet's locality.
            cbxBanco_SelectedValueChanged(sender, e)
            If cbxFormaPago.Text.ToUpper = "TARJETA" And Not PreFactura And Not modifCupon Then

                ' With open lotes available, the user chooses one in the combo and nothing more is
                ' done.
                If Cls.lstLotes.Count > 0 Then

                    cbxLote.DataSource = Cls.lstLotes
                    Exit Sub

                End If
                ' A lote already used by another tarjeta pago on this posnet is reused before a
                ' new lote is asked for.
                Dim pagoTarj = lst_pagosTarj.Find(Function(x) x.Lote_.nro_lote > 0 And x.Lote_.Posnet.id = Cls.Posnet.id)
                If pagoTarj IsNot Nothing Then
                    Cls.Lote = pagoTarj.Lote_
                    cbxLote.SelectedItem = Cls.Lote
                Else

                    ' If FrmLote is cancelled no lote is chosen, and btnAceptar then stores no
                    ' lote because cbxLote has no selection.
                    Dim frm As Form = New FrmLote(Cls.Posnet)
                    If frm.ShowDialog = DialogResult.OK Then
                        Cls.lstLotes.Add(frm.Tag)
                        Cls.Lote = frm.Tag

                        With cbxLote
                            ' The DataSource is cleared first so the combo shows the lote just
                            ' added to the same list object.
                            .DataSource = Nothing
                            .DisplayMember = "nro_lote"
                            .ValueMember = "id"

                            .DataSource = Cls.lstLotes
                        End With
                        cbxLote.SelectedItem = Cls.Lote
                    End If


                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Once the text is a positive number, a "repetido" error is rechecked through CuponInvalido
    ''' and the error provider is dropped only if the cupón is no longer repeated. Any other error
    ''' is dropped at once.
    ''' </summary>
    Private Sub txtCupon_TextChanged(sender As Object, e As EventArgs) Handles txtCupon.TextChanged

        If IsNumeric(txtCupon.Text) Then
            If txtCupon.Text > 0 Then
                If erpError.GetError(txtCupon).Contains("repetido") Then
                    If Not CuponInvalido() Then erpError.Dispose()
                ElseIf erpError.GetError(txtCupon) <> "" Then
                    erpError.Dispose()
                End If
            End If
        End If

    End Sub
    Private Sub txtImporte_TextChanged(sender As Object, e As EventArgs) Handles txtImporte.TextChanged

        If txtImporte.Text <> "" And txtImporte.Text <> "0" And erpError.GetError(txtImporte) <> "" Then erpError.Dispose()

    End Sub
    ''' <summary>
    ''' Creates a lote for the current posnet through FrmLote, adds it to Cls.lstLotes and selects
    ''' it. Its number also goes to lblLoteNro, the display used in cupón-only mode.
    ''' </summary>
    Private Sub btoNuevoLote_Click(sender As Object, e As EventArgs) Handles btoNuevoLote.Click

        Dim frm As Form = New FrmLote(Cls.Posnet)
        If frm.ShowDialog = DialogResult.OK Then

            Cls.lstLotes.Add(frm.Tag)
            Cls.Lote = frm.Tag

            With cbxLote
                .DataSource = Nothing
                .DisplayMember = "nro_lote"
                .ValueMember = "id"

                .DataSource = Cls.lstLotes
            End With
            cbxLote.SelectedItem = Cls.Lote
            lblLoteNro.Text = Cls.Lote.nro_lote

        End If
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Lets the user pick a lote of the selected posnet through DlgLotes, passing tipo "A" instead
    ''' of "T" when soloLotesAbiertos is set. The chosen lote becomes Cls.Lote.
    ''' </summary>
    Private Sub btnBuscarLote_Click(sender As Object, e As EventArgs) Handles btnBuscarLote.Click

        Dim tipo As String = "T"
        If soloLotesAbiertos Then tipo = "A"
        Dim DLG As New DlgLotes(tipo, cbxPosnet.SelectedItem, False, False)

        If DLG.ShowDialog = DialogResult.OK Then
            Cls.Lote = DLG.Tag
            lblLoteNro.Text = Cls.Lote.nro_lote
        End If

    End Sub

    ''' <summary>
    ''' Each Validating handler checks only visible controls and sets e.Cancel on failure. That
    ''' makes ValidateChildren in btnAceptar return False, so the dialog stays open.
    ''' </summary>
    Private Sub txtImporte_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtImporte.Validating
        If sender.visible Then
            If Not IsNumeric(txtImporte.Text) Or txtImporte.Text = "0" Then
                erpError.SetError(txtImporte, "Ingrese el importe")
                e.Cancel = True
            ElseIf txtImporte.Text < 0 Then
                erpError.SetError(txtImporte, "El importe no puede ser negativo")
                e.Cancel = True
            Else
                erpError.SetError(txtImporte, Nothing)
            End If
        End If
    End Sub

    Private Sub cbxPlan_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxPlan.Validating
        If sender.visible Then
            ' No selection, or a plan id of 0, counts as a missing plan.
            If cbxPlan.SelectedValue > 0 Then
                erpError.SetError(cbxPlan, Nothing)
            Else
                erpError.SetError(cbxPlan, "Indique el plan")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The lote requirement is tied to btnBuscarLote, so it only applies when that button is
    ''' visible, which Load sets up in cupón-only mode. The error is shown next to lblLoteNro.
    ''' </summary>
    Private Sub btnBuscarLote_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles btnBuscarLote.Validating
        If sender.visible AndAlso Cls.Lote.nro_lote = 0 Then
            erpError.SetError(lblLoteNro, "Indique el lote")
            e.Cancel = True
        Else
            erpError.SetError(lblLoteNro, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Returns True and sets an error on txtCupon when the cupón is already used; PreFactura mode
    ''' never reports one. CuponRepetido is asked only when the lote has an id, and the message
    ''' names the remito or factura holding the cupón. Otherwise the tarjeta pagos passed in are
    ''' searched for the same cupón on the same posnet, excluding this pago's own.
    ''' </summary>
    Private Function CuponInvalido() As Boolean
        erpError.SetError(txtCupon, Nothing)                        'limpia el error provider

        If Not PreFactura Then
            Dim Pago_Repetido As New pago
            If Cls.Lote.id > 0 Then
                Pago_Repetido = Cls.CuponRepetido(Cls.Lote.id, txtCupon.Text)                  'busca cupon repetido
            End If

            If Pago_Repetido.id > 0 Then

                If Pago_Repetido.id = Cls.Pago.id Then      'es el mismo pago
                    Return False

                ElseIf Pago_Repetido.recibo_id > 0 Then         'esta usado en un recibo/factura confirmado
                    erpError.SetError(txtCupon, "Cupón repetido (usado en remito nro " & Pago_Repetido.Recibo.nro_recibo & ")")

                ElseIf Pago_Repetido.factura_id > 0 Then         'esta usado en una factura pre ingresada
                    erpError.SetError(txtCupon, "Cupón repetido (usado en factura nro " & Pago_Repetido.Factura.nro_factura & ")")
                Else
                    erpError.SetError(txtCupon, "Cupón repetido")
                End If


                Return True

            ElseIf lst_pagosTarj.Find(Function(x) x.Lote_.posnet_id = Cls.Posnet.id And x.cupon = txtCupon.Text And x IsNot Cls.Pago.PagoTarjeta) IsNot Nothing Then
                erpError.SetError(txtCupon, "Cupón repetido en esta factura")
                Return True
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Saves only when every visible control validates. Cls.Pago takes the importe and forma de
    ''' pago, and for a card forma de pago its tarjeta data is rebuilt from the combos. Promotion
    ''' fields come from the plan's best promotion when a banco is chosen and are zeroed otherwise.
    ''' Outside PreFactura the lote and cupón are added, and a repeated cupón keeps the dialog open.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Me.ValidateChildren = True Then

            With Cls.Pago
                .importe = txtImporte.Text
                .Forma_pago = cbxFormaPago.SelectedItem
                .forma_pago_id = .Forma_pago.id

                If cbxFormaPago.Text.ToLower.Contains("tarjeta") Then

                    .PagoTarjeta = Nothing
                    With .PagoTarjeta
                        .EstadoFila = "U"c
                        .fecha = ClsMain.FechaHoy
                        .Tarjeta_Cobro = cbxPlan.SelectedItem                         'tarjeta_cobro
                        .tarjeta_cobro_id = cbxPlan.SelectedValue 'tarjeta_cobro_id
                        If cbxBanco.SelectedValue > 0 Then
                            .Tarjeta_Banco = cbxBanco.SelectedItem                    'tarjeta_banco
                            .tarjeta_banco_id = .Tarjeta_Banco.id

                            .v_Promocion = .Tarjeta_Cobro.v_mejor_promocion
                            .Tarjeta_Promocion = .Tarjeta_Cobro.v_mejor_promocion
                            .tarjeta_promocion_id = .Tarjeta_Promocion.id
                            .porcentaje_banco = .Tarjeta_Promocion.porcentaje_banco
                            .porcentaje_comercio = .Tarjeta_Promocion.porcentaje_comercio
                            .porcentaje_tarjeta = .Tarjeta_Promocion.porcentaje_tarjeta
                            .tope_cliente = .Tarjeta_Promocion.tope_cliente
                        Else
                            .tarjeta_banco_id = 0
                            .v_Promocion = Nothing
                            .Tarjeta_Banco = Nothing
                            .tarjeta_promocion_id = 0
                            .Tarjeta_Promocion = Nothing
                            .porcentaje_banco = 0
                            .porcentaje_comercio = 0
                            .porcentaje_tarjeta = 0
                            .tope_cliente = 0
                        End If

                        .cuotas = NUDCuotas.Value
                        If Not PreFactura Then
                            If modifCupon Then  'modificar solo el cupon
                                .Lote_ = Cls.Lote
                                .lote_id = .Lote_.id
                                .lote = .Lote_.nro_lote
                                ' A cupón that is empty or not numeric is neither checked nor
                                ' stored.
                                If IsNumeric(txtCupon.Text) Then
                                    If CuponInvalido() Then                      'el cupon ingresado ya existe.
                                        Exit Sub
                                    Else
                                        .cupon = txtCupon.Text
                                    End If
                                End If
                            ElseIf cbxLote.SelectedItem IsNot Nothing Then
                                .Lote_ = cbxLote.SelectedItem                                           'lote
                                .lote_id = .Lote_.id
                                .lote = .Lote_.nro_lote
                                If IsNumeric(txtCupon.Text) Then
                                    If CuponInvalido() Then                      'el cupon ingresado ya existe.
                                        Exit Sub
                                    Else
                                        .cupon = txtCupon.Text
                                    End If
                                End If
                            End If
                        End If
                    End With

                End If
            End With

            ' The caller reads the edited pago from Tag after DialogResult.OK.
            Tag = Cls.Pago
            Me.DialogResult = DialogResult.OK

            Close()

        End If
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub FrmPagoTarjeta_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' As in FrmCupones: Mono validates every box on Close, and an empty box would cancel it.
        e.Cancel = False
    End Sub

End Class
