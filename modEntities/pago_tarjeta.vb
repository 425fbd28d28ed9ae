Imports MySql.Data.MySqlClient

Public Class pago_tarjeta
    Inherits ClsTabla(Of pago_tarjeta)

    Public Property conciliado As Boolean
    Public Property controlado As Date
    Public Property cuotas As Integer
    Public Property cupon As Integer
    Public Property fecha As Date
    Public Property importe As Decimal
    Public Property lote As Integer
    Public Property lote_id As Integer
    Public Property pago_id As Integer
    Public Property porcentaje_banco As Decimal
    Public Property porcentaje_comercio As Decimal
    Public Property porcentaje_tarjeta As Decimal
    Public Property tarjeta_banco_id As Integer
    Public Property tarjeta_cobro_id As Integer
    Public Property tarjeta_promocion_id As Integer
    Public Property tope_cliente As Decimal
    Public Property vencimiento As Date
    Public Property v_cuentaIdOriginal As Integer
    Public Property v_descripcionLog As String
    Public Property v_Promocion As tarjeta_promocion

    Private _Lote_ As lote
    Public Property Lote_ As lote
        Get
            Return Cargar(_Lote_, lote_id)
        End Get
        Set(value As lote)
            _Lote_ = value
            If value IsNot Nothing AndAlso value.id <> 0 Then lote_id = value.id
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

    Private _Tarjeta_Banco As tarjeta_banco
    Public Property Tarjeta_Banco As tarjeta_banco
        Get
            Return Cargar(_Tarjeta_Banco, tarjeta_banco_id)
        End Get
        Set(value As tarjeta_banco)
            _Tarjeta_Banco = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_banco_id = value.id
        End Set
    End Property

    Private _Tarjeta_Cobro As tarjeta_cobro
    Public Property Tarjeta_Cobro As tarjeta_cobro
        Get
            Return Cargar(_Tarjeta_Cobro, tarjeta_cobro_id)
        End Get
        Set(value As tarjeta_cobro)
            _Tarjeta_Cobro = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_cobro_id = value.id
        End Set
    End Property

    Private _Tarjeta_Promocion As tarjeta_promocion
    Public Property Tarjeta_Promocion As tarjeta_promocion
        Get
            Return Cargar(_Tarjeta_Promocion, tarjeta_promocion_id)
        End Get
        Set(value As tarjeta_promocion)
            _Tarjeta_Promocion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_promocion_id = value.id
        End Set
    End Property

    Private _lst_MovimientoComprobante As List(Of movimiento_comprobante)
    Public Property lst_MovimientoComprobante As List(Of movimiento_comprobante)
        Get
            Return CargarLista(_lst_MovimientoComprobante, "pago_tarjeta_id")
        End Get
        Set(value As List(Of movimiento_comprobante))
            _lst_MovimientoComprobante = value
        End Set
    End Property

    Private _lst_TarjetaCuponGastos As List(Of tarjeta_cupon_gastos)
    Public Property lst_TarjetaCuponGastos As List(Of tarjeta_cupon_gastos)
        Get
            Return CargarLista(_lst_TarjetaCuponGastos, "pago_tarjeta_id")
        End Get
        Set(value As List(Of tarjeta_cupon_gastos))
            _lst_TarjetaCuponGastos = value
        End Set
    End Property

    Private _lst_TransferenciaLinea As List(Of transferencia_linea)
    Public Property lst_TransferenciaLinea As List(Of transferencia_linea)
        Get
            Return CargarLista(_lst_TransferenciaLinea, "pago_tarjeta_id")
        End Get
        Set(value As List(Of transferencia_linea))
            _lst_TransferenciaLinea = value
        End Set
    End Property

    Public Sub FillBypago_tarjeta(id As Integer, conn As MySqlConnection)
        FillBy(id, conn)
    End Sub
End Class
