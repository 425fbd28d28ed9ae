' Edits the promotions of one card: a grid lists the card's promotions filtered by validity, and
' selecting one loads its fields and its bank, plan and merchant links into the edit panel. Three
' BindingSources show the card's banks, payment plans and merchants, and each row carries a
' v_seleccionado flag that the click handlers toggle while they add, restore, mark "D" or remove
' the matching link rows in the current promotion's lists on cls. New and Modify set the
' promotion's EstadoFila and unlock the panel through Habilitar. Save copies the controls into the
' entity and persists it inside a transaction opened on cls. A copied promotion is held in cls and
' mirrored in Tag, so Paste can hand it to cls.CopiarPromocion and reload the panel.
Imports System.ComponentModel
Imports modEntities
Imports modFunciones
Imports modEstilos
Imports modPermisos
Imports modCuentas

Public Class FrmTarjetaPromocion
    ''' <summary>
    ''' Shared state for every handler: the card, the promotion being edited, the copied promotion
    ''' and the link row currently being handled, so grid selection, clicks and save all work on the
    ''' same objects.
    ''' </summary>
    Private cls As New ClsTarjeta
    ''' <summary>
    ''' bgsPromociones is re-pointed to a new filtered list each time MostrarPromociones runs; the
    ''' other three are filled once on load from the card's own lists.
    ''' </summary>
    Private bgsPromociones As New BindingSource
    Private bgsBancos As New BindingSource
    Private bgsPlanes As New BindingSource
    Private bgsComercios As New BindingSource
    ''' <summary>
    ''' Grid colors are captured after the style is applied, so rows for current promotions get the
    ''' themed colors rather than the designer defaults.
    ''' </summary>
    Private colBack As Color
    Private colFore As Color
    Private colSelBack As Color
    Private colSelFore As Color
    Private colorGris As Color
    Private colorAzul As Color

    ''' <summary>
    ''' Used when the session instance is already set. PromocionAPegar may be Nothing; Tag mirrors
    ''' it from the start, so Tag and cls agree until Copy changes both.
    ''' </summary>
    Public Sub New(tarjeta As tarjeta, Optional PromocionAPegar As tarjeta_promocion = Nothing)
        InitializeComponent()
        cls.Tarjeta = tarjeta
        cls.TarjetaPromocion_Copiada = PromocionAPegar
        Tag = cls.TarjetaPromocion_Copiada
    End Sub

    ''' <summary>
    ''' Same as the other constructor, but first replaces the shared session instance, which the
    ''' load handler reads for the styles and the company id.
    ''' </summary>
    Public Sub New(ClsVarSession As ClsVariablesSesion, tarjeta As tarjeta, Optional PromocionAPegar As tarjeta_promocion = Nothing)
        InitializeComponent()
        ClsVariablesSesion.Instancia = ClsVarSession  'Para poder usarlo en el formulario
        cls.Tarjeta = tarjeta
        cls.TarjetaPromocion_Copiada = PromocionAPegar
        Tag = cls.TarjetaPromocion_Copiada
    End Sub

    Private Sub FrmTarjetaPromocion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AdecuarEstilos()
        ' Columns come from the designer; turning off auto-generation keeps the entities' other
        ' properties from adding columns when the grids are bound.
        dgvPromociones.AutoGenerateColumns = False
        dgvBancos.AutoGenerateColumns = False
        dgvPlanes.AutoGenerateColumns = False
        dgvComercios.AutoGenerateColumns = False

        ' Without combinations, the menu entries and the column are removed, and because the
        ' DataBindingComplete handler checks colCombinaciones.Visible it also skips the
        ' combination icons.
        If Not forma_pago_combinacion.UsaCombinaciones Then
            cmsPromociones.Items.Remove(tsSeparadorCombinaciones)
            cmsPromociones.Items.Remove(btnVerCombinaciones)
            cmsPromociones.Items.Remove(btnAdministrarCombinaciones)
            colCombinaciones.Visible = False
        End If

        With cbxVigentes
            .ValueMember = "id"
            .DisplayMember = "valor"
            ' Three-state filter: Nothing shows all, True only current and False only non-current
            ' promotions; MostrarPromociones turns the selected id into a nullable Boolean.
            Dim NuevaLista As New List(Of FuncUtiles.datoBooleano)
            NuevaLista.Add(New modFunciones.FuncUtiles.datoBooleano(Nothing, "Todos"))
            NuevaLista.Add(New modFunciones.FuncUtiles.datoBooleano(True, "Activos"))
            NuevaLista.Add(New modFunciones.FuncUtiles.datoBooleano(False, "Inactivos"))

            .DataSource = NuevaLista
            ' Starts on "Activos", so only promotions valid today are listed when the form opens.
            .SelectedValue = True
        End With
        modFunciones.FuncUtiles.cbxAjustaAncho(cbxVigentes)

        ' Banks whose EstadoFila is "D" are hidden and the rest are sorted by bank name; plans are
        ' sorted by cuota.
        bgsBancos.DataSource = (From tb As tarjeta_banco In cls.Tarjeta.lst_TarjetaBanco Where tb.EstadoFila <> "D" Order By tb.Banco.nombre).ToList
        bgsPlanes.DataSource = (From tc In cls.Tarjeta.lst_TarjetaCobro Order By tc.cuota).ToList
        ' A merchant is listed only if at least one of its posnet links is not in baja and belongs
        ' to a branch of the session company; a merchant whose only posnet is in baja is left out.
        bgsComercios.DataSource = (From tc In cls.Tarjeta.lst_TarjetaComercio
                                   Where tc.lst_TarjetacomercioPosnet.Find(Function(x) Not x.Posnet.baja And
                                                                                x.Posnet.Sucursal.empresa_id = ClsVariablesSesion.Instancia.Empresa.id) IsNot Nothing).ToList


        dgvBancos.DataSource = bgsBancos
        dgvPlanes.DataSource = bgsPlanes
        dgvComercios.DataSource = bgsComercios
        dgvPromociones.DataSource = bgsPromociones
        ' Fills cls.lstTarjetaPromocion, which the following MostrarPromociones reads.
        cls.CargarTarjetaPromociones()
        MostrarPromociones()
        ' Ends in browse mode: list, filter, New and Modify enabled, edit panel locked.
        Habilitar(False)
    End Sub

    ''' <summary>
    ''' Theme colors are read by applying style keys to throwaway labels; each label starts with a
    ''' fallback (gray, blue), which is what is read back unless AplicarPropiedad replaces it.
    ''' </summary>
    Private Sub AdecuarEstilos()
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        colBack = dgvPromociones.DefaultCellStyle.BackColor
        colFore = dgvPromociones.DefaultCellStyle.ForeColor
        colSelBack = dgvPromociones.DefaultCellStyle.SelectionBackColor
        colSelFore = dgvPromociones.DefaultCellStyle.SelectionForeColor

        Dim lblAux As New Label
        lblAux.ForeColor = Color.Gray
        ClsEstilo.AplicarPropiedad(lblAux, "ForeColor", "SEMAFORO_GRIS")
        colorGris = lblAux.ForeColor

        lblAux = New Label
        lblAux.ForeColor = Color.Blue
        ClsEstilo.AplicarPropiedad(lblAux, "ForeColor", "SEMAFORO_AZUL")
        colorAzul = lblAux.ForeColor
        lblInfoNombre.ForeColor = colorAzul
    End Sub

    ''' <summary>
    ''' With a value in Vigente, keeps the promotions whose vVigente(today) equals it, otherwise
    ''' keeps all; choosing "Inactivos" keeps only those where vVigente returns False. A new list is
    ''' built each call, and ResetBindings makes the grid rebind and recolor its rows in
    ''' DataBindingComplete.
    ''' </summary>
    Private Sub MostrarPromociones()
        Dim Vigente As Nullable(Of Boolean) = Nothing
        If cbxVigentes.SelectedValue IsNot Nothing Then
            Vigente = cbxVigentes.SelectedValue
        End If
        '-----------------------------------------------------------------------------------------------
        bgsPromociones.DataSource = (From p In cls.lstTarjetaPromocion
                                     Where (If(Vigente.HasValue, Vigente.Value = p.vVigente(ClsMain.FechaHoy), True))).ToList
        bgsPromociones.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' True means editing: the grid, the filter, New and Modify are locked so the selection cannot
    ''' replace cls.TarjetaPromocion mid-edit, while Save, Cancel and the panel are enabled; False
    ''' reverses all of it.
    ''' </summary>
    Private Sub Habilitar(ByVal valor As Boolean)
        btnNuevo.Enabled = Not valor
        btnModificar.Enabled = Not valor
        dgvPromociones.Enabled = Not valor
        cbxVigentes.Enabled = Not valor
        btnGuardar.Enabled = valor
        btnCancelar.Enabled = valor
        gbxPromocion.Enabled = valor
    End Sub

    ''' <summary>
    ''' Clears the panel to its defaults and drops the current promotion from cls after emptying its
    ''' link lists.
    ''' </summary>
    Private Sub LimpiarDatos()
        cls.TarjetaPromocion.lst_TarjetaBancoPromocion = Nothing
        cls.TarjetaPromocion.lst_TarjetaPromocionPlan = Nothing
        cls.TarjetaPromocion = Nothing
        txtNombre.Text = ""
        dtpDesde.Value = ClsMain.FechaHoy
        ' A new promotion starts today and ends three calendar months later.
        dtpHasta.Value = ClsMain.FechaHoy.AddMonths(3)
        chkLunes.Checked = False
        chkMartes.Checked = False
        chkMiercoles.Checked = False
        chkJueves.Checked = False
        chkViernes.Checked = False
        chkSabado.Checked = False
        chkDomingo.Checked = False
        txtPorcentajeBanco.Text = "0"
        txtPorcentajeTarjeta.Text = "0"
        txtPorcentajeComercio.Text = "0"
        lblPorcentajeTotal.Text = "0 %"
        txtTopeCliente.Text = "0"
        txtTopeComercio.Text = "0"
        lblPercepciones.Text = "(Buscar percepciones)"
        chkSinInteres.Checked = False
        colPlanSinPercepcion.Visible = False
        txtDetalle.Text = ""

        ' The flags live on the card's own bank, plan and merchant objects, which are the grid
        ' rows, so clearing them unchecks every row, including those hidden by the load filters.
        For Each tb In cls.Tarjeta.lst_TarjetaBanco
            tb.v_seleccionado = False
        Next

        For Each tc In cls.Tarjeta.lst_TarjetaCobro
            With tc
                .v_seleccionado = False
                .v_sin_percepcion = False
                .v_predeterminada = False
            End With
        Next

        For Each tc In cls.Tarjeta.lst_TarjetaComercio
            tc.v_seleccionado = False
        Next

        ' The predeterminada icon is set by hand here and in CargarDatos, so it is reset row by
        ' row.
        For Each r As DataGridViewRow In dgvPlanes.Rows
            r.Cells(colPlanPredeterminada.Name).Value = My.Resources.vacio
        Next
    End Sub

    ''' <summary>
    ''' Copies cls.TarjetaPromocion into the controls and recomputes every row flag of the three
    ''' grids from the promotion's link lists.
    ''' </summary>
    Private Sub CargarDatos()
        With cls.TarjetaPromocion
            txtNombre.Text = .nombre
            dtpDesde.Value = .desde
            dtpHasta.Value = .hasta
            ' dias is the comma list of weekday names that btnGuardar builds, and each box is
            ' checked when its name occurs in it.
            chkLunes.Checked = .dias.Contains("LUNES")
            chkMartes.Checked = .dias.Contains("MARTES")
            chkMiercoles.Checked = .dias.Contains("MIERCOLES")
            chkJueves.Checked = .dias.Contains("JUEVES")
            chkViernes.Checked = .dias.Contains("VIERNES")
            chkSabado.Checked = .dias.Contains("SABADO")
            chkDomingo.Checked = .dias.Contains("DOMINGO")
            txtPorcentajeBanco.Text = .porcentaje_banco
            txtPorcentajeTarjeta.Text = .porcentaje_tarjeta
            txtPorcentajeComercio.Text = .porcentaje_comercio
            ' The total comes from the entity here; after that, editing any percentage
            ' recalculates it in txtPorcentajes_TextChanged.
            lblPorcentajeTotal.Text = .v_porcentaje_total & " %"
            txtTopeCliente.Text = .tope_cliente
            txtTopeComercio.Text = .tope_comercio
            lblPercepciones.Text = cls.TarjetaPromocion.v_PercepcionesNoaplican
            chkSinInteres.Checked = cls.TarjetaPromocion.vAdicSinInteres
            ' The sin percepción column is shown only when the promotion has at least one
            ' percepción entry.
            colPlanSinPercepcion.Visible = cls.TarjetaPromocion.lst_TarjetaPromocionPercepcion.Count > 0
            txtDetalle.Text = .detalle

            For Each tb In cls.Tarjeta.lst_TarjetaBanco
                ' "Is Nothing = False" reads as (Find(...) Is Nothing) = False, so the bank is
                ' checked when the promotion has a link row for it.
                tb.v_seleccionado = cls.TarjetaPromocion.lst_TarjetaBancoPromocion.Find(Function(x) x.tarjeta_banco_id = tb.id) Is Nothing = False
            Next

            For Each pl In cls.Tarjeta.lst_TarjetaCobro
                ' The matching promotion-plan row supplies all three flags; plans without one get
                ' all three False.
                Dim plan = cls.TarjetaPromocion.lst_TarjetaPromocionPlan.Find(Function(x) x.tarjeta_cobro_id = pl.id)
                If plan IsNot Nothing Then
                    pl.v_seleccionado = True
                    pl.v_sin_percepcion = plan.sin_percepcion
                    pl.v_predeterminada = plan.predeterminada
                Else
                    pl.v_seleccionado = False
                    pl.v_sin_percepcion = False
                    pl.v_predeterminada = False
                End If
            Next

            For Each r As DataGridViewRow In dgvPlanes.Rows
                If CBool(r.DataBoundItem.v_predeterminada) Then
                    r.Cells(colPlanPredeterminada.Index).Value = My.Resources.predeterminado
                Else
                    r.Cells(colPlanPredeterminada.Index).Value = My.Resources.vacio
                End If
            Next

            For Each tc In cls.Tarjeta.lst_TarjetaComercio
                tc.v_seleccionado = cls.TarjetaPromocion.lst_TarjetaPromocionComercio.Find(Function(x) x.tarjeta_comercio_id = tc.id) Is Nothing = False
            Next

            ' The check columns reread the flags just changed on the bound objects.
            bgsBancos.ResetBindings(False)
            bgsPlanes.ResetBindings(False)
            bgsComercios.ResetBindings(False)

            ' Rows are walked after the reset to set the tooltips and to set the predeterminada
            ' icon from v_predeterminada.
            For Each r As DataGridViewRow In dgvPlanes.Rows
                If colPlanSinPercepcion.Visible Then
                    r.Cells(colPlanSinPercepcion.Name).ToolTipText = "No se aplicarán las percepciones"
                End If
                r.Cells(colPlanPredeterminada.Name).ToolTipText = "Promoción predeterminada para este plan"
                If CType(r.DataBoundItem, tarjeta_cobro).v_predeterminada Then
                    r.Cells(colPlanPredeterminada.Name).Value = My.Resources.predeterminado
                Else
                    r.Cells(colPlanPredeterminada.Name).Value = My.Resources.vacio
                End If

            Next
        End With
    End Sub

    ''' <summary>
    ''' Any change of the filter rebuilds the promotion list.
    ''' </summary>
    Private Sub cbxVigentes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxVigentes.SelectedIndexChanged
        MostrarPromociones()
    End Sub

    ''' <summary>
    ''' Current promotions get the themed colors and the rest are grey, in both normal and selected
    ''' state, so a greyed row stays grey when selected; the combination icon shows whether
    ''' lstFormaPagoCombinacion has any entries.
    ''' </summary>
    Private Sub dgvPromociones_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvPromociones.DataBindingComplete
        Dim hoy As Date = ClsMain.FechaHoy

        For Each r As DataGridViewRow In dgvPromociones.Rows
            With CType(r.DataBoundItem, tarjeta_promocion)
                If .vVigente(hoy) Then
                    r.DefaultCellStyle.ForeColor = colFore
                    r.DefaultCellStyle.SelectionForeColor = colSelFore
                Else
                    r.DefaultCellStyle.ForeColor = colorGris
                    r.DefaultCellStyle.SelectionForeColor = colorGris
                End If

                If colCombinaciones.Visible Then 'Si utilizo combinaciones
                    If .lstFormaPagoCombinacion.Any Then
                        r.Cells(colCombinaciones.Name).Value = My.Resources.Resources.hr_despachada
                        r.Cells(colCombinaciones.Name).ToolTipText = "Posee combinaciones configuradas"
                    Else
                        r.Cells(colCombinaciones.Name).Value = My.Resources.Resources.vacio
                        r.Cells(colCombinaciones.Name).ToolTipText = ""
                    End If
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' The selection drives the edit panel, and with no current row (a filter that leaves the list
    ''' empty) the panel is cleared. btnCancelar also calls this directly to reload the selected
    ''' promotion.
    ''' </summary>
    Private Sub dgvPromociones_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPromociones.SelectionChanged
        If dgvPromociones.CurrentRow IsNot Nothing Then
            cls.TarjetaPromocion = CType(dgvPromociones.CurrentRow.DataBoundItem, tarjeta_promocion)
            CargarDatos()
        Else
            LimpiarDatos()
        End If
    End Sub

    Private Sub txtPorcentajeTarjeta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentajeBanco.KeyPress,
                                                                                                txtPorcentajeComercio.KeyPress,
                                                                                                txtPorcentajeTarjeta.KeyPress
        ' Each keystroke in the three percentage boxes goes through contDecimal, and the character
        ' it returns replaces the one typed.
        e.KeyChar = FuncUtiles.contDecimal(sender, e.KeyChar, False, 2)
    End Sub

    Private Sub txtPorcentajes_TextChanged(sender As Object, e As EventArgs) Handles txtPorcentajeBanco.TextChanged,
                                                                                         txtPorcentajeComercio.TextChanged,
                                                                                         txtPorcentajeTarjeta.TextChanged
        ' Text that IsNumeric rejects counts as 0 while typing, so 10, 5 and a box still being
        ' cleared show "15 %".
        Dim total As Decimal = 0

        If IsNumeric(txtPorcentajeTarjeta.Text) Then total += CDbl(txtPorcentajeTarjeta.Text)
        If IsNumeric(txtPorcentajeBanco.Text) Then total += CDbl(txtPorcentajeBanco.Text)
        If IsNumeric(txtPorcentajeComercio.Text) Then total += CDbl(txtPorcentajeComercio.Text)
        lblPorcentajeTotal.Text = total.ToString & " %"
    End Sub

    ''' <summary>
    ''' New works on a cleared panel; the row state is set before Habilitar unlocks the controls.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        LimpiarDatos()
        cls.TarjetaPromocion.EstadoFila = "N"
        Habilitar(True)
    End Sub

    ''' <summary>
    ''' Modify edits the promotion already loaded by the selection. Bank, plan and merchant clicks
    ''' change its link lists at once, while the text fields reach the entity only in btnGuardar.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If dgvPromociones.CurrentRow IsNot Nothing Then
            cls.TarjetaPromocion.EstadoFila = "U"
            Habilitar(True)
        End If
    End Sub

    ''' <summary>
    ''' On OK with percepciones, the column is shown with its tooltips; with none, every
    ''' sin_percepcion flag is cleared on the card's plans and the promotion's plans so no plan
    ''' keeps it. The dialog is disposed whatever its result.
    ''' </summary>
    Private Sub btnBuscarPercepciones_Click(sender As Object, e As EventArgs) Handles btnBuscarPercepciones.Click
        Dim FrmPromPercep As New FrmPromocionPercepciones(cls.TarjetaPromocion, cls.Tarjeta)
        If FrmPromPercep.ShowDialog = Windows.Forms.DialogResult.OK Then
            If cls.TarjetaPromocion.lst_TarjetaPromocionPercepcion.Count > 0 Then
                colPlanSinPercepcion.Visible = True
                For Each r As DataGridViewRow In dgvPlanes.Rows
                    r.Cells(colPlanSinPercepcion.Name).ToolTipText = "No se aplicarán las percepciones"
                    r.Cells(colPlanPredeterminada.Name).ToolTipText = "Promoción predeterminada para este plan"
                Next
            Else
                colPlanSinPercepcion.Visible = False
                For Each tc In cls.Tarjeta.lst_TarjetaCobro
                    tc.v_sin_percepcion = False
                Next
                For Each tpp In cls.TarjetaPromocion.lst_TarjetaPromocionPlan
                    tpp.sin_percepcion = False
                Next
            End If
            bgsPlanes.ResetBindings(False)
            lblPercepciones.Text = cls.TarjetaPromocion.v_PercepcionesNoaplican
        End If
        FrmPromPercep.Dispose()
    End Sub

    ''' <summary>
    ''' Only the check column of a data row reacts (RowIndex -1 is the header). On check, a saved
    ''' link (tarjeta_promocion_id &gt; 0) marked "D" gets its state cleared, otherwise the row is
    ''' tied to the bank and added; on uncheck, saved links are marked "D" and kept in the list,
    ''' while unsaved ones are removed.
    ''' </summary>
    Private Sub dgvBancos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBancos.CellClick
        If e.ColumnIndex = colBancoCheck.Index AndAlso e.RowIndex >= 0 Then
            Dim tb = CType(dgvBancos.CurrentRow.DataBoundItem, tarjeta_banco)
            tb.v_seleccionado = Not tb.v_seleccionado
            If tb.v_seleccionado Then
                cls.TarjetaBancoPromocion = cls.TarjetaPromocion.lst_TarjetaBancoPromocion.Find(Function(x) x.tarjeta_banco_id = tb.id)
                With cls.TarjetaBancoPromocion
                    If .tarjeta_promocion_id > 0 Then
                        If .EstadoFila = "D" Then .EstadoFila = Nothing
                    Else
                        .Tarjeta_banco = CType(dgvBancos.CurrentRow.DataBoundItem, tarjeta_banco)
                        cls.TarjetaBancoPromocion.tarjeta_banco_id = .Tarjeta_banco.id
                        cls.TarjetaPromocion.lst_TarjetaBancoPromocion.Add(cls.TarjetaBancoPromocion)
                    End If
                End With
            Else
                cls.TarjetaBancoPromocion = cls.TarjetaPromocion.lst_TarjetaBancoPromocion.Find(Function(x) x.tarjeta_banco_id = tb.id)
                With cls.TarjetaBancoPromocion
                    If .tarjeta_promocion_id > 0 Then
                        .EstadoFila = "D"
                    Else
                        cls.TarjetaPromocion.lst_TarjetaBancoPromocion.Remove(cls.TarjetaBancoPromocion)
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Three columns react: the check column follows the same add, restore, mark and remove pattern
    ''' as banks; sin percepción flips only for checked plans; predeterminada can only be set, never
    ''' cleared, on a checked plan that is not already default.
    ''' </summary>
    Private Sub dgvPlanes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPlanes.CellClick
        If e.ColumnIndex = colPlanCheck.Index AndAlso e.RowIndex >= 0 Then
            Dim tc = CType(dgvPlanes.CurrentRow.DataBoundItem, tarjeta_cobro)
            ' A plan that is the default for this promotion cannot be unchecked until another
            ' promotion is made its default.
            If tc.v_seleccionado And tc.v_predeterminada Then
                MessageBox.Show("Para quitar este plan primero deberá indicar otra promoción como predeterminada.")
                Exit Sub
            End If
            tc.v_seleccionado = Not tc.v_seleccionado
            If tc.v_seleccionado Then
                cls.TarjetaPromocionPlan = cls.TarjetaPromocion.lst_TarjetaPromocionPlan.Find(Function(x) x.tarjeta_cobro_id = tc.id)
                With cls.TarjetaPromocionPlan
                    If .tarjeta_cobro_id > 0 Then
                        If .EstadoFila = "D" Then .EstadoFila = Nothing
                    Else
                        .Tarjeta_cobro = CType(dgvPlanes.CurrentRow.DataBoundItem, tarjeta_cobro)
                        cls.TarjetaPromocionPlan.tarjeta_cobro_id = .Tarjeta_cobro.id
                        cls.TarjetaPromocion.lst_TarjetaPromocionPlan.Add(cls.TarjetaPromocionPlan)
                    End If
                End With
            Else
                cls.TarjetaPromocionPlan = cls.TarjetaPromocion.lst_TarjetaPromocionPlan.Find(Function(x) x.tarjeta_cobro_id = tc.id)
                With cls.TarjetaPromocionPlan
                    If .tarjeta_promocion_id > 0 Then
                        .EstadoFila = "D"
                    Else
                        cls.TarjetaPromocion.lst_TarjetaPromocionPlan.Remove(cls.TarjetaPromocionPlan)
                    End If
                End With
            End If
        ElseIf e.ColumnIndex = colPlanSinPercepcion.Index Then
            Dim tc = CType(dgvPlanes.CurrentRow.DataBoundItem, tarjeta_cobro)
            If tc.v_seleccionado Then
                tc.v_sin_percepcion = Not tc.v_sin_percepcion
                cls.TarjetaPromocionPlan = cls.TarjetaPromocion.lst_TarjetaPromocionPlan.Find(Function(x) x.tarjeta_cobro_id = tc.id)
                If cls.TarjetaPromocionPlan.tarjeta_cobro_id > 0 Then
                    cls.TarjetaPromocionPlan.sin_percepcion = tc.v_sin_percepcion
                    tc.EstadoFila = "U"
                End If
            End If
        ElseIf e.ColumnIndex = colPlanPredeterminada.Index Then
            Dim tc = CType(dgvPlanes.CurrentRow.DataBoundItem, tarjeta_cobro)
            If tc.v_seleccionado AndAlso Not tc.v_predeterminada Then
                Dim cambiar = False
                ' Searches all of the plan's promotion links for the current default, which may
                ' belong to another promotion; the message names that promotion and the one being
                ' edited, and the default answer is No.
                cls.TarjetaPromocionPlan = tc.lst_tarjeta_promocion_plan.Find(Function(x) x.predeterminada)
                With cls.TarjetaPromocionPlan
                    If .predeterminada Then
                        If MessageBox.Show("La promoción predeterminada actualmente para este plan es " & .Tarjeta_promocion.nombre & ". ¿Desea cambiarla por " & txtNombre.Text & "?",
                                           "Cambiar Predeterminada", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                            cambiar = True
                        End If
                    Else
                        cambiar = True
                    End If
                End With

                ' The new default is shown at once and copied to this promotion's link row for the
                ' plan.
                If cambiar Then
                    tc.v_predeterminada = True
                    dgvPlanes.CurrentRow.Cells(colPlanPredeterminada.Index).Value = My.Resources.predeterminado

                    cls.TarjetaPromocionPlan = cls.TarjetaPromocion.lst_TarjetaPromocionPlan.Find(Function(x) x.tarjeta_cobro_id = tc.id)
                    If cls.TarjetaPromocionPlan.tarjeta_cobro_id > 0 Then
                        cls.TarjetaPromocionPlan.predeterminada = tc.v_predeterminada
                        tc.EstadoFila = "U"
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same add, restore, mark and remove pattern as banks, applied to the promotion's merchant
    ''' links.
    ''' </summary>
    Private Sub dgvComercios_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvComercios.CellClick
        If e.ColumnIndex = colComCheck.Index AndAlso e.RowIndex >= 0 Then
            Dim tc = CType(dgvComercios.CurrentRow.DataBoundItem, tarjeta_comercio)
            tc.v_seleccionado = Not tc.v_seleccionado
            If tc.v_seleccionado Then
                cls.TarjetaPromocionComercio = cls.TarjetaPromocion.lst_TarjetaPromocionComercio.Find(Function(x) x.tarjeta_comercio_id = tc.id)
                With cls.TarjetaPromocionComercio
                    If .tarjeta_comercio_id > 0 Then
                        If .EstadoFila = "D" Then .EstadoFila = Nothing
                    Else
                        .Tarjeta_comercio = CType(dgvComercios.CurrentRow.DataBoundItem, tarjeta_comercio)
                        .tarjeta_comercio_id = .Tarjeta_comercio.id
                        cls.TarjetaPromocion.lst_TarjetaPromocionComercio.Add(cls.TarjetaPromocionComercio)
                    End If
                End With
            Else
                cls.TarjetaPromocionComercio = cls.TarjetaPromocion.lst_TarjetaPromocionComercio.Find(Function(x) x.tarjeta_comercio_id = tc.id)
                With cls.TarjetaPromocionComercio
                    If .tarjeta_promocion_id > 0 Then
                        .EstadoFila = "D"
                    Else
                        cls.TarjetaPromocion.lst_TarjetaPromocionComercio.Remove(cls.TarjetaPromocionComercio)
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' The menu opens only in browse mode with a promotion selected, and Paste is enabled only when
    ''' the copied promotion's id is positive.
    ''' </summary>
    Private Sub cmsPromociones_Opening(sender As Object, e As CancelEventArgs) Handles cmsPromociones.Opening
        If dgvPromociones.CurrentRow Is Nothing Or gbxPromocion.Enabled Then
            e.Cancel = True
        End If
        btnPegar.Enabled = cls.TarjetaPromocion_Copiada.id > 0
    End Sub

    Private Sub btnCopiar_Click(sender As Object, e As EventArgs) Handles btnCopiar.Click
        cls.TarjetaPromocion_Copiada = cls.TarjetaPromocion
        Tag = cls.TarjetaPromocion_Copiada 'Sólo la uso para saber si copié alguna promoción y por lo tanto habilitar el botón Pegar
    End Sub

    ''' <summary>
    ''' After cls.CopiarPromocion the panel is reloaded from cls.TarjetaPromocion and left unlocked,
    ''' so the result is kept only if the user saves.
    ''' </summary>
    Private Sub btnPegar_Click(sender As Object, e As EventArgs) Handles btnPegar.Click
        If cls.TarjetaPromocion_Copiada.id > 0 Then
            cls.CopiarPromocion()
            CargarDatos()
            Habilitar(True)
        End If
    End Sub

    ''' <summary>
    ''' Both menu items share this handler, and the sender sets read-only mode. The form is cleared
    ''' as an MDI child after loadMForm, because an MDI child cannot be shown modally.
    ''' </summary>
    Private Sub btnCombinaciones_Click(sender As Object, e As EventArgs) Handles btnVerCombinaciones.Click,
                                                                                 btnAdministrarCombinaciones.Click

        Dim hijo As Form
        Dim soloLectura As Boolean = sender Is btnVerCombinaciones

        hijo = ClsPermisos.loadMForm(New FrmFormaPagoCombinacion(cls.TarjetaPromocion, soloLectura))
        hijo.MdiParent = Nothing
        hijo.ShowDialog()
        hijo.Dispose()

    End Sub

    ''' <summary>
    ''' A blank or whitespace-only name stops focus from leaving the box and makes ValidateChildren
    ''' in btnGuardar fail.
    ''' </summary>
    Private Sub txtNombre_Validating(sender As Object, e As CancelEventArgs) Handles txtNombre.Validating
        If txtNombre.Text.Trim.Length = 0 Then
            ErrorProvider1.SetError(sender, "Debe indicar el nombre")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Shared check for the three percentages and both caps; text that IsNumeric rejects blocks
    ''' focus and saving.
    ''' </summary>
    Private Sub txtPorcentajeComercio_Validating(sender As Object, e As CancelEventArgs) Handles txtPorcentajeBanco.Validating,
                                                                                                 txtPorcentajeComercio.Validating,
                                                                                                 txtPorcentajeTarjeta.Validating,
                                                                                                 txtTopeCliente.Validating,
                                                                                                 txtTopeComercio.Validating
        If Not IsNumeric(sender.text) Then
            ErrorProvider1.SetError(sender, "Debe indicar el valor")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' ValidateChildren runs every Validating handler above, and any cancel stops the save with the
    ''' panel still in edit mode.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If Me.ValidateChildren Then
            With cls.TarjetaPromocion
                .nombre = txtNombre.Text
                .desde = dtpDesde.Value
                .hasta = dtpHasta.Value
                ' Days are written in a fixed order, Sunday first: Monday and Friday checked give
                ' "LUNES,VIERNES," and the trailing comma is then cut; no day checked leaves it
                ' empty.
                .dias = IIf(chkDomingo.Checked, "DOMINGO,", "") & IIf(chkLunes.Checked, "LUNES,", "") &
                        IIf(chkMartes.Checked, "MARTES,", "") & IIf(chkMiercoles.Checked, "MIERCOLES,", "") &
                        IIf(chkJueves.Checked, "JUEVES,", "") & IIf(chkViernes.Checked, "VIERNES,", "") &
                        IIf(chkSabado.Checked, "SABADO,", "")
                If .dias.Length > 0 Then .dias = .dias.Remove(.dias.Length - 1)   'Le quito la coma de más al final 
                .porcentaje_tarjeta = txtPorcentajeTarjeta.Text
                .porcentaje_banco = txtPorcentajeBanco.Text
                .porcentaje_comercio = txtPorcentajeComercio.Text
                .tope_cliente = txtTopeCliente.Text
                .tope_comercio = txtTopeComercio.Text
                .detalle = txtDetalle.Text
                ' Sin interés is stored as an extra value, "1" when checked and empty otherwise,
                ' which CargarDatos reads back through vAdicSinInteres.
                .setAdicional(tarjeta_promocion.vNombreAdicSinInteres, IIf(chkSinInteres.Checked, "1", ""))

                ' The transaction is opened before persisting; any exception rolls it back, shows
                ' ex.Message and leaves the panel in edit mode for another try.
                cls.IniciarTrn()
                Try
                    cls.PersistirTarjetaPromocion()
                    cls.gettrn.Commit()
                    MessageBox.Show("Los datos se han guardado con éxito.", "Éxito")
                    ' After the commit the list is rebuilt and Cancel returns to browse mode with
                    ' the grid's current promotion reloaded.
                    MostrarPromociones()
                    btnCancelar_Click(Nothing, Nothing)
                Catch ex As Exception
                    cls.gettrn.Rollback()
                    MessageBox.Show("Ha ocurrido un error al intentar guardar la promoción." & vbNewLine & ex.Message)
                End Try
            End With
        End If
    End Sub

    ''' <summary>
    ''' Clears the panel, reloads the current grid row (or leaves it cleared when there is none) and
    ''' locks the panel.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        LimpiarDatos()
        dgvPromociones_SelectionChanged(Nothing, Nothing)
        Habilitar(False)
        ErrorProvider1.Dispose()
    End Sub

    Private Sub FrmTarjetaPromocion_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' As in FrmCupones: Mono validates every box on Close, and an empty box would cancel it.
        e.Cancel = False
    End Sub

End Class
