Imports modEntities

''' <summary>Picks a ledger account from the list, filtered by number or words of its description; the account is returned in Tag with DialogResult OK.</summary>
Public Class DlgCuenta
    ''' <summary>
    ''' The full account list, loaded once on Load. Filtrar only narrows it in memory, so typing in
    ''' the search box never queries the database again.
    ''' </summary>
    Private lstCuentas As List(Of cuenta)

    Private Sub DlgCuenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstCuentas = cuenta.FillListBySql("SELECT * FROM cuenta ORDER BY descripcion", Nothing)
        Filtrar()
    End Sub

    Private Sub Filtrar()
        ' Splitting on spaces and dropping empty entries means an empty box gives no words. All
        ' over no words is true, so every account is shown.
        Dim palabras() As String = txtBuscar.Text.ToUpper().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' An account passes when each word occurs anywhere in its id followed by its description,
        ' ignoring case and order. For example, "101 CAJA" matches id 101 "Caja chica".
        dgvCuentas.DataSource = lstCuentas.Where(Function(c) palabras.All(Function(p) (c.id & " " & c.descripcion).ToUpper().Contains(p))).ToList()
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        Filtrar()
    End Sub

    ''' <summary>
    ''' Also wired to a cell double-click, so double-clicking a row accepts it just like the button.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click, dgvCuentas.CellDoubleClick
        ' With an empty grid or no current row the dialog simply stays open.
        If dgvCuentas.CurrentRow Is Nothing Then Exit Sub
        Tag = dgvCuentas.CurrentRow.DataBoundItem
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
