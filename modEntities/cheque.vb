Imports MySql.Data.MySqlClient

Public Class cheque
    Inherits ClsTabla(Of cheque)

    ''' <summary>
    ''' A plain text column, distinct from the banco entity class.
    ''' </summary>
    Public Property banco As String
    Public Property banco_sucursal_cuenta_id As Integer
    Public Property e_cheq As Boolean
    Public Property fecha_emision As Date
    Public Property importe As Decimal
    Public Property nro_cheque As String
    Public Property pago_id As Integer
    Public Property paguese_a As String
    Public Property pertenece As String
    Public Property titular_cuenta As String
    Public Property vencimiento As Date

    ''' <summary>The cheque's latest movement.</summary>
    Public ReadOnly Property vUltimoMovimiento As cheque_movimiento
        Get
            ' Queried on every read, not cached. Ties in fechahora go to the higher id. With no
            ' movements, the result is an empty object with id 0.
            Return If(cheque_movimiento.FillList("cheque_id = @p0 ORDER BY fechahora DESC, id DESC LIMIT 1", Nothing, id).FirstOrDefault(), New cheque_movimiento)
        End Get
    End Property

    Private _Pago As pago
    Public Property Pago As pago
        Get
            ' Loaded from pago_id and reloaded when pago_id changes. Never Nothing.
            Return Cargar(_Pago, pago_id)
        End Get
        Set(value As pago)
            _Pago = value
            ' Only a saved pago updates pago_id.
            If value IsNot Nothing AndAlso value.id <> 0 Then pago_id = value.id
        End Set
    End Property
End Class
