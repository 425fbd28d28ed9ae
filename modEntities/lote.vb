Imports MySql.Data.MySqlClient

Public Class lote
    Inherits ClsTabla(Of lote)

    Public Property fecha_apertura As Date
    Public Property fecha_cierre As Date
    Public Property nro_lote As Integer
    Public Property posnet_id As Integer
    Public Property usuario_id As Integer

    Private _Posnet As posnet
    Public Property Posnet As posnet
        Get
            Return Cargar(_Posnet, posnet_id)
        End Get
        Set(value As posnet)
            _Posnet = value
            If value IsNot Nothing AndAlso value.id <> 0 Then posnet_id = value.id
        End Set
    End Property

    Private _Usuario As usuario
    Public Property Usuario As usuario
        Get
            Return Cargar(_Usuario, usuario_id)
        End Get
        Set(value As usuario)
            _Usuario = value
            If value IsNot Nothing AndAlso value.id <> 0 Then usuario_id = value.id
        End Set
    End Property

    Private _lst_PagosTarjeta As List(Of pago_tarjeta)
    Public Property lst_PagosTarjeta As List(Of pago_tarjeta)
        Get
            Return CargarLista(_lst_PagosTarjeta, "lote_id")
        End Get
        Set(value As List(Of pago_tarjeta))
            _lst_PagosTarjeta = value
        End Set
    End Property
End Class
