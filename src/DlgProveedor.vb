Imports modEntities
Imports modEstilos

''' <summary>Picks a supplier; the chosen proveedor is returned in Tag.</summary>
Public Class DlgProveedor

    ''' <summary>
    ''' Loaded once in Load, in razon_social order; the search box filters this list in memory and
    ''' never queries again.
    ''' </summary>
    Private lstProveedor As List(Of proveedor)

    Private Sub DlgProveedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        lstProveedor = proveedor.FillList("1 = 1 ORDER BY razon_social", Nothing)
        dgvProveedores.AutoGenerateColumns = False
        dgvProveedores.DataSource = lstProveedor
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' The match ignores case and finds the text anywhere in the name, so typing "sa" keeps
        ' "Casa Norte". An empty box keeps every supplier.
        dgvProveedores.DataSource = lstProveedor.FindAll(Function(p) LCase(p.razon_social).Contains(LCase(txtBuscar.Text)))
    End Sub

    Private Sub dgvProveedores_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProveedores.CellDoubleClick
        btnAceptar.PerformClick()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' With no current row, for example when the filter leaves the grid empty, the dialog stays
        ' open and Tag is not set.
        If dgvProveedores.CurrentRow Is Nothing Then Exit Sub
        Tag = dgvProveedores.CurrentRow.DataBoundItem
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
