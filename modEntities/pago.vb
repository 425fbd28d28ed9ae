Imports MySql.Data.MySqlClient

Public Class pago
    Inherits ClsTabla(Of pago)

    Public Property deposito As Boolean
    Public Property factura_id As Integer
    Public Property forma_pago_id As Integer
    Public Property importe As Decimal
    Public Property proceso_id As Integer
    Public Property recargo As Decimal
    Public Property recibo_id As Integer
    Public Property tarjeta_liquidacion_id As Integer
    Public Property vuelto As Boolean

    ''' <summary>The importe (in the currency of the payment form) in pesos.</summary>
    Public Function ImportePesos() As Decimal
        ' Goes through the payment form and its currency: importe 10 at cotizacion 1000 gives
        ' 10000 pesos.
        Return Forma_pago.Moneda.Cotizar(importe)
    End Function

    Public ReadOnly Property vFormaPago As String
        Get
            Return Forma_pago.nombre
        End Get
    End Property

    ''' <summary>Total in pesos with the surcharge (recargo, a percentage) of the plan.</summary>
    Public ReadOnly Property v_total As Decimal
        Get
            ' recargo is a percentage: 1000 pesos with recargo 10 gives 1000 × 1.10 = 1100.
            Return ImportePesos() * (1 + recargo / 100)
        End Get
    End Property

    ''' <summary>Amount in pesos of each instalment.</summary>
    Public ReadOnly Property v_importe_cuota As Decimal
        Get
            ' Not rounded: 1100 over 3 instalments gives 366.666…; vCuotas is at least 1, so this
            ' never divides by zero.
            Return v_total / vCuotas
        End Get
    End Property

    ''' <summary>First instalment, in the currency of the payment: it takes the rounding of the others.</summary>
    Public ReadOnly Property PrimerCuota As Decimal
        Get
            ' Works on importe in the payment's own currency, not pesos: importe 100, recargo 0
            ' and 3 instalments give 100 − 33.33 × 2 = 33.34.
            Return pago_ctacte.PrimerCuota(importe * (1 + recargo / 100), vCuotas, Forma_pago.Moneda)
        End Get
    End Property

    Public ReadOnly Property v_PrimerVencimiento As Date
        Get
            ' Reads the current-account child's vencimiento whatever the form's tipo.
            Return PagoCtaCte.vencimiento
        End Get
    End Property

    ''' <summary>Instalments of the payment, by its form (current account, vale or card); at least 1.</summary>
    Private ReadOnly Property vCuotas As Integer
        Get
            ' A null tipo counts as empty; ToUpper makes the Contains tests below ignore case.
            Dim tipo As String = If(Forma_pago.tipo, "").ToUpper
            ' Checked in this order, so a tipo containing both CTA CTE and TARJETA takes the
            ' current-account cuotas; a tipo matching none gives 1.
            Dim n As Integer = If(tipo.Contains("CTA CTE"), PagoCtaCte.cuotas, If(tipo.Contains("VALE"), PagoVale.cuotas, If(tipo.Contains("TARJETA"), PagoTarjeta.cuotas, 1)))
            ' A stored 0 or negative count becomes 1, which keeps v_importe_cuota and PrimerCuota
            ' from dividing by zero.
            Return Math.Max(n, 1)
        End Get
    End Property

    Private _v_lst_Billete As List(Of billete)
    Public Property v_lst_Billete As List(Of billete)
        Get
            ' Created on first read, so even after assigning Nothing the getter returns an empty
            ' list, never Nothing.
            If _v_lst_Billete Is Nothing Then _v_lst_Billete = New List(Of billete)
            Return _v_lst_Billete
        End Get
        Set(value As List(Of billete))
            _v_lst_Billete = value
        End Set
    End Property

    Private _ChequeMovimiento As cheque_movimiento
    Public Property ChequeMovimiento As cheque_movimiento
        Get
            ' Child rows are looked up through CargarHijo by their pago_id column; PagoCtaCte,
            ' PagoCuenta, PagoDigital, PagoGiftCard, PagoRetencion, PagoTarjeta and PagoVale below
            ' load the same way.
            Return CargarHijo(_ChequeMovimiento, "pago_id")
        End Get
        Set(value As cheque_movimiento)
            _ChequeMovimiento = value
        End Set
    End Property

    Private _Factura As factura
    Public Property Factura As factura
        Get
            ' Loaded through Cargar from factura_id; the setter changes factura_id only for a
            ' non-null invoice with a nonzero id.
            Return Cargar(_Factura, factura_id)
        End Get
        Set(value As factura)
            _Factura = value
            If value IsNot Nothing AndAlso value.id <> 0 Then factura_id = value.id
        End Set
    End Property

    Private _Forma_pago As forma_pago
    Public Property Forma_pago As forma_pago
        Get
            ' The getter hands the held form and forma_pago_id to Cargar; ImportePesos, vCuotas
            ' and PrimerCuota all read the form through here.
            Return Cargar(_Forma_pago, forma_pago_id)
        End Get
        Set(value As forma_pago)
            ' The id is not synced: FrmPago shows the form chosen in its combo without changing the payment's own until Accept.
            _Forma_pago = value
        End Set
    End Property

    Private _PagoCtaCte As pago_ctacte
    Public Property PagoCtaCte As pago_ctacte
        Get
            ' Read by vCuotas and v_PrimerVencimiento; vCuotas uses its cuotas only when the tipo
            ' contains CTA CTE.
            Return CargarHijo(_PagoCtaCte, "pago_id")
        End Get
        Set(value As pago_ctacte)
            _PagoCtaCte = value
        End Set
    End Property

    Private _PagoCuenta As pago_cuenta
    Public Property PagoCuenta As pago_cuenta
        Get
            Return CargarHijo(_PagoCuenta, "pago_id")
        End Get
        Set(value As pago_cuenta)
            _PagoCuenta = value
        End Set
    End Property

    Private _PagoDigital As pago_digital
    Public Property PagoDigital As pago_digital
        Get
            Return CargarHijo(_PagoDigital, "pago_id")
        End Get
        Set(value As pago_digital)
            _PagoDigital = value
        End Set
    End Property

    Private _PagoGiftCard As pago_gift_card
    Public Property PagoGiftCard As pago_gift_card
        Get
            Return CargarHijo(_PagoGiftCard, "pago_id")
        End Get
        Set(value As pago_gift_card)
            _PagoGiftCard = value
        End Set
    End Property

    Private _PagoRetencion As pago_retencion
    Public Property PagoRetencion As pago_retencion
        Get
            Return CargarHijo(_PagoRetencion, "pago_id")
        End Get
        Set(value As pago_retencion)
            _PagoRetencion = value
        End Set
    End Property

    Private _PagoTarjeta As pago_tarjeta
    Public Property PagoTarjeta As pago_tarjeta
        Get
            ' vCuotas takes the card's cuotas when the form's tipo contains TARJETA but not CTA
            ' CTE or VALE.
            Return CargarHijo(_PagoTarjeta, "pago_id")
        End Get
        Set(value As pago_tarjeta)
            _PagoTarjeta = value
        End Set
    End Property

    Private _PagoVale As pago_vale
    Public Property PagoVale As pago_vale
        Get
            ' vCuotas takes these cuotas when the tipo contains VALE but not CTA CTE.
            Return CargarHijo(_PagoVale, "pago_id")
        End Get
        Set(value As pago_vale)
            _PagoVale = value
        End Set
    End Property

    Private _Proceso As proceso
    Public Property Proceso As proceso
        Get
            ' proceso_id follows the setter only for a non-null process with a nonzero id.
            Return Cargar(_Proceso, proceso_id)
        End Get
        Set(value As proceso)
            _Proceso = value
            If value IsNot Nothing AndAlso value.id <> 0 Then proceso_id = value.id
        End Set
    End Property

    Private _Recibo As recibo
    Public Property Recibo As recibo
        Get
            ' Loaded through Cargar from recibo_id; the setter changes recibo_id only for a
            ' non-null receipt with a nonzero id.
            Return Cargar(_Recibo, recibo_id)
        End Get
        Set(value As recibo)
            _Recibo = value
            If value IsNot Nothing AndAlso value.id <> 0 Then recibo_id = value.id
        End Set
    End Property
End Class
