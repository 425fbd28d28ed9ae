' Lets the user enter or edit a batch of card payment coupons for one terminal and save the batch
' and its coupons in a single transaction. The constructors set the batch on cls, flagged "N" or
' "U", and can replace the shared session instance before Load reads it. Load binds the grid to
' cls.lstPagoTarjeta through bgsPagosTarj, so every add and remove below changes that list and
' CalcularTotal reads it back. Modifying a coupon copies it into the entry boxes and takes it off
' the list; adding or cancelling puts it back. Accepting writes the batch header, then
' PersistirCupones runs inside a transaction that is committed or rolled back.
Imports modEntities
Imports modEstilos
Imports modFunciones.FuncUtiles
Imports System.ComponentModel
Public Class FrmCupones

    ''' <summary>
    ''' Holds the batch, the coupon being edited (PagoTarjeta) and the coupon list; the handlers
    ''' share state only through it.
    ''' </summary>
    Private cls As New ClsPago_Tarjeta
    ''' <summary>
    ''' Sits between the grid and cls.lstPagoTarjeta, so the grid's current row and the list stay in
    ''' step.
    ''' </summary>
    Dim bgsPagosTarj As New BindingSource

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        cls.Lote.EstadoFila = "N"

    End Sub

    ''' <summary>
    ''' The batch's id later decides in Load whether its fields are loaded and locked.
    ''' </summary>
    Public Sub New(ByVal lote As lote)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        cls.Lote = lote
        cls.Lote.EstadoFila = "U"

    End Sub

    ''' <summary>
    ''' Must run before Load, which reads the session instance for styling and for the company
    ''' filter on cards.
    ''' </summary>
    Public Sub New(ByVal ClsVarSession As ClsVariablesSesion)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ClsVariablesSesion.Instancia = ClsVarSession
        cls.Lote.EstadoFila = "N"

    End Sub

    Public Sub New(ByVal ClsVarSession As ClsVariablesSesion, ByVal lote As lote)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ClsVariablesSesion.Instancia = ClsVarSession
        cls.Lote = lote
        cls.Lote.EstadoFila = "U"

    End Sub

    ''' <summary>
    ''' Runs in this order: style, grid binding, combos, default dates, then loading an existing
    ''' batch over the defaults.
    ''' </summary>
    Private Sub FrmCupones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        ' Only the designer's columns are shown.
        dgvPagosTarj.AutoGenerateColumns = False
        dgvPagosTarj.DataSource = bgsPagosTarj
        ' The source is the list itself, so bgsPagosTarj.Add and Remove edit cls.lstPagoTarjeta
        ' directly.
        bgsPagosTarj.DataSource = cls.lstPagoTarjeta

        With cbxPosnet
            .DisplayMember = "descripcion"
            .ValueMember = "id"
            ' Only terminals whose baja flag is False are offered.
            .DataSource = ClsEnumerados.Instancia.lst_PosnetEmpresa.FindAll(Function(x) x.baja = False)
        End With

        ' If FechaHoy is at midnight, opening defaults to 08:00 and closing to 13:00.
        dtpApertura.Value = ClsMain.FechaHoy.AddHours(8)
        dtpCierre.Value = dtpApertura.Value.AddHours(5)

        With cbxTarjeta
            .DisplayMember = "nombre"
            .ValueMember = "id"
            ' Cards offered are active, have no entries in their own lst_Tarjeta, and have a
            ' merchant link with a terminal that is not marked baja and belongs to the session's
            ' company.
            .DataSource = (From t In ClsEnumerados.Instancia.lst_tarjeta
                          Join tc In ClsEnumerados.Instancia.lst_tarjeta_comercio On t.id Equals tc.tarjeta_id
                          Where tc.lst_TarjetacomercioPosnet.Find(Function(x) x.Posnet.baja = False And x.Posnet.Sucursal.Empresa.id = ClsVariablesSesion.Instancia.Empresa.id) IsNot Nothing And t.activo And t.lst_Tarjeta.Count = 0
                           Select t).ToList
        End With

        ' An id above zero means a stored batch, whose header is then shown and locked.
        If cls.Lote.id > 0 Then
            gbxLote.Text = "Modificar Lote"
            CargarLote()
        Else
            gbxLote.Text = "Nuevo Lote"
        End If

        CalcularTotal()

        txtNroLote.Select()

    End Sub

    ''' <summary>
    ''' Copies the batch header into the controls and disables them, so an existing batch can only
    ''' have its coupons changed.
    ''' </summary>
    Private Sub CargarLote()

        With cls.Lote

            txtNroLote.Text = .nro_lote
            cbxPosnet.SelectedValue = .posnet_id
            ' Setting opening fires dtpApertura_ValueChanged, which may move closing and also
            ' resets the coupon date.
            dtpApertura.Value = .fecha_apertura
            ' Date.MinValue means no closing was stored, so the default closing stays.
            If .fecha_cierre > Date.MinValue Then dtpCierre.Value = .fecha_cierre

        End With

        txtNroLote.Enabled = False
        cbxPosnet.Enabled = False
        dtpApertura.Enabled = False
        dtpCierre.Enabled = False

    End Sub

    ''' <summary>
    ''' Resets the coupon boxes and re-enables the grid group, which ends any modification in
    ''' progress.
    ''' </summary>
    Private Sub LimpiarCupon()

        txtImporte.Text = ""
        nudCuotas.Value = 1
        txtNroCupon.Text = ""
        cls.PagoTarjeta = Nothing
        ' This Enabled flag doubles as the "modifying" marker that btnCancelarCupon_Click reads.
        gbxPagosTarjeta.Enabled = True
        txtNroCupon.Select()

    End Sub

    ''' <summary>
    ''' Coupons of 100 and 250.50 give a total of 350.50 in currency format and "# 2".
    ''' </summary>
    Private Sub CalcularTotal()

        lblTotal.Text = String.Format("{0:c}", cls.lstPagoTarjeta.Sum(Function(x) x.importe))

        lblCant.Text = "# " & cls.lstPagoTarjeta.Count

    End Sub

    Private Sub cbxTarjeta_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxTarjeta.SelectedValueChanged

        ' Plans are reloaded only for a card with an id above zero; they come from that card's
        ' lst_TarjetaCobro.
        If cbxTarjeta.SelectedValue > 0 Then

            With cbxPlan
                .ValueMember = "id"
                .DisplayMember = "plan"
                .DataSource = CType(cbxTarjeta.SelectedItem, tarjeta).lst_TarjetaCobro
            End With

        End If

    End Sub

    Private Sub cbxPlan_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxPlan.SelectedValueChanged

        ' SelectedValue can be Nothing while the plan combo is being rebound.
        If cbxPlan.SelectedValue IsNot Nothing Then

            With cls.PagoTarjeta

                ' Stores the plan on the current coupon, then fills nudCuotas from the coupon's
                ' Tarjeta_Cobro.cuota.
                .tarjeta_cobro_id = cbxPlan.SelectedValue
                .Tarjeta_Cobro = Nothing
                nudCuotas.Value = .Tarjeta_Cobro.cuota

            End With

        End If

    End Sub

    Private Sub btnAgregarCupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarCupon.Click

        ' Runs every Validating handler below; any one that cancels blocks the add.
        If Me.ValidateChildren Then

            With cls.PagoTarjeta


                If IsNumeric(txtImporte.Text) Then .Pago.importe = txtImporte.Text


                ' Takes the first payment method whose name contains "TARJETA" in any case; First
                ' throws if there is none.
                .Pago.Forma_pago = (From f In ClsEnumerados.Instancia.Formas_Pago
                                     Where f.nombre.ToUpper.Contains("TARJETA")).First
                .Pago.forma_pago_id = .Pago.Forma_pago.id
                .tarjeta_cobro_id = cbxPlan.SelectedValue
                .cuotas = nudCuotas.Value
                ' txtNroCupon_Validating has already required a nonzero number here.
                .cupon = CInt(txtNroCupon.Text)
                .conciliado = False
                .fecha = dtpFechaCupon.Value
                .EstadoFila = "N"

            End With

            ' The coupon goes into cls.lstPagoTarjeta through the binding.
            bgsPagosTarj.Add(cls.PagoTarjeta)

            LimpiarCupon()

            CalcularTotal()

        End If

    End Sub

    Private Sub btnCancelarCupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarCupon.Click

        ' A coupon being modified was taken out of the list; cancelling puts it back unchanged.
        If Not gbxPagosTarjeta.Enabled Then bgsPagosTarj.Add(cls.PagoTarjeta)
        LimpiarCupon()
        CalcularTotal()

    End Sub

    Private Sub cmsCupon_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsCupon.Opening

        ' With an empty list Position is -1, so the menu opens disabled.
        cmsCupon.Enabled = bgsPagosTarj.Position > -1

    End Sub

    ''' <summary>
    ''' Only amount, installments and number go back into the boxes; the coupon is then removed and
    ''' is re-added by add or cancel.
    ''' </summary>
    Private Sub btnModificarCupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarCupon.Click

        gbxPagosTarjeta.Enabled = False


        cls.PagoTarjeta = CType(bgsPagosTarj.Item(bgsPagosTarj.Position), pago_tarjeta)

        With cls.PagoTarjeta

            txtImporte.Text = .importe
            nudCuotas.Value = .cuotas
            txtNroCupon.Text = .cupon

        End With

        btnQuitarCupon_Click(Nothing, Nothing)

    End Sub

    Private Sub btnQuitarCupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitarCupon.Click

        ' Removes the grid's current item from the list and refreshes the totals.
        bgsPagosTarj.Remove(bgsPagosTarj.Item(bgsPagosTarj.Position))

        CalcularTotal()

    End Sub

    Private Sub dtpApertura_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpApertura.ValueChanged

        ' If opening moves past closing, closing becomes opening plus five hours, e.g. opening
        ' 14:00 over closing 13:00 gives 19:00.
        If dtpCierre.Value < dtpApertura.Value Then

            dtpCierre.Value = dtpApertura.Value.AddHours(5)

        End If

        ' The coupon date follows the opening date on every change.
        dtpFechaCupon.Value = dtpApertura.Value

    End Sub

    Private Sub dtpCierre_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCierre.ValueChanged

        If dtpCierre.Value < dtpApertura.Value Then

            ' Setting opening fires its own handler, which then finds closing later and only
            ' resets the coupon date.
            dtpApertura.Value = dtpCierre.Value.AddHours(-5)

        End If


    End Sub

    Private Sub dgvPagosTarj_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPagosTarj.SelectionChanged

        ' The card can be changed only while the list is empty.
        cbxTarjeta.Enabled = bgsPagosTarj.Count = 0

    End Sub

    Private Sub txtNroLote_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNroLote.Validating

        ' An empty box or the text "0" is refused and keeps focus.
        If txtNroLote.Text = "" Or txtNroLote.Text = "0" Then

            ErrorProvider1.SetError(txtNroLote, "Indique el número de lote.")
            e.Cancel = True

        Else

            ErrorProvider1.SetError(txtNroLote, Nothing)

        End If

    End Sub

    Private Sub txtDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress

        e.KeyChar = contDecimal(sender, e.KeyChar, False, 2)

    End Sub

    Private Sub txtEntero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNroCupon.KeyPress, txtNroLote.KeyPress

        ' Same filter as the amount box but with True as the third argument.
        e.KeyChar = contDecimal(sender, e.KeyChar, True, 2)

    End Sub

    Private Sub txtImporte_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtImporte.Validating

        If IsNumeric(txtImporte.Text) Then

            ' The text is compared as a number, so any spelling of zero is refused.
            If txtImporte.Text = 0 Then

                ErrorProvider1.SetError(txtImporte, "Indique el importe")
                e.Cancel = True

            Else

                ErrorProvider1.SetError(txtImporte, Nothing)

            End If

        Else

            ErrorProvider1.SetError(txtImporte, "Indique el importe")
            e.Cancel = True

        End If

    End Sub

    Private Sub txtNroCupon_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNroCupon.Validating

        If IsNumeric(txtNroCupon.Text) Then

            If txtNroCupon.Text = 0 Then

                ErrorProvider1.SetError(txtNroCupon, "Indique el cupón")
                e.Cancel = True

            Else

                ' A number that CuponValido rejects is reported as repeated.
                If cls.CuponValido(CInt(txtNroCupon.Text)) = True Then

                    ErrorProvider1.SetError(txtNroCupon, Nothing)

                Else

                    ErrorProvider1.SetError(txtNroCupon, "Cupón repetido")
                    e.Cancel = True

                End If

            End If

        Else

            ErrorProvider1.SetError(txtNroCupon, "Indique el cupón")
            e.Cancel = True

        End If

    End Sub

    Private Sub dtpFechaCupon_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpFechaCupon.Validating

        ' The coupon date must lie between opening and closing, both included.
        If dtpFechaCupon.Value < dtpApertura.Value Or dtpFechaCupon.Value > dtpCierre.Value Then

            ErrorProvider1.SetError(dtpFechaCupon, "Debe estar entre la fecha de apertura y de cierre.")
            e.Cancel = True

        Else

            ErrorProvider1.SetError(dtpFechaCupon, Nothing)

        End If

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' With no coupons nothing is saved and the error is shown on the amount box.
        If bgsPagosTarj.Count > 0 Then

            ' Any answer other than No saves; No is the default button.
            If MessageBox.Show("¿Está seguro de que desea guardar los datos?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.No Then

                With cls.Lote

                    ' A non-numeric batch number leaves the stored nro_lote unchanged.
                    If IsNumeric(txtNroLote.Text) Then

                        .nro_lote = txtNroLote.Text

                    End If

                    .Posnet = cbxPosnet.SelectedItem
                    .posnet_id = .Posnet.id
                    .fecha_apertura = dtpApertura.Value
                    .fecha_cierre = dtpCierre.Value

                End With

                ' The transaction opens before persisting; on success the form closes, on any
                ' exception it is rolled back and the form stays open with its data.
                cls.IniciarTrn()

                Try

                    cls.PersistirCupones()

                    cls.gettrn.Commit()

                    MessageBox.Show("Los datos se han guardado con correctamente.", "Éxito!", MessageBoxButtons.OK)

                    Me.Close()

                Catch ex As Exception

                    cls.gettrn.Rollback()
                    MessageBox.Show("Ha ocurrido un error." & vbCrLf & ex.Message)

                End Try

            End If

        Else

            ErrorProvider1.SetError(txtImporte, "Debe cargar al menos un cupón.")

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Closes only on Yes; No is the default.
        If MessageBox.Show("¿Desea salir sin guardar los cambios?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then

            Me.Close()

        End If

    End Sub

    Private Sub FrmCupones_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' With AutoValidate EnableAllowFocusChange .NET never keeps the form open over an invalid
        ' box; Mono validates every box on Close, and the emptied coupon boxes would cancel it.
        e.Cancel = False

    End Sub

End Class
