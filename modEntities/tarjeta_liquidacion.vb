Imports MySql.Data.MySqlClient

''' <summary>
''' A card settlement: its coupon lines, charges, extra charges, credits and payments, its process
''' and its merchant, with the totals the settlement screens show.
''' </summary>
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
            ' Unlike Cargar, CargarHijo is given the column on the child table,
            ' tarjeta_liquidacion_id, because the cheque movement points to the settlement; for
            ' that reason the setter has no key to copy.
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
            ' These are the payments whose tarjeta_liquidacion_id holds this settlement's id;
            ' vPagos lists them.
            Return CargarLista(_lstPago, "tarjeta_liquidacion_id")
        End Get
        Set(value As List(Of pago))
            _lstPago = value
        End Set
    End Property

    Public ReadOnly Property v_Tarjeta As String
        Get
            Return Tarjeta.nombre
        End Get
    End Property

    ''' <summary>Sum of the settled coupons.</summary>
    Public Function v_Total() As Decimal
        ' The gross amount is the sum of each line's coupon importe; a settlement with no lines
        ' gives 0.
        Return lst_TarjetaLiquidacionLinea.Sum(Function(l) l.Pago_tarjeta.importe)
    End Function

    ''' <summary>Sum of the settled coupons less their promotion discount.</summary>
    Public Function v_TotalDesc() As Decimal
        Return lst_TarjetaLiquidacionLinea.Sum(Function(l) l.Pago_tarjeta.v_importe_descontado)
    End Function

    ''' <summary>As v_Total, only the coupons whose plan belongs to tarj.</summary>
    Public Function get_v_Total(tarj As tarjeta) As Decimal
        ' Example: lines of 500 for this card and 300 for another card give 500.
        Return LineasDe(tarj).Sum(Function(l) l.Pago_tarjeta.importe)
    End Function

    Public Function get_v_TotalDesc(tarj As tarjeta) As Decimal
        ' Uses the same lines as get_v_Total, but sums the coupon amounts after their promotion
        ' discount.
        Return LineasDe(tarj).Sum(Function(l) l.Pago_tarjeta.v_importe_descontado)
    End Function

    ''' <summary>
    ''' Filters by the card of each coupon's plan (Pago_tarjeta.Tarjeta_Cobro.tarjeta_id), not by
    ''' the settlement's own tarjeta_id, so one settlement's lines can be split by card.
    ''' </summary>
    Private Function LineasDe(tarj As tarjeta) As List(Of tarjeta_liquidacion_linea)
        Return lst_TarjetaLiquidacionLinea.FindAll(Function(l) l.Pago_tarjeta.Tarjeta_Cobro.tarjeta_id = tarj.id)
    End Function

    ''' <summary>The deductions: the coupons' charges, the settlement's charges and its extra charges.</summary>
    Public ReadOnly Property v_TotalGastos As Decimal
        Get
            ' Coupon charges skip rows whose EstadoFila is "D", while the settlement's charges and
            ' extra charges are summed as loaded. Each coupon's charges are read line by line
            ' through its Pago_tarjeta.
            Return lst_TarjetaLiquidacionLinea.Sum(Function(l) l.Pago_tarjeta.lst_TarjetaCuponGastos.Where(Function(g) g.EstadoFila <> "D").Sum(Function(g) g.importe)) +
                lst_TarjetaLiquidacionGastos.Sum(Function(g) g.importe) + lst_TarjetaLiquidacionGastosExtra.Sum(Function(g) g.importe)
        End Get
    End Property

    Public ReadOnly Property v_TotalAcreditaciones As Decimal
        Get
            ' Credits are added back into the net amount; no rows give 0.
            Return lst_TarjetaLiquidacionAcreditacion.Sum(Function(a) a.importe)
        End Get
    End Property

    ''' <summary>What the card pays: total less deductions plus credits.</summary>
    Public ReadOnly Property v_TotalNeto As Decimal
        Get
            ' Example: coupons of 10000, deductions of 300 and credits of 50 give 10000 − 300 + 50
            ' = 9750. The gross here is importe, not v_TotalDesc.
            Return v_Total() - v_TotalGastos + v_TotalAcreditaciones
        End Get
    End Property

    ''' <summary>True when a ledger line of the settlement's process is matched in a bank reconciliation.</summary>
    Public ReadOnly Property vEstaConciliada As Boolean
        Get
            ' Walks the process's ledger lines and stops at the first whose Banco_Conciliacion has
            ' a positive libro_diario_id.
            Return Proceso.lst_libro_diario.Exists(Function(d) d.Banco_Conciliacion.libro_diario_id > 0)
        End Get
    End Property

    ''' <summary>One line per payment: payment form and amount.</summary>
    Public ReadOnly Property vPagos As String
        Get
            ' Each payment shows as its form's name, a space and the amount in the current
            ' culture's currency format ("c"), with lines separated by vbNewLine. No payments give
            ' an empty string.
            Return String.Join(vbNewLine, lstPago.Select(Function(p) p.Forma_pago.nombre & " " & p.importe.ToString("c")))
        End Get
    End Property

    ''' <summary>Settlements paid from desde to hasta; tarjetaId 0 and an empty number mean any.</summary>
    Public Shared Function FillListByFilter(conn As MySqlConnection, desde As Date, hasta As Date, tarjetaId As Integer, nroLiquidacion As String) As List(Of tarjeta_liquidacion)
        ' DATE() on both sides compares whole days, so both ends are inclusive whatever the times.
        ' @p2 = 0 and @p3 = '' turn the card and number filters off, and a Nothing number is sent
        ' as "", so it also means any. Rows come ordered by fechapago, then by id, which fixes the
        ' order within a day.
        Return FillList("DATE(fechapago) BETWEEN DATE(@p0) AND DATE(@p1) AND (@p2 = 0 OR tarjeta_id = @p2) AND (@p3 = '' OR nro_liquidacion = @p3) ORDER BY fechapago, id",
                        conn, desde, hasta, tarjetaId, If(nroLiquidacion, ""))
    End Function
End Class
