Imports modEntities

''' <summary>
''' The rubros (invoice-line categories) a financing plan or a card promotion may pay: each checked
''' rubro is a forma_pago_combinacion row of that plan or promotion. Guardar saves the changes.
''' </summary>
Public Class FrmFormaPagoCombinacion
    ''' <summary>
    ''' The plan's or promotion's own combination list, not a copy. After a successful save it is
    ''' updated to match the database, so the caller sees the change.
    ''' </summary>
    Private ReadOnly _lista As List(Of forma_pago_combinacion)
    ''' <summary>
    ''' Creates a combination already tied to the plan or promotion; only rubro is filled in
    ''' afterwards.
    ''' </summary>
    Private ReadOnly _nueva As Func(Of forma_pago_combinacion)

    Public Sub New(plan As planes_financiacion, soloLectura As Boolean)
        ' The title reads, for example, "Plan de 3 cuotas" for a plan whose cuota is 3.
        Me.New(plan.lstFormaPagoCombinacion, Function() New forma_pago_combinacion With {.planes_financiacion_id = plan.id},
               soloLectura, "Plan de " & plan.cuota & " cuotas")
    End Sub

    Public Sub New(promocion As tarjeta_promocion, soloLectura As Boolean)
        Me.New(promocion.lstFormaPagoCombinacion, Function() New forma_pago_combinacion With {.tarjeta_promocion_id = promocion.id},
               soloLectura, "Promoción " & promocion.nombre)
    End Sub

    ''' <summary>
    ''' Shared by both public constructors. In read-only mode the checklist is disabled and adding
    ''' and saving are hidden, leaving only Cerrar.
    ''' </summary>
    Private Sub New(lista As List(Of forma_pago_combinacion), nueva As Func(Of forma_pago_combinacion), soloLectura As Boolean, titulo As String)
        InitializeComponent()
        _lista = lista
        _nueva = nueva
        lblTitulo.Text = titulo
        clbRubros.Enabled = Not soloLectura
        txtRubro.Visible = Not soloLectura
        btnAgregar.Visible = Not soloLectura
        btnGuardar.Visible = Not soloLectura
    End Sub

    Private Sub FrmFormaPagoCombinacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The rubros known are those already invoiced or already in some combination.
        Dim rubros As List(Of String) = factura_linea.FillListBySql("SELECT DISTINCT rubro FROM factura_linea WHERE rubro <> ''", Nothing).Select(Function(l) l.rubro).
            Union(forma_pago_combinacion.FillListBySql("SELECT DISTINCT rubro FROM forma_pago_combinacion WHERE rubro <> ''", Nothing).Select(Function(c) c.rubro)).
            Distinct(StringComparer.OrdinalIgnoreCase).OrderBy(Function(r) r).ToList()
        ' A rubro starts checked when the list already holds a combination of it, compared
        ' ignoring case, so stored rubros in any case still show as checked.
        For Each r As String In rubros
            clbRubros.Items.Add(r, _lista.Exists(Function(c) String.Equals(c.rubro, r, StringComparison.OrdinalIgnoreCase)))
        Next
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' New rubros are kept trimmed and in upper case; an empty entry is ignored.
        Dim r As String = txtRubro.Text.Trim.ToUpper
        If r = "" Then Exit Sub
        ' FindStringExact ignores case, so typing an existing rubro in different case checks that
        ' item instead of adding a duplicate.
        Dim i As Integer = clbRubros.FindStringExact(r)
        If i < 0 Then i = clbRubros.Items.Add(r)
        clbRubros.SetItemChecked(i, True)
        txtRubro.Clear()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim altas As New List(Of forma_pago_combinacion)
        Dim bajas As New List(Of forma_pago_combinacion)
        ' Each item is compared with the list. Checked with no combination becomes an insert.
        ' Unchecked removes every combination of that rubro, duplicates included. Checked with
        ' existing rows changes nothing.
        For i As Integer = 0 To clbRubros.Items.Count - 1
            Dim r As String = clbRubros.Items(i)
            Dim existentes As List(Of forma_pago_combinacion) = _lista.FindAll(Function(c) String.Equals(c.rubro, r, StringComparison.OrdinalIgnoreCase))
            If clbRubros.GetItemChecked(i) AndAlso existentes.Count = 0 Then
                Dim nueva As forma_pago_combinacion = _nueva()
                nueva.rubro = r
                altas.Add(nueva)
            ElseIf Not clbRubros.GetItemChecked(i) Then
                bajas.AddRange(existentes)
            End If
        Next
        Dim ses As ClsVariablesSesion = ClsVariablesSesion.Instancia
        ' All inserts and deletes share one session transaction, so any failure rolls back every
        ' one of them and leaves the form open.
        ses.IniciarTrn()
        Try
            For Each c In altas
                c.Insert(Nothing, ses.getTrn())
            Next
            For Each c In bajas
                c.Delete(Nothing, ses.getTrn())
            Next
            ses.getTrn().Commit()
        Catch ex As Exception
            ses.getTrn().Rollback()
            MessageBox.Show("Ha ocurrido un error al intentar guardar las combinaciones." & vbNewLine & vbNewLine & ex.Message)
            Exit Sub
        End Try
        ' The in-memory list is changed only after the commit, keeping it in step with what was
        ' saved.
        _lista.AddRange(altas)
        bajas.ForEach(Sub(c) _lista.Remove(c))
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Closes without saving. Because DialogResult is not set to OK here, the caller can tell
        ' that nothing was written.
        Close()
    End Sub
End Class
