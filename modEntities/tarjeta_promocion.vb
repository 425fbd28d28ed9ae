Imports MySql.Data.MySqlClient

Public Class tarjeta_promocion
    Inherits ClsTabla(Of tarjeta_promocion)

    ''' <summary>Additional values, one "nombre=valor" per line (see setAdicional).</summary>
    Public Property adicionales As String
    Public Property desde As Date
    Public Property detalle As String
    ''' <summary>
    ''' Comma-separated day names that vVigente matches exactly against NombresDias; when empty,
    ''' every day counts.
    ''' </summary>
    Public Property dias As String
    Public Property hasta As Date
    Public Property nombre As String
    Public Property porcentaje_banco As Decimal
    Public Property porcentaje_comercio As Decimal
    Public Property porcentaje_tarjeta As Decimal
    Public Property tope_cliente As Decimal
    Public Property tope_comercio As Decimal

    ''' <summary>The customer's cap, shown in FrmTarjetaPromocion's "Tope" column.</summary>
    Public ReadOnly Property tope As Decimal
        Get
            ' Only tope_cliente is exposed here; tope_comercio plays no part in this value.
            Return tope_cliente
        End Get
    End Property

    ''' <summary>
    ''' Each of these lists is loaded by CargarLista with tarjeta_promocion_id as the key column on
    ''' the child table, and is cached in its backing field.
    ''' </summary>
    Private _lst_TarjetaBancoPromocion As List(Of tarjeta_banco_promocion)
    Public Property lst_TarjetaBancoPromocion As List(Of tarjeta_banco_promocion)
        Get
            Return CargarLista(_lst_TarjetaBancoPromocion, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of tarjeta_banco_promocion))
            _lst_TarjetaBancoPromocion = value
        End Set
    End Property

    Private _lst_TarjetaPromocionComercio As List(Of tarjeta_promocion_comercio)
    Public Property lst_TarjetaPromocionComercio As List(Of tarjeta_promocion_comercio)
        Get
            Return CargarLista(_lst_TarjetaPromocionComercio, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of tarjeta_promocion_comercio))
            _lst_TarjetaPromocionComercio = value
        End Set
    End Property

    Private _lst_TarjetaPromocionPercepcion As List(Of tarjeta_promocion_percepcion)
    Public Property lst_TarjetaPromocionPercepcion As List(Of tarjeta_promocion_percepcion)
        Get
            Return CargarLista(_lst_TarjetaPromocionPercepcion, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of tarjeta_promocion_percepcion))
            _lst_TarjetaPromocionPercepcion = value
        End Set
    End Property

    Private _lst_TarjetaPromocionPlan As List(Of tarjeta_promocion_plan)
    Public Property lst_TarjetaPromocionPlan As List(Of tarjeta_promocion_plan)
        Get
            Return CargarLista(_lst_TarjetaPromocionPlan, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of tarjeta_promocion_plan))
            _lst_TarjetaPromocionPlan = value
        End Set
    End Property

    Private _lstFormaPagoCombinacion As List(Of forma_pago_combinacion)
    Public Property lstFormaPagoCombinacion As List(Of forma_pago_combinacion)
        Get
            Return CargarLista(_lstFormaPagoCombinacion, "tarjeta_promocion_id")
        End Get
        Set(value As List(Of forma_pago_combinacion))
            _lstFormaPagoCombinacion = value
        End Set
    End Property

    ''' <summary>
    ''' Key of the adicionales line that vAdicSinInteres reads.
    ''' </summary>
    Public Shared ReadOnly Property vNombreAdicSinInteres As String
        Get
            Return "SIN_INTERES"
        End Get
    End Property

    ''' <summary>Stores valor under nombre in adicionales; an empty valor removes it.</summary>
    Public Sub setAdicional(nombre As String, valor As Object)
        ' Keeps every non-blank line except those starting with nombre followed by "=", so an
        ' existing value is replaced rather than duplicated. For example, adicionales
        ' "SIN_INTERES=1" + vbLf + "X=2" with setAdicional("SIN_INTERES", "") leaves just "X=2".
        ' Matching is by case-sensitive prefix.
        Dim lineas = If(adicionales, "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) Not l.StartsWith(nombre & "=")).ToList()
        ' The new pair is appended at the end, so line order shifts with each update.
        If valor IsNot Nothing AndAlso CStr(valor) <> "" Then lineas.Add(nombre & "=" & CStr(valor))
        adicionales = String.Join(vbLf, lineas)
    End Sub

    Private Function getAdicional(nombre As String) As String
        Dim linea = If(adicionales, "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault(Function(l) l.StartsWith(nombre & "="))
        ' Returns the text after the first "nombre=" line, e.g. "1" from "SIN_INTERES=1". It
        ' returns "" when no line matches, so a missing key and an empty value read the same.
        Return If(linea Is Nothing, "", linea.Substring(nombre.Length + 1))
    End Function

    ''' <summary>The plan is paid without its surcharge under this promotion.</summary>
    Public ReadOnly Property vAdicSinInteres As Boolean
        Get
            ' True only for the exact text "1"; any other value, or no line at all, reads as
            ' False.
            Return getAdicional(vNombreAdicSinInteres) = "1"
        End Get
    End Property

    Public ReadOnly Property v_porcentaje_total As Decimal
        Get
            ' A plain sum of the three shares, e.g. 10 + 5 + 2.5 = 17.5.
            Return porcentaje_banco + porcentaje_tarjeta + porcentaje_comercio
        End Get
    End Property

    ''' <summary>The perceptions the promotion exempts, or the invitation to choose them when there are none.</summary>
    Public ReadOnly Property v_PercepcionesNoaplican As String
        Get
            ' Rows whose EstadoFila is "D" are left out. Each remaining row loads its
            ' tarjeta_percepcion to read descripcion.
            Dim l = lst_TarjetaPromocionPercepcion.Where(Function(p) p.EstadoFila <> "D").Select(Function(p) p.Tarjeta_percepcion.descripcion).ToList()
            Return If(l.Count = 0, "(Buscar percepciones)", String.Join(", ", l))
        End Get
    End Property

    ''' <summary>
    ''' Ordered so that the numeric value of DayOfWeek indexes it directly: Sunday is 0 and Saturday
    ''' is 6.
    ''' </summary>
    Private Shared ReadOnly NombresDias As String() = {"DOMINGO", "LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO"}

    ''' <summary>In force on fecha: from desde to hasta and, when days are set, on one of them.</summary>
    Public Function vVigente(fecha As Date) As Boolean
        ' Compares dates only, so the whole of the desde and hasta days counts, whatever their
        ' time part.
        If desde.Date > fecha.Date OrElse hasta.Date < fecha.Date Then Return False
        ' Split on commas without trimming. "LUNES,VIERNES" matches a Friday in range, but an
        ' entry with a leading space does not. Names carry no accents, as in MIERCOLES and SABADO.
        Return String.IsNullOrEmpty(dias) OrElse dias.Split(","c).Contains(NombresDias(fecha.DayOfWeek))
    End Function

    ''' <summary>Promotions linked to the card through its plans, banks or merchants.</summary>
    Public Shared Function FillListByTarjeta(conn As MySqlConnection, tarjetaId As Integer) As List(Of tarjeta_promocion)
        ' The same @p0 card id filters three sources: plans via tarjeta_cobro, banks via
        ' tarjeta_banco and merchants via tarjeta_comercio. UNION drops duplicate promotion ids,
        ' and results come with the newest desde first, ties broken by higher id.
        Return FillList("id IN (SELECT pp.tarjeta_promocion_id FROM tarjeta_promocion_plan pp JOIN tarjeta_cobro c ON c.id = pp.tarjeta_cobro_id WHERE c.tarjeta_id = @p0" &
                        " UNION SELECT bp.tarjeta_promocion_id FROM tarjeta_banco_promocion bp JOIN tarjeta_banco b ON b.id = bp.tarjeta_banco_id WHERE b.tarjeta_id = @p0" &
                        " UNION SELECT pc.tarjeta_promocion_id FROM tarjeta_promocion_comercio pc JOIN tarjeta_comercio tc ON tc.id = pc.tarjeta_comercio_id WHERE tc.tarjeta_id = @p0)" &
                        " ORDER BY desde DESC, id DESC", conn, tarjetaId)
    End Function

    Public ReadOnly Property v_bancos As String
        Get
            ' Rows whose EstadoFila is "D" are skipped. Each remaining link loads its
            ' tarjeta_banco and then that bank to read nombre.
            Return String.Join(", ", lst_TarjetaBancoPromocion.Where(Function(b) b.EstadoFila <> "D").Select(Function(b) b.Tarjeta_banco.Banco.nombre))
        End Get
    End Property
End Class
