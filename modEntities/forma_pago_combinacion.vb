Imports MySql.Data.MySqlClient

''' <summary>
''' A combination allows a financing plan, a card promotion, an agreement (vale, by its entidad_id)
''' or a payment form to pay the invoice lines of one rubro. An element with no combination rows
''' may pay any line.
''' </summary>
Public Class forma_pago_combinacion
    Inherits ClsTabla(Of forma_pago_combinacion)

    Public Property planes_financiacion_id As Integer
    Public Property tarjeta_promocion_id As Integer
    Public Property entidad_id As Integer
    Public Property forma_pago_id As Integer
    Public Property rubro As String

    ''' <summary>The company works with combinations (parameter USA COMBINACIONES FORMA PAGO = 1).</summary>
    Public Shared ReadOnly Property UsaCombinaciones As Boolean
        Get
            Return parametro.GetValor("USA COMBINACIONES FORMA PAGO", "0", "1 = los planes, promociones, convenios y formas de pago solo pagan los rubros de sus combinaciones") = "1"
        End Get
    End Property

    ''' <summary>Payments are checked against the combinations.</summary>
    Public Shared Function ControlarCombinaciones() As Boolean
        Return UsaCombinaciones
    End Function

    Public Shared Function TienePagosCombinables(fac As factura, ByRef mensaje As String) As Boolean
        Return TienePagosCombinables(fac.lst_FacturaLinea, fac.lst_Pago.FindAll(Function(p) p.EstadoFila <> "D"), mensaje)
    End Function

    ''' <summary>False, with the reason in err, when a payment cannot pay the rubro of some line.</summary>
    Public Shared Function TienePagosCombinables(lineas As List(Of factura_linea), pagos As List(Of pago), ByRef err As String) As Boolean
        For Each p In pagos
            Dim combinaciones = CombinacionesDe(p)
            If combinaciones.Count = 0 Then Continue For
            For Each l In lineas
                If Not combinaciones.Exists(Function(c) String.Equals(c.rubro, l.rubro, StringComparison.OrdinalIgnoreCase)) Then
                    err = "El pago con " & p.Forma_pago.nombre & " no puede combinarse con el rubro " & l.rubro & "."
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>The combinations of the most specific element of the payment: plan, promotion, agreement or form.</summary>
    Private Shared Function CombinacionesDe(p As pago) As List(Of forma_pago_combinacion)
        If p.PagoCtaCte.plan_financiacion_id > 0 Then Return FillList("planes_financiacion_id = @p0", Nothing, p.PagoCtaCte.plan_financiacion_id)
        If p.PagoTarjeta.tarjeta_promocion_id > 0 Then Return FillList("tarjeta_promocion_id = @p0", Nothing, p.PagoTarjeta.tarjeta_promocion_id)
        If p.PagoVale.entidad_id > 0 Then Return FillList("entidad_id = @p0", Nothing, p.PagoVale.entidad_id)
        Return FillList("forma_pago_id = @p0", Nothing, p.forma_pago_id)
    End Function
End Class
