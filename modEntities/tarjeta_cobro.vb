Imports MySql.Data.MySqlClient

''' <summary>
''' A payment plan of a card: installments (cuota), surcharge (recargo), validity window and
''' locality, with its promotions and formulas.
''' </summary>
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
    ''' <summary>
    ''' This property and the four after it are set by callers before CargarMejorPromocion reads
    ''' them; Date.MinValue means no coupon date, and today is used instead.
    ''' </summary>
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
            ' Keyed on tarjeta_cobro_id; PromocionesValidas, v_PromocionPredeterminada and
            ' CargarMejorPromocion all read this list.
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

    Public Function v_valido(localidadId As Integer, Optional fecha As Date = Nothing) As Boolean
        ' Applies the same rules as tarjeta_cuenta.Vigente to the plan's own locality and its
        ' desde/hasta window.
        Return tarjeta_cuenta.Vigente(localidad_id, desde, hasta, localidadId, fecha)
    End Function

    Public Function get_v_valido(localidadId As Integer, Optional fecha As Date = Nothing) As Boolean
        ' Same result as v_valido under another name.
        Return v_valido(localidadId, fecha)
    End Function

    ''' <summary>Total to pay for importe in this plan: with its surcharge (recargo %) when conInteres.</summary>
    Public Function vImporteTotal(importe As Decimal, conInteres As Boolean) As Decimal
        ' Example: importe 1000 with recargo 15 gives 1000 × 1.15 = 1150. Without interest the
        ' amount comes back unchanged.
        Return If(conInteres, importe * (1 + recargo / 100), importe)
    End Function

    Public Function vImporteCuota(importe As Decimal, conInteres As Boolean) As Decimal
        ' The total is split over the installments: 1150 in 3 gives 383.33…. Math.Max makes a
        ' cuota of 0 or less act as 1, so the division never divides by zero.
        Return vImporteTotal(importe, conInteres) / Math.Max(cuota, 1)
    End Function

    ''' <summary>The promotion marked predeterminada for this plan; an empty one (id 0) when there is none.</summary>
    Public Function v_PromocionPredeterminada() As tarjeta_promocion
        ' Find returns the first plan row marked predeterminada, so when several are marked the
        ' earliest in the list wins.
        Dim tpp = lst_tarjeta_promocion_plan.Find(Function(p) p.predeterminada)
        Return If(tpp Is Nothing, New tarjeta_promocion, tpp.Tarjeta_promocion)
    End Function

    Private _v_mejor_promocion As tarjeta_promocion
    ''' <summary>What CargarMejorPromocion chose; an empty promotion (id 0) when none applies.</summary>
    Public ReadOnly Property v_mejor_promocion As tarjeta_promocion
        Get
            ' CargarMejorPromocion leaves the field Nothing when no promotion matches; this turns
            ' that into an empty promotion, so readers can check id = 0 instead of testing for
            ' Nothing.
            If _v_mejor_promocion Is Nothing Then _v_mejor_promocion = New tarjeta_promocion
            Return _v_mejor_promocion
        End Get
    End Property

    ''' <summary>
    ''' This plan's promotions in force on fecha whose banks include bancoId and whose merchants include
    ''' comercioId; a promotion with no bank or no merchant linked applies to any.
    ''' </summary>
    Public Function PromocionesValidas(fecha As Date, bancoId As Integer, comercioId As Integer) As List(Of tarjeta_promocion_plan)
        ' Rows whose promotion has id 0 are dropped. The bank test compares against tarjeta_banco
        ' ids, so with bancoId 0 only promotions with no bank links pass, unless a link holds 0.
        ' The merchant test works the same way on tarjeta_comercio ids.
        Return lst_tarjeta_promocion_plan.Where(Function(pp) pp.Tarjeta_promocion.id <> 0 AndAlso pp.Tarjeta_promocion.vVigente(fecha) AndAlso
                                                    (pp.Tarjeta_promocion.lst_TarjetaBancoPromocion.Count = 0 OrElse pp.Tarjeta_promocion.lst_TarjetaBancoPromocion.Exists(Function(b) b.tarjeta_banco_id = bancoId)) AndAlso
                                                    (pp.Tarjeta_promocion.lst_TarjetaPromocionComercio.Count = 0 OrElse pp.Tarjeta_promocion.lst_TarjetaPromocionComercio.Exists(Function(c) c.tarjeta_comercio_id = comercioId))).ToList()
    End Function

    ''' <summary>
    ''' Chooses, among PromocionesValidas on v_fecha_cupon (today when unset) for v_tarjeta_banco and
    ''' v_tarjeta_comercio, the one with the highest total percentage; on a tie the plan's predeterminada.
    ''' </summary>
    Public Sub CargarMejorPromocion()
        ' An unset coupon date (Date.MinValue) means today through ClsMain.FechaHoy; a missing
        ' bank link or merchant becomes id 0.
        Dim fecha As Date = If(v_fecha_cupon = Date.MinValue, ClsMain.FechaHoy, v_fecha_cupon)
        Dim bancoId As Integer = If(v_tarjeta_banco Is Nothing, 0, v_tarjeta_banco.id)
        Dim comercioId As Integer = If(v_tarjeta_comercio Is Nothing, 0, v_tarjeta_comercio.id)
        ' Booleans sort False before True, so Descending puts predeterminada first among equal
        ' percentages. A 15% promotion beats a default 10% one, but of two 10% promotions the
        ' default wins. With no valid promotion FirstOrDefault gives Nothing, and
        ' v_mejor_promocion then reports an empty one.
        _v_mejor_promocion = (From pp In PromocionesValidas(fecha, bancoId, comercioId)
                              Order By pp.Tarjeta_promocion.v_porcentaje_total Descending, pp.predeterminada Descending
                              Select pp.Tarjeta_promocion).FirstOrDefault()
    End Sub

    ''' <summary>The plan's name followed by its best promotion, as the payment screens list it.</summary>
    Public ReadOnly Property v_plan_promocion As String
        Get
            ' Shows the last result of CargarMejorPromocion. Before any call that result is empty,
            ' so plan "P" shows as "P"; after a call that picks promotion "X" it shows as "P - X".
            Return plan & If(v_mejor_promocion.id = 0, "", " - " & v_mejor_promocion.nombre)
        End Get
    End Property

    Public ReadOnly Property vPlanPromoCombinacion As String
        Get
            ' Appends " (no combinable)" when npCombinable is False, giving for example "P - X (no
            ' combinable)".
            Return v_plan_promocion & If(npCombinable, "", " (no combinable)")
        End Get
    End Property

    Public ReadOnly Property v_localidad As String
        Get
            ' With no locality (id 0) the getter returns an empty string without reading
            ' Localidad.
            Return If(localidad_id = 0, "", Localidad.nombre)
        End Get
    End Property
End Class
