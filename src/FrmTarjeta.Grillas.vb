' Keeps the card editor's three grids and their detail fields in step. Selecting a card in
' dgvTarjeta loads its plans (tarjeta_cobro) into dgvTarjetaCobro. Selecting a plan fills the plan
' fields, and selecting a tarjeta_cuenta row fills the formula fields. Each SelectionChanged
' handler stores its current item in Cls.Tarjeta, Cls.TarjetaCobro or Cls.TarjetaCuenta before
' filling fields, and later handlers read what earlier ones stored. calculoPor decides the
' formulas' source: with "L" they hang off the card, with "C" off the selected plan. Each list
' rebuild is followed by ResetBindings and a repaint, since row colours mark inactive and
' locality-invalid entries.
Imports modEstilos.ClsEstilos
Imports modEntities
Imports modEntities.ClsMain
Imports MySql.Data.MySqlClient

Partial Public Class FrmTarjeta
    Inherits System.Windows.Forms.Form

    Private Sub dgvTarjeta_SelectionChanged(sender As Object, e As EventArgs) Handles dgvTarjeta.SelectionChanged

        If dgvTarjeta.SelectedRows.Count > 0 Then
            ' Takes the card at the binding source's current position rather than the grid's
            ' CurrentRow. Everything below reads from Cls.Tarjeta, so it must be set first.
            Cls.Tarjeta = bgsTarjeta.Item(bgsTarjeta.Position)

            ' Called right after Cls.Tarjeta changes, before .lst_Tarjeta and the other lists
            ' below are read.
            Cls.CargarTarjetasHijas()

            With Cls.Tarjeta
                txtNombre.Text = .nombre
                cbxTipo.SelectedItem = .tipo

                cbxTarjetaPadre.SelectedValue = .padre_id

                chkActiva.Checked = .activo
                ' A cuenta_id of 0 means no account is linked, so .Cuenta is read only when the id
                ' is nonzero.
                If .cuenta_id <> 0 Then txtCuenta.Text = .Cuenta.descripcion Else txtCuenta.Text = ""
                txtCuit.Text = .cuit
                lblBancos.Text = .v_bancos
                lblNrosComercio.Text = .v_nrosComercio

                With bgsTarjetaCobro
                    ' A plan is listed only if it is active or chkMostrarPlanesInactivos is
                    ' checked, and only if it is valid for the branch's locality or
                    ' chkPlanesValidos is checked. The same filter is repeated in both checkbox
                    ' handlers, so change all three together.
                    ' Emptied first: Mono's grid moves to the old position before a shorter list
                    ' corrects it, and throws.
                    .DataSource = Nothing
                    .DataSource = (From t As tarjeta_cobro In Cls.Tarjeta.lst_TarjetaCobro
                                    Where (t.activo OrElse chkMostrarPlanesInactivos.Checked) AndAlso
                                        (t.get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) OrElse chkPlanesValidos.Checked)
                                    Order By t.cuota).ToList
                End With
                ' Passing False refreshes the bound values without re-reading the schema. The
                ' repaint that follows is needed because rebuilt rows lose their per-row colours.
                bgsTarjetaCobro.ResetBindings(False)
                PintarGrillaPlanes()

                ' In "L" mode the formulas belong to the card, so they reload here. In "C" mode
                ' they reload when a plan is selected instead.
                If calculoPor = "L" Then
                    With bgsTarjetaCuenta
                        .DataSource = (From tc As tarjeta_cuenta In Cls.Tarjeta.lst_TarjetaCuenta
                             Where tc.get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) OrElse
                             chkFormulasValidas.Checked
                             Order By tc.orden).ToList
                    End With
                    bgsTarjetaCuenta.ResetBindings(False)
                    PintarGrillaFormulas()
                End If

                ' Plans can be edited only when the card's lst_Tarjeta is empty. In "L" mode
                ' formulas stay editable regardless. Or evaluates both sides, which is harmless
                ' here.
                tsPlanes.Enabled = (.lst_Tarjeta.Count = 0)
                tsFormulas.Enabled = calculoPor = "L" Or (.lst_Tarjeta.Count = 0)

            End With
        Else
            ' With no card selected, only the plan list and the card fields are reset. chkActiva
            ' defaults to checked, so a new card starts active.
            bgsTarjetaCobro.DataSource = Nothing
            bgsTarjetaCobro.ResetBindings(False)
            txtNombre.Text = ""
            chkActiva.Checked = True

            txtCuenta.Text = ""
        End If
    End Sub

    Private Sub dgvTarjetaCobro_SelectionChanged(sender As Object, e As EventArgs) Handles dgvTarjetaCobro.SelectionChanged

        If dgvTarjetaCobro.SelectedRows.Count > 0 Then
            ' Reads the plan from the grid's CurrentRow, so it is always the item actually shown
            ' in that row.
            Cls.TarjetaCobro = dgvTarjetaCobro.CurrentRow.DataBoundItem

            With Cls.TarjetaCobro
                dtpDesdeVigencia.Value = .desde
                dtpHastaVigencia.Value = .hasta
                NUDCuota.Value = .cuota
                txtPlan.Text = .plan
                chkPlanActivo.Checked = .activo
                cbxTipoCuota.Text = .tipo
                txtPago_Dias.Text = .pago_dias

                ' A nonzero recargo is what marks a plan as having a surcharge. There is no
                ' separate flag.
                If .recargo <> 0 Then chkRecargo.Checked = True Else chkRecargo.Checked = False
                txtRecargo.Text = .recargo
                cbxRecargoServicio.SelectedValue = .servicio_id

                ' A day of 0 or less falls back to the control's Minimum. For example, dia_cierre
                ' = 0 shows NUDCierre.Minimum rather than raising an out-of-range error.
                If IsNumeric(.dia_cierre) AndAlso .dia_cierre > 0 Then NUDCierre.Value = .dia_cierre Else NUDCierre.Value = NUDCierre.Minimum

                If IsNumeric(.dia_cobro) AndAlso .dia_cobro > 0 Then NUDCobro.Value = .dia_cobro Else NUDCobro.Value = NUDCobro.Minimum

                ' SelectedIndexChanged fires only when the index actually changes. Calling the
                ' handler directly keeps field visibility right even when the new plan has the
                ' same tipo.
                cbxTipoCuota_SelectedIndexChanged(Nothing, Nothing)

                If .localidad_id > 0 Then lklLocalidadPlan.Text = .Localidad.nombre Else lklLocalidadPlan.Text = "Seleccionar Localidad"

                ' In "C" mode each plan carries its own formulas, so they are rebuilt from
                ' Cls.TarjetaCobro on every plan change.
                If calculoPor = "C" Then
                    With bgsTarjetaCuenta
                        ' Emptied first, as the plans above.
                        .DataSource = Nothing
                        .DataSource = (From tc As tarjeta_cuenta In Cls.TarjetaCobro.lst_TarjetaCuenta
                            Where tc.get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) OrElse
                            chkFormulasValidas.Checked
                            Order By tc.orden).ToList
                    End With
                    bgsTarjetaCuenta.ResetBindings(False)
                    PintarGrillaFormulas()
                End If
            End With
        Else

            ' With no plan selected, "L" mode still shows the card's formulas. "C" mode has no
            ' plan to read them from, so the list is cleared.
            If calculoPor = "L" Then

                With bgsTarjetaCuenta
                    ' Emptied first, as the plans above.
                    .DataSource = Nothing
                    .DataSource = (From tc As tarjeta_cuenta In Cls.Tarjeta.lst_TarjetaCuenta
                             Where tc.get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) OrElse
                             chkFormulasValidas.Checked
                             Order By tc.orden).ToList
                End With
            Else
                bgsTarjetaCuenta.DataSource = Nothing
            End If

            bgsTarjetaCuenta.ResetBindings(False)
            PintarGrillaFormulas()

            ' Defaults for a new plan: one installment, "DIAS" payment type with 0 days, and day 1
            ' for closing and collection.
            NUDCuota.Value = 1
            txtPlan.Text = ""
            chkPlanActivo.Checked = True

            cbxTipoCuota.Text = "DIAS"
            ' The integer 0 is converted implicitly to the text "0".
            txtPago_Dias.Text = 0

            NUDCierre.Value = 1
            NUDCobro.Value = 1

            lklLocalidadPlan.Text = "Seleccionar Localidad"
        End If
    End Sub

    Private Sub dgvTarjetaCuenta_SelectionChanged(sender As Object, e As EventArgs) Handles dgvTarjetaCuenta.SelectionChanged

        If dgvTarjetaCuenta.SelectedRows.Count > 0 Then
            Cls.TarjetaCuenta = dgvTarjetaCuenta.CurrentRow.DataBoundItem
            With Cls.TarjetaCuenta
                cbxPercepcion.SelectedValue = .tarjeta_percepcion_id
                dtpDesdeCuenta.Value = .desde
                ' An end date equal to the fixed value compared here means the formula has no end.
                ' That clears chkHastaCuenta, and its handler then disables dtpHastaCuenta.
                chkHastaCuenta.Checked = .hasta <> "1900-01-01 00:00:00"
                dtpHastaCuenta.Value = .hasta
                txtFormula.Text = .v_formula
                NUDOrden.Value = .orden
                If .localidad_id > 0 Then lklLocalidadCuenta.Text = .Localidad.nombre Else lklLocalidadCuenta.Text = "Seleccionar Localidad"

                If .lst_TarjetaRestriccion.Count = 0 Then lklAgregarRestriccion.Text = "Agregar Restricción" Else lklAgregarRestriccion.Text = "Modificar Restricción"
            End With
        Else
            ' Defaults for a new formula: valid from today, an end date one year ahead but
            ' disabled, and order 1.
            dtpDesdeCuenta.Value = FechaHoy
            chkHastaCuenta.Checked = False
            dtpHastaCuenta.Value = FechaHoy.AddYears(1)
            NUDOrden.Value = 1
            txtFormula.Text = ""
            lklLocalidadCuenta.Text = "Seleccionar Localidad"
            lklAgregarRestriccion.Text = "Agregar Restricción"
        End If
    End Sub

    ''' <summary>
    ''' Runs only for keys that reach the form. When a child control has focus, that depends on the
    ''' form's KeyPreview setting.
    ''' </summary>
    Private Sub FrmTarjeta_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub txtFormula_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFormula.KeyPress
        ' Any character outside digits, comma, dot, + * - / \ ^, uppercase E, parentheses and
        ' backspace (Chr(8)) is swallowed. For example, "e" is blocked but "E" is accepted.
        If String.Concat("0123456789,.+*-/\^E()", Chr(8)).IndexOf(e.KeyChar) < 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Visibility follows substrings of the text, not the index. "DIAS" shows only the days box,
    ''' text with "FECHA CIERRE" shows the closing and collection days, and text with neither hides
    ''' all six controls.
    ''' </summary>
    Private Sub cbxTipoCuota_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTipoCuota.SelectedIndexChanged
        lblDias.Visible = cbxTipoCuota.Text.Contains("DIAS")
        txtPago_Dias.Visible = cbxTipoCuota.Text.Contains("DIAS")
        lblDiaCierre.Visible = cbxTipoCuota.Text.Contains("FECHA CIERRE")
        lblDiaCobro.Visible = cbxTipoCuota.Text.Contains("FECHA CIERRE")
        NUDCierre.Visible = cbxTipoCuota.Text.Contains("FECHA CIERRE")
        NUDCobro.Visible = cbxTipoCuota.Text.Contains("FECHA CIERRE")

    End Sub

    ''' <summary>
    ''' Both plan checkboxes rebuild the list from both checkbox states, so toggling either one
    ''' gives the combined result.
    ''' </summary>
    Private Sub chkMostrarPlanesInactivos_CheckedChanged(sender As Object, e As EventArgs) Handles chkMostrarPlanesInactivos.CheckedChanged
        bgsTarjetaCobro.DataSource = (From tc As tarjeta_cobro In Cls.Tarjeta.lst_TarjetaCobro
                        Where (tc.activo OrElse chkMostrarPlanesInactivos.Checked) AndAlso
                            (tc.get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) OrElse
                            chkPlanesValidos.Checked)
                        Order By tc.cuota).ToList
        bgsTarjetaCobro.ResetBindings(False)
        PintarGrillaPlanes()
    End Sub

    Private Sub chkPlanesValidos_CheckedChanged(sender As Object, e As EventArgs) Handles chkPlanesValidos.CheckedChanged
        bgsTarjetaCobro.DataSource = (From tc As tarjeta_cobro In Cls.Tarjeta.lst_TarjetaCobro
                        Where (tc.activo OrElse chkMostrarPlanesInactivos.Checked) AndAlso
                            (tc.get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) OrElse
                            chkPlanesValidos.Checked)
                        Order By tc.cuota).ToList
        bgsTarjetaCobro.ResetBindings(False)

        PintarGrillaPlanes()
    End Sub

    Private Sub chkFormulasValidas_CheckedChanged(sender As Object, e As EventArgs) Handles chkFormulasValidas.CheckedChanged
        ' In "C" mode with no plan selected there is no plan to take formulas from, so the grid is
        ' emptied.
        If calculoPor = "C" AndAlso dgvTarjetaCobro.SelectedRows.Count = 0 Then
            bgsTarjetaCuenta.DataSource = Nothing
        ElseIf calculoPor = "C" Then

            bgsTarjetaCuenta.DataSource = (From tc As tarjeta_cuenta In Cls.TarjetaCobro.lst_TarjetaCuenta
                         Where tc.get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) OrElse
                         chkFormulasValidas.Checked
                         Order By tc.orden).ToList
        Else
            bgsTarjetaCuenta.DataSource = (From tc As tarjeta_cuenta In Cls.Tarjeta.lst_TarjetaCuenta
                         Where tc.get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) OrElse
                         chkFormulasValidas.Checked
                         Order By tc.orden).ToList
        End If

        bgsTarjetaCuenta.ResetBindings(False)

        PintarGrillaFormulas()
    End Sub

    Private Sub chkHastaCuenta_CheckedChanged(sender As Object, e As EventArgs) Handles chkHastaCuenta.CheckedChanged
        dtpHastaCuenta.Enabled = chkHastaCuenta.Checked
    End Sub

    ''' <summary>
    ''' Each row must be bound to a tarjeta, or the cast fails. Inactive cards borrow
    ''' chkMostrarPlanesInactivos's colour.
    ''' </summary>
    Private Sub PintarGrillaTarjetas()
        For Each Row As DataGridViewRow In dgvTarjeta.Rows

            With Row.DefaultCellStyle

                If CType(Row.DataBoundItem, tarjeta).activo Then
                    .ForeColor = celForeCol
                    .SelectionForeColor = celSelForeCol
                Else
                    .ForeColor = chkMostrarPlanesInactivos.ForeColor
                    .SelectionForeColor = chkMostrarPlanesInactivos.ForeColor
                End If
            End With

        Next
    End Sub

    ''' <summary>
    ''' A plan row gets one of three looks. Active and valid for the branch's locality uses the
    ''' normal colours; active but invalid is OrangeRed; inactive uses chkMostrarPlanesInactivos's
    ''' colour. The selection colour also depends on calculoPor: "C" uses the normal or
    ''' chkFormulasValidas colour, and "L" always uses chkMostrarPlanesInactivos's colour.
    ''' </summary>
    Private Sub PintarGrillaPlanes()


        For Each Row As DataGridViewRow In dgvTarjetaCobro.Rows

            With Row.DefaultCellStyle

                If CType(Row.DataBoundItem, tarjeta_cobro).activo Then
                    If CType(Row.DataBoundItem, tarjeta_cobro).get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) Then
                        .ForeColor = celForeCol
                        .SelectionForeColor = IIf(calculoPor = "C", celSelForeCol, chkMostrarPlanesInactivos.ForeColor)
                    Else
                        .ForeColor = Color.OrangeRed
                        .SelectionForeColor = IIf(calculoPor = "C", chkFormulasValidas.ForeColor, chkMostrarPlanesInactivos.ForeColor)
                    End If
                Else
                    .ForeColor = chkMostrarPlanesInactivos.ForeColor
                    .SelectionForeColor = chkMostrarPlanesInactivos.ForeColor
                End If
            End With

        Next
    End Sub

    Private Sub PintarGrillaFormulas()

        ''Si la fórmula es inválida y no se pueden elegir fórmulas inválidas, pinta la celda de gris
        For Each Row As DataGridViewRow In dgvTarjetaCuenta.Rows
            With Row.DefaultCellStyle

                ' Validity is checked against the session branch's localidad_id, the same test the
                ' list filters use.
                If CType(Row.DataBoundItem, tarjeta_cuenta).get_v_valido(ClsVariablesSesion.Instancia.Sucursal.localidad_id) Then
                    .ForeColor = celForeCol
                    .SelectionForeColor = celSelForeCol
                Else
                    .ForeColor = chkFormulasValidas.ForeColor
                    .SelectionForeColor = chkFormulasValidas.ForeColor
                End If
            End With
        Next

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        ' Builds a coupon for the current plan only to compute the message below. The handler
        ' stores j nowhere.
        Dim j As New pago_tarjeta With {
            .tarjeta_cobro_id = Cls.TarjetaCobro.id,
            .fecha = FechaHoy
        }

        ' InputBox returns "" on Cancel, so nothing is shown then. Date.TryParse follows the
        ' current culture rather than the format given in the prompt, and text it cannot read asks
        ' again.
        Dim r As String = InputBox("Indique la fecha del cupón, en el formato ""dd/mm/aa""", "Fecha de cupón", FechaHoy.ToShortDateString)
        Dim d As Date
        Do While r <> "" AndAlso Not Date.TryParse(r, d)
            r = InputBox("Indique la fecha del cupón, en el formato ""dd/mm/aa""", "Fecha de cupón", FechaHoy.ToShortDateString)
        Loop

        If r <> "" Then
            ' fecha is replaced with the entered date before FechadeCobro is read for the message.
            j.fecha = d
            Call MessageBox.Show("La fecha del cupón es " & j.fecha.ToShortDateString & ". La fecha de Cobro es: " & j.FechadeCobro.ToString)
        End If
    End Sub
End Class
