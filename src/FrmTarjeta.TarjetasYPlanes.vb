' Maintains credit cards and their payment plans (cuotas) in one form with three sections: cards
' (T), plans (P) and formulas (F). Habilitar switches one section at a time into edit mode and
' locks the others, so only one record is edited at once. Each ABM button sets a row-state flag on
' the ClsTarjeta instance in Cls: "N" for new, "U" for modify, "D" for delete. Each save copies
' the control values into Cls.Tarjeta or Cls.TarjetaCobro inside a transaction that it commits or
' rolls back. Cancel then clears the current objects and hands control back to the card grid's
' selection handler.
Imports modEntities
Imports modEntities.ClsMain
Imports modEntities.ClsEnumerados
Imports modEstilos

Partial Public Class FrmTarjeta
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stores the caller's session in the shared ClsVariablesSesion.Instancia before the designer
    ''' code runs, so the change reaches every reader of that shared member, not just this form.
    ''' </summary>
    Public Sub New(ByVal ClsVarSession As modEntities.ClsVariablesSesion)
        ClsVariablesSesion.Instancia = ClsVarSession
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Binding source for the card grid. Its source starts as the full cached card list and is
    ''' swapped for the search results on each search.
    ''' </summary>
    Dim bgsTarjeta As New BindingSource
    Dim bgsTarjetaCobro As New BindingSource
    Dim bgsTarjetaCuenta As New BindingSource

    ''' <summary>
    ''' Holds the card, plan and open transaction that the handlers below read and write. It is the
    ''' state shared by all sections of the form.
    ''' </summary>
    Dim Cls As New ClsTarjeta
    Dim clsFx As New ClsCalculos(Nothing)

#Region "Events"
    ''' <summary>
    ''' Startup order matters here: styles come first, then the combo data, then the grid bindings,
    ''' and the form ends in card browse mode with the search box focused.
    ''' </summary>
    Private Sub FrmTarjeta_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim frmComprobante As Form = Me
        ClsEstilo.AplicarEstilo(frmComprobante, ClsVariablesSesion.Instancia)

        AdecuarEstilos()
        With cbxRecargoServicio
            .ValueMember = "id"
            .DisplayMember = "descripcion"
            ' The list starts with a "(Seleccionar...)" entry so the combo can show no surcharge
            ' service chosen. The matching services are appended after it.
            Dim lstSelectInteres As New List(Of servicio)
            Dim svcSel As New servicio
            svcSel.descripcion = "(Seleccionar...)"
            lstSelectInteres.Add(svcSel)
            lstSelectInteres.AddRange(
                ClsEnumerados.Instancia.lstServicio.FindAll(
                    Function(x As servicio)
                        ' A service qualifies only if all three tests hold. Its type, once trimmed
                        ' and upper-cased, must equal "INTERES TARJETA", so " interes tarjeta "
                        ' also matches. Its applicability must mention CLIENTE, and it must have
                        ' an account id above 0.
                        Return x.tipo.Trim.ToUpper = "INTERES TARJETA" And
                            x.aplicable.Trim.ToUpper.Contains("CLIENTE") And
                            x.cuenta_id > 0
                    End Function
                )
            )
            .DataSource = lstSelectInteres
        End With

        ' With auto-generation off, the grids show only the columns defined in the designer,
        ' whatever properties the bound objects expose.
        dgvTarjeta.AutoGenerateColumns = False
        dgvTarjetaCobro.AutoGenerateColumns = False
        dgvTarjetaCuenta.AutoGenerateColumns = False

        bgsTarjeta.DataSource = ClsEnumerados.Instancia.lst_tarjeta

        cbxTipo.DataSource = ClsEnumerados.Instancia.lst_Tarjeta_Tipo
        cbxTipoCuota.DataSource = ClsEnumerados.Instancia.lst_Tarjeta_Cuota_Tipo

        CargarPadres()

        With cbxPercepcion
            .DisplayMember = "descripcion"
            .ValueMember = "id"
        End With

        dgvTarjeta.DataSource = bgsTarjeta
        dgvTarjetaCobro.DataSource = bgsTarjetaCobro
        dgvTarjetaCuenta.DataSource = bgsTarjetaCuenta

        ' Section "T" with False puts the form in card browse mode: card grid and card toolbar
        ' usable, all data panels locked.
        Habilitar("T"c, False)
        txtBuscar.Focus()

        ' Calls the coupon-formulas link handler directly at startup, with no sender or event
        ' args.
        lklFormulasCupon_LinkClicked(Nothing, Nothing)

    End Sub
    ''' <summary>
    ''' Takes the grid's default cell colors and several themed colors into form-level fields for
    ''' later grid painting and link coloring.
    ''' </summary>
    Private Sub AdecuarEstilos()
        celBackCol = dgvTarjeta.DefaultCellStyle.BackColor
        celForeCol = dgvTarjeta.DefaultCellStyle.ForeColor
        celSelBackCol = dgvTarjeta.DefaultCellStyle.SelectionBackColor
        celSelForeCol = dgvTarjeta.DefaultCellStyle.SelectionForeColor

        ' A throwaway label carries a fallback color, AplicarPropiedad applies the themed value by
        ' key, and the label's resulting ForeColor is read back. If the style call leaves the
        ' label untouched, the preset color is kept.
        Dim sampleLbl As New Label
        sampleLbl.ForeColor = Color.LightSteelBlue
        ClsEstilo.AplicarPropiedad(sampleLbl, "ForeColor", "ColorResaltado2")
        colorRes2 = sampleLbl.ForeColor

        lklPromociones.LinkColor = colorRes2
        lklLocalidadPlan.LinkColor = colorRes2
        lklLocalidadCuenta.LinkColor = colorRes2
        lklAgregarRestriccion.LinkColor = colorRes2

        sampleLbl = New Label
        sampleLbl.ForeColor = Color.OrangeRed
        ClsEstilo.AplicarPropiedad(sampleLbl, "ForeColor", "SEMAFORO_ROJO")
        colorRojo = sampleLbl.ForeColor
        chkPlanesValidos.ForeColor = colorRojo
        chkFormulasValidas.ForeColor = colorRojo

        sampleLbl = New Label
        sampleLbl.ForeColor = Color.DarkSeaGreen
        ClsEstilo.AplicarPropiedad(sampleLbl, "ForeColor", "SEMAFORO_VERDE")
        colorVerde = sampleLbl.ForeColor
        lklFormulasCupon.BackColor = colorVerde

        sampleLbl = New Label
        sampleLbl.ForeColor = Color.LightSalmon
        ClsEstilo.AplicarPropiedad(sampleLbl, "ForeColor", "SEMAFORO_NARANJA")
        colorNaranja = sampleLbl.ForeColor
        lklFormulasLiquidacion.BackColor = colorNaranja

        sampleLbl = New Label
        sampleLbl.ForeColor = Color.Gray
        ClsEstilo.AplicarPropiedad(sampleLbl, "ForeColor", "SEMAFORO_GRIS")
        colorGris = sampleLbl.ForeColor
        chkMostrarPlanesInactivos.ForeColor = colorGris

    End Sub
#Region "Padres"
    ''' <summary>
    ''' Fills the parent-card combo with a "(Sin especificar)" entry of id 0, followed by every
    ''' cached card whose padre_id is 0. A card saved with the placeholder selected therefore
    ''' becomes a top-level card itself.
    ''' </summary>
    Private Sub CargarPadres()
        Dim sinDef As New tarjeta
        sinDef.id = 0
        sinDef.nombre = "(Sin especificar)"
        Dim lstPadres As New List(Of tarjeta)
        lstPadres.Add(sinDef)
        lstPadres.AddRange(
            ClsEnumerados.Instancia.lst_tarjeta.Where(Function(t As tarjeta)
                                                          Return t.padre_id = 0
                                                      End Function)
        )

        With cbxTarjetaPadre
            .DisplayMember = "nombre"
            .ValueMember = "id"
            .DataSource = lstPadres
        End With
    End Sub
#End Region
#End Region

#Region "Buscar Tarjeta"
    ''' <summary>
    ''' Every keystroke re-runs the search, so the grid narrows as the user types.
    ''' </summary>
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        btnBuscar_Click(sender, e)
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        ' The search fills Cls.LstTarjeta, which then replaces the grid's source.
        Cls.FindTarjeta(txtBuscar.Text)

        bgsTarjeta.DataSource = Cls.LstTarjeta

        ' False means the list's shape has not changed, so the grid only refreshes its values. The
        ' repaint afterwards reapplies row coloring to the new rows.
        bgsTarjeta.ResetBindings(False)

        PintarGrillaTarjetas()

    End Sub
#End Region

#Region "Cuenta"
    ''' <summary>
    ''' The account picker returns the chosen account in its Tag. Both the object and cuenta_id are
    ''' set so they stay consistent for the save.
    ''' </summary>
    Private Sub btnBuscarCuenta_Click(sender As Object, e As EventArgs) Handles btnBuscarCuenta.Click
        With New modCuentas.DlgCuenta
            If .ShowDialog = DialogResult.OK Then
                Cls.Tarjeta.Cuenta = .Tag
                Cls.Tarjeta.cuenta_id = Cls.Tarjeta.Cuenta.id
                txtCuenta.Text = Cls.Tarjeta.Cuenta.descripcion
            End If
        End With
    End Sub
#End Region

#Region "Tarjeta"

    ''' <summary>
    ''' Seccion selects "P", "F" or "T". Any other character changes nothing. valor True means
    ''' editing: the section's panel and save/cancel buttons turn on, its new/modify/delete buttons
    ''' and the other sections' grids and toolbars turn off. False reverses that.
    ''' </summary>
    Private Overloads Sub Habilitar(ByVal Seccion As Char, ByVal valor As Boolean)

        Select Case Seccion
            Case "P"c
                tsPlanes.Enabled = True
                pnlDatosPlan.Enabled = valor
                btnGuardarPlan.Enabled = valor
                btnCancelarPlan.Enabled = valor
                btnNuevoPlan.Enabled = Not valor
                btnModificarPlan.Enabled = Not valor
                btnBorrarPlan.Enabled = Not valor

                dgvTarjetaCobro.Enabled = Not valor
                dgvTarjeta.Enabled = Not valor
                tsTarjetas.Enabled = Not valor
                tsFormulas.Enabled = Not valor
                pnlDatosTarjeta.Enabled = False
                pnlDatosFormula.Enabled = False

                dgvTarjetaCuenta.Enabled = True

                ' Re-runs the surcharge checkbox handler once the plan panel's enabled state has
                ' changed.
                chkRecargo_CheckedChanged(Nothing, Nothing)
            Case "F"c
                tsFormulas.Enabled = True
                pnlDatosFormula.Enabled = valor
                btnGuardarFormula.Enabled = valor
                btnCancelarFormula.Enabled = valor
                btnNuevaFormula.Enabled = Not valor
                btnModificarFormula.Enabled = Not valor
                btnBorrarFormula.Enabled = Not valor

                dgvTarjetaCuenta.Enabled = Not valor
                dgvTarjeta.Enabled = Not valor
                dgvTarjetaCobro.Enabled = Not valor
                lklFormulasCupon.Enabled = Not valor
                lklFormulasLiquidacion.Enabled = Not valor
                tsTarjetas.Enabled = Not valor
                ' Not binds tighter than And here, so this reads (Not valor) And (Count = 0).
                ' Plans stay available only when the card has no entries in lst_Tarjeta.
                tsPlanes.Enabled = Not valor And Cls.Tarjeta.lst_Tarjeta.Count = 0
                pnlDatosTarjeta.Enabled = False
                pnlDatosPlan.Enabled = False
            Case "T"c
                tsTarjetas.Enabled = True
                pnlDatosTarjeta.Enabled = valor
                btnGuardarTarjeta.Enabled = valor
                btnCancelarTarjeta.Enabled = valor
                btnNuevaTarjeta.Enabled = Not valor
                btnModificarTarjeta.Enabled = Not valor
                dgvTarjeta.Enabled = Not valor
                tsPlanes.Enabled = Not valor And Cls.Tarjeta.lst_Tarjeta.Count = 0
                tsFormulas.Enabled = Not valor
                pnlDatosPlan.Enabled = False
                pnlDatosFormula.Enabled = False
                dgvTarjetaCobro.Enabled = True
                dgvTarjetaCuenta.Enabled = True
        End Select
    End Sub
    ''' <summary>
    ''' Prepares a blank card: clears the inputs, resets Cls.Tarjeta, flags it "N", and defaults it
    ''' to active with empty bank and merchant-number summaries.
    ''' </summary>
    Private Sub btnNuevaTarjeta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNuevaTarjeta.Click

        Habilitar("T"c, True)

        txtNombre.Text = ""
        txtCuenta.Text = ""
        txtCuit.Text = ""
        With Cls
            .Tarjeta = Nothing
            .Tarjeta.EstadoFila = "N"c
        End With

        txtNombre.Focus()
        chkActiva.Checked = True
        lblBancos.Text = ""
        lblNrosComercio.Text = ""

    End Sub
    Private Sub btnModificarTarjeta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificarTarjeta.Click
        ' Editing requires at least one row in the grid. The current card is then flagged "U".
        If dgvTarjeta.RowCount > 0 Then
            Habilitar("T"c, True)
            Cls.Tarjeta.EstadoFila = "U"c
        End If
    End Sub
    ''' <summary>
    ''' Saving only runs when every child control validates. The transaction opens before the Try,
    ''' so the Catch can roll back whatever PersistirTarjeta wrote.
    ''' </summary>
    Private Sub btnGuardarTarjeta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarTarjeta.Click
        If ValidateChildren() Then
            With Cls
                .IniciarTrn()
                Try
                    .Tarjeta.nombre = txtNombre.Text
                    .Tarjeta.tipo = cbxTipo.SelectedValue
                    ' The placeholder entry supplies padre_id 0, meaning no parent.
                    .Tarjeta.padre_id = cbxTarjetaPadre.SelectedValue
                    .Tarjeta.cuit = txtCuit.Text
                    .Tarjeta.activo = chkActiva.Checked
                    .PersistirTarjeta()
                    .gettrn.Commit()
                    MessageBox.Show("¡Exito!" & vbNewLine & "La tarjeta fue registrada con éxito", "¡Alta Exitosa!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' After a successful save the grid goes back to the full cached list, dropping
                    ' any search filter. The parent combo is rebuilt so a new top-level card can
                    ' be picked as a parent.
                    bgsTarjeta.DataSource = ClsEnumerados.Instancia.lst_tarjeta
                    CargarPadres()
                Catch ex As Exception
                    .gettrn.Rollback()
                    MessageBox.Show(ex.Message)
                End Try
                ' The refresh, repaint and cancel run on both success and failure, so the form
                ' always leaves edit mode.
                bgsTarjeta.ResetBindings(False)

                PintarGrillaTarjetas()

                btnCancelarTarjeta_Click(sender, e)
            End With

        End If
    End Sub
    ''' <summary>
    ''' Leaves card edit mode and discards the bank list and the current card, whether saved or not.
    ''' </summary>
    Private Sub btnCancelarTarjeta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelarTarjeta.Click
        Habilitar("T"c, False)
        Cls.Tarjeta.lst_TarjetaBanco = Nothing
        Cls.Tarjeta = Nothing
        dgvTarjeta_SelectionChanged(Nothing, Nothing)
        ErrorProvider1.Dispose()
    End Sub

#Region "Banco"
    ''' <summary>
    ''' The bank dialog works on the same card object. Only on OK is the summary label refreshed
    ''' from v_bancos.
    ''' </summary>
    Private Sub btnBuscarBancos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarBancos.Click
        Dim newfrm As New FrmTarjetaBancos(Cls.Tarjeta)
        If newfrm.ShowDialog() = DialogResult.OK Then
            lblBancos.Text = Cls.Tarjeta.v_bancos
        End If
    End Sub
#End Region

#Region "Comercio"
    Private Sub btnBuscarComercios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarComercios.Click
        ' Merchant numbers are blocked while the card is unsaved (id 0), or while any bank link is
        ' still unsaved (id 0) or pending deletion ("D").
        If Cls.Tarjeta.id = 0 Or
           Cls.Tarjeta.lst_TarjetaBanco.Find(Function(x As tarjeta_banco)
                                                 Return x.EstadoFila = "D" Or x.id = 0
                                             End Function) IsNot Nothing Then
            MessageBox.Show("Guarde los cambios en la tarjeta antes de modificar los Números de Comercio.")
        Else
            With New FrmTarjetaComercio(Cls.Tarjeta)
                .ShowDialog()
                ' The label is refreshed however the dialog was closed.
                lblNrosComercio.Text = Cls.Tarjeta.v_nrosComercio
            End With
        End If

    End Sub
#End Region

#Region "Promocion"
    Private Sub lklPromociones_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklPromociones.LinkClicked
        ' Applies the same unsaved-card and unsaved-bank guard as merchant numbers.
        If Cls.Tarjeta.id = 0 Or
           Cls.Tarjeta.lst_TarjetaBanco.Find(Function(x As tarjeta_banco)
                                                 Return x.EstadoFila = "D" Or x.id = 0
                                             End Function) IsNot Nothing Then

            MessageBox.Show("Guarde los cambios en la tarjeta antes de modificar las promociones.")
        Else
            ' The copied promotion goes into the dialog and is replaced by the dialog's Tag on
            ' close, so it carries over from one opening to the next.
            With New FrmTarjetaPromocion(Cls.Tarjeta, Cls.TarjetaPromocion_Copiada)
                .ShowDialog()
                Cls.TarjetaPromocion_Copiada = .Tag
            End With
        End If
    End Sub
#End Region

#Region "Test"
    Private Sub btnTestTarjeta_Click(sender As Object, e As EventArgs) Handles btnTestTarjeta.Click
        If dgvTarjeta.CurrentRow IsNot Nothing Then
            ' The amount defaults to 1000,00. Dots are turned into commas, so "12.5" becomes
            ' "12,5". An empty result, which is also what a cancelled InputBox returns, becomes
            ' "0".
            Dim importePrueba As String = InputBox("Indique el importe total de la liquidación a probar", "Test de la Tarjeta", "1000,00")
            importePrueba = importePrueba.Replace(".", ",")
            If importePrueba = "" Then importePrueba = "0"

            If IsNumeric(importePrueba) Then
                ' The grid's current bound card is tested with the entered amount. Non-numeric
                ' text is rejected before CDec can run.
                Cls.TestearTarjeta(dgvTarjeta.CurrentRow.DataBoundItem, True, CDec(importePrueba))
            Else
                MessageBox.Show("El importe debe ser un dato numérico.")
            End If
        End If
    End Sub
#End Region

#End Region

#Region "Planes"

#Region "ABM"
    ''' <summary>
    ''' Starts a new plan flagged "N" with these defaults: one installment, valid from today for
    ''' fifty years, closing and collection day 1, active, and no surcharge.
    ''' </summary>
    Private Sub btnNuevoPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNuevoPlan.Click
        Habilitar("P"c, True)

        Cls.TarjetaCobro = Nothing
        Cls.TarjetaCobro.EstadoFila = "N"c
        NUDCuota.Value = 1
        dtpDesdeVigencia.Value = FechaHoy
        dtpHastaVigencia.Value = FechaHoy.AddYears(50)
        txtPlan.Text = ""
        chkPlanActivo.Checked = True
        txtPago_Dias.Text = ""
        NUDCierre.Value = 1
        NUDCobro.Value = 1
        lklLocalidadPlan.Text = "Seleccionar Localidad"
        chkRecargo.Checked = False
        NUDCuota.Focus()

    End Sub
    Private Sub btnModificarPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificarPlan.Click
        If dgvTarjetaCobro.RowCount > 0 Then
            ' OrElse means the confirmation appears only when coupons already use the plan. Any
            ' answer other than No lets the edit go ahead.
            If Not Cls.ExistenPagos OrElse _
                MessageBox.Show("Existen cupones cargados con este plan. ¿Desea modificarlo de todos modos?", "Confirmación", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.None, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

                Habilitar("P"c, True)
                Cls.TarjetaCobro.EstadoFila = "U"c
            End If
        End If
    End Sub
    ''' <summary>
    ''' An active plan with coupons or formulas can only be set inactive, and only if the user
    ''' agrees. An inactive plan with either one cannot be touched. A plan with neither is deleted
    ''' outright.
    ''' </summary>
    Private Sub btnBorrarPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrarPlan.Click
        If dgvTarjetaCobro.RowCount > 0 Then
            If MessageBox.Show("¿Está seguro que desea eliminar el plan " & Cls.TarjetaCobro.plan & "?", "Confirmación", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                With Cls.TarjetaCobro
                    Dim pagos As Boolean = Cls.ExistenPagos
                    ' A plan counts as having formulas when its lst_TarjetaCuenta list has any
                    ' entries.
                    Dim formulas As Boolean = .lst_TarjetaCuenta.Count > 0
                    Dim baja As Boolean = False
                    If .activo Then
                        If pagos Then
                            baja = True
                            If MessageBox.Show("No se puede borrar el plan porque existen cupones asociados. ¿Desea colocarlo como inactivo?", "Confirmación", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                Return
                            End If
                        ElseIf formulas Then
                            baja = True
                            If MessageBox.Show("No se puede borrar el plan porque tiene fórmulas asociadas. ¿Desea colocarlo como inactivo?", "Confirmación", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                Return
                            End If
                        End If
                    Else
                        If pagos Then
                            MessageBox.Show("No se puede borrar el plan porque existen cupones asociados. Ya se encuentra inactivo.")
                            Return
                        ElseIf formulas Then
                            MessageBox.Show("No se puede borrar el plan porque tiene fórmulas asociadas. Ya se encuentra inactivo.")
                            Return
                        Else
                            'esta inactivo y no tiene pagos, procede la baja:
                        End If
                    End If
                    ' Both paths finish through the plan save, which rereads every plan control.
                    ' Deactivation works by unchecking chkPlanActivo first, so the save stores
                    ' activo False.
                    If baja Then
                        .EstadoFila = "U"c
                        chkPlanActivo.Checked = False
                        Me.btnGuardarPlan_Click(sender, e)
                    Else
                        Cls.TarjetaCobro.EstadoFila = "D"c
                        Me.btnGuardarPlan_Click(sender, e)
                    End If
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the plan panel into Cls.TarjetaCobro and links it to the current card, then persists
    ''' and commits. Any exception, including a failed CInt on the day fields, rolls back and shows
    ''' the message.
    ''' </summary>
    Private Sub btnGuardarPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarPlan.Click

        If Me.ValidateChildren Then
            With Cls
                .IniciarTrn()

                Try
                    .TarjetaCobro.desde = dtpDesdeVigencia.Value
                    .TarjetaCobro.hasta = dtpHastaVigencia.Value
                    .TarjetaCobro.tarjeta_id = Cls.Tarjeta.id
                    .TarjetaCobro.cuota = CInt(NUDCuota.Value)
                    .TarjetaCobro.plan = txtPlan.Text
                    .TarjetaCobro.activo = chkPlanActivo.Checked
                    .TarjetaCobro.tipo = cbxTipoCuota.Text
                    ' Closing-date plans store closing and collection days. Other plan types get
                    ' dia_cierre and dia_cobro set to 0.
                    If .TarjetaCobro.tipo.Contains("FECHA CIERRE") Then
                        .TarjetaCobro.dia_cierre = CInt(NUDCierre.Value)
                        .TarjetaCobro.dia_cobro = CInt(NUDCobro.Value)
                    Else
                        .TarjetaCobro.dia_cobro = 0
                        .TarjetaCobro.dia_cierre = 0
                    End If

                    ' Only plan types containing "DIAS" read the payment-days box. Every other
                    ' type stores 0.
                    If .TarjetaCobro.tipo.Contains("DIAS") Then
                        .TarjetaCobro.pago_dias = CInt(txtPago_Dias.Text)
                    Else
                        .TarjetaCobro.pago_dias = 0
                    End If

                    ' Non-numeric surcharge text is saved as 0 instead of failing the save.
                    If IsNumeric(txtRecargo.Text) Then
                        .TarjetaCobro.recargo = CDec(txtRecargo.Text)
                    Else
                        .TarjetaCobro.recargo = 0
                    End If

                    ' Stores the id of whichever surcharge service is selected, including the
                    ' "(Seleccionar...)" placeholder.
                    .TarjetaCobro.servicio_id = CInt(cbxRecargoServicio.SelectedValue)

                    .PersistirTarjetaCobro("")
                    .gettrn.Commit()
                    MessageBox.Show("¡Exito!" & vbNewLine & "La cuota fue registrada con éxito", "¡Alta Exitosa!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' A successful save leaves edit mode through the cancel path. A failed save
                    ' stays in edit mode so the user can correct the data.
                    btnCancelarPlan_Click(sender, e)
                Catch ex As Exception
                    .gettrn.Rollback()
                    MessageBox.Show(ex.Message)
                End Try
            End With
        End If
    End Sub
    ''' <summary>
    ''' Leaves plan edit mode, discards the card's plan list and the current card, and hands control
    ''' back to the card grid's selection handler.
    ''' </summary>
    Private Sub btnCancelarPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelarPlan.Click
        Habilitar("P"c, False)
        Cls.Tarjeta.lst_TarjetaCobro = Nothing
        Cls.Tarjeta = Nothing
        dgvTarjeta_SelectionChanged(Nothing, Nothing)
    End Sub
#End Region

#End Region

End Class
