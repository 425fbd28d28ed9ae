Imports modEntities

''' <summary>
''' Chooses a coupon's promotion among those in force on its date for its plan, bank and merchant.
''' The coupon, with the promotion and its percentages set, is returned in Tag with DialogResult OK.
''' </summary>
Public Class FrmCuponPromocion
    Private ReadOnly cupon As pago_tarjeta
    Private ReadOnly promocionInicial As tarjeta_promocion

    ''' <param name="promocion">The promotion shown selected; Nothing for the coupon's own.</param>
    Public Sub New(cupon As pago_tarjeta, promocion As tarjeta_promocion)
        InitializeComponent()
        Me.cupon = cupon
        promocionInicial = If(promocion, cupon.Tarjeta_Promocion)
    End Sub

    Private Sub FrmCuponPromocion_Load(sender As Object, e As EventArgs) Handles Me.Load
        modEstilos.ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        lblCupon.Text = "Cupón " & cupon.v_cuponLote & " " & cupon.v_TarjetaNombre & " " & cupon.v_plan & " " & cupon.importe.ToString("c")
        ' The merchant is the one of the card whose posnets include the coupon's batch posnet.
        Dim comercio = ClsEnumerados.Instancia.lst_tarjeta_comercio.Find(Function(c) c.tarjeta_id = cupon.Tarjeta_Cobro.tarjeta_id AndAlso c.lst_TarjetacomercioPosnet.Exists(Function(x) x.posnet_id = cupon.Lote_.posnet_id))
        Dim lst As New List(Of tarjeta_promocion) From {New tarjeta_promocion With {.nombre = "(Sin promoción)"}}
        lst.AddRange(cupon.Tarjeta_Cobro.PromocionesValidas(cupon.fecha, cupon.tarjeta_banco_id, If(comercio Is Nothing, 0, comercio.id)).Select(Function(pp) pp.Tarjeta_promocion))
        dgvPromociones.AutoGenerateColumns = False
        dgvPromociones.DataSource = lst
        Dim fila = dgvPromociones.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CType(r.DataBoundItem, tarjeta_promocion).id = promocionInicial.id)
        If fila IsNot Nothing Then dgvPromociones.CurrentCell = fila.Cells(0)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click, dgvPromociones.CellDoubleClick
        If dgvPromociones.CurrentRow Is Nothing Then Exit Sub
        Dim promocion = CType(dgvPromociones.CurrentRow.DataBoundItem, tarjeta_promocion)
        With cupon
            .Tarjeta_Promocion = promocion
            .tarjeta_promocion_id = promocion.id
            .v_Promocion = promocion
            .porcentaje_banco = promocion.porcentaje_banco
            .porcentaje_comercio = promocion.porcentaje_comercio
            .porcentaje_tarjeta = promocion.porcentaje_tarjeta
            .tope_cliente = promocion.tope_cliente
        End With
        Tag = cupon
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
