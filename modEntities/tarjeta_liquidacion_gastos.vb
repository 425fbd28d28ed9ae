Imports MySql.Data.MySqlClient

''' <summary>
''' A charge on a whole settlement, with its formula and percepción;
''' tarjeta_liquidacion.v_TotalGastos sums each importe into the deductions.
''' </summary>
Public Class tarjeta_liquidacion_gastos
    Inherits ClsTabla(Of tarjeta_liquidacion_gastos)

    Public Property formula As String
    Public Property importe As Decimal
    Public Property tarjeta_liquidacion_id As Integer
    Public Property tarjeta_percepcion_id As Integer

    Private _Tarjeta_liquidacion As tarjeta_liquidacion
    Public Property Tarjeta_liquidacion As tarjeta_liquidacion
        Get
            Return Cargar(_Tarjeta_liquidacion, tarjeta_liquidacion_id)
        End Get
        Set(value As tarjeta_liquidacion)
            _Tarjeta_liquidacion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_liquidacion_id = value.id
        End Set
    End Property

    Private _Tarjeta_percepcion As tarjeta_percepcion
    Public Property Tarjeta_percepcion As tarjeta_percepcion
        Get
            Return Cargar(_Tarjeta_percepcion, tarjeta_percepcion_id)
        End Get
        Set(value As tarjeta_percepcion)
            _Tarjeta_percepcion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_percepcion_id = value.id
        End Set
    End Property

    Public ReadOnly Property v_formula As String
        Get
            ' Displays the formula the same way as tarjeta_cuenta.v_formula: NULL shows as empty,
            ' and each "@" becomes "Σ".
            Return If(formula, "").Replace("@", "Σ")
        End Get
    End Property

    Public ReadOnly Property v_percepcion As String
        Get
            ' Read through Tarjeta_percepcion, which is found from tarjeta_percepcion_id.
            Return Tarjeta_percepcion.descripcion
        End Get
    End Property

    Public Shared Function FillListByTarjetaLiquidacionIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of tarjeta_liquidacion_gastos)
        ' With no ids the method returns an empty list and runs no query, avoiding an "IN ()"
        ' clause.
        If ids.Count = 0 Then Return New List(Of tarjeta_liquidacion_gastos)
        ' The ids are joined as integers: {4, 9} gives "tarjeta_liquidacion_id IN (4,9)", so the
        ' charges of several settlements come back in one query.
        Return FillList("tarjeta_liquidacion_id IN (" & String.Join(",", ids) & ")", conn)
    End Function
End Class
