Imports MySql.Data.MySqlClient

''' <summary>
''' A charge on one card coupon (pago_tarjeta), with the formula text and the percepción it is tied
''' to.
''' </summary>
Public Class tarjeta_cupon_gastos
    Inherits ClsTabla(Of tarjeta_cupon_gastos)

    Public Property formula As String
    Public Property importe As Decimal
    Public Property pago_tarjeta_id As Integer
    Public Property tarjeta_percepcion_id As Integer

    Private _Pago_Tarjeta As pago_tarjeta
    Public Property Pago_Tarjeta As pago_tarjeta
        Get
            Return Cargar(_Pago_Tarjeta, pago_tarjeta_id)
        End Get
        Set(value As pago_tarjeta)
            _Pago_Tarjeta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then pago_tarjeta_id = value.id
        End Set
    End Property

    Private _Tarjeta_Percepcion As tarjeta_percepcion
    Public Property Tarjeta_Percepcion As tarjeta_percepcion
        Get
            Return Cargar(_Tarjeta_Percepcion, tarjeta_percepcion_id)
        End Get
        Set(value As tarjeta_percepcion)
            _Tarjeta_Percepcion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_percepcion_id = value.id
        End Set
    End Property

    Public Shared Function FillListByPagoTarjetaIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of tarjeta_cupon_gastos)
        ' An empty id list returns without a query, which also keeps the SQL from containing "IN
        ' ()", which MySQL rejects.
        If ids.Count = 0 Then Return New List(Of tarjeta_cupon_gastos)
        ' The ids are Integers joined into the text: {3, 7} gives "pago_tarjeta_id IN (3,7)". A
        ' repeated id returns its rows once, since IN only tests membership.
        Return FillList("pago_tarjeta_id IN (" & String.Join(",", ids) & ")", conn)
    End Function
End Class
