Imports MySql.Data.MySqlClient

Public Class tarjeta_liquidacion_gastos
    Inherits ClsTabla(Of tarjeta_liquidacion_gastos)

    Public Property formula As String
    Public Property importe As Decimal
    Public Property tarjeta_liquidacion_id As Integer
    Public Property tarjeta_percepcion_id As Integer
    Public Property Id As Integer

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
End Class
