Imports MySql.Data.MySqlClient

Public Class pago_ctacte
    Inherits ClsTabla(Of pago_ctacte)

    Public Property comprobante As String
    Public Property cuotas As Integer
    Public Property pago_id As Integer
    Public Property plan_financiacion_id As Integer
    Public Property vencimiento As Date

    ''' <summary>
    ''' First of cuotas instalments of total in currency m: the others are total / cuotas rounded to
    ''' cents, and the first takes what is left, so that they add up to the total.
    ''' </summary>
    Public Shared Function PrimerCuota(total As Decimal, cuotas As Integer, m As moneda) As Decimal
        Return total - Math.Round(total / cuotas, 2) * (cuotas - 1)
    End Function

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
