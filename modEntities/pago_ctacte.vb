Imports MySql.Data.MySqlClient

Public Class pago_ctacte
    Inherits ClsTabla(Of pago_ctacte)

    Public Property comprobante As String
    Public Property cuotas As Integer
    Public Property pago_id As Integer
    Public Property plan_financiacion_id As Integer
    Public Property vencimiento As Date

    Private _Pago As pago
    Public Property Pago As pago
        Get
            Return Cargar(_Pago, pago_id)
        End Get
        Set(value As pago)
            _Pago = value
            If value IsNot Nothing AndAlso value.id <> 0 Then pago_id = value.id
        End Set
    End Property
End Class
