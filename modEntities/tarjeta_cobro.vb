Imports MySql.Data.MySqlClient

Public Class tarjeta_cobro
    Inherits ClsTabla(Of tarjeta_cobro)

    Public Property activo As Boolean
    Public Property cuota As Integer
    Public Property desde As Date
    Public Property dia_cierre As Integer
    Public Property dia_cobro As Integer
    Public Property hasta As Date
    Public Property localidad_id As Integer
    Public Property npCombinable As Boolean
    Public Property pago_dias As Integer
    Public Property plan As String
    Public Property recargo As Decimal
    Public Property servicio_id As Integer
    Public Property tarjeta_id As Integer
    Public Property tipo As String
    Public Property v_fecha_cupon As Date
    Public Property v_predeterminada As Boolean
    Public Property v_seleccionado As Boolean
    Public Property v_sin_percepcion As Boolean
    Public Property v_tarjeta_banco As tarjeta_banco
    Public Property v_tarjeta_comercio As tarjeta_comercio

    Private _Localidad As localidad
    Public Property Localidad As localidad
        Get
            Return Cargar(_Localidad, localidad_id)
        End Get
        Set(value As localidad)
            _Localidad = value
            If value IsNot Nothing AndAlso value.id <> 0 Then localidad_id = value.id
        End Set
    End Property

    Private _Tarjeta As tarjeta
    Public Property Tarjeta As tarjeta
        Get
            Return Cargar(_Tarjeta, tarjeta_id)
        End Get
        Set(value As tarjeta)
            _Tarjeta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_id = value.id
        End Set
    End Property

    Private _lst_tarjeta_promocion_plan As List(Of tarjeta_promocion_plan)
    Public Property lst_tarjeta_promocion_plan As List(Of tarjeta_promocion_plan)
        Get
            Return CargarLista(_lst_tarjeta_promocion_plan, "tarjeta_cobro_id")
        End Get
        Set(value As List(Of tarjeta_promocion_plan))
            _lst_tarjeta_promocion_plan = value
        End Set
    End Property

    Private _lst_TarjetaCuenta As List(Of tarjeta_cuenta)
    Public Property lst_TarjetaCuenta As List(Of tarjeta_cuenta)
        Get
            Return CargarLista(_lst_TarjetaCuenta, "tarjeta_cobro_id")
        End Get
        Set(value As List(Of tarjeta_cuenta))
            _lst_TarjetaCuenta = value
        End Set
    End Property
End Class
