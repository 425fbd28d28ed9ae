Imports MySql.Data.MySqlClient

Public Class tarjeta_promocion
    Inherits ClsTabla(Of tarjeta_promocion)

    Public Property desde As Date
    Public Property detalle As String
    Public Property dias As String
    Public Property hasta As Date
    Public Property nombre As String
    Public Property porcentaje_banco As Decimal
    Public Property porcentaje_comercio As Decimal
    Public Property porcentaje_tarjeta As Decimal
    Public Property tope_cliente As Decimal
    Public Property tope_comercio As Decimal

    Private _lst_TarjetaBancoPromocion As List(Of tarjeta_banco_promocion)
    Public Property lst_TarjetaBancoPromocion As List(Of tarjeta_banco_promocion)
        Get
            Return CargarLista(_lst_TarjetaBancoPromocion, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of tarjeta_banco_promocion))
            _lst_TarjetaBancoPromocion = value
        End Set
    End Property

    Private _lst_TarjetaPromocionComercio As List(Of tarjeta_promocion_comercio)
    Public Property lst_TarjetaPromocionComercio As List(Of tarjeta_promocion_comercio)
        Get
            Return CargarLista(_lst_TarjetaPromocionComercio, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of tarjeta_promocion_comercio))
            _lst_TarjetaPromocionComercio = value
        End Set
    End Property

    Private _lst_TarjetaPromocionPercepcion As List(Of tarjeta_promocion_percepcion)
    Public Property lst_TarjetaPromocionPercepcion As List(Of tarjeta_promocion_percepcion)
        Get
            Return CargarLista(_lst_TarjetaPromocionPercepcion, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of tarjeta_promocion_percepcion))
            _lst_TarjetaPromocionPercepcion = value
        End Set
    End Property

    Private _lst_TarjetaPromocionPlan As List(Of tarjeta_promocion_plan)
    Public Property lst_TarjetaPromocionPlan As List(Of tarjeta_promocion_plan)
        Get
            Return CargarLista(_lst_TarjetaPromocionPlan, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of tarjeta_promocion_plan))
            _lst_TarjetaPromocionPlan = value
        End Set
    End Property

    Private _lstFormaPagoCombinacion As List(Of forma_pago_combinacion)
    Public Property lstFormaPagoCombinacion As List(Of forma_pago_combinacion)
        Get
            Return CargarLista(_lstFormaPagoCombinacion, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of forma_pago_combinacion))
            _lstFormaPagoCombinacion = value
        End Set
    End Property
End Class
