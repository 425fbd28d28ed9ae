Imports MySql.Data.MySqlClient

Public Class tarjeta_percepcion
    Inherits ClsTabla(Of tarjeta_percepcion)

    Public Property centro_costo_id As Integer
    Public Property cuenta_id As Integer
    Public Property descripcion As String
    Public Property fx_name As String
    Public Property tipo As String
    Public Property v_seleccionado As Boolean

    Private _Cuenta As cuenta
    Public Property Cuenta As cuenta
        Get
            Return Cargar(_Cuenta, cuenta_id)
        End Get
        Set(value As cuenta)
            _Cuenta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then cuenta_id = value.id
        End Set
    End Property

    Private _lst_TarjetaLiquidacionGastos As List(Of tarjeta_liquidacion_gastos)
    Public Property lst_TarjetaLiquidacionGastos As List(Of tarjeta_liquidacion_gastos)
        Get
            Return CargarLista(_lst_TarjetaLiquidacionGastos, "tarjeta_percepcion_id")
        End Get
        Set(value As List(Of tarjeta_liquidacion_gastos))
            _lst_TarjetaLiquidacionGastos = value
        End Set
    End Property

    Private _Centro_costo As centro_costo
    Public ReadOnly Property vCentroCosto As String
        Get
            Return Cargar(_Centro_costo, centro_costo_id).nombre
        End Get
    End Property
End Class
