Imports MySql.Data.MySqlClient

''' <summary>
''' A retention applied to one pago: its date, number, net amount and amount retained, with both the
''' pago and the retencion reached by their id columns.
''' </summary>
Public Class pago_retencion
    Inherits ClsTabla(Of pago_retencion)

    Public Property fecha As Date
    Public Property importe_neto As Decimal
    Public Property importe_retenido As Decimal
    Public Property nro_retencion As String
    Public Property pago_id As Integer
    Public Property retencion_id As Integer

    Private _Pago As pago
    Public Property Pago As pago
        Get
            Return Cargar(_Pago, pago_id)
        End Get
        Set(value As pago)
            _Pago = value
            ' As in every setter here, only an object with a non-zero id changes pago_id, so a
            ' pago must be saved before its id can be linked this way.
            If value IsNot Nothing AndAlso value.id <> 0 Then pago_id = value.id
        End Set
    End Property

    Private _Retencion As retencion
    Public Property Retencion As retencion
        Get
            Return Cargar(_Retencion, retencion_id)
        End Get
        Set(value As retencion)
            _Retencion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then retencion_id = value.id
        End Set
    End Property
End Class
