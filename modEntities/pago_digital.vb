Imports MySql.Data.MySqlClient

''' <summary>
''' Digital-account details of one pago: the account id and coupon number, with the pago itself
''' reached through Pago.
''' </summary>
Public Class pago_digital
    Inherits ClsTabla(Of pago_digital)

    Public Property cuenta_digital_id As Integer
    Public Property nro_cupon As String
    Public Property pago_id As Integer

    Private _Pago As pago
    Public Property Pago As pago
        Get
            Return Cargar(_Pago, pago_id)
        End Get
        Set(value As pago)
            _Pago = value
            ' An unsaved pago (id 0) or Nothing leaves pago_id as it was.
            If value IsNot Nothing AndAlso value.id <> 0 Then pago_id = value.id
        End Set
    End Property
End Class
