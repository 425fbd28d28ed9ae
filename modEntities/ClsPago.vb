Imports System.Globalization

''' <summary>
''' The payment being entered in FrmPago / FrmPagoTarjeta and what it is entered against: invoice,
''' client, posnet and batch of a card coupon, the other payments of the invoice. Every property
''' gives an empty object rather than Nothing; assigning Nothing resets it.
''' </summary>
Public Class ClsPago
    Inherits ClsMain

    Private _Pago As pago
    Public Property Pago As pago
        Get
            If _Pago Is Nothing Then _Pago = New pago
            Return _Pago
        End Get
        Set(value As pago)
            _Pago = value
        End Set
    End Property

    Private _Cliente As cliente
    Public Property Cliente As cliente
        Get
            If _Cliente Is Nothing Then _Cliente = New cliente
            Return _Cliente
        End Get
        Set(value As cliente)
            _Cliente = value
        End Set
    End Property

    Private _Factura As factura
    Public Property Factura As factura
        Get
            If _Factura Is Nothing Then _Factura = New factura
            Return _Factura
        End Get
        Set(value As factura)
            _Factura = value
        End Set
    End Property

    Private _Lote As lote
    Public Property Lote As lote
        Get
            If _Lote Is Nothing Then _Lote = New lote
            Return _Lote
        End Get
        Set(value As lote)
            _Lote = value
        End Set
    End Property

    Private _lstLotes As List(Of lote)
    ''' <summary>Open batches of the selected posnet.</summary>
    Public Property lstLotes As List(Of lote)
        Get
            If _lstLotes Is Nothing Then _lstLotes = New List(Of lote)
            Return _lstLotes
        End Get
        Set(value As List(Of lote))
            _lstLotes = value
        End Set
    End Property

    Private _lstPagos As List(Of pago)
    ''' <summary>The payments already entered on the invoice.</summary>
    Public Property lstPagos As List(Of pago)
        Get
            If _lstPagos Is Nothing Then _lstPagos = New List(Of pago)
            Return _lstPagos
        End Get
        Set(value As List(Of pago))
            _lstPagos = value
        End Set
    End Property

    Private _Posnet As posnet
    Public Property Posnet As posnet
        Get
            If _Posnet Is Nothing Then _Posnet = New posnet
            Return _Posnet
        End Get
        Set(value As posnet)
            _Posnet = value
        End Set
    End Property

    Private _ProveedorDestinatario As proveedor
    ''' <summary>Supplier that receives a cross transfer (TRANSFERENCIA CRUZADA).</summary>
    Public Property ProveedorDestinatario As proveedor
        Get
            If _ProveedorDestinatario Is Nothing Then _ProveedorDestinatario = New proveedor
            Return _ProveedorDestinatario
        End Get
        Set(value As proveedor)
            _ProveedorDestinatario = value
        End Set
    End Property

    Private _TarjetaLiquidacion As tarjeta_liquidacion
    ''' <summary>The card settlement paid with FrmPagoLiquidacion.</summary>
    Public Property TarjetaLiquidacion As tarjeta_liquidacion
        Get
            If _TarjetaLiquidacion Is Nothing Then _TarjetaLiquidacion = New tarjeta_liquidacion
            Return _TarjetaLiquidacion
        End Get
        Set(value As tarjeta_liquidacion)
            _TarjetaLiquidacion = value
        End Set
    End Property

    ''' <summary>
    ''' The payment that already used that coupon number in that batch (another one than the payment
    ''' being edited when there are several); an empty payment when none did.
    ''' </summary>
    Public Function CuponRepetido(loteId As Integer, cupon As String) As pago
        Dim pagos = pago.FillListBySql("SELECT p.* FROM pago p JOIN pago_tarjeta pt ON pt.pago_id = p.id WHERE pt.lote_id = @p0 AND pt.cupon = @p1", Nothing, loteId, cupon)
        Return If(pagos.OrderBy(Function(p) p.id = Pago.id).FirstOrDefault(), New pago)
    End Function

    ''' <summary>True, after warning the user, when the client already paid with a cheque of that number.</summary>
    Public Function ChequeRepetido(nroCheque As String, entidadId As Integer) As Boolean
        Dim repetidos = cheque.FillListBySql("SELECT c.* FROM cheque c JOIN pago p ON p.id = c.pago_id JOIN factura f ON f.id = p.factura_id " &
                                             "JOIN cliente cl ON cl.id = f.cliente_id WHERE c.nro_cheque = @p0 AND cl.entidad_id = @p1 AND c.pago_id <> @p2", Nothing, nroCheque, entidadId, Pago.id)
        If repetidos.Count > 0 Then
            MessageBox.Show("El cheque nro " & nroCheque & " ya fue entregado por este cliente.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return repetidos.Count > 0
    End Function

    ''' <summary>
    ''' The client's advance payments not yet applied: credit balance of the client on the account,
    ''' only of conciliated (or not conciliated) entries when conciliado has a value.
    ''' </summary>
    Public Function getSaldoAnticipo(cuenta As cuenta, conciliado As Boolean?) As Decimal
        Return libro_diario.FillList("cuenta_id = @p0 AND entidad_id = @p1", Nothing, cuenta.id, Cliente.entidad_id).
            Where(Function(l) Not conciliado.HasValue OrElse l.conciliado = conciliado.Value).Sum(Function(l) l.haber - l.debe)
    End Function

    ''' <summary>
    ''' The company's financing plans of the payment form (and, for CTA CTE, those without a form),
    ''' each with v_importe, the instalment of importe with its interest, and, when combinations are
    ''' controlled, whether it can pay the invoice lines.
    ''' </summary>
    Public Function PlanesFinanciacion(importe As Decimal, formaPago As forma_pago) As List(Of planes_financiacion)
        If formaPago Is Nothing Then Return New List(Of planes_financiacion)
        Dim controlar As Boolean = forma_pago_combinacion.ControlarCombinaciones()
        Dim planes = ClsEnumerados.Instancia.lst_PlanesFinanciacion.Where(Function(p) p.empresa_id = ClsVariablesSesion.Instancia.Empresa.id AndAlso
                         (p.forma_pago_id = formaPago.id OrElse (p.forma_pago_id = 0 AndAlso formaPago.tipo = "CTA CTE"))).OrderBy(Function(p) p.cuota).ToList
        For Each pf In planes
            pf.v_importe = Math.Round(importe * (1 + pf.interes / 100) / Math.Max(pf.cuota, 1), 2)
            If controlar Then
                Dim err As String = ""
                Dim p As New pago With {.Forma_pago = formaPago, .forma_pago_id = formaPago.id, .PagoCtaCte = New pago_ctacte With {.plan_financiacion_id = pf.id}}
                pf.npCombinable = forma_pago_combinacion.TienePagosCombinables(Factura.lst_FacturaLinea, New List(Of pago) From {p}, err)
            End If
        Next
        Return planes
    End Function

    ''' <summary>This month and the next eleven, as "MES AÑO" (e.g. "MARZO 2025"), for the first due date.</summary>
    Public Shared Function ArmarListaMeses() As List(Of String)
        Return Enumerable.Range(0, 12).Select(Function(i) FechaHoy.AddMonths(i)).
            Select(Function(d) CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(d.Month).ToUpper & " " & d.Year).ToList
    End Function

    ''' <summary>Last day of the month selected in a combo filled by ArmarListaMeses.</summary>
    Public Function SeleccionarFecha(cbx As ComboBox) As Date
        Dim partes() As String = CStr(cbx.SelectedItem).Split(" "c)
        Dim mes As Integer = Array.FindIndex(CultureInfo.CurrentCulture.DateTimeFormat.MonthNames, Function(m) m.ToUpper = partes(0)) + 1
        Return New Date(CInt(partes(1)), mes, 1).AddMonths(1).AddDays(-1)
    End Function
End Class
