Imports MySql.Data.MySqlClient

Public Class tarjeta_liquidacion
    Inherits ClsTabla(Of tarjeta_liquidacion)

    Public Property fecha As Date
    Public Property fechapago As Date
    Public Property nro_establecimiento As String
    Public Property nro_liquidacion As String
    Public Property proceso_id As Integer
    Public Property tarjeta_comercio_id As Integer
    Public Property tarjeta_id As Integer
    Public Property tipo_pago As String

    Private _ChequeMovimiento As cheque_movimiento
    Public Property ChequeMovimiento As cheque_movimiento
        Get
            Return CargarHijo(_ChequeMovimiento, "tarjeta_liquidacion_id")
        End Get
        Set(value As cheque_movimiento)
            _ChequeMovimiento = value
        End Set
    End Property

    Private _Proceso As proceso
    Public Property Proceso As proceso
        Get
            Return Cargar(_Proceso, proceso_id)
        End Get
        Set(value As proceso)
            _Proceso = value
            If value IsNot Nothing AndAlso value.id <> 0 Then proceso_id = value.id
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

    Private _TarjetaComercio As tarjeta_comercio
    Public Property TarjetaComercio As tarjeta_comercio
        Get
            Return Cargar(_TarjetaComercio, tarjeta_comercio_id)
        End Get
        Set(value As tarjeta_comercio)
            _TarjetaComercio = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_comercio_id = value.id
        End Set
    End Property

    Private _lst_TarjetaLiquidacionAcreditacion As List(Of tarjeta_liquidacion_acreditacion)
    Public Property lst_TarjetaLiquidacionAcreditacion As List(Of tarjeta_liquidacion_acreditacion)
        Get
            Return CargarLista(_lst_TarjetaLiquidacionAcreditacion, "tarjeta_liquidacion_id")
        End Get
        Set(value As List(Of tarjeta_liquidacion_acreditacion))
            _lst_TarjetaLiquidacionAcreditacion = value
        End Set
    End Property

    Private _lst_TarjetaLiquidacionGastos As List(Of tarjeta_liquidacion_gastos)
    Public Property lst_TarjetaLiquidacionGastos As List(Of tarjeta_liquidacion_gastos)
        Get
            Return CargarLista(_lst_TarjetaLiquidacionGastos, "tarjeta_liquidacion_id")
        End Get
        Set(value As List(Of tarjeta_liquidacion_gastos))
            _lst_TarjetaLiquidacionGastos = value
        End Set
    End Property

    Private _lst_TarjetaLiquidacionGastosExtra As List(Of tarjeta_liquidacion_gastos_extra)
    Public Property lst_TarjetaLiquidacionGastosExtra As List(Of tarjeta_liquidacion_gastos_extra)
        Get
            Return CargarLista(_lst_TarjetaLiquidacionGastosExtra, "tarjeta_liquidacion_id")
        End Get
        Set(value As List(Of tarjeta_liquidacion_gastos_extra))
            _lst_TarjetaLiquidacionGastosExtra = value
        End Set
    End Property

    Private _lst_TarjetaLiquidacionLinea As List(Of tarjeta_liquidacion_linea)
    Public Property lst_TarjetaLiquidacionLinea As List(Of tarjeta_liquidacion_linea)
        Get
            Return CargarLista(_lst_TarjetaLiquidacionLinea, "tarjeta_liquidacion_id")
        End Get
        Set(value As List(Of tarjeta_liquidacion_linea))
            _lst_TarjetaLiquidacionLinea = value
        End Set
    End Property

    Private _lstPago As List(Of pago)
    Public Property lstPago As List(Of pago)
        Get
            Return CargarLista(_lstPago, "tarjeta_liquidacion_id")
        End Get
        Set(value As List(Of pago))
            _lstPago = value
        End Set
    End Property
End Class
