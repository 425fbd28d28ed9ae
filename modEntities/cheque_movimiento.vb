Imports MySql.Data.MySqlClient

''' <summary>
''' One movement of a cheque. Cheque, LibroDiario and Pago navigate from their ids; the other id
''' columns have no navigation here.
''' </summary>
Public Class cheque_movimiento
    Inherits ClsTabla(Of cheque_movimiento)

    Public Property cheque_id As Integer
    Public Property fechahora As Date
    Public Property libro_diario_id As Integer
    Public Property movimiento_estado_id As Integer
    Public Property pago_id As Integer
    Public Property sucursal_id As Integer
    Public Property tarjeta_liquidacion_id As Integer

    Private _Cheque As cheque
    Public Property Cheque As cheque
        Get
            ' Loads from cheque_id on the session connection; returns an empty cheque when
            ' cheque_id is 0.
            Return Cargar(_Cheque, cheque_id)
        End Get
        Set(value As cheque)
            _Cheque = value
            ' An unsaved cheque is cached, but cheque_id is left as it was.
            If value IsNot Nothing AndAlso value.id <> 0 Then cheque_id = value.id
        End Set
    End Property

    Private _LibroDiario As libro_diario
    Public Property LibroDiario As libro_diario
        Get
            ' Reloads whenever libro_diario_id points to a different saved entry than the one
            ' cached.
            Return Cargar(_LibroDiario, libro_diario_id)
        End Get
        Set(value As libro_diario)
            _LibroDiario = value
            If value IsNot Nothing AndAlso value.id <> 0 Then libro_diario_id = value.id
        End Set
    End Property

    Private _Pago As pago
    Public Property Pago As pago
        Get
            ' Same lazy pattern as Cheque, keyed by pago_id.
            Return Cargar(_Pago, pago_id)
        End Get
        Set(value As pago)
            _Pago = value
            If value IsNot Nothing AndAlso value.id <> 0 Then pago_id = value.id
        End Set
    End Property
End Class
