Imports MySql.Data.MySqlClient

''' <summary>
''' A line of a transferencia. Only the parent has a loader; pago_tarjeta_id and cuenta_id stay
''' plain ids.
''' </summary>
Public Class transferencia_linea
    Inherits ClsTabla(Of transferencia_linea)

    Public Property pago_tarjeta_id As Integer
    Public Property cuenta_id As Integer
    Public Property transferencia_id As Integer

    ''' <summary>
    ''' The setter copies the id only when it is nonzero, so assigning Nothing keeps
    ''' transferencia_id.
    ''' </summary>
    Private _Transferencia As transferencia
    Public Property Transferencia As transferencia
        Get
            Return Cargar(_Transferencia, transferencia_id)
        End Get
        Set(value As transferencia)
            _Transferencia = value
            If value IsNot Nothing AndAlso value.id <> 0 Then transferencia_id = value.id
        End Set
    End Property
End Class
