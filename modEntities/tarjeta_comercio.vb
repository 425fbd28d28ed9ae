Imports MySql.Data.MySqlClient

''' <summary>
''' A merchant number of a card, with the bank account it deposits into, its posnets and its
''' promotion links.
''' </summary>
Public Class tarjeta_comercio
    Inherits ClsTabla(Of tarjeta_comercio)

    Public Property banco_sucursal_cuenta_id As Integer
    Public Property nro_comercio As String
    Public Property tarjeta_id As Integer
    Public Property v_seleccionado As Boolean

    Private _BancoSucursalCuenta As banco_sucursal_cuenta
    Public Property BancoSucursalCuenta As banco_sucursal_cuenta
        Get
            ' banco_sucursal_cuenta_id 0 means no account; tarjeta.v_CuentaBancaria_Empresa checks
            ' that before it reads this property.
            Return Cargar(_BancoSucursalCuenta, banco_sucursal_cuenta_id)
        End Get
        Set(value As banco_sucursal_cuenta)
            _BancoSucursalCuenta = value
            If value IsNot Nothing AndAlso value.id <> 0 Then banco_sucursal_cuenta_id = value.id
        End Set
    End Property

    Private _lst_TarjetacomercioPosnet As List(Of tarjeta_comercio_posnet)
    Public Property lst_TarjetacomercioPosnet As List(Of tarjeta_comercio_posnet)
        Get
            Return CargarLista(_lst_TarjetacomercioPosnet, "tarjeta_comercio_id")
        End Get
        Set(value As List(Of tarjeta_comercio_posnet))
            _lst_TarjetacomercioPosnet = value
        End Set
    End Property

    Private _lst_TarjetaPromocionComercio As List(Of tarjeta_promocion_comercio)
    Public Property lst_TarjetaPromocionComercio As List(Of tarjeta_promocion_comercio)
        Get
            ' Keyed on tarjeta_comercio_id; PromocionesValidas tests merchants through each
            ' promotion's own list, not through this one.
            Return CargarLista(_lst_TarjetaPromocionComercio, "tarjeta_comercio_id")
        End Get
        Set(value As List(Of tarjeta_promocion_comercio))
            _lst_TarjetaPromocionComercio = value
        End Set
    End Property

    Public ReadOnly Property vBancoSucursalCuenta As String
        Get
            ' Reads the description through BancoSucursalCuenta, so it shows the account found by
            ' banco_sucursal_cuenta_id.
            Return BancoSucursalCuenta.v_Descripcion
        End Get
    End Property

    Public ReadOnly Property v_Posnets As String
        Get
            ' Joins each posnet's v_Nro_Descripcion with ", ", skipping links whose EstadoFila is
            ' "D"; no posnets give an empty string.
            Return String.Join(", ", lst_TarjetacomercioPosnet.Where(Function(p) p.EstadoFila <> "D").Select(Function(p) p.Posnet.v_Nro_Descripcion))
        End Get
    End Property
End Class
