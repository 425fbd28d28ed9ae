' Handles the card form's editing of plan options and of formulas (tarjeta_cuenta), in one of two
' modes held in calculoPor: "C" for coupon formulas tied to the selected plan row, and "L" for
' settlement formulas tied to the selected card. New and Modify enable the formula panel and fill
' the cmtOperadores menu, whose items append their text to txtFormula. Save runs every Validating
' handler below, copies the controls into Cls.TarjetaCuenta, verifies and tests the formula, and
' persists it in a transaction. Delete marks the row and reuses the save path. The plan, card and
' formula being edited are shared through Cls.TarjetaCobro, Cls.Tarjeta and Cls.TarjetaCuenta.
Imports modEntities
Imports modFunciones.FuncUtiles

Partial Public Class FrmTarjeta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The chosen locality comes back in dlg.Tag. Both the entity and its id are set so they stay
    ''' in step, and cancelling the dialog leaves the plan unchanged.
    ''' </summary>
    Private Sub lklLocalidadPlan_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklLocalidadPlan.LinkClicked
        Dim dlg As New modGeografia.DlgLocalidad(ClsVariablesSesion.Instancia)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cls.TarjetaCobro.Localidad = dlg.Tag
            Cls.TarjetaCobro.localidad_id = Cls.TarjetaCobro.Localidad.id
            lklLocalidadPlan.Text = Cls.TarjetaCobro.Localidad.nombre
        End If
    End Sub

    Private Sub txtRecargo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRecargo.KeyPress
        ' The key is replaced by whatever contDecimal returns, so contDecimal decides which
        ' characters reach the surcharge box.
        e.KeyChar = contDecimal(txtRecargo, e.KeyChar, False, 4)
    End Sub
    Private Sub chkRecargo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRecargo.CheckedChanged
        ' The fields are editable only when the box is both checked and enabled. A checked but
        ' disabled box keeps its values, and only unchecking resets the percentage to "0" and the
        ' service to the first item.
        If chkRecargo.Checked And chkRecargo.Enabled Then
            txtRecargo.Enabled = True
            cbxRecargoServicio.Enabled = True
        Else
            txtRecargo.Enabled = False
            cbxRecargoServicio.Enabled = False
            If Not chkRecargo.Checked Then
                txtRecargo.Text = "0"
                cbxRecargoServicio.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' A localidad_id of 0 means no locality, and the label goes back to the same prompt text used
    ''' elsewhere.
    ''' </summary>
    Private Sub btnQuitarLocPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitarLocPlan.Click
        Cls.TarjetaCobro.Localidad = Nothing
        Cls.TarjetaCobro.localidad_id = 0
        lklLocalidadPlan.Text = "Seleccionar Localidad"
    End Sub

    ''' <summary>
    ''' The dot-to-comma swap lets "100.50" be typed for "100,50", matching the comma default. An
    ''' empty reply, which is also what InputBox returns on Cancel, is tested as 0.
    ''' </summary>
    Private Sub EjecutarTestDelPlanToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EjecutarTestDelPlanToolStripMenuItem.Click
        If dgvTarjetaCobro.CurrentRow IsNot Nothing Then
            Dim imp = InputBox("Indique el importe del cupón de prueba", "Test del Plan", "100,00")
            imp = imp.Replace(".", ",")
            If imp = "" Then imp = "0"
            If IsNumeric(imp) Then
                Cls.TestearPlan(dgvTarjetaCobro.CurrentRow.DataBoundItem, True, CDec(imp))
            Else
                MessageBox.Show("El importe debe ser un dato numérico.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new formula needs a selected row in the grid for the current mode. It defaults to order 1,
    ''' valid from today to fifty years ahead, with no locality and an empty text.
    ''' </summary>
    Private Sub btnNuevaFormula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNuevaFormula.Click
        If (calculoPor = "C" And dgvTarjetaCobro.CurrentRow IsNot Nothing) _
        Or (calculoPor = "L" And dgvTarjeta.CurrentRow IsNot Nothing) Then
            Habilitar("F"c, True)
            Cls.TarjetaCuenta = Nothing
            NUDOrden.Value = 1
            dtpDesdeCuenta.Value = ClsMain.FechaHoy
            dtpHastaCuenta.Value = ClsMain.FechaHoy.AddYears(50)
            lklLocalidadCuenta.Text = "Seleccionar Localidad"
            txtFormula.Text = ""
            ' The new formula is linked by id to the selected plan in coupon mode, or to the
            ' selected card in settlement mode.
            If calculoPor = "C" Then
                CargarOperandos()
                Cls.TarjetaCobro = dgvTarjetaCobro.CurrentRow.DataBoundItem
                Cls.TarjetaCuenta.tarjeta_cobro_id = Cls.TarjetaCobro.id
            Else
                CargarOperandosLiquidacion()
                Cls.Tarjeta = dgvTarjeta.CurrentRow.DataBoundItem
                Cls.TarjetaCuenta.tarjeta_id = Cls.Tarjeta.id
            End If
        End If
    End Sub

    ''' <summary>
    ''' The delete is confirmed first, with No as the default button. FormulaEsReferenciada returns
    ''' the plans that use the formula, and an empty string means none. When there are references, a
    ''' second prompt proceeds on any answer except No.
    ''' </summary>
    Private Sub btnBorrarFormula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrarFormula.Click
        If dgvTarjetaCuenta.RowCount > 0 Then
            If MessageBox.Show("¿Está seguro que desea eliminar la cuenta " + Cls.TarjetaCuenta.v_percepcion_descripcion + "?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Dim plans As String = Cls.FormulaEsReferenciada()
                If plans = "" OrElse MessageBox.Show("Esta fórmula es utilizada en " + plans + " y quedará inconsistente." & Chr(13) + Chr(10) + "¿Desea eliminarla de todas formas?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    ' Marking the row "D" and passing this button as sender makes the save handler
                    ' skip verification and testing and just persist the deletion.
                    Cls.TarjetaCuenta.EstadoFila = "D"c
                    btnGuardarFormula_Click(sender, e)
                End If
            End If
        End If
    End Sub

    Private Sub btnModificarFormula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificarFormula.Click
        If dgvTarjetaCuenta.RowCount > 0 Then
            Habilitar("F"c, True)
            If calculoPor = "C" Then
                CargarOperandos()
            Else
                CargarOperandosLiquidacion()
            End If
        End If
    End Sub

    ''' <summary>
    ''' ValidateChildren fires every Validating handler in this file, and any handler that sets
    ''' e.Cancel stops the save before anything is copied.
    ''' </summary>
    Private Sub btnGuardarFormula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarFormula.Click
        If ValidateChildren() Then
            With Cls.TarjetaCuenta
                ' The order comes from the decimal NUDOrden value.
                .tarjeta_percepcion_id = CInt(cbxPercepcion.SelectedValue)
                .desde = dtpDesdeCuenta.Value
                If chkHastaCuenta.Checked Then
                    .hasta = dtpHastaCuenta.Value
                Else
                    ' A formula saved without an end date gets 1900-01-01, which the grids list as
                    ' still in force.
                    .hasta = CDate("1900-01-01 00:00:00")
                End If
                .orden = NUDOrden.Value
                ' A total is stored as "[@x]" and shown as "[Σx]" (v_formula); the calculation reads the "@" form.
                .formula = txtFormula.Text.Replace("Σ", "@")
                ' A deletion always passes. Otherwise the formula is verified against its locality
                ' with the checker for the current mode, and a False result stops the save
                ' silently at this point.
                Dim vali As Boolean = False
                If sender Is btnBorrarFormula Then
                    vali = True
                ElseIf calculoPor = "C" Then
                    vali = Cls.VerificarFormula(.localidad_id)
                Else
                    vali = Cls.VerificarFormulaLiquidacion(.localidad_id)
                End If
                If vali Then
                    If sender IsNot btnBorrarFormula Then 'Se testea sólo si no se va a borrar la formula
                        If calculoPor = "C" Then
                            Cls.TestearPlan(Cls.TarjetaCobro, False, 0)
                        Else
                            Cls.TestearTarjeta(Cls.Tarjeta, False, 0)
                        End If
                    End If
                    ' Persisting happens only between IniciarTrn and Commit. Any exception rolls
                    ' the transaction back and shows its message, leaving the panel open for
                    ' correction.
                    Cls.IniciarTrn()
                    Dim result As Boolean = False
                    Try
                        Cls.PersistirTarjetaCuenta()

                        Cls.gettrn.Commit()
                        result = True
                        MessageBox.Show("¡Exito!" & Chr(13) & Chr(10) & "La cuenta fue registrada con éxito", "¡Alta Exitosa!", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As Exception
                        Cls.gettrn.Rollback()
                        MessageBox.Show(ex.Message)
                    End Try
                    ' result is True only after a commit. A successful save resets the formula
                    ' panel, and in settlement mode also the plan panel.
                    If result Then
                        If calculoPor = "L" Then
                            btnCancelarPlan_Click(sender, e)
                        End If
                        btnCancelarFormula_Click(sender, e)
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' The panel is disabled and the cached formula list and plan are dropped. The plan grid's
    ''' selection handler is then run by hand, so the state is rebuilt by the same code that runs
    ''' when the selected plan changes.
    ''' </summary>
    Private Sub btnCancelarFormula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelarFormula.Click
        Habilitar("F"c, False)
        Cls.TarjetaCobro.lst_TarjetaCuenta = Nothing

        Cls.TarjetaCobro = Nothing
        dgvTarjetaCobro_SelectionChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The percepciones combo is refilled only when the dialog returns OK. The cached list is set
    ''' to Nothing before it is read again.
    ''' </summary>
    Private Sub btnNuevaPercepcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevaPercepcion.Click
        Dim frmPer As New FrmPercepciones With {.MdiParent = Nothing}
        Dim DR As DialogResult = frmPer.ShowDialog
        If DR = Windows.Forms.DialogResult.OK Then
            ClsEnumerados.Instancia.lst_tarjeta_percepcion = Nothing
            ' The match is on the upper-cased tipo, so in settlement mode a tipo of "Liquidacion
            ' mensual" is included.
            Dim filtro As String = If(calculoPor = "C", "CUPON", "LIQUIDACION")
            cbxPercepcion.DataSource = (From p In ClsEnumerados.Instancia.lst_tarjeta_percepcion Where p.tipo.ToUpper.Contains(filtro)).ToList
        End If
    End Sub

    ''' <summary>
    ''' Same as the plan's locality picker, but applied to the formula being edited.
    ''' </summary>
    Private Sub lklLocalidadCuenta_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklLocalidadCuenta.LinkClicked
        Dim dlg As New modGeografia.DlgLocalidad(ClsVariablesSesion.Instancia)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cls.TarjetaCuenta.Localidad = dlg.Tag
            Cls.TarjetaCuenta.localidad_id = Cls.TarjetaCuenta.Localidad.id
            lklLocalidadCuenta.Text = Cls.TarjetaCuenta.Localidad.nombre
        End If
    End Sub

    Private Sub btnQuitarLocCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitarLocCuenta.Click
        Cls.TarjetaCuenta.Localidad = Nothing
        Cls.TarjetaCuenta.localidad_id = 0
        lklLocalidadCuenta.Text = "Seleccionar Localidad"
    End Sub

    Private Sub lklAgregarRestriccion_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklAgregarRestriccion.LinkClicked
        ' An id of 0 means the formula has not been saved yet, and restrictions are attached to a
        ' saved formula.
        If Cls.TarjetaCuenta.id = 0 Then
            MessageBox.Show("Guarde la cuenta antes de agregar una restricción.")
            Exit Sub
        End If
        Dim frm As New FrmTarjetaRestricciones(Cls.TarjetaCuenta)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Switching to coupon mode happens only when another mode is active, so clicking the active
    ''' link does nothing.
    ''' </summary>
    Private Sub lklFormulasCupon_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklFormulasCupon.LinkClicked
        If calculoPor <> "C" Then
            calculoPor = "C"c
            cbxPercepcion.DataSource = (From p In ClsEnumerados.Instancia.lst_tarjeta_percepcion Where p.tipo.ToUpper.Contains("CUPON")).ToList
            ' The formula toolbar is enabled only when the card's lst_Tarjeta is empty. When that
            ' list has items, the formula grid is left without a source.
            tsFormulas.Enabled = Cls.Tarjeta.lst_Tarjeta.Count = 0
            gbxCuentas.Text = "Cuentas Relacionadas al Plan"
            PintarGrillaPlanes()
            ' The active mode's link is shown bold and black on its mode colour, and the other
            ' link is shown regular on grey.
            lklFormulasCupon.Font = New System.Drawing.Font("Verdana", 9, System.Drawing.FontStyle.Bold)
            lklFormulasCupon.LinkColor = Color.Black
            lklFormulasCupon.BackColor = colorVerde

            lklFormulasLiquidacion.Font = New System.Drawing.Font("Verdana", 8, System.Drawing.FontStyle.Regular)
            lklFormulasLiquidacion.LinkColor = colorRes2
            lklFormulasLiquidacion.BackColor = colorGris
            If Cls.Tarjeta.lst_Tarjeta.Count > 0 Then
                bgsTarjetaCuenta.DataSource = Nothing
            Else
                ' Only formulas still in force (hasta after today, or no end date) are listed, sorted
                ' by orden.
                bgsTarjetaCuenta.DataSource = (From tc As tarjeta_cuenta In Cls.TarjetaCobro.lst_TarjetaCuenta Where tc.hasta > ClsMain.FechaHoy OrElse tc.hasta = CDate("1900-01-01 00:00:00") Order By tc.orden).ToList
            End If
            bgsTarjetaCuenta.ResetBindings(False)
            PintarGrillaFormulas()
        End If
    End Sub

    ''' <summary>
    ''' Settlement mode always enables the toolbar and lists the card's own formulas with the same
    ''' in-force filter and ordering as coupon mode.
    ''' </summary>
    Private Sub lklFormulasLiquidacion_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklFormulasLiquidacion.LinkClicked
        If calculoPor <> "L" Then
            calculoPor = "L"c
            cbxPercepcion.DataSource = (From p In ClsEnumerados.Instancia.lst_tarjeta_percepcion Where p.tipo.ToUpper.Contains("LIQUIDACION")).ToList
            tsFormulas.Enabled = True
            gbxCuentas.Text = "Cuentas Relacionadas a la Tarjeta"
            PintarGrillaPlanes()

            lklFormulasLiquidacion.Font = New System.Drawing.Font("Verdana", 9, System.Drawing.FontStyle.Bold)
            lklFormulasLiquidacion.LinkColor = Color.Black
            lklFormulasLiquidacion.BackColor = colorNaranja

            lklFormulasCupon.Font = New System.Drawing.Font("Verdana", 8, System.Drawing.FontStyle.Regular)
            lklFormulasCupon.LinkColor = colorRes2
            lklFormulasCupon.BackColor = colorGris

            bgsTarjetaCuenta.DataSource = (From tc As tarjeta_cuenta In Cls.Tarjeta.lst_TarjetaCuenta Where tc.hasta > ClsMain.FechaHoy OrElse tc.hasta = CDate("1900-01-01 00:00:00") Order By tc.orden).ToList
            bgsTarjetaCuenta.ResetBindings(False)
            PintarGrillaFormulas()
        End If
    End Sub

    ''' <summary>
    ''' Builds the coupon operand menu: the two fixed coupon amounts, followed by one item per
    ''' formula of the current plan, showing its fx_name.
    ''' </summary>
    Private Sub CargarOperandos()
        cmtOperadores.Items.Clear()
        tsmi = New ToolStripMenuItem
        tsmi.Size = New System.Drawing.Size(152, 22)
        AddHandler tsmi.Click, AddressOf tsmiInsertarSeleccion
        tsmi.Name = "tsmiImporteCupon"
        tsmi.Text = "[importe_cupon]"
        cmtOperadores.Items.Add(tsmi)
        tsmi = New ToolStripMenuItem
        tsmi.Size = New System.Drawing.Size(152, 22)
        AddHandler tsmi.Click, AddressOf tsmiInsertarSeleccion
        tsmi.Name = "tsmiImporteCuponDesc"
        tsmi.Text = "[importe_cupon_desc]"
        cmtOperadores.Items.Add(tsmi)

        For Each tc In Cls.TarjetaCobro.lst_TarjetaCuenta
            tsmi = New ToolStripMenuItem
            tsmi.Name = "tsmi" + tc.Tarjeta_Percepcion.fx_name
            tsmi.Size = New System.Drawing.Size(152, 22)
            tsmi.Text = tc.Tarjeta_Percepcion.fx_name
            AddHandler tsmi.Click, AddressOf tsmiInsertarSeleccion
            cmtOperadores.Items.Add(tsmi)
        Next
    End Sub

    Private Sub CargarOperandosLiquidacion()
        cmtOperadores.Items.Clear()
        tsmi = New ToolStripMenuItem
        tsmi.Size = New System.Drawing.Size(152, 22)
        AddHandler tsmi.Click, AddressOf tsmiInsertarSeleccion
        tsmi.Name = "tsmiSum_importe_cupon"
        tsmi.Text = "[Σimporte_cupon]"
        cmtOperadores.Items.Add(tsmi)
        tsmi = New ToolStripMenuItem
        tsmi.Size = New System.Drawing.Size(152, 22)
        AddHandler tsmi.Click, AddressOf tsmiInsertarSeleccion
        tsmi.Name = "tsmiSum_importe_cupon_desc"
        tsmi.Text = "[Σimporte_cupon_desc]"
        cmtOperadores.Items.Add(tsmi)
        Dim sep As New ToolStripSeparator
        ' "P" percepciones are offered only when the card has lst_Tarjeta entries, and a separator
        ' then divides them from the "T" group.
        If Cls.Tarjeta.lst_Tarjeta.Count > 0 Then
            For Each tp In Cls.GetPercepcionesAAcumular("P")
                tsmi = New ToolStripMenuItem
                tsmi.Name = "tsmiSum_" + tp.fx_name
                tsmi.Size = New System.Drawing.Size(152, 22)
                tsmi.Text = tp.fx_name.Replace("[", "[Σ")
                AddHandler tsmi.Click, AddressOf tsmiInsertarSeleccion
                cmtOperadores.Items.Add(tsmi)
            Next
            cmtOperadores.Items.Add(sep)
        End If
        For Each tp In Cls.GetPercepcionesAAcumular("T")
            tsmi = New ToolStripMenuItem
            tsmi.Name = "tsmiSum_" + tp.fx_name
            tsmi.Size = New System.Drawing.Size(152, 22)
            tsmi.Text = tp.fx_name.Replace("[", "[Σ")
            AddHandler tsmi.Click, AddressOf tsmiInsertarSeleccion
            cmtOperadores.Items.Add(tsmi)
        Next
        ' When "P" items were added but "T" yielded none, the separator would end the menu, so it
        ' is removed. When the "P" block did not run, the separator was never added and this check
        ' is False.
        If cmtOperadores.Items(cmtOperadores.Items.Count - 1) Is sep Then
            cmtOperadores.Items.Remove(sep)
        End If
        ' A fresh separator is added only if card formulas follow it.
        If Cls.Tarjeta.lst_TarjetaCuenta.Count > 0 Then
            sep = New ToolStripSeparator
            cmtOperadores.Items.Add(sep)
        End If
        For Each tc In Cls.Tarjeta.lst_TarjetaCuenta
            tsmi = New ToolStripMenuItem
            tsmi.Name = "tsmi_" + tc.Tarjeta_Percepcion.fx_name
            tsmi.Size = New System.Drawing.Size(152, 22)
            tsmi.Text = tc.Tarjeta_Percepcion.fx_name
            AddHandler tsmi.Click, AddressOf tsmiInsertarSeleccion
            cmtOperadores.Items.Add(tsmi)
        Next
    End Sub

    ''' <summary>
    ''' The clicked item's text is always appended at the end, whatever the caret position, and the
    ''' caret is then moved to the end. sender.text is resolved late-bound.
    ''' </summary>
    Private Sub tsmiInsertarSeleccion(ByVal sender As Object, ByVal e As EventArgs)
        txtFormula.Text &= sender.text
        txtFormula.SelectionStart = txtFormula.Text.Length
    End Sub

    ''' <summary>
    ''' One handler serves three boxes and dispatches on the sender's name. Name and account are
    ''' required only while the card data panel is enabled.
    ''' </summary>
    Private Sub tarjeta_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCuenta.Validating, txtNombre.Validating, txtCuit.Validating
        Select Case sender.name
            Case "txtNombre"
                If txtNombre.Text.Length = 0 And pnlDatosTarjeta.Enabled Then
                    ErrorProvider1.SetError(txtNombre, "Debe ingresar la descripción")
                    e.Cancel = True
                Else
                    ErrorProvider1.SetError(txtNombre, Nothing)
                End If
            Case "txtCuenta"
                If txtCuenta.Text.Length = 0 And pnlDatosTarjeta.Enabled Then
                    ErrorProvider1.SetError(txtCuenta, "Debe ingresar la cuenta correspondiente")
                    e.Cancel = True
                Else
                    ErrorProvider1.SetError(txtCuenta, Nothing)
                End If
            Case txtCuit.Name
                ' The CUIT is optional: a value that is empty once dashes and outer spaces are
                ' removed, such as "--", passes. Any other value must satisfy CuitValido.
                If txtCuit.Text.Replace("-", "").Trim.Length > 0 AndAlso Not CuitValido(txtCuit.Text) Then
                    ErrorProvider1.SetError(txtCuit, "El cuit no es válido")
                    e.Cancel = True
                Else
                    ErrorProvider1.SetError(txtCuit, Nothing)
                End If
        End Select
    End Sub

    Private Sub txtPago_Dias_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPago_Dias.Validating
        ' Payment days are required only while a plan of a saved tarjeta is edited. They may be
        ' empty when the cuota type is "FECHA CIERRE".
        If Cls.Tarjeta.id > 0 And pnlDatosPlan.Enabled Then
            If txtPago_Dias.Text.Length = 0 And Not cbxTipoCuota.Text = "FECHA CIERRE" Then
                ErrorProvider1.SetError(txtPago_Dias, "Debe ingresar el número de días para el pago de la cuota")
                e.Cancel = True
            Else
                ErrorProvider1.SetError(txtPago_Dias, Nothing)
            End If
        End If
    End Sub

    Private Sub cbxRecargoServicio_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxRecargoServicio.Validating
        ' While the surcharge is enabled and checked, a SelectedValue of 0 counts as no service
        ' chosen.
        If cbxRecargoServicio.Enabled AndAlso chkRecargo.Checked AndAlso cbxRecargoServicio.SelectedValue = 0 Then
            ErrorProvider1.SetError(cbxRecargoServicio, "Indique el dato")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(cbxRecargoServicio, Nothing)
        End If
    End Sub

    Private Sub txtRecargo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRecargo.Validating
        ' The right-hand side is evaluated even when the box is disabled, because the outer
        ' operator is And. The inner OrElse still calls CDec only on numeric text, so "abc", blank
        ' or "0" are rejected and "2,5" passes.
        If (txtRecargo.Enabled AndAlso chkRecargo.Checked) And (String.IsNullOrWhiteSpace(txtRecargo.Text) OrElse Not IsNumeric(txtRecargo.Text) OrElse CDec(txtRecargo.Text) = 0) Then
            ErrorProvider1.SetError(txtRecargo, "Indique el porcentaje")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(txtRecargo, Nothing)
        End If
    End Sub

    Private Sub txtCuota_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Filters keys through contDecimal with the same arguments as the payment-days box.
        e.KeyChar = contDecimal(sender, e.KeyChar, True, 2)
    End Sub

    Private Sub txtPago_Dias_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPago_Dias.KeyPress
        e.KeyChar = contDecimal(sender, e.KeyChar, True, 2)
    End Sub

End Class
