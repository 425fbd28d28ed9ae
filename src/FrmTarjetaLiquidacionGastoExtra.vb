' Dialog that adds or edits one extra charge on a card settlement, either an expense type or a
' credit tax, together with its amount. The constructor stores the settlement and the charge in
' cls. Load picks the radio option from whichever id the charge already has, fills the combo
' through GastoImpuesto and shows the stored values. Accept validates every control, writes the
' choice and the amount back into that same charge object, and returns it to the caller through
' Tag with DialogResult OK.
Imports modEntities
Imports modFunciones
Public Class FrmTarjetaLiquidacionGastoExtra
#Region "Atributos"
    ''' <summary>
    ''' Holds the settlement and the charge being edited. Load reads the charge's properties
    ''' directly, so the constructor must be given a charge object.
    ''' </summary>
    Private cls As New ClsTarjeta
#End Region
#Region "Señales"
    Public Sub New(Optional ByVal clsVarSes As modEntities.ClsVariablesSesion = Nothing,
                   Optional ByVal TarjetaLiquidacion As tarjeta_liquidacion = Nothing,
                   Optional ByVal tarjetaLiquidacionGastoExtra As tarjeta_liquidacion_gastos_extra = Nothing)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()


        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        If clsVarSes IsNot Nothing Then ClsVariablesSesion.Instancia = clsVarSes
        cls.TarjetaLiquidacion = TarjetaLiquidacion
        cls.TarjetaLiquidacionGastoExtra = tarjetaLiquidacionGastoExtra
    End Sub
    Private Sub FrmTarjetaLiquidacionGasto_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = FuncUtiles.Bytes2Icon(ClsVariablesSesion.Instancia.Sucursal.pic_icon)
        With Me.cls.TarjetaLiquidacionGastoExtra
            If .gasto_tipo_id > 0 Then
                radGasto.Checked = True
                GastoImpuesto()
                ' The combo has to be bound first so that SelectedValue can find the stored id.
                cbxTipoGasto.SelectedValue = .gasto_tipo_id
                ' An existing charge (id above 0) keeps its type fixed, and only a new charge may
                ' pick one.
                cbxTipoGasto.Enabled = .id <= 0
                txtImporte.Text = .importe
                gbxGasto.Text = "Modificar " & .Gasto_tipo.descripcion
            Else
                If .impuesto_id > 0 Then
                    radImpuesto.Checked = True
                    GastoImpuesto()
                    cbxTipoGasto.SelectedValue = .impuesto_id
                    cbxTipoGasto.Enabled = .id <= 0
                    txtImporte.Text = .importe
                    gbxGasto.Text = "Modificar " & .Impuesto.v_nombre
                Else
                    GastoImpuesto()
                    gbxGasto.Text = "Agregar Gasto Extra"
                End If
            End If

        End With
        txtImporte.Focus()
    End Sub
#End Region
#Region "Métodos"
    Private Sub cbxTipoGasto_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxTipoGasto.Validating
        ' A selected value of zero or none flags the combo and cancels the focus change.
        ' ValidateChildren in Accept runs this check too.
        If Me.cbxTipoGasto.SelectedValue > 0 Then
            ErrorProvider1.SetError(cbxTipoGasto, Nothing)
        Else
            ErrorProvider1.SetError(cbxTipoGasto, "Indique el gasto")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtImporte_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        ' Enter submits at once. The key is then replaced by whatever FuncUtiles.contDecimal
        ' returns, called with 2 decimals.
        If e.KeyChar = ChrW(Keys.Enter) Then btnAceptar_Click(Nothing, Nothing)
        e.KeyChar = FuncUtiles.contDecimal(txtImporte, e.KeyChar, False, 2)
    End Sub
    Private Sub txtImporte_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtImporte.Validating
        If txtImporte.TextLength > 0 And txtImporte.Text <> "0" Then
            ErrorProvider1.SetError(Me.txtImporte, Nothing)
        Else
            ' An empty amount or "0" passes only when the stored charge already has an expense
            ' type, for example when editing a charge with gasto_tipo_id 5. A tax, or a new charge
            ' whose stored type is still 0, needs an amount.
            If cls.TarjetaLiquidacionGastoExtra.gasto_tipo_id > 0 Then

                ErrorProvider1.SetError(Me.txtImporte, Nothing)
                Exit Sub
            End If
            ErrorProvider1.SetError(Me.txtImporte, "Indique el importe")
            e.Cancel = True
        End If

    End Sub
    Private Sub txtImporte_Leave(sender As Object, e As System.EventArgs) Handles txtImporte.Leave
        ' An emptied box becomes "0", so Accept never assigns an empty string to importe.
        If txtImporte.TextLength = 0 Then txtImporte.Text = "0"
    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If ValidateChildren() Then
            With cls.TarjetaLiquidacionGastoExtra
                If radGasto.Checked Then
                    .gasto_tipo_id = Me.cbxTipoGasto.SelectedValue
                    ' The loaded Gasto_tipo object is cleared so it no longer describes the old
                    ' choice. impuesto_id is left as it was.
                    .Gasto_tipo = Nothing
                ElseIf radImpuesto.Checked Then
                    .impuesto_id = Me.cbxTipoGasto.SelectedValue
                    .Impuesto = Nothing
                End If
                .importe = Me.txtImporte.Text
            End With

            ' The caller reads the edited charge from Tag once the dialog returns OK.
            Me.Tag = cls.TarjetaLiquidacionGastoExtra
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub FrmTarjetaLiquidacionGastoExtra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes without setting DialogResult OK or Tag.
        If (e.KeyChar = ChrW(27)) Then btnCancelar_Click(Nothing, Nothing)
        ' Focus moves to Aceptar first, as with a click, so txtImporte_Leave turns an emptied
        ' amount into "0" before it is read.
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnAceptar.Select()
            btnAceptar_Click(Nothing, Nothing)
        End If

    End Sub
    Private Sub GastoImpuesto()
        If radGasto.Checked Then

            With Me.cbxTipoGasto
                .DisplayMember = "descripcion"
                .ValueMember = "id"
                ' Lists card expense types, minus those already in the settlement, but keeps the
                ' type this charge holds so that an edit still finds its own value.
                .DataSource =
                    (From g As gasto_tipo In ClsEnumerados.Instancia.lst_Gasto_tipo
                     Where g.pertenece = "GASTOS TARJETA" And (Not Me.cls.TarjetaLiquidacion.lst_TarjetaLiquidacionGastosExtra.Exists(Function(x) x.gasto_tipo_id = g.id) OrElse g.id = Me.cls.TarjetaLiquidacionGastoExtra.gasto_tipo_id)).ToList
            End With

        ElseIf Me.radImpuesto.Checked Then

            With Me.cbxTipoGasto
                .DisplayMember = "v_nombre"
                .ValueMember = "id"
                ' Taxes are limited to type CREDITO, with no filter against duplicates.
                .DataSource =
                    (From g As impuesto In ClsEnumerados.Instancia.lst_impuesto
                     Where g.tipo = "CREDITO").ToList

            End With
        End If
    End Sub
    Private Sub radGasto_CheckedChanged(sender As Object, e As EventArgs) Handles radGasto.CheckedChanged
        ' Switching option rebinds the combo to the other list.
        GastoImpuesto()
    End Sub
    Private Sub radImpuesto_CheckedChanged(sender As Object, e As EventArgs) Handles radImpuesto.CheckedChanged
        GastoImpuesto()
    End Sub
#End Region

End Class
