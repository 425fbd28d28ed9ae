Imports MySql.Data.MySqlClient

Public Class planes_financiacion
    Inherits ClsTabla(Of planes_financiacion)

    Public Property cuenta_interes_id As Integer
    Public Property cuota As Integer
    Public Property dias_vencimiento As Integer
    Public Property empresa_id As Integer
    Public Property forma_pago_id As Integer
    Public Property interes As Decimal
    ''' <summary>Extra settings (see dbCOLUMNS): tipo_vencimiento, vencimiento_fijo.</summary>
    Public Property adicional As String
    Public Property npCombinable As Boolean
    ''' <summary>Amount of each instalment of the payment being entered, with interest (set by ClsPago.PlanesFinanciacion).</summary>
    Public Property v_importe As Decimal

    Public Function getAdicional(nombre As String, Optional tipo As Type = Nothing) As Object
        Dim valor As String = dbCOLUMNS.Adicionales(adicional, nombre).FirstOrDefault()
        If tipo Is Nothing Then Return If(valor, "")
        If String.IsNullOrEmpty(valor) Then Return dbCOLUMNS.getDefaultValue(tipo)
        If tipo Is GetType(Boolean) AndAlso IsNumeric(valor) Then Return CInt(valor) <> 0
        Return Convert.ChangeType(valor, tipo)
    End Function

    Public Sub setAdicional(nombre As String, valor As Object)
        adicional = dbCOLUMNS.setAdicional(adicional, nombre, valor)
    End Sub

    Public ReadOnly Property vTipoVencimiento As String
        Get
            Return getAdicional("tipo_vencimiento")
        End Get
    End Property

    ''' <summary>The first due date cannot be changed on the payment.</summary>
    Public ReadOnly Property vVencimientoFijo As Boolean
        Get
            Return getAdicional("vencimiento_fijo", GetType(Boolean))
        End Get
    End Property

    Public ReadOnly Property vFormaPago As String
        Get
            Return Forma_pago.nombre
        End Get
    End Property

    Public ReadOnly Property vCuotaCombinacion As String
        Get
            Return cuota & If(npCombinable, "", " (no combinable)")
        End Get
    End Property

    ''' <summary>
    ''' First due date of a sale made on fecha (today when not given), by tipo_vencimiento: DIAS (after
    ''' dias_vencimiento days), DIA CIERRE (next closing day), ULTIMO DIA MES, ULTIMO DIA MES POSTERIOR AL
    ''' CIERRE (end of this month, or of the next one after the closing day), DIA CIERRE PROXIMO MES.
    ''' </summary>
    Public Function CalcularVencimiento(fecha As Date) As Date
        If fecha = Date.MinValue Then fecha = ClsMain.FechaHoy
        Dim finDeMes As Func(Of Date, Date) = Function(f) New Date(f.Year, f.Month, 1).AddMonths(1).AddDays(-1)
        Dim diaDelMes As Func(Of Date, Date) = Function(f) New Date(f.Year, f.Month, Math.Min(Math.Max(dias_vencimiento, 1), Date.DaysInMonth(f.Year, f.Month)))
        Select Case vTipoVencimiento
            Case "DIA CIERRE" : Return If(fecha.Day <= dias_vencimiento, diaDelMes(fecha), diaDelMes(fecha.AddMonths(1)))
            Case "ULTIMO DIA MES" : Return finDeMes(fecha)
            Case "ULTIMO DIA MES POSTERIOR AL CIERRE" : Return If(fecha.Day <= dias_vencimiento, finDeMes(fecha), finDeMes(fecha.AddMonths(1)))
            Case "DIA CIERRE PROXIMO MES" : Return diaDelMes(fecha.AddMonths(1))
            Case Else : Return fecha.AddDays(dias_vencimiento)
        End Select
    End Function

    ''' <summary>Drops unsaved changes: reloads the row and its related data.</summary>
    Public Sub Refresh()
        If id <> 0 Then FillBy(id, Nothing)
        EstadoFila = ""
        CuentaInteres = Nothing
        Forma_pago = Nothing
        lstFormaPagoCombinacion = Nothing
    End Sub

    Private _CuentaInteres As cuenta
    Public Property CuentaInteres As cuenta
        Get
            Return Cargar(_CuentaInteres, cuenta_interes_id)
        End Get
        Set(value As cuenta)
            _CuentaInteres = value
            If value IsNot Nothing AndAlso value.id <> 0 Then cuenta_interes_id = value.id
        End Set
    End Property

    Private _Forma_pago As forma_pago
    Public Property Forma_pago As forma_pago
        Get
            Return Cargar(_Forma_pago, forma_pago_id)
        End Get
        Set(value As forma_pago)
            _Forma_pago = value
            If value IsNot Nothing AndAlso value.id <> 0 Then forma_pago_id = value.id
        End Set
    End Property

    Private _lstFormaPagoCombinacion As List(Of forma_pago_combinacion)
    Public Property lstFormaPagoCombinacion As List(Of forma_pago_combinacion)
        Get
            Return CargarLista(_lstFormaPagoCombinacion, "planes_financiacion_id")
        End Get
        Set(value As List(Of forma_pago_combinacion))
            _lstFormaPagoCombinacion = value
        End Set
    End Property
End Class
