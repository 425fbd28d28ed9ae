Imports MySql.Data.MySqlClient

''' <summary>
''' A payment method and amount pair, with Forma_pago reached through forma_pago_id.
''' </summary>
Public Class pago_prov
    Inherits ClsTabla(Of pago_prov)

    Public Property forma_pago_id As Integer
    Public Property importe As Decimal

    Private _Forma_pago As forma_pago
    Public Property Forma_pago As forma_pago
        Get
            Return Cargar(_Forma_pago, forma_pago_id)
        End Get
        Set(value As forma_pago)
            _Forma_pago = value
            ' Nothing or an unsaved method (id 0) keeps the previous forma_pago_id.
            If value IsNot Nothing AndAlso value.id <> 0 Then forma_pago_id = value.id
        End Set
    End Property
End Class
