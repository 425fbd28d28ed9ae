Imports MySql.Data.MySqlClient

Public Class forma_pago_sucursal
    Inherits ClsTabla(Of forma_pago_sucursal)

    Public Property forma_pago_id As Integer
    Public Property sucursal_id As Integer

    Private _Sucursal As sucursal
    Public Property Sucursal As sucursal
        Get
            ' The getter passes the held branch and sucursal_id to Cargar.
            Return Cargar(_Sucursal, sucursal_id)
        End Get
        Set(value As sucursal)
            _Sucursal = value
            ' sucursal_id is updated only for a non-null branch with a nonzero id; Nothing leaves
            ' it unchanged.
            If value IsNot Nothing AndAlso value.id <> 0 Then sucursal_id = value.id
        End Set
    End Property
End Class
