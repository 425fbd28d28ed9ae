Imports modEntities

''' <summary>Enters or edits a third-party cheque; the cheque is returned in Tag with DialogResult OK.</summary>
Public Class FrmCheque
    ''' <summary>
    ''' A cheque passed in is edited in place: Aceptar writes the fields back onto this same object,
    ''' which is also what Tag returns.
    ''' </summary>
    Private ReadOnly _cheque As cheque

    Public Sub New(chq As cheque)
        InitializeComponent()
        ' With no cheque given, a new third-party cheque is created with today as both issue and
        ' due date.
        _cheque = If(chq, New cheque With {.pertenece = "TERCERO", .fecha_emision = Today, .vencimiento = Today})
    End Sub

    Private Sub FrmCheque_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo lists only bank names, ordered by orden and then nombre, because the cheque
        ' keeps its bank as text.
        cbxBanco.DataSource = banco.FillListBySql("SELECT * FROM banco ORDER BY orden, nombre", Nothing).Select(Function(b) b.nombre).ToList()
        With _cheque
            cbxBanco.Text = .banco
            txtNroCheque.Text = .nro_cheque
            txtTitular.Text = .titular_cuenta
            txtPagueseA.Text = .paguese_a
            ' Dates not above the picker's MinDate, such as an unset Date, are skipped because
            ' assigning a value below MinDate throws. The picker then keeps its own value.
            If .fecha_emision > dtpEmision.MinDate Then dtpEmision.Value = .fecha_emision
            If .vencimiento > dtpVencimiento.MinDate Then dtpVencimiento.Value = .vencimiento
            txtImporte.Text = .importe.ToString("0.00")
            chkECheq.Checked = .e_cheq
        End With
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim importe As Decimal
        ErrorProvider1.SetError(cbxBanco, If(cbxBanco.Text.Trim = "", "Indique el banco", Nothing))
        ErrorProvider1.SetError(txtNroCheque, If(txtNroCheque.Text.Trim = "", "Indique el número de cheque", Nothing))
        ' TryParse fills importe here, and the same value is written to the cheque below.
        ' Unparseable or negative text is rejected, while zero is accepted.
        ErrorProvider1.SetError(txtImporte, If(Decimal.TryParse(txtImporte.Text, importe) AndAlso importe >= 0, Nothing, "Indique el importe"))
        ' Only the date parts are compared, so issue and due date on the same day always pass.
        ErrorProvider1.SetError(dtpVencimiento, If(dtpVencimiento.Value.Date < dtpEmision.Value.Date, "El vencimiento es anterior a la emisión", Nothing))
        ' All four checks run before this test, so every error icon appears at once rather than
        ' only the first.
        If New Control() {cbxBanco, txtNroCheque, txtImporte, dtpVencimiento}.Any(Function(c) ErrorProvider1.GetError(c) <> "") Then Exit Sub
        With _cheque
            .banco = cbxBanco.Text.Trim
            .nro_cheque = txtNroCheque.Text.Trim
            .titular_cuenta = txtTitular.Text.Trim
            .paguese_a = txtPagueseA.Text.Trim
            .fecha_emision = dtpEmision.Value.Date
            .vencimiento = dtpVencimiento.Value.Date
            .importe = importe
            .e_cheq = chkECheq.Checked
        End With
        Tag = _cheque
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
