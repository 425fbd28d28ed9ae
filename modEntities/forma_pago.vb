Imports MySql.Data.MySqlClient

Public Class forma_pago
    Inherits ClsTabla(Of forma_pago)

    Public Property aplicable As String
    Public Property cuenta_id As Integer
    Public Property moneda_id As Integer
    Public Property nombre As String
    Public Property npCombinable As Boolean
    Public Property operacion_conciliada As String
    Public Property orden As Integer
    Public Property tipo As String

    Private _Cuenta As cuenta
    Public Property Cuenta As cuenta
        Get
            Return Cargar(_Cuenta, cuenta_id)
        End Get
        Set(value As cuenta)
            _Cuenta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then cuenta_id = value.id
        End Set
    End Property

    Private _Moneda As moneda
    Public Property Moneda As moneda
        Get
            Return Cargar(_Moneda, moneda_id)
        End Get
        Set(value As moneda)
            _Moneda = value
            If value IsNot Nothing AndAlso value.id <> 0 Then moneda_id = value.id
        End Set
    End Property

    Private _lst_forma_pago_sucursal As List(Of forma_pago_sucursal)
    Public Property lst_forma_pago_sucursal As List(Of forma_pago_sucursal)
        Get
            Return CargarLista(_lst_forma_pago_sucursal, "forma_pago_id")
        End Get
        Set(value As List(Of forma_pago_sucursal))
            _lst_forma_pago_sucursal = value
        End Set
    End Property
End Class
