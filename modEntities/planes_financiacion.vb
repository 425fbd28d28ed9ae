Imports MySql.Data.MySqlClient

Public Class planes_financiacion
    Inherits ClsTabla(Of planes_financiacion)

    Public Property cuenta_interes_id As Integer
    Public Property cuentainteres_id As Integer
    Public Property cuota As Integer
    Public Property dias_vencimiento As Integer
    Public Property empresa_id As Integer
    Public Property forma_pago_id As Integer
    Public Property interes As Decimal

    Private _CuentaInteres As cuenta
    Public Property CuentaInteres As cuenta
        Get
            Return Cargar(_CuentaInteres, cuentainteres_id)
        End Get
        Set(value As cuenta)
            _CuentaInteres = value
            If value IsNot Nothing AndAlso value.id <> 0 Then cuentainteres_id = value.id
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
