Imports modEntities
Imports modFunciones

''' <summary>A credit of a card settlement: income type and amount; returned in Tag with DialogResult OK.</summary>
Public Class FrmTarjetaLiquidacionAcreditacion
    ''' <summary>
    ''' Written only when Aceptar passes validation, then handed back in Tag.
    ''' </summary>
    Private ReadOnly acreditacion As tarjeta_liquidacion_acreditacion

    Public Sub New()
        ' Creates a blank credit, which Load treats as new unless its ingreso_tipo_id is above 0.
        Me.New(New tarjeta_liquidacion_acreditacion)
    End Sub

    Public Sub New(acreditacion As tarjeta_liquidacion_acreditacion)
        InitializeComponent()
        Me.acreditacion = acreditacion
    End Sub

    Private Sub FrmTarjetaLiquidacionAcreditacion_Load(sender As Object, e As EventArgs) Handles Me.Load
        modEstilos.ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        With cbxIngresoTipo
            .DisplayMember = "descripcion"
            .ValueMember = "id"
            .DataSource = ingreso_tipo.FillListBySql("SELECT * FROM ingreso_tipo ORDER BY descripcion", Nothing)
        End With
        ' An ingreso_tipo_id above 0 marks an existing credit, so its type and amount are
        ' preloaded and the group box title shows the type.
        If acreditacion.ingreso_tipo_id > 0 Then
            cbxIngresoTipo.SelectedValue = acreditacion.ingreso_tipo_id
            txtImporte.Text = acreditacion.importe.ToString
            gbxAcreditacion.Text = "Modificar " & acreditacion.Ingreso_tipo.descripcion
        End If
    End Sub

    Private Sub txtImporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        e.KeyChar = FuncUtiles.contDecimal(txtImporte, e.KeyChar, False, 2)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim importe As Decimal
        ' Both errors are set before either is checked, so the user sees every problem at once;
        ' setting Nothing clears an earlier error.
        ErrorProvider1.SetError(cbxIngresoTipo, If(cbxIngresoTipo.SelectedItem Is Nothing, "Indique el tipo de ingreso", Nothing))
        ' The amount must parse as a Decimal and be above 0, so "0", "" or "abc" are rejected.
        ErrorProvider1.SetError(txtImporte, If(Decimal.TryParse(txtImporte.Text, importe) AndAlso importe > 0, Nothing, "Indique el importe"))
        ' GetError returns an empty string when no error is set, so any message stops the save.
        If ErrorProvider1.GetError(cbxIngresoTipo) <> "" OrElse ErrorProvider1.GetError(txtImporte) <> "" Then Exit Sub
        acreditacion.Ingreso_tipo = CType(cbxIngresoTipo.SelectedItem, ingreso_tipo)
        acreditacion.importe = importe
        Tag = acreditacion
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
