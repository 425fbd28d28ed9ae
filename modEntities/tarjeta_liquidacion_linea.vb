Imports MySql.Data.MySqlClient

''' <summary>
''' One coupon settled in a settlement. The settlement's totals read the amount through
''' Pago_tarjeta, not through this row's own columns such as cuotas or cupon.
''' </summary>
Public Class tarjeta_liquidacion_linea
    Inherits ClsTabla(Of tarjeta_liquidacion_linea)

    Public Property conciliado As Boolean
    Public Property cuotas As Integer
    Public Property cupon As Integer
    Public Property fecha As Date
    Public Property lote As Integer
    Public Property lote_id As Integer
    Public Property pago_id As Integer
    Public Property pago_tarjeta_id As Integer
    Public Property tarjeta_cobro_id As Integer
    Public Property tarjeta_liquidacion_id As Integer

    Private _Pago_tarjeta As pago_tarjeta
    Public Property Pago_tarjeta As pago_tarjeta
        Get
            ' Pago_tarjeta is the link that v_Total, LineasDe and v_TotalGastos follow from each
            ' line.
            Return Cargar(_Pago_tarjeta, pago_tarjeta_id)
        End Get
        Set(value As pago_tarjeta)
            _Pago_tarjeta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then pago_tarjeta_id = value.id
        End Set
    End Property

    ''' <summary>
    ''' An empty id list gives an empty list without a query; otherwise one IN query fetches the
    ''' lines of all the given settlements.
    ''' </summary>
    Public Shared Function FillListByTarjetaLiquidacionIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of tarjeta_liquidacion_linea)
        If ids.Count = 0 Then Return New List(Of tarjeta_liquidacion_linea)
        Return FillList("tarjeta_liquidacion_id IN (" & String.Join(",", ids) & ")", conn)
    End Function
End Class
