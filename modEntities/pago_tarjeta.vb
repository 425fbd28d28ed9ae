Imports MySql.Data.MySqlClient

Public Class pago_tarjeta
    Inherits ClsTabla(Of pago_tarjeta)

    Public Property conciliado As Boolean
    ''' <summary>When the coupon was checked against its batch; 1900-01-01 while it is not (DlgControlCupon).</summary>
    Public Property controlado As Date = #1/1/1900#
    Public Property cuotas As Integer
    Public Property cupon As Integer
    Public Property fecha As Date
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
    Private _v_Promocion As tarjeta_promocion
    ''' <summary>The promotion the sale screen chose; when none was set, the coupon's stored one.</summary>
    Public Property v_Promocion As tarjeta_promocion
        Get
            Return If(_v_Promocion, Tarjeta_Promocion)
        End Get
        Set(value As tarjeta_promocion)
            _v_Promocion = value
        End Set
    End Property
    ''' <summary>Extra settings (see dbCOLUMNS): posnet_id.</summary>
    Public Property adicional As String

    ''' <summary>Name of the adicional that keeps the posnet the coupon was entered on.</summary>
    Public Shared ReadOnly Property vNombreAdicPosnetId As String
        Get
            Return "posnet_id"
        End Get
    End Property

    Public Sub setAdicional(nombre As String, valor As Object)
        adicional = dbCOLUMNS.setAdicional(adicional, nombre, valor)
    End Sub

    ''' <summary>The terminal of the adicional; a coupon without one (FrmCupones) was entered on its batch's terminal.</summary>
    Public ReadOnly Property vAdicPosnetId As Integer
        Get
            Dim posnetId As Integer = Val(dbCOLUMNS.Adicionales(adicional, vNombreAdicPosnetId).FirstOrDefault())
            Return If(posnetId <> 0, posnetId, Lote_.posnet_id)
        End Get
    End Property

    ''' <summary>The coupon amount: the amount of its payment.</summary>
    Public ReadOnly Property importe As Decimal
        Get
            Return Pago.importe
        End Get
    End Property

    ''' <summary>The amount less the merchant's share of the promotion (porcentaje_comercio).</summary>
    Public ReadOnly Property v_importe_descontado As Decimal
        Get
            Return importe - Math.Round(importe * porcentaje_comercio / 100, 2)
        End Get
    End Property

    ''' <summary>What the card pays: the amount less the coupon's costs.</summary>
    Public ReadOnly Property v_importe_neto As Decimal
        Get
            Return importe - lst_TarjetaCuponGastos.Sum(Function(g) g.importe)
        End Get
    End Property

    Public ReadOnly Property v_controlado As Boolean
        Get
            Return controlado > #1/1/1900#
        End Get
    End Property

    ''' <summary>Batch and coupon numbers, the voucher of the coupon's ledger lines.</summary>
    Public ReadOnly Property v_cuponLote As String
        Get
            Return lote & "/" & cupon
        End Get
    End Property

    ''' <summary>The invoice or receipt the coupon was paid in.</summary>
    Public ReadOnly Property v_comprobante As String
        Get
            If Pago.factura_id > 0 Then Return "FACTURA " & Pago.Factura.nro_factura
            If Pago.recibo_id > 0 Then Return "RECIBO " & Pago.Recibo.nro_recibo
            Return ""
        End Get
    End Property

    Public ReadOnly Property v_fecha As String
        Get
            Return fecha.ToShortDateString
        End Get
    End Property

    Public ReadOnly Property v_plan As String
        Get
            Return Tarjeta_Cobro.plan
        End Get
    End Property

    Public ReadOnly Property v_porcentajes As String
        Get
            Return String.Format("B {0:0.##}% C {1:0.##}% T {2:0.##}%", porcentaje_banco, porcentaje_comercio, porcentaje_tarjeta)
        End Get
    End Property

    Public ReadOnly Property v_TarjetaNombre As String
        Get
            Return Tarjeta_Cobro.Tarjeta.nombre
        End Get
    End Property

    ''' <summary>The coupon is held by the session's branch: that of its last movement, or of its batch's posnet.</summary>
    Public ReadOnly Property v_EnSucursal As Boolean
        Get
            Dim ultimo = lst_MovimientoComprobante.OrderBy(Function(m) m.fechahora).ThenBy(Function(m) m.id).LastOrDefault()
            Return If(ultimo IsNot Nothing, ultimo.sucursal_id, Lote_.Posnet.sucursal_id) = ClsVariablesSesion.Instancia.Sucursal.id
        End Get
    End Property

    ''' <summary>
    ''' When the card pays the coupon: plans of type DIAS after pago_dias days; FECHA CIERRE plans on
    ''' dia_cobro of the month after the closing (dia_cierre) that follows the coupon date.
    ''' </summary>
    Public ReadOnly Property FechadeCobro As Date
        Get
            With Tarjeta_Cobro
                If If(.tipo, "").Contains("FECHA CIERRE") Then
                    Dim cobro As Date = If(fecha.Day <= .dia_cierre, fecha, fecha.AddMonths(1)).AddMonths(1)
                    Return New Date(cobro.Year, cobro.Month, Math.Min(Math.Max(.dia_cobro, 1), Date.DaysInMonth(cobro.Year, cobro.Month)))
                End If
                Return fecha.Date.AddDays(.pago_dias)
            End With
        End Get
    End Property

    Public Shared Function CantidadPagosPlan(tarjetaCobroId As Integer) As Integer
        Return FillList("tarjeta_cobro_id = @p0", Nothing, tarjetaCobroId).Count
    End Function

    ''' <summary>Loads the last coupon entered with that plan (leaves this one as it is when there is none).</summary>
    Public Sub FillPagoTarjetaByCobroID(tarjetaCobroId As Integer, conn As MySqlConnection)
        Dim pt As pago_tarjeta = FillList("tarjeta_cobro_id = @p0 ORDER BY id DESC LIMIT 1", conn, tarjetaCobroId).FirstOrDefault()
        If pt IsNot Nothing Then RestaurarDesde(pt)
    End Sub

    Public Function FillListByLoteId(conn As MySqlConnection, loteId As Integer) As List(Of pago_tarjeta)
        Return FillList("lote_id = @p0", conn, loteId)
    End Function

    ''' <summary>
    ''' Coupons dated desde..hasta of the card (and of the merchant's posnets when tarjetaComercioId
    ''' is not 0). soloActivos: whose payment still exists; soloNoConciliados: not yet in a
    ''' settlement; enCartera: still in the session's branch, not transferred nor settled;
    ''' soloControlados: checked against the batch; soloNoAnulados: without a movement of state
    ''' ANULADO. cajaId is not used: no table of this module links a coupon to a cash box.
    ''' </summary>
    Public Shared Function FillListByParameters(conn As MySqlConnection, desde As Date, hasta As Date, tarjetaId As Integer, tarjetaComercioId As Integer, soloActivos As Boolean, soloNoConciliados As Boolean, enCartera As Boolean, soloControlados As Boolean, soloNoAnulados As Boolean, cajaId As Integer) As List(Of pago_tarjeta)
        Dim sql As String = "SELECT pt.* FROM pago_tarjeta pt JOIN tarjeta_cobro tc ON tc.id = pt.tarjeta_cobro_id LEFT JOIN lote l ON l.id = pt.lote_id " &
            "WHERE pt.fecha >= @p0 AND pt.fecha < @p1 AND (@p2 = 0 OR tc.tarjeta_id = @p2) " &
            "AND (@p3 = 0 OR l.posnet_id IN (SELECT posnet_id FROM tarjeta_comercio_posnet WHERE tarjeta_comercio_id = @p3))"
        If soloActivos Then sql &= " AND pt.pago_id IN (SELECT id FROM pago)"
        If soloNoConciliados OrElse enCartera Then sql &= " AND NOT pt.conciliado"
        If enCartera Then sql &= " AND pt.id NOT IN (SELECT pago_tarjeta_id FROM transferencia_linea WHERE pago_tarjeta_id IS NOT NULL) AND l.posnet_id IN (SELECT id FROM posnet WHERE sucursal_id = @p4)"
        If soloControlados Then sql &= " AND pt.controlado > '1900-01-01'"
        If soloNoAnulados Then sql &= " AND pt.id NOT IN (SELECT mc.pago_tarjeta_id FROM movimiento_comprobante mc JOIN movimiento_estado me ON me.id = mc.movimiento_estado_id WHERE me.estado = 'ANULADO' AND mc.pago_tarjeta_id IS NOT NULL)"
        Return FillListBySql(sql & " ORDER BY pt.fecha, pt.cupon", conn, desde.Date, hasta.Date.AddDays(1), tarjetaId, tarjetaComercioId, ClsVariablesSesion.Instancia.Sucursal.id)
    End Function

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
