' Computes card charges (gastos) from configurable text formulas, both per coupon payment and per
' settlement (liquidación). Each formula is lowercased, its bracketed variables are replaced by
' amounts or by charges already computed earlier in the same pass, the result is checked to be
' purely numeric, and then it is evaluated by ExpressionEngine. Each result must pass the
' account's restrictions before it is stored. Coupon charges go into the payment's
' lst_TarjetaCuponGastos and settlement charges into
' TarjetaLiquidacion.lst_TarjetaLiquidacionGastos. The settlement path needs CargarTarjetasHijas
' to fill the card list first, because both CalcularGastosLiquidacion and GetPercepcionesAAcumular
' read that list.
Imports modEntities
Imports modFunciones
Imports System.Windows.Forms

Public Class ClsCalculos
  Inherits ClsMain
  Private _tarjeta As tarjeta
  ''' <summary>
  ''' Like the other three entity properties, the getter creates an empty instance on first read, so
  ''' callers never receive Nothing unless they assign it explicitly.
  ''' </summary>
  Public Property Tarjeta As tarjeta
    Get
      If _tarjeta Is Nothing Then _tarjeta = New tarjeta
      Return _tarjeta
    End Get
    Set(value As tarjeta)
      _tarjeta = value
    End Set
  End Property
  Private _tarjetaCuenta As tarjeta_cuenta
  Public Property TarjetaCuenta As tarjeta_cuenta
    Get
      If _tarjetaCuenta Is Nothing Then _tarjetaCuenta = New tarjeta_cuenta
      Return _tarjetaCuenta
    End Get
    Set(value As tarjeta_cuenta)
      _tarjetaCuenta = value
    End Set
  End Property
  Private _tarjetaCobro As tarjeta_cobro
  Public Property TarjetaCobro As tarjeta_cobro
    Get
      If _tarjetaCobro Is Nothing Then _tarjetaCobro = New tarjeta_cobro
      Return _tarjetaCobro
    End Get
    Set(value As tarjeta_cobro)
      _tarjetaCobro = value
    End Set
  End Property
  Private _tarjetaLiquidacion As tarjeta_liquidacion
  Public Property TarjetaLiquidacion As tarjeta_liquidacion
    Get
      If _tarjetaLiquidacion Is Nothing Then _tarjetaLiquidacion = New tarjeta_liquidacion
      Return _tarjetaLiquidacion
    End Get
    Set(value As tarjeta_liquidacion)
      _tarjetaLiquidacion = value
    End Set
  End Property
  ''' <summary>
  ''' One evaluator is shared by both CalcularFormula overloads of this instance.
  ''' </summary>
  Protected ExpEngine As New ExpressionEngine
  Public Sub New(Optional clsVarSes As ClsVariablesSesion = Nothing)
    ' When no session object is passed, the existing shared ClsVariablesSesion.Instancia is left
    ' as it is.
    If clsVarSes IsNot Nothing Then
      ClsVariablesSesion.Instancia = clsVarSes
    End If
  End Sub
#Region "Cupon"
  ''' <summary>
  ''' Returns the concatenated error messages rather than throwing, so a caller must treat a
  ''' non-empty result as failure; the charges that did compute are still added to Pa.
  ''' </summary>
  Public Function CalcularGastosCupon(Pa As pago_tarjeta) As String
    Dim ErrorDeCalculo As String = ""
    ' Runs first so the promotion-discount charge is already in lst_TarjetaCuponGastos when the
    ' later formulas look up previously computed charges.
    AsentarPromocion(Pa)
    ' Only accounts valid for the posnet's locality on the payment date are used, in ascending
    ' orden, so a formula can reference only charges whose orden comes before its own.
    For Each TarCu As tarjeta_cuenta In Pa.Tarjeta_Cobro.lst_TarjetaCuenta.Where(Function(t) t.get_v_valido(Pa.Lote_.Posnet.localidad_id, Pa.fecha)).OrderBy(Function(t) t.orden).ToList
      Dim TarjetaCupon As New tarjeta_cupon_gastos
      Dim bAdd As Boolean = True
      TarjetaCupon.Pago_Tarjeta = Pa
      TarjetaCupon.pago_tarjeta_id = Pa.id
      TarjetaCupon.tarjeta_percepcion_id = TarCu.tarjeta_percepcion_id
      TarjetaCupon.formula = TarCu.formula
      ' A percepción excluded by the payment's promotion is skipped entirely; its zeroed entry is
      ' never added.
      If Pa.v_Promocion.lst_TarjetaPromocionPercepcion.Find(Function(x) x.tarjeta_percepcion_id = TarCu.tarjeta_percepcion_id) IsNot Nothing Then
        TarjetaCupon.importe = 0
        bAdd = False
      Else
        Try
          TarjetaCupon.importe = CalcularFormula(TarCu, Pa)
          bAdd = SuperaRestricciones(TarCu, TarjetaCupon.importe)
        Catch ex As Exception
          ' The messages are appended with no separator, so several failures run together in the
          ' returned text.
          ErrorDeCalculo &= Pa.v_TarjetaNombre & " " & Pa.cupon & ex.Message
          bAdd = False
        End Try
      End If
      If bAdd Then
        Pa.lst_TarjetaCuponGastos.Add(TarjetaCupon)
      End If
    Next
    Return ErrorDeCalculo
  End Function

  Public Function CalcularFormula(TarjCuenta As tarjeta_cuenta, PagoTarjeta As pago_tarjeta) As Decimal
    Dim fx As String = TarjCuenta.formula
    ' For a Decimal return type, Return Nothing yields 0, so an account with an empty formula
    ' produces a zero charge.
    If fx = "" Then Return Nothing
    Try
      fx = ReemplazarVariableXValores(fx, TarjCuenta, PagoTarjeta)
      Dim res = ExpEngine.EvaluateNumericExpression(fx)
      Return res
    Catch ex As Exception
      Throw New Exception("Percepción: " & TarjCuenta.Tarjeta_Percepcion.descripcion & ". " & "Fórmula: " & TarjCuenta.v_formula & vbNewLine & vbNewLine & ex.Message)
    End Try
  End Function
  Private Function ReemplazarVariableXValores(fx As String, tarjcuenta As tarjeta_cuenta, PagoTarjeta As pago_tarjeta) As String
    ' Σ stands in for the @ total marker, so "[@x]" becomes "[Σx]"; ToLower runs first, which
    ' keeps the Σ uppercase to match the literals compared later.
    fx = fx.ToLower.Replace("@", "Σ")
    'ReemplazarValores
    '<----------------------------------IMPORTE
    fx = fx.Replace("[importe_cupon]", PagoTarjeta.importe)
    fx = fx.Replace("[importe_cupon_desc]", PagoTarjeta.v_importe_descontado)
    'Formulas
    Dim aX = System.Text.RegularExpressions.Regex.Replace(fx, "[\(\)]", "")
    ' Tokens are split on whitespace and the operators + - * / ^ after parentheses are removed.
    ' For "([a]+2)*[b]" the tokens are "[a]", "2" and "[b]".
    Dim aVarsNoNum As String() = System.Text.RegularExpressions.Regex.Split(aX, "[\s+\-\+\*\/\^]")
    For av = 0 To aVarsNoNum.Length - 1
      Dim vr = aVarsNoNum(av)
      If Not IsNumeric(vr) Then
        ' A token is matched against the percepción names of charges already stored for this
        ' payment, which is why the ordering in CalcularGastosCupon matters.
        Dim tcg = PagoTarjeta.lst_TarjetaCuponGastos.Find(Function(x) x.Tarjeta_Percepcion.fx_name = vr)
        If tcg IsNot Nothing Then
          fx = fx.Replace(tcg.Tarjeta_Percepcion.fx_name, tcg.importe)
        Else
          If vr.Trim.Length > 0 AndAlso vr.StartsWith("[Σ") Then
            Throw New Exception("La variable " & vr & "sólo se puede utilizar en el cálculo de un Total.")
          Else
            If vr.Trim.Length > 0 Then
              ' Unknown non-empty tokens become 0, so a reference to a charge that was filtered
              ' out by its restrictions evaluates as zero rather than failing.
              fx = fx.Replace(vr, 0)
            End If
          End If
        End If
      End If
    Next
    fx = fx.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
    ' This is a final check that, after substitution, every token with its parentheses removed is
    ' a number or empty; anything else raises an error that includes the offending token.
    Dim aVars As String() = System.Text.RegularExpressions.Regex.Split(fx, "[\s+\+\-\*\/\^]")
    For Each va In aVars
      Dim vaSinParentesis = System.Text.RegularExpressions.Regex.Replace(va, "[\(\)]", "")
      If Not IsNumeric(vaSinParentesis) AndAlso Not vaSinParentesis = "" Then
        Throw New Exception("Existe un error en la fórmula " & vbNewLine & va)
      End If
    Next
    Return fx
  End Function
  ''' <summary>
  ''' Every restriction must hold for the result to be True, and each one is compared against the
  ''' absolute amount. With an amount of -30 and a restriction MAYOR 50, 30 &gt; 50 fails and the
  ''' charge is rejected. An empty restriction list, or an unrecognised condition, leaves the result
  ''' True.
  ''' </summary>
  Private Function SuperaRestricciones(tc As tarjeta_cuenta, importe As Decimal) As Boolean
    Dim Res As Boolean = True
    For Each tRes As tarjeta_restriccion In tc.lst_TarjetaRestriccion
      Select Case tRes.condicion
        Case "MAYOR"
          If Not Math.Abs(importe) > tRes.valor Then
            Res = False
          End If
        Case "MAYOR O IGUAL"
          If Not Math.Abs(importe) >= tRes.valor Then
            Res = False
          End If
        Case "MENOR"
          If Not Math.Abs(importe) < tRes.valor Then
            Res = False
          End If
        Case "MENOR O IGUAL"
          If Not Math.Abs(importe) <= tRes.valor Then
            Res = False
          End If
        Case "IGUAL"
          If Not Math.Abs(importe) = tRes.valor Then
            Res = False
          End If
      End Select
    Next
    Return Res
  End Function
  ''' <summary>
  ''' Unlike the bulk methods, this returns 0 when the restrictions fail, and it adds nothing to the
  ''' payment.
  ''' </summary>
  Public Function getImporteFormula(pa As pago_tarjeta, tc As tarjeta_cuenta) As Decimal
    Dim res As Decimal
    Try
      res = CalcularFormula(tc, pa)
      If Not SuperaRestricciones(tc, res) Then res = 0
    Catch ex As Exception
      Throw New Exception(ex.Message)
    End Try
    Return res
  End Function

#End Region
  Public Sub AsentarPromocion(ByVal pa As pago_tarjeta)
    ' An existing promotion-discount charge on the payment is updated in place; a new one is
    ' created only when porcentaje_comercio is non-zero.
    Dim TarjetaCuponGasto = pa.lst_TarjetaCuponGastos.Find(Function(x) x.Tarjeta_Percepcion.fx_name.ToLower = "[descuento_promocion]")
    Dim EsNuevaPercepcion = False
    If TarjetaCuponGasto Is Nothing Then
      If pa.porcentaje_comercio = 0 Then Exit Sub
      TarjetaCuponGasto = New tarjeta_cupon_gastos
      EsNuevaPercepcion = True
      TarjetaCuponGasto.EstadoFila = "N"c
    End If
    ' The percepción is looked up in the shared enumerados list. When it is missing it is built
    ' once and added to that list, so later calls reuse it instead of reading the parameter again.
    Dim TarjetaPerc = ClsEnumerados.Instancia.lst_tarjeta_percepcion.Find(Function(x) x.fx_name.ToLower = "[descuento_promocion]")
    If TarjetaPerc Is Nothing Then
      TarjetaPerc = New tarjeta_percepcion
      TarjetaPerc.descripcion = "DESCUENTO PROMOCION"
      TarjetaPerc.fx_name = "[descuento_promocion]"
      TarjetaPerc.tipo = "ESPECIAL"
      'Buscar Cuenta
      Dim cta As New cuenta
      Try
        ' If the account parameter is missing, a message is shown and the method exits, while any
        ' exception while loading the account exits silently; in both cases no discount charge is
        ' recorded.
        Dim CuentaDescTarjetaId = parametro.GetValor("CUENTA PROMOCION TARJETA", "", "", ClsEnumerados.Acceso.Nivel2, "TARJETAS")
        If CuentaDescTarjetaId Is Nothing OrElse String.IsNullOrWhiteSpace(CuentaDescTarjetaId) Then
          MessageBox.Show("No está configurado el parámetro: '" & "CUENTA PROMOCION TARJETA" & "'.")
          Exit Sub
        End If
        cta.FillBycuenta(CInt(CuentaDescTarjetaId), getConn)
      Catch ex As Exception
        Exit Sub
      End Try
      If cta Is Nothing Then Exit Sub
      TarjetaPerc.Cuenta = cta
      TarjetaPerc.cuenta_id = cta.id
      ClsEnumerados.Instancia.lst_tarjeta_percepcion.Add(TarjetaPerc)
    End If
    ' An existing row that has no state yet is marked as updated ("U"), and new rows keep "N".
    If TarjetaCuponGasto.EstadoFila = "" Then TarjetaCuponGasto.EstadoFila = "U"c
    TarjetaCuponGasto.Tarjeta_Percepcion = TarjetaPerc
    TarjetaCuponGasto.tarjeta_percepcion_id = TarjetaPerc.id
    ' The amount is the difference between the coupon amount and its discounted amount. The
    ' formula stored below records the percentage as "[importe_cupon]*0." followed by the text
    ' FuncUtiles.CerosAIzq returns for porcentaje_comercio.
    TarjetaCuponGasto.importe = pa.importe - pa.v_importe_descontado
    TarjetaCuponGasto.Pago_Tarjeta = pa
    TarjetaCuponGasto.pago_tarjeta_id = pa.id
    TarjetaCuponGasto.formula = "[importe_cupon]" & "*" & "0." & FuncUtiles.CerosAIzq(pa.porcentaje_comercio.ToString.Trim, 2, "0", True)
    ' Only a newly created row is added; an existing one is already in the list and has just been
    ' modified.
    If EsNuevaPercepcion Then
      pa.lst_TarjetaCuponGastos.Add(TarjetaCuponGasto)
    End If
  End Sub
#Region "Liquidacion"
  Private _lstTarjetasLiquidacion As List(Of tarjeta)
  Private Property lstTarjetasLiquidacion As List(Of tarjeta)
    Get
      If _lstTarjetasLiquidacion Is Nothing Then _lstTarjetasLiquidacion = New List(Of tarjeta)
      Return _lstTarjetasLiquidacion
    End Get
    Set(value As List(Of tarjeta))
      _lstTarjetasLiquidacion = value
    End Set
  End Property
  ''' <summary>
  ''' All previous settlement charges are discarded first, so each call rebuilds them from scratch
  ''' for every card that CargarTarjetasHijas loaded.
  ''' </summary>
  Public Sub CalcularGastosLiquidacion(localidadId As Integer)
    TarjetaLiquidacion.lst_TarjetaLiquidacionGastos.Clear()
    For Each tar In lstTarjetasLiquidacion
      Dim lst = tar.lst_TarjetaCuenta.Where(Function(t) t.get_v_valido(localidadId, TarjetaLiquidacion.fecha)).OrderBy(Function(t) t.orden).ToList
      For Each TarCu As tarjeta_cuenta In lst
        Dim nvo As New tarjeta_liquidacion_gastos
        nvo.Tarjeta_liquidacion = TarjetaLiquidacion
        nvo.tarjeta_liquidacion_id = TarjetaLiquidacion.id
        nvo.tarjeta_percepcion_id = TarCu.tarjeta_percepcion_id
        nvo.formula = TarCu.formula
        Try
          'Antes de calcular preguntar si es diferente de cero
          nvo.importe = Math.Round(CalcularFormula(TarCu, TarjetaLiquidacion), 2)
          ' Zero amounts are dropped as well as those that fail the restrictions. Because of that,
          ' a card whose total is 0 (its formula collapses to "0") contributes no charges.
          If SuperaRestricciones(TarCu, nvo.importe) And nvo.importe <> 0 Then
            TarjetaLiquidacion.lst_TarjetaLiquidacionGastos.Add(nvo)
          End If
        Catch ex As Exception
          ' An error is shown for each failing account and the loop carries on with the next one.
          MessageBox.Show("Ha ocurrido un error al calcular los gastos de liquidación. " & vbNewLine & ex.Message)
        End Try
      Next
    Next
  End Sub
  Public Function CalcularFormula(TarjCuenta As tarjeta_cuenta, Liquidacion As tarjeta_liquidacion) As Decimal
    Dim fx As String = TarjCuenta.formula
    If fx = "" Then Return Nothing
    Try
      ' The account's own card determines which totals are used: the whole settlement for a
      ' top-level card, or that card's share otherwise.
      fx = ReemplazarVariableXValores(fx, TarjCuenta.Tarjeta, Liquidacion)
      Dim res = ExpEngine.EvaluateNumericExpression(fx)
      Return res
    Catch ex As Exception
      Throw New Exception("Existe un error en la fórmula de " & TarjCuenta.Tarjeta_Percepcion.descripcion & " de la Tarjeta." & vbNewLine & "Detalle:" & TarjCuenta.v_formula & vbNewLine & vbNewLine & ex.Message)
    End Try
  End Function
  Private Function ReemplazarVariableXValores(fx As String, tarj As tarjeta, Liquidacion As tarjeta_liquidacion) As String
    fx = fx.ToLower.Replace("@", "Σ")
    Dim tImp = 0D
    Dim tImpDesc = 0D
    ' A card with padre_id 0 is treated as the top-level card and uses the settlement-wide totals.
    If tarj.padre_id = 0 Then
      tImp = Liquidacion.v_Total
      tImpDesc = Liquidacion.v_TotalDesc
    Else
      tImp = Liquidacion.get_v_Total(tarj)
      tImpDesc = Liquidacion.get_v_TotalDesc(tarj)
    End If
    '<----------------------------------IMPORTE
    If Not tImp = 0 Then
      ' Only the Σ forms are substituted here; a formula using plain [importe_cupon] falls through
      ' to the unknown-token branch and becomes 0.
      fx = fx.Replace("[Σimporte_cupon]", tImp)
      fx = fx.Replace("[Σimporte_cupon_desc]", tImpDesc)
      'Formulas
      Dim aX = System.Text.RegularExpressions.Regex.Replace(fx, "[\(\)]", "")
      Dim aVarsNoNum As String() = System.Text.RegularExpressions.Regex.Split(aX, "[\s+\-\+\*\/\^]")
      For av = 0 To aVarsNoNum.Length - 1
        Dim vr = aVarsNoNum(av)
        If Not IsNumeric(vr) AndAlso vr <> "" Then
          If vr.StartsWith("[Σ") Then
            ' Σ tokens are replaced by Sumatoria's accumulated value; other tokens resolve to
            ' settlement charges already computed, or to 0 when none exists.
            fx = fx.Replace(vr, Sumatoria(vr, tarj))
          Else
            Dim tlg = Liquidacion.lst_TarjetaLiquidacionGastos.Find(Function(x) x.Tarjeta_percepcion.fx_name = vr)
            If tlg IsNot Nothing Then
              fx = fx.Replace(tlg.Tarjeta_percepcion.fx_name, tlg.importe)
            Else
              fx = fx.Replace(vr, 0)
            End If
          End If
        End If
      Next
      fx = fx.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
      Dim aVars As String() = System.Text.RegularExpressions.Regex.Split(fx, "[\s+\-\+\*\/\^]")
      For Each va In aVars
        Dim vaSinParentesis = System.Text.RegularExpressions.Regex.Replace(va, "[\(\)]", "")
        If Not IsNumeric(vaSinParentesis) AndAlso vaSinParentesis <> "" Then
          Throw New Exception("Existe un error en la formula" & vbNewLine & va)
        End If
      Next
    Else
      ' With a zero total the whole formula becomes the text "0", skipping substitution and
      ' validation.
      fx = 0
    End If
    Return fx
  End Function
  'CALCULO DE LA VARIABLE TOTAL, #OBSOLETO
  'NO USAR NI BORRAR HASTA HABER PROBADO EXHAUSTIVAMENTE LO QUE USAN LA FUNCION
  Private Function Sumatoria(fxName As String, tarj As tarjeta) As Decimal
    Dim Res = 0D
    If tarj.padre_id > 0 Then
      For Each tll In TarjetaLiquidacion.lst_TarjetaLiquidacionLinea.Where(Function(x) x.Pago_tarjeta.Tarjeta_Cobro.tarjeta_id = tarj.id).ToList
        For Each tcg In tll.Pago_tarjeta.lst_TarjetaCuponGastos.Where(Function(x) x.Tarjeta_Percepcion.fx_name.Replace("[", "[Σ") = fxName).ToList
          Res += tcg.importe
        Next
      Next
    Else
      Dim bImportesLiq = False
      For Each tlg In TarjetaLiquidacion.lst_TarjetaLiquidacionGastos.Where(Function(x) x.Tarjeta_percepcion.fx_name.Replace("[", "[Σ") = fxName).ToList
        'TOTAL[29-01-2016]
        'VERIFICADO PARA PLAN SOCIO
        Res += tlg.importe
        bImportesLiq = True
      Next
      If Not bImportesLiq Then
        For Each tll In TarjetaLiquidacion.lst_TarjetaLiquidacionLinea
          For Each tcg In tll.Pago_tarjeta.lst_TarjetaCuponGastos.Where(Function(x) x.Tarjeta_Percepcion.fx_name.Replace("[", "[Σ") = fxName).ToList
            Res += tcg.importe
          Next
        Next
      End If
    End If
    Return Res
  End Function
  Public Function VerificarFormula(localidadId As Integer) As Boolean
    ' This uses the raw formula of TarjetaCuenta and reports only the first unresolved variable it
    ' finds.
    Dim l() As String = System.Text.RegularExpressions.Regex.Split(TarjetaCuenta.formula, "[\s+\-\+\*\/\^]")
    For Each s In l
      Dim aVaX = System.Text.RegularExpressions.Regex.Replace(s.Trim, "[\(\)]", "")
      If aVaX <> "[importe_cupon]" And aVaX <> "[importe_cupon_desc]" Then
        If Not IsNumeric(aVaX) Then
          ' A variable is valid only if some account of the same cobro has that name, is valid
          ' today for the locality, and has an orden no later than the account being checked,
          ' which mirrors the evaluation order in CalcularGastosCupon.
          Dim tcuch = TarjetaCobro.lst_TarjetaCuenta.Find(Function(x) x.Tarjeta_Percepcion.fx_name = aVaX And x.get_v_valido(localidadId, FechaHoy) And x.orden <= TarjetaCuenta.orden)
          If tcuch Is Nothing Then
            MessageBox.Show("No se encontró la variable " & aVaX & ", verifique el orden de las fórmulas y las fechas de vigencia.", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
          End If
        End If
      End If
    Next
    Return True
  End Function
  Public Function VerificarFormulaLiquidacion(localidadId As Integer) As Boolean
    ' Σ tokens must name a percepción from other cards, or from their cobros when this card has
    ' child cards. Plain tokens must name a percepción of this card's own accounts.
    Dim l() As String = System.Text.RegularExpressions.Regex.Split(TarjetaCuenta.v_formula, "[\s+\-\+\*\/\^]")
    For Each s In l
      Dim aVaX = System.Text.RegularExpressions.Regex.Replace(s.Trim, "[\(\)]", "")
      If Not IsNumeric(aVaX) Then
        If aVaX.StartsWith("[Σ") Then
          If aVaX <> "[Σimporte_cupon]" And aVaX <> "[Σimporte_cupon_desc]" Then
            'VERIFICAR EXISTENCIAS COMO PERCEPCIONES.
            Dim lstAAcum = GetPercepcionesAAcumular("T")
            If Tarjeta.lst_Tarjeta.Count > 0 Then lstAAcum.AddRange(GetPercepcionesAAcumular("P"))
            Dim tcuch = lstAAcum.Find(Function(x) x.fx_name.Replace("[", "[Σ") = aVaX)
            If tcuch Is Nothing Then
              MessageBox.Show("No se encontró la variable " & aVaX & ", verifique el orden de las fórmulas y las fechas de vigencia.", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
              Return False
            End If
          End If
        Else
          Dim tcuch = Tarjeta.lst_TarjetaCuenta.Find(Function(x) x.Tarjeta_Percepcion.fx_name = aVaX)
          If tcuch Is Nothing Then
            MessageBox.Show("No se encontró la variable " & aVaX & ", verifique el orden de las fórmulas y las fechas de vigencia.", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
          End If
        End If
      End If
    Next
    Return True
  End Function
  ''' <summary>
  ''' A card without children draws from all of its own cobro accounts. Otherwise it draws from the
  ''' other cards in lstTarjetasLiquidacion, using their direct accounts for "T" and their cobro
  ''' accounts for any other value. Duplicates are removed using the type's equality.
  ''' </summary>
  Public Function GetPercepcionesAAcumular(Optional CalculoPor As String = "T") As List(Of tarjeta_percepcion)
    Dim lst As New List(Of tarjeta_percepcion)
    '1ero CUANDO ES SOLO UNA TARJETA LOS TOTALES BUSCO TODAS LAS PERCEPCIONES
    If Tarjeta.lst_Tarjeta.Count = 0 Then
      For Each tc In Tarjeta.lst_TarjetaCobro
        lst.AddRange(tc.lst_TarjetaCuenta.Select(Function(c) c.Tarjeta_Percepcion).ToList)
      Next
    Else
      '2DO SI NO ES UNA TARJETA, TENGO DIFERENTES OPCIONES
      If CalculoPor = "T" Then
        'PARA TOTALES DE LA TARJETA RECUPERO TODAS PERCEPCIONES DE TODAS TARJETAS (EXCEPTO PROPIA)
        For Each tar In lstTarjetasLiquidacion.Where(Function(x) x.id <> Tarjeta.id).ToList
          lst.AddRange(tar.lst_TarjetaCuenta.Select(Function(c) c.Tarjeta_Percepcion).ToList)
        Next
      Else
        'PARA TOTALES DE PLAN SOCIO RECUPERO TODAS PERCEPCIONES DE TODAS TARJETAS CUPONES (EXCEPTO PROPIA)
        For Each tar In lstTarjetasLiquidacion.Where(Function(x) x.id <> Tarjeta.id).ToList
          For Each tc In tar.lst_TarjetaCobro
            lst.AddRange(tc.lst_TarjetaCuenta.Select(Function(c) c.Tarjeta_Percepcion).ToList)
          Next
        Next
      End If
    End If
    Return lst.Distinct.ToList
  End Function
#End Region
#Region "Utiles"
  ''' <summary>
  ''' Unlike the bulk path, this overload does not round, keeps zero amounts that pass the
  ''' restrictions, and rethrows errors with only their message.
  ''' </summary>
  Public Sub CalcularUnGasto(tc As tarjeta_cuenta, pa As pago_tarjeta)
    Dim nvo As New tarjeta_cupon_gastos
    nvo.Pago_Tarjeta = pa
    nvo.pago_tarjeta_id = pa.id
    nvo.tarjeta_percepcion_id = tc.tarjeta_percepcion_id
    nvo.formula = tc.formula
    Try
      nvo.importe = CalcularFormula(tc, pa)
      If SuperaRestricciones(tc, nvo.importe) Then
        pa.lst_TarjetaCuponGastos.Add(nvo)
      End If
    Catch ex As Exception
      Throw New Exception(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' This is the settlement version of CalcularUnGasto; it keeps the same differences from
  ''' CalcularGastosLiquidacion, so there is no rounding and no zero filter.
  ''' </summary>
  Public Sub CalcularUnGasto(tc As tarjeta_cuenta, liq As tarjeta_liquidacion)
    Dim nvo As New tarjeta_liquidacion_gastos
    nvo.Tarjeta_liquidacion = liq
    nvo.tarjeta_liquidacion_id = liq.id
    nvo.tarjeta_percepcion_id = tc.tarjeta_percepcion_id
    nvo.formula = tc.formula
    Try
      nvo.importe = CalcularFormula(tc, liq)
      If SuperaRestricciones(tc, nvo.importe) Then
        liq.lst_TarjetaLiquidacionGastos.Add(nvo)
      End If
    Catch ex As Exception
      Throw New Exception(ex.Message)
    End Try
  End Sub
  Public Sub CargarTarjetasHijas()
    ' Assigning Nothing makes the getter create a fresh list, so repeated calls do not accumulate
    ' cards. The list is filled in this order: children, then the card itself, then its parent
    ' when padre_id is greater than 0.
    lstTarjetasLiquidacion = Nothing
    Me.lstTarjetasLiquidacion.AddRange(Tarjeta.lst_Tarjeta)
    Me.lstTarjetasLiquidacion.Add(Tarjeta)
    If Tarjeta.padre_id > 0 Then Me.lstTarjetasLiquidacion.Add(Tarjeta.Padre)
  End Sub
#End Region
End Class
