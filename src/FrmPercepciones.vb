' Keeps the perception list in a grid bound to the shared session list, with a group box for
' editing one entry. Selecting a row puts the bound item in cls.tarjetaPercepcion and fills the
' controls from it. Agregar and Modificar set a row state ('N' or 'U') and switch to edit mode,
' which locks the grid. Guardar validates all child controls, writes the control values into the
' object and persists it inside a transaction from cls. On failure it restores the previous values
' and rolls back.
Imports modEntities.ClsEnumerados
Public Class FrmPercepciones
    ''' <summary>
    ''' Holds the perception being shown or edited, plus the transaction. Every handler reads and
    ''' writes through cls.tarjetaPercepcion.
    ''' </summary>
    Dim cls As New ClsTarjeta
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal ClsVarSession As modEntities.ClsVariablesSesion)
        MyBase.New()
        ' Stores the given session in the shared Instancia before the controls are built, so the
        ' styling in Load reads this session.
        modEntities.ClsVariablesSesion.Instancia = ClsVarSession
        InitializeComponent()
    End Sub
    Private Sub FrmPercepciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modEstilos.ClsEstilo.AplicarEstilo(Me, modEntities.ClsVariablesSesion.Instancia)

        ' Only the columns defined in the designer are shown.
        dgvPercepciones.AutoGenerateColumns = False
        dgvPercepciones.DataSource = Instancia.lst_tarjeta_percepcion
        cbxTipo.DataSource = Instancia.lstTipoPercepcion

        'Centro de Costos
        With cbxCentroCostos
            .ValueMember = "entidad_id"
            .DisplayMember = "nombre"
            ' The placeholder gets no entidad_id, so choosing it saves whatever a new centro_costo
            ' holds there as centro_costo_id.
            Dim c As New modEntities.centro_costo
            c.nombre = "(Sin especificar)"
            Dim l As New List(Of modEntities.centro_costo)
            l.Add(c)
            ' The placeholder stays first, and the real cost centres follow it sorted by name.
            l.AddRange(Instancia.lstCentroCostos.OrderBy(Function(cc) cc.nombre).ToList)
            .DataSource = l
            'Buscar el item de máxima longitud
            Dim x = (From i As modEntities.centro_costo In DirectCast(.DataSource, List(Of modEntities.centro_costo)) Select i.nombre Order By nombre.Length Descending)
            If x.Count > 0 Then
                Dim maxProduct = x.First
                Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                    Dim sz = g.MeasureString(maxProduct, .Font)
                    .DropDownWidth = CInt(sz.Width + 30)   ' Ajuste final del ancho del cbx
                End Using
            End If
        End With

        ' The form opens in browse mode, with only the grid, Agregar and Modificar active.
        Habilitar(False)
    End Sub

#Region "BOTONES"
    Private Sub btnSelCuenta_Click(sender As Object, e As EventArgs) Handles btnSelCuenta.Click
        ' The dialog returns the chosen account in its Tag. Copying its id into cuenta_id is what
        ' lets btnSelCuenta_Validating pass.
        Dim frm As Form = New modCuentas.DlgCuenta()
        frm.MdiParent = Nothing
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            With cls.tarjetaPercepcion
                .Cuenta = frm.Tag
                .cuenta_id = .Cuenta.id
                CargarCuenta()
            End With
        End If
    End Sub
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        cls.tarjetaPercepcion = Nothing
        ' Row state 'N' makes Guardar add the entry to the session list after it has been
        ' persisted.
        cls.tarjetaPercepcion.EstadoFila = "N"c

        CargarPercepcion()
        Habilitar(True)
    End Sub
    Private Sub CargarPercepcion()
        With cls.tarjetaPercepcion
            txtNombre.Text = .fx_name
            txtDescripcion.Text = .descripcion
            cbxTipo.Items.IndexOf(If(.tipo, ""))
            cbxTipo.Text = .tipo
            CargarCuenta()
            ' Selection works by value because ValueMember is entidad_id.
            cbxCentroCostos.SelectedValue = .centro_costo_id
        End With
    End Sub
    Private Sub CargarCuenta()
        With cls.tarjetaPercepcion
            ' A cuenta_id of zero or less counts as no account and shows a prompt instead of the
            ' number.
            If .cuenta_id > 0 Then
                lblNroCuenta.Text = .cuenta_id
                ToolTip1.SetToolTip(lblNroCuenta, .Cuenta.descripcion)
            Else
                lblNroCuenta.Text = "(Seleccionar..)"
                ToolTip1.SetToolTip(lblNroCuenta, "Seleccione una cuenta...")
            End If
        End With
    End Sub
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        With cls.tarjetaPercepcion
            ' Warns when expense coupons reference this perception. The default button is No, so
            ' pressing Enter cancels the edit.
            If .lst_TarjetaLiquidacionGastos.Count > 0 Then
                If MessageBox.Show("Existen cupones asociados a esta percepción. ¿Está seguro que desea modificarla?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Row state 'U' marks an update, so Guardar does not add the entry to the list again.
            .EstadoFila = "U"c

            Habilitar(True)
        End With
    End Sub

    Private Sub dgvPercepciones_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPercepciones.SelectionChanged
        ' CurrentRow is Nothing when the grid is empty or has just been rebound.
        If Not dgvPercepciones.CurrentRow Is Nothing Then
            cls.tarjetaPercepcion = dgvPercepciones.CurrentRow.DataBoundItem
        Else
            cls.tarjetaPercepcion = Nothing
        End If

        CargarPercepcion()
    End Sub

    ''' <summary>
    ''' Edit and browse modes exclude each other. Disabling the grid while editing stops a selection
    ''' change from swapping the object under edit.
    ''' </summary>
    Private Sub Habilitar(ByVal valor As Boolean)
        gbxPercepcion.Enabled = valor
        btnGuardar.Enabled = valor
        btnCancelar.Enabled = valor
        btnAgregar.Enabled = Not valor
        btnModificar.Enabled = Not valor
        dgvPercepciones.Enabled = Not valor
    End Sub
    Private Sub dgvPercepciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvPercepciones.KeyPress
        ' Pressing Escape in the grid closes the form.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    Private Sub txtNombre_Leave(sender As Object, e As EventArgs) Handles txtNombre.Leave
        ' Keeps focus in the name box while cls.NombreValido rejects the text. Validating only
        ' shows the error message.
        If Not cls.NombreValido(txtNombre.Text) Then
            txtNombre.SelectAll()
            txtNombre.Focus()
        End If
    End Sub
    Private Sub txtDescripcion_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtDescripcion.Validating
        ' The check runs only while the group box is enabled, so empty fields do not block
        ' browsing.
        If (sender.Text.Length = 0) And gbxPercepcion.Enabled Then
            ErrorProvider1.SetError(sender, "Ingrese una descripción")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(sender, Nothing)
        End If
    End Sub
    Private Sub txtNombre_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtNombre.Validating
        If (sender.Text.Length = 0) And gbxPercepcion.Enabled Then
            ErrorProvider1.SetError(sender, "Indique el nombre")
            e.Cancel = True
            Exit Sub
        End If

        ' An invalid name sets the error but does not cancel validation. The Leave handler does
        ' the refocusing.
        If cls.NombreValido(sender.text) Then
            ErrorProvider1.SetError(sender, Nothing)
        Else
            ErrorProvider1.SetError(sender, "Debe comenzar y terminar con corchetes")
        End If
    End Sub
    Private Sub btnSelCuenta_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles btnSelCuenta.Validating
        ' Checks the object's cuenta_id, not anything on the button, so the account must come from
        ' the dialog.
        If cls.tarjetaPercepcion.cuenta_id = 0 Then
            ErrorProvider1.SetError(btnSelCuenta, "Debe indicar la cuenta")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(btnSelCuenta, Nothing)
        End If
    End Sub

    Private Sub cbxTipo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxTipo.Validating
        If cbxTipo.Text = "" Then
            ErrorProvider1.SetError(cbxTipo, "Indique el tipo")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(cbxTipo, Nothing)
        End If
    End Sub
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' ValidateChildren runs every Validating handler above. If any of them cancels, nothing is
        ' written or saved.
        If ValidateChildren() Then
            Habilitar(False)
            cls.IniciarTrn()
            Dim ok As Boolean
            ' The previous values are kept because the object may be the grid's bound item, and a
            ' failed save must not leave it changed.
            Dim fxPrevio = cls.tarjetaPercepcion.fx_name
            Dim descripcionPrevia = cls.tarjetaPercepcion.descripcion
            Dim tipoPrevio = cls.tarjetaPercepcion.tipo
            Dim centroCostoPrevio = cls.tarjetaPercepcion.centro_costo_id
            Try
                With cls.tarjetaPercepcion
                    .fx_name = txtNombre.Text
                    .descripcion = txtDescripcion.Text
                    .tipo = cbxTipo.Text
                    .centro_costo_id = cbxCentroCostos.SelectedValue
                End With

                cls.PersistirTarjetaPercepcion()
                cls.gettrn.Commit()
                ok = True
                Windows.Forms.MessageBox.Show("¡Alta exitosa!" & vbCrLf & "Los datos fueron dados de alta con exito", "¡Alta Exitosa!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)

                ' A new entry joins the session list only after a successful commit.
                If cls.tarjetaPercepcion.EstadoFila = "N" Then
                    Instancia.lst_tarjeta_percepcion.Add(cls.tarjetaPercepcion)
                End If

                ' Setting DataSource to Nothing first forces the grid to rebind to the list, which
                ' now includes the added entry.
                dgvPercepciones.DataSource = Nothing
                dgvPercepciones.DataSource = Instancia.lst_tarjeta_percepcion
            Catch ex As Exception
                ' ok is set right after Commit. If a later step throws, such as the message box or
                ' the rebinding, no rollback is attempted and the saved values stay.
                If Not ok Then
                    With cls.tarjetaPercepcion
                        .fx_name = fxPrevio
                        .descripcion = descripcionPrevia
                        .tipo = tipoPrevio
                        .centro_costo_id = centroCostoPrevio
                    End With
                    cls.gettrn.Rollback()
                End If
                Windows.Forms.MessageBox.Show(ex.Message)
            End Try
            If ok Then
                ' Clears the shared list and rebinds the grid to whatever the property then
                ' returns.
                Instancia.lst_tarjeta_percepcion = Nothing
                dgvPercepciones.DataSource = Instancia.lst_tarjeta_percepcion
                ' Goes back to browse mode, reloads the controls from the current row and marks
                ' the dialog result OK.
                btnCancelar_Click(sender, e)
                DialogResult = DialogResult.OK
            End If
        End If
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Habilitar(False)
        ' The handler ignores its arguments. It reloads the controls from the current grid row,
        ' which discards unsaved edits.
        dgvPercepciones_SelectionChanged(Nothing, Nothing)
    End Sub

#End Region

    Private Sub FrmPercepciones_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' As in FrmCupones: Mono validates every box on Close, and an empty box would cancel it.
        e.Cancel = False
    End Sub

End Class
