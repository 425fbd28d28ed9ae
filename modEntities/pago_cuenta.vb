Imports MySql.Data.MySqlClient

''' <summary>
''' Card-free payment details for one pago: the bank branch account it went to, the supplier who
''' receives it, a reference number and a date-time, each linked row reached through a property
''' built on a backing field plus its id column.
''' </summary>
Public Class pago_cuenta
    Inherits ClsTabla(Of pago_cuenta)

    Public Property banco_sucursal_cuenta_id As Integer
    Public Property fechahora As Date
    Public Property npProveedorDestinatario_id As Integer
    Public Property nro_referencia As String
    Public Property orden_pago_id As Integer
    Public Property pago_id As Integer

    Private _Banco_sucursal_cuenta As banco_sucursal_cuenta
    Public Property Banco_sucursal_cuenta As banco_sucursal_cuenta
        Get
            Return Cargar(_Banco_sucursal_cuenta, banco_sucursal_cuenta_id)
        End Get
        Set(value As banco_sucursal_cuenta)
            _Banco_sucursal_cuenta = value
            ' Only a saved object (id not 0) overwrites banco_sucursal_cuenta_id; assigning
            ' Nothing or an unsaved row keeps the previous id.
            If value IsNot Nothing AndAlso value.id <> 0 Then banco_sucursal_cuenta_id = value.id
        End Set
    End Property

    Private _npProveedorDestinatario As proveedor
    Public Property npProveedorDestinatario As proveedor
        Get
            Return Cargar(_npProveedorDestinatario, npproveedordestinatario_id)
        End Get
        Set(value As proveedor)
            _npProveedorDestinatario = value
            If value IsNot Nothing AndAlso value.id <> 0 Then npproveedordestinatario_id = value.id
        End Set
    End Property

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
