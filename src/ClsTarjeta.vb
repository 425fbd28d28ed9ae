Imports modEntities
Imports modFunciones
Imports modCuentas
Imports System.Data.SqlClient
Imports System.Data
Imports MySql.Data.MySqlClient
Imports Telerik.Reporting
Imports Telerik.ReportViewer
Imports Telerik.ReportViewer.WinForms

Public Class ClsTarjeta
    Inherits ClsMain
    ''' <summary>
    ''' Shared calculator. Several methods overwrite its Tarjeta, TarjetaCobro, TarjetaCuenta and
    ''' TarjetaLiquidacion (CargarTarjetasHijas, VerificarFormulaLiquidacion, TestearTarjeta,
    ''' CalcularGastosLiquidacion), so whatever one call leaves behind is what the next call starts
    ''' from. VerificarFormula is the exception and uses a private instance.
    ''' </summary>
    Dim clsFx As ClsCalculos = New ClsCalculos()

    ''' <summary>
    ''' Backing fields for the lazily created "current" entities. Nothing means "build a new empty
    ''' one on the next read", so code elsewhere assigns Nothing through the property as a way to
    ''' reset it, for example TarjetaBanco in CargarTarjetaBancos.
    ''' </summary>
    Private _pagoTarjeta As pago_tarjeta
    Private _tarjeta As tarjeta
    Private _tarjetaCobro As tarjeta_cobro
    Private _tarjetaCuenta As tarjeta_cuenta
    Private _tarjetaRestriccion As tarjeta_restriccion
    Private _tarjetaLiquidacion As tarjeta_liquidacion
    Private _TarjetaLiquidacionLinea As tarjeta_liquidacion_linea
    Private _tarjetaPercepcion As tarjeta_percepcion
    Private _TarjetaCuponGasto As tarjeta_cupon_gastos
    Private _TarjetaLiquidacionGastoExtra As tarjeta_liquidacion_gastos_extra
    Private _TarjetaBanco As tarjeta_banco
    Private _TarjetaPromocion As tarjeta_promocion
    Private _TarjetaPromocionPlan As tarjeta_promocion_plan
    Private _TarjetaBancoPromocion As tarjeta_banco_promocion
    Private _TarjetaLiquidacionAcreditacion As tarjeta_liquidacion_acreditacion
    Private _TarjetaPromocionComercio As tarjeta_promocion_comercio
    ''' <summary>
    ''' Promotion chosen as the source for CopiarPromocion. It is kept apart from _TarjetaPromocion
    ''' because CopiarPromocion replaces that field with a clone of this one.
    ''' </summary>
    Private _TarjetaPromocion_Copiada As tarjeta_promocion
    Private _TarjetaComercio As tarjeta_comercio
    Private _TarjetaComercioPosnet As tarjeta_comercio_posnet
    Private _Cheque As cheque
    Private _Pago As pago

    ''' <summary>
    ''' Backing fields for the lists. They follow the same rule as the entity fields: Nothing is
    ''' turned into an empty list on the next property read.
    ''' </summary>
    Private _lstTarjeta As List(Of tarjeta)
    ''' <summary>
    ''' Coupons that can still be added to the settlement. BuscarCuponesDisponibles fills this list;
    ''' AddCuponALiquidar and RemoveCuponAliquidar move coupons between it and _lstCuponesALiquidar.
    ''' </summary>
    Private _lstCuponesDisponibles As List(Of pago_tarjeta)
    Private _lstCuponesALiquidar As List(Of pago_tarjeta)
    Private _lstTarjetaLiquidacionGastos As List(Of tarjeta_cupon_gastos)
    Private _lstTarjetaCuenta As List(Of tarjeta_cuenta)
    Private _lstTarjetaBanco As List(Of tarjeta_banco)
    Private _lstTarjetaPercepcion As List(Of tarjeta_percepcion)
    Private _lstTarjetaPromocion As List(Of tarjeta_promocion)
    Private _lstTarjetaPromocionPlan As List(Of tarjeta_promocion_plan)
    Private _lstTarjetaBancoPromocion As List(Of tarjeta_banco_promocion)
    ''' <summary>
    ''' Cards covered by a settlement: the child cards of the current card followed by the card
    ''' itself. It is filled only by CargarTarjetasHijas and read by TestearTarjeta,
    ''' GetPercepcionesAAcumular and getPercepcionesTarjetas.
    ''' </summary>
    Private _lstTarjetasLiquidacion As List(Of tarjeta)
    ''' <summary>
    ''' Coupons that BuscarCuponesDisponibles must skip, matched by id.
    ''' </summary>
    Private _lstBlkCupones As List(Of pago_tarjeta)
    Private _lstTarjetaLiquidacion As List(Of tarjeta_liquidacion)


    ''' <summary>
    ''' Every entity property below follows this pattern. The getter never returns Nothing, and
    ''' assigning Nothing discards the current object so the next read starts from a fresh empty
    ''' instance.
    ''' </summary>
    Property TarjetaLiquidacionAcreditacion() As tarjeta_liquidacion_acreditacion
        Get
            If _TarjetaLiquidacionAcreditacion Is Nothing Then
                _TarjetaLiquidacionAcreditacion = New tarjeta_liquidacion_acreditacion()
            End If
            Return _TarjetaLiquidacionAcreditacion
        End Get
        Set(value As tarjeta_liquidacion_acreditacion)
            _TarjetaLiquidacionAcreditacion = value
        End Set
    End Property

    Property TarjetaRestriccion() As tarjeta_restriccion
        Get
            If _tarjetaRestriccion Is Nothing Then
                _tarjetaRestriccion = New tarjeta_restriccion()
            End If
            Return _tarjetaRestriccion
        End Get
        Set(value As tarjeta_restriccion)
            _tarjetaRestriccion = value
        End Set
    End Property

    Property TarjetaCuenta() As tarjeta_cuenta
        Get
            If _tarjetaCuenta Is Nothing Then
                _tarjetaCuenta = New tarjeta_cuenta()
            End If
            Return _tarjetaCuenta
        End Get
        Set(value As tarjeta_cuenta)
            _tarjetaCuenta = value
        End Set
    End Property


    Property TarjetaCobro() As tarjeta_cobro
        Get
            If _tarjetaCobro Is Nothing Then
                _tarjetaCobro = New tarjeta_cobro()
            End If
            Return _tarjetaCobro
        End Get
        Set(value As tarjeta_cobro)
            _tarjetaCobro = value
        End Set
    End Property

    ''' <summary>
    ''' Current card. Most set-up and settlement methods read through this property, so a new card
    ''' is created on demand when none has been assigned.
    ''' </summary>
    Property Tarjeta() As tarjeta
        Get

            If _tarjeta Is Nothing Then
                _tarjeta = New tarjeta()

            End If
            Return _tarjeta
        End Get
        Set
            _tarjeta = Value
        End Set
    End Property

    ''' <summary>
    ''' Coupon being edited on its own; getPercepcionesAgregarCupon reads its plan and its fees.
    ''' </summary>
    Property PagoTarjeta() As pago_tarjeta
        Get

            If _pagoTarjeta Is Nothing Then
                _pagoTarjeta = New pago_tarjeta
            End If
            Return _pagoTarjeta
        End Get
        Set
            _pagoTarjeta = Value
        End Set
    End Property

    ''' <summary>
    ''' Settlement being built or edited. PreservarLiquidacion, ModificarLiquidacion,
    ''' LiquidacionContable, the cheque methods and the grid helpers all work on this single object.
    ''' </summary>
    Property TarjetaLiquidacion() As tarjeta_liquidacion
        Get

            If _tarjetaLiquidacion Is Nothing Then
                _tarjetaLiquidacion = New tarjeta_liquidacion()
            End If

            Return _tarjetaLiquidacion
        End Get
        Set(value As tarjeta_liquidacion)
            _tarjetaLiquidacion = value
        End Set
    End Property


    Property TarjetaLiquidacionLinea() As tarjeta_liquidacion_linea
        Get
            If _TarjetaLiquidacionLinea Is Nothing Then
                _TarjetaLiquidacionLinea = New tarjeta_liquidacion_linea
            End If
            Return _TarjetaLiquidacionLinea
        End Get
        Set(value As tarjeta_liquidacion_linea)
            _TarjetaLiquidacionLinea = value
        End Set
    End Property


    Property tarjetaPercepcion() As tarjeta_percepcion
        Get
            If _tarjetaPercepcion Is Nothing Then
                _tarjetaPercepcion = New tarjeta_percepcion
            End If
            Return _tarjetaPercepcion
        End Get
        Set(value As tarjeta_percepcion)
            _tarjetaPercepcion = value
        End Set
    End Property


    Property TarjetaCuponGasto() As tarjeta_cupon_gastos
        Get
            If _TarjetaCuponGasto Is Nothing Then
                _TarjetaCuponGasto = New tarjeta_cupon_gastos
            End If
            Return _TarjetaCuponGasto
        End Get
        Set(value As tarjeta_cupon_gastos)
            _TarjetaCuponGasto = value
        End Set
    End Property


    Property TarjetaLiquidacionGastoExtra() As tarjeta_liquidacion_gastos_extra
        Get
            If _TarjetaLiquidacionGastoExtra Is Nothing Then
                _TarjetaLiquidacionGastoExtra = New tarjeta_liquidacion_gastos_extra
            End If
            Return _TarjetaLiquidacionGastoExtra
        End Get
        Set(value As tarjeta_liquidacion_gastos_extra)
            _TarjetaLiquidacionGastoExtra = value
        End Set
    End Property

    Property TarjetaBanco() As tarjeta_banco


        Get
            If _TarjetaBanco Is Nothing Then
                _TarjetaBanco = New tarjeta_banco
            End If
            Return _TarjetaBanco
        End Get
        Set(value As tarjeta_banco)
            _TarjetaBanco = value
        End Set
    End Property

    Property TarjetaPromocion() As tarjeta_promocion
        Get
            If _TarjetaPromocion Is Nothing Then
                _TarjetaPromocion = New tarjeta_promocion()
            End If
            Return _TarjetaPromocion
        End Get
        Set(value As tarjeta_promocion)
            _TarjetaPromocion = value
        End Set
    End Property

    Property TarjetaPromocionPlan() As tarjeta_promocion_plan
        Get
            If _TarjetaPromocionPlan Is Nothing Then
                _TarjetaPromocionPlan = New tarjeta_promocion_plan()
            End If
            Return _TarjetaPromocionPlan
        End Get
        Set(value As tarjeta_promocion_plan)
            _TarjetaPromocionPlan = value
        End Set
    End Property

    Property TarjetaBancoPromocion() As tarjeta_banco_promocion
        Get
            If _TarjetaBancoPromocion Is Nothing Then
                _TarjetaBancoPromocion = New tarjeta_banco_promocion()
            End If
            Return _TarjetaBancoPromocion
        End Get
        Set(value As tarjeta_banco_promocion)
            _TarjetaBancoPromocion = value
        End Set
    End Property

    Property TarjetaPromocionComercio() As tarjeta_promocion_comercio
        Get
            If _TarjetaPromocionComercio Is Nothing Then
                _TarjetaPromocionComercio = New tarjeta_promocion_comercio()
            End If
            Return _TarjetaPromocionComercio
        End Get
        Set(value As tarjeta_promocion_comercio)
            _TarjetaPromocionComercio = value
        End Set
    End Property

    ''' <summary>
    ''' Lazily created like the others. CopiarPromocion reads it and never writes it.
    ''' </summary>
    Property TarjetaPromocion_Copiada() As tarjeta_promocion
        Get
            If _TarjetaPromocion_Copiada Is Nothing Then
                _TarjetaPromocion_Copiada = New tarjeta_promocion()
            End If
            Return _TarjetaPromocion_Copiada
        End Get
        Set(value As tarjeta_promocion)
            _TarjetaPromocion_Copiada = value
        End Set
    End Property

    Property TarjetaComercio() As tarjeta_comercio
        Get
            If _TarjetaComercio Is Nothing Then
                _TarjetaComercio = New tarjeta_comercio()
            End If
            Return _TarjetaComercio
        End Get
        Set(value As tarjeta_comercio)
            _TarjetaComercio = value
        End Set
    End Property

    Property TarjetaComercioPosnet() As tarjeta_comercio_posnet
        Get
            If _TarjetaComercioPosnet Is Nothing Then
                _TarjetaComercioPosnet = New tarjeta_comercio_posnet()
            End If
            Return _TarjetaComercioPosnet
        End Get
        Set(value As tarjeta_comercio_posnet)
            _TarjetaComercioPosnet = value
        End Set
    End Property


    Property Cheque() As cheque
        Get
            If _Cheque Is Nothing Then
                _Cheque = New cheque()
            End If
            Return _Cheque
        End Get
        Set(value As cheque)
            _Cheque = value
        End Set
    End Property

    Property Pago() As pago
        Get
            If _Pago Is Nothing Then
                _Pago = New pago()
            End If
            Return _Pago
        End Get
        Set(value As pago)
            _Pago = value
        End Set
    End Property


    ''' <summary>
    ''' Card list shown by the set-up screen. FindTarjeta replaces it, and PersistirTarjeta adds or
    ''' removes the current card so the list matches the database without a reload.
    ''' </summary>
    Property LstTarjeta() As List(Of tarjeta)
        Get
            If _lstTarjeta Is Nothing Then
                _lstTarjeta = New List(Of tarjeta)
            End If

            Return _lstTarjeta
        End Get
        Set(value As List(Of tarjeta))
            _lstTarjeta = value
        End Set
    End Property


    ''' <summary>
    ''' Coupons already chosen for the settlement, kept in step with
    ''' TarjetaLiquidacion.lst_TarjetaLiquidacionLinea by AddCuponALiquidar and
    ''' RemoveCuponAliquidar.
    ''' </summary>
    Property lstCuponesALiquidar() As List(Of pago_tarjeta)
        Get
            If _lstCuponesALiquidar Is Nothing Then
                _lstCuponesALiquidar = New List(Of pago_tarjeta)
            End If
            Return _lstCuponesALiquidar
        End Get
        Set(value As List(Of pago_tarjeta))
            _lstCuponesALiquidar = value
        End Set
    End Property

    Property lstCuponesDisponibles() As List(Of pago_tarjeta)
        Get
            If _lstCuponesDisponibles Is Nothing Then
                _lstCuponesDisponibles = New List(Of pago_tarjeta)
            End If

            Return _lstCuponesDisponibles
        End Get
        Set(value As List(Of pago_tarjeta))
            _lstCuponesDisponibles = value
        End Set
    End Property


    ''' <summary>
    ''' Coupon fees gathered while a settlement is saved. PreservarLiquidacion adds to it,
    ''' RemoveCuponToLiquidacion removes from it, and FillDescuentos sums it by perception for the
    ''' journal.
    ''' </summary>
    Property LstTarjetaLiquidacionGastos() As List(Of tarjeta_cupon_gastos)
        Get
            If _lstTarjetaLiquidacionGastos Is Nothing Then
                _lstTarjetaLiquidacionGastos = New List(Of tarjeta_cupon_gastos)
            End If
            Return _lstTarjetaLiquidacionGastos
        End Get
        Set(value As List(Of tarjeta_cupon_gastos))
            _lstTarjetaLiquidacionGastos = value
        End Set
    End Property

    Property lstTarjetaCuenta() As List(Of tarjeta_cuenta)
        Get
            If _lstTarjetaCuenta Is Nothing Then
                _lstTarjetaCuenta = New List(Of tarjeta_cuenta)
            End If
            Return _lstTarjetaCuenta
        End Get
        Set(value As List(Of tarjeta_cuenta))
            _lstTarjetaCuenta = value
        End Set
    End Property

    Property lstTarjetaBanco() As List(Of tarjeta_banco)
        Get
            If _lstTarjetaBanco Is Nothing Then
                _lstTarjetaBanco = New List(Of tarjeta_banco)
            End If
            Return _lstTarjetaBanco
        End Get
        Set(value As List(Of tarjeta_banco))
            _lstTarjetaBanco = value
        End Set
    End Property

    Property lstTarjetaPercepcion() As List(Of tarjeta_percepcion)
        Get
            If _lstTarjetaPercepcion Is Nothing Then
                _lstTarjetaPercepcion = New List(Of tarjeta_percepcion)
            End If
            Return _lstTarjetaPercepcion
        End Get
        Set(value As List(Of tarjeta_percepcion))
            _lstTarjetaPercepcion = value
        End Set
    End Property
    Property lstTarjetaPromocion() As List(Of tarjeta_promocion)
        Get
            If _lstTarjetaPromocion Is Nothing Then
                _lstTarjetaPromocion = New List(Of tarjeta_promocion)
            End If
            Return _lstTarjetaPromocion
        End Get
        Set(value As List(Of tarjeta_promocion))
            _lstTarjetaPromocion = value
        End Set
    End Property

    Property lstTarjetaPromocionPlan() As List(Of tarjeta_promocion_plan)
        Get
            If _lstTarjetaPromocionPlan Is Nothing Then
                _lstTarjetaPromocionPlan = New List(Of tarjeta_promocion_plan)
            End If
            Return _lstTarjetaPromocionPlan
        End Get
        Set(value As List(Of tarjeta_promocion_plan))
            _lstTarjetaPromocionPlan = value
        End Set
    End Property

    Property lstTarjetaBancoPromocion() As List(Of tarjeta_banco_promocion)
        Get
            If _lstTarjetaBancoPromocion Is Nothing Then
                _lstTarjetaBancoPromocion = New List(Of tarjeta_banco_promocion)
            End If
            Return _lstTarjetaBancoPromocion
        End Get
        Set(value As List(Of tarjeta_banco_promocion))
            _lstTarjetaBancoPromocion = value
        End Set
    End Property

    ''' <summary>
    ''' Private because only CargarTarjetasHijas is meant to fill it. Code reading it before that
    ''' call gets an empty list.
    ''' </summary>
    Private Property lstTarjetasLiquidacion() As List(Of tarjeta)
        Get
            If _lstTarjetasLiquidacion Is Nothing Then
                _lstTarjetasLiquidacion = New List(Of tarjeta)
            End If
            Return _lstTarjetasLiquidacion
        End Get
        Set(value As List(Of tarjeta))
            _lstTarjetasLiquidacion = value
        End Set
    End Property

    ''' <summary>
    ''' Coupons to exclude from the next BuscarCuponesDisponibles result.
    ''' </summary>
    Public Property lstBlkCupones() As List(Of pago_tarjeta)
        Get
            If _lstBlkCupones Is Nothing Then
                _lstBlkCupones = New List(Of pago_tarjeta)
            End If
            Return _lstBlkCupones
        End Get
        Set(value As List(Of pago_tarjeta))
            _lstBlkCupones = value
        End Set
    End Property

    ''' <summary>
    ''' Result of CargarLiquidaciones, with processes, lines, coupons and fees already linked.
    ''' </summary>
    Public Property lstTarjetaLiquidacion() As List(Of tarjeta_liquidacion)
        Get
            If _lstTarjetaLiquidacion Is Nothing Then
                _lstTarjetaLiquidacion = New List(Of tarjeta_liquidacion)
            End If
            Return _lstTarjetaLiquidacion
        End Get
        Set(value As List(Of tarjeta_liquidacion))
            _lstTarjetaLiquidacion = value
        End Set
    End Property


#Region "Crud"


    ''' <summary>
    ''' Returns a list for a selector. Item 0 is a placeholder whose branch name is the prompt text,
    ''' and after it come the cached bank accounts of the session's company, filtered by empresa_id.
    ''' </summary>
    Public Function getCuentasBancariasEmpresa() As List(Of banco_sucursal_cuenta)
        Dim lst As New List(Of banco_sucursal_cuenta)
        Dim b As New banco_sucursal_cuenta()
        b.Banco_sucursal.nombre = "(Seleccione una cuenta)"
        lst.Add(b)
        lst.AddRange(ClsEnumerados.Instancia.lst_banco_sucursal_cuenta.Where(Function(bsc) bsc.empresa_id = ClsVariablesSesion.Instancia.Empresa.id))
        Return (lst)
    End Function

    ''' <summary>
    ''' Wraps nombre in square brackets in place (ByRef) and reports whether the result has exactly
    ''' one "[" at the start and one "]" at the end. "abc" becomes "[abc]" and returns True. "a]b"
    ''' becomes "[a]b]" and returns False, because the first "]" is at index 2, not 4. An empty
    ''' string is left as it is and returns False. nombre must not be Nothing, since Length is read
    ''' first.
    ''' </summary>
    Public Function NombreValido(ByRef nombre As String) As Boolean
        If nombre.Length > 0 Then
            If Not nombre.StartsWith("[") Then
                nombre = "[" & nombre
            End If
            If Not nombre.EndsWith("]") Then
                nombre = nombre & "]"
            End If
            If nombre.LastIndexOf("[") = 0 And nombre.IndexOf("]") = nombre.Length - 1 Then
                Return True
            End If
        End If
        Return False
    End Function


    ''' <summary>
    ''' An empty txt matches every card, because Contains("") is True for any name.
    ''' </summary>
    Sub FindTarjeta(ByVal txt As String)
        ' Both sides are lowercased, so the match ignores case.
        LstTarjeta = ClsEnumerados.Instancia.lst_tarjeta.Where(Function(t) t.nombre.ToLower.Contains(txt.ToLower)).ToList
    End Sub

    ''' <summary>
    ''' Saves the current card and its bank links. An id of 0 means insert, and the card is added to
    ''' LstTarjeta. A positive id with state "D" deletes the card and removes it from LstTarjeta;
    ''' any other state updates it. The bank links are then saved against t.id, and the card's bank
    ''' list and the global card caches are cleared so they reload.
    ''' </summary>
    Sub PersistirTarjeta()
        Dim t = Tarjeta

        If t.id = 0 Then
            ' Insert returns the new key. It is stored before the bank loop so that each new link
            ' gets the real card id.
            t.id = t.Insert(getConn, gettrn)
            Me.LstTarjeta.Add(Me.Tarjeta)
        ElseIf t.id > 0 Then
            If CStr(t.EstadoFila) = "D" Then
                t.Delete(getConn, gettrn)
                Me.LstTarjeta.Remove(Me.Tarjeta)
            Else
                t.Update(getConn, gettrn)
            End If
        End If

        For Each tb As tarjeta_banco In t.lst_TarjetaBanco
            tb.tarjeta_id = t.id
            ' A link with id 0 is new and is inserted whatever its state. Links in any state other
            ' than "D" or "U" are left untouched.
            If tb.id = 0 Then
                tb.Insert(getConn, gettrn)
            ElseIf CStr(tb.EstadoFila) = "D" Then
                ' Deleting a bank link is soft: the row stays and gets baja set to today's date.
                tb.baja = ClsMain.FechaHoy
                tb.Update(getConn, gettrn)
            ElseIf CStr(tb.EstadoFila) = "U" Then
                tb.Update(getConn, gettrn)
            End If
        Next
        t.lst_TarjetaBanco = Nothing
        t = Nothing
        ClsEnumerados.Instancia.lst_tarjeta = Nothing
        ClsEnumerados.Instancia.lst_tarjeta_empresa_banco = Nothing

    End Sub

    ''' <summary>
    ''' Saves the current plan according to EstadoFila ("N" insert, "U" update, "D" delete); any
    ''' other state writes nothing. After a delete the state is reset to "", so a second call does
    ''' not delete again. The plan lists on this card, on clsFx's card and in the global cache are
    ''' then cleared so every holder reloads them.
    ''' </summary>
    Sub PersistirTarjetaCobro(Optional ByVal planAnterior As String = "")
        Dim t = Me.TarjetaCobro
        Select Case t.EstadoFila
            Case "N"
                t.Insert(getConn, gettrn)
            Case "U"
                t.Update(getConn, gettrn)
            Case "D"
                t.Delete(getConn, gettrn)
                t.EstadoFila = ""
        End Select

        Tarjeta.lst_TarjetaCobro = Nothing
        clsFx.Tarjeta.lst_TarjetaCobro = Nothing
        ClsEnumerados.Instancia.lst_tarjeta_cobro = Nothing
        t = Nothing

    End Sub

    ''' <summary>
    ''' Saves the current fee account. On delete, its restrictions are deleted first and then the
    ''' account; otherwise InsertUpdate decides between insert and update. A positive
    ''' tarjeta_cobro_id means the account belongs to a plan, so the plan's cached list is cleared.
    ''' Otherwise it belongs to the card, and the card's list is cleared instead, both here and on
    ''' clsFx.
    ''' </summary>
    Sub PersistirTarjetaCuenta()
        Dim t = Me.TarjetaCuenta
        If t.EstadoFila = "D" Then
            For Each r As tarjeta_restriccion In t.lst_TarjetaRestriccion
                r.Delete(getConn, gettrn)
            Next
            t.Delete(getConn, gettrn)
            t.EstadoFila = ""
        Else
            t.InsertUpdate(getConn, gettrn)
        End If
        If t.tarjeta_cobro_id > 0 Then
            TarjetaCobro.lst_TarjetaCuenta = Nothing
            clsFx.TarjetaCobro.lst_TarjetaCuenta = Nothing
        Else
            Tarjeta.lst_TarjetaCuenta = Nothing
            clsFx.Tarjeta.lst_TarjetaCuenta = Nothing
        End If

        ClsEnumerados.Instancia.lst_tarjeta_cuenta = Nothing
        t = Nothing

    End Sub

    ''' <summary>
    ''' Same delete-or-InsertUpdate rule for a restriction. Afterwards the restriction list of the
    ''' current account is cleared here and on clsFx.
    ''' </summary>
    Sub PersistirTarjetaRestriccion()
        Dim t = Me.TarjetaRestriccion
        If t.EstadoFila = "D" Then
            t.Delete(getConn, gettrn)
            t.EstadoFila = ""
        Else
            t.InsertUpdate(getConn, gettrn)
        End If

        TarjetaCuenta.lst_TarjetaRestriccion = Nothing
        clsFx.TarjetaCuenta.lst_TarjetaRestriccion = Nothing


        t = Nothing


    End Sub

    ''' <summary>
    ''' True when at least one coupon already exists for the current plan, judged by the count that
    ''' pago_tarjeta.CantidadPagosPlan returns for TarjetaCobro.id.
    ''' </summary>
    Function ExistenPagos() As Boolean
        If pago_tarjeta.CantidadPagosPlan(Me.TarjetaCobro.id) > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same delete-or-InsertUpdate rule for a perception. No cached list is cleared here.
    ''' </summary>
    Sub PersistirTarjetaPercepcion()
        Dim t = Me.tarjetaPercepcion
        If t.EstadoFila = "D" Then
            t.Delete(getConn, gettrn)
            t.EstadoFila = ""
        Else
            t.InsertUpdate(getConn, gettrn)
        End If
        t = Nothing

    End Sub

    ''' <summary>
    ''' Builds a coupon for the plan in the shared field Pa and runs every valid fee formula on it.
    ''' When importe is 0 it first loads an existing coupon of the plan; only if none is found (id
    ''' 0) does it make one with fixed lote and importe values. When importe is given, the coupon
    ''' always gets that amount and the posnet id from the application settings. Returns True when
    ''' all formulas ran. A formula error is shown in a message box and the method returns False.
    ''' </summary>
    Public Function TestearPlan(ByVal plan As tarjeta_cobro, Optional ByVal informarExito As Boolean = False, Optional ByVal importe As Decimal = 0) As Boolean
        ' Pa is replaced on every call. TestearTarjeta reads it right after this method returns,
        ' so each settlement line keeps its own coupon object.
        Pa = New pago_tarjeta
        If importe = 0 Then
            Pa.FillPagoTarjetaByCobroID(plan.id, getConn)
            If Pa.id = 0 Then
                With Pa
                    .lote = 12
                    .tarjeta_cobro_id = plan.id
                    .Tarjeta_Cobro = plan
                    .cuotas = plan.cuota
                    ' Due date comes from get_LastDay, and cuotas are copied from the plan so that
                    ' formulas see the plan's instalments.
                    .vencimiento = get_LastDay()
                    Dim p As New pago
                    p.importe = 1234.56D
                    p.PagoTarjeta = Pa
                    Pa.Pago = p
                End With
            End If


        Else
            With Pa
                .lote = 12
                .tarjeta_cobro_id = plan.id
                .Tarjeta_Cobro = plan
                .cuotas = plan.cuota
                .vencimiento = get_LastDay()
                .Lote_.posnet_id = My.Settings.idPosnet
                Dim p As New pago
                p.importe = importe
                p.PagoTarjeta = Pa
                Pa.Pago = p
            End With
        End If
        Try
            ' Fees already on a loaded coupon are dropped, so the list ends up holding only what
            ' the loop below computes.
            Pa.lst_TarjetaCuponGastos = Nothing
            ' Only accounts valid for the posnet's locality on today's date are used, and they run
            ' in ascending orden, each through clsFx.CalcularUnGasto on the same coupon.
            For Each tc As tarjeta_cuenta In plan.lst_TarjetaCuenta.Where(Function(t) t.v_valido(Pa.Lote_.Posnet.localidad_id, ClsMain.FechaHoy)).OrderBy(Function(t) t.orden).ToList
                clsFx.CalcularUnGasto(tc, Pa)
            Next
            If informarExito Then


                ' Message lists the discounted amount, the instalments and one line per computed
                ' fee with its perception description.
                Dim msg As String = "El cupon es por un importe de " & Pa.v_importe_descontado & " en " & Pa.cuotas & " cuotas" & vbNewLine
                For Each gasto As tarjeta_cupon_gastos In Pa.lst_TarjetaCuponGastos
                    msg &= "Para el concepto " & gasto.Tarjeta_Percepcion.descripcion & " se calculo un importe de " & gasto.importe & vbNewLine
                Next
                MessageBox.Show(msg)


            End If
            Return True
        Catch ex As Exception

            ' The text says changes are saved anyway. This method saves nothing; it only returns
            ' False, and saving is up to the caller.
            MessageBox.Show("Existe un error en las fórmulas del plan """ & plan.plan & """. Los cambios se guardarán de todas formas." & vbNewLine & vbNewLine & ex.Message)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Pa is the coupon shared between TestearPlan and TestearTarjeta. table is the DataTable that
    ''' CuponesSource last picked, and AgregarFilaTotales, ColumnasGastos, ActualizarTotalesGrilla
    ''' and PintarGrilla all read it, so they must follow CuponesSource for the same grid.
    ''' listaTablas keeps one table per grid name.
    ''' </summary>
    Private Pa As New pago_tarjeta
    Protected ExpEngine As New ExpressionEngine()
    Private table As DataTable
    Private listaTablas As New List(Of DataTable)
    Private lstMonedaEntr As New List(Of moneda)
    Private lstMonedaReg As New List(Of moneda)

    ''' <summary>
    ''' Simulates a full settlement: every plan of every card in lstTarjetasLiquidacion is tested
    ''' through TestearPlan, each successful coupon becomes a line on clsFx's settlement, and clsFx
    ''' then computes settlement-level fees for the session branch's locality. CargarTarjetasHijas
    ''' must have run first, because it fills that card list. Returns True only when every plan
    ''' passed and the settlement calculation did not throw.
    ''' </summary>
    Public Function TestearTarjeta(ByVal tarj As tarjeta, Optional ByVal informarExito As Boolean = False, Optional ByVal importe As Decimal = 0) As Boolean
        Dim localidadId As Integer = ClsVariablesSesion.Instancia.Sucursal.localidad_id
        With clsFx
            .TarjetaLiquidacion = Nothing

            .TarjetaLiquidacion.fecha = ClsMain.FechaHoy
            Dim Tl As tarjeta_liquidacion_linea
            Dim TestOk As Boolean = True
            If importe > 0 Then
                ' The amount is split evenly over the plans tested below. 1000
                ' over 4 plans gives 250 per plan. When no amount is given, 100 per plan is used.
                Dim cantplanes As Integer = lstTarjetasLiquidacion.Select(Function(tar) tar.lst_TarjetaCobro.Count).Sum
                importe = importe / cantplanes
            Else
                ' With no amount given, 100 is passed to each plan. importe is therefore never 0
                ' inside TestearPlan here, so TestearPlan always builds a new coupon and never
                ' loads an existing one.
                importe = 100
            End If
            For Each t In lstTarjetasLiquidacion
                For Each p In t.lst_TarjetaCobro
                    ' The first failing plan stops the inner loop, and the TestOk check below then
                    ' stops the outer loop too.
                    If Not TestearPlan(p, , importe) Then
                        TestOk = False
                        Exit For
                    Else
                        Tl = New tarjeta_liquidacion_linea
                        Tl.Pago_tarjeta = Pa
                        .TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Add(Tl)
                    End If
                Next
                If Not TestOk Then Exit For
            Next
            If TestOk Then
                Try
                    .CalcularGastosLiquidacion(localidadId)
                    If informarExito Then

                        ' Total is rounded to 2 decimals for display only; the values in clsFx
                        ' keep their full precision.
                        Dim msg As String = "La liquidación es por un total de " & Math.Round(.TarjetaLiquidacion.v_TotalDesc, 2) & vbNewLine
                        For Each gasto As tarjeta_liquidacion_gastos In .TarjetaLiquidacion.lst_TarjetaLiquidacionGastos
                            msg &= "Para el concepto " & gasto.Tarjeta_percepcion.descripcion & " se calculo un importe de " & Math.Round(gasto.importe, 2) & vbNewLine
                        Next
                        MessageBox.Show(msg)
                    End If
                    Return True
                Catch ex As Exception
                    ' As in TestearPlan, a failure here only makes the method return False.
                    MessageBox.Show("Ha ocurrido un error. Los cambios se guardarán de todas formas." & vbNewLine & vbNewLine & ex.Message)
                End Try
            End If

        End With

        Return False
    End Function

    ''' <summary>
    ''' Fills lstTarjetaBanco with one entry per bank. First come the card's existing links that are
    ''' not marked "D", flagged as selected; then a new unselected link for every cached bank that
    ''' has no live link. Entries are appended, and the list is not cleared here.
    ''' </summary>
    Sub CargarTarjetaBancos()

        For Each tb In Tarjeta.lst_TarjetaBanco.Where(Function(b) CStr(b.EstadoFila) <> "D").ToList
            tb.v_seleccionado = True
            lstTarjetaBanco.Add(tb)
        Next
        For Each b As banco In ClsEnumerados.Instancia.lst_Banco.Where(Function(bco) Tarjeta.lst_TarjetaBanco.Find(Function(x) x.banco_id = bco.id And CStr(x.EstadoFila) <> "D") Is Nothing).ToList

            ' Resetting the property makes the getter build a new object for each bank. Without it
            ' every added entry would be the same instance.
            TarjetaBanco = Nothing
            With TarjetaBanco
                .Banco = b
                .banco_id = b.id
                .Tarjeta = Tarjeta
                .tarjeta_id = .Tarjeta.id

                lstTarjetaBanco.Add(TarjetaBanco)
            End With

        Next

    End Sub

    ''' <summary>
    ''' Saves the current merchant with its posnet links. On delete, the links are deleted before
    ''' the merchant. Otherwise the merchant is inserted or updated first so that t.id is set, then
    ''' new links are inserted and "D" links deleted under that id. The card's merchant list and
    ''' both global merchant caches are cleared afterwards.
    ''' </summary>
    Sub PersistirTarjetaComercio()
        Dim t = Me.TarjetaComercio
        If CStr(t.EstadoFila) = "D" Then
            For Each tcp As tarjeta_comercio_posnet In t.lst_TarjetacomercioPosnet
                tcp.Delete(getConn, gettrn)
            Next
            t.Delete(getConn, gettrn)

        Else
            t.InsertUpdate(getConn, gettrn)
            For Each p As tarjeta_comercio_posnet In t.lst_TarjetacomercioPosnet
                If p.EstadoFila = "N" Then
                    p.tarjeta_comercio_id = t.id
                    p.Insert(getConn, gettrn)
                ElseIf p.EstadoFila = "D" Then
                    p.tarjeta_comercio_id = t.id
                    p.Delete(getConn, gettrn)
                End If
            Next
            t.lst_TarjetacomercioPosnet = Nothing

        End If
        t = Nothing
        Tarjeta.lst_TarjetaComercio = Nothing
        ClsEnumerados.Instancia.lst_tarjeta_comercio = Nothing
        ClsEnumerados.Instancia.lst_tarjeta_comercio_posnet = Nothing
    End Sub

    ''' <summary>
    ''' Collects the perception of every fee account on every plan of the current card. Grouping by
    ''' id then keeps the first object seen for each perception, so a perception used by three plans
    ''' appears once.
    ''' </summary>
    Sub CargarPercepcionesTarjeta()
        ' Assigning Nothing empties the list through the lazy getter before the AddRange calls.
        lstTarjetaPercepcion = Nothing
        For Each t As tarjeta_cobro In Tarjeta.lst_TarjetaCobro
            lstTarjetaPercepcion.AddRange(t.lst_TarjetaCuenta.Select(Function(tc) tc.Tarjeta_Percepcion))
        Next
        lstTarjetaPercepcion = (From tp As tarjeta_percepcion In lstTarjetaPercepcion
                                Group By id = tp.id Into Group Select Group.First()).ToList()
    End Sub

    Sub CargarTarjetaPromociones()
        lstTarjetaPromocion = tarjeta_promocion.FillListByTarjeta(getConn, Tarjeta.id)
    End Sub

    ''' <summary>
    ''' Lists the names of the current promotion's plans that have no default promotion, joined with
    ''' ", ". Returns True only when at least one plan is listed and the user answers Yes. When
    ''' every plan has a default, no question is asked and the result is False. The dialog defaults
    ''' to No.
    ''' </summary>
    Function ControlarPredeterminadas() As Boolean
        Dim Tarjetas As String = ""
        For Each p In TarjetaPromocion.lst_TarjetaPromocionPlan
            If p.Tarjeta_cobro.v_PromocionPredeterminada().id = 0 Then
                If Tarjetas.Length > 0 Then Tarjetas &= ", "
                Tarjetas &= p.Tarjeta_cobro.plan
            End If

        Next
        If Tarjetas.Length > 0 AndAlso MessageBox.Show("No existen promociones predeterminadas para los planes " & Tarjetas & ". ¿Desea continuar de todos modos?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Saves the current promotion and its four child lists. A new promotion (id 0) is inserted and
    ''' added to LstTarjetaPromocion; state "U" updates it. Children then get the promotion id as
    ''' needed. Perception links use state "N"/"D". Bank and merchant links count as new when
    ''' tarjeta_promocion_id is still 0. Plan links are deleted on "D" and otherwise InsertUpdate'd.
    ''' The child lists are cleared at the end so they reload.
    ''' </summary>
    Sub PersistirTarjetaPromocion()
        Dim t = Me.TarjetaPromocion
        If t.id = 0 Then
            t.Insert(getConn, gettrn)
            Me.LstTarjetaPromocion.Add(Me.TarjetaPromocion)
        ElseIf CStr(t.EstadoFila) = "U" Then
            t.Update(getConn, gettrn)
        End If

        For Each tp As tarjeta_promocion_percepcion In t.lst_TarjetaPromocionPercepcion
            If tp.EstadoFila = "N" Then
                tp.tarjeta_promocion_id = t.id
                tp.Insert(getConn, gettrn)
            ElseIf tp.EstadoFila = "D" Then
                tp.Delete(getConn, gettrn)
            End If
        Next

        For Each tp As tarjeta_banco_promocion In t.lst_TarjetaBancoPromocion
            If tp.tarjeta_promocion_id = 0 Then
                tp.tarjeta_promocion_id = t.id
                tp.Insert(getConn, gettrn)
            ElseIf tp.EstadoFila = "D" Then
                tp.Delete(getConn, gettrn)
            End If
        Next

        For Each tp As tarjeta_promocion_plan In t.lst_TarjetaPromocionPlan
            If tp.EstadoFila = "D" Then
                tp.Delete(getConn, gettrn)
            Else
                ' A plan keeps at most one default promotion. When tp is flagged as default, the
                ' link currently flagged on that plan is switched off and saved first, and the
                ' cached plan list of the promotion that owned it is cleared.
                If tp.predeterminada Then
                    Dim pp = tp.Tarjeta_cobro.lst_tarjeta_promocion_plan.Find(Function(x) x.predeterminada = True)
                    If Not pp Is Nothing Then
                        pp.predeterminada = False
                        pp.Update(getConn, gettrn)
                        LstTarjetaPromocion.Find(Function(x) x.id = pp.tarjeta_promocion_id).lst_TarjetaPromocionPlan = Nothing
                    End If

                End If
                ' The parent id is set before InsertUpdate because new plan links created by
                ' CopiarPromocion have no promotion id yet.
                tp.tarjeta_promocion_id = t.id
                tp.InsertUpdate(getConn, gettrn)
            End If
        Next
        For Each tc As tarjeta_promocion_comercio In t.lst_TarjetaPromocionComercio
            If tc.tarjeta_promocion_id = 0 Then

                tc.tarjeta_promocion_id = t.id
                tc.Insert(getConn, gettrn)

            ElseIf tc.EstadoFila = "D" Then
                tc.Delete(getConn, gettrn)
            End If
        Next
        t.lst_TarjetaBancoPromocion = Nothing
        t.lst_TarjetaPromocionPlan = Nothing
        t.lst_TarjetaPromocionComercio = Nothing

        t = Nothing
    End Sub

    ''' <summary>
    ''' Makes the current promotion a new copy (id 0, state "N") of TarjetaPromocion_Copiada, mapped
    ''' onto the current card. Bank links are copied only for banks that the current card also has,
    ''' matched by banco_id. Plan links are copied to every current-card plan with the same number
    ''' of instalments. Merchant links are copied by merchant id. The perception list is left empty.
    ''' </summary>
    Sub CopiarPromocion()

        TarjetaPromocion = TarjetaPromocion_Copiada.Clone
        With TarjetaPromocion
            .id = 0
            .EstadoFila = "N"
            ' The clone gets its own empty lists instead of sharing the copied promotion's.
            .lst_TarjetaBancoPromocion = Nothing
            .lst_TarjetaPromocionPlan = Nothing
            .lst_TarjetaPromocionComercio = Nothing
            .lst_TarjetaPromocionPercepcion = Nothing
            For Each tb In TarjetaPromocion_Copiada.lst_TarjetaBancoPromocion
                Dim tarjBanco = Tarjeta.lst_TarjetaBanco.Find(Function(x) x.banco_id = tb.Tarjeta_banco.banco_id)
                If Not tarjBanco Is Nothing Then
                    Dim nb As New tarjeta_banco_promocion
                    nb.Tarjeta_banco = tarjBanco
                    nb.tarjeta_banco_id = nb.Tarjeta_banco.id
                    .lst_TarjetaBancoPromocion.Add(nb)
                End If
            Next
            For Each p In TarjetaPromocion_Copiada.lst_TarjetaPromocionPlan
                ' One source plan can yield several links. If the source plan has 3 instalments
                ' and the current card has two 3-instalment plans, two new plan links are added.
                Dim tarj = Tarjeta.lst_TarjetaCobro.FindAll(Function(x) x.cuota = p.Tarjeta_cobro.cuota)
                If Not tarj Is Nothing Then
                    For Each nue In tarj
                        Dim nueP As New tarjeta_promocion_plan
                        nueP.Tarjeta_cobro = nue
                        nueP.tarjeta_cobro_id = nue.id
                        .lst_TarjetaPromocionPlan.Add(nueP)
                    Next

                End If

            Next
            For Each c In TarjetaPromocion_Copiada.lst_TarjetaPromocionComercio
                Dim nc As New tarjeta_promocion_comercio
                nc.tarjeta_comercio_id = c.tarjeta_comercio_id

                .lst_TarjetaPromocionComercio.Add(nc)
            Next

        End With
    End Sub


#End Region

#Region "Liquidacion"

    ''' <summary>
    ''' Undoes a saved settlement. In order, it deletes the extra fees, the fees and the credits;
    ''' then it marks each coupon as not reconciled and deletes its line; then it deletes the
    ''' payments; finally it deletes the journal entries of the settlement's process, the settlement
    ''' and the process. A transfer whose process has a bank-reconciled entry, or a cheque that has
    ''' a movement after this payment, stops the method with an exception. Rows already deleted stay
    ''' in the open transaction for the caller to roll back.
    ''' </summary>
    Sub EliminarLiquidacion(ByVal Tl As tarjeta_liquidacion)
        For Each tlg In Tl.lst_TarjetaLiquidacionGastosExtra
            tlg.Delete(getConn, gettrn)
        Next
        For Each tlg In Tl.lst_TarjetaLiquidacionGastos
            tlg.Delete(getConn, gettrn)
        Next
        For Each tla In Tl.lst_TarjetaLiquidacionAcreditacion
            tla.Delete(getConn, gettrn)
        Next
        For Each tll In Tl.lst_TarjetaLiquidacionLinea
            ' Resetting conciliado lets the coupon appear again when BuscarCuponesDisponibles is
            ' called with soloNoConciliados.
            tll.Pago_tarjeta.conciliado = False
            tll.Pago_tarjeta.Update(getConn, gettrn)
            tll.Delete(getConn, gettrn)
        Next
        For Each p As pago In Tl.lstPago

            If p.Forma_pago.tipo = "TRANSFERENCIA" Then
                p.Proceso = Nothing
                If p.Proceso.lst_libro_diario.Find(Function(x) x.Banco_Conciliacion.libro_diario_id > 0) IsNot Nothing Then
                    Throw New Exception("No se puede eliminar la transferencia esta conciliada en el banco")
                End If

            End If
            If p.ChequeMovimiento.id > 0 Then
                ' The cheque and its movement are deleted only when this payment owns the cheque's
                ' latest movement.
                If p.ChequeMovimiento.Cheque.vUltimoMovimiento.pago_id = p.id Then
                    p.ChequeMovimiento.Delete(getConn, gettrn)
                    p.ChequeMovimiento.Cheque.Delete(getConn, gettrn)
                Else
                    Throw New Exception("No se puede eliminar el cheque " & p.ChequeMovimiento.Cheque.nro_cheque & " relacionado porque tiene un movimiento posterior a la operacion")
                End If
            End If
            p.Delete(getConn, gettrn)
        Next
        For Each l As libro_diario In Tl.Proceso.lst_libro_diario
            l.Delete(getConn, gettrn)

        Next
        ' The settlement row goes before the process it points at.
        Tl.Delete(getConn, gettrn)

        Tl.Proceso.Delete(getConn, gettrn)

    End Sub

    ''' <summary>
    ''' Stores a new settlement from TarjetaLiquidacion. It creates a process, then the settlement
    ''' linked to it, then each line with its coupon fees, marking each coupon as reconciled and
    ''' moving the due date of the coupon's journal entry to fechapago. After that come the positive
    ''' settlement fees, the positive extra fees, the credits and the payments with their details.
    ''' Journal entries are posted last by LiquidacionContable.
    ''' </summary>
    Sub PreservarLiquidacion()
        With Me.TarjetaLiquidacion
            .Proceso = New proceso("LIQUIDACION TARJETA", .nro_liquidacion, Nothing)
            .Proceso.observacion = "Liquidación Nro " & .nro_liquidacion & " Tarjeta " & .v_Tarjeta
            .Proceso.comprobante = "LTarj " & .nro_liquidacion
            .Proceso.Insert(getConn, gettrn)
            .proceso_id = .Proceso.id
            .Insert(getConn, gettrn)

            For Each l In .lst_TarjetaLiquidacionLinea
                l.tarjeta_liquidacion_id = .id
                l.Insert(getConn, gettrn)
                For Each t As tarjeta_cupon_gastos In l.Pago_tarjeta.lst_TarjetaCuponGastos
                    ' A fee whose perception has no id yet, and that is not being deleted, gets
                    ' its perception inserted first so that the fee row can reference it.
                    If t.tarjeta_percepcion_id = 0 And CStr(t.EstadoFila) <> "D" Then
                        t.tarjeta_percepcion_id = t.Tarjeta_Percepcion.Insert(getConn, gettrn)
                    End If
                    Select Case t.EstadoFila
                        Case "", "N", "U"

                            t.InsertUpdate(getConn, gettrn)
                            ' Only saved fees are collected here. FillDescuentos later sums this
                            ' list into journal lines, so fees marked "D" never reach the journal.
                            Me.LstTarjetaLiquidacionGastos.Add(t)
                        Case "D"
                            t.Delete(getConn, gettrn)
                    End Select
                Next
                l.Pago_tarjeta.conciliado = True
                l.Pago_tarjeta.Update(getConn, gettrn)

                ' The coupon's entry is found by comprobante "lote/cupon"; a coupon with lote 12
                ' and cupon 345 matches "12/345". When no entry matches, nothing is updated.
                Dim dv = libro_diario.FillListByProceso(l.Pago_tarjeta.Pago.proceso_id, getConn).Find(Function(x) x.comprobante = l.Pago_tarjeta.lote & "/" & l.Pago_tarjeta.cupon)
                If dv IsNot Nothing Then
                    dv.vencimiento = .fechapago
                    dv.Update(getConn, gettrn)
                End If
            Next
            ' Fees of 0 or less are not stored.
            For Each t As tarjeta_liquidacion_gastos In .lst_TarjetaLiquidacionGastos.Where(Function(g) g.importe > 0).ToList
                t.tarjeta_liquidacion_id = .id
                t.Insert(getConn, gettrn)
            Next
            For Each t As tarjeta_liquidacion_gastos_extra In .lst_TarjetaLiquidacionGastosExtra.Where(Function(g) g.importe > 0).ToList
                t.tarjeta_liquidacion_id = .id
                t.Insert(getConn, gettrn)
            Next

            For Each ta As tarjeta_liquidacion_acreditacion In .lst_TarjetaLiquidacionAcreditacion
                ta.tarjeta_liquidacion_id = .id
                ta.Insert(getConn, gettrn)
            Next

            For Each p As pago In .lstPago
                p.tarjeta_liquidacion_id = .id
                p.proceso_id = .proceso_id
                p.Insert(getConn, gettrn)

                ' Runs after Insert because the cheque, current-account and bank-account rows need
                ' p.id.
                PersistirPago(p)
            Next

        End With
        LiquidacionContable()
    End Sub

    ''' <summary>
    ''' Saves edits to a settlement's number and payment date. liqTarjetaAnt must hold the values
    ''' from before the edit. A log row records the old and new number and date. The process text is
    ''' rebuilt and the coupons' journal entries get the new due date. Journal entries whose
    ''' comprobante equals the old number are renamed to the new one and re-dated, and the
    ''' settlement itself is saved last.
    ''' </summary>
    Sub ModificarLiquidacion(ByVal liqTarjetaAnt As tarjeta_liquidacion)

        Dim l = Me.TarjetaLiquidacion
        Dim ll As New log("MODIFICAR LIQUIDACIÓN TARJETA", "tajeta_liquidacion", "Modificar Liquidación Tarjeta Nro. Anterior " & liqTarjetaAnt.nro_liquidacion & " -> " & l.nro_liquidacion & " | Fecha Pago Ant. " & liqTarjetaAnt.fechapago & " -> " & l.fechapago)
        ll.setAdicional("id", l.id)
        ll.setAdicional("nro_liquidacion_anterior", liqTarjetaAnt.nro_liquidacion)
        ll.setAdicional("fechapago_anterior", liqTarjetaAnt.fechapago)
        ll.Insert(getConn, gettrn)

        l.Proceso.observacion = "Liquidación Nro " & l.nro_liquidacion & " Tarjeta " & l.v_Tarjeta
        l.Proceso.comprobante = "LTarj " & l.nro_liquidacion
        l.Proceso.InsertUpdate(getConn, gettrn)

        For Each tll In l.lst_TarjetaLiquidacionLinea
            Dim dv = libro_diario.FillListByProceso(tll.Pago_tarjeta.Pago.proceso_id, getConn).Find(Function(x) x.comprobante = tll.Pago_tarjeta.lote & "/" & tll.Pago_tarjeta.cupon)
            If dv IsNot Nothing Then
                dv.vencimiento = l.fechapago
                dv.Update(getConn, gettrn)
            End If
        Next

        Dim lstDiario As List(Of libro_diario) = libro_diario.FillListByProceso(l.proceso_id, getConn)
        ' With old number "0012" and new "0013", every entry of the settlement's process whose
        ' comprobante is "0012" becomes "0013" with the new payment date.
        lstDiario = lstDiario.FindAll(Function(x) x.comprobante = liqTarjetaAnt.nro_liquidacion AndAlso x.proceso_id = liqTarjetaAnt.proceso_id).ToList
        For Each d In lstDiario
            d.comprobante = l.nro_liquidacion
            d.vencimiento = l.fechapago
            d.Update(getConn, gettrn)
        Next

        l.InsertUpdate(getConn, gettrn)
        l = Nothing
    End Sub

    ''' <summary>
    ''' Writes the detail rows for a payment that is already inserted. A "CHEQUE TERCERO" payment
    ''' with a non-blank cheque number gets a cheque plus an INGRESO movement tied to this
    ''' settlement, the session branch and the payment. A "CTA CTE" payment gets its current-account
    ''' row. Any payment with a bank account id above 0 also gets its bank-account row. The type is
    ''' compared in upper case.
    ''' </summary>
    Private Sub PersistirPago(ByVal p As pago)

        Select Case p.Forma_pago.tipo.ToUpper
            Case "CHEQUE TERCERO"

                If p.ChequeMovimiento.Cheque.nro_cheque.Trim.Length > 0 Then
                    p.ChequeMovimiento.Cheque.Insert(getConn, gettrn)
                    p.ChequeMovimiento.cheque_id = p.ChequeMovimiento.Cheque.id
                    p.ChequeMovimiento.tarjeta_liquidacion_id = TarjetaLiquidacion.id
                    p.ChequeMovimiento.movimiento_estado_id = movimiento_estado.getIdEstado("INGRESO", "INGRESO")
                    p.ChequeMovimiento.sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
                    p.ChequeMovimiento.pago_id = p.id
                    p.ChequeMovimiento.Insert(getConn, gettrn)
                End If

            Case "CTA CTE"
                p.PagoCtaCte.pago_id = p.id
                p.PagoCtaCte.Insert(getConn, gettrn)
        End Select
        If p.PagoCuenta.banco_sucursal_cuenta_id > 0 Then
            p.PagoCuenta.pago_id = p.id
            p.PagoCuenta.Insert(getConn, gettrn)
        End If

    End Sub


    ''' <summary>
    ''' Builds and posts the settlement's journal entry. One line on the card's account carries
    ''' v_Total in the third amount position, while payments, fees and the tax line use the second.
    ''' Then come one or more lines per payment, one line per fee group from FillDescuentos, and one
    ''' line per credit, all in currency 1, dated fechapago and tagged with the settlement number.
    ''' The list is posted with AsientoContableTodo.
    ''' </summary>
    Private Sub LiquidacionContable()

        Dim Tl = Me.TarjetaLiquidacion

        Dim lstDiario As New List(Of libro_diario)

        Dim d As libro_diario
        d = New libro_diario(Tl.Tarjeta.cuenta_id, 0, Tl.v_Total, True, Tl.fechapago, Tl.proceso_id, ClsVariablesSesion.Instancia.Sucursal.entidad_id, 1, True, Tl.nro_liquidacion, 0, 0)
        lstDiario.Add(d)

        For Each p As pago In Tl.lstPago

            Me.AsentarPago(p, New moneda(id:=1), lstDiario)
        Next
        For Each desc As Object In FillDescuentos()
            ' A fee with no cost centre (0) is charged to the session branch's entity. IIf
            ' evaluates both arguments before choosing.
            Dim cc As Object = IIf(desc.centro_costo_id > 0, desc.centro_costo_id, ClsVariablesSesion.Instancia.Sucursal.entidad_id)
            d = New libro_diario(desc.cuentaid, desc.monto, 0, True, Tl.fechapago, Tl.proceso_id, cc, 1, True, TarjetaLiquidacion.nro_liquidacion)
            lstDiario.Add(d)
        Next
        For Each a As tarjeta_liquidacion_acreditacion In Tl.lst_TarjetaLiquidacionAcreditacion
            Dim cc As Object = IIf(a.Ingreso_tipo.centro_costo_id > 0, a.Ingreso_tipo.centro_costo_id, ClsVariablesSesion.Instancia.Sucursal.entidad_id)
            d = New libro_diario(a.Ingreso_tipo.cuenta_id, 0, a.importe, True, Tl.fechapago, Tl.proceso_id, cc, 1, True, TarjetaLiquidacion.nro_liquidacion)
            lstDiario.Add(d)
        Next

        ' When no line hits an account of a "CREDITO" tax, a zero-amount line on the IVA credit
        ' account is added, so the entry always includes that account if such a tax exists.
        If Not lstDiario.Exists(Function(x) ClsEnumerados.Instancia.lst_impuesto.Exists(Function(y) y.tipo = "CREDITO" And y.cuenta_id = x.cuenta_id)) Then
            Dim Impuesto = ClsEnumerados.Instancia.lst_impuesto.Find(Function(y) y.tipo = "CREDITO" And y.grupo = "IVA")
            If Not Impuesto Is Nothing Then
                d = New libro_diario(Impuesto.cuenta_id, 0, 0, True, Tl.fechapago, Tl.proceso_id, ClsVariablesSesion.Instancia.Sucursal.entidad_id, 1, True, TarjetaLiquidacion.nro_liquidacion)
                lstDiario.Add(d)
            End If
        End If

        libro_diario.AsientoContableTodo(lstDiario, getConn, gettrn)
        ' Reads LibroDiario.id, so this runs after AsientoContableTodo. With payments, each cheque
        ' payment's movement is linked to its journal line. Without payments, the settlement's own
        ' cheque movement is linked when its cheque has an id.
        If TarjetaLiquidacion.lstPago.Count > 0 Then
            InsertarMovimientosCheques()
        ElseIf TarjetaLiquidacion.ChequeMovimiento.Cheque.id > 0 Then
            TarjetaLiquidacion.ChequeMovimiento.libro_diario_id = TarjetaLiquidacion.ChequeMovimiento.LibroDiario.id
            TarjetaLiquidacion.ChequeMovimiento.InsertUpdate(getConn, gettrn)
        End If
        Tl = Nothing
    End Sub

    ''' <summary>
    ''' Adds the journal lines for one payment to lstDiario. The base line uses the payment method's
    ''' account and the peso amount converted by M. A bank account overrides the account and the due
    ''' date. Cheques take due date and comprobante from the cheque, and their line is kept on the
    ''' movement for later. Current-account payments produce one line per instalment, plus a
    ''' surcharge line per instalment when recargo is above 0.
    ''' </summary>
    Private Sub AsentarPago(ByVal p As pago, ByVal M As moneda, ByVal lstDiario As List(Of libro_diario))

        Dim Tl = Me.TarjetaLiquidacion
        Dim d As New libro_diario(p.Forma_pago.cuenta_id, M.CotizarDePeso(p.ImportePesos()), 0, True, Tl.fechapago, Tl.proceso_id, ClsVariablesSesion.Instancia.Sucursal.entidad_id, M.id, True, Tl.nro_liquidacion)
        With d
            If p.PagoCuenta.banco_sucursal_cuenta_id > 0 Then
                .cuenta_id = p.PagoCuenta.Banco_sucursal_cuenta.cuenta_id
                .vencimiento = p.PagoCuenta.fechahora
            End If
            Select Case p.Forma_pago.tipo.ToUpper
                Case "CHEQUE TERCERO"
                    .vencimiento = p.ChequeMovimiento.Cheque.vencimiento
                    .comprobante = p.ChequeMovimiento.Cheque.nro_cheque
                    lstDiario.Add(d)
                    p.ChequeMovimiento.LibroDiario = d

                Case "CTA CTE"

                    ' One line per instalment, due one month apart starting at the account's
                    ' vencimiento. The first instalment's amount comes from
                    ' pago_ctacte.PrimerCuota; the others use the rounded instalment amount.
                    For i = 1 To p.PagoCtaCte.cuotas
                        .cuenta_id = p.Forma_pago.cuenta_id
                        .haber = 0
                        .debe = Math.Round(M.CotizarDePeso(p.v_importe_cuota), 2)
                        If i = 1 Then .debe = pago_ctacte.PrimerCuota(M.CotizarDePeso(p.v_total), p.PagoCtaCte.cuotas, M)
                        .vencimiento = p.PagoCtaCte.vencimiento.AddMonths(i - 1)
                        .cuota = i
                        .cuotas = p.PagoCtaCte.cuotas
                        ' d is changed again on every pass, so a clone is added each time. Adding
                        ' d itself would leave several references to one line holding the last
                        ' values.
                        lstDiario.Add(d.Clone)
                        If p.recargo > 0 Then
                            .cuenta_id = p.Forma_pago.Cuenta.ingreso
                            .debe = 0
                            ' The surcharge part of an instalment is the instalment amount minus
                            ' the base share. With ImportePesos 900, 3 instalments, an instalment
                            ' amount of 330 and no currency change, each surcharge line carries
                            ' 330 - 300 = 30 on the ingreso account.
                            .haber = Math.Round(M.CotizarDePeso(p.v_importe_cuota) - (M.CotizarDePeso(p.ImportePesos) / .cuotas), 2)
                            If i = 1 Then .haber = Math.Round(pago_ctacte.PrimerCuota(M.CotizarDePeso(p.v_total), p.PagoCtaCte.cuotas, M) - (M.CotizarDePeso(p.ImportePesos) / .cuotas), 2)
                            lstDiario.Add(d.Clone)
                        End If
                    Next


                Case Else
                    lstDiario.Add(d)
            End Select
        End With
        Tl = Nothing
    End Sub

    ''' <summary>
    ''' Links each cheque payment's movement to the journal line AsentarPago stored on it, using the
    ''' session's connection and transaction directly.
    ''' </summary>
    Private Sub InsertarMovimientosCheques()
        For Each p In TarjetaLiquidacion.lstPago.Where(Function(pg) pg.Forma_pago.tipo = "CHEQUE TERCERO").ToList
            p.ChequeMovimiento.libro_diario_id = p.ChequeMovimiento.LibroDiario.id
            p.ChequeMovimiento.InsertUpdate(ClsVariablesSesion.Instancia.getConn, ClsVariablesSesion.Instancia.getTrn)
        Next
    End Sub
    ''' <summary>
    ''' Checks the formulas with a new ClsCalculos loaded with the current card, its child cards,
    ''' account and plan, so the shared clsFx is not changed.
    ''' </summary>
    Function VerificarFormula(ByVal localidadId As Integer) As Boolean
        Dim clsFx1 As ClsCalculos = New ClsCalculos()

        With clsFx1

            .Tarjeta = Me.Tarjeta
            .CargarTarjetasHijas()
            .TarjetaCuenta = Me.TarjetaCuenta
            .TarjetaCobro = Me.TarjetaCobro
            Return .VerificarFormula(localidadId)
        End With

    End Function

    ''' <summary>
    ''' Same check for settlement-level formulas, but on the shared clsFx, so its card, account and
    ''' plan stay replaced afterwards.
    ''' </summary>
    Function VerificarFormulaLiquidacion(ByVal localidadId As Integer) As Boolean
        With clsFx
            .Tarjeta = Me.Tarjeta
            .CargarTarjetasHijas()
            .TarjetaCuenta = Me.TarjetaCuenta
            .TarjetaCobro = Me.TarjetaCobro
            Return .VerificarFormulaLiquidacion(localidadId)
        End With

    End Function

    ''' <summary>
    ''' Returns the fx name of the first account on the current plan whose formula contains the
    ''' current account's fx name, or "" when none does. This is a plain substring test, and the
    ''' current account itself is included in the search.
    ''' </summary>
    Function FormulaEsReferenciada() As String
        For Each tc In TarjetaCobro.lst_TarjetaCuenta
            If tc.formula.Contains(TarjetaCuenta.v_percepcion_fx_name) Then
                Return tc.v_percepcion_fx_name
            End If
        Next
        Return ""
    End Function

#End Region

    ''' <summary>
    ''' Removes from LstTarjetaLiquidacionGastos every fee object that belongs to the line's coupon,
    ''' then removes the line. Fees are not recalculated here.
    ''' </summary>
    Sub RemoveCuponToLiquidacion(ByVal tll As tarjeta_liquidacion_linea)
        LstTarjetaLiquidacionGastos.RemoveAll(Function(x) tll.Pago_tarjeta.lst_TarjetaCuponGastos.Contains(x))
        TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Remove(tll)
    End Sub


    ''' <summary>
    ''' Moves the coupon from available to chosen, adds a settlement line for it and recalculates
    ''' the settlement fees.
    ''' </summary>
    Sub AddCuponALiquidar(ByVal pa As pago_tarjeta)
        lstCuponesALiquidar.Add(pa)
        lstCuponesDisponibles.Remove(pa)
        Dim tll As New tarjeta_liquidacion_linea
        tll.pago_tarjeta_id = pa.id
        tll.Pago_tarjeta = pa
        TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Add(tll)
        CalcularGastosLiquidacion()
    End Sub


    ''' <summary>
    ''' Runs the settlement fee formulas on this settlement through clsFx and copies the resulting
    ''' fee list back. The locality is taken from the first posnet of the settlement's merchant, so
    ''' that merchant needs at least one posnet.
    ''' </summary>
    Sub CalcularGastosLiquidacion()
        clsFx.TarjetaLiquidacion = TarjetaLiquidacion
        clsFx.TarjetaLiquidacion.lst_TarjetaLiquidacionLinea = TarjetaLiquidacion.lst_TarjetaLiquidacionLinea
        clsFx.CalcularGastosLiquidacion(TarjetaLiquidacion.TarjetaComercio.lst_TarjetacomercioPosnet.First.Posnet.localidad_id)
        TarjetaLiquidacion.lst_TarjetaLiquidacionGastos = clsFx.TarjetaLiquidacion.lst_TarjetaLiquidacionGastos
    End Sub

    ''' <summary>
    ''' Reverse of AddCuponALiquidar. The line is found by pago_tarjeta_id; if none matches, Remove
    ''' gets Nothing and simply returns False.
    ''' </summary>
    Sub RemoveCuponAliquidar(ByVal pa As pago_tarjeta)
        lstCuponesALiquidar.Remove(pa)
        lstCuponesDisponibles.Add(pa)
        TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Remove(TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Find(Function(x) x.pago_tarjeta_id = pa.id))
        CalcularGastosLiquidacion()
    End Sub

    ''' <summary>
    ''' Lists the perceptions that feed settlement fees. A card with no child cards uses the
    ''' accounts of its own plans. With child cards, "T" takes the card-level accounts of each child
    ''' card, and any other value takes the plan-level accounts of each child card's plans; the
    ''' current card is left out in both cases. Duplicates are removed by Distinct using the type's
    ''' own equality.
    ''' </summary>
    Function GetPercepcionesAAcumular(Optional ByVal CalculoPor As String = "T") As List(Of tarjeta_percepcion)
        Dim lst As New List(Of tarjeta_percepcion)
        If Tarjeta.lst_Tarjeta.Count = 0 Then
            For Each tc As tarjeta_cobro In Tarjeta.lst_TarjetaCobro
                lst.AddRange((From c As tarjeta_cuenta In tc.lst_TarjetaCuenta Select (c.Tarjeta_Percepcion)).ToList)
            Next
        ElseIf CalculoPor = "T" Then

            For Each t As tarjeta In lstTarjetasLiquidacion.Where(Function(tar) tar.id <> Tarjeta.id).ToList
                lst.AddRange((From c As tarjeta_cuenta In t.lst_TarjetaCuenta Select (c.Tarjeta_Percepcion)).ToList)
            Next
        Else
            For Each t As tarjeta In lstTarjetasLiquidacion.Where(Function(tar) tar.id <> Tarjeta.id).ToList
                For Each tc As tarjeta_cobro In t.lst_TarjetaCobro
                    lst.AddRange((From c As tarjeta_cuenta In tc.lst_TarjetaCuenta Select (c.Tarjeta_Percepcion)).ToList)
                Next
            Next
        End If
        Return lst.Distinct.ToList
    End Function

    ''' <summary>
    ''' Returns, late-bound, rows of descripcion, monto, cuentaId and centro_costo_id for
    ''' LiquidacionContable. Coupon fees are summed per perception, settlement fees are summed per
    ''' perception, and extra fees give one row each. An extra fee tied to a tax (impuesto_id not 0)
    ''' posts to the tax's account with cost centre 0; otherwise it uses the expense type's account
    ''' and cost centre.
    ''' </summary>
    Function FillDescuentos()

        Dim queryGast1 = (From tlg As tarjeta_cupon_gastos In LstTarjetaLiquidacionGastos
                          Group tlg By tarjeta_percepcion_id = tlg.tarjeta_percepcion_id Into Group, monto = Sum(tlg.importe)
                          Select descripcion = Group.First.Tarjeta_Percepcion.descripcion, monto, cuentaId = Group.First.Tarjeta_Percepcion.cuenta_id, centro_costo_id = Group.First.Tarjeta_Percepcion.centro_costo_id).ToList

        Dim lst = queryGast1.Union(From tlg In TarjetaLiquidacion.lst_TarjetaLiquidacionGastos
                                   Group By tarjeta_percepcion_id = tlg.tarjeta_percepcion_id Into Group
                                   Select descripcion = Group.First.v_percepcion, monto = Group.Sum(Function(x) x.importe), cuentaId = Group.First.Tarjeta_percepcion.cuenta_id, centro_costo_id = Group.First.Tarjeta_percepcion.centro_costo_id).ToList

        Return lst.Union(From tlge In TarjetaLiquidacion.lst_TarjetaLiquidacionGastosExtra
                         Select descripcion = tlge.Gasto_tipo.descripcion, monto = tlge.importe, cuentaId = If(tlge.impuesto_id = 0, tlge.Gasto_tipo.cuenta_id, tlge.Impuesto.cuenta_id), centro_costo_id = If(tlge.impuesto_id = 0, tlge.Gasto_tipo.centro_costo_id, 0)).ToList

    End Function
    ''' <summary>
    ''' Rebuilds the settlement card list as the child cards followed by the current card, and gives
    ''' clsFx the same card so that it loads its own child cards.
    ''' </summary>
    Sub CargarTarjetasHijas()
        lstTarjetasLiquidacion = Nothing
        lstTarjetasLiquidacion.AddRange(Tarjeta.lst_Tarjeta)
        lstTarjetasLiquidacion.Add(Tarjeta)
        clsFx.Tarjeta = Tarjeta
        clsFx.CargarTarjetasHijas()

    End Sub


    ''' <summary>
    ''' Lot choices for a filter. Item 0 is a new lote with nro_lote 0, followed by the lote of the
    ''' first coupon in each lote_id group among the available coupons.
    ''' </summary>
    Function getLotes() As List(Of lote)
        Dim p As New List(Of lote)
        Dim l As New lote
        l.nro_lote = 0
        p.Add(l)
        p.AddRange((From pag In lstCuponesDisponibles Group By pag.lote_id Into Group Select Group.First.Lote_))
        Return p
    End Function

    ''' <summary>
    ''' Rows for the settlement's fee grid. Fees are summed per perception as egreso. Each extra fee
    ''' is an egreso described by its expense type, or by its tax name when it has no expense type.
    ''' Each credit is an ingreso. The id columns tell the caller which source a row came from.
    ''' </summary>
    Function getGastosLiquidacion()
        Try
            Return (From tlg In TarjetaLiquidacion.lst_TarjetaLiquidacionGastos
                    Group By tarjeta_percepcion_id = tlg.tarjeta_percepcion_id Into Group
                    Select descripcion = Group.First.v_percepcion, ingreso = 0D, egreso = Group.Sum(Function(x) x.importe), percepcionId = Group.First.tarjeta_percepcion_id, gastoTipoId = 0, ingresoTipoId = 0, ImpuestoID = 0). _
                    Union(From tlge In TarjetaLiquidacion.lst_TarjetaLiquidacionGastosExtra
                          Select descripcion = If(tlge.gasto_tipo_id > 0, tlge.Gasto_tipo.descripcion, tlge.Impuesto.v_nombre), ingreso = 0D, egreso = tlge.importe, percepcionId = 0, gastoTipoId = tlge.gasto_tipo_id, ingresoTipoId = 0, ImpuestoID = tlge.impuesto_id). _
                    Union(From tlia In TarjetaLiquidacion.lst_TarjetaLiquidacionAcreditacion
                          Select descripcion = tlia.Ingreso_tipo.descripcion, ingreso = tlia.importe, egreso = 0D, percepcionId = 0, gastoTipoId = 0, ingresoTipoId = tlia.ingreso_tipo_id, ImpuestoID = 0).ToList

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Card-level fee accounts of every card in the settlement list, in list order and without
    ''' removing duplicates.
    ''' </summary>
    Function getPercepcionesTarjetas() As List(Of tarjeta_cuenta)
        Dim lst As New List(Of tarjeta_cuenta)
        For Each t In lstTarjetasLiquidacion
            lst.AddRange(t.lst_TarjetaCuenta)
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Any calculation error is rethrown as a plain Exception that carries only the original
    ''' message.
    ''' </summary>
    Function getImporteFormula(ByVal pa As pago_tarjeta, ByVal tc As tarjeta_cuenta) As Decimal
        Try
            Return clsFx.getImporteFormula(pa, tc)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Fee accounts that can still be added to the current coupon. First come its plan's accounts
    ''' that are valid for the coupon and not already used as fees. Then, for every cached
    ''' perception whose type contains "CUPON" and is neither offered nor used yet, a new account is
    ''' added whose description ends in " *", marking it as not taken from the plan.
    ''' </summary>
    Function getPercepcionesAgregarCupon() As List(Of tarjeta_cuenta)
        Dim ls As New List(Of tarjeta_cuenta)
        ls.AddRange(PagoTarjeta.Tarjeta_Cobro.lst_TarjetaCuenta.Where(Function(tc) Not PagoTarjeta.lst_TarjetaCuponGastos.Exists(Function(t) t.tarjeta_percepcion_id = tc.tarjeta_percepcion_id) And tc.v_valido(PagoTarjeta)).ToList)
        For Each perc In ClsEnumerados.Instancia.lst_tarjeta_percepcion.Where(Function(tp) tp.tipo.ToUpper.Contains("CUPON") And Not ls.Exists(Function(t) t.tarjeta_percepcion_id = tp.id) And Not Me.PagoTarjeta.lst_TarjetaCuponGastos.Exists(Function(t) t.tarjeta_percepcion_id = tp.id)).ToList
            Dim tc As New tarjeta_cuenta
            tc.Tarjeta_Percepcion = perc
            tc.tarjeta_percepcion_id = perc.id
            tc.v_descripcion = perc.descripcion & " *"
            ls.Add(tc)
        Next
        Return ls
    End Function


    ''' <summary>
    ''' Merchants of the current card that have at least one posnet in a branch of the session's
    ''' company, read from the global cache. When none match, the result is an empty list.
    ''' </summary>
    Function getComercios()
        Dim lst As New List(Of tarjeta_comercio)
        Dim charp As IEnumerable(Of tarjeta_comercio) = (ClsEnumerados.Instancia.lst_tarjeta_comercio.Where(Function(tc) (tc.tarjeta_id = Tarjeta.id AndAlso tc.lst_TarjetacomercioPosnet.Exists(Function(x) x.Posnet.Sucursal.empresa_id = ClsVariablesSesion.Instancia.Empresa.id))))

        If charp.Count > 0 Then
            lst = charp.ToList

        End If
        Return lst
    End Function

    ''' <summary>
    ''' Loads the coupons between desde and hasta for the current card and merchant with the given
    ''' filters, dropping those listed in lstBlkCupones. Payments, invoices, fees and lots are then
    ''' loaded in four batch queries by distinct id and linked to each coupon, instead of being
    ''' queried once per coupon.
    ''' </summary>
    Sub BuscarCuponesDisponibles(ByVal desde As Date, ByVal hasta As Date, Optional ByVal enCartera As Boolean = False, Optional ByVal soloNoConciliados As Boolean = False, Optional ByVal soloControlados As Boolean = False, Optional ByVal soloNoAnulados As Boolean = False)
        Dim cajaOpId As Integer = 0
        ' A cash-operation filter is used only for coupons still in the till, when cash control is
        ' on and the session's cash operation is open; in every other case 0 is passed.
        If enCartera AndAlso caja.UsaControlDeCaja() Then
            cajaOpId = 0
            If Not ClsVariablesSesion.Instancia.CajaOperacion.vCerrada Then
                cajaOpId = ClsVariablesSesion.Instancia.CajaOperacion.caja_id
            End If

        End If

        lstCuponesDisponibles = pago_tarjeta.FillListByParameters(getConn, desde, hasta, Tarjeta.id, TarjetaComercio.id, True, soloNoConciliados, enCartera, soloControlados, soloNoAnulados, cajaOpId).Where(Function(pt) Not lstBlkCupones.Exists(Function(x) x.id = pt.id)).ToList


        Dim ds1 As New List(Of pago)
        Dim ds2 As New List(Of factura)
        Dim ds3 As New List(Of tarjeta_cupon_gastos)
        Dim ds4 As New List(Of lote)
        ds1 = pago.FillListByIds((From c In lstCuponesDisponibles Select c.pago_id).Distinct.ToList, getConn)
        ds2 = factura.FillListByIds((From p In ds1 Select p.factura_id).Distinct.ToList, getConn)
        ds3 = tarjeta_cupon_gastos.FillListByPagoTarjetaIds((From pt In lstCuponesDisponibles Select pt.id).Distinct.ToList, getConn)
        ds4 = lote.FillListIds((From c In lstCuponesDisponibles Select c.lote_id).Distinct.ToList, getConn)
        For Each p In ds1
            p.Factura = ds2.Find(Function(x) x.id = p.factura_id)
        Next
        For Each pt In lstCuponesDisponibles
            pt.Pago = ds1.Find(Function(x) x.id = pt.pago_id)
            pt.lst_TarjetaCuponGastos = ds3.FindAll(Function(x) x.pago_tarjeta_id = pt.id)
            pt.Lote_ = ds4.Find(Function(x) x.id = pt.lote_id)

        Next

    End Sub

    ''' <summary>
    ''' Returns the table for a grid. The table is reused by grid name and gets its fixed columns on
    ''' first use. Its rows are cleared and all fee columns hidden, then one row is added per coupon
    ''' in date order, showing only the fee columns that these coupons use. A blank last row is
    ''' added and filled with totals.
    ''' </summary>
    Function CuponesSource(ByVal lstCupones As List(Of pago_tarjeta), ByRef grilla As DataGridView) As DataTable

        Dim gName As String = grilla.Name
        table = listaTablas.Find(Function(x) x.TableName = gName)
        If table Is Nothing Then
            table = New DataTable
            table.TableName = gName
            listaTablas.Add(table)
        End If
        If table.Columns.Count = 0 Then
            CrearColumnasFijas()
            ' Mono maps a grid's columns to the data only when the grid's DataSource is set, not when
            ' its BindingSource changes list, so the grid is bound again to the new table.
            If TypeOf grilla.DataSource Is BindingSource Then
                Dim bs As BindingSource = grilla.DataSource
                bs.DataSource = table
                grilla.DataSource = Nothing
                grilla.DataSource = bs
            End If
        End If

        table.Rows.Clear()
        QuitarColumnasGastos(grilla)
        Dim row As DataRow

        For Each p As pago_tarjeta In lstCupones.OrderBy(Function(x) x.fecha).ToList
            row = table.NewRow
            row("id") = p.id
            row("fecha") = p.fecha
            row("cuotas") = p.cuotas
            row("lote") = p.lote
            row("cupon") = p.cupon
            row("v_cuponLote") = p.v_cuponLote
            row("importe") = p.importe
            row("v_porcentajes") = p.v_porcentajes
            row("v_importe_descontado") = p.v_importe_descontado
            row("conciliado") = p.conciliado
            row("v_TarjetaNombre") = p.v_TarjetaNombre
            row("v_plan") = p.v_plan
            row("v_comprobante") = p.v_comprobante
            row("v_controlado") = p.v_controlado
            row("conciliado") = p.conciliado


            ColumnasGastos(grilla, row, p)


            table.Rows.Add(row)

        Next
        ' The totals row is added only when there are coupons. ActualizarTotalesGrilla always
        ' treats the table's last row as the totals row.
        If lstCupones.Count > 0 Then
            row = table.NewRow
            table.Rows.Add(row)
            ActualizarTotalesGrilla(lstCupones, grilla)
        End If

        Return table
    End Function

    ''' <summary>
    ''' Adds an empty row to the current table and styles the grid's last row bold, white on maroon,
    ''' the same styling ActualizarTotalesGrilla applies.
    ''' </summary>
    Private Sub AgregarFilaTotales(ByRef grilla As DataGridView)
        Dim row = table.NewRow()

        table.Rows.Add(row)
        If grilla.RowCount > 0 Then
            Dim dataGridCellStyle As DataGridViewCellStyle = grilla.Rows(grilla.RowCount - 1).DefaultCellStyle
            dataGridCellStyle.Font = New Font("Verdana", 8, FontStyle.Bold)
            dataGridCellStyle.BackColor = Color.Maroon
            dataGridCellStyle.ForeColor = Color.White
        End If
    End Sub


    ''' <summary>
    ''' Column names match the coupon's property names. v_importe_neto is filled later by
    ''' ColumnasGastos, and the per-fee columns are added on demand.
    ''' </summary>
    Private Sub CrearColumnasFijas()
        table.Columns.Add("id", GetType(Integer))
        table.Columns.Add("fecha", GetType(Date))
        table.Columns.Add("cuotas", GetType(Integer))
        table.Columns.Add("lote", GetType(Integer))
        table.Columns.Add("cupon", GetType(Integer))
        table.Columns.Add("v_cuponLote", GetType(String))
        table.Columns.Add("importe", GetType(Decimal))
        table.Columns.Add("v_porcentajes", GetType(String))
        table.Columns.Add("v_importe_descontado", GetType(Decimal))
        table.Columns.Add("conciliado", GetType(Boolean))
        table.Columns.Add("v_TarjetaNombre", GetType(String))
        table.Columns.Add("v_plan", GetType(String))
        table.Columns.Add("v_comprobante", GetType(String))
        table.Columns.Add("v_importe_neto", GetType(Decimal))
        table.Columns.Add("v_controlado", GetType(Boolean))
    End Sub

    ''' <summary>
    ''' Fee columns are hidden, not removed, so a column created for an earlier list is reused and
    ''' shown again when a coupon needs it.
    ''' </summary>
    Sub QuitarColumnasGastos(ByRef grilla As DataGridView)
        For Each col As DataGridViewColumn In grilla.Columns
            If col.Name.Contains("colImporte_") Then
                col.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds one coupon's fees to its row, summed per perception. The column key is the perception
    ''' id followed by its lower-case description without spaces: perception 7 "Arancel Banco" gives
    ''' v_importe_7arancelbanco and v_formula_7arancelbanco in the table, plus grid column
    ''' "colImporte_7arancelbanco" followed by the grid name. A new grid column borrows the cell
    ''' template of column 2 and is inserted just before the grid's "colNeto" column, which must
    ''' therefore exist. The formula shown is the one on the first fee of each group.
    ''' </summary>
    Sub ColumnasGastos(ByRef grilla As DataGridView, ByRef r As DataRow, ByVal cupon As pago_tarjeta)
        For Each p In (From tcg In cupon.lst_TarjetaCuponGastos
                       Group By tarjeta_percepcion_id = tcg.tarjeta_percepcion_id Into Group
                       Select Group.First.tarjeta_percepcion_id, importe = Group.Sum(Function(x) x.importe), Group.First.Tarjeta_Percepcion, Group.First.formula).ToList()
            Dim idConcepto As String = p.tarjeta_percepcion_id.ToString & p.Tarjeta_Percepcion.descripcion.ToLower.Replace(" ", "")
            If Not table.Columns.Contains("v_importe_" & idConcepto) Then

                table.Columns.Add("v_importe_" & idConcepto, GetType(Decimal))
                table.Columns.Add("v_formula_" & idConcepto, GetType(String))

                Dim Col As New DataGridViewColumn
                Col.DataPropertyName = "v_importe_" & idConcepto
                Col.Name = "colImporte_" & idConcepto & grilla.Name
                Col.HeaderText = p.Tarjeta_Percepcion.descripcion.ToUpper
                Col.CellTemplate = grilla.Columns(2).CellTemplate
                Col.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                Col.DefaultCellStyle = grilla.DefaultCellStyle
                Dim index As Integer = grilla.Columns("colNeto" & grilla.Name).Index
                grilla.Columns.Insert(index, Col)

            End If
            grilla.Columns("colImporte_" & idConcepto & grilla.Name).Visible = True
            r("v_importe_" & idConcepto) = p.importe
            r("v_formula_" & idConcepto) = p.formula
        Next
        r("v_importe_neto") = cupon.v_importe_neto
    End Sub

    ''' <summary>
    ''' Fills the table's last row with totals over lstCupones and styles the grid's last row. Names
    ''' are tested in order: descontado and neto first, because they also contain "v_importe_"; then
    ''' the per-fee columns; then any other column containing "importe". Columns without "importe"
    ''' stay blank.
    ''' </summary>
    Sub ActualizarTotalesGrilla(ByVal lstCupones As List(Of pago_tarjeta), ByRef grilla As DataGridView)
        If Not table Is Nothing AndAlso table.Rows.Count > 0 Then
            Dim rowTotales As DataRow = table.Rows(table.Rows.Count - 1)
            If Not rowTotales Is Nothing Then
                With rowTotales
                    For Each col As DataColumn In table.Columns
                        If col.ColumnName.ToLower.Contains("v_importe_descontado") Then
                            rowTotales(col.ColumnName) = lstCupones.Sum(Function(x) x.v_importe_descontado)
                        ElseIf col.ColumnName.ToLower.Contains("v_importe_neto") Then
                            rowTotales(col.ColumnName) = lstCupones.Sum(Function(x) x.v_importe_neto)

                        ElseIf col.ColumnName.ToLower.Contains("v_importe_") Then
                            ' A per-fee total is rebuilt from the column name. For
                            ' v_importe_7arancelbanco it adds up the importe of every fee whose
                            ' id-and-description key gives that name, across all coupons.
                            rowTotales(col.ColumnName) = lstCupones.Sum(Function(x) (x.lst_TarjetaCuponGastos.Where(Function(g) col.ColumnName = "v_importe_" & g.tarjeta_percepcion_id.ToString & g.Tarjeta_Percepcion.descripcion.ToLower.Replace(" ", "")).Select(Function(g) g.importe).Sum))
                        ElseIf col.ColumnName.ToLower.Contains("importe") Then
                            rowTotales(col.ColumnName) = lstCupones.Sum(Function(x) x.importe)
                        End If
                    Next
                End With
                If grilla.RowCount > 0 Then
                    Dim dataGridCellStyle As DataGridViewCellStyle = grilla.Rows(grilla.RowCount - 1).DefaultCellStyle
                    dataGridCellStyle.Font = New Font("Verdana", 8, FontStyle.Bold)
                    dataGridCellStyle.BackColor = Color.Maroon
                    dataGridCellStyle.ForeColor = Color.White
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets each fee cell's tooltip to the matching formula text from the table row with the same
    ''' index, so grid and table rows must be in the same order. Substring(10) strips the
    ''' 10-character "v_importe_" prefix. Columns that have no v_formula_ counterpart, such as
    ''' v_importe_descontado and v_importe_neto, throw inside the Try and get no tooltip.
    ''' </summary>
    Sub PintarGrilla(ByVal grilla As DataGridView)
        For Each row As DataGridViewRow In grilla.Rows
            For Each c As DataGridViewCell In row.Cells
                Dim colName As String = grilla.Columns(c.ColumnIndex).DataPropertyName
                If colName.Contains("v_importe_") Then
                    Try
                        Dim concepto As String = colName.Substring(10)
                        Dim drow = table.Rows(row.Index)
                        If Not drow Is Nothing Then
                            c.ToolTipText = drow("v_formula_" & concepto).ToString
                        End If
                    Catch ex As Exception

                    End Try

                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Passes the coupon of the current settlement line to clsFx.AsentarPromocion.
    ''' </summary>
    Sub ActualizarPromocion()

        clsFx.AsentarPromocion(TarjetaLiquidacionLinea.Pago_tarjeta)

    End Sub

    ''' <summary>
    ''' Loads settlements matching the filter, then loads their processes, fees, extra fees, lines,
    ''' the lines' coupons, those coupons' payments and coupon fees in batch queries by distinct id,
    ''' and links them in memory.
    ''' </summary>
    Sub CargarLiquidaciones(ByVal desde As Date, ByVal hasta As Date, ByVal tarjeta As tarjeta, ByVal nro_liquidacion As String)
        lstTarjetaLiquidacion = tarjeta_liquidacion.FillListByFilter(getConn, desde, hasta, tarjeta.id, nro_liquidacion)
        Dim lstll As New List(Of tarjeta_liquidacion_linea)
        Dim lstPT As New List(Of pago_tarjeta)
        Dim lstP As New List(Of pago)
        Dim lstG As New List(Of tarjeta_cupon_gastos)
        Dim lstTLG As New List(Of tarjeta_liquidacion_gastos)
        Dim lstTLGE As New List(Of tarjeta_liquidacion_gastos_extra)

        Dim lstProcesos As New List(Of proceso)
        lstProcesos = proceso.FillListByProcesoIds(lstTarjetaLiquidacion.Select(Function(tl) tl.proceso_id).Distinct.ToList, getConn)
        lstTLG = tarjeta_liquidacion_gastos.FillListByTarjetaLiquidacionIds(_lstTarjetaLiquidacion.Select(Function(tl) tl.id).Distinct.ToList, getConn)
        lstTLGE = tarjeta_liquidacion_gastos_extra.FillListByTarjetaLiquidacionIds(_lstTarjetaLiquidacion.Select(Function(tl) tl.id).Distinct.ToList, getConn)
        lstll = tarjeta_liquidacion_linea.FillListByTarjetaLiquidacionIds(_lstTarjetaLiquidacion.Select(Function(tl) tl.id).Distinct.ToList, getConn)
        If Not lstll Is Nothing Then
            lstPT = pago_tarjeta.FillListByIds(lstll.Select(Function(tll) tll.pago_tarjeta_id).Distinct.ToList, getConn)
        End If
        lstP = pago.FillListByIds(lstPT.Select(Function(pt) pt.pago_id).Distinct.ToList, getConn)
        lstG = tarjeta_cupon_gastos.FillListByPagoTarjetaIds(lstPT.Select(Function(pt) pt.id).Distinct.ToList, getConn)
        For Each pt In lstPT
            pt.Pago = lstP.Find(Function(p) p.id = pt.pago_id)
            pt.lst_TarjetaCuponGastos = lstG.FindAll(Function(g) g.pago_tarjeta_id = pt.id)
        Next
        If Not lstll Is Nothing Then
            For Each tll In lstll
                tll.Pago_tarjeta = lstPT.Find(Function(pt) pt.id = tll.pago_tarjeta_id)
            Next
        End If

        For Each tl In _lstTarjetaLiquidacion
            tl.Proceso = lstProcesos.Find(Function(p) p.id = tl.proceso_id)
            tl.lst_TarjetaLiquidacionLinea = lstll.FindAll(Function(ll) ll.tarjeta_liquidacion_id = tl.id)
            tl.lst_TarjetaLiquidacionGastos = lstTLG.FindAll(Function(g) g.tarjeta_liquidacion_id = tl.id)
            tl.lst_TarjetaLiquidacionGastosExtra = lstTLGE.FindAll(Function(g) g.tarjeta_liquidacion_id = tl.id)
        Next
    End Sub

    ''' <summary>
    ''' Card list for a filter, with an unsaved "(Todas)" card first and then every cached card.
    ''' </summary>
    Function getTarjetas() As List(Of tarjeta)
        Dim lst As New List(Of tarjeta)
        Dim t As New tarjeta
        t.nombre = "(Todas)"
        lst.Add(t)
        lst.AddRange(ClsEnumerados.Instancia.lst_tarjeta)
        Return lst
    End Function

    ''' <summary>
    ''' Saves the current cheque and an INGRESO movement for it inside its own transaction. The
    ''' movement is linked to the settlement's journal line on the "CHEQUE TERCERO" payment account.
    ''' When no such line exists, the method throws, rolls back and returns False. Returns True only
    ''' after the commit.
    ''' </summary>
    Function PersistirCheque() As Boolean
        IniciarTrn()
        Try
            Cheque.InsertUpdate(getConn, gettrn)
            Dim lstD As List(Of libro_diario) = libro_diario.FillListByProceso(TarjetaLiquidacion.proceso_id, getConn)
            Dim cuentaCheque As Integer = ClsEnumerados.Instancia.Formas_Pago.Find(Function(y) y.tipo = "CHEQUE TERCERO").cuenta_id
            Dim d As libro_diario = lstD.Find(Function(x) x.cuenta_id = cuentaCheque)
            If Not d Is Nothing Then
                With TarjetaLiquidacion.ChequeMovimiento()
                    .cheque_id = Cheque.id
                    ' The movement keeps the saved cheque, so the list repaints the row with it.
                    .Cheque = Cheque
                    .sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
                    .movimiento_estado_id = movimiento_estado.getIdEstado("INGRESO", "INGRESO")
                    .tarjeta_liquidacion_id = TarjetaLiquidacion.id
                    .fechahora = ClsMain.FechaHora
                    .libro_diario_id = d.id
                    .Insert(getConn, gettrn)
                End With
            Else
                Throw New Exception("No se encontró el asiento contable del cheque.")
            End If
            gettrn.Commit()
            Return True
        Catch ex As Exception
            gettrn.Rollback()
            MessageBox.Show("Ha ocurrido un error al intentar guardar el cheque." & vbNewLine & vbNewLine & ex.Message)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Builds a balancing entry for the settlement card. It gathers the processes of the card's
    ''' settlements between desde and hasta, plus the processes that adjust them, and nets all their
    ''' journal lines per account and currency. The user edits the result in FrmAjusteAsiento. After
    ''' OK and confirmation, a settlement numbered "AJUSTE" dated hasta is saved with the form's
    ''' process and its lines in one transaction.
    ''' </summary>
    Function Ajuste(ByVal desde As Date, ByVal hasta As Date) As Boolean


        Tarjeta = TarjetaLiquidacion.Tarjeta
        TarjetaComercio = TarjetaLiquidacion.TarjetaComercio

        Dim lstIds As List(Of Integer) = tarjeta_liquidacion.FillListByFilter(getConn, desde, hasta, TarjetaLiquidacion.tarjeta_id, "").Select(Function(x) x.proceso_id).ToList
        Dim lstProcesos = proceso.FillListByProcesosAjustadosIds(lstIds, getConn)
        lstIds.AddRange((From p In lstProcesos Select p.id).ToList)
        Dim lst = libro_diario.FillListByProcesoIds(lstIds, getConn)

        Dim lstAjuste As New List(Of libro_diario)
        Dim ProcAj As New proceso("ASIENTO DE AJUSTE", "AJUSTE", Nothing)
        For Each cta In (From l In lst
                         Group By cuenta_id = l.cuenta_id, moneda_id = l.moneda_id Into Group
                         Select Group.First, v_Importe = Group.ToList.Sum(Function(x) x.debe - x.haber)).ToList

            ' The first line of each group is reused and changed in place as the adjustment line.
            ' A group with debe 500 and haber 800 nets to -300 and becomes haber 300; a net of 0
            ' leaves both at 0.
            Dim li As libro_diario = cta.First
            li.debe = 0
            li.haber = 0
            li.Proceso = ProcAj
            If cta.v_Importe > 0 Then
                li.debe = cta.v_Importe
            Else
                li.haber = cta.v_Importe * -1
            End If


            lstAjuste.Add(li)
        Next

        Dim fa As New FrmAjusteAsiento(ClsVariablesSesion.Instancia, lstAjuste)

        If fa.ShowDialog() = DialogResult.OK Then
            If MessageBox.Show("¿Confirma el ajuste para " & Tarjeta.nombre & "?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return False
            End If
            ' The form hands back the process to save in its Tag, and that process, not lstAjuste,
            ' is what gets inserted.
            Dim PrAjuste As proceso = fa.Tag
            TarjetaLiquidacion = New tarjeta_liquidacion
            With TarjetaLiquidacion
                .fecha = hasta
                .fechapago = hasta
                .tarjeta_id = Tarjeta.id
                .tipo_pago = "DEPOSITO"
                .nro_liquidacion = "AJUSTE"
                .tarjeta_comercio_id = TarjetaComercio.id
                .nro_establecimiento = TarjetaComercio.nro_comercio
                Dim ok As Boolean = False
                IniciarTrn()
                Try
                    If PrAjuste.Proceso_cat.id = 0 Then
                        PrAjuste.proceso_cat_id = PrAjuste.Proceso_cat.Insert(getConn, gettrn)
                    End If
                    .proceso_id = PrAjuste.Insert(getConn, gettrn)
                    For Each ds In PrAjuste.lst_libro_diario
                        ds.proceso_id = PrAjuste.id
                        ds.sucursal_id = PrAjuste.sucursal_id
                        ds.Insert(getConn, gettrn)
                    Next
                    .Insert(getConn, gettrn)
                    gettrn.Commit()
                    ok = True
                Catch ex As Exception
                    gettrn.Rollback()
                    MessageBox.Show("Ha ocurrido un error al intentar guardar los datos." & vbNewLine & vbNewLine & ex.Message)
                End Try

                If ok Then
                    MessageBox.Show("El ajuste para " & Tarjeta.nombre & " se ha guardado con éxito.")
                    Return True
                End If

            End With
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the backing field directly, not the lstCuponesALiquidar property, so the result is
    ''' Nothing until that property has been read or set.
    ''' </summary>
    Function FillCupones(ByVal tarjetaId As Integer, ByVal EmpresaID As Integer) As List(Of pago_tarjeta)
        Dim tlp As Integer = TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Count
        Return _lstCuponesALiquidar
    End Function


End Class
