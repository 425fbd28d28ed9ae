' Handles the card payment coupons of one batch (lote) and their settlement. Entity objects are
' created on first read. The batch's stored coupons are loaded once through Lote.id and cached, so
' Lote must be set before lstPagos_Lote, lstTarjetasDelLote or CuponValido is first used.
' PersistirCupones writes through the connection and transaction inherited from ClsMain: the
' batch, one process record, and for each pending coupon its payment, coupon row, movement record,
' ledger entries and expense rows. Other members copy coupons into settlement lines, evaluate
' expense formulas and total expenses by perception.
Imports modEntities

Public Class ClsPago_Tarjeta
    Inherits ClsMain

    Private _pago_tarjeta As pago_tarjeta
    Private _CuponesALiquidar As List(Of pago_tarjeta)
    Private _Lote As lote

    Private _lstPagoTarjeta As List(Of pago_tarjeta)

    Public Property PagoTarjeta As pago_tarjeta
        Get
            If _pago_tarjeta Is Nothing Then _pago_tarjeta = New pago_tarjeta
            Return _pago_tarjeta
        End Get
        Set(value As pago_tarjeta)
            _pago_tarjeta = value
        End Set
    End Property
    Property Lote As lote
        Get
            If _Lote Is Nothing Then _Lote = New lote
            Return _Lote
        End Get
        Set(value As lote)
            _Lote = value
        End Set
    End Property

    Public Property lstPagoTarjeta As List(Of pago_tarjeta)
        Get
            If _lstPagoTarjeta Is Nothing Then _lstPagoTarjeta = New List(Of pago_tarjeta)
            Return _lstPagoTarjeta
        End Get
        Set(value As List(Of pago_tarjeta))
            _lstPagoTarjeta = value
        End Set
    End Property
    Private _lstPagos_Lote As List(Of pago_tarjeta)
    Private Property lstPagos_Lote As List(Of pago_tarjeta)
        Get
            If _lstPagos_Lote Is Nothing Then
                _lstPagos_Lote = New List(Of pago_tarjeta)
                ' The empty list from the line above is replaced by the query result. That result
                ' is cached, so changing Lote later does not reload it unless this property is set
                ' back to Nothing.
                _lstPagos_Lote = PagoTarjeta.FillListByLoteId(getConn, Lote.id)
            End If
            Return _lstPagos_Lote
        End Get
        Set(value As List(Of pago_tarjeta))
            _lstPagos_Lote = value
        End Set
    End Property
    Private _lstTarjetasDelLote As List(Of tarjeta)
    Public Property lstTarjetasDelLote As List(Of tarjeta)
        Get
            If _lstTarjetasDelLote Is Nothing Then
                _lstTarjetasDelLote = New List(Of tarjeta)
                ' Grouping by tarjeta_id keeps one card per distinct card id, taken from the first
                ' coupon of each group. Coupons with card ids 3, 3 and 5 give two cards. The
                ' result is cached in the same way as lstPagos_Lote.
                Me._lstTarjetasDelLote.AddRange(From pago In lstPagos_Lote
                                                Group By tarjeta_id = pago.Tarjeta_Cobro.tarjeta_id Into Group
                                                Select Group.First.Tarjeta_Cobro.Tarjeta)

            End If
            Return _lstTarjetasDelLote
        End Get
        Set(value As List(Of tarjeta))
            _lstTarjetasDelLote = value
        End Set
    End Property

    Public Function FillCupones(TarjetaID As Integer, EmpresaID As Integer) As List(Of pago_tarjeta)
        Dim cap = TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Count
        Return _CuponesALiquidar
    End Function

    Private _tarjetaLiquidacion As tarjeta_liquidacion
    Property TarjetaLiquidacion As tarjeta_liquidacion
        Get
            If _tarjetaLiquidacion Is Nothing Then _tarjetaLiquidacion = New tarjeta_liquidacion
            Return _tarjetaLiquidacion
        End Get
        Set(value As tarjeta_liquidacion)
            _tarjetaLiquidacion = value
        End Set
    End Property

    Sub removeCuponAliquidar(Pa As pago_tarjeta)
        _CuponesALiquidar.Remove(Pa)
    End Sub
    ''' <summary>
    ''' Builds a settlement line by copying the coupon's fields and keeping a reference to the
    ''' coupon itself. The line is linked to TarjetaLiquidacion through whatever id the settlement
    ''' has at the time of the call.
    ''' </summary>
    Sub addCuponToLiquidacion(Pa As pago_tarjeta)
        Dim TarjetaLiquidacionLineaBuf_ As New tarjeta_liquidacion_linea
        TarjetaLiquidacionLineaBuf_.cupon = Pa.cupon
        TarjetaLiquidacionLineaBuf_.lote = Pa.lote
        TarjetaLiquidacionLineaBuf_.cuotas = Pa.cuotas
        TarjetaLiquidacionLineaBuf_.conciliado = Pa.conciliado
        TarjetaLiquidacionLineaBuf_.fecha = Pa.fecha
        TarjetaLiquidacionLineaBuf_.pago_id = Pa.pago_id
        TarjetaLiquidacionLineaBuf_.tarjeta_cobro_id = Pa.tarjeta_cobro_id
        TarjetaLiquidacionLineaBuf_.lote_id = Pa.lote_id
        TarjetaLiquidacionLineaBuf_.pago_tarjeta_id = Pa.id
        TarjetaLiquidacionLineaBuf_.Pago_tarjeta = Pa
        TarjetaLiquidacionLineaBuf_.tarjeta_liquidacion_id = TarjetaLiquidacion.id
        TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Add(TarjetaLiquidacionLineaBuf_)
    End Sub
    Protected ExpEngine As New ExpressionEngine
    ''' <summary>
    ''' An empty formula gives 0 without evaluation. Otherwise importe_cupon is replaced by the
    ''' amount and the text is evaluated. In a comma-decimal culture, "IMPORTE_CUPON*0,02" with 1000
    ''' becomes "1000*0.02", which evaluates to 20.
    ''' </summary>
    Function CalcularGastosLiquidacion(Fx As String, ImporteCupon As Decimal) As Decimal
        Dim retorno As Decimal
        If Fx = "" Then 'Dejo evaluar si */- 0
            retorno = 0
        Else
            Fx = ReemplazarVariableXValores(Fx, ImporteCupon)
            retorno = ExpEngine.EvaluateNumericExpression(Fx)
        End If
        Return retorno
    End Function
    Private Function ReemplazarVariableXValores(Fx As String, Total As Decimal) As String
        ' Lowercasing first lets the variable name match in any case. The decimal separator is
        ' swapped after the amount is inserted, so an amount such as 1000,5 also reaches the
        ' evaluator as 1000.5.
        Fx = Fx.ToLower
        Fx = Fx.Replace("importe_cupon", Total)
        Fx = Fx.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
        Return Fx
    End Function

    Private _lsttarjetaLiquidacionGastos As List(Of tarjeta_cupon_gastos)
    Property lsttarjetaLiquidacionGastos As List(Of tarjeta_cupon_gastos)
        Get
            If _lsttarjetaLiquidacionGastos Is Nothing Then
                _lsttarjetaLiquidacionGastos = New List(Of tarjeta_cupon_gastos)
            End If
            Return _lsttarjetaLiquidacionGastos
        End Get
        Set(value As List(Of tarjeta_cupon_gastos))
            _lsttarjetaLiquidacionGastos = value
        End Set
    End Property
    ''' <summary>
    ''' Groups the expense rows by perception id and returns, for each group, the first row's
    ''' perception description and the sum of importe. Rows of 10 and 5 under one perception and 3
    ''' under another give two rows, 15 and 3.
    ''' </summary>
    Function FillDescuentos()
        'Separo descuentos segun la Percepcion
        Return lsttarjetaLiquidacionGastos.GroupBy(Function(tlg) tlg.tarjeta_percepcion_id,
                                                  Function(tlg) tlg,
                                                  Function(tarjeta_percepcion_id, a) New With {tarjeta_percepcion_id, .Group = a, .monto = a.Sum(Function(tlg) tlg.importe)}) _
                                    .Select(Function(a) New With {a.Group.First.Tarjeta_Percepcion.descripcion, a.monto}).ToList
    End Function

    Sub PersistirCupones()
        Dim pro As proceso
        Dim ClsCalculos As ClsCalculos
        ' Only a new batch is inserted, and its returned id is kept; each coupon below takes that
        ' id as lote_id.
        With Lote
            If .EstadoFila = "N" Then
                .usuario_id = ClsVariablesSesion.Instancia.Usuario.id
                .id = .Insert(getConn, gettrn)
            End If
        End With
        ' One process record covers the whole run and the time is read once, so every payment,
        ' movement and ledger entry below shares the same process id and timestamp.
        pro = New proceso(19)
        pro.id = pro.Insert(getConn, gettrn)
        ClsCalculos = New ClsCalculos(Nothing)
        Dim fechaHoraActual As Date = FechaHora
        For Each pagoTarjetaItem In lstPagoTarjeta
            With pagoTarjetaItem
                .Pago.proceso_id = pro.id
                ' The payment is inserted first because its returned id becomes the coupon's
                ' pago_id. vencimiento is set before the coupon insert and before CuponContable
                ' reads it.
                .pago_id = .Pago.Insert(getConn, gettrn)
                .lote_id = Lote.id
                .lote = Lote.nro_lote
                .vencimiento = .FechadeCobro
                .Insert(getConn, gettrn)

                'FALTABA MOVIMIENTO_COMPOBANTE
                Dim MovComp = New movimiento_comprobante
                With MovComp
                    .fechahora = fechaHoraActual
                    .movimiento_estado_id = movimiento_estado.getIdEstado("INGRESO", "INGRESO")
                    .pago_tarjeta_id = pagoTarjetaItem.id
                    .sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
                    .usuario_id = ClsVariablesSesion.Instancia.Usuario.id
                    .proceso_id = pro.id
                    .Insert(getConn, gettrn)
                End With

                .lst_MovimientoComprobante = Nothing
                CuponContable(pagoTarjetaItem)

                ClsCalculos.CalcularGastosCupon(pagoTarjetaItem)

                For Each tcg In .lst_TarjetaCuponGastos
                    tcg.Insert(getConn, gettrn)
                Next
            End With
        Next
    End Sub

    ''' <summary>
    ''' Posts a two-line entry that debits the card's account and credits a fixed account with the
    ''' same payment amount, for example 500 in debe and 500 in haber. Only the debit line carries
    ''' the coupon's due date and cuota; the credit line is due today.
    ''' </summary>
    Private Sub CuponContable(pagoTarj As pago_tarjeta)
        Dim ld As New libro_diario
        Dim lstLibroDiario As New List(Of libro_diario)
        With pagoTarj
            ld.cuenta_id = .Tarjeta_Cobro.Tarjeta.cuenta_id
            ld.debe = .Pago.importe
            ld.haber = 0
            ld.proceso_id = .Pago.proceso_id
            ld.sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
            ld.entidad_id = ClsVariablesSesion.Instancia.Sucursal.entidad_id
            ld.moneda_id = 1
            ld.conciliado = .conciliado
            ld.vencimiento = .vencimiento
            ld.comprobante = .v_cuponLote
            ld.cuota = .cuotas
            lstLibroDiario.Add(ld)
        End With
        ld = New libro_diario
        With ld
            .cuenta_id = 51110023
            .debe = 0
            .haber = pagoTarj.Pago.importe
            .proceso_id = pagoTarj.Pago.proceso_id
            .sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
            .entidad_id = ClsVariablesSesion.Instancia.Sucursal.entidad_id
            .moneda_id = 1
            .conciliado = pagoTarj.conciliado
            .vencimiento = FechaHoy
            .comprobante = pagoTarj.v_cuponLote
            lstLibroDiario.Add(ld)
        End With
        libro_diario.AsientoContable(lstLibroDiario, getConn, gettrn)
    End Sub

    Public Function CuponValido(nroCupon As Integer) As Boolean
        ' A number is valid only when neither the pending coupons nor the stored coupons use it.
        ' With 12 pending and 40 stored, 12 and 40 give False and 13 gives True. The first call
        ' loads the stored coupons from the database.
        If lstPagoTarjeta.Find(Function(x) x.cupon = nroCupon) Is Nothing AndAlso lstPagos_Lote.Find(Function(x) x.cupon = nroCupon) Is Nothing Then
            Return True
        Else
            Return False
        End If

    End Function
End Class
