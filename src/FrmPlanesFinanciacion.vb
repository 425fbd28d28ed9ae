' Maintains the financing plans of the session's current company: a searchable grid lists the
' plans, and a side panel edits the one in Cls.PlanesFinanciacion. Selecting a row makes its bound
' plan the current one, and CargarPlan copies that plan into the panel. New, Modify and Delete set
' the row state to 'N', 'U' or 'D', and Habilitar switches between browse mode and edit mode.
' Saving copies the panel back into the plan and persists it inside a transaction. On success the
' cancel path refreshes the plan, returns to browse mode and reruns the search.
Imports modEntities
Imports modFunciones

Public Class FrmPlanesFinanciacion

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Holds the single current plan and the transaction used to save it; almost every handler
    ''' reads or replaces Cls.PlanesFinanciacion.
    ''' </summary>
    Private Cls As New ClsPlanesFinanciacion

    ''' <summary>
    ''' The session instance is assigned before InitializeComponent so that Load's styling and
    ''' company lookups see it.
    ''' </summary>
    Public Sub New(ClsVarS As ClsVariablesSesion)
        ' Llamada necesaria para el diseñador.
        ClsVariablesSesion.Instancia = ClsVarS
        InitializeComponent()
    End Sub

    Private Sub FrmPlanesFinanciacion_Load(sender As Object, e As EventArgs) Handles Me.Load

        modEstilos.ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        ' Only the designer-defined columns are shown; properties of the bound plan objects do not
        ' become extra columns.
        dgvPlanesFinanciacion.AutoGenerateColumns = False

        btnBuscarCuenta.Image = My.Resources.Resources.buscar
        btnQuitarCuenta.Image = My.Resources.Resources.cross
        Me.ToolTip1.SetToolTip(btnBuscarCuenta, "Buscar Cuenta")
        Me.ToolTip1.SetToolTip(btnQuitarCuenta, "Quitar Cuenta")

        ' When combinations are not in use, the context menu entries are removed and the column is
        ' hidden; the DataBindingComplete handler checks that column's visibility and skips the
        ' icons.
        If Not forma_pago_combinacion.UsaCombinaciones Then
            cmsPlanes.Items.Remove(btnVerCombinaciones)
            cmsPlanes.Items.Remove(btnAdministrarCombinaciones)
            colCombinaciones.Visible = False
        End If

        With Me.cbxFormaPago
            .ValueMember = "id"
            .DisplayMember = "nombre"

            ' Keeps payment methods whose aplicable contains CLIENTE, whose type is CTA CTE, and
            ' that have a branch belonging to the session's company. Both conditions use And, so
            ' both sides are always evaluated.
            Dim lst As List(Of forma_pago) = ClsEnumerados.Instancia.Formas_Pago. _
                FindAll(Function(x) x.aplicable.ToUpper.Contains("CLIENTE") And x.tipo.ToUpper = "CTA CTE").
                FindAll(Function(x) x.lst_forma_pago_sucursal.Exists(Function(y) y.Sucursal.empresa_id = ClsVariablesSesion.Instancia.Empresa.id))

            ' The placeholder is inserted at index 0 with no id set, so the combo offers an
            ' unspecified choice ahead of the real methods.
            Dim FrmP As New forma_pago
            FrmP.nombre = "(SIN ESPECIFICAR)"
            lst.Insert(0, FrmP)

            .DataSource = lst
            FuncUtiles.cbxAjustaAncho(Me.cbxFormaPago)
        End With

        'Lista de valores posibles para el vencimiento de un plan de financiación. 
        'Esto se utiliza para dar opciones al momento de definir el vencimiento de la cuenta corriente que genera una venta.
        Dim strValorVencimiento As String = parametro.GetValor("ADICIONAL VENCIMIENTO CTA CTE", "DIAS,DIA CIERRE,ULTIMO DIA MES,ULTIMO DIA MES POSTERIOR AL CIERRE", "Valores posibles que puede tomar el vencimiento por defecto de un plan de financiación", ClsEnumerados.Acceso.propietarios, "INTERNO")
        ' The parameter is a comma-separated list, so the default text yields four options. If the
        ' value is blank, the combo stays empty and CargarPlan skips selecting an option.
        If strValorVencimiento.Trim.Length > 0 Then
            cbxVencimiento.DataSource = strValorVencimiento.Split(","c).ToList
            FuncUtiles.cbxAjustaAncho(Me.cbxVencimiento)
        End If

        ' Stored values below 1 are clamped to 1 by CargarPlan; for example, plans saved with 0
        ' days under ULTIMO DIA MES load as 1.
        nudDias.Minimum = 1
        nudDias.Maximum = 999

        ' Startup enters browse mode, then the search fills the grid and forces the editor to
        ' match the current row.
        Habilitar(False)

        btnBuscar_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' The Tags of cbxVencimiento and chkVencFijo are the keys under which getAdicional and
    ''' setAdicional keep the plan's extra values.
    ''' </summary>
    Private Sub CargarPlan()

        With Cls.PlanesFinanciacion
            txtInteres.Text = .interes

            ' A stored cuota below the control's minimum is raised to the minimum, so assigning
            ' Value does not go out of range.
            If .cuota < Me.NUDCuotas.Minimum Then
                NUDCuotas.Value = NUDCuotas.Minimum
            Else
                NUDCuotas.Value = .cuota
            End If

            cbxFormaPago.SelectedValue = .forma_pago_id

            'Cargo el vencimiento del plan
            Dim valorAdicional As String = .getAdicional(cbxVencimiento.Tag)
            ' The due-date rule is set before the days, so SelectedIndexChanged has already
            ' adjusted nudDias.Maximum when the days are assigned. An unknown stored value falls
            ' back to the first option.
            If cbxVencimiento.Items.Contains(valorAdicional) Then
                cbxVencimiento.Text = valorAdicional
            Else
                If cbxVencimiento.Items.Count > 0 Then cbxVencimiento.SelectedIndex = 0
            End If

            If .dias_vencimiento < nudDias.Minimum Then
                nudDias.Value = nudDias.Minimum
            Else
                nudDias.Value = .dias_vencimiento
            End If

            chkVencFijo.Checked = .getAdicional(chkVencFijo.Tag, GetType(Boolean))

            'CARGO LOS DATOS DE LA CUENTA
            If Cls.PlanesFinanciacion.cuenta_interes_id = 0 Then
                lblCuenta.Text = "(Seleccione cuenta)"
            Else
                lblCuenta.Text = Cls.PlanesFinanciacion.CuentaInteres.v_IdDescripcion
                Me.ToolTip1.SetToolTip(lblCuenta, Cls.PlanesFinanciacion.CuentaInteres.descripcion.ToUpper)
            End If

        End With

    End Sub

    ''' <summary>
    ''' True means edit mode: the panel and the Save and Cancel buttons are usable while the grid
    ''' and search are locked. False is the reverse. Modify and Delete also require a current row.
    ''' </summary>
    Private Sub Habilitar(ByVal valor As Boolean)

        pnlPlanesF.Enabled = valor
        btnGuardar.Enabled = valor
        btnCancelar.Enabled = valor

        dgvPlanesFinanciacion.Enabled = Not valor
        tsBuscar.Enabled = Not valor

        btnNuevo.Enabled = Not valor
        btnModificar.Enabled = Not valor And dgvPlanesFinanciacion.CurrentRow IsNot Nothing
        btnEliminar.Enabled = Not valor And dgvPlanesFinanciacion.CurrentRow IsNot Nothing

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        ' Each plan's cuota and payment-method name are joined, for example "12 " followed by the
        ' name, and matched against the search text. The explicit SelectionChanged call keeps the
        ' editor and buttons in sync even when the binding raises no selection event, such as for
        ' an empty result.
        dgvPlanesFinanciacion.DataSource = ClsEnumerados.Instancia.lst_PlanesFinanciacion.Where(Function(p) p.empresa_id = ClsVariablesSesion.Instancia.Empresa.id _
                                                And FuncUtiles.ContienePalabras(p.cuota & " " & p.vFormaPago, txtDescripcionBuscar.Text)).ToList
        dgvPlanesFinanciacion_SelectionChanged(Nothing, Nothing)

    End Sub

    Private Sub txtDescripcionBuscar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDescripcionBuscar.KeyDown

        If e.KeyCode = Keys.Enter Then btnBuscar_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Visibility and label are reset first so every option starts from the same state. DIAS allows
    ''' up to 999 days, and the closing-day rules allow up to 30. ULTIMO DIA MES hides the days,
    ''' which makes the save store 0.
    ''' </summary>
    Private Sub cbxVencimiento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxVencimiento.SelectedIndexChanged
        nudDias.Visible = True
        lblDias.Visible = True
        lblDias.Text = "Días:"
        Select Case cbxVencimiento.Text
            Case "DIAS" : nudDias.Maximum = 999 : lblDetalleVencimiento.Text = "Vence luego de la venta a la cantidad de días indicados."
            Case "DIA CIERRE" : nudDias.Maximum = 30 : lblDetalleVencimiento.Text = "Vence en la fecha de cierre indicada." : lblDias.Text = "Día de Cierre:"
            Case "ULTIMO DIA MES" : nudDias.Visible = False : lblDias.Visible = False : lblDetalleVencimiento.Text = "Vence el último día del mes en curso."
            Case "ULTIMO DIA MES POSTERIOR AL CIERRE" : nudDias.Maximum = 30 : lblDetalleVencimiento.Text = "Vence el último día del mes en curso si es antes de la fecha de cierre, o del mes siguiente si es posterior." : lblDias.Text = "Día de Cierre:"
            Case "DIA CIERRE PROXIMO MES" : nudDias.Maximum = 30 : lblDetalleVencimiento.Text = "Vence el día de cierre indicado, del mes siguiente a la fecha en curso." : lblDias.Text = "Día de Cierre:"
        End Select
    End Sub

    ''' <summary>
    ''' Marks the plan as new, loads it into the panel and unlocks editing.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click

        Cls.PlanesFinanciacion = Nothing
        Cls.PlanesFinanciacion.EstadoFila = "N"c
        CargarPlan()

        Habilitar(True)

    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        Cls.PlanesFinanciacion.EstadoFila = "U"c
        CargarPlan()

        Habilitar(True)

    End Sub

    ''' <summary>
    ''' Deletion goes through the same save path, with its validation and transaction, after the row
    ''' state is set to 'D'.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        If MessageBox.Show("¿Está seguro de que desea eliminar el plan?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Cls.PlanesFinanciacion.EstadoFila = "D"c
            btnGuardar_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' The bound plan object becomes the current plan directly, so edits made in the panel are
    ''' written onto the object the grid shows.
    ''' </summary>
    Private Sub dgvPlanesFinanciacion_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPlanesFinanciacion.SelectionChanged
        If Not dgvPlanesFinanciacion.CurrentRow Is Nothing Then
            Cls.PlanesFinanciacion = dgvPlanesFinanciacion.CurrentRow.DataBoundItem
            btnModificar.Enabled = True
            btnEliminar.Enabled = True
        Else
            Cls.PlanesFinanciacion = Nothing
            btnModificar.Enabled = False
            btnEliminar.Enabled = False
        End If

        Me.CargarPlan()
    End Sub

    Private Sub txtInteres_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInteres.KeyPress
        ' Each keystroke is replaced by what contDecimal returns, which limits the field to a
        ' decimal entry with the given arguments.
        e.KeyChar = FuncUtiles.contDecimal(sender, e.KeyChar, False, 2)
    End Sub

    Private Sub btnBuscarCuenta_Click(sender As Object, e As EventArgs) Handles btnBuscarCuenta.Click

        Dim DlgCuenta As New modCuentas.DlgCuenta
        If DlgCuenta.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The dialog returns the chosen account through its Tag; both the object and its id
            ' are updated so CargarPlan and the save agree.
            Cls.PlanesFinanciacion.CuentaInteres = DlgCuenta.Tag
            Cls.PlanesFinanciacion.cuenta_interes_id = DlgCuenta.Tag.id
            lblCuenta.Text = Cls.PlanesFinanciacion.CuentaInteres.v_IdDescripcion
            Me.ToolTip1.SetToolTip(lblCuenta, Cls.PlanesFinanciacion.CuentaInteres.descripcion.ToUpper)
        End If

    End Sub

    Private Sub btnQuitarCuenta_Click(sender As Object, e As EventArgs) Handles btnQuitarCuenta.Click
        Cls.PlanesFinanciacion.CuentaInteres = Nothing
        Cls.PlanesFinanciacion.cuenta_interes_id = 0
        lblCuenta.Text = "(Seleccione Cuenta)"
    End Sub

    ''' <summary>
    ''' Runs after each rebinding and manually after the combinations dialog. It shows an icon and
    ''' tooltip for plans that have at least one payment combination.
    ''' </summary>
    Private Sub dgvFormaPago_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvPlanesFinanciacion.DataBindingComplete

        'Recorro la grilla mostrando o no la imagen de combinaciones
        For Each Fila As DataGridViewRow In dgvPlanesFinanciacion.Rows
            With Fila
                Dim FrmP As planes_financiacion = .DataBoundItem
                If colCombinaciones.Visible Then
                    If FrmP.lstFormaPagoCombinacion.Any Then
                        .Cells(colCombinaciones.Name).Value = My.Resources.Resources.hr_despachada
                        .Cells(colCombinaciones.Name).ToolTipText = "Posee combinaciones configuradas"
                    Else
                        .Cells(colCombinaciones.Name).Value = My.Resources.Resources.vacio
                        .Cells(colCombinaciones.Name).ToolTipText = ""
                    End If
                End If
            End With
        Next

    End Sub

    Private Sub btnCombinaciones_Click(sender As Object, e As EventArgs) Handles btnVerCombinaciones.Click,
                                                                        btnAdministrarCombinaciones.Click
        Dim frm As Form
        ' One handler serves both menu items; the view item opens the dialog read-only.
        Dim verSoloLectura As Boolean = sender Is btnVerCombinaciones
        frm = modPermisos.ClsPermisos.loadMForm(New modCuentas.FrmFormaPagoCombinacion(Cls.PlanesFinanciacion, verSoloLectura))
        frm.MdiParent = Nothing
        frm.ShowDialog()
        frm.Dispose()

        ' The list is set to Nothing before the icon pass reads it again through
        ' lstFormaPagoCombinacion.Any, so the icons follow changes made in the dialog.
        Cls.PlanesFinanciacion.lstFormaPagoCombinacion = Nothing
        dgvFormaPago_DataBindingComplete(Nothing, Nothing)
    End Sub

    Private Sub cmsFormaPago_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsPlanes.Opening
        ' The menu acts on the current plan, so it does not open without a selected row.
        If dgvPlanesFinanciacion.CurrentRow Is Nothing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub btnGuardar_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardar.Click
        ' Nothing is copied or saved unless every child control passes validation.
        If Me.ValidateChildren = True Then

            With Cls.PlanesFinanciacion
                ' Non-numeric interest text is stored as 0.
                .interes = IIf(IsNumeric(txtInteres.Text), txtInteres.Text, 0)
                .cuota = Me.NUDCuotas.Value
                .forma_pago_id = cbxFormaPago.SelectedValue
                .empresa_id = ClsVariablesSesion.Instancia.Empresa.id

                If nudDias.Visible Then
                    .dias_vencimiento = nudDias.Value
                Else
                    .dias_vencimiento = 0
                End If

                'Grabo el valor del adicional del vencimiento utilizado
                .setAdicional(cbxVencimiento.Tag, cbxVencimiento.Text)
                ' The fixed-due-date flag is stored as 1 or 0 under the checkbox's Tag key.
                .setAdicional(chkVencFijo.Tag, IIf(chkVencFijo.Checked, 1, 0))
            End With

            Dim Grabado As Boolean
            ' The transaction must be started before PreservarPlanesFinanciacion so the save and
            ' the commit or rollback use the same transaction.
            Cls.IniciarTrn()

            Try
                'Guardo
                Cls.PreservarPlanesFinanciacion()

                'Confirmo la trx
                Cls.gettrn.Commit()
                Grabado = True

            Catch ex As Exception
                'Si hay error deshago todo
                Cls.gettrn.Rollback()
                ' After a rollback the form stays in edit mode with the entered values, so the
                ' user can correct them and retry.
                MessageBox.Show("Ha ocurrido un error." & vbCrLf & ex.Message, "Atención")
            End Try

            ' Only a committed save leaves edit mode, through the same steps as Cancel.
            If Grabado Then btnCancelar_Click(Nothing, Nothing)

        End If
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        ' Calls Refresh on the current plan, returns to browse mode and reruns the search so the
        ' grid and the panel reload.
        Cls.PlanesFinanciacion.Refresh()
        Habilitar(False)
        btnBuscar_Click(Nothing, Nothing)
    End Sub

End Class
