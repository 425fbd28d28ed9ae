Imports modEntities

''' <summary>
''' Shows the netted lines of an adjusting entry and lets the user choose its category, branch and
''' observation. With DialogResult OK, Tag holds the lines' proceso with the lines that have an
''' amount in lst_libro_diario, still unsaved (a new category has id 0).
''' </summary>
Public Class FrmAjusteAsiento
    Private ReadOnly _lineas As List(Of libro_diario)

    Public Sub New(ses As ClsVariablesSesion, lstAjuste As List(Of libro_diario))
        InitializeComponent()
        If ses IsNot Nothing Then ClsVariablesSesion.Instancia = ses
        _lineas = lstAjuste.Where(Function(l) l.debe <> 0 OrElse l.haber <> 0).ToList()
    End Sub

    Private Sub FrmAjusteAsiento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cuentas As Dictionary(Of Integer, String) = cuenta.FillListByIds(_lineas.Select(Function(l) l.cuenta_id).ToList(), Nothing).ToDictionary(Function(c) c.id, Function(c) c.descripcion)
        For Each l As libro_diario In _lineas
            dgvLineas.Rows.Add(l.cuenta_id, If(cuentas.ContainsKey(l.cuenta_id), cuentas(l.cuenta_id), ""), l.debe, l.haber)
        Next
        lblTotales.Text = "Debe: " & _lineas.Sum(Function(l) l.debe).ToString("N2") & "    Haber: " & _lineas.Sum(Function(l) l.haber).ToString("N2")

        With cbxCategoria
            .DisplayMember = "descripcion"
            .DataSource = proceso_cat.FillListBySql("SELECT * FROM proceso_cat ORDER BY descripcion", Nothing)
            .SelectedIndex = -1
            If _lineas.Any Then .Text = _lineas.First.Proceso.Proceso_cat.descripcion
        End With
        With cbxSucursal
            .DisplayMember = "nombre"
            .ValueMember = "id"
            .DataSource = sucursal.FillList("empresa_id = @p0 ORDER BY nombre", Nothing, ClsVariablesSesion.Instancia.Empresa.id)
            .SelectedValue = ClsVariablesSesion.Instancia.Sucursal.id
        End With
        btnAceptar.Enabled = _lineas.Any
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ErrorProvider1.SetError(cbxCategoria, If(cbxCategoria.Text.Trim = "", "Indique la categoría", Nothing))
        ErrorProvider1.SetError(cbxSucursal, If(cbxSucursal.SelectedItem Is Nothing, "Indique la sucursal", Nothing))
        If ErrorProvider1.GetError(cbxCategoria) <> "" OrElse ErrorProvider1.GetError(cbxSucursal) <> "" Then Exit Sub

        Dim pr As proceso = _lineas.First.Proceso
        ' A typed name that is not in the list is a new category, inserted by whoever saves the entry.
        Dim cat As proceso_cat = CType(cbxCategoria.DataSource, List(Of proceso_cat)).Find(Function(c) String.Equals(c.descripcion, cbxCategoria.Text.Trim, StringComparison.OrdinalIgnoreCase))
        pr.Proceso_cat = If(cat, New proceso_cat With {.descripcion = cbxCategoria.Text.Trim})
        pr.proceso_cat_id = pr.Proceso_cat.id
        pr.sucursal_id = cbxSucursal.SelectedValue
        If txtObservacion.Text.Trim <> "" Then pr.observacion = txtObservacion.Text.Trim
        pr.lst_libro_diario = _lineas
        Tag = pr
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
