Imports MySql.Data.MySqlClient

''' <summary>
''' A formula row of a card, possibly narrowed to one plan (tarjeta_cobro_id), a locality and a
''' desde/hasta window, with its percepción and its restrictions.
''' </summary>
Public Class tarjeta_cuenta
    Inherits ClsTabla(Of tarjeta_cuenta)

    Public Property desde As Date
    Public Property formula As String
    Public Property hasta As Date
    Public Property localidad_id As Integer
    Public Property orden As Integer
    Public Property tarjeta_cobro_id As Integer
    Public Property tarjeta_id As Integer
    Public Property tarjeta_percepcion_id As Integer
    Public Property v_descripcion As String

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

    Private _Tarjeta_Percepcion As tarjeta_percepcion
    Public Property Tarjeta_Percepcion As tarjeta_percepcion
        Get
            Return Cargar(_Tarjeta_Percepcion, tarjeta_percepcion_id)
        End Get
        Set(value As tarjeta_percepcion)
            _Tarjeta_Percepcion = value
            If value IsNot Nothing AndAlso value.id <> 0 Then tarjeta_percepcion_id = value.id
        End Set
    End Property

    Private _lst_TarjetaRestriccion As List(Of tarjeta_restriccion)
    Public Property lst_TarjetaRestriccion As List(Of tarjeta_restriccion)
        Get
            Return CargarLista(_lst_TarjetaRestriccion, "tarjeta_cuenta_id")
        End Get
        Set(value As List(Of tarjeta_restriccion))
            _lst_TarjetaRestriccion = value
        End Set
    End Property

    Public Sub FillBytarjeta_cuenta(id As Integer, conn As MySqlConnection)
        ' Passes straight to the inherited FillBy with the same id and connection.
        FillBy(id, conn)
    End Sub

    ''' <summary>The formula as the screens show it: a total variable is written with Σ ("[@x]" is "[Σx]").</summary>
    Public ReadOnly Property v_formula As String
        Get
            ' A NULL formula shows as an empty string, and every "@" is replaced, not only those
            ' inside brackets.
            Return If(formula, "").Replace("@", "Σ")
        End Get
    End Property

    Public ReadOnly Property v_percepcion_descripcion As String
        Get
            Return Tarjeta_Percepcion.descripcion
        End Get
    End Property

    Public ReadOnly Property v_percepcion_fx_name As String
        Get
            Return Tarjeta_Percepcion.fx_name
        End Get
    End Property

    ''' <summary>
    ''' Valid in the locality (localidad_id 0: every locality) on the date (today when none is given),
    ''' from desde to hasta; a hasta of 1900-01-01 means no end date.
    ''' </summary>
    Public Function v_valido(localidadId As Integer, Optional fecha As Date = Nothing) As Boolean
        Return Vigente(localidad_id, desde, hasta, localidadId, fecha)
    End Function

    ''' <summary>
    ''' Valid for the coupon's posnet locality on the coupon's date. The restrictions bound the amount
    ''' the formula gives, so they are applied where the formula is computed (ClsCalculos).
    ''' </summary>
    Public Function v_valido(pt As pago_tarjeta) As Boolean
        ' The coupon's locality comes from its batch's posnet (pt.Lote_.Posnet), and the coupon
        ' date is passed as fecha, so an unset date falls back to today in Vigente.
        Return v_valido(pt.Lote_.Posnet.localidad_id, pt.fecha)
    End Function

    Public Function get_v_valido(localidadId As Integer, Optional fecha As Date = Nothing) As Boolean
        Return v_valido(localidadId, fecha)
    End Function

    Friend Shared Function Vigente(localidadFila As Integer, desdeFila As Date, hastaFila As Date, localidadId As Integer, fecha As Date) As Boolean
        ' An omitted fecha arrives as Date.MinValue and is replaced by ClsMain.FechaHoy.
        If fecha = Date.MinValue Then fecha = ClsMain.FechaHoy
        ' A row with locality 0 passes for any locality. Otherwise it must equal localidadId
        ' exactly, so a caller passing 0 matches only rows with no locality.
        If localidadFila <> 0 AndAlso localidadFila <> localidadId Then Return False
        ' .Date drops the times, so a row starting on the same day as fecha is valid whatever the
        ' hours. With desde on the 10th and fecha on the 5th the row is not valid.
        If desdeFila.Date > fecha.Date Then Return False
        ' A hasta in year 1900 or earlier, including an unset Date.MinValue, means no end.
        ' Otherwise hasta is inclusive, so a hasta on the same day as fecha still counts as valid.
        Return hastaFila.Year <= 1900 OrElse hastaFila.Date >= fecha.Date
    End Function

    Public ReadOnly Property v_localidad As String
        Get
            ' Returns an empty string for locality 0 without reading Localidad.
            Return If(localidad_id = 0, "", Localidad.nombre)
        End Get
    End Property

    ''' <summary>The formula has restrictions.</summary>
    Public ReadOnly Property v_condicionada As Boolean
        Get
            Return lst_TarjetaRestriccion.Count > 0
        End Get
    End Property
End Class
