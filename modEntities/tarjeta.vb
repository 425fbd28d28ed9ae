Imports MySql.Data.MySqlClient

Public Class tarjeta
    Inherits ClsTabla(Of tarjeta)

    Public Property activo As Boolean
    Public Property cuenta_id As Integer
    Public Property cuit As String
    Public Property nombre As String
    Public Property padre_id As Integer
    Public Property tipo As String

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

    Private _Padre As tarjeta
    Public Property Padre As tarjeta
        Get
            Return Cargar(_Padre, padre_id)
        End Get
        Set(value As tarjeta)
            _Padre = value
            If value IsNot Nothing AndAlso value.id <> 0 Then padre_id = value.id
        End Set
    End Property

    Private _lst_Tarjeta As List(Of tarjeta)
    Public Property lst_Tarjeta As List(Of tarjeta)
        Get
            Return CargarLista(_lst_Tarjeta, "padre_id")
        End Get
        Set(value As List(Of tarjeta))
            _lst_Tarjeta = value
        End Set
    End Property

    Private _lst_TarjetaBanco As List(Of tarjeta_banco)
    Public Property lst_TarjetaBanco As List(Of tarjeta_banco)
        Get
            Return CargarLista(_lst_TarjetaBanco, "tarjeta_id")
        End Get
        Set(value As List(Of tarjeta_banco))
            _lst_TarjetaBanco = value
        End Set
    End Property

    Private _lst_TarjetaCobro As List(Of tarjeta_cobro)
    Public Property lst_TarjetaCobro As List(Of tarjeta_cobro)
        Get
            Return CargarLista(_lst_TarjetaCobro, "tarjeta_id")
        End Get
        Set(value As List(Of tarjeta_cobro))
            _lst_TarjetaCobro = value
        End Set
    End Property

    Private _lst_TarjetaComercio As List(Of tarjeta_comercio)
    Public Property lst_TarjetaComercio As List(Of tarjeta_comercio)
        Get
            Return CargarLista(_lst_TarjetaComercio, "tarjeta_id")
        End Get
        Set(value As List(Of tarjeta_comercio))
            _lst_TarjetaComercio = value
        End Set
    End Property

    Private _lst_TarjetaCuenta As List(Of tarjeta_cuenta)
    Public Property lst_TarjetaCuenta As List(Of tarjeta_cuenta)
        Get
            Return CargarLista(_lst_TarjetaCuenta, "tarjeta_id")
        End Get
        Set(value As List(Of tarjeta_cuenta))
            _lst_TarjetaCuenta = value
        End Set
    End Property
End Class
