' Edits the amounts of the expense entries attached to a card payment coupon, working on a copy
' until the user accepts. The constructor keeps the caller's coupon and builds a working copy with
' its own entry list. The Load handler then lays out one amount box and caption per entry, stacked
' using the running Y offset. Leaving a box stores its amount on the entry held in its Tag; when
' chkRecalcular is checked, ActualizarImportes recomputes the entries that come later in the
' account order. Aceptar replaces the original coupon's entries with clones of the working ones,
' while Cancelar only closes the form.
Imports modEntidad
Imports modEntities
Imports modEstilos
Imports modFunciones
Public Class FrmCuponGastos
    Private cls As New ClsTarjeta
    ''' <summary>
    ''' The caller's coupon, kept so btnAceptar_Click can write the edited entries back into its
    ''' list.
    ''' </summary>
    Private cuponOriginal As pago_tarjeta
    Private sep As Integer = 10
    ''' <summary>
    ''' Top of the next row to be added. It starts at sep + 5 (15) and grows by label height plus
    ''' sep for each row.
    ''' </summary>
    Private Y As Integer = sep + 5
    ''' <summary>
    ''' Count of rows added so far by AgregarGastoAlForm.
    ''' </summary>
    Private cant As Integer = 0
    ''' <summary>
    ''' When a session object is passed, it replaces the shared ClsVariablesSesion instance before
    ''' the form is styled in Load.
    ''' </summary>
    Public Sub New(cupon As pago_tarjeta, Optional ByVal ClsVarSes As ClsVariablesSesion = Nothing)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        If ClsVarSes IsNot Nothing Then ClsVariablesSesion.Instancia = ClsVarSes


        cuponOriginal = cupon
        cls.PagoTarjeta = cupon.Clone
        ' The working coupon gets a new list filled from each entry's Clone, so adding rows here
        ' never changes the caller's list until Aceptar.
        cls.PagoTarjeta.lst_TarjetaCuponGastos = New List(Of tarjeta_cupon_gastos)

        For Each tarjCuponGasto In cupon.lst_TarjetaCuponGastos
            cls.PagoTarjeta.lst_TarjetaCuponGastos.Add(tarjCuponGasto.Clone)
        Next
    End Sub
    Private Sub FrmTarjetaLiquidacionGastos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        gbxPercepciones.Text = "Percepciones"
        CrearControles()
    End Sub
    ''' <summary>
    ''' Shared Leave handler for every generated amount box. The box's Tag is the entry it edits.
    ''' </summary>
    Private Sub txt_Leave(sender As Object, e As EventArgs)
        Dim txt As TextBox = sender
        ' An empty box becomes "0" so the text-to-number assignment below has a value to convert.
        If txt.TextLength = 0 Then txt.Text = "0"
        DirectCast(txt.Tag, tarjeta_cupon_gastos).importe = txt.Text

        If chkRecalcular.Checked Then ActualizarImportes(DirectCast(txt.Tag, tarjeta_cupon_gastos))
        txt = Nothing

    End Sub
    Private Sub txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNuevo.KeyPress
        ' contDecimal filters each keystroke, with 2 passed as the decimal count. The generated
        ' boxes are wired to this handler as well.
        e.KeyChar = contDecimal(sender, e.KeyChar, False, 2)
    End Sub
    Private Sub CrearControles()
        ' Rows start below the recalculate checkbox. For example, with a checkbox 17 high, the
        ' first row's Top is 15 + 17 = 32.
        Y += chkRecalcular.Height
        For Each gasto In cls.PagoTarjeta.lst_TarjetaCuponGastos.Select(Function(tcg) tcg).ToList
            AgregarGastoAlForm(gasto)
        Next
        lblImporteTotal.Text = cls.PagoTarjeta.lst_TarjetaCuponGastos.Sum(Function(x) x.importe).ToString
        ' The form grows once by the final Y, so the return values of AgregarGastoAlForm are not
        ' used during load.
        Me.Height += Y
    End Sub
    ''' <summary>
    ''' Adds a box and a right-aligned caption at the current Y and advances Y. It returns the same
    ''' increment so later callers can grow the form by one row.
    ''' </summary>
    Private Function AgregarGastoAlForm(g As tarjeta_cupon_gastos) As Integer

        Dim txt As New TextBox
        Dim lbl As Label

        cant += 1
        ' ActualizarImportes finds this box again by checking that its lowercased Name contains
        ' fx_name.
        txt.Name = "txt" & g.Tarjeta_Percepcion.fx_name
        txt.Text = g.importe
        txt.Top = Y
        txt.Tag = g
        AddHandler txt.Leave, AddressOf txt_Leave
        AddHandler txt.KeyPress, AddressOf Me.txt_KeyPress
        Me.spcTodo.Panel2.Controls.Add(txt)
        ' Focus goes to the box only when it is the first control in Panel2.
        If Me.spcTodo.Panel2.Controls.Count = 1 Then txt.Select()
        lbl = New Label
        With lbl
            .Name = "lbl" & g.Tarjeta_Percepcion.fx_name
            .AutoSize = False
            .AutoEllipsis = True
            .TextAlign = ContentAlignment.TopRight
            .Text = g.Tarjeta_Percepcion.descripcion & ":"
            .Width = Me.spcTodo.Panel1.Width
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            .ForeColor = Color.White
            .Top = txt.Top
            Me.spcTodo.Panel1.Controls.Add(lbl)
        End With
        ' For example, with a label 23 high, Y goes from 32 to 65 and the next row sits 33 lower.
        Y += lbl.Height + sep
        Return lbl.Height + sep
    End Function
    ''' <summary>
    ''' Finds the account row of the changed entry, then recomputes each valid account row with a
    ''' higher orden. If no account matches, nothing changes and the total is not refreshed.
    ''' </summary>
    Private Sub ActualizarImportes(ByVal gastoModif As modEntities.tarjeta_cupon_gastos)

        Dim tarjC As modEntities.tarjeta_cuenta
        Dim g As modEntities.tarjeta_cupon_gastos

        tarjC = cls.PagoTarjeta.Tarjeta_Cobro.lst_TarjetaCuenta.Find(Function(x) x.tarjeta_percepcion_id = gastoModif.tarjeta_percepcion_id)
        If tarjC IsNot Nothing Then
            gastoModif.EstadoFila = "U"
            ' Rows run in ascending orden, so earlier entries are already updated in
            ' cls.PagoTarjeta when a later formula is evaluated on it.
            For Each t In cls.PagoTarjeta.Tarjeta_Cobro.lst_TarjetaCuenta.Where(Function(tc) tc.orden > tarjC.orden And tc.v_valido(Me.cls.PagoTarjeta)).OrderBy(Function(tc) tc.orden).ToList
                g = cls.PagoTarjeta.lst_TarjetaCuponGastos.Find(Function(x) x.tarjeta_percepcion_id = t.tarjeta_percepcion_id)
                If g IsNot Nothing Then
                    Try
                        ' Entries marked "N" keep that state; any other entry becomes "U".
                        If g.EstadoFila <> "N" Then g.EstadoFila = "U"
                        g.importe = Math.Round(cls.getImporteFormula(cls.PagoTarjeta, t), 2)
                        ' The matching box is found by name. If none is found, only the entry's
                        ' amount changes.
                        Dim m = From c As Control In Me.spcTodo.Panel2.Controls.Cast(Of Object).Select(Function(c) CType(c, Control)) Where c.GetType = GetType(TextBox) AndAlso c.Name.ToLower.Contains(t.Tarjeta_Percepcion.fx_name)
                        If m.Count > 0 Then m.First.Text = g.importe
                    Catch ex As Exception
                        ' A failing formula shows a message and the loop moves on to the next
                        ' account row.
                        MessageBox.Show("Ocurrió un error al recalcular " & t.Tarjeta_Percepcion.descripcion)
                    End Try
                Else
                    g = New tarjeta_cupon_gastos With {.formula = t.formula, .pago_tarjeta_id = Me.cls.PagoTarjeta.id, .tarjeta_percepcion_id = t.tarjeta_percepcion_id, .EstadoFila = "N"}
                    Try
                        g.importe = Math.Round(cls.getImporteFormula(cls.PagoTarjeta, t), 2)
                        ' A computed entry is added only when its amount is above zero; zero or
                        ' negative results are dropped.
                        If g.importe > 0 Then
                            Me.cls.PagoTarjeta.lst_TarjetaCuponGastos.Add(g)
                            Me.Height += AgregarGastoAlForm(g)
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Ocurrió un error al recalcular " & t.Tarjeta_Percepcion.descripcion)
                    End Try
                End If
            Next
            Me.lblImporteTotal.Text = Me.cls.PagoTarjeta.lst_TarjetaCuponGastos.Sum(Function(x) x.importe).ToString
        End If

    End Sub
    Private Sub CargarPercepciones()
        With cbxFormula
            .ValueMember = "id"
            .DisplayMember = "v_descripcion"
            ' Items are tarjeta_cuenta objects, which btnAgregar_Click and the selection handler
            ' cast them back to.
            .DataSource = cls.getPercepcionesAgregarCupon
        End With
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ' The same button opens or closes the add panel, switching its icon and tooltip between
        ' add and cancel.
        If Not txtNuevo.Visible Then
            txtNuevo.Text = "0"
            CargarPercepciones()
            cbxFormula.Visible = True
            txtNuevo.Visible = True
            btnAgregar.Visible = True
            lblOtrasPercepciones.Visible = True
            txtNuevo.Select()
            btnNuevo.Image = My.Resources.cross
            ToolTip1.SetToolTip(btnNuevo, "Cancelar")
        Else
            cbxFormula.Visible = False
            txtNuevo.Visible = False
            btnAgregar.Visible = False
            lblOtrasPercepciones.Visible = False
            btnNuevo.Image = My.Resources.add
            ToolTip1.SetToolTip(btnNuevo, "Nuevo Gasto")
        End If
    End Sub
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        If cbxFormula.SelectedItem IsNot Nothing Then
            ' The entry is cleared first, and the With block fills whatever cls.TarjetaCuponGasto
            ' then returns.
            cls.TarjetaCuponGasto = Nothing
            With cls.TarjetaCuponGasto
                .Tarjeta_Percepcion = DirectCast(cbxFormula.SelectedItem, tarjeta_cuenta).Tarjeta_Percepcion
                .tarjeta_percepcion_id = .Tarjeta_Percepcion.id
                .formula = DirectCast(cbxFormula.SelectedItem, tarjeta_cuenta).formula
                ' The typed text is converted to the amount; the new entry is added to the working
                ' list and gets a row on the form.
                .importe = txtNuevo.Text
                .pago_tarjeta_id = cls.PagoTarjeta.id
                cls.PagoTarjeta.lst_TarjetaCuponGastos.Add(cls.TarjetaCuponGasto)
                Me.Height += AgregarGastoAlForm(cls.TarjetaCuponGasto)
                If chkRecalcular.Checked Then ActualizarImportes(cls.TarjetaCuponGasto)
            End With
            btnNuevo.Image = My.Resources.add
            btnAgregar.Visible = False
            cbxFormula.Visible = False
            txtNuevo.Visible = False
            lblOtrasPercepciones.Visible = False
        End If
    End Sub
    Private Sub cbxFormula_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxFormula.SelectedIndexChanged
        If cbxFormula.SelectedItem IsNot Nothing Then
            ' An empty formula leaves the typed amount alone. A formula that throws while being
            ' evaluated resets it to "0".
            If DirectCast(cbxFormula.SelectedItem, tarjeta_cuenta).formula <> "" Then
                Try

                    Me.txtNuevo.Text = Math.Round(cls.getImporteFormula(cls.PagoTarjeta, DirectCast(cbxFormula.SelectedItem, tarjeta_cuenta)), 2)
                Catch ex As Exception
                    Me.txtNuevo.Text = "0"
                End Try
            End If
        Else
            txtNuevo.Text = "0"
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' Entries are copied back only when every child control passes validation.
        If ValidateChildren = True Then
            ' The original list is cleared and refilled, so the result of this dialog replaces the
            ' caller's entries rather than merging with them.
            cuponOriginal.lst_TarjetaCuponGastos.Clear()
            For Each gasto In cls.PagoTarjeta.lst_TarjetaCuponGastos
                cuponOriginal.lst_TarjetaCuponGastos.Add(gasto.Clone)
            Next
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Closes without copying back, so the caller's coupon keeps its entries as they were.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub FrmTarjetaLiquidacionGastos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape runs the same path as Cancelar.
        If e.KeyChar = Chr(Keys.Escape) Then
            btnCancelar_Click(Nothing, Nothing)
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Focus moves to Aceptar first, as with a click, so the row box being typed in runs
            ' txt_Leave and its amount is written before the list is copied back.
            btnAceptar.Select()
            btnAceptar_Click(Nothing, Nothing)
        End If
    End Sub
End Class
