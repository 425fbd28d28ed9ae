Imports MySql.Data.MySqlClient

''' <summary>
''' An extra charge on a settlement, with a gasto_tipo and an impuesto; v_TotalGastos adds each
''' importe to the deductions.
''' </summary>
Public Class tarjeta_liquidacion_gastos_extra
    Inherits ClsTabla(Of tarjeta_liquidacion_gastos_extra)

    Public Property gasto_tipo_id As Integer
    Public Property importe As Decimal
    Public Property impuesto_id As Integer
    Public Property tarjeta_liquidacion_id As Integer

    Private _Gasto_tipo As gasto_tipo
    Public Property Gasto_tipo As gasto_tipo
        Get
            Return Cargar(_Gasto_tipo, gasto_tipo_id)
        End Get
        Set(value As gasto_tipo)
            _Gasto_tipo = value
            If value IsNot Nothing AndAlso value.id <> 0 Then gasto_tipo_id = value.id
        End Set
    End Property

    Private _Impuesto As impuesto
    ''' <summary>
    ''' impuesto_id keeps its old value unless a tax with a nonzero id is assigned, as in the other
    ''' setters.
    ''' </summary>
    Public Property Impuesto As impuesto
        Get
            Return Cargar(_Impuesto, impuesto_id)
        End Get
        Set(value As impuesto)
            _Impuesto = value
            If value IsNot Nothing AndAlso value.id <> 0 Then impuesto_id = value.id
        End Set
    End Property

    Public Shared Function FillListByTarjetaLiquidacionIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of tarjeta_liquidacion_gastos_extra)
        ' Returns an empty list without a query when no ids are given.
        If ids.Count = 0 Then Return New List(Of tarjeta_liquidacion_gastos_extra)
        ' Uses the same IN-list query as tarjeta_liquidacion_gastos, here for the extra charges.
        Return FillList("tarjeta_liquidacion_id IN (" & String.Join(",", ids) & ")", conn)
    End Function
End Class
